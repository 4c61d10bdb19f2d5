''' <summary>
''' Serves as the main window: its title names the logged-in user, and one handler serves every menu
''' item, choosing the screen by the Name of the clicked item. Most screens open modeless through
''' their default instances, so a second click shows the same form again. The login and keyboard
''' forms are new instances each time and are shown modally.
''' </summary>
Public Class FrmPrincipal

    Private Sub FrmPrincipal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' vUtente is filled by FrmLoginN before startup lets this form load.
        Me.Text = "NorviNo - " & vUtente
    End Sub

    ''' <summary>
    ''' Opens the screen of the menu item. FrmLogin opens with its licence panel (xTipoLogin 2)
    ''' and FrmKeyboard as the dialogs that they are.
    ''' </summary>
    Private Sub Menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuFrmAddProduto.Click, MnuFrmAddMateriaPrima.Click, MnuFrmOrdemProd.Click, MnuFrmExpedicao.Click, MnuFrmInventario.Click, MnuFrmLayout.Click, MnuFrmPrinters.Click, MnuFrmTerminais.Click, MnuFrmRastreabilidade.Click, MnuFrmRastreabilidadeRG.Click, MnuFrmReportEstoque.Click, MnuFrmReportVendas.Click, MnuReportVendas_DataExp.Click, MnuFrmLog.Click, MnuFrmUsuarios.Click, MnuFrmMotivosBloqueio.Click, MnuFrmDadosServer.Click, MnuFrmUtility.Click, MnuFrmLogin.Click, MnuFrmKeyboard.Click
        ' sender is an Object, so Name is resolved at run time; an item whose Name matches no Case
        ' does nothing.
        Select Case sender.Name
            Case "MnuFrmAddProduto" : FrmAddProduto.Show()
            Case "MnuFrmAddMateriaPrima" : FrmAddMateriaPrima.Show()
            Case "MnuFrmOrdemProd" : FrmOrdemProd.Show()
            Case "MnuFrmExpedicao" : FrmExpedicao.Show()
            Case "MnuFrmInventario" : FrmInventario.Show()
            Case "MnuFrmLayout" : FrmLayout.Show()
            Case "MnuFrmPrinters" : FrmPrinters.Show()
            Case "MnuFrmTerminais" : FrmTerminais.Show()
            Case "MnuFrmRastreabilidade" : FrmRastreabilidade.Show()
            Case "MnuFrmRastreabilidadeRG" : FrmRastreabilidadeRG.Show()
            Case "MnuFrmReportEstoque" : FrmReportEstoque.Show()
            Case "MnuFrmReportVendas" : FrmReportVendas.Show()
            ' This is the one Name without the Frm prefix, so it must match exactly.
            Case "MnuReportVendas_DataExp" : ReportVendas_DataExp.Show()
            Case "MnuFrmLog" : FrmLog.Show()
            Case "MnuFrmUsuarios" : FrmUsuarios.Show()
            Case "MnuFrmMotivosBloqueio" : FrmMotivosBloqueio.Show()
            Case "MnuFrmDadosServer" : FrmDadosServer.Show()
            Case "MnuFrmUtility" : FrmUtility.Show()
            Case "MnuFrmLogin"
                ' A new instance each time means settings from an earlier opening don't carry
                ' over.
                Dim vLogin As New FrmLogin
                vLogin.xTipoLogin = 2
                vLogin.ShowDialog()
            Case "MnuFrmKeyboard"
                Dim vTeclado As New FrmKeyboard
                vTeclado.ShowDialog()
        End Select
    End Sub
End Class
