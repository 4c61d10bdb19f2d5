' Disables Button5 and Button4 whenever the CbAgrupa or CbProduto selection or the TxtRGPallet or
' TxtOE text changes; none of these handlers enables them again.
Imports System.Data.OleDb

Partial Public Class FrmReportVendas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This also fires when code sets the selection, so filling the list disables both buttons.
    ''' </summary>
    Private Sub CbAgrupa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbAgrupa.SelectedIndexChanged
        Button5.Enabled = False
        Button4.Enabled = False

    End Sub

    Private Sub CbProduto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbProduto.SelectedIndexChanged
        Button5.Enabled = False
        Button4.Enabled = False

    End Sub

    ''' <summary>
    ''' Runs on every keystroke, so editing and then restoring the old text still leaves both
    ''' disabled.
    ''' </summary>
    Private Sub TxtRGPallet_TextChanged(sender As Object, e As EventArgs) Handles TxtRGPallet.TextChanged
        Button5.Enabled = False
        Button4.Enabled = False
    End Sub

    Private Sub TxtOE_TextChanged(sender As Object, e As EventArgs) Handles TxtOE.TextChanged
        Button5.Enabled = False
        Button4.Enabled = False
    End Sub
End Class
