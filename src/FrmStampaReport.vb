''' <summary>
''' On load, shows one of six report objects by assigning it to ppv's Document, chosen by the string
''' in xRelatorio.
''' </summary>
Public Class FrmStampaReport
    ''' <summary>
    ''' Set this before the form loads; a value matching none of the six names, or Nothing, leaves
    ''' Document unchanged.
    ''' </summary>
    Public xRelatorio As String

    Private Sub FrmStampaReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If xRelatorio = "C1r" Then
            ppv.Document = C1r
        ElseIf xRelatorio = "C1rSimples" Then
            ppv.Document = C1rSimples
        ElseIf xRelatorio = "C1rVendas" Then
            ppv.Document = C1rVendas
        ElseIf xRelatorio = "C1rVendasS" Then
            ppv.Document = C1rVendasS
        ElseIf xRelatorio = "C1rEstoque" Then
            ppv.Document = C1rEstoque
        ElseIf xRelatorio = "C1rEstoqueS" Then
            ppv.Document = C1rEstoqueS
        End If
    End Sub
End Class
