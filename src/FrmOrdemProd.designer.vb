Partial Class FrmOrdemProd
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOrdemProd))
        Me.TxtNumeroOP = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtDescriz = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CbStatus = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtCodigo = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RbExata = New System.Windows.Forms.RadioButton()
        Me.RbPrevista = New System.Windows.Forms.RadioButton()
        Me.BtAuto = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtProcessor_ZPL = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtLider = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.C1QtPallet = New C1.Win.C1Input.C1NumericEdit()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CbLocale = New System.Windows.Forms.ComboBox()
        Me.CkPaletizar = New System.Windows.Forms.CheckBox()
        Me.CkMovEstoque = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CbEmbalagem = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CbEtiquetasPallet = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LblUsuario = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LblVencimento = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LblFinProd = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LblIniProd = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtCodERP = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CbProduto = New System.Windows.Forms.ComboBox()
        Me.CbEtiqueta = New System.Windows.Forms.ComboBox()
        Me.CbLinhaProd = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DtDataOp = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtLote = New System.Windows.Forms.TextBox()
        Me.C1QtPrevista = New C1.Win.C1Input.C1NumericEdit()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.C1F3 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.C1F1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.LblCustoTot = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.C1F2 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.BtDesbloqueio = New System.Windows.Forms.Button()
        Me.C1F4 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.BtPesquisar = New System.Windows.Forms.Button()
        Me.BtExcluir = New System.Windows.Forms.Button()
        Me.BtEditar = New System.Windows.Forms.Button()
        Me.BtAdicionar = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.BtFinalizar = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.C1QtPallet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.C1QtPrevista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.C1F3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.C1F2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.C1F4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtNumeroOP
        '
        Me.TxtNumeroOP.Location = New System.Drawing.Point(82, 19)
        Me.TxtNumeroOP.MaxLength = 50
        Me.TxtNumeroOP.Name = "TxtNumeroOP"
        Me.TxtNumeroOP.Size = New System.Drawing.Size(234, 20)
        Me.TxtNumeroOP.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(79, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Código"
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
        Me.TxtDescriz.Location = New System.Drawing.Point(10, 58)
        Me.TxtDescriz.MaxLength = 255
        Me.TxtDescriz.Multiline = True
        Me.TxtDescriz.Name = "TxtDescriz"
        Me.TxtDescriz.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtDescriz.Size = New System.Drawing.Size(731, 82)
        Me.TxtDescriz.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(552, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Status"
        '
        'CbStatus
        '
        Me.CbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbStatus.FormattingEnabled = True
        Me.CbStatus.Location = New System.Drawing.Point(555, 19)
        Me.CbStatus.Name = "CbStatus"
        Me.CbStatus.Size = New System.Drawing.Size(186, 21)
        Me.CbStatus.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(18, 13)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "ID"
        '
        'TxtCodigo
        '
        Me.TxtCodigo.Location = New System.Drawing.Point(10, 19)
        Me.TxtCodigo.MaxLength = 20
        Me.TxtCodigo.Name = "TxtCodigo"
        Me.TxtCodigo.ReadOnly = True
        Me.TxtCodigo.Size = New System.Drawing.Size(66, 20)
        Me.TxtCodigo.TabIndex = 0
        Me.TxtCodigo.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RbExata)
        Me.Panel1.Controls.Add(Me.RbPrevista)
        Me.Panel1.Controls.Add(Me.BtAuto)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.TxtProcessor_ZPL)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.TxtLider)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.C1QtPallet)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.CbLocale)
        Me.Panel1.Controls.Add(Me.CkPaletizar)
        Me.Panel1.Controls.Add(Me.CkMovEstoque)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.CbEmbalagem)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.CbEtiquetasPallet)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.TxtCodERP)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.CbProduto)
        Me.Panel1.Controls.Add(Me.CbEtiqueta)
        Me.Panel1.Controls.Add(Me.CbLinhaProd)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.DtDataOp)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.TxtLote)
        Me.Panel1.Controls.Add(Me.C1QtPrevista)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.TxtCodigo)
        Me.Panel1.Controls.Add(Me.CbStatus)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TxtDescriz)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TxtNumeroOP)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(6, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(753, 397)
        Me.Panel1.TabIndex = 47
        '
        'RbExata
        '
        Me.RbExata.AutoSize = True
        Me.RbExata.Location = New System.Drawing.Point(105, 219)
        Me.RbExata.Name = "RbExata"
        Me.RbExata.Size = New System.Drawing.Size(52, 17)
        Me.RbExata.TabIndex = 183
        Me.RbExata.Text = "Exata"
        Me.RbExata.UseVisualStyleBackColor = True
        '
        'RbPrevista
        '
        Me.RbPrevista.AutoSize = True
        Me.RbPrevista.Checked = True
        Me.RbPrevista.Location = New System.Drawing.Point(10, 219)
        Me.RbPrevista.Name = "RbPrevista"
        Me.RbPrevista.Size = New System.Drawing.Size(89, 17)
        Me.RbPrevista.TabIndex = 182
        Me.RbPrevista.TabStop = True
        Me.RbPrevista.Text = "Qtde Prevista"
        Me.RbPrevista.UseVisualStyleBackColor = True
        '
        'BtAuto
        '
        Me.BtAuto.BackColor = System.Drawing.Color.Transparent
        Me.BtAuto.FlatAppearance.BorderSize = 0
        Me.BtAuto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtAuto.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtAuto.Image = My.Resources.Resources.import1
        Me.BtAuto.Location = New System.Drawing.Point(206, 196)
        Me.BtAuto.Name = "BtAuto"
        Me.BtAuto.Size = New System.Drawing.Size(21, 21)
        Me.BtAuto.TabIndex = 181
        Me.BtAuto.TabStop = False
        Me.BtAuto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtAuto.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(569, 142)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(93, 13)
        Me.Label20.TabIndex = 180
        Me.Label20.Text = "Processor (Printer)"
        '
        'TxtProcessor_ZPL
        '
        Me.TxtProcessor_ZPL.Location = New System.Drawing.Point(572, 158)
        Me.TxtProcessor_ZPL.MaxLength = 50
        Me.TxtProcessor_ZPL.Name = "TxtProcessor_ZPL"
        Me.TxtProcessor_ZPL.Size = New System.Drawing.Size(169, 20)
        Me.TxtProcessor_ZPL.TabIndex = 7
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(241, 180)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 13)
        Me.Label19.TabIndex = 178
        Me.Label19.Text = "Lider"
        '
        'TxtLider
        '
        Me.TxtLider.Location = New System.Drawing.Point(244, 196)
        Me.TxtLider.MaxLength = 50
        Me.TxtLider.Name = "TxtLider"
        Me.TxtLider.Size = New System.Drawing.Size(169, 20)
        Me.TxtLider.TabIndex = 9
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = My.Resources.Resources.delete2
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(524, 158)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(21, 21)
        Me.Button3.TabIndex = 176
        Me.Button3.TabStop = False
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.add2
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(497, 158)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(21, 21)
        Me.Button1.TabIndex = 175
        Me.Button1.TabStop = False
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(527, 328)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 13)
        Me.Label18.TabIndex = 174
        Me.Label18.Text = "Qtde por Pallet"
        '
        'C1QtPallet
        '
        CType(Me.C1QtPallet, C1.Win.C1Input.C1TextBox).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1QtPallet.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1QtPallet.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1QtPallet.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        CType(Me.C1QtPallet, C1.Win.C1Input.C1TextBox).CustomFormat = "N0"
        Me.C1QtPallet.DataType = GetType(Integer)
        Me.C1QtPallet.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        CType(Me.C1QtPallet, C1.Win.C1Input.C1DropDownControl).ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1QtPallet.Location = New System.Drawing.Point(610, 326)
        CType(Me.C1QtPallet, C1.Win.C1Input.C1TextBox).MaxLength = 10
        Me.C1QtPallet.Name = "C1QtPallet"
        Me.C1QtPallet.Size = New System.Drawing.Size(99, 18)
        Me.C1QtPallet.TabIndex = 18
        CType(Me.C1QtPallet, C1.Win.C1Input.C1TextBox).Tag = Nothing
        CType(Me.C1QtPallet, C1.Win.C1Input.C1TextBox).Value = 0
        CType(Me.C1QtPallet, C1.Win.C1Input.C1DropDownControl).VisibleButtons = CType(0, C1.Win.C1Input.DropDownControlButtonFlags)
        CType(Me.C1QtPallet, C1.Win.C1Input.C1TextBox).VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        CType(Me.C1QtPallet, C1.Win.C1Input.C1TextBox).VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Transparent
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Image = My.Resources.Resources.check
        Me.Button9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button9.Location = New System.Drawing.Point(661, 365)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(21, 21)
        Me.Button9.TabIndex = 172
        Me.Button9.TabStop = False
        Me.Button9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Image = My.Resources.Resources.delete2
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6.Location = New System.Drawing.Point(688, 365)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(21, 21)
        Me.Button6.TabIndex = 171
        Me.Button6.TabStop = False
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Image = My.Resources.Resources.add2
        Me.Button7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button7.Location = New System.Drawing.Point(634, 365)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(21, 21)
        Me.Button7.TabIndex = 170
        Me.Button7.TabStop = False
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(319, 349)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(103, 13)
        Me.Label17.TabIndex = 143
        Me.Label17.Text = "Local de estocagem"
        '
        'CbLocale
        '
        Me.CbLocale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbLocale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbLocale.FormattingEnabled = True
        Me.CbLocale.Location = New System.Drawing.Point(322, 365)
        Me.CbLocale.Name = "CbLocale"
        Me.CbLocale.Size = New System.Drawing.Size(306, 21)
        Me.CbLocale.TabIndex = 17
        '
        'CkPaletizar
        '
        Me.CkPaletizar.AutoSize = True
        Me.CkPaletizar.Checked = True
        Me.CkPaletizar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CkPaletizar.Location = New System.Drawing.Point(321, 247)
        Me.CkPaletizar.Name = "CkPaletizar"
        Me.CkPaletizar.Size = New System.Drawing.Size(66, 17)
        Me.CkPaletizar.TabIndex = 13
        Me.CkPaletizar.Text = "Paletizar"
        Me.CkPaletizar.UseVisualStyleBackColor = True
        '
        'CkMovEstoque
        '
        Me.CkMovEstoque.AutoSize = True
        Me.CkMovEstoque.Checked = True
        Me.CkMovEstoque.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CkMovEstoque.Location = New System.Drawing.Point(321, 224)
        Me.CkMovEstoque.Name = "CkMovEstoque"
        Me.CkMovEstoque.Size = New System.Drawing.Size(92, 17)
        Me.CkMovEstoque.TabIndex = 12
        Me.CkMovEstoque.Text = "Mov. Estoque"
        Me.CkMovEstoque.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(168, 222)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(125, 13)
        Me.Label16.TabIndex = 139
        Me.Label16.Text = "Embalagem de produção"
        '
        'CbEmbalagem
        '
        Me.CbEmbalagem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbEmbalagem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbEmbalagem.FormattingEnabled = True
        Me.CbEmbalagem.Location = New System.Drawing.Point(170, 238)
        Me.CbEmbalagem.Name = "CbEmbalagem"
        Me.CbEmbalagem.Size = New System.Drawing.Size(123, 21)
        Me.CbEmbalagem.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 349)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(134, 13)
        Me.Label12.TabIndex = 137
        Me.Label12.Text = "Layout Etiqueta para Pallet"
        '
        'CbEtiquetasPallet
        '
        Me.CbEtiquetasPallet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbEtiquetasPallet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbEtiquetasPallet.FormattingEnabled = True
        Me.CbEtiquetasPallet.Location = New System.Drawing.Point(10, 365)
        Me.CbEtiquetasPallet.Name = "CbEtiquetasPallet"
        Me.CbEtiquetasPallet.Size = New System.Drawing.Size(306, 21)
        Me.CbEtiquetasPallet.TabIndex = 16
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LblUsuario)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.LblVencimento)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.LblFinProd)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.LblIniProd)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Location = New System.Drawing.Point(419, 183)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(322, 127)
        Me.GroupBox1.TabIndex = 135
        Me.GroupBox1.TabStop = False
        '
        'LblUsuario
        '
        Me.LblUsuario.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUsuario.Location = New System.Drawing.Point(147, 99)
        Me.LblUsuario.Name = "LblUsuario"
        Me.LblUsuario.Size = New System.Drawing.Size(169, 21)
        Me.LblUsuario.TabIndex = 7
        Me.LblUsuario.Text = "LblUsuario"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(98, 100)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(43, 13)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "Usuário"
        '
        'LblVencimento
        '
        Me.LblVencimento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblVencimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVencimento.Location = New System.Drawing.Point(147, 71)
        Me.LblVencimento.Name = "LblVencimento"
        Me.LblVencimento.Size = New System.Drawing.Size(169, 21)
        Me.LblVencimento.TabIndex = 5
        Me.LblVencimento.Text = "LblVencimento"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(78, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(63, 13)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Vencimento"
        '
        'LblFinProd
        '
        Me.LblFinProd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblFinProd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFinProd.Location = New System.Drawing.Point(147, 43)
        Me.LblFinProd.Name = "LblFinProd"
        Me.LblFinProd.Size = New System.Drawing.Size(169, 21)
        Me.LblFinProd.TabIndex = 3
        Me.LblFinProd.Text = "LblFinProd"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 44)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(132, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Data/Hora Final Produção"
        '
        'LblIniProd
        '
        Me.LblIniProd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblIniProd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblIniProd.Location = New System.Drawing.Point(147, 12)
        Me.LblIniProd.Name = "LblIniProd"
        Me.LblIniProd.Size = New System.Drawing.Size(169, 21)
        Me.LblIniProd.TabIndex = 1
        Me.LblIniProd.Text = "LblIniProd"
        Me.LblIniProd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(137, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Data/Hora Início Produção"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(319, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 13)
        Me.Label9.TabIndex = 133
        Me.Label9.Text = "Código ERP"
        Me.Label9.Visible = False
        '
        'TxtCodERP
        '
        Me.TxtCodERP.Location = New System.Drawing.Point(322, 19)
        Me.TxtCodERP.MaxLength = 50
        Me.TxtCodERP.Name = "TxtCodERP"
        Me.TxtCodERP.Size = New System.Drawing.Size(227, 20)
        Me.TxtCodERP.TabIndex = 2
        Me.TxtCodERP.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 259)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 132
        Me.Label8.Text = "Produto"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 304)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 13)
        Me.Label6.TabIndex = 131
        Me.Label6.Text = "Layout Etiqueta para Produtos"
        '
        'CbProduto
        '
        Me.CbProduto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbProduto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbProduto.FormattingEnabled = True
        Me.CbProduto.Location = New System.Drawing.Point(10, 275)
        Me.CbProduto.Name = "CbProduto"
        Me.CbProduto.Size = New System.Drawing.Size(403, 21)
        Me.CbProduto.TabIndex = 14
        '
        'CbEtiqueta
        '
        Me.CbEtiqueta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbEtiqueta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbEtiqueta.FormattingEnabled = True
        Me.CbEtiqueta.Location = New System.Drawing.Point(10, 320)
        Me.CbEtiqueta.Name = "CbEtiqueta"
        Me.CbEtiqueta.Size = New System.Drawing.Size(306, 21)
        Me.CbEtiqueta.TabIndex = 15
        '
        'CbLinhaProd
        '
        Me.CbLinhaProd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbLinhaProd.FormattingEnabled = True
        Me.CbLinhaProd.Location = New System.Drawing.Point(244, 158)
        Me.CbLinhaProd.Name = "CbLinhaProd"
        Me.CbLinhaProd.Size = New System.Drawing.Size(247, 21)
        Me.CbLinhaProd.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 180)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = "Lote"
        '
        'DtDataOp
        '
        Me.DtDataOp.Location = New System.Drawing.Point(10, 159)
        Me.DtDataOp.Name = "DtDataOp"
        Me.DtDataOp.Size = New System.Drawing.Size(228, 20)
        Me.DtDataOp.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 143)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "Data O.P"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(241, 143)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(97, 13)
        Me.Label23.TabIndex = 56
        Me.Label23.Text = "Linha de Produção"
        '
        'TxtLote
        '
        Me.TxtLote.Location = New System.Drawing.Point(10, 196)
        Me.TxtLote.MaxLength = 50
        Me.TxtLote.Name = "TxtLote"
        Me.TxtLote.Size = New System.Drawing.Size(190, 20)
        Me.TxtLote.TabIndex = 8
        '
        'C1QtPrevista
        '
        CType(Me.C1QtPrevista, C1.Win.C1Input.C1TextBox).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1QtPrevista.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1QtPrevista.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1QtPrevista.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        CType(Me.C1QtPrevista, C1.Win.C1Input.C1TextBox).CustomFormat = "###,###,##0.000"
        Me.C1QtPrevista.DataType = GetType(Double)
        Me.C1QtPrevista.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        CType(Me.C1QtPrevista, C1.Win.C1Input.C1DropDownControl).ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1QtPrevista.Location = New System.Drawing.Point(10, 238)
        CType(Me.C1QtPrevista, C1.Win.C1Input.C1TextBox).MaxLength = 20
        Me.C1QtPrevista.Name = "C1QtPrevista"
        Me.C1QtPrevista.Size = New System.Drawing.Size(154, 18)
        Me.C1QtPrevista.TabIndex = 10
        CType(Me.C1QtPrevista, C1.Win.C1Input.C1TextBox).Tag = Nothing
        CType(Me.C1QtPrevista, C1.Win.C1Input.C1TextBox).Value = 0.0R
        CType(Me.C1QtPrevista, C1.Win.C1Input.C1DropDownControl).VisibleButtons = CType(0, C1.Win.C1Input.DropDownControlButtonFlags)
        CType(Me.C1QtPrevista, C1.Win.C1Input.C1TextBox).VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        CType(Me.C1QtPrevista, C1.Win.C1Input.C1TextBox).VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(776, 431)
        Me.TabControl1.TabIndex = 52
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(768, 405)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dados O.P"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage3.Controls.Add(Me.C1F3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(768, 405)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Dados Adicionais"
        '
        'C1F3
        '
        Me.C1F3.AllowEditing = False
        Me.C1F3.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.C1F3.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1F3.ColumnInfo = resources.GetString("C1F3.ColumnInfo")
        Me.C1F3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1F3.ExtendLastCol = True
        Me.C1F3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.C1F3.Location = New System.Drawing.Point(0, 0)
        Me.C1F3.Name = "C1F3"
        Me.C1F3.Rows.Count = 1
        Me.C1F3.Rows.DefaultSize = 19
        Me.C1F3.Size = New System.Drawing.Size(768, 405)
        Me.C1F3.StyleInfo = resources.GetString("C1F3.StyleInfo")
        Me.C1F3.TabIndex = 5
        Me.C1F3.TabStop = False
        Me.C1F3.VisualStyle = CType(7, C1.Win.C1FlexGrid.VisualStyle)
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage2.Controls.Add(Me.C1F1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(768, 405)
        Me.TabPage2.TabIndex = 3
        Me.TabPage2.Text = "Produção"
        '
        'C1F1
        '
        Me.C1F1.AllowEditing = False
        Me.C1F1.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.C1F1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1F1.ColumnInfo = resources.GetString("C1F1.ColumnInfo")
        Me.C1F1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1F1.ExtendLastCol = True
        Me.C1F1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.C1F1.Location = New System.Drawing.Point(0, 0)
        Me.C1F1.Name = "C1F1"
        Me.C1F1.Rows.Count = 1
        Me.C1F1.Rows.DefaultSize = 19
        Me.C1F1.Size = New System.Drawing.Size(768, 405)
        Me.C1F1.StyleInfo = resources.GetString("C1F1.StyleInfo")
        Me.C1F1.TabIndex = 6
        Me.C1F1.TabStop = False
        Me.C1F1.VisualStyle = CType(7, C1.Win.C1FlexGrid.VisualStyle)
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage4.Controls.Add(Me.LblCustoTot)
        Me.TabPage4.Controls.Add(Me.Label24)
        Me.TabPage4.Controls.Add(Me.C1F2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(768, 405)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "Materia Prima"
        '
        'LblCustoTot
        '
        Me.LblCustoTot.AutoSize = True
        Me.LblCustoTot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCustoTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCustoTot.Location = New System.Drawing.Point(507, 388)
        Me.LblCustoTot.Name = "LblCustoTot"
        Me.LblCustoTot.Size = New System.Drawing.Size(46, 22)
        Me.LblCustoTot.TabIndex = 10
        Me.LblCustoTot.Text = "0,00"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(395, 388)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(106, 20)
        Me.Label24.TabIndex = 9
        Me.Label24.Text = "Custo Total:"
        '
        'C1F2
        '
        Me.C1F2.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.C1F2.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1F2.ColumnInfo = resources.GetString("C1F2.ColumnInfo")
        Me.C1F2.ExtendLastCol = True
        Me.C1F2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.C1F2.Location = New System.Drawing.Point(0, 0)
        Me.C1F2.Name = "C1F2"
        Me.C1F2.Rows.Count = 1
        Me.C1F2.Rows.DefaultSize = 19
        Me.C1F2.Size = New System.Drawing.Size(768, 371)
        Me.C1F2.StyleInfo = resources.GetString("C1F2.StyleInfo")
        Me.C1F2.TabIndex = 7
        Me.C1F2.TabStop = False
        Me.C1F2.VisualStyle = CType(7, C1.Win.C1FlexGrid.VisualStyle)
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage5.Controls.Add(Me.BtDesbloqueio)
        Me.TabPage5.Controls.Add(Me.C1F4)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(768, 405)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "Bloqueios / Eventos"
        '
        'BtDesbloqueio
        '
        Me.BtDesbloqueio.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtDesbloqueio.Image = My.Resources.Resources.check2
        Me.BtDesbloqueio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtDesbloqueio.Location = New System.Drawing.Point(579, 388)
        Me.BtDesbloqueio.Name = "BtDesbloqueio"
        Me.BtDesbloqueio.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.BtDesbloqueio.Size = New System.Drawing.Size(175, 38)
        Me.BtDesbloqueio.TabIndex = 18
        Me.BtDesbloqueio.Text = "Desbloquear selecionados"
        Me.BtDesbloqueio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtDesbloqueio.UseVisualStyleBackColor = False
        '
        'C1F4
        '
        Me.C1F4.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.C1F4.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1F4.ColumnInfo = resources.GetString("C1F4.ColumnInfo")
        Me.C1F4.ExtendLastCol = True
        Me.C1F4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.C1F4.Location = New System.Drawing.Point(4, 3)
        Me.C1F4.Name = "C1F4"
        Me.C1F4.Rows.Count = 1
        Me.C1F4.Rows.DefaultSize = 19
        Me.C1F4.Size = New System.Drawing.Size(750, 381)
        Me.C1F4.StyleInfo = resources.GetString("C1F4.StyleInfo")
        Me.C1F4.TabIndex = 7
        Me.C1F4.TabStop = False
        Me.C1F4.VisualStyle = CType(7, C1.Win.C1FlexGrid.VisualStyle)
        '
        'BtPesquisar
        '
        Me.BtPesquisar.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtPesquisar.Image = My.Resources.Resources.view
        Me.BtPesquisar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtPesquisar.Location = New System.Drawing.Point(256, 473)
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
        Me.BtExcluir.Location = New System.Drawing.Point(175, 473)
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
        Me.BtEditar.Location = New System.Drawing.Point(94, 473)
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
        Me.BtAdicionar.Location = New System.Drawing.Point(13, 473)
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
        Me.Button2.Location = New System.Drawing.Point(714, 473)
        Me.Button2.Name = "Button2"
        Me.Button2.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        Me.Button2.Size = New System.Drawing.Size(74, 41)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "Sair"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = False
        '
        'BtFinalizar
        '
        Me.BtFinalizar.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtFinalizar.Image = My.Resources.Resources.lock
        Me.BtFinalizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtFinalizar.Location = New System.Drawing.Point(349, 473)
        Me.BtFinalizar.Name = "BtFinalizar"
        Me.BtFinalizar.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.BtFinalizar.Size = New System.Drawing.Size(95, 41)
        Me.BtFinalizar.TabIndex = 53
        Me.BtFinalizar.Text = "Finalizar"
        Me.BtFinalizar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtFinalizar.UseVisualStyleBackColor = False
        '
        'FrmOrdemProd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(794, 521)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtFinalizar)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.BtPesquisar)
        Me.Controls.Add(Me.BtExcluir)
        Me.Controls.Add(Me.BtEditar)
        Me.Controls.Add(Me.BtAdicionar)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FrmOrdemProd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ordem de Produção"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.C1QtPallet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.C1QtPrevista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.C1F3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.C1F2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.C1F4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
