<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ReportVendas_DataExp
    Inherits System.Windows.Forms.Form

    Dim xIdCliente As Long = 0

    ''' <summary>
    ''' Builds every control and component through InitializeComponent, so any code that touches
    ''' controls must run after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only on explicit Dispose; during finalization other managed objects may already be
            ' gone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so base disposal still runs if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportVendas_DataExp))
        Me.DtAl = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtDal = New System.Windows.Forms.DateTimePicker()
        Me.LblCliente = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CbOrdemProd = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CbProduto = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TxLote = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblTotale = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TxtOE = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.P1 = New System.Windows.Forms.ProgressBar()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.BtPesquisar = New System.Windows.Forms.Button()
        Me.TxtRGPallet = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CkSimples = New System.Windows.Forms.CheckBox()
        Me.C1F2 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CbAgrupa = New System.Windows.Forms.ComboBox()
        Me.DsVendas = New NorviNo.DataSetVendas()
        Me.DsVendasBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.LblTimer = New System.Windows.Forms.Label()
        Me.C1F1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.DsVendasS = New NorviNo.DataSetVendasSimples()
        CType(Me.C1F2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsVendas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsVendasBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsVendasS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DtAl
        '
        Me.DtAl.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.DtAl.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtAl.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtAl.Location = New System.Drawing.Point(260, 23)
        Me.DtAl.Name = "DtAl"
        Me.DtAl.Size = New System.Drawing.Size(258, 31)
        Me.DtAl.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(-1, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 200
        Me.Label1.Text = "Período"
        '
        'DtDal
        '
        Me.DtDal.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.DtDal.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtDal.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDal.Location = New System.Drawing.Point(-1, 23)
        Me.DtDal.Name = "DtDal"
        Me.DtDal.Size = New System.Drawing.Size(255, 31)
        Me.DtDal.TabIndex = 0
        '
        'LblCliente
        '
        Me.LblCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCliente.Location = New System.Drawing.Point(92, 64)
        Me.LblCliente.Name = "LblCliente"
        Me.LblCliente.Size = New System.Drawing.Size(619, 41)
        Me.LblCliente.TabIndex = 201
        Me.LblCliente.Text = "Cliente"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(-1, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 13)
        Me.Label4.TabIndex = 214
        Me.Label4.Text = "Ordem de Produção"
        '
        'CbOrdemProd
        '
        Me.CbOrdemProd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbOrdemProd.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbOrdemProd.FormattingEnabled = True
        Me.CbOrdemProd.Location = New System.Drawing.Point(2, 123)
        Me.CbOrdemProd.Name = "CbOrdemProd"
        Me.CbOrdemProd.Size = New System.Drawing.Size(407, 28)
        Me.CbOrdemProd.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(412, 108)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 212
        Me.Label8.Text = "Produto"
        '
        'CbProduto
        '
        Me.CbProduto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbProduto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbProduto.FormattingEnabled = True
        Me.CbProduto.Location = New System.Drawing.Point(415, 123)
        Me.CbProduto.Name = "CbProduto"
        Me.CbProduto.Size = New System.Drawing.Size(296, 28)
        Me.CbProduto.TabIndex = 8
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(885, 118)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(122, 38)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Concluir"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'TxLote
        '
        Me.TxLote.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxLote.Location = New System.Drawing.Point(524, 23)
        Me.TxLote.MaxLength = 20
        Me.TxLote.Name = "TxLote"
        Me.TxLote.Size = New System.Drawing.Size(187, 31)
        Me.TxLote.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(521, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 217
        Me.Label2.Text = "Lote"
        '
        'LblTotale
        '
        Me.LblTotale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblTotale.AutoSize = True
        Me.LblTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotale.Location = New System.Drawing.Point(372, 478)
        Me.LblTotale.Name = "LblTotale"
        Me.LblTotale.Size = New System.Drawing.Size(73, 29)
        Me.LblTotale.TabIndex = 222
        Me.LblTotale.Text = "Total"
        Me.LblTotale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(82, 478)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(97, 30)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "Export excel"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button3.Location = New System.Drawing.Point(0, 478)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(76, 30)
        Me.Button3.TabIndex = 0
        Me.Button3.Text = "Sair"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'TxtOE
        '
        Me.TxtOE.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtOE.Location = New System.Drawing.Point(717, 23)
        Me.TxtOE.MaxLength = 20
        Me.TxtOE.Name = "TxtOE"
        Me.TxtOE.Size = New System.Drawing.Size(187, 31)
        Me.TxtOE.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(714, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(131, 13)
        Me.Label3.TabIndex = 223
        Me.Label3.Text = "Número Ordem Expedição"
        '
        'P1
        '
        Me.P1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.P1.Location = New System.Drawing.Point(0, 511)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(1008, 23)
        Me.P1.TabIndex = 225
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Image = My.Resources.Resources.printer
        Me.Button1.Location = New System.Drawing.Point(288, 475)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(55, 36)
        Me.Button1.TabIndex = 221
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'BtPesquisar
        '
        Me.BtPesquisar.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtPesquisar.Image = My.Resources.Resources.view
        Me.BtPesquisar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtPesquisar.Location = New System.Drawing.Point(-1, 64)
        Me.BtPesquisar.Name = "BtPesquisar"
        Me.BtPesquisar.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.BtPesquisar.Size = New System.Drawing.Size(87, 41)
        Me.BtPesquisar.TabIndex = 5
        Me.BtPesquisar.Text = "Cliente"
        Me.BtPesquisar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtPesquisar.UseVisualStyleBackColor = False
        '
        'TxtRGPallet
        '
        Me.TxtRGPallet.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRGPallet.Location = New System.Drawing.Point(717, 74)
        Me.TxtRGPallet.MaxLength = 20
        Me.TxtRGPallet.Name = "TxtRGPallet"
        Me.TxtRGPallet.Size = New System.Drawing.Size(290, 31)
        Me.TxtRGPallet.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(717, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 250
        Me.Label5.Text = "RG Pallet"
        '
        'CkSimples
        '
        Me.CkSimples.AutoSize = True
        Me.CkSimples.Location = New System.Drawing.Point(910, 34)
        Me.CkSimples.Name = "CkSimples"
        Me.CkSimples.Size = New System.Drawing.Size(97, 17)
        Me.CkSimples.TabIndex = 4
        Me.CkSimples.Text = "Report Simples"
        Me.CkSimples.UseVisualStyleBackColor = True
        '
        'C1F2
        '
        Me.C1F2.AllowEditing = False
        Me.C1F2.AllowFiltering = True
        Me.C1F2.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.C1F2.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1F2.ColumnInfo = resources.GetString("C1F2.ColumnInfo")
        Me.C1F2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.C1F2.Location = New System.Drawing.Point(-1, 162)
        Me.C1F2.Name = "C1F2"
        Me.C1F2.Rows.Count = 1
        Me.C1F2.Rows.DefaultSize = 19
        Me.C1F2.Size = New System.Drawing.Size(1008, 310)
        Me.C1F2.StyleInfo = resources.GetString("C1F2.StyleInfo")
        Me.C1F2.TabIndex = 253
        Me.C1F2.TabStop = False
        Me.C1F2.Visible = False
        Me.C1F2.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button5.Enabled = False
        Me.Button5.Location = New System.Drawing.Point(185, 478)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(97, 30)
        Me.Button5.TabIndex = 2
        Me.Button5.Text = "Imprimir"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(714, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 13)
        Me.Label6.TabIndex = 259
        Me.Label6.Text = "agrupamento"
        Me.Label6.Visible = False
        '
        'CbAgrupa
        '
        Me.CbAgrupa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbAgrupa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbAgrupa.FormattingEnabled = True
        Me.CbAgrupa.Items.AddRange(New Object() {"", "Lote", "Pallet", "Cliente", "Lote e Data"})
        Me.CbAgrupa.Location = New System.Drawing.Point(717, 123)
        Me.CbAgrupa.Name = "CbAgrupa"
        Me.CbAgrupa.Size = New System.Drawing.Size(158, 28)
        Me.CbAgrupa.TabIndex = 9
        Me.CbAgrupa.Visible = False
        '
        'DsVendas
        '
        Me.DsVendas.DataSetName = "DataSetVendas"
        Me.DsVendas.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DsVendasBindingSource
        '
        Me.DsVendasBindingSource.DataSource = Me.DsVendas
        Me.DsVendasBindingSource.Position = 0
        '
        'LblTimer
        '
        Me.LblTimer.AutoSize = True
        Me.LblTimer.Location = New System.Drawing.Point(882, 490)
        Me.LblTimer.Name = "LblTimer"
        Me.LblTimer.Size = New System.Drawing.Size(21, 13)
        Me.LblTimer.TabIndex = 260
        Me.LblTimer.Text = "0 s"
        '
        'C1F1
        '
        Me.C1F1.AllowEditing = False
        Me.C1F1.AllowFiltering = True
        Me.C1F1.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.C1F1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1F1.AutoGenerateColumns = False
        Me.C1F1.ColumnInfo = resources.GetString("C1F1.ColumnInfo")
        Me.C1F1.DataMember = "Vendas"
        Me.C1F1.DataSource = Me.DsVendas
        Me.C1F1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.C1F1.Location = New System.Drawing.Point(-1, 162)
        Me.C1F1.Name = "C1F1"
        Me.C1F1.Rows.Count = 1
        Me.C1F1.Rows.DefaultSize = 19
        Me.C1F1.Size = New System.Drawing.Size(1008, 310)
        Me.C1F1.StyleInfo = resources.GetString("C1F1.StyleInfo")
        Me.C1F1.TabIndex = 0
        Me.C1F1.TabStop = False
        Me.C1F1.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'DsVendasS
        '
        Me.DsVendasS.DataSetName = "DataSetVendasSimples"
        Me.DsVendasS.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ReportVendas_DataExp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(1008, 534)
        Me.ControlBox = False
        Me.Controls.Add(Me.LblTimer)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CbAgrupa)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.CkSimples)
        Me.Controls.Add(Me.TxtRGPallet)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.P1)
        Me.Controls.Add(Me.TxtOE)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblTotale)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.TxLote)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CbOrdemProd)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.CbProduto)
        Me.Controls.Add(Me.BtPesquisar)
        Me.Controls.Add(Me.LblCliente)
        Me.Controls.Add(Me.DtAl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DtDal)
        Me.Controls.Add(Me.C1F2)
        Me.Controls.Add(Me.C1F1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1024, 550)
        Me.Name = "ReportVendas_DataExp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report Expedição por data da venda"
        CType(Me.C1F2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsVendas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsVendasBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsVendasS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ''' <summary>
    ''' Both pickers use a format with time, so range bounds carry hours, minutes and seconds.
    ''' </summary>
    Friend WithEvents DtAl As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' DtDal sits left of DtAl and has TabIndex 0, so it is the first field in the tab order.
    ''' </summary>
    Friend WithEvents DtDal As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtPesquisar As System.Windows.Forms.Button
    Friend WithEvents LblCliente As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' DropDownList style limits the choice to list items; the designer adds none, so the list
    ''' starts empty.
    ''' </summary>
    Friend WithEvents CbOrdemProd As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CbProduto As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    ''' <summary>
    ''' TxLote, TxtOE and TxtRGPallet all cap input at 20 characters through MaxLength.
    ''' </summary>
    Friend WithEvents TxLote As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblTotale As System.Windows.Forms.Label
    ''' <summary>
    ''' Button1 starts both disabled and hidden, while Button4 and Button5 start disabled but
    ''' visible.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TxtOE As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Docked to the bottom, so it spans the full client width under the buttons.
    ''' </summary>
    Friend WithEvents P1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TxtRGPallet As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CkSimples As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' C1F2 has the same location and size as C1F1 and starts hidden, so visibility decides which
    ''' grid shows.
    ''' </summary>
    Friend WithEvents C1F2 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' Items are, by index, 0 an empty entry, 1 Lote, 2 Pallet, 3 Cliente and 4 Lote e Data; the
    ''' combo and its Label6 caption both start hidden.
    ''' </summary>
    Friend WithEvents CbAgrupa As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' C1F1 binds to this dataset's Vendas table, and DsVendasBindingSource also wraps it.
    ''' </summary>
    Friend WithEvents DsVendas As NorviNo.DataSetVendas
    Friend WithEvents DsVendasBindingSource As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' Starts with the text "0 s".
    ''' </summary>
    Friend WithEvents LblTimer As System.Windows.Forms.Label
    ''' <summary>
    ''' AutoGenerateColumns is off, so C1F1 shows only columns listed in its ColumnInfo resource; a
    ''' new Vendas column stays hidden until added there.
    ''' </summary>
    Friend WithEvents C1F1 As C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' No grid gets this dataset as its DataSource in the designer, and C1F2 has no DataSource set
    ''' here.
    ''' </summary>
    Friend WithEvents DsVendasS As NorviNo.DataSetVendasSimples
End Class
