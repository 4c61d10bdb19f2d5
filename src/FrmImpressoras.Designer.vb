<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImpressoras
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.NumPorta = New System.Windows.Forms.NumericUpDown()
        Me.TxtIPImpressora = New System.Windows.Forms.TextBox()
        Me.RbPrinterET = New System.Windows.Forms.RadioButton()
        Me.RbPrinterW = New System.Windows.Forms.RadioButton()
        Me.CbPrinter1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.BtProducaoManual = New System.Windows.Forms.Button()
        Me.CkConvert = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumPorta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.NumPorta)
        Me.GroupBox1.Controls.Add(Me.TxtIPImpressora)
        Me.GroupBox1.Controls.Add(Me.RbPrinterET)
        Me.GroupBox1.Controls.Add(Me.RbPrinterW)
        Me.GroupBox1.Controls.Add(Me.CbPrinter1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(597, 63)
        Me.GroupBox1.TabIndex = 162
        Me.GroupBox1.TabStop = False
        '
        'NumPorta
        '
        Me.NumPorta.Location = New System.Drawing.Point(201, 25)
        Me.NumPorta.Maximum = New Decimal(New Integer() {65000, 0, 0, 0})
        Me.NumPorta.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumPorta.Name = "NumPorta"
        Me.NumPorta.Size = New System.Drawing.Size(66, 20)
        Me.NumPorta.TabIndex = 164
        Me.NumPorta.Value = New Decimal(New Integer() {9100, 0, 0, 0})
        Me.NumPorta.Visible = False
        '
        'TxtIPImpressora
        '
        Me.TxtIPImpressora.Location = New System.Drawing.Point(11, 25)
        Me.TxtIPImpressora.Name = "TxtIPImpressora"
        Me.TxtIPImpressora.Size = New System.Drawing.Size(184, 20)
        Me.TxtIPImpressora.TabIndex = 163
        Me.TxtIPImpressora.Visible = False
        '
        'RbPrinterET
        '
        Me.RbPrinterET.AutoSize = True
        Me.RbPrinterET.Location = New System.Drawing.Point(169, 0)
        Me.RbPrinterET.Name = "RbPrinterET"
        Me.RbPrinterET.Size = New System.Drawing.Size(157, 17)
        Me.RbPrinterET.TabIndex = 162
        Me.RbPrinterET.Text = "Impressora de rede ethernet"
        Me.RbPrinterET.UseVisualStyleBackColor = True
        Me.RbPrinterET.Visible = False
        '
        'RbPrinterW
        '
        Me.RbPrinterW.AutoSize = True
        Me.RbPrinterW.Checked = True
        Me.RbPrinterW.Location = New System.Drawing.Point(15, 0)
        Me.RbPrinterW.Name = "RbPrinterW"
        Me.RbPrinterW.Size = New System.Drawing.Size(123, 17)
        Me.RbPrinterW.TabIndex = 161
        Me.RbPrinterW.TabStop = True
        Me.RbPrinterW.Text = "Impressora Windows"
        Me.RbPrinterW.UseVisualStyleBackColor = True
        '
        'CbPrinter1
        '
        Me.CbPrinter1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbPrinter1.FormattingEnabled = True
        Me.CbPrinter1.Location = New System.Drawing.Point(11, 24)
        Me.CbPrinter1.Name = "CbPrinter1"
        Me.CbPrinter1.Size = New System.Drawing.Size(577, 21)
        Me.CbPrinter1.TabIndex = 159
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 24)
        Me.Label3.TabIndex = 160
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(365, 81)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(119, 49)
        Me.Button1.TabIndex = 164
        Me.Button1.Text = "Cancelar"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'BtProducaoManual
        '
        Me.BtProducaoManual.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtProducaoManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtProducaoManual.Location = New System.Drawing.Point(490, 81)
        Me.BtProducaoManual.Name = "BtProducaoManual"
        Me.BtProducaoManual.Size = New System.Drawing.Size(119, 49)
        Me.BtProducaoManual.TabIndex = 163
        Me.BtProducaoManual.Text = "Imprimir"
        Me.BtProducaoManual.UseVisualStyleBackColor = False
        '
        'CkConvert
        '
        Me.CkConvert.AutoSize = True
        Me.CkConvert.Location = New System.Drawing.Point(27, 81)
        Me.CkConvert.Name = "CkConvert"
        Me.CkConvert.Size = New System.Drawing.Size(101, 17)
        Me.CkConvert.TabIndex = 165
        Me.CkConvert.Text = "Convert 203 dpi"
        Me.CkConvert.UseVisualStyleBackColor = True
        '
        'FrmImpressoras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(618, 134)
        Me.ControlBox = False
        Me.Controls.Add(Me.CkConvert)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.BtProducaoManual)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FrmImpressoras"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impressora"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumPorta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents NumPorta As System.Windows.Forms.NumericUpDown
    Friend WithEvents TxtIPImpressora As System.Windows.Forms.TextBox
    Friend WithEvents RbPrinterET As System.Windows.Forms.RadioButton
    Friend WithEvents RbPrinterW As System.Windows.Forms.RadioButton
    Friend WithEvents CbPrinter1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BtProducaoManual As System.Windows.Forms.Button
    Friend WithEvents CkConvert As System.Windows.Forms.CheckBox

End Class
