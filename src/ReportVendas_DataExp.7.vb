' Changing the grouping or product selection, or editing the pallet or OE text, disables both
' Button5 and Button4, so those buttons stay off after any change to these inputs.
Partial Public Class ReportVendas_DataExp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SelectedIndexChanged also fires when code sets the index, not only on user picks.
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
    ''' TextChanged fires on every keystroke, including clearing the box.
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
