' Designer-built partial form that declares two buttons and per-instance state fields. The
' constructor builds the controls, and Dispose releases the components container before disposing
' the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmOrdemProd
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BtDesbloqueio As Button
    Friend WithEvents BtFinalizar As Button

    ''' <summary>
    ''' Public and starts at 0, so calling code can set it on an instance.
    ''' </summary>
    Public xIdOrdemProd As Long = 0
    Dim xBarcodeVec As String = ""
    Dim xReferVec As String = ""
    Private vFoto As String
    Private vFileFoto As String
    Public xCodeType As Integer
    Public xTextBarcode As String
    Private VAmbiente As String
    Dim xAlterou As Boolean = False
    Dim xAdd As Boolean = False
    Dim xLoad As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if components.Dispose throws.
        Try
            ' The container is released only on explicit disposal, and only when it exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
