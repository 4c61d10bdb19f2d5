<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLayout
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLayout))
        Me.Label16 = New System.Windows.Forms.Label()
        Me.C1F2 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.CbEtiqueta = New System.Windows.Forms.ComboBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TxtPorta = New System.Windows.Forms.TextBox()
        Me.txtIP = New System.Windows.Forms.TextBox()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.TxtDisplay3 = New System.Windows.Forms.RichTextBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LblTipo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BtSalvar = New System.Windows.Forms.Button()
        Me.C1SuperTooltip1 = New C1.Win.C1SuperTooltip.C1SuperTooltip(Me.components)
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.C1Sizer1 = New C1.Win.C1Sizer.C1Sizer()
        Me.CkConvert = New System.Windows.Forms.CheckBox()
        CType(Me.C1F2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(107, 4)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(74, 22)
        Me.Label16.TabIndex = 127
        Me.Label16.Text = "Layout"
        '
        'C1F2
        '
        Me.C1F2.ColumnInfo = resources.GetString("C1F2.ColumnInfo")
        Me.C1F2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.C1F2.Location = New System.Drawing.Point(4, 43)
        Me.C1F2.Name = "C1F2"
        Me.C1F2.Rows.Count = 13
        Me.C1F2.Rows.DefaultSize = 28
        Me.C1F2.Size = New System.Drawing.Size(776, 333)
        Me.C1F2.StyleInfo = resources.GetString("C1F2.StyleInfo")
        Me.C1F2.TabIndex = 129
        Me.C1F2.Visible = False
        Me.C1F2.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Black
        '
        'CbEtiqueta
        '
        Me.CbEtiqueta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbEtiqueta.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbEtiqueta.FormattingEnabled = True
        Me.CbEtiqueta.Location = New System.Drawing.Point(187, 4)
        Me.CbEtiqueta.Name = "CbEtiqueta"
        Me.CbEtiqueta.Size = New System.Drawing.Size(495, 37)
        Me.CbEtiqueta.TabIndex = 128
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(137, 386)
        Me.TextBox3.MaxLength = 9999999
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox3.Size = New System.Drawing.Size(394, 16)
        Me.TextBox3.TabIndex = 133
        Me.TextBox3.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(137, 380)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(113, 13)
        Me.Label28.TabIndex = 134
        Me.Label28.Text = "Comando ZPL / SBPL"
        Me.Label28.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(298, 418)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(60, 22)
        Me.Label24.TabIndex = 139
        Me.Label24.Text = "Porta"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(4, 418)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(139, 22)
        Me.Label25.TabIndex = 138
        Me.Label25.Text = "IP Impressora"
        '
        'TxtPorta
        '
        Me.TxtPorta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPorta.Location = New System.Drawing.Point(362, 418)
        Me.TxtPorta.Name = "TxtPorta"
        Me.TxtPorta.Size = New System.Drawing.Size(50, 22)
        Me.TxtPorta.TabIndex = 137
        Me.TxtPorta.Text = "9100"
        '
        'txtIP
        '
        Me.txtIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIP.Location = New System.Drawing.Point(163, 418)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(122, 22)
        Me.txtIP.TabIndex = 135
        Me.txtIP.Text = "192.168.1.124"
        '
        'Button21
        '
        Me.Button21.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.Location = New System.Drawing.Point(416, 406)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(115, 34)
        Me.Button21.TabIndex = 140
        Me.Button21.Text = "Imprimir"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'TxtDisplay3
        '
        Me.TxtDisplay3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtDisplay3.BackColor = System.Drawing.Color.Black
        Me.TxtDisplay3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDisplay3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TxtDisplay3.Location = New System.Drawing.Point(960, 223)
        Me.TxtDisplay3.Name = "TxtDisplay3"
        Me.TxtDisplay3.ReadOnly = True
        Me.TxtDisplay3.Size = New System.Drawing.Size(103, 7)
        Me.TxtDisplay3.TabIndex = 141
        Me.TxtDisplay3.Text = ""
        Me.TxtDisplay3.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.LblTipo})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 460)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip1.TabIndex = 142
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(76, 17)
        Me.ToolStripStatusLabel2.Text = "Tipo Etiqueta"
        '
        'LblTipo
        '
        Me.LblTipo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTipo.Name = "LblTipo"
        Me.LblTipo.Size = New System.Drawing.Size(33, 17)
        Me.LblTipo.Text = "tipo"
        '
        'BtSalvar
        '
        Me.BtSalvar.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtSalvar.Location = New System.Drawing.Point(654, 406)
        Me.BtSalvar.Name = "BtSalvar"
        Me.BtSalvar.Size = New System.Drawing.Size(118, 34)
        Me.BtSalvar.TabIndex = 143
        Me.BtSalvar.Text = "Salvar"
        Me.BtSalvar.UseVisualStyleBackColor = True
        Me.BtSalvar.Visible = False
        '
        'C1SuperTooltip1
        '
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.C1SuperTooltip1.RightToLeft = System.Windows.Forms.RightToLeft.Inherit
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Image = My.Resources.Resources.import1
        Me.Button3.Location = New System.Drawing.Point(4, 380)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(52, 22)
        Me.Button3.TabIndex = 146
        Me.C1SuperTooltip1.SetToolTip(Me.Button3, resources.GetString("Button3.ToolTip"))
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = My.Resources.Resources.export11
        Me.Button1.Location = New System.Drawing.Point(4, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(52, 35)
        Me.Button1.TabIndex = 144
        Me.C1SuperTooltip1.SetToolTip(Me.Button1, resources.GetString("Button1.ToolTip"))
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Image = My.Resources.Resources.import11
        Me.Button2.Location = New System.Drawing.Point(60, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(43, 35)
        Me.Button2.TabIndex = 145
        Me.C1SuperTooltip1.SetToolTip(Me.Button2, resources.GetString("Button2.ToolTip"))
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.Transparent
        Me.Button20.FlatAppearance.BorderSize = 0
        Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button20.Image = My.Resources.Resources.check2
        Me.Button20.Location = New System.Drawing.Point(686, 4)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(26, 35)
        Me.Button20.TabIndex = 130
        Me.C1SuperTooltip1.SetToolTip(Me.Button20, resources.GetString("Button20.ToolTip"))
        Me.Button20.UseVisualStyleBackColor = False
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.Transparent
        Me.Button22.FlatAppearance.BorderSize = 0
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button22.Image = My.Resources.Resources.add2
        Me.Button22.Location = New System.Drawing.Point(716, 4)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(26, 35)
        Me.Button22.TabIndex = 131
        Me.C1SuperTooltip1.SetToolTip(Me.Button22, resources.GetString("Button22.ToolTip"))
        Me.Button22.UseVisualStyleBackColor = False
        '
        'Button23
        '
        Me.Button23.BackColor = System.Drawing.Color.Transparent
        Me.Button23.FlatAppearance.BorderSize = 0
        Me.Button23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button23.Image = My.Resources.Resources.delete2
        Me.Button23.Location = New System.Drawing.Point(746, 4)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(26, 35)
        Me.Button23.TabIndex = 132
        Me.C1SuperTooltip1.SetToolTip(Me.Button23, resources.GetString("Button23.ToolTip"))
        Me.Button23.UseVisualStyleBackColor = False
        '
        'C1Sizer1
        '
        Me.C1Sizer1.Controls.Add(Me.CkConvert)
        Me.C1Sizer1.Controls.Add(Me.Button3)
        Me.C1Sizer1.Controls.Add(Me.Button1)
        Me.C1Sizer1.Controls.Add(Me.Button2)
        Me.C1Sizer1.Controls.Add(Me.CbEtiqueta)
        Me.C1Sizer1.Controls.Add(Me.C1F2)
        Me.C1Sizer1.Controls.Add(Me.BtSalvar)
        Me.C1Sizer1.Controls.Add(Me.Button20)
        Me.C1Sizer1.Controls.Add(Me.Button22)
        Me.C1Sizer1.Controls.Add(Me.Button23)
        Me.C1Sizer1.Controls.Add(Me.Button21)
        Me.C1Sizer1.Controls.Add(Me.Label16)
        Me.C1Sizer1.Controls.Add(Me.Label24)
        Me.C1Sizer1.Controls.Add(Me.TextBox3)
        Me.C1Sizer1.Controls.Add(Me.Label25)
        Me.C1Sizer1.Controls.Add(Me.Label28)
        Me.C1Sizer1.Controls.Add(Me.TxtPorta)
        Me.C1Sizer1.Controls.Add(Me.txtIP)
        Me.C1Sizer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer1.GridDefinition = resources.GetString("C1Sizer1.GridDefinition")
        Me.C1Sizer1.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Size = New System.Drawing.Size(784, 460)
        Me.C1Sizer1.TabIndex = 146
        Me.C1Sizer1.Text = "C1Sizer1"
        '
        'CkConvert
        '
        Me.CkConvert.AutoSize = True
        Me.CkConvert.Location = New System.Drawing.Point(535, 418)
        Me.CkConvert.Name = "CkConvert"
        Me.CkConvert.Size = New System.Drawing.Size(115, 22)
        Me.CkConvert.TabIndex = 147
        Me.CkConvert.Text = "Convert 203 dpi"
        Me.CkConvert.UseVisualStyleBackColor = True
        '
        'FrmLayout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(784, 482)
        Me.Controls.Add(Me.C1Sizer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TxtDisplay3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 514)
        Me.Name = "FrmLayout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Layout Etiqueta"
        CType(Me.C1F2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        Me.C1Sizer1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents C1F2 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents CbEtiqueta As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TxtPorta As System.Windows.Forms.TextBox
    Friend WithEvents txtIP As System.Windows.Forms.TextBox
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents TxtDisplay3 As System.Windows.Forms.RichTextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LblTipo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BtSalvar As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents C1SuperTooltip1 As C1.Win.C1SuperTooltip.C1SuperTooltip
    Friend WithEvents C1Sizer1 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents CkConvert As System.Windows.Forms.CheckBox
End Class
