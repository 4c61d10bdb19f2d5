Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Loads the globals and asks for the user before the main window; without a valid user the
        ''' program ends.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            CarregaConfiguracao()
            Dim vLogin As New FrmLoginN
            vLogin.ShowDialog()
            e.Cancel = Not UserOK
        End Sub
    End Class
End Namespace
