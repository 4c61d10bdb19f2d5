<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrinters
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
        Me.GroupSerial = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CbPrinter1 = New System.Windows.Forms.ComboBox()
        Me.RbBalancaIP = New System.Windows.Forms.RadioButton()
        Me.RbBalancaSerial = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupIP = New System.Windows.Forms.GroupBox()
        Me.TxtIpBalanca = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtPortaBalanca = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtNome = New System.Windows.Forms.TextBox()
        Me.CbTipoBalanca = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtNotas = New System.Windows.Forms.TextBox()
        Me.BtSalvar = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupSerial.SuspendLayout()
        Me.GroupIP.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupSerial
        '
        Me.GroupSerial.Controls.Add(Me.Label8)
        Me.GroupSerial.Controls.Add(Me.CbPrinter1)
        Me.GroupSerial.Location = New System.Drawing.Point(11, 51)
        Me.GroupSerial.Name = "GroupSerial"
        Me.GroupSerial.Size = New System.Drawing.Size(635, 62)
        Me.GroupSerial.TabIndex = 4
        Me.GroupSerial.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(105, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Impressora Windows"
        '
        'CbPrinter1
        '
        Me.CbPrinter1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbPrinter1.FormattingEnabled = True
        Me.CbPrinter1.Location = New System.Drawing.Point(9, 32)
        Me.CbPrinter1.Name = "CbPrinter1"
        Me.CbPrinter1.Size = New System.Drawing.Size(621, 21)
        Me.CbPrinter1.TabIndex = 0
        '
        'RbBalancaIP
        '
        Me.RbBalancaIP.AutoSize = True
        Me.RbBalancaIP.Checked = True
        Me.RbBalancaIP.Location = New System.Drawing.Point(335, 28)
        Me.RbBalancaIP.Name = "RbBalancaIP"
        Me.RbBalancaIP.Size = New System.Drawing.Size(65, 17)
        Me.RbBalancaIP.TabIndex = 2
        Me.RbBalancaIP.TabStop = True
        Me.RbBalancaIP.Text = "Ethernet"
        Me.RbBalancaIP.UseVisualStyleBackColor = True
        '
        'RbBalancaSerial
        '
        Me.RbBalancaSerial.AutoSize = True
        Me.RbBalancaSerial.Location = New System.Drawing.Point(260, 28)
        Me.RbBalancaSerial.Name = "RbBalancaSerial"
        Me.RbBalancaSerial.Size = New System.Drawing.Size(69, 17)
        Me.RbBalancaSerial.TabIndex = 1
        Me.RbBalancaSerial.Text = "Windows"
        Me.RbBalancaSerial.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(257, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Tipo de Comunicação"
        '
        'GroupIP
        '
        Me.GroupIP.Controls.Add(Me.TxtIpBalanca)
        Me.GroupIP.Controls.Add(Me.Label1)
        Me.GroupIP.Controls.Add(Me.TxtPortaBalanca)
        Me.GroupIP.Controls.Add(Me.Label5)
        Me.GroupIP.Location = New System.Drawing.Point(11, 51)
        Me.GroupIP.Name = "GroupIP"
        Me.GroupIP.Size = New System.Drawing.Size(630, 62)
        Me.GroupIP.TabIndex = 28
        Me.GroupIP.TabStop = False
        '
        'TxtIpBalanca
        '
        Me.TxtIpBalanca.Location = New System.Drawing.Point(43, 32)
        Me.TxtIpBalanca.Name = "TxtIpBalanca"
        Me.TxtIpBalanca.Size = New System.Drawing.Size(100, 20)
        Me.TxtIpBalanca.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(40, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "IP Balança"
        '
        'TxtPortaBalanca
        '
        Me.TxtPortaBalanca.Location = New System.Drawing.Point(149, 32)
        Me.TxtPortaBalanca.Name = "TxtPortaBalanca"
        Me.TxtPortaBalanca.Size = New System.Drawing.Size(57, 20)
        Me.TxtPortaBalanca.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(146, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Porta"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 13)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Descrição impressora"
        '
        'TxtNome
        '
        Me.TxtNome.Location = New System.Drawing.Point(11, 25)
        Me.TxtNome.Name = "TxtNome"
        Me.TxtNome.Size = New System.Drawing.Size(240, 20)
        Me.TxtNome.TabIndex = 0
        '
        'CbTipoBalanca
        '
        Me.CbTipoBalanca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbTipoBalanca.FormattingEnabled = True
        Me.CbTipoBalanca.Items.AddRange(New Object() {"Zebra Industrial", "Zebra de mesa", "SATO industrial", "SATO de mesa", "outras"})
        Me.CbTipoBalanca.Location = New System.Drawing.Point(416, 25)
        Me.CbTipoBalanca.Name = "CbTipoBalanca"
        Me.CbTipoBalanca.Size = New System.Drawing.Size(225, 21)
        Me.CbTipoBalanca.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(413, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Tipo"
        '
        'TxtNotas
        '
        Me.TxtNotas.Enabled = False
        Me.TxtNotas.Location = New System.Drawing.Point(12, 325)
        Me.TxtNotas.Multiline = True
        Me.TxtNotas.Name = "TxtNotas"
        Me.TxtNotas.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtNotas.Size = New System.Drawing.Size(641, 73)
        Me.TxtNotas.TabIndex = 2
        '
        'BtSalvar
        '
        Me.BtSalvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtSalvar.Location = New System.Drawing.Point(563, 414)
        Me.BtSalvar.Name = "BtSalvar"
        Me.BtSalvar.Size = New System.Drawing.Size(82, 35)
        Me.BtSalvar.TabIndex = 3
        Me.BtSalvar.Text = "Editar"
        Me.BtSalvar.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(12, 414)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(82, 35)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Sair"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupSerial)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.RbBalancaIP)
        Me.Panel1.Controls.Add(Me.CbTipoBalanca)
        Me.Panel1.Controls.Add(Me.TxtNome)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.GroupIP)
        Me.Panel1.Controls.Add(Me.RbBalancaSerial)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(12, 168)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(649, 123)
        Me.Panel1.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Image = Global.NorviNo.My.Resources.Resources.delete21
        Me.Button1.Location = New System.Drawing.Point(378, 415)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 33)
        Me.Button1.TabIndex = 38
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 20
        Me.ListBox1.Location = New System.Drawing.Point(12, 38)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(649, 124)
        Me.ListBox1.TabIndex = 0
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = Global.NorviNo.My.Resources.Resources.add2
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(12, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(92, 31)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "Adicionar"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Image = Global.NorviNo.My.Resources.Resources.delete2
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(110, 3)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(77, 31)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "Excluir"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 309)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(26, 13)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = "Obs"
        '
        'FrmPrinters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(662, 452)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.BtSalvar)
        Me.Controls.Add(Me.TxtNotas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FrmPrinters"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impressoras"
        Me.GroupSerial.ResumeLayout(False)
        Me.GroupSerial.PerformLayout()
        Me.GroupIP.ResumeLayout(False)
        Me.GroupIP.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupSerial As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CbPrinter1 As System.Windows.Forms.ComboBox
    Friend WithEvents RbBalancaIP As System.Windows.Forms.RadioButton
    Friend WithEvents RbBalancaSerial As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupIP As System.Windows.Forms.GroupBox
    Friend WithEvents TxtIpBalanca As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtPortaBalanca As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtNome As System.Windows.Forms.TextBox
    Friend WithEvents CbTipoBalanca As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtNotas As System.Windows.Forms.TextBox
    Friend WithEvents BtSalvar As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
