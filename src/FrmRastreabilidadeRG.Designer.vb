<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRastreabilidadeRG
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRastreabilidadeRG))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtRG = New System.Windows.Forms.TextBox()
        Me.C1F1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.CbLinhaProd = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CbProduto = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DtDal = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtLote = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtNumeroOP = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.RbDataBloqueio = New System.Windows.Forms.RadioButton()
        Me.RbDataOP = New System.Windows.Forms.RadioButton()
        Me.P1 = New System.Windows.Forms.ProgressBar()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CbBloqueios = New System.Windows.Forms.ComboBox()
        Me.DtAl = New System.Windows.Forms.DateTimePicker()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.C1F2 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.DtAlP = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DtDalP = New System.Windows.Forms.DateTimePicker()
        Me.CbTipo = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.C1F3 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CbProdutoP = New System.Windows.Forms.ComboBox()
        Me.TxtLoteP = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CbTipoPallet = New System.Windows.Forms.ComboBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.C1F2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.C1F3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 13)
        Me.Label3.TabIndex = 60
        Me.Label3.Text = "RG Produto ou Pallet"
        '
        'TxtRG
        '
        Me.TxtRG.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRG.Location = New System.Drawing.Point(6, 17)
        Me.TxtRG.MaxLength = 20
        Me.TxtRG.Name = "TxtRG"
        Me.TxtRG.Size = New System.Drawing.Size(270, 31)
        Me.TxtRG.TabIndex = 59
        '
        'C1F1
        '
        Me.C1F1.AllowEditing = False
        Me.C1F1.ColumnInfo = resources.GetString("C1F1.ColumnInfo")
        Me.C1F1.Location = New System.Drawing.Point(6, 54)
        Me.C1F1.Name = "C1F1"
        Me.C1F1.Rows.Count = 1
        Me.C1F1.Rows.DefaultSize = 19
        Me.C1F1.Size = New System.Drawing.Size(770, 319)
        Me.C1F1.StyleInfo = resources.GetString("C1F1.StyleInfo")
        Me.C1F1.TabIndex = 61
        Me.C1F1.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(282, 14)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(106, 38)
        Me.Button2.TabIndex = 62
        Me.Button2.Text = "Concluir"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button4.Location = New System.Drawing.Point(8, 389)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(97, 30)
        Me.Button4.TabIndex = 64
        Me.Button4.Text = "Export excel"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button3.Location = New System.Drawing.Point(663, 6)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(95, 30)
        Me.Button3.TabIndex = 63
        Me.Button3.Text = "Sair"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'CbLinhaProd
        '
        Me.CbLinhaProd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbLinhaProd.FormattingEnabled = True
        Me.CbLinhaProd.Location = New System.Drawing.Point(12, 105)
        Me.CbLinhaProd.Name = "CbLinhaProd"
        Me.CbLinhaProd.Size = New System.Drawing.Size(270, 21)
        Me.CbLinhaProd.TabIndex = 65
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(9, 89)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(97, 13)
        Me.Label23.TabIndex = 66
        Me.Label23.Text = "Linha de Produção"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 49)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 138
        Me.Label8.Text = "Produto"
        '
        'CbProduto
        '
        Me.CbProduto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbProduto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbProduto.FormattingEnabled = True
        Me.CbProduto.Location = New System.Drawing.Point(12, 65)
        Me.CbProduto.Name = "CbProduto"
        Me.CbProduto.Size = New System.Drawing.Size(546, 21)
        Me.CbProduto.TabIndex = 135
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(575, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 137
        Me.Label4.Text = "Lote"
        '
        'DtDal
        '
        Me.DtDal.CustomFormat = "dd/MMMM/yyyy HH:mm:ss"
        Me.DtDal.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDal.Location = New System.Drawing.Point(12, 26)
        Me.DtDal.Name = "DtDal"
        Me.DtDal.Size = New System.Drawing.Size(270, 20)
        Me.DtDal.TabIndex = 133
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 136
        Me.Label2.Text = "Data O.P (Periodo) "
        '
        'TxtLote
        '
        Me.TxtLote.Location = New System.Drawing.Point(578, 65)
        Me.TxtLote.MaxLength = 50
        Me.TxtLote.Name = "TxtLote"
        Me.TxtLote.Size = New System.Drawing.Size(190, 20)
        Me.TxtLote.TabIndex = 134
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(575, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 140
        Me.Label1.Text = "Numero OP"
        '
        'TxtNumeroOP
        '
        Me.TxtNumeroOP.Location = New System.Drawing.Point(578, 26)
        Me.TxtNumeroOP.MaxLength = 50
        Me.TxtNumeroOP.Name = "TxtNumeroOP"
        Me.TxtNumeroOP.Size = New System.Drawing.Size(190, 20)
        Me.TxtNumeroOP.TabIndex = 139
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(788, 454)
        Me.TabControl1.TabIndex = 141
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.TxtRG)
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.C1F1)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(780, 428)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Rastreabilidade"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.CbTipo)
        Me.TabPage2.Controls.Add(Me.Button7)
        Me.TabPage2.Controls.Add(Me.RbDataBloqueio)
        Me.TabPage2.Controls.Add(Me.RbDataOP)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.CbBloqueios)
        Me.TabPage2.Controls.Add(Me.DtAl)
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Controls.Add(Me.C1F2)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.TxtNumeroOP)
        Me.TabPage2.Controls.Add(Me.CbLinhaProd)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.TxtLote)
        Me.TabPage2.Controls.Add(Me.CbProduto)
        Me.TabPage2.Controls.Add(Me.DtDal)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(780, 428)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Bloqueios"
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(578, 97)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(106, 38)
        Me.Button7.TabIndex = 150
        Me.Button7.Text = "Concluir"
        Me.Button7.UseVisualStyleBackColor = False
        Me.Button7.Visible = False
        '
        'RbDataBloqueio
        '
        Me.RbDataBloqueio.AutoSize = True
        Me.RbDataBloqueio.Location = New System.Drawing.Point(288, 6)
        Me.RbDataBloqueio.Name = "RbDataBloqueio"
        Me.RbDataBloqueio.Size = New System.Drawing.Size(156, 17)
        Me.RbDataBloqueio.TabIndex = 149
        Me.RbDataBloqueio.Text = "Pesquisa por Data Bloqueio"
        Me.RbDataBloqueio.UseVisualStyleBackColor = True
        '
        'RbDataOP
        '
        Me.RbDataOP.AutoSize = True
        Me.RbDataOP.Checked = True
        Me.RbDataOP.Location = New System.Drawing.Point(125, 7)
        Me.RbDataOP.Name = "RbDataOP"
        Me.RbDataOP.Size = New System.Drawing.Size(133, 17)
        Me.RbDataOP.TabIndex = 148
        Me.RbDataOP.TabStop = True
        Me.RbDataOP.Text = "Pesquisa por Data O.P"
        Me.RbDataOP.UseVisualStyleBackColor = True
        '
        'P1
        '
        Me.P1.Location = New System.Drawing.Point(4, 6)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(653, 30)
        Me.P1.TabIndex = 147
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 13)
        Me.Label5.TabIndex = 146
        Me.Label5.Text = "Bloqueios / Eventos"
        '
        'CbBloqueios
        '
        Me.CbBloqueios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbBloqueios.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbBloqueios.FormattingEnabled = True
        Me.CbBloqueios.Location = New System.Drawing.Point(12, 151)
        Me.CbBloqueios.Name = "CbBloqueios"
        Me.CbBloqueios.Size = New System.Drawing.Size(560, 24)
        Me.CbBloqueios.TabIndex = 145
        '
        'DtAl
        '
        Me.DtAl.CustomFormat = "dd/MMMM/yyyy HH:mm:ss"
        Me.DtAl.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtAl.Location = New System.Drawing.Point(288, 26)
        Me.DtAl.Name = "DtAl"
        Me.DtAl.Size = New System.Drawing.Size(270, 20)
        Me.DtAl.TabIndex = 144
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button5.Location = New System.Drawing.Point(11, 392)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(97, 30)
        Me.Button5.TabIndex = 143
        Me.Button5.Text = "Export excel"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'C1F2
        '
        Me.C1F2.AllowEditing = False
        Me.C1F2.ColumnInfo = resources.GetString("C1F2.ColumnInfo")
        Me.C1F2.Location = New System.Drawing.Point(12, 181)
        Me.C1F2.Name = "C1F2"
        Me.C1F2.Rows.Count = 1
        Me.C1F2.Rows.DefaultSize = 19
        Me.C1F2.Size = New System.Drawing.Size(756, 205)
        Me.C1F2.StyleInfo = resources.GetString("C1F2.StyleInfo")
        Me.C1F2.TabIndex = 142
        Me.C1F2.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(578, 141)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(106, 38)
        Me.Button1.TabIndex = 141
        Me.Button1.Text = "Concluir"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.P1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 454)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(788, 45)
        Me.Panel1.TabIndex = 142
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(788, 454)
        Me.Panel2.TabIndex = 143
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage3.Controls.Add(Me.Button9)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.CbTipoPallet)
        Me.TabPage3.Controls.Add(Me.C1F3)
        Me.TabPage3.Controls.Add(Me.Button8)
        Me.TabPage3.Controls.Add(Me.TxtLoteP)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.CbProdutoP)
        Me.TabPage3.Controls.Add(Me.DtAlP)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.DtDalP)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(780, 428)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Pallets"
        '
        'DtAlP
        '
        Me.DtAlP.CustomFormat = "dd/MMMM/yyyy HH:mm:ss"
        Me.DtAlP.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtAlP.Location = New System.Drawing.Point(284, 23)
        Me.DtAlP.Name = "DtAlP"
        Me.DtAlP.Size = New System.Drawing.Size(270, 20)
        Me.DtAlP.TabIndex = 147
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(5, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 13)
        Me.Label6.TabIndex = 146
        Me.Label6.Text = "Data O.P (Periodo) "
        '
        'DtDalP
        '
        Me.DtDalP.CustomFormat = "dd/MMMM/yyyy HH:mm:ss"
        Me.DtDalP.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDalP.Location = New System.Drawing.Point(8, 23)
        Me.DtDalP.Name = "DtDalP"
        Me.DtDalP.Size = New System.Drawing.Size(270, 20)
        Me.DtDalP.TabIndex = 145
        '
        'CbTipo
        '
        Me.CbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbTipo.FormattingEnabled = True
        Me.CbTipo.Items.AddRange(New Object() {"Bloqueios por Caixas", "Bloqueios por Pallets"})
        Me.CbTipo.Location = New System.Drawing.Point(288, 105)
        Me.CbTipo.Name = "CbTipo"
        Me.CbTipo.Size = New System.Drawing.Size(177, 21)
        Me.CbTipo.TabIndex = 152
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(285, 89)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 13)
        Me.Label7.TabIndex = 153
        Me.Label7.Text = "Tipo relatorio"
        '
        'C1F3
        '
        Me.C1F3.AllowEditing = False
        Me.C1F3.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.C1F3.ColumnInfo = resources.GetString("C1F3.ColumnInfo")
        Me.C1F3.Location = New System.Drawing.Point(8, 141)
        Me.C1F3.Name = "C1F3"
        Me.C1F3.Rows.Count = 1
        Me.C1F3.Rows.DefaultSize = 19
        Me.C1F3.Rows.MinSize = 30
        Me.C1F3.Size = New System.Drawing.Size(756, 233)
        Me.C1F3.StyleInfo = resources.GetString("C1F3.StyleInfo")
        Me.C1F3.TabIndex = 154
        Me.C1F3.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(5, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 13)
        Me.Label9.TabIndex = 149
        Me.Label9.Text = "Produto"
        '
        'CbProdutoP
        '
        Me.CbProdutoP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbProdutoP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbProdutoP.FormattingEnabled = True
        Me.CbProdutoP.Location = New System.Drawing.Point(8, 70)
        Me.CbProdutoP.Name = "CbProdutoP"
        Me.CbProdutoP.Size = New System.Drawing.Size(546, 21)
        Me.CbProdutoP.TabIndex = 148
        '
        'TxtLoteP
        '
        Me.TxtLoteP.Location = New System.Drawing.Point(560, 23)
        Me.TxtLoteP.MaxLength = 50
        Me.TxtLoteP.Name = "TxtLoteP"
        Me.TxtLoteP.Size = New System.Drawing.Size(190, 20)
        Me.TxtLoteP.TabIndex = 150
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(557, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(28, 13)
        Me.Label10.TabIndex = 151
        Me.Label10.Text = "Lote"
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(644, 97)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(106, 38)
        Me.Button8.TabIndex = 152
        Me.Button8.Text = "Concluir"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(557, 54)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 13)
        Me.Label11.TabIndex = 156
        Me.Label11.Text = "Tipo Pallet"
        '
        'CbTipoPallet
        '
        Me.CbTipoPallet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbTipoPallet.FormattingEnabled = True
        Me.CbTipoPallet.Location = New System.Drawing.Point(560, 70)
        Me.CbTipoPallet.Name = "CbTipoPallet"
        Me.CbTipoPallet.Size = New System.Drawing.Size(190, 21)
        Me.CbTipoPallet.TabIndex = 155
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button9.Location = New System.Drawing.Point(8, 380)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(97, 30)
        Me.Button9.TabIndex = 157
        Me.Button9.Text = "Export excel"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button6.Image = My.Resources.Resources.printer
        Me.Button6.Location = New System.Drawing.Point(698, 14)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(49, 30)
        Me.Button6.TabIndex = 65
        Me.Button6.Text = "Sair"
        Me.Button6.UseVisualStyleBackColor = False
        Me.Button6.Visible = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(780, 428)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Grafico Bloqueios"
        '
        'FrmRastreabilidadeRG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(788, 499)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FrmRastreabilidadeRG"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rastreabilidade RG"
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.C1F2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.C1F3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtRG As System.Windows.Forms.TextBox
    Friend WithEvents C1F1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents CbLinhaProd As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CbProduto As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DtDal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtLote As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtNumeroOP As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents C1F2 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DtAl As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CbBloqueios As System.Windows.Forms.ComboBox
    Friend WithEvents P1 As System.Windows.Forms.ProgressBar
    Friend WithEvents RbDataBloqueio As System.Windows.Forms.RadioButton
    Friend WithEvents RbDataOP As System.Windows.Forms.RadioButton
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CbTipo As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents DtAlP As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DtDalP As System.Windows.Forms.DateTimePicker
    Friend WithEvents C1F3 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents TxtLoteP As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CbProdutoP As System.Windows.Forms.ComboBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CbTipoPallet As System.Windows.Forms.ComboBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
End Class
