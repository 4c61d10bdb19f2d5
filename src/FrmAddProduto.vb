' Holds the control references and private state of a Windows Forms product form, as one part of a
' partial class that inherits Form; here the controls are declared but not created or laid out.
Imports C1.Win.C1FlexGrid
Imports adodb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmAddProduto
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to each control's events, and Friend
    ''' opens the controls to the rest of the assembly.
    ''' </summary>
    Friend WithEvents TxtCodProd As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents Label28 As Label
    ''' <summary>
    ''' The C1NumericEdit controls come from the ComponentOne Input library rather than standard
    ''' Windows Forms.
    ''' </summary>
    Friend WithEvents C1SaldoPeso As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Button1 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents TxtDescriz3 As TextBox
    Friend WithEvents TxtDescriz2 As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents C1TaraOutras As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label33 As Label
    Friend WithEvents C1TaraRack As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label34 As Label
    Friend WithEvents C1TaraPallet As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label31 As Label
    Friend WithEvents C1TaraCantoneira As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label30 As Label
    Friend WithEvents C1TaraStrech As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label29 As Label
    Friend WithEvents C1TaraEmbalagem As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label35 As Label
    Friend WithEvents C1TaraCaixa As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label36 As Label
    Friend WithEvents TxtPrefixoGS1 As TextBox
    Friend WithEvents Label38 As Label
    Friend WithEvents TxtFormatoBalanca As TextBox
    Friend WithEvents Label37 As Label
    Friend WithEvents TxtProcessorZPL As TextBox
    Friend WithEvents Label39 As Label
    Friend WithEvents TxtGtin As TextBox
    Friend WithEvents Label40 As Label
    Friend WithEvents TxtCodCaixa As TextBox

    ''' <summary>
    ''' This is public, so callers can set it before showing the form; it stays 0 until assigned.
    ''' </summary>
    Public xIdProduto As Int64

    Private xBarcodeVec As String
    Private xReferVec As String
    Private vFoto As String
    Private vFileFoto As String
    ''' <summary>
    ''' This and the next field are public and writable from outside; they start as 0 and Nothing.
    ''' </summary>
    Public xCodeType As Integer
    Public xTextBarcode As String
    Private VAmbiente As String
    ''' <summary>
    ''' These Boolean flags start False when the form is constructed.
    ''' </summary>
    Private xAlterou As Boolean
    Private xAdd As Boolean
    Private xyCodigoZPL As String
    Private xyNomeFile As String

End Class
