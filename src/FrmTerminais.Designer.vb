<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTerminais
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.BtSalvar = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CbSaidaStart = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CkConfereRG = New System.Windows.Forms.CheckBox()
        Me.CkControlaPeso = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.NumMonitor = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CbTrigger = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.CkIntermitente = New System.Windows.Forms.CheckBox()
        Me.NumDivisor50Kg = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CbSaidaSinalizador = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.NumTempoSinalizador = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.NumAtrasoSinalizador = New System.Windows.Forms.NumericUpDown()
        Me.CbSensor = New System.Windows.Forms.ComboBox()
        Me.LblSensor = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.NumDivisorBigBag = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.NumTempoBigBag = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.NumAtrasoBigBag = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CbTipoProducao = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.NumTempoRej = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NumAtrasoRej = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NumSaidaRej = New System.Windows.Forms.NumericUpDown()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.CbLinhaProd = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CbLeitor2 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CbLeitor1 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CbBalanca = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CbPrinterPallet = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CbPrinter2 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CbPrinter1 = New System.Windows.Forms.ComboBox()
        Me.TxtDescricao = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtTerminal = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtNome = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.CbEtiqueta = New System.Windows.Forms.ComboBox()
        Me.NumPortaServerLEitores = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumMonitor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.NumDivisor50Kg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.NumTempoSinalizador, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumAtrasoSinalizador, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.NumDivisorBigBag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumTempoBigBag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumAtrasoBigBag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumTempoRej, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumAtrasoRej, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumSaidaRej, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumPortaServerLEitores, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.delete21
        Me.Button1.Location = New System.Drawing.Point(377, 413)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 33)
        Me.Button1.TabIndex = 41
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(3, 407)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(82, 35)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Sair"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'BtSalvar
        '
        Me.BtSalvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtSalvar.Location = New System.Drawing.Point(699, 407)
        Me.BtSalvar.Name = "BtSalvar"
        Me.BtSalvar.Size = New System.Drawing.Size(82, 35)
        Me.BtSalvar.TabIndex = 2
        Me.BtSalvar.Text = "Editar"
        Me.BtSalvar.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Image = My.Resources.Resources.delete2
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(106, 8)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(77, 31)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "Excluir"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = My.Resources.Resources.add2
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(8, 8)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(92, 31)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Adicionar"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 20
        Me.ListBox1.Location = New System.Drawing.Point(9, 45)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(570, 64)
        Me.ListBox1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.NumPortaServerLEitores)
        Me.GroupBox1.Controls.Add(Me.CbEtiqueta)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.CbSaidaStart)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.CkConfereRG)
        Me.GroupBox1.Controls.Add(Me.CkControlaPeso)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.NumMonitor)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.CbTrigger)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.CbSensor)
        Me.GroupBox1.Controls.Add(Me.LblSensor)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.CbTipoProducao)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.NumTempoRej)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.NumAtrasoRej)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.NumSaidaRej)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.CbLinhaProd)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.CbLeitor2)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.CbLeitor1)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.CbBalanca)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.CbPrinterPallet)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.CbPrinter2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CbPrinter1)
        Me.GroupBox1.Controls.Add(Me.TxtDescricao)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TxtTerminal)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TxtNome)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(3, 115)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(778, 286)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'CbSaidaStart
        '
        Me.CbSaidaStart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbSaidaStart.FormattingEnabled = True
        Me.CbSaidaStart.Location = New System.Drawing.Point(310, 219)
        Me.CbSaidaStart.Name = "CbSaidaStart"
        Me.CbSaidaStart.Size = New System.Drawing.Size(81, 21)
        Me.CbSaidaStart.TabIndex = 199
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(249, 224)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(61, 13)
        Me.Label20.TabIndex = 198
        Me.Label20.Text = "Saída Start"
        '
        'CkConfereRG
        '
        Me.CkConfereRG.AutoSize = True
        Me.CkConfereRG.Location = New System.Drawing.Point(130, 223)
        Me.CkConfereRG.Name = "CkConfereRG"
        Me.CkConfereRG.Size = New System.Drawing.Size(117, 17)
        Me.CkConfereRG.TabIndex = 197
        Me.CkConfereRG.Text = "Conferência de RG"
        Me.CkConfereRG.UseVisualStyleBackColor = True
        '
        'CkControlaPeso
        '
        Me.CkControlaPeso.AutoSize = True
        Me.CkControlaPeso.Location = New System.Drawing.Point(5, 223)
        Me.CkControlaPeso.Name = "CkControlaPeso"
        Me.CkControlaPeso.Size = New System.Drawing.Size(122, 17)
        Me.CkControlaPeso.TabIndex = 196
        Me.CkControlaPeso.Text = "Tolerancia pesagem"
        Me.CkControlaPeso.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(236, 179)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 13)
        Me.Label19.TabIndex = 195
        Me.Label19.Text = "Trigger"
        '
        'NumMonitor
        '
        Me.NumMonitor.Location = New System.Drawing.Point(669, 145)
        Me.NumMonitor.Name = "NumMonitor"
        Me.NumMonitor.Size = New System.Drawing.Size(78, 20)
        Me.NumMonitor.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(582, 148)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 13)
        Me.Label10.TabIndex = 182
        Me.Label10.Text = "Monitor Externo"
        '
        'CbTrigger
        '
        Me.CbTrigger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbTrigger.FormattingEnabled = True
        Me.CbTrigger.Items.AddRange(New Object() {"Balanca", "Leitor", "Entrada CLP", "Manual"})
        Me.CbTrigger.Location = New System.Drawing.Point(232, 194)
        Me.CbTrigger.Name = "CbTrigger"
        Me.CbTrigger.Size = New System.Drawing.Size(93, 21)
        Me.CbTrigger.TabIndex = 194
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.CkIntermitente)
        Me.Panel2.Controls.Add(Me.NumDivisor50Kg)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Location = New System.Drawing.Point(392, 154)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(184, 93)
        Me.Panel2.TabIndex = 17
        Me.Panel2.Visible = False
        '
        'CkIntermitente
        '
        Me.CkIntermitente.AutoSize = True
        Me.CkIntermitente.Location = New System.Drawing.Point(11, 65)
        Me.CkIntermitente.Name = "CkIntermitente"
        Me.CkIntermitente.Size = New System.Drawing.Size(122, 17)
        Me.CkIntermitente.TabIndex = 0
        Me.CkIntermitente.Text = "Balança intermitente"
        Me.CkIntermitente.UseVisualStyleBackColor = True
        Me.CkIntermitente.Visible = False
        '
        'NumDivisor50Kg
        '
        Me.NumDivisor50Kg.Location = New System.Drawing.Point(11, 25)
        Me.NumDivisor50Kg.Maximum = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.NumDivisor50Kg.Name = "NumDivisor50Kg"
        Me.NumDivisor50Kg.Size = New System.Drawing.Size(109, 20)
        Me.NumDivisor50Kg.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 9)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(81, 13)
        Me.Label18.TabIndex = 192
        Me.Label18.Text = "Divisor Balança"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.CbSaidaSinalizador)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.NumTempoSinalizador)
        Me.Panel3.Controls.Add(Me.Label22)
        Me.Panel3.Controls.Add(Me.NumAtrasoSinalizador)
        Me.Panel3.Location = New System.Drawing.Point(579, 156)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(187, 91)
        Me.Panel3.TabIndex = 194
        '
        'CbSaidaSinalizador
        '
        Me.CbSaidaSinalizador.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbSaidaSinalizador.FormattingEnabled = True
        Me.CbSaidaSinalizador.Location = New System.Drawing.Point(90, 67)
        Me.CbSaidaSinalizador.Name = "CbSaidaSinalizador"
        Me.CbSaidaSinalizador.Size = New System.Drawing.Size(94, 21)
        Me.CbSaidaSinalizador.TabIndex = 201
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(50, 70)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(36, 13)
        Me.Label24.TabIndex = 200
        Me.Label24.Text = "Saída"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(14, 47)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(94, 13)
        Me.Label21.TabIndex = 192
        Me.Label21.Text = "Tempo Sinalizador"
        '
        'NumTempoSinalizador
        '
        Me.NumTempoSinalizador.Location = New System.Drawing.Point(111, 45)
        Me.NumTempoSinalizador.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumTempoSinalizador.Name = "NumTempoSinalizador"
        Me.NumTempoSinalizador.Size = New System.Drawing.Size(67, 20)
        Me.NumTempoSinalizador.TabIndex = 190
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(14, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(91, 13)
        Me.Label22.TabIndex = 191
        Me.Label22.Text = "Atraso Sinalizador"
        '
        'NumAtrasoSinalizador
        '
        Me.NumAtrasoSinalizador.Location = New System.Drawing.Point(111, 22)
        Me.NumAtrasoSinalizador.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumAtrasoSinalizador.Name = "NumAtrasoSinalizador"
        Me.NumAtrasoSinalizador.Size = New System.Drawing.Size(67, 20)
        Me.NumAtrasoSinalizador.TabIndex = 189
        '
        'CbSensor
        '
        Me.CbSensor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbSensor.FormattingEnabled = True
        Me.CbSensor.Items.AddRange(New Object() {"0", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16"})
        Me.CbSensor.Location = New System.Drawing.Point(331, 194)
        Me.CbSensor.Name = "CbSensor"
        Me.CbSensor.Size = New System.Drawing.Size(55, 21)
        Me.CbSensor.TabIndex = 193
        Me.CbSensor.Visible = False
        '
        'LblSensor
        '
        Me.LblSensor.AutoSize = True
        Me.LblSensor.Location = New System.Drawing.Point(328, 179)
        Me.LblSensor.Name = "LblSensor"
        Me.LblSensor.Size = New System.Drawing.Size(40, 13)
        Me.LblSensor.TabIndex = 192
        Me.LblSensor.Text = "Sensor"
        Me.LblSensor.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.NumDivisorBigBag)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.NumTempoBigBag)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.NumAtrasoBigBag)
        Me.Panel1.Location = New System.Drawing.Point(392, 155)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(184, 93)
        Me.Panel1.TabIndex = 16
        Me.Panel1.Visible = False
        '
        'NumDivisorBigBag
        '
        Me.NumDivisorBigBag.Location = New System.Drawing.Point(13, 64)
        Me.NumDivisorBigBag.Maximum = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.NumDivisorBigBag.Name = "NumDivisorBigBag"
        Me.NumDivisorBigBag.Size = New System.Drawing.Size(157, 20)
        Me.NumDivisorBigBag.TabIndex = 2
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 48)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(81, 13)
        Me.Label15.TabIndex = 192
        Me.Label15.Text = "Divisor Balança"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(90, 9)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 13)
        Me.Label16.TabIndex = 192
        Me.Label16.Text = "Tempo Big Bag"
        '
        'NumTempoBigBag
        '
        Me.NumTempoBigBag.Location = New System.Drawing.Point(93, 25)
        Me.NumTempoBigBag.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumTempoBigBag.Name = "NumTempoBigBag"
        Me.NumTempoBigBag.Size = New System.Drawing.Size(77, 20)
        Me.NumTempoBigBag.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 9)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(77, 13)
        Me.Label17.TabIndex = 190
        Me.Label17.Text = "Atraso Big Bag"
        '
        'NumAtrasoBigBag
        '
        Me.NumAtrasoBigBag.Location = New System.Drawing.Point(13, 25)
        Me.NumAtrasoBigBag.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumAtrasoBigBag.Name = "NumAtrasoBigBag"
        Me.NumAtrasoBigBag.Size = New System.Drawing.Size(74, 20)
        Me.NumAtrasoBigBag.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(387, 53)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(91, 13)
        Me.Label14.TabIndex = 190
        Me.Label14.Text = "Tipo de produção"
        '
        'CbTipoProducao
        '
        Me.CbTipoProducao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbTipoProducao.FormattingEnabled = True
        Me.CbTipoProducao.Items.AddRange(New Object() {"Balança Dinâmica", "Balança Estática", "Balança Big-Bag", "Balança Sacaria", "Sensor Presença", "Leitor Primario", "Leitor Secundario", "Manual"})
        Me.CbTipoProducao.Location = New System.Drawing.Point(390, 70)
        Me.CbTipoProducao.Name = "CbTipoProducao"
        Me.CbTipoProducao.Size = New System.Drawing.Size(186, 21)
        Me.CbTipoProducao.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(154, 179)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(76, 13)
        Me.Label13.TabIndex = 188
        Me.Label13.Text = "Tempo Rejeito"
        '
        'NumTempoRej
        '
        Me.NumTempoRej.Location = New System.Drawing.Point(157, 195)
        Me.NumTempoRej.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumTempoRej.Name = "NumTempoRej"
        Me.NumTempoRej.Size = New System.Drawing.Size(67, 20)
        Me.NumTempoRej.TabIndex = 15
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(81, 179)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(73, 13)
        Me.Label12.TabIndex = 186
        Me.Label12.Text = "Atraso Rejeito"
        '
        'NumAtrasoRej
        '
        Me.NumAtrasoRej.Location = New System.Drawing.Point(84, 195)
        Me.NumAtrasoRej.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumAtrasoRej.Name = "NumAtrasoRej"
        Me.NumAtrasoRej.Size = New System.Drawing.Size(67, 20)
        Me.NumAtrasoRej.TabIndex = 14
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 179)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 13)
        Me.Label11.TabIndex = 184
        Me.Label11.Text = "Saída Rejeito"
        '
        'NumSaidaRej
        '
        Me.NumSaidaRej.Location = New System.Drawing.Point(11, 195)
        Me.NumSaidaRej.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NumSaidaRej.Name = "NumSaidaRej"
        Me.NumSaidaRej.Size = New System.Drawing.Size(67, 20)
        Me.NumSaidaRej.TabIndex = 13
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Image = My.Resources.Resources.delete2
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(746, 47)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(21, 21)
        Me.Button5.TabIndex = 180
        Me.Button5.TabStop = False
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Image = My.Resources.Resources.add2
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6.Location = New System.Drawing.Point(719, 47)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(21, 21)
        Me.Button6.TabIndex = 179
        Me.Button6.TabStop = False
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button6.UseVisualStyleBackColor = False
        '
        'CbLinhaProd
        '
        Me.CbLinhaProd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbLinhaProd.FormattingEnabled = True
        Me.CbLinhaProd.Location = New System.Drawing.Point(582, 71)
        Me.CbLinhaProd.Name = "CbLinhaProd"
        Me.CbLinhaProd.Size = New System.Drawing.Size(186, 21)
        Me.CbLinhaProd.TabIndex = 5
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(579, 56)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(97, 13)
        Me.Label23.TabIndex = 178
        Me.Label23.Text = "Linha de Produção"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(195, 138)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 13)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = "Leitor Secundario"
        '
        'CbLeitor2
        '
        Me.CbLeitor2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbLeitor2.FormattingEnabled = True
        Me.CbLeitor2.Location = New System.Drawing.Point(198, 155)
        Me.CbLeitor2.Name = "CbLeitor2"
        Me.CbLeitor2.Size = New System.Drawing.Size(186, 21)
        Me.CbLeitor2.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 138)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 13)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "Leitor primario"
        '
        'CbLeitor1
        '
        Me.CbLeitor1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbLeitor1.FormattingEnabled = True
        Me.CbLeitor1.Location = New System.Drawing.Point(6, 155)
        Me.CbLeitor1.Name = "CbLeitor1"
        Me.CbLeitor1.Size = New System.Drawing.Size(186, 21)
        Me.CbLeitor1.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(579, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "Balança"
        '
        'CbBalanca
        '
        Me.CbBalanca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbBalanca.FormattingEnabled = True
        Me.CbBalanca.Location = New System.Drawing.Point(582, 111)
        Me.CbBalanca.Name = "CbBalanca"
        Me.CbBalanca.Size = New System.Drawing.Size(186, 21)
        Me.CbBalanca.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(387, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 13)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "Impressora pallet"
        '
        'CbPrinterPallet
        '
        Me.CbPrinterPallet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbPrinterPallet.FormattingEnabled = True
        Me.CbPrinterPallet.Location = New System.Drawing.Point(390, 111)
        Me.CbPrinterPallet.Name = "CbPrinterPallet"
        Me.CbPrinterPallet.Size = New System.Drawing.Size(186, 21)
        Me.CbPrinterPallet.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(195, 94)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 13)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "Impressora secundaria"
        '
        'CbPrinter2
        '
        Me.CbPrinter2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbPrinter2.FormattingEnabled = True
        Me.CbPrinter2.Location = New System.Drawing.Point(198, 111)
        Me.CbPrinter2.Name = "CbPrinter2"
        Me.CbPrinter2.Size = New System.Drawing.Size(186, 21)
        Me.CbPrinter2.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 13)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "Impressora primaria"
        '
        'CbPrinter1
        '
        Me.CbPrinter1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbPrinter1.FormattingEnabled = True
        Me.CbPrinter1.Location = New System.Drawing.Point(6, 111)
        Me.CbPrinter1.Name = "CbPrinter1"
        Me.CbPrinter1.Size = New System.Drawing.Size(186, 21)
        Me.CbPrinter1.TabIndex = 6
        '
        'TxtDescricao
        '
        Me.TxtDescricao.Location = New System.Drawing.Point(6, 71)
        Me.TxtDescricao.MaxLength = 50
        Me.TxtDescricao.Name = "TxtDescricao"
        Me.TxtDescricao.Size = New System.Drawing.Size(378, 20)
        Me.TxtDescricao.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Descrição"
        '
        'TxtTerminal
        '
        Me.TxtTerminal.Location = New System.Drawing.Point(390, 29)
        Me.TxtTerminal.MaxLength = 20
        Me.TxtTerminal.Name = "TxtTerminal"
        Me.TxtTerminal.Size = New System.Drawing.Size(186, 20)
        Me.TxtTerminal.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(387, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Terminal"
        '
        'TxtNome
        '
        Me.TxtNome.Location = New System.Drawing.Point(6, 29)
        Me.TxtNome.MaxLength = 50
        Me.TxtNome.Name = "TxtNome"
        Me.TxtNome.Size = New System.Drawing.Size(378, 20)
        Me.TxtNome.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Nome PC"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(9, 260)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(68, 13)
        Me.Label25.TabIndex = 200
        Me.Label25.Text = "Etiqueta Erro"
        '
        'CbEtiqueta
        '
        Me.CbEtiqueta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbEtiqueta.FormattingEnabled = True
        Me.CbEtiqueta.Location = New System.Drawing.Point(83, 257)
        Me.CbEtiqueta.Name = "CbEtiqueta"
        Me.CbEtiqueta.Size = New System.Drawing.Size(429, 21)
        Me.CbEtiqueta.TabIndex = 201
        '
        'NumPortaServerLEitores
        '
        Me.NumPortaServerLEitores.Location = New System.Drawing.Point(654, 258)
        Me.NumPortaServerLEitores.Maximum = New Decimal(New Integer() {65000, 0, 0, 0})
        Me.NumPortaServerLEitores.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumPortaServerLEitores.Name = "NumPortaServerLEitores"
        Me.NumPortaServerLEitores.Size = New System.Drawing.Size(109, 20)
        Me.NumPortaServerLEitores.TabIndex = 202
        Me.NumPortaServerLEitores.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(542, 260)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(106, 13)
        Me.Label26.TabIndex = 203
        Me.Label26.Text = "Porta Server Leitores"
        '
        'FrmTerminais
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(784, 451)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.BtSalvar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FrmTerminais"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Terminais"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumMonitor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.NumDivisor50Kg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.NumTempoSinalizador, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumAtrasoSinalizador, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NumDivisorBigBag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumTempoBigBag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumAtrasoBigBag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumTempoRej, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumAtrasoRej, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumSaidaRej, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumPortaServerLEitores, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents BtSalvar As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNome As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CbLeitor2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CbLeitor1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CbBalanca As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CbPrinterPallet As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CbPrinter2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CbPrinter1 As System.Windows.Forms.ComboBox
    Friend WithEvents TxtDescricao As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtTerminal As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CkIntermitente As System.Windows.Forms.CheckBox
    Friend WithEvents NumDivisor50Kg As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents NumDivisorBigBag As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents NumTempoBigBag As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents NumAtrasoBigBag As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CbTipoProducao As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents NumTempoRej As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents NumAtrasoRej As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents NumSaidaRej As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents NumMonitor As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents CbLinhaProd As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents CbSensor As System.Windows.Forms.ComboBox
    Friend WithEvents LblSensor As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents CbTrigger As System.Windows.Forms.ComboBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents NumTempoSinalizador As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents NumAtrasoSinalizador As System.Windows.Forms.NumericUpDown
    Friend WithEvents CkConfereRG As System.Windows.Forms.CheckBox
    Friend WithEvents CkControlaPeso As System.Windows.Forms.CheckBox
    Friend WithEvents CbSaidaStart As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents CbSaidaSinalizador As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents CbEtiqueta As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents NumPortaServerLEitores As System.Windows.Forms.NumericUpDown

End Class
