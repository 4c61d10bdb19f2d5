Imports ADODB
Public Class FrmLoginN

    ''' <summary>
    ''' UserOK stays False unless a user logs in, so closing or Sair leaves it False and vUtente and
    ''' vNivel unchanged.
    ''' </summary>
    Private Sub FrmLoginN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UserOK = False
    End Sub

    ''' <summary>
    ''' Checks the user and its password, stored as Encryption64 text as FrmDadosServer stores the
    ''' database password.
    ''' </summary>
    Private Sub BtEntrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEntrar.Click
        Dim crypt64 As New Encryption64
        Dim conn As Connection = ConectarDB()
        Dim Cmd As New Command
        Dim R As New Recordset
        Cmd.ActiveConnection = conn
        Cmd.CommandText = "select Usuario, nivel, Senha from usuarios where Usuario = ?"
        Cmd.Parameters.Append(Cmd.CreateParameter("Usuario", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 50, TxtUsuario.Text))
        R.Open(Cmd)
        ' The text is compared here, case and all, whatever the column's collation.
        If R.RecordCount > 0 AndAlso R.Fields("Senha").Value & "" = crypt64.Encrypt(TxtSenha.Text, "ENCRYPTION_KEY_PLACEHOLDER") Then
            vUtente = R.Fields("Usuario").Value
            vNivel = R.Fields("nivel").Value
            UserOK = True
        End If
        R.Close()
        conn.Close()
        If UserOK Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            LblMensagem.Text = "Usuário ou senha inválidos"
            TxtSenha.Text = ""
            TxtSenha.Focus()
        End If
    End Sub
End Class
