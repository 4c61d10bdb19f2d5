' Designer-generated partial class that declares a form's controls, three typed datasets and three
' private state fields. Every control field is WithEvents, so handlers in the class can bind to it
' with Handles clauses. The constructor runs InitializeComponent, and Dispose releases the
' components container before disposing the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmRastreabilidade
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, reassigning one detaches Handles-bound handlers from
    ''' the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents DtAl As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtDal As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtPesquisar As System.Windows.Forms.Button
    Friend WithEvents LblCliente As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CbProduto As System.Windows.Forms.ComboBox
    Friend WithEvents CkConferido As System.Windows.Forms.CheckBox
    Friend WithEvents CkVendidos As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents CbLocale As System.Windows.Forms.ComboBox
    Friend WithEvents CkNaoConferidos As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LblTotale As System.Windows.Forms.Label
    Friend WithEvents TxtOP As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CbOrdemProd As System.Windows.Forms.ComboBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents C1F2 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents CkSimples As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CbAgrupa As System.Windows.Forms.ComboBox
    Friend WithEvents LblTimer As Label
    Friend WithEvents Button7 As Button
    ''' <summary>
    ''' The typed dataset fields are also WithEvents, so their events can be bound with Handles
    ''' clauses like the controls' events.
    ''' </summary>
    Friend WithEvents DsRast As DataSetRastreabilidade
    Friend WithEvents CkDataSel As CheckBox
    Friend WithEvents DsRastSimples As DataSetRastSimples
    Friend WithEvents DsVendasSimples As DataSetVendasSimples
    Friend WithEvents Label5 As Label
    Friend WithEvents CbTabella As ComboBox

	''' <summary>
	''' VB runs field initializers at the start of the constructor, before InitializeComponent, so
	''' these defaults are already set when the controls are built.
	''' </summary>
	Dim xIdCliente As Long = 0
	Dim xTabella As String = "ProducaoArc"
	Dim xTabellaEV As String = "EstoqueVendido"

    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, the call comes from finalization, and managed components
            ' must not be touched. The check also skips the call when no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is still disposed even if components.Dispose
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
