Partial Class FrmAddProduto
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Ele pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAddProduto))
        Me.TxtRefer = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtDescriz = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CbEmbalagem = New System.Windows.Forms.ComboBox()
        Me.C1Peso = New C1.Win.C1Input.C1NumericEdit()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtCodigo = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.C1Largura = New C1.Win.C1Input.C1NumericEdit()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.C1Altura = New C1.Win.C1Input.C1NumericEdit()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.C1Comprimento = New C1.Win.C1Input.C1NumericEdit()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.C1Custo = New C1.Win.C1Input.C1NumericEdit()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.C1Venda = New C1.Win.C1Input.C1NumericEdit()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.C1Saldo = New C1.Win.C1Input.C1NumericEdit()
        Me.CbCategoria = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TxtCodCaixa = New System.Windows.Forms.TextBox()
        Me.TxtDescriz3 = New System.Windows.Forms.TextBox()
        Me.TxtDescriz2 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.C1SaldoPeso = New C1.Win.C1Input.C1NumericEdit()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TxtUnidade = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.CbEtiqueta = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtQrCodeRast = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.C1QtEmbalagem = New C1.Win.C1Input.C1NumericEdit()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.C1QtPallet = New C1.Win.C1Input.C1NumericEdit()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtCodigoERP = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtBarcode2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtBarcode1 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtLinhaProd = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.C1TolMax = New C1.Win.C1Input.C1NumericEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.C1TolMin = New C1.Win.C1Input.C1NumericEdit()
        Me.CbValidade = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.C1Validade = New C1.Win.C1Input.C1NumericEdit()
        Me.C1Imagem = New System.Windows.Forms.PictureBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TxtGtin = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TxtFormatoBalanca = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TxtProcessorZPL = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TxtPrefixoGS1 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.C1TaraCaixa = New C1.Win.C1Input.C1NumericEdit()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.C1TaraOutras = New C1.Win.C1Input.C1NumericEdit()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.C1TaraRack = New C1.Win.C1Input.C1NumericEdit()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.C1TaraPallet = New C1.Win.C1Input.C1NumericEdit()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.C1TaraCantoneira = New C1.Win.C1Input.C1NumericEdit()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.C1TaraStrech = New C1.Win.C1Input.C1NumericEdit()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.C1TaraEmbalagem = New C1.Win.C1Input.C1NumericEdit()
        Me.C1F3 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.C1F2 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.LblCustoTot = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.C1F1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.BtPesquisar = New System.Windows.Forms.Button()
        Me.BtExcluir = New System.Windows.Forms.Button()
        Me.BtEditar = New System.Windows.Forms.Button()
        Me.BtAdicionar = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TxtCodProd = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        CType(Me.C1Peso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Largura, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Altura, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Comprimento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Custo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Venda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Saldo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.C1SaldoPeso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1QtEmbalagem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1QtPallet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TolMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TolMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Validade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Imagem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.C1TaraCaixa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TaraOutras, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TaraRack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TaraPallet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TaraCantoneira, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TaraStrech, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TaraEmbalagem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1F3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.C1F2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtRefer
        '
        Me.TxtRefer.Location = New System.Drawing.Point(234, 20)
        Me.TxtRefer.MaxLength = 20
        Me.TxtRefer.Name = "TxtRefer"
        Me.TxtRefer.Size = New System.Drawing.Size(185, 20)
        Me.TxtRefer.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(79, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Codigo"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Descrição"
        '
        'TxtDescriz
        '
        Me.TxtDescriz.Location = New System.Drawing.Point(10, 56)
        Me.TxtDescriz.MaxLength = 255
        Me.TxtDescriz.Name = "TxtDescriz"
        Me.TxtDescriz.Size = New System.Drawing.Size(410, 20)
        Me.TxtDescriz.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(423, 306)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Categoria"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(910, 115)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Embalagem"
        Me.Label5.Visible = False
        '
        'CbEmbalagem
        '
        Me.CbEmbalagem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbEmbalagem.FormattingEnabled = True
        Me.CbEmbalagem.Location = New System.Drawing.Point(913, 131)
        Me.CbEmbalagem.Name = "CbEmbalagem"
        Me.CbEmbalagem.Size = New System.Drawing.Size(201, 21)
        Me.CbEmbalagem.TabIndex = 11
        Me.CbEmbalagem.Visible = False
        '
        'C1Peso
        '
        Me.C1Peso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1Peso.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1Peso.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Peso.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Peso.CustomFormat = "###,###,##0.000"
        Me.C1Peso.DataType = GetType(Double)
        Me.C1Peso.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1Peso.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1Peso.Location = New System.Drawing.Point(10, 173)
        Me.C1Peso.Name = "C1Peso"
        Me.C1Peso.Size = New System.Drawing.Size(99, 18)
        Me.C1Peso.TabIndex = 9
        Me.C1Peso.Tag = Nothing
        Me.C1Peso.Value = 0.0R
        Me.C1Peso.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1Peso.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Peso.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 157)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(93, 13)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Peso Liquido (GR)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(18, 13)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "ID"
        '
        'TxtCodigo
        '
        Me.TxtCodigo.Location = New System.Drawing.Point(10, 20)
        Me.TxtCodigo.MaxLength = 20
        Me.TxtCodigo.Name = "TxtCodigo"
        Me.TxtCodigo.ReadOnly = True
        Me.TxtCodigo.Size = New System.Drawing.Size(66, 20)
        Me.TxtCodigo.TabIndex = 0
        Me.TxtCodigo.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(112, 157)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 13)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Largura"
        '
        'C1Largura
        '
        Me.C1Largura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1Largura.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1Largura.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Largura.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Largura.CustomFormat = "###,###,##0.000"
        Me.C1Largura.DataType = GetType(Double)
        Me.C1Largura.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1Largura.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1Largura.Location = New System.Drawing.Point(115, 173)
        Me.C1Largura.Name = "C1Largura"
        Me.C1Largura.Size = New System.Drawing.Size(98, 18)
        Me.C1Largura.TabIndex = 10
        Me.C1Largura.Tag = Nothing
        Me.C1Largura.Value = 0.0R
        Me.C1Largura.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1Largura.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Largura.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(215, 157)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 13)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "Altura"
        '
        'C1Altura
        '
        Me.C1Altura.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1Altura.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1Altura.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Altura.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Altura.CustomFormat = "###,###,##0.000"
        Me.C1Altura.DataType = GetType(Double)
        Me.C1Altura.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1Altura.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1Altura.Location = New System.Drawing.Point(218, 173)
        Me.C1Altura.Name = "C1Altura"
        Me.C1Altura.Size = New System.Drawing.Size(98, 18)
        Me.C1Altura.TabIndex = 11
        Me.C1Altura.Tag = Nothing
        Me.C1Altura.Value = 0.0R
        Me.C1Altura.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1Altura.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Altura.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(319, 157)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(68, 13)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "Comprimento"
        '
        'C1Comprimento
        '
        Me.C1Comprimento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1Comprimento.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1Comprimento.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Comprimento.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Comprimento.CustomFormat = "###,###,##0.000"
        Me.C1Comprimento.DataType = GetType(Double)
        Me.C1Comprimento.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1Comprimento.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1Comprimento.Location = New System.Drawing.Point(325, 173)
        Me.C1Comprimento.Name = "C1Comprimento"
        Me.C1Comprimento.Size = New System.Drawing.Size(107, 18)
        Me.C1Comprimento.TabIndex = 12
        Me.C1Comprimento.Tag = Nothing
        Me.C1Comprimento.Value = 0.0R
        Me.C1Comprimento.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1Comprimento.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Comprimento.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(7, 194)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(61, 13)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "Valor Custo"
        '
        'C1Custo
        '
        Me.C1Custo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1Custo.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1Custo.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Custo.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Custo.CustomFormat = "###,###,##0.000"
        Me.C1Custo.DataType = GetType(Double)
        Me.C1Custo.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1Custo.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1Custo.Location = New System.Drawing.Point(10, 210)
        Me.C1Custo.MaxLength = 15
        Me.C1Custo.Name = "C1Custo"
        Me.C1Custo.Size = New System.Drawing.Size(99, 18)
        Me.C1Custo.TabIndex = 13
        Me.C1Custo.Tag = Nothing
        Me.C1Custo.Value = 0.0R
        Me.C1Custo.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1Custo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Custo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(112, 194)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 13)
        Me.Label16.TabIndex = 37
        Me.Label16.Text = "Valor Venda"
        '
        'C1Venda
        '
        Me.C1Venda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1Venda.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1Venda.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Venda.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Venda.CustomFormat = "###,###,##0.000"
        Me.C1Venda.DataType = GetType(Double)
        Me.C1Venda.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1Venda.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1Venda.Location = New System.Drawing.Point(115, 210)
        Me.C1Venda.MaxLength = 15
        Me.C1Venda.Name = "C1Venda"
        Me.C1Venda.Size = New System.Drawing.Size(99, 18)
        Me.C1Venda.TabIndex = 14
        Me.C1Venda.Tag = Nothing
        Me.C1Venda.Value = 0.0R
        Me.C1Venda.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1Venda.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Venda.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(217, 194)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(108, 13)
        Me.Label17.TabIndex = 39
        Me.Label17.Text = "Saldo Estoque (Qtde)"
        '
        'C1Saldo
        '
        Me.C1Saldo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1Saldo.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1Saldo.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Saldo.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Saldo.CustomFormat = "N2"
        Me.C1Saldo.DataType = GetType(Double)
        Me.C1Saldo.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1Saldo.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1Saldo.Location = New System.Drawing.Point(220, 210)
        Me.C1Saldo.Name = "C1Saldo"
        Me.C1Saldo.ReadOnly = True
        Me.C1Saldo.Size = New System.Drawing.Size(96, 18)
        Me.C1Saldo.TabIndex = 14
        Me.C1Saldo.TabStop = False
        Me.C1Saldo.Tag = Nothing
        Me.C1Saldo.Value = 0.0R
        Me.C1Saldo.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1Saldo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Saldo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'CbCategoria
        '
        Me.CbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbCategoria.FormattingEnabled = True
        Me.CbCategoria.Location = New System.Drawing.Point(426, 321)
        Me.CbCategoria.Name = "CbCategoria"
        Me.CbCategoria.Size = New System.Drawing.Size(262, 21)
        Me.CbCategoria.TabIndex = 24
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.TxtCodCaixa)
        Me.Panel1.Controls.Add(Me.TxtDescriz3)
        Me.Panel1.Controls.Add(Me.TxtDescriz2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.C1SaldoPeso)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.TxtUnidade)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.Button23)
        Me.Panel1.Controls.Add(Me.Button22)
        Me.Panel1.Controls.Add(Me.Button20)
        Me.Panel1.Controls.Add(Me.CbEtiqueta)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.TxtQrCodeRast)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.C1QtEmbalagem)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.C1QtPallet)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.TxtCodigoERP)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.TxtBarcode2)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.TxtBarcode1)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.TxtLinhaProd)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.C1TolMax)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.C1TolMin)
        Me.Panel1.Controls.Add(Me.CbValidade)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.C1Validade)
        Me.Panel1.Controls.Add(Me.C1Imagem)
        Me.Panel1.Controls.Add(Me.CbCategoria)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.C1Saldo)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.C1Venda)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.C1Custo)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.C1Comprimento)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.C1Altura)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.C1Largura)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.TxtCodigo)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.C1Peso)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TxtDescriz)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TxtRefer)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(6, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(756, 385)
        Me.Panel1.TabIndex = 47
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(322, 230)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(69, 13)
        Me.Label40.TabIndex = 140
        Me.Label40.Text = "Codigo Caixa"
        '
        'TxtCodCaixa
        '
        Me.TxtCodCaixa.Location = New System.Drawing.Point(325, 246)
        Me.TxtCodCaixa.MaxLength = 20
        Me.TxtCodCaixa.Name = "TxtCodCaixa"
        Me.TxtCodCaixa.Size = New System.Drawing.Size(107, 20)
        Me.TxtCodCaixa.TabIndex = 18
        '
        'TxtDescriz3
        '
        Me.TxtDescriz3.Location = New System.Drawing.Point(10, 96)
        Me.TxtDescriz3.MaxLength = 255
        Me.TxtDescriz3.Name = "TxtDescriz3"
        Me.TxtDescriz3.Size = New System.Drawing.Size(410, 20)
        Me.TxtDescriz3.TabIndex = 5
        '
        'TxtDescriz2
        '
        Me.TxtDescriz2.Location = New System.Drawing.Point(10, 76)
        Me.TxtDescriz2.MaxLength = 255
        Me.TxtDescriz2.Name = "TxtDescriz2"
        Me.TxtDescriz2.Size = New System.Drawing.Size(410, 20)
        Me.TxtDescriz2.TabIndex = 4
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = My.Resources.Resources.delete2
        Me.Button1.Location = New System.Drawing.Point(724, 318)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 24)
        Me.Button1.TabIndex = 138
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Image = My.Resources.Resources.add2
        Me.Button5.Location = New System.Drawing.Point(694, 318)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(24, 24)
        Me.Button5.TabIndex = 137
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(330, 194)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(109, 13)
        Me.Label28.TabIndex = 135
        Me.Label28.Text = "Saldo Estoque (Peso)"
        '
        'C1SaldoPeso
        '
        Me.C1SaldoPeso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1SaldoPeso.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1SaldoPeso.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1SaldoPeso.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1SaldoPeso.CustomFormat = "N2"
        Me.C1SaldoPeso.DataType = GetType(Double)
        Me.C1SaldoPeso.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1SaldoPeso.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1SaldoPeso.Location = New System.Drawing.Point(325, 209)
        Me.C1SaldoPeso.Name = "C1SaldoPeso"
        Me.C1SaldoPeso.ReadOnly = True
        Me.C1SaldoPeso.Size = New System.Drawing.Size(106, 18)
        Me.C1SaldoPeso.TabIndex = 134
        Me.C1SaldoPeso.TabStop = False
        Me.C1SaldoPeso.Tag = Nothing
        Me.C1SaldoPeso.Value = 0.0R
        Me.C1SaldoPeso.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1SaldoPeso.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1SaldoPeso.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(322, 266)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(47, 13)
        Me.Label26.TabIndex = 133
        Me.Label26.Text = "Unidade"
        '
        'TxtUnidade
        '
        Me.TxtUnidade.Location = New System.Drawing.Point(325, 282)
        Me.TxtUnidade.MaxLength = 20
        Me.TxtUnidade.Name = "TxtUnidade"
        Me.TxtUnidade.Size = New System.Drawing.Size(106, 20)
        Me.TxtUnidade.TabIndex = 22
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(7, 342)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(98, 13)
        Me.Label25.TabIndex = 131
        Me.Label25.Text = "Etiqueta Especifica"
        '
        'Button23
        '
        Me.Button23.BackColor = System.Drawing.Color.Transparent
        Me.Button23.FlatAppearance.BorderSize = 0
        Me.Button23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button23.Image = My.Resources.Resources.delete2
        Me.Button23.Location = New System.Drawing.Point(633, 358)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(24, 24)
        Me.Button23.TabIndex = 130
        Me.Button23.UseVisualStyleBackColor = False
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.Transparent
        Me.Button22.FlatAppearance.BorderSize = 0
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button22.Image = My.Resources.Resources.add2
        Me.Button22.Location = New System.Drawing.Point(603, 357)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(24, 24)
        Me.Button22.TabIndex = 129
        Me.Button22.UseVisualStyleBackColor = False
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.Transparent
        Me.Button20.FlatAppearance.BorderSize = 0
        Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button20.Image = My.Resources.Resources.check2
        Me.Button20.Location = New System.Drawing.Point(573, 357)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(24, 24)
        Me.Button20.TabIndex = 128
        Me.Button20.UseVisualStyleBackColor = False
        '
        'CbEtiqueta
        '
        Me.CbEtiqueta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbEtiqueta.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbEtiqueta.FormattingEnabled = True
        Me.CbEtiqueta.Location = New System.Drawing.Point(10, 357)
        Me.CbEtiqueta.Name = "CbEtiqueta"
        Me.CbEtiqueta.Size = New System.Drawing.Size(557, 24)
        Me.CbEtiqueta.TabIndex = 25
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(217, 267)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(72, 13)
        Me.Label22.TabIndex = 68
        Me.Label22.Text = "Tipo Validade"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(7, 305)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(115, 13)
        Me.Label21.TabIndex = 67
        Me.Label21.Text = "QR Code rastreamento"
        '
        'TxtQrCodeRast
        '
        Me.TxtQrCodeRast.Location = New System.Drawing.Point(10, 321)
        Me.TxtQrCodeRast.MaxLength = 255
        Me.TxtQrCodeRast.Name = "TxtQrCodeRast"
        Me.TxtQrCodeRast.Size = New System.Drawing.Size(410, 20)
        Me.TxtQrCodeRast.TabIndex = 23
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(7, 268)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(94, 13)
        Me.Label20.TabIndex = 65
        Me.Label20.Text = "Qt por Embalagem"
        '
        'C1QtEmbalagem
        '
        Me.C1QtEmbalagem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1QtEmbalagem.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1QtEmbalagem.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1QtEmbalagem.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1QtEmbalagem.CustomFormat = "###,###,##0.000"
        Me.C1QtEmbalagem.DataType = GetType(Double)
        Me.C1QtEmbalagem.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1QtEmbalagem.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1QtEmbalagem.Location = New System.Drawing.Point(10, 284)
        Me.C1QtEmbalagem.MaxLength = 15
        Me.C1QtEmbalagem.Name = "C1QtEmbalagem"
        Me.C1QtEmbalagem.Size = New System.Drawing.Size(99, 18)
        Me.C1QtEmbalagem.TabIndex = 19
        Me.C1QtEmbalagem.Tag = Nothing
        Me.C1QtEmbalagem.Value = 1.0R
        Me.C1QtEmbalagem.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1QtEmbalagem.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1QtEmbalagem.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(217, 231)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(65, 13)
        Me.Label19.TabIndex = 63
        Me.Label19.Text = "Qt por Pallet"
        '
        'C1QtPallet
        '
        Me.C1QtPallet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1QtPallet.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1QtPallet.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1QtPallet.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1QtPallet.CustomFormat = "###,###,##0.000"
        Me.C1QtPallet.DataType = GetType(Double)
        Me.C1QtPallet.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1QtPallet.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1QtPallet.Location = New System.Drawing.Point(220, 247)
        Me.C1QtPallet.MaxLength = 15
        Me.C1QtPallet.Name = "C1QtPallet"
        Me.C1QtPallet.Size = New System.Drawing.Size(96, 18)
        Me.C1QtPallet.TabIndex = 17
        Me.C1QtPallet.Tag = Nothing
        Me.C1QtPallet.Value = 0.0R
        Me.C1QtPallet.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1QtPallet.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1QtPallet.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(231, 3)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(96, 13)
        Me.Label18.TabIndex = 61
        Me.Label18.Text = "Codigo ERP (SKU)"
        '
        'TxtCodigoERP
        '
        Me.TxtCodigoERP.Location = New System.Drawing.Point(82, 20)
        Me.TxtCodigoERP.MaxLength = 20
        Me.TxtCodigoERP.Name = "TxtCodigoERP"
        Me.TxtCodigoERP.Size = New System.Drawing.Size(146, 20)
        Me.TxtCodigoERP.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(159, 118)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(105, 13)
        Me.Label9.TabIndex = 60
        Me.Label9.Text = "Barcode Embalagem"
        '
        'TxtBarcode2
        '
        Me.TxtBarcode2.Location = New System.Drawing.Point(162, 135)
        Me.TxtBarcode2.MaxLength = 20
        Me.TxtBarcode2.Name = "TxtBarcode2"
        Me.TxtBarcode2.Size = New System.Drawing.Size(154, 20)
        Me.TxtBarcode2.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 13)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "Barcode Produto"
        '
        'TxtBarcode1
        '
        Me.TxtBarcode1.Location = New System.Drawing.Point(10, 135)
        Me.TxtBarcode1.MaxLength = 20
        Me.TxtBarcode1.Name = "TxtBarcode1"
        Me.TxtBarcode1.Size = New System.Drawing.Size(146, 20)
        Me.TxtBarcode1.TabIndex = 6
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(322, 119)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(97, 13)
        Me.Label23.TabIndex = 56
        Me.Label23.Text = "Linha de Produção"
        '
        'TxtLinhaProd
        '
        Me.TxtLinhaProd.Location = New System.Drawing.Point(325, 135)
        Me.TxtLinhaProd.MaxLength = 20
        Me.TxtLinhaProd.Name = "TxtLinhaProd"
        Me.TxtLinhaProd.Size = New System.Drawing.Size(106, 20)
        Me.TxtLinhaProd.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(112, 231)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(107, 13)
        Me.Label8.TabIndex = 54
        Me.Label8.Text = "Tolerancia Peso Max"
        '
        'C1TolMax
        '
        Me.C1TolMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1TolMax.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1TolMax.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TolMax.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TolMax.CustomFormat = "###,###,##0.000"
        Me.C1TolMax.DataType = GetType(Double)
        Me.C1TolMax.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1TolMax.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1TolMax.Location = New System.Drawing.Point(115, 247)
        Me.C1TolMax.MaxLength = 15
        Me.C1TolMax.Name = "C1TolMax"
        Me.C1TolMax.Size = New System.Drawing.Size(99, 18)
        Me.C1TolMax.TabIndex = 16
        Me.C1TolMax.Tag = Nothing
        Me.C1TolMax.Value = 0.0R
        Me.C1TolMax.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1TolMax.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TolMax.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 231)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 13)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "Tolerancia Peso Min"
        '
        'C1TolMin
        '
        Me.C1TolMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1TolMin.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1TolMin.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TolMin.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TolMin.CustomFormat = "###,###,##0.000"
        Me.C1TolMin.DataType = GetType(Double)
        Me.C1TolMin.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1TolMin.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1TolMin.Location = New System.Drawing.Point(10, 247)
        Me.C1TolMin.MaxLength = 15
        Me.C1TolMin.Name = "C1TolMin"
        Me.C1TolMin.Size = New System.Drawing.Size(99, 18)
        Me.C1TolMin.TabIndex = 15
        Me.C1TolMin.Tag = Nothing
        Me.C1TolMin.Value = 0.0R
        Me.C1TolMin.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1TolMin.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TolMin.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'CbValidade
        '
        Me.CbValidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbValidade.FormattingEnabled = True
        Me.CbValidade.ItemHeight = 13
        Me.CbValidade.Items.AddRange(New Object() {"horas", "dias", "meses", "anos"})
        Me.CbValidade.Location = New System.Drawing.Point(220, 283)
        Me.CbValidade.Name = "CbValidade"
        Me.CbValidade.Size = New System.Drawing.Size(96, 21)
        Me.CbValidade.TabIndex = 21
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(112, 268)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 13)
        Me.Label6.TabIndex = 49
        Me.Label6.Text = "Validade"
        '
        'C1Validade
        '
        Me.C1Validade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1Validade.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1Validade.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Validade.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Validade.CustomFormat = "###,###,##0.000"
        Me.C1Validade.DataType = GetType(Double)
        Me.C1Validade.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1Validade.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1Validade.Location = New System.Drawing.Point(115, 284)
        Me.C1Validade.MaxLength = 15
        Me.C1Validade.Name = "C1Validade"
        Me.C1Validade.Size = New System.Drawing.Size(98, 18)
        Me.C1Validade.TabIndex = 20
        Me.C1Validade.Tag = Nothing
        Me.C1Validade.Value = 0.0R
        Me.C1Validade.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1Validade.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Validade.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'C1Imagem
        '
        Me.C1Imagem.Location = New System.Drawing.Point(444, 76)
        Me.C1Imagem.Name = "C1Imagem"
        Me.C1Imagem.Size = New System.Drawing.Size(288, 227)
        Me.C1Imagem.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.C1Imagem.TabIndex = 47
        Me.C1Imagem.TabStop = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button4.Image = My.Resources.Resources.delete2
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(608, 20)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(124, 35)
        Me.Button4.TabIndex = 25
        Me.Button4.Text = "Cancela Imagem"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button3.Image = My.Resources.Resources.add2
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(444, 20)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(126, 35)
        Me.Button3.TabIndex = 24
        Me.Button3.Text = "Carrega Imagem"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(776, 415)
        Me.TabControl1.TabIndex = 52
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(768, 389)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dados Produto"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage3.Controls.Add(Me.Label39)
        Me.TabPage3.Controls.Add(Me.TxtGtin)
        Me.TabPage3.Controls.Add(Me.Label38)
        Me.TabPage3.Controls.Add(Me.TxtFormatoBalanca)
        Me.TabPage3.Controls.Add(Me.Label37)
        Me.TabPage3.Controls.Add(Me.TxtProcessorZPL)
        Me.TabPage3.Controls.Add(Me.Label36)
        Me.TabPage3.Controls.Add(Me.TxtPrefixoGS1)
        Me.TabPage3.Controls.Add(Me.Label35)
        Me.TabPage3.Controls.Add(Me.C1TaraCaixa)
        Me.TabPage3.Controls.Add(Me.Label32)
        Me.TabPage3.Controls.Add(Me.C1TaraOutras)
        Me.TabPage3.Controls.Add(Me.Label33)
        Me.TabPage3.Controls.Add(Me.C1TaraRack)
        Me.TabPage3.Controls.Add(Me.Label34)
        Me.TabPage3.Controls.Add(Me.C1TaraPallet)
        Me.TabPage3.Controls.Add(Me.Label31)
        Me.TabPage3.Controls.Add(Me.C1TaraCantoneira)
        Me.TabPage3.Controls.Add(Me.Label30)
        Me.TabPage3.Controls.Add(Me.C1TaraStrech)
        Me.TabPage3.Controls.Add(Me.Label29)
        Me.TabPage3.Controls.Add(Me.C1TaraEmbalagem)
        Me.TabPage3.Controls.Add(Me.C1F3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(768, 389)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Dados Adicionais"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(534, 339)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(33, 13)
        Me.Label39.TabIndex = 66
        Me.Label39.Text = "GTIN"
        '
        'TxtGtin
        '
        Me.TxtGtin.Location = New System.Drawing.Point(537, 356)
        Me.TxtGtin.MaxLength = 20
        Me.TxtGtin.Name = "TxtGtin"
        Me.TxtGtin.Size = New System.Drawing.Size(204, 20)
        Me.TxtGtin.TabIndex = 11
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(324, 339)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(93, 13)
        Me.Label38.TabIndex = 64
        Me.Label38.Text = "Formato (Balança)"
        '
        'TxtFormatoBalanca
        '
        Me.TxtFormatoBalanca.Location = New System.Drawing.Point(327, 356)
        Me.TxtFormatoBalanca.MaxLength = 20
        Me.TxtFormatoBalanca.Name = "TxtFormatoBalanca"
        Me.TxtFormatoBalanca.Size = New System.Drawing.Size(204, 20)
        Me.TxtFormatoBalanca.TabIndex = 10
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(114, 339)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(93, 13)
        Me.Label37.TabIndex = 62
        Me.Label37.Text = "Processor (Printer)"
        '
        'TxtProcessorZPL
        '
        Me.TxtProcessorZPL.Location = New System.Drawing.Point(117, 356)
        Me.TxtProcessorZPL.MaxLength = 10
        Me.TxtProcessorZPL.Name = "TxtProcessorZPL"
        Me.TxtProcessorZPL.Size = New System.Drawing.Size(204, 20)
        Me.TxtProcessorZPL.TabIndex = 9
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(9, 339)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(63, 13)
        Me.Label36.TabIndex = 60
        Me.Label36.Text = "Prefixo GS1"
        '
        'TxtPrefixoGS1
        '
        Me.TxtPrefixoGS1.Location = New System.Drawing.Point(12, 356)
        Me.TxtPrefixoGS1.MaxLength = 10
        Me.TxtPrefixoGS1.Name = "TxtPrefixoGS1"
        Me.TxtPrefixoGS1.Size = New System.Drawing.Size(99, 20)
        Me.TxtPrefixoGS1.TabIndex = 8
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(114, 301)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(58, 13)
        Me.Label35.TabIndex = 39
        Me.Label35.Text = "Tara Caixa"
        '
        'C1TaraCaixa
        '
        Me.C1TaraCaixa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1TaraCaixa.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1TaraCaixa.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TaraCaixa.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TaraCaixa.CustomFormat = "###,###,##0.000"
        Me.C1TaraCaixa.DataType = GetType(Double)
        Me.C1TaraCaixa.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1TaraCaixa.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1TaraCaixa.Location = New System.Drawing.Point(117, 317)
        Me.C1TaraCaixa.Name = "C1TaraCaixa"
        Me.C1TaraCaixa.Size = New System.Drawing.Size(99, 18)
        Me.C1TaraCaixa.TabIndex = 2
        Me.C1TaraCaixa.Tag = Nothing
        Me.C1TaraCaixa.Value = 0.0R
        Me.C1TaraCaixa.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1TaraCaixa.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TaraCaixa.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(642, 301)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(68, 13)
        Me.Label32.TabIndex = 37
        Me.Label32.Text = "Outras Taras"
        '
        'C1TaraOutras
        '
        Me.C1TaraOutras.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1TaraOutras.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1TaraOutras.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TaraOutras.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TaraOutras.CustomFormat = "###,###,##0.000"
        Me.C1TaraOutras.DataType = GetType(Double)
        Me.C1TaraOutras.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1TaraOutras.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1TaraOutras.Location = New System.Drawing.Point(645, 317)
        Me.C1TaraOutras.Name = "C1TaraOutras"
        Me.C1TaraOutras.Size = New System.Drawing.Size(99, 18)
        Me.C1TaraOutras.TabIndex = 7
        Me.C1TaraOutras.Tag = Nothing
        Me.C1TaraOutras.Value = 0.0R
        Me.C1TaraOutras.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1TaraOutras.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TaraOutras.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(534, 301)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(58, 13)
        Me.Label33.TabIndex = 35
        Me.Label33.Text = "Tara Rack"
        '
        'C1TaraRack
        '
        Me.C1TaraRack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1TaraRack.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1TaraRack.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TaraRack.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TaraRack.CustomFormat = "###,###,##0.000"
        Me.C1TaraRack.DataType = GetType(Double)
        Me.C1TaraRack.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1TaraRack.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1TaraRack.Location = New System.Drawing.Point(537, 317)
        Me.C1TaraRack.Name = "C1TaraRack"
        Me.C1TaraRack.Size = New System.Drawing.Size(99, 18)
        Me.C1TaraRack.TabIndex = 6
        Me.C1TaraRack.Tag = Nothing
        Me.C1TaraRack.Value = 0.0R
        Me.C1TaraRack.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1TaraRack.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TaraRack.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(429, 301)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(58, 13)
        Me.Label34.TabIndex = 33
        Me.Label34.Text = "Tara Pallet"
        '
        'C1TaraPallet
        '
        Me.C1TaraPallet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1TaraPallet.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1TaraPallet.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TaraPallet.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TaraPallet.CustomFormat = "###,###,##0.000"
        Me.C1TaraPallet.DataType = GetType(Double)
        Me.C1TaraPallet.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1TaraPallet.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1TaraPallet.Location = New System.Drawing.Point(432, 317)
        Me.C1TaraPallet.Name = "C1TaraPallet"
        Me.C1TaraPallet.Size = New System.Drawing.Size(99, 18)
        Me.C1TaraPallet.TabIndex = 5
        Me.C1TaraPallet.Tag = Nothing
        Me.C1TaraPallet.Value = 0.0R
        Me.C1TaraPallet.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1TaraPallet.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TaraPallet.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(324, 301)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(83, 13)
        Me.Label31.TabIndex = 31
        Me.Label31.Text = "Tara Cantoneira"
        '
        'C1TaraCantoneira
        '
        Me.C1TaraCantoneira.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1TaraCantoneira.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1TaraCantoneira.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TaraCantoneira.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TaraCantoneira.CustomFormat = "###,###,##0.000"
        Me.C1TaraCantoneira.DataType = GetType(Double)
        Me.C1TaraCantoneira.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1TaraCantoneira.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1TaraCantoneira.Location = New System.Drawing.Point(327, 317)
        Me.C1TaraCantoneira.Name = "C1TaraCantoneira"
        Me.C1TaraCantoneira.Size = New System.Drawing.Size(99, 18)
        Me.C1TaraCantoneira.TabIndex = 4
        Me.C1TaraCantoneira.Tag = Nothing
        Me.C1TaraCantoneira.Value = 0.0R
        Me.C1TaraCantoneira.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1TaraCantoneira.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TaraCantoneira.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(219, 301)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(63, 13)
        Me.Label30.TabIndex = 29
        Me.Label30.Text = "Tara Strech"
        '
        'C1TaraStrech
        '
        Me.C1TaraStrech.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1TaraStrech.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1TaraStrech.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TaraStrech.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TaraStrech.CustomFormat = "###,###,##0.000"
        Me.C1TaraStrech.DataType = GetType(Double)
        Me.C1TaraStrech.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1TaraStrech.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1TaraStrech.Location = New System.Drawing.Point(222, 317)
        Me.C1TaraStrech.Name = "C1TaraStrech"
        Me.C1TaraStrech.Size = New System.Drawing.Size(99, 18)
        Me.C1TaraStrech.TabIndex = 3
        Me.C1TaraStrech.Tag = Nothing
        Me.C1TaraStrech.Value = 0.0R
        Me.C1TaraStrech.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1TaraStrech.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TaraStrech.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(9, 301)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(87, 13)
        Me.Label29.TabIndex = 27
        Me.Label29.Text = "Tara Embalagem"
        '
        'C1TaraEmbalagem
        '
        Me.C1TaraEmbalagem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1TaraEmbalagem.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1TaraEmbalagem.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TaraEmbalagem.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TaraEmbalagem.CustomFormat = "###,###,##0.000"
        Me.C1TaraEmbalagem.DataType = GetType(Double)
        Me.C1TaraEmbalagem.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1TaraEmbalagem.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1TaraEmbalagem.Location = New System.Drawing.Point(12, 317)
        Me.C1TaraEmbalagem.Name = "C1TaraEmbalagem"
        Me.C1TaraEmbalagem.Size = New System.Drawing.Size(99, 18)
        Me.C1TaraEmbalagem.TabIndex = 1
        Me.C1TaraEmbalagem.Tag = Nothing
        Me.C1TaraEmbalagem.Value = 0.0R
        Me.C1TaraEmbalagem.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1TaraEmbalagem.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1TaraEmbalagem.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'C1F3
        '
        Me.C1F3.AllowEditing = False
        Me.C1F3.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.C1F3.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1F3.ColumnInfo = resources.GetString("C1F3.ColumnInfo")
        Me.C1F3.Dock = System.Windows.Forms.DockStyle.Top
        Me.C1F3.ExtendLastCol = True
        Me.C1F3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.C1F3.Location = New System.Drawing.Point(0, 0)
        Me.C1F3.Name = "C1F3"
        Me.C1F3.Rows.Count = 1
        Me.C1F3.Rows.DefaultSize = 19
        Me.C1F3.Rows.MinSize = 28
        Me.C1F3.Size = New System.Drawing.Size(768, 280)
        Me.C1F3.StyleInfo = resources.GetString("C1F3.StyleInfo")
        Me.C1F3.TabIndex = 0
        Me.C1F3.TabStop = False
        Me.C1F3.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Black
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage2.Controls.Add(Me.C1F2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(768, 389)
        Me.TabPage2.TabIndex = 3
        Me.TabPage2.Text = "Tabela Nutricional"
        '
        'C1F2
        '
        Me.C1F2.AllowEditing = False
        Me.C1F2.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.C1F2.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1F2.ColumnInfo = resources.GetString("C1F2.ColumnInfo")
        Me.C1F2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1F2.ExtendLastCol = True
        Me.C1F2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.C1F2.Location = New System.Drawing.Point(0, 0)
        Me.C1F2.Name = "C1F2"
        Me.C1F2.Rows.Count = 1
        Me.C1F2.Rows.DefaultSize = 19
        Me.C1F2.Rows.MinSize = 28
        Me.C1F2.Size = New System.Drawing.Size(768, 389)
        Me.C1F2.StyleInfo = resources.GetString("C1F2.StyleInfo")
        Me.C1F2.TabIndex = 6
        Me.C1F2.TabStop = False
        Me.C1F2.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Black
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage4.Controls.Add(Me.LblCustoTot)
        Me.TabPage4.Controls.Add(Me.Label24)
        Me.TabPage4.Controls.Add(Me.C1F1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(768, 389)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "Composição de custos"
        '
        'LblCustoTot
        '
        Me.LblCustoTot.AutoSize = True
        Me.LblCustoTot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCustoTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCustoTot.Location = New System.Drawing.Point(597, 326)
        Me.LblCustoTot.Name = "LblCustoTot"
        Me.LblCustoTot.Size = New System.Drawing.Size(46, 22)
        Me.LblCustoTot.TabIndex = 8
        Me.LblCustoTot.Text = "0,00"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(485, 326)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(106, 20)
        Me.Label24.TabIndex = 7
        Me.Label24.Text = "Custo Total:"
        '
        'C1F1
        '
        Me.C1F1.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.C1F1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1F1.ColumnInfo = resources.GetString("C1F1.ColumnInfo")
        Me.C1F1.ExtendLastCol = True
        Me.C1F1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.C1F1.Location = New System.Drawing.Point(0, 0)
        Me.C1F1.Name = "C1F1"
        Me.C1F1.Rows.Count = 1
        Me.C1F1.Rows.DefaultSize = 19
        Me.C1F1.Rows.MinSize = 28
        Me.C1F1.Size = New System.Drawing.Size(768, 301)
        Me.C1F1.StyleInfo = resources.GetString("C1F1.StyleInfo")
        Me.C1F1.TabIndex = 6
        Me.C1F1.TabStop = False
        Me.C1F1.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Black
        '
        'BtPesquisar
        '
        Me.BtPesquisar.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtPesquisar.Image = My.Resources.Resources.view
        Me.BtPesquisar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtPesquisar.Location = New System.Drawing.Point(256, 429)
        Me.BtPesquisar.Name = "BtPesquisar"
        Me.BtPesquisar.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.BtPesquisar.Size = New System.Drawing.Size(87, 41)
        Me.BtPesquisar.TabIndex = 51
        Me.BtPesquisar.Text = "Pesquisar"
        Me.BtPesquisar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtPesquisar.UseVisualStyleBackColor = False
        '
        'BtExcluir
        '
        Me.BtExcluir.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtExcluir.Image = My.Resources.Resources.delete2
        Me.BtExcluir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtExcluir.Location = New System.Drawing.Point(175, 429)
        Me.BtExcluir.Name = "BtExcluir"
        Me.BtExcluir.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.BtExcluir.Size = New System.Drawing.Size(75, 41)
        Me.BtExcluir.TabIndex = 18
        Me.BtExcluir.Text = "Excluir"
        Me.BtExcluir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtExcluir.UseVisualStyleBackColor = False
        '
        'BtEditar
        '
        Me.BtEditar.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtEditar.Image = My.Resources.Resources.check2
        Me.BtEditar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtEditar.Location = New System.Drawing.Point(94, 429)
        Me.BtEditar.Name = "BtEditar"
        Me.BtEditar.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.BtEditar.Size = New System.Drawing.Size(75, 41)
        Me.BtEditar.TabIndex = 17
        Me.BtEditar.Text = "Editar"
        Me.BtEditar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtEditar.UseVisualStyleBackColor = False
        '
        'BtAdicionar
        '
        Me.BtAdicionar.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtAdicionar.Image = My.Resources.Resources.add2
        Me.BtAdicionar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtAdicionar.Location = New System.Drawing.Point(13, 429)
        Me.BtAdicionar.Name = "BtAdicionar"
        Me.BtAdicionar.Size = New System.Drawing.Size(75, 41)
        Me.BtAdicionar.TabIndex = 16
        Me.BtAdicionar.Text = "Adicionar"
        Me.BtAdicionar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtAdicionar.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button2.Image = My.Resources.Resources.arrow_right_green
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(698, 429)
        Me.Button2.Name = "Button2"
        Me.Button2.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        Me.Button2.Size = New System.Drawing.Size(74, 41)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "Sair"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = False
        '
        'TxtCodProd
        '
        Me.TxtCodProd.Location = New System.Drawing.Point(448, 440)
        Me.TxtCodProd.MaxLength = 50
        Me.TxtCodProd.Name = "TxtCodProd"
        Me.TxtCodProd.Size = New System.Drawing.Size(130, 20)
        Me.TxtCodProd.TabIndex = 0
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(348, 443)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(94, 13)
        Me.Label27.TabIndex = 54
        Me.Label27.Text = "Codigo do produto"
        '
        'FrmAddProduto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(783, 469)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.TxtCodProd)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.BtPesquisar)
        Me.Controls.Add(Me.BtExcluir)
        Me.Controls.Add(Me.BtEditar)
        Me.Controls.Add(Me.BtAdicionar)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.CbEmbalagem)
        Me.Controls.Add(Me.Label5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FrmAddProduto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Produtos"
        CType(Me.C1Peso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Largura, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Altura, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Comprimento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Custo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Venda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Saldo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.C1SaldoPeso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1QtEmbalagem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1QtPallet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TolMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TolMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Validade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Imagem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.C1TaraCaixa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TaraOutras, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TaraRack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TaraPallet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TaraCantoneira, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TaraStrech, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TaraEmbalagem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1F3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.C1F2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
