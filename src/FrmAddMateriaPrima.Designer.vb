<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAddMateriaPrima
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
        Me.TxtRefer = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtDescriz = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtCodigo = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.C1Custo = New C1.Win.C1Input.C1NumericEdit()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.C1Saldo = New C1.Win.C1Input.C1NumericEdit()
        Me.CbCategoria = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtUnidade = New System.Windows.Forms.TextBox()
        Me.CbFornecedor = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.C1SaldoReserva = New C1.Win.C1Input.C1NumericEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtBarcode2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtBarcode1 = New System.Windows.Forms.TextBox()
        Me.C1Imagem = New System.Windows.Forms.PictureBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.BtPesquisar = New System.Windows.Forms.Button()
        Me.BtExcluir = New System.Windows.Forms.Button()
        Me.BtEditar = New System.Windows.Forms.Button()
        Me.BtAdicionar = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.C1Custo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Saldo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.C1SaldoReserva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Imagem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtRefer
        '
        Me.TxtRefer.Location = New System.Drawing.Point(82, 27)
        Me.TxtRefer.MaxLength = 20
        Me.TxtRefer.Name = "TxtRefer"
        Me.TxtRefer.Size = New System.Drawing.Size(146, 20)
        Me.TxtRefer.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(79, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Código"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Descrição"
        '
        'TxtDescriz
        '
        Me.TxtDescriz.Location = New System.Drawing.Point(10, 76)
        Me.TxtDescriz.MaxLength = 50
        Me.TxtDescriz.Name = "TxtDescriz"
        Me.TxtDescriz.Size = New System.Drawing.Size(410, 20)
        Me.TxtDescriz.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 161)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Categoria"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 11)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(18, 13)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "ID"
        '
        'TxtCodigo
        '
        Me.TxtCodigo.Location = New System.Drawing.Point(10, 27)
        Me.TxtCodigo.MaxLength = 20
        Me.TxtCodigo.Name = "TxtCodigo"
        Me.TxtCodigo.ReadOnly = True
        Me.TxtCodigo.Size = New System.Drawing.Size(66, 20)
        Me.TxtCodigo.TabIndex = 0
        Me.TxtCodigo.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(216, 162)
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
        Me.C1Custo.Location = New System.Drawing.Point(219, 178)
        Me.C1Custo.Name = "C1Custo"
        Me.C1Custo.Size = New System.Drawing.Size(99, 18)
        Me.C1Custo.TabIndex = 7
        Me.C1Custo.Tag = Nothing
        Me.C1Custo.Value = 0.0R
        Me.C1Custo.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1Custo.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Custo.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(9, 225)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(76, 13)
        Me.Label17.TabIndex = 39
        Me.Label17.Text = "Saldo Estoque"
        '
        'C1Saldo
        '
        Me.C1Saldo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1Saldo.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1Saldo.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Saldo.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1Saldo.CustomFormat = "###,###,##0.000"
        Me.C1Saldo.DataType = GetType(Double)
        Me.C1Saldo.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1Saldo.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1Saldo.Location = New System.Drawing.Point(12, 241)
        Me.C1Saldo.Name = "C1Saldo"
        Me.C1Saldo.Size = New System.Drawing.Size(99, 18)
        Me.C1Saldo.TabIndex = 8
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
        Me.CbCategoria.Location = New System.Drawing.Point(10, 177)
        Me.CbCategoria.Name = "CbCategoria"
        Me.CbCategoria.Size = New System.Drawing.Size(203, 21)
        Me.CbCategoria.TabIndex = 6
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.TxtUnidade)
        Me.Panel1.Controls.Add(Me.CbFornecedor)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.C1SaldoReserva)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.TxtBarcode2)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.TxtBarcode1)
        Me.Panel1.Controls.Add(Me.C1Imagem)
        Me.Panel1.Controls.Add(Me.CbCategoria)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.C1Saldo)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.C1Custo)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.TxtCodigo)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TxtDescriz)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TxtRefer)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(6, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(702, 331)
        Me.Panel1.TabIndex = 47
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(231, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 13)
        Me.Label7.TabIndex = 66
        Me.Label7.Text = "Unidade Tamanho"
        '
        'TxtUnidade
        '
        Me.TxtUnidade.Location = New System.Drawing.Point(234, 27)
        Me.TxtUnidade.MaxLength = 20
        Me.TxtUnidade.Name = "TxtUnidade"
        Me.TxtUnidade.Size = New System.Drawing.Size(186, 20)
        Me.TxtUnidade.TabIndex = 2
        '
        'CbFornecedor
        '
        Me.CbFornecedor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbFornecedor.FormattingEnabled = True
        Me.CbFornecedor.Location = New System.Drawing.Point(10, 297)
        Me.CbFornecedor.Name = "CbFornecedor"
        Me.CbFornecedor.Size = New System.Drawing.Size(410, 21)
        Me.CbFornecedor.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 281)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 63
        Me.Label6.Text = "Fornecedor"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(114, 225)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 13)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "Saldo Reservado"
        '
        'C1SaldoReserva
        '
        Me.C1SaldoReserva.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.C1SaldoReserva.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1SaldoReserva.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1SaldoReserva.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1SaldoReserva.CustomFormat = "###,###,##0.000"
        Me.C1SaldoReserva.DataType = GetType(Double)
        Me.C1SaldoReserva.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.C1SaldoReserva.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1SaldoReserva.Location = New System.Drawing.Point(117, 241)
        Me.C1SaldoReserva.Name = "C1SaldoReserva"
        Me.C1SaldoReserva.Size = New System.Drawing.Size(99, 18)
        Me.C1SaldoReserva.TabIndex = 9
        Me.C1SaldoReserva.Tag = Nothing
        Me.C1SaldoReserva.Value = 0.0R
        Me.C1SaldoReserva.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        Me.C1SaldoReserva.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.C1SaldoReserva.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(159, 111)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 60
        Me.Label9.Text = "Barcode 2"
        '
        'TxtBarcode2
        '
        Me.TxtBarcode2.Location = New System.Drawing.Point(162, 128)
        Me.TxtBarcode2.MaxLength = 20
        Me.TxtBarcode2.Name = "TxtBarcode2"
        Me.TxtBarcode2.Size = New System.Drawing.Size(146, 20)
        Me.TxtBarcode2.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 111)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "Barcode 1"
        '
        'TxtBarcode1
        '
        Me.TxtBarcode1.Location = New System.Drawing.Point(10, 128)
        Me.TxtBarcode1.MaxLength = 20
        Me.TxtBarcode1.Name = "TxtBarcode1"
        Me.TxtBarcode1.Size = New System.Drawing.Size(146, 20)
        Me.TxtBarcode1.TabIndex = 4
        '
        'C1Imagem
        '
        Me.C1Imagem.Location = New System.Drawing.Point(444, 76)
        Me.C1Imagem.Name = "C1Imagem"
        Me.C1Imagem.Size = New System.Drawing.Size(246, 242)
        Me.C1Imagem.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.C1Imagem.TabIndex = 47
        Me.C1Imagem.TabStop = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button4.Image = My.Resources.Resources.delete2
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(566, 27)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(124, 35)
        Me.Button4.TabIndex = 12
        Me.Button4.Text = "Cancelar Imagem"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button3.Image = My.Resources.Resources.add2
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(444, 27)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(116, 35)
        Me.Button3.TabIndex = 11
        Me.Button3.Text = "Carregar Imagem"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(723, 367)
        Me.TabControl1.TabIndex = 52
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(715, 341)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dados Produto"
        '
        'BtPesquisar
        '
        Me.BtPesquisar.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtPesquisar.Image = My.Resources.Resources.view
        Me.BtPesquisar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtPesquisar.Location = New System.Drawing.Point(256, 385)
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
        Me.BtExcluir.Location = New System.Drawing.Point(175, 385)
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
        Me.BtEditar.Location = New System.Drawing.Point(94, 385)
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
        Me.BtAdicionar.Location = New System.Drawing.Point(13, 385)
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
        Me.Button2.Location = New System.Drawing.Point(657, 385)
        Me.Button2.Name = "Button2"
        Me.Button2.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        Me.Button2.Size = New System.Drawing.Size(74, 41)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "Sair"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = False
        '
        'FrmAddMateriaPrima
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(733, 427)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.BtPesquisar)
        Me.Controls.Add(Me.BtExcluir)
        Me.Controls.Add(Me.BtEditar)
        Me.Controls.Add(Me.BtAdicionar)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FrmAddMateriaPrima"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Materia Prima"
        CType(Me.C1Custo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Saldo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.C1SaldoReserva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Imagem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TxtRefer As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtDescriz As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents C1Custo As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents C1Saldo As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents BtAdicionar As System.Windows.Forms.Button
    Friend WithEvents BtEditar As System.Windows.Forms.Button
    Friend WithEvents BtExcluir As System.Windows.Forms.Button
    Friend WithEvents CbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtPesquisar As System.Windows.Forms.Button
    Friend WithEvents C1Imagem As System.Windows.Forms.PictureBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Private WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtBarcode2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtBarcode1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents C1SaldoReserva As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents CbFornecedor As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtUnidade As System.Windows.Forms.TextBox
End Class
