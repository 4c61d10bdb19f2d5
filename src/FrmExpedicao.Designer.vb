Partial Class FrmExpedicao
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmExpedicao))
        Me.TxtDisplay = New System.Windows.Forms.TextBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.LblJBS = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LblError = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LblStatusSerialPlaca = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LblStatusEtiqueta = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TxtSerialBarcode = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.C1PesoTotal = New C1.Win.C1Input.C1NumericEdit()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.DtPrevista = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtNumeroOrc = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtNFe = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtMunicipioPlaca = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtCarreta = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtCavalo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtVeiculo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtMotorista = New System.Windows.Forms.TextBox()
        Me.BtCercaTrasnp = New System.Windows.Forms.Button()
        Me.LblTrasportador = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtCodERP = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtData = New System.Windows.Forms.DateTimePicker()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CbLocale = New System.Windows.Forms.ComboBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.CbStatus = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtNumeroRom = New System.Windows.Forms.TextBox()
        Me.BtPesquisar = New System.Windows.Forms.Button()
        Me.LblCliente = New System.Windows.Forms.Label()
        Me.BtExcluir = New System.Windows.Forms.Button()
        Me.BtEditar = New System.Windows.Forms.Button()
        Me.BtAdicionar = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Ck06 = New System.Windows.Forms.CheckBox()
        Me.Ck05 = New System.Windows.Forms.CheckBox()
        Me.Ck04 = New System.Windows.Forms.CheckBox()
        Me.Ck02 = New System.Windows.Forms.CheckBox()
        Me.Ck01 = New System.Windows.Forms.CheckBox()
        Me.Ck03 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtRG = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.C1F1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.BtAddProduto = New System.Windows.Forms.Button()
        Me.C1Quant = New C1.Win.C1Input.C1NumericEdit()
        Me.LblCodProd = New System.Windows.Forms.Label()
        Me.TxtCodProd = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LblAprovado = New System.Windows.Forms.Label()
        Me.BtAutorizar = New System.Windows.Forms.Button()
        Me.LblAutorizado = New System.Windows.Forms.Label()
        Me.CkAprovado = New System.Windows.Forms.CheckBox()
        Me.C1F2 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.TxtSerial = New System.Windows.Forms.TextBox()
        Me.LblTotale = New System.Windows.Forms.Label()
        Me.BtStart = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BackRejeito = New System.ComponentModel.BackgroundWorker()
        Me.BackStart = New System.ComponentModel.BackgroundWorker()
        Me.BackStop = New System.ComponentModel.BackgroundWorker()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.C1PesoTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.C1Quant, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.C1F2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtDisplay
        '
        Me.TxtDisplay.Location = New System.Drawing.Point(898, 19)
        Me.TxtDisplay.Multiline = True
        Me.TxtDisplay.Name = "TxtDisplay"
        Me.TxtDisplay.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtDisplay.Size = New System.Drawing.Size(362, 43)
        Me.TxtDisplay.TabIndex = 160
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LblJBS, Me.LblError, Me.LblStatusSerialPlaca, Me.LblStatusEtiqueta})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 481)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 30)
        Me.StatusStrip1.TabIndex = 161
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'LblJBS
        '
        Me.LblJBS.Name = "LblJBS"
        Me.LblJBS.Size = New System.Drawing.Size(60, 25)
        Me.LblJBS.Text = "DALNOVIO"
        '
        'LblError
        '
        Me.LblError.Name = "LblError"
        Me.LblError.Size = New System.Drawing.Size(39, 25)
        Me.LblError.Text = "Status"
        '
        'LblStatusSerialPlaca
        '
        Me.LblStatusSerialPlaca.Name = "LblStatusSerialPlaca"
        Me.LblStatusSerialPlaca.Size = New System.Drawing.Size(101, 25)
        Me.LblStatusSerialPlaca.Text = "Status Porta Serial"
        Me.LblStatusSerialPlaca.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblStatusEtiqueta
        '
        Me.LblStatusEtiqueta.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStatusEtiqueta.Name = "LblStatusEtiqueta"
        Me.LblStatusEtiqueta.Size = New System.Drawing.Size(769, 25)
        Me.LblStatusEtiqueta.Spring = True
        Me.LblStatusEtiqueta.Text = "Status"
        Me.LblStatusEtiqueta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSerialBarcode
        '
        Me.TxtSerialBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSerialBarcode.Location = New System.Drawing.Point(898, -12)
        Me.TxtSerialBarcode.MaxLength = 50
        Me.TxtSerialBarcode.Multiline = True
        Me.TxtSerialBarcode.Name = "TxtSerialBarcode"
        Me.TxtSerialBarcode.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtSerialBarcode.Size = New System.Drawing.Size(347, 124)
        Me.TxtSerialBarcode.TabIndex = 162
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.C1PesoTotal)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.DtPrevista)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.TxtNumeroOrc)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TxtNFe)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.TxtMunicipioPlaca)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.TxtCarreta)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TxtCavalo)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TxtVeiculo)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TxtMotorista)
        Me.GroupBox1.Controls.Add(Me.BtCercaTrasnp)
        Me.GroupBox1.Controls.Add(Me.LblTrasportador)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TxtCodERP)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.DtData)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.CbLocale)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button7)
        Me.GroupBox1.Controls.Add(Me.CbStatus)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.TxtCodigo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TxtNumeroRom)
        Me.GroupBox1.Controls.Add(Me.BtPesquisar)
        Me.GroupBox1.Controls.Add(Me.LblCliente)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(960, 214)
        Me.GroupBox1.TabIndex = 163
        Me.GroupBox1.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(328, 190)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(74, 13)
        Me.Label14.TabIndex = 206
        Me.Label14.Text = "PESO TOTAL"
        '
        'C1PesoTotal
        '
        Me.C1PesoTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1PesoTotal.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1PesoTotal.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1PesoTotal.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1PesoTotal.CustomFormat = "N3"
        Me.C1PesoTotal.DataType = GetType(Double)
        Me.C1PesoTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1PesoTotal.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1PesoTotal.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1PesoTotal.Location = New System.Drawing.Point(408, 184)
        Me.C1PesoTotal.Name = "C1PesoTotal"
        Me.C1PesoTotal.Size = New System.Drawing.Size(233, 24)
        Me.C1PesoTotal.TabIndex = 205
        Me.C1PesoTotal.Tag = Nothing
        Me.C1PesoTotal.Value = 0R
        Me.C1PesoTotal.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1PesoTotal.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1PesoTotal.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 190)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(154, 13)
        Me.Label13.TabIndex = 203
        Me.Label13.Text = "Data Prevista Início Expedição"
        '
        'DtPrevista
        '
        Me.DtPrevista.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.DtPrevista.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtPrevista.Location = New System.Drawing.Point(164, 185)
        Me.DtPrevista.Name = "DtPrevista"
        Me.DtPrevista.Size = New System.Drawing.Size(143, 20)
        Me.DtPrevista.TabIndex = 14
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(803, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(99, 13)
        Me.Label12.TabIndex = 201
        Me.Label12.Text = "Numero Orçamento"
        '
        'TxtNumeroOrc
        '
        Me.TxtNumeroOrc.Location = New System.Drawing.Point(806, 19)
        Me.TxtNumeroOrc.MaxLength = 20
        Me.TxtNumeroOrc.Name = "TxtNumeroOrc"
        Me.TxtNumeroOrc.Size = New System.Drawing.Size(146, 20)
        Me.TxtNumeroOrc.TabIndex = 200
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(644, 140)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 13)
        Me.Label10.TabIndex = 199
        Me.Label10.Text = "Número Nota Fiscal"
        '
        'TxtNFe
        '
        Me.TxtNFe.Location = New System.Drawing.Point(647, 156)
        Me.TxtNFe.MaxLength = 50
        Me.TxtNFe.Name = "TxtNFe"
        Me.TxtNFe.Size = New System.Drawing.Size(305, 20)
        Me.TxtNFe.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(161, 140)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(98, 13)
        Me.Label9.TabIndex = 197
        Me.Label9.Text = "Município da placa"
        '
        'TxtMunicipioPlaca
        '
        Me.TxtMunicipioPlaca.Location = New System.Drawing.Point(164, 156)
        Me.TxtMunicipioPlaca.MaxLength = 50
        Me.TxtMunicipioPlaca.Name = "TxtMunicipioPlaca"
        Me.TxtMunicipioPlaca.Size = New System.Drawing.Size(180, 20)
        Me.TxtMunicipioPlaca.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(545, 140)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 13)
        Me.Label8.TabIndex = 195
        Me.Label8.Text = "Carreta"
        '
        'TxtCarreta
        '
        Me.TxtCarreta.Location = New System.Drawing.Point(548, 156)
        Me.TxtCarreta.MaxLength = 50
        Me.TxtCarreta.Name = "TxtCarreta"
        Me.TxtCarreta.Size = New System.Drawing.Size(93, 20)
        Me.TxtCarreta.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(448, 140)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 193
        Me.Label7.Text = "Cavalo"
        '
        'TxtCavalo
        '
        Me.TxtCavalo.Location = New System.Drawing.Point(451, 156)
        Me.TxtCavalo.MaxLength = 50
        Me.TxtCavalo.Name = "TxtCavalo"
        Me.TxtCavalo.Size = New System.Drawing.Size(91, 20)
        Me.TxtCavalo.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(347, 140)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 191
        Me.Label6.Text = "Veículo"
        '
        'TxtVeiculo
        '
        Me.TxtVeiculo.Location = New System.Drawing.Point(350, 156)
        Me.TxtVeiculo.MaxLength = 50
        Me.TxtVeiculo.Name = "TxtVeiculo"
        Me.TxtVeiculo.Size = New System.Drawing.Size(95, 20)
        Me.TxtVeiculo.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 140)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 189
        Me.Label5.Text = "Motorista"
        '
        'TxtMotorista
        '
        Me.TxtMotorista.Location = New System.Drawing.Point(9, 156)
        Me.TxtMotorista.MaxLength = 50
        Me.TxtMotorista.Name = "TxtMotorista"
        Me.TxtMotorista.Size = New System.Drawing.Size(149, 20)
        Me.TxtMotorista.TabIndex = 8
        '
        'BtCercaTrasnp
        '
        Me.BtCercaTrasnp.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtCercaTrasnp.Image = My.Resources.Resources.view
        Me.BtCercaTrasnp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtCercaTrasnp.Location = New System.Drawing.Point(6, 94)
        Me.BtCercaTrasnp.Name = "BtCercaTrasnp"
        Me.BtCercaTrasnp.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BtCercaTrasnp.Size = New System.Drawing.Size(100, 41)
        Me.BtCercaTrasnp.TabIndex = 7
        Me.BtCercaTrasnp.Text = "Trasportadora"
        Me.BtCercaTrasnp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtCercaTrasnp.UseVisualStyleBackColor = False
        '
        'LblTrasportador
        '
        Me.LblTrasportador.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTrasportador.Location = New System.Drawing.Point(112, 94)
        Me.LblTrasportador.Name = "LblTrasportador"
        Me.LblTrasportador.Size = New System.Drawing.Size(840, 41)
        Me.LblTrasportador.TabIndex = 186
        Me.LblTrasportador.Text = "Trasportadora"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(322, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 13)
        Me.Label4.TabIndex = 185
        Me.Label4.Text = "Codigo Expedição"
        '
        'TxtCodERP
        '
        Me.TxtCodERP.Location = New System.Drawing.Point(325, 19)
        Me.TxtCodERP.MaxLength = 20
        Me.TxtCodERP.Name = "TxtCodERP"
        Me.TxtCodERP.Size = New System.Drawing.Size(120, 20)
        Me.TxtCodERP.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(176, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 13)
        Me.Label2.TabIndex = 182
        Me.Label2.Text = "Data / Hora Emissão"
        '
        'DtData
        '
        Me.DtData.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.DtData.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtData.Location = New System.Drawing.Point(176, 19)
        Me.DtData.Name = "DtData"
        Me.DtData.Size = New System.Drawing.Size(143, 20)
        Me.DtData.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(644, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(85, 13)
        Me.Label17.TabIndex = 180
        Me.Label17.Text = "Local de destino"
        '
        'CbLocale
        '
        Me.CbLocale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbLocale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbLocale.FormattingEnabled = True
        Me.CbLocale.Location = New System.Drawing.Point(646, 19)
        Me.CbLocale.Name = "CbLocale"
        Me.CbLocale.Size = New System.Drawing.Size(154, 21)
        Me.CbLocale.TabIndex = 5
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Image = My.Resources.Resources.delete2
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6.Location = New System.Drawing.Point(611, 20)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(21, 21)
        Me.Button6.TabIndex = 173
        Me.Button6.TabStop = False
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button6.UseVisualStyleBackColor = False
        Me.Button6.Visible = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Image = My.Resources.Resources.add2
        Me.Button7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button7.Location = New System.Drawing.Point(584, 20)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(21, 21)
        Me.Button7.TabIndex = 172
        Me.Button7.TabStop = False
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button7.UseVisualStyleBackColor = False
        Me.Button7.Visible = False
        '
        'CbStatus
        '
        Me.CbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbStatus.Enabled = False
        Me.CbStatus.FormattingEnabled = True
        Me.CbStatus.Location = New System.Drawing.Point(451, 19)
        Me.CbStatus.Name = "CbStatus"
        Me.CbStatus.Size = New System.Drawing.Size(135, 21)
        Me.CbStatus.TabIndex = 4
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(448, -1)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(38, 14)
        Me.Label38.TabIndex = 171
        Me.Label38.Text = "Status"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(18, 13)
        Me.Label11.TabIndex = 56
        Me.Label11.Text = "ID"
        '
        'TxtCodigo
        '
        Me.TxtCodigo.Location = New System.Drawing.Point(6, 19)
        Me.TxtCodigo.MaxLength = 20
        Me.TxtCodigo.Name = "TxtCodigo"
        Me.TxtCodigo.ReadOnly = True
        Me.TxtCodigo.Size = New System.Drawing.Size(66, 20)
        Me.TxtCodigo.TabIndex = 0
        Me.TxtCodigo.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(75, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "Número OE"
        '
        'TxtNumeroRom
        '
        Me.TxtNumeroRom.Location = New System.Drawing.Point(78, 20)
        Me.TxtNumeroRom.MaxLength = 20
        Me.TxtNumeroRom.Name = "TxtNumeroRom"
        Me.TxtNumeroRom.Size = New System.Drawing.Size(92, 20)
        Me.TxtNumeroRom.TabIndex = 1
        '
        'BtPesquisar
        '
        Me.BtPesquisar.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtPesquisar.Image = My.Resources.Resources.view
        Me.BtPesquisar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtPesquisar.Location = New System.Drawing.Point(6, 44)
        Me.BtPesquisar.Name = "BtPesquisar"
        Me.BtPesquisar.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.BtPesquisar.Size = New System.Drawing.Size(100, 41)
        Me.BtPesquisar.TabIndex = 6
        Me.BtPesquisar.Text = "Cliente"
        Me.BtPesquisar.UseVisualStyleBackColor = False
        '
        'LblCliente
        '
        Me.LblCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCliente.Location = New System.Drawing.Point(112, 44)
        Me.LblCliente.Name = "LblCliente"
        Me.LblCliente.Size = New System.Drawing.Size(840, 41)
        Me.LblCliente.TabIndex = 2
        Me.LblCliente.Text = "Cliente"
        '
        'BtExcluir
        '
        Me.BtExcluir.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtExcluir.Image = My.Resources.Resources.delete2
        Me.BtExcluir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtExcluir.Location = New System.Drawing.Point(179, 431)
        Me.BtExcluir.Name = "BtExcluir"
        Me.BtExcluir.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.BtExcluir.Size = New System.Drawing.Size(75, 41)
        Me.BtExcluir.TabIndex = 17
        Me.BtExcluir.Text = "Excluir"
        Me.BtExcluir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtExcluir.UseVisualStyleBackColor = False
        '
        'BtEditar
        '
        Me.BtEditar.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtEditar.Image = My.Resources.Resources.check2
        Me.BtEditar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtEditar.Location = New System.Drawing.Point(98, 431)
        Me.BtEditar.Name = "BtEditar"
        Me.BtEditar.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.BtEditar.Size = New System.Drawing.Size(75, 41)
        Me.BtEditar.TabIndex = 16
        Me.BtEditar.Text = "Editar"
        Me.BtEditar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtEditar.UseVisualStyleBackColor = False
        '
        'BtAdicionar
        '
        Me.BtAdicionar.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtAdicionar.Image = My.Resources.Resources.add2
        Me.BtAdicionar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtAdicionar.Location = New System.Drawing.Point(17, 431)
        Me.BtAdicionar.Name = "BtAdicionar"
        Me.BtAdicionar.Size = New System.Drawing.Size(75, 41)
        Me.BtAdicionar.TabIndex = 15
        Me.BtAdicionar.Text = "Adicionar"
        Me.BtAdicionar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtAdicionar.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button1.Image = My.Resources.Resources.view
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(260, 431)
        Me.Button1.Name = "Button1"
        Me.Button1.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.Button1.Size = New System.Drawing.Size(87, 41)
        Me.Button1.TabIndex = 18
        Me.Button1.Text = "Pesquisar"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.C1F2)
        Me.Panel1.Controls.Add(Me.TxtSerial)
        Me.Panel1.Controls.Add(Me.LblTotale)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.BtAdicionar)
        Me.Panel1.Controls.Add(Me.BtStart)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.BtEditar)
        Me.Panel1.Controls.Add(Me.BtExcluir)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(984, 478)
        Me.Panel1.TabIndex = 164
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.Ck06)
        Me.Panel3.Controls.Add(Me.Ck05)
        Me.Panel3.Controls.Add(Me.Ck04)
        Me.Panel3.Controls.Add(Me.Ck02)
        Me.Panel3.Controls.Add(Me.Ck01)
        Me.Panel3.Controls.Add(Me.Ck03)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.TxtRG)
        Me.Panel3.Location = New System.Drawing.Point(1054, 243)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(984, 35)
        Me.Panel3.TabIndex = 0
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.delete21
        Me.Button2.Location = New System.Drawing.Point(325, 11)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(31, 20)
        Me.Button2.TabIndex = 159
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Ck06
        '
        Me.Ck06.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.Ck06.Appearance = System.Windows.Forms.Appearance.Button
        Me.Ck06.AutoSize = True
        Me.Ck06.BackColor = System.Drawing.Color.White
        Me.Ck06.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gold
        Me.Ck06.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ck06.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck06.Location = New System.Drawing.Point(864, 6)
        Me.Ck06.Name = "Ck06"
        Me.Ck06.Size = New System.Drawing.Size(29, 24)
        Me.Ck06.TabIndex = 158
        Me.Ck06.Text = "06"
        Me.Ck06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Ck06.UseVisualStyleBackColor = False
        '
        'Ck05
        '
        Me.Ck05.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.Ck05.Appearance = System.Windows.Forms.Appearance.Button
        Me.Ck05.AutoSize = True
        Me.Ck05.BackColor = System.Drawing.Color.White
        Me.Ck05.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gold
        Me.Ck05.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ck05.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck05.Location = New System.Drawing.Point(829, 6)
        Me.Ck05.Name = "Ck05"
        Me.Ck05.Size = New System.Drawing.Size(29, 24)
        Me.Ck05.TabIndex = 157
        Me.Ck05.Text = "05"
        Me.Ck05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Ck05.UseVisualStyleBackColor = False
        '
        'Ck04
        '
        Me.Ck04.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.Ck04.Appearance = System.Windows.Forms.Appearance.Button
        Me.Ck04.AutoSize = True
        Me.Ck04.BackColor = System.Drawing.Color.White
        Me.Ck04.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gold
        Me.Ck04.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ck04.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck04.Location = New System.Drawing.Point(794, 6)
        Me.Ck04.Name = "Ck04"
        Me.Ck04.Size = New System.Drawing.Size(29, 24)
        Me.Ck04.TabIndex = 153
        Me.Ck04.Text = "04"
        Me.Ck04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Ck04.UseVisualStyleBackColor = False
        '
        'Ck02
        '
        Me.Ck02.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.Ck02.Appearance = System.Windows.Forms.Appearance.Button
        Me.Ck02.AutoSize = True
        Me.Ck02.BackColor = System.Drawing.Color.White
        Me.Ck02.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gold
        Me.Ck02.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ck02.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck02.Location = New System.Drawing.Point(724, 6)
        Me.Ck02.Name = "Ck02"
        Me.Ck02.Size = New System.Drawing.Size(29, 24)
        Me.Ck02.TabIndex = 156
        Me.Ck02.Text = "02"
        Me.Ck02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Ck02.UseVisualStyleBackColor = False
        '
        'Ck01
        '
        Me.Ck01.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.Ck01.Appearance = System.Windows.Forms.Appearance.Button
        Me.Ck01.AutoSize = True
        Me.Ck01.BackColor = System.Drawing.Color.White
        Me.Ck01.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gold
        Me.Ck01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ck01.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck01.Location = New System.Drawing.Point(689, 6)
        Me.Ck01.Name = "Ck01"
        Me.Ck01.Size = New System.Drawing.Size(29, 24)
        Me.Ck01.TabIndex = 154
        Me.Ck01.Text = "01"
        Me.Ck01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Ck01.UseVisualStyleBackColor = False
        '
        'Ck03
        '
        Me.Ck03.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.Ck03.Appearance = System.Windows.Forms.Appearance.Button
        Me.Ck03.AutoSize = True
        Me.Ck03.BackColor = System.Drawing.Color.White
        Me.Ck03.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gold
        Me.Ck03.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ck03.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ck03.Location = New System.Drawing.Point(759, 6)
        Me.Ck03.Name = "Ck03"
        Me.Ck03.Size = New System.Drawing.Size(29, 24)
        Me.Ck03.TabIndex = 155
        Me.Ck03.Text = "03"
        Me.Ck03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Ck03.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 13)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "RG Produto ou Pallet"
        '
        'TxtRG
        '
        Me.TxtRG.Location = New System.Drawing.Point(124, 9)
        Me.TxtRG.MaxLength = 20
        Me.TxtRG.Name = "TxtRG"
        Me.TxtRG.Size = New System.Drawing.Size(176, 20)
        Me.TxtRG.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.C1F1)
        Me.Panel4.Controls.Add(Me.TxtDisplay)
        Me.Panel4.Controls.Add(Me.TxtSerialBarcode)
        Me.Panel4.Location = New System.Drawing.Point(1003, 119)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(686, 166)
        Me.Panel4.TabIndex = 164
        '
        'C1F1
        '
        Me.C1F1.AllowEditing = False
        Me.C1F1.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.C1F1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1F1.ColumnInfo = resources.GetString("C1F1.ColumnInfo")
        Me.C1F1.ExtendLastCol = True
        Me.C1F1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.C1F1.Location = New System.Drawing.Point(44, 18)
        Me.C1F1.Name = "C1F1"
        Me.C1F1.Rows.Count = 1
        Me.C1F1.Rows.DefaultSize = 19
        Me.C1F1.Size = New System.Drawing.Size(984, 109)
        Me.C1F1.StyleInfo = resources.GetString("C1F1.StyleInfo")
        Me.C1F1.TabIndex = 163
        Me.C1F1.TabStop = False
        Me.C1F1.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button4)
        Me.GroupBox3.Controls.Add(Me.BtAddProduto)
        Me.GroupBox3.Controls.Add(Me.C1Quant)
        Me.GroupBox3.Controls.Add(Me.LblCodProd)
        Me.GroupBox3.Controls.Add(Me.TxtCodProd)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 225)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(640, 46)
        Me.GroupBox3.TabIndex = 203
        Me.GroupBox3.TabStop = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button4.Image = My.Resources.Resources.view
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(82, 14)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(24, 24)
        Me.Button4.TabIndex = 17
        Me.Button4.UseVisualStyleBackColor = False
        '
        'BtAddProduto
        '
        Me.BtAddProduto.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtAddProduto.Image = My.Resources.Resources.add2
        Me.BtAddProduto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtAddProduto.Location = New System.Drawing.Point(554, 12)
        Me.BtAddProduto.Name = "BtAddProduto"
        Me.BtAddProduto.Size = New System.Drawing.Size(83, 27)
        Me.BtAddProduto.TabIndex = 16
        Me.BtAddProduto.Text = "Adicionar"
        Me.BtAddProduto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtAddProduto.UseVisualStyleBackColor = False
        '
        'C1Quant
        '
        Me.C1Quant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1Quant.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1Quant.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Quant.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Quant.CustomFormat = "###,###,##0.000"
        Me.C1Quant.DataType = GetType(Double)
        Me.C1Quant.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1Quant.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1Quant.Location = New System.Drawing.Point(449, 18)
        Me.C1Quant.MaxLength = 15
        Me.C1Quant.Name = "C1Quant"
        Me.C1Quant.Size = New System.Drawing.Size(99, 18)
        Me.C1Quant.TabIndex = 15
        Me.C1Quant.Tag = Nothing
        Me.C1Quant.Value = 0R
        Me.C1Quant.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1Quant.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Quant.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'LblCodProd
        '
        Me.LblCodProd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCodProd.Location = New System.Drawing.Point(112, 16)
        Me.LblCodProd.Name = "LblCodProd"
        Me.LblCodProd.Size = New System.Drawing.Size(333, 21)
        Me.LblCodProd.TabIndex = 12
        Me.LblCodProd.Text = "Produto"
        '
        'TxtCodProd
        '
        Me.TxtCodProd.Location = New System.Drawing.Point(11, 17)
        Me.TxtCodProd.MaxLength = 50
        Me.TxtCodProd.Name = "TxtCodProd"
        Me.TxtCodProd.Size = New System.Drawing.Size(65, 20)
        Me.TxtCodProd.TabIndex = 11
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LblAprovado)
        Me.GroupBox2.Controls.Add(Me.BtAutorizar)
        Me.GroupBox2.Controls.Add(Me.LblAutorizado)
        Me.GroupBox2.Controls.Add(Me.CkAprovado)
        Me.GroupBox2.Location = New System.Drawing.Point(659, 287)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(314, 138)
        Me.GroupBox2.TabIndex = 202
        Me.GroupBox2.TabStop = False
        '
        'LblAprovado
        '
        Me.LblAprovado.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAprovado.Location = New System.Drawing.Point(6, 70)
        Me.LblAprovado.Name = "LblAprovado"
        Me.LblAprovado.Size = New System.Drawing.Size(305, 18)
        Me.LblAprovado.TabIndex = 204
        Me.LblAprovado.Text = "Aprovado por"
        Me.LblAprovado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtAutorizar
        '
        Me.BtAutorizar.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtAutorizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtAutorizar.Image = My.Resources.Resources.lock_open
        Me.BtAutorizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtAutorizar.Location = New System.Drawing.Point(6, 14)
        Me.BtAutorizar.Name = "BtAutorizar"
        Me.BtAutorizar.Size = New System.Drawing.Size(175, 41)
        Me.BtAutorizar.TabIndex = 203
        Me.BtAutorizar.Text = "AUTORIZAR"
        Me.BtAutorizar.UseVisualStyleBackColor = False
        '
        'LblAutorizado
        '
        Me.LblAutorizado.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAutorizado.Location = New System.Drawing.Point(1, 88)
        Me.LblAutorizado.Name = "LblAutorizado"
        Me.LblAutorizado.Size = New System.Drawing.Size(307, 29)
        Me.LblAutorizado.TabIndex = 202
        Me.LblAutorizado.Text = "Utente"
        Me.LblAutorizado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CkAprovado
        '
        Me.CkAprovado.AutoCheck = False
        Me.CkAprovado.AutoSize = True
        Me.CkAprovado.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CkAprovado.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkAprovado.Location = New System.Drawing.Point(187, 19)
        Me.CkAprovado.Name = "CkAprovado"
        Me.CkAprovado.Size = New System.Drawing.Size(119, 28)
        Me.CkAprovado.TabIndex = 200
        Me.CkAprovado.Text = "Aprovado"
        Me.CkAprovado.UseVisualStyleBackColor = True
        '
        'C1F2
        '
        Me.C1F2.AllowEditing = False
        Me.C1F2.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.C1F2.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1F2.ColumnInfo = resources.GetString("C1F2.ColumnInfo")
        Me.C1F2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.C1F2.Location = New System.Drawing.Point(12, 287)
        Me.C1F2.Name = "C1F2"
        Me.C1F2.Rows.Count = 1
        Me.C1F2.Rows.DefaultSize = 19
        Me.C1F2.Size = New System.Drawing.Size(641, 138)
        Me.C1F2.StyleInfo = resources.GetString("C1F2.StyleInfo")
        Me.C1F2.TabIndex = 14
        Me.C1F2.TabStop = False
        Me.C1F2.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'TxtSerial
        '
        Me.TxtSerial.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSerial.Location = New System.Drawing.Point(1054, 352)
        Me.TxtSerial.MaxLength = 50
        Me.TxtSerial.Multiline = True
        Me.TxtSerial.Name = "TxtSerial"
        Me.TxtSerial.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtSerial.Size = New System.Drawing.Size(132, 44)
        Me.TxtSerial.TabIndex = 185
        Me.TxtSerial.Visible = False
        '
        'LblTotale
        '
        Me.LblTotale.AutoSize = True
        Me.LblTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotale.Location = New System.Drawing.Point(1049, 416)
        Me.LblTotale.Name = "LblTotale"
        Me.LblTotale.Size = New System.Drawing.Size(73, 29)
        Me.LblTotale.TabIndex = 184
        Me.LblTotale.Text = "Total"
        '
        'BtStart
        '
        Me.BtStart.BackColor = System.Drawing.Color.Red
        Me.BtStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtStart.Location = New System.Drawing.Point(1054, 284)
        Me.BtStart.Name = "BtStart"
        Me.BtStart.Size = New System.Drawing.Size(164, 49)
        Me.BtStart.TabIndex = 183
        Me.BtStart.Text = "Start"
        Me.BtStart.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 478)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(984, 3)
        Me.Panel2.TabIndex = 165
        '
        'FrmExpedicao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(984, 511)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1000, 550)
        Me.Name = "FrmExpedicao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Expedição"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.C1PesoTotal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.C1Quant, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.C1F2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
