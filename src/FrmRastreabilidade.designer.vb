Partial Class FrmRastreabilidade
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRastreabilidade))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CkDataSel = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CbAgrupa = New System.Windows.Forms.ComboBox()
        Me.CkSimples = New System.Windows.Forms.CheckBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CbOrdemProd = New System.Windows.Forms.ComboBox()
        Me.TxtOP = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblCliente = New System.Windows.Forms.Label()
        Me.CkNaoConferidos = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CbLocale = New System.Windows.Forms.ComboBox()
        Me.CkConferido = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CbProduto = New System.Windows.Forms.ComboBox()
        Me.BtPesquisar = New System.Windows.Forms.Button()
        Me.DtAl = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtDal = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtRG = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CkVendidos = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CbTabella = New System.Windows.Forms.ComboBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.LblTimer = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.LblTotale = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.C1F1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.DsRast = New NorviNo.DataSetRastreabilidade()
        Me.C1F2 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.DsVendasSimples = New NorviNo.DataSetVendasSimples()
        Me.DsRastSimples = New NorviNo.DataSetRastSimples()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsRast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1F2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsVendasSimples, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsRastSimples, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CkDataSel)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.CbAgrupa)
        Me.Panel1.Controls.Add(Me.CkSimples)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.CbOrdemProd)
        Me.Panel1.Controls.Add(Me.TxtOP)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.LblCliente)
        Me.Panel1.Controls.Add(Me.CkNaoConferidos)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.CbLocale)
        Me.Panel1.Controls.Add(Me.CkConferido)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.CbProduto)
        Me.Panel1.Controls.Add(Me.BtPesquisar)
        Me.Panel1.Controls.Add(Me.DtAl)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.DtDal)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TxtRG)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1008, 168)
        Me.Panel1.TabIndex = 0
        '
        'CkDataSel
        '
        Me.CkDataSel.AutoSize = True
        Me.CkDataSel.Location = New System.Drawing.Point(315, 1)
        Me.CkDataSel.Name = "CkDataSel"
        Me.CkDataSel.Size = New System.Drawing.Size(203, 17)
        Me.CkDataSel.TabIndex = 262
        Me.CkDataSel.Text = "Mostrar somente na data selecionada"
        Me.CkDataSel.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(721, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 13)
        Me.Label6.TabIndex = 261
        Me.Label6.Text = "agrupamento"
        Me.Label6.Visible = False
        '
        'CbAgrupa
        '
        Me.CbAgrupa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbAgrupa.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbAgrupa.FormattingEnabled = True
        Me.CbAgrupa.Items.AddRange(New Object() {"", "Lote", "Pallet", "Lote e Data", "Lider"})
        Me.CbAgrupa.Location = New System.Drawing.Point(724, 124)
        Me.CbAgrupa.Name = "CbAgrupa"
        Me.CbAgrupa.Size = New System.Drawing.Size(164, 33)
        Me.CbAgrupa.TabIndex = 11
        Me.CbAgrupa.Visible = False
        '
        'CkSimples
        '
        Me.CkSimples.AutoSize = True
        Me.CkSimples.Location = New System.Drawing.Point(621, 133)
        Me.CkSimples.Name = "CkSimples"
        Me.CkSimples.Size = New System.Drawing.Size(97, 17)
        Me.CkSimples.TabIndex = 10
        Me.CkSimples.Text = "Report Simples"
        Me.CkSimples.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button5.Image = Global.NorviNo.My.Resources.Resources.view
        Me.Button5.Location = New System.Drawing.Point(434, 18)
        Me.Button5.Name = "Button5"
        Me.Button5.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.Button5.Size = New System.Drawing.Size(41, 31)
        Me.Button5.TabIndex = 211
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(529, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 13)
        Me.Label4.TabIndex = 210
        Me.Label4.Text = "Ordem de Produção"
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Image = Global.NorviNo.My.Resources.Resources.printer
        Me.Button1.Location = New System.Drawing.Point(953, 50)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(55, 36)
        Me.Button1.TabIndex = 197
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'CbOrdemProd
        '
        Me.CbOrdemProd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbOrdemProd.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbOrdemProd.FormattingEnabled = True
        Me.CbOrdemProd.Location = New System.Drawing.Point(529, 77)
        Me.CbOrdemProd.Name = "CbOrdemProd"
        Me.CbOrdemProd.Size = New System.Drawing.Size(471, 28)
        Me.CbOrdemProd.TabIndex = 6
        '
        'TxtOP
        '
        Me.TxtOP.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtOP.Location = New System.Drawing.Point(291, 18)
        Me.TxtOP.MaxLength = 20
        Me.TxtOP.Name = "TxtOP"
        Me.TxtOP.Size = New System.Drawing.Size(137, 31)
        Me.TxtOP.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(288, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 207
        Me.Label2.Text = "Lote"
        '
        'LblCliente
        '
        Me.LblCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCliente.Location = New System.Drawing.Point(108, 116)
        Me.LblCliente.Name = "LblCliente"
        Me.LblCliente.Size = New System.Drawing.Size(329, 41)
        Me.LblCliente.TabIndex = 198
        Me.LblCliente.Text = "Cliente"
        '
        'CkNaoConferidos
        '
        Me.CkNaoConferidos.AutoSize = True
        Me.CkNaoConferidos.Location = New System.Drawing.Point(519, 133)
        Me.CkNaoConferidos.Name = "CkNaoConferidos"
        Me.CkNaoConferidos.Size = New System.Drawing.Size(99, 17)
        Me.CkNaoConferidos.TabIndex = 9
        Me.CkNaoConferidos.Text = "Não Conferidos"
        Me.CkNaoConferidos.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(322, 62)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(103, 13)
        Me.Label17.TabIndex = 205
        Me.Label17.Text = "Local de estocagem"
        '
        'CbLocale
        '
        Me.CbLocale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbLocale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbLocale.FormattingEnabled = True
        Me.CbLocale.Location = New System.Drawing.Point(322, 77)
        Me.CbLocale.Name = "CbLocale"
        Me.CbLocale.Size = New System.Drawing.Size(201, 28)
        Me.CbLocale.TabIndex = 5
        '
        'CkConferido
        '
        Me.CkConferido.AutoSize = True
        Me.CkConferido.Location = New System.Drawing.Point(442, 133)
        Me.CkConferido.Name = "CkConferido"
        Me.CkConferido.Size = New System.Drawing.Size(76, 17)
        Me.CkConferido.TabIndex = 8
        Me.CkConferido.Text = "Conferidos"
        Me.CkConferido.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 62)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 201
        Me.Label8.Text = "Produto"
        '
        'CbProduto
        '
        Me.CbProduto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbProduto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbProduto.FormattingEnabled = True
        Me.CbProduto.Location = New System.Drawing.Point(15, 77)
        Me.CbProduto.Name = "CbProduto"
        Me.CbProduto.Size = New System.Drawing.Size(301, 28)
        Me.CbProduto.TabIndex = 4
        '
        'BtPesquisar
        '
        Me.BtPesquisar.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtPesquisar.Image = Global.NorviNo.My.Resources.Resources.view
        Me.BtPesquisar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtPesquisar.Location = New System.Drawing.Point(15, 116)
        Me.BtPesquisar.Name = "BtPesquisar"
        Me.BtPesquisar.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.BtPesquisar.Size = New System.Drawing.Size(87, 41)
        Me.BtPesquisar.TabIndex = 7
        Me.BtPesquisar.Text = "Cliente"
        Me.BtPesquisar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtPesquisar.UseVisualStyleBackColor = False
        '
        'DtAl
        '
        Me.DtAl.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.DtAl.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtAl.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtAl.Location = New System.Drawing.Point(742, 18)
        Me.DtAl.Name = "DtAl"
        Me.DtAl.Size = New System.Drawing.Size(258, 31)
        Me.DtAl.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(478, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 197
        Me.Label1.Text = "Período"
        '
        'DtDal
        '
        Me.DtDal.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.DtDal.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtDal.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDal.Location = New System.Drawing.Point(481, 18)
        Me.DtDal.Name = "DtDal"
        Me.DtDal.Size = New System.Drawing.Size(255, 31)
        Me.DtDal.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 13)
        Me.Label3.TabIndex = 58
        Me.Label3.Text = "RG Produto ou Pallet"
        '
        'TxtRG
        '
        Me.TxtRG.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRG.Location = New System.Drawing.Point(15, 18)
        Me.TxtRG.MaxLength = 20
        Me.TxtRG.Name = "TxtRG"
        Me.TxtRG.Size = New System.Drawing.Size(270, 31)
        Me.TxtRG.TabIndex = 0
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(894, 119)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(106, 38)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "Concluir"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'CkVendidos
        '
        Me.CkVendidos.AutoSize = True
        Me.CkVendidos.Location = New System.Drawing.Point(930, 12)
        Me.CkVendidos.Name = "CkVendidos"
        Me.CkVendidos.Size = New System.Drawing.Size(70, 17)
        Me.CkVendidos.TabIndex = 202
        Me.CkVendidos.Text = "Vendidos"
        Me.CkVendidos.UseVisualStyleBackColor = True
        Me.CkVendidos.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.CbTabella)
        Me.Panel2.Controls.Add(Me.Button7)
        Me.Panel2.Controls.Add(Me.LblTimer)
        Me.Panel2.Controls.Add(Me.Button6)
        Me.Panel2.Controls.Add(Me.LblTotale)
        Me.Panel2.Controls.Add(Me.Button4)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.CkVendidos)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 459)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1008, 52)
        Me.Panel2.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(246, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 258
        Me.Label5.Text = "Ano Relatorio"
        Me.Label5.Visible = False
        '
        'CbTabella
        '
        Me.CbTabella.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbTabella.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbTabella.FormattingEnabled = True
        Me.CbTabella.Location = New System.Drawing.Point(246, 18)
        Me.CbTabella.Name = "CbTabella"
        Me.CbTabella.Size = New System.Drawing.Size(138, 23)
        Me.CbTabella.TabIndex = 257
        Me.CbTabella.Visible = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button7.Location = New System.Drawing.Point(168, 11)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(72, 30)
        Me.Button7.TabIndex = 2
        Me.Button7.Text = "Imprimir"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'LblTimer
        '
        Me.LblTimer.AutoSize = True
        Me.LblTimer.Location = New System.Drawing.Point(927, 31)
        Me.LblTimer.Name = "LblTimer"
        Me.LblTimer.Size = New System.Drawing.Size(21, 13)
        Me.LblTimer.TabIndex = 256
        Me.LblTimer.Text = "0 s"
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button6.Location = New System.Drawing.Point(168, 11)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(72, 30)
        Me.Button6.TabIndex = 255
        Me.Button6.Text = "Imprimir"
        Me.Button6.UseVisualStyleBackColor = False
        Me.Button6.Visible = False
        '
        'LblTotale
        '
        Me.LblTotale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblTotale.AutoSize = True
        Me.LblTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotale.Location = New System.Drawing.Point(390, 12)
        Me.LblTotale.Name = "LblTotale"
        Me.LblTotale.Size = New System.Drawing.Size(73, 29)
        Me.LblTotale.TabIndex = 198
        Me.LblTotale.Text = "Total"
        Me.LblTotale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button4.Location = New System.Drawing.Point(65, 11)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(97, 30)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "Export excel"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button3.Location = New System.Drawing.Point(10, 11)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(49, 30)
        Me.Button3.TabIndex = 0
        Me.Button3.Text = "Sair"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.C1F1)
        Me.Panel3.Controls.Add(Me.C1F2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 168)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1008, 291)
        Me.Panel3.TabIndex = 2
        '
        'C1F1
        '
        Me.C1F1.AllowEditing = False
        Me.C1F1.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.C1F1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1F1.AutoGenerateColumns = False
        Me.C1F1.ColumnInfo = resources.GetString("C1F1.ColumnInfo")
        Me.C1F1.DataMember = "Rastreabilidade"
        Me.C1F1.DataSource = Me.DsRast
        Me.C1F1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1F1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.C1F1.Location = New System.Drawing.Point(0, 0)
        Me.C1F1.Name = "C1F1"
        Me.C1F1.Rows.Count = 1
        Me.C1F1.Rows.DefaultSize = 19
        Me.C1F1.Size = New System.Drawing.Size(1008, 291)
        Me.C1F1.StyleInfo = resources.GetString("C1F1.StyleInfo")
        Me.C1F1.TabIndex = 0
        Me.C1F1.TabStop = False
        Me.C1F1.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Black
        '
        'DsRast
        '
        Me.DsRast.DataSetName = "DataSetRastreabilidade"
        Me.DsRast.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'C1F2
        '
        Me.C1F2.AllowEditing = False
        Me.C1F2.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1F2.AutoGenerateColumns = False
        Me.C1F2.ColumnInfo = resources.GetString("C1F2.ColumnInfo")
        Me.C1F2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.C1F2.Location = New System.Drawing.Point(0, -1)
        Me.C1F2.Name = "C1F2"
        Me.C1F2.Rows.Count = 1
        Me.C1F2.Rows.DefaultSize = 19
        Me.C1F2.Size = New System.Drawing.Size(1008, 286)
        Me.C1F2.StyleInfo = resources.GetString("C1F2.StyleInfo")
        Me.C1F2.TabIndex = 251
        Me.C1F2.TabStop = False
        Me.C1F2.Visible = False
        Me.C1F2.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Black
        '
        'DsVendasSimples
        '
        Me.DsVendasSimples.DataSetName = "DataSetVendasSimples"
        Me.DsVendasSimples.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DsRastSimples
        '
        Me.DsRastSimples.DataSetName = "DataSetRastSimples"
        Me.DsRastSimples.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'FrmRastreabilidade
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(1008, 511)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmRastreabilidade"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rastreabilidade"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsRast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1F2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsVendasSimples, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsRastSimples, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtRG As System.Windows.Forms.TextBox
    Friend WithEvents C1F1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button

End Class
