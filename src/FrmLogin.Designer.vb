<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLogin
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.BTLic = New System.Windows.Forms.Button()
        Me.TxtPercorso = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TxtUnidade = New System.Windows.Forms.TextBox()
        Me.TxtMac = New System.Windows.Forms.TextBox()
        Me.DtLic = New System.Windows.Forms.DateTimePicker()
        Me.NumLic = New System.Windows.Forms.NumericUpDown()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumLic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(47, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Digitar Senha"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(50, 37)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox1.Size = New System.Drawing.Size(152, 20)
        Me.TextBox1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(137, 63)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(65, 32)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'BTLic
        '
        Me.BTLic.Location = New System.Drawing.Point(28, 23)
        Me.BTLic.Name = "BTLic"
        Me.BTLic.Size = New System.Drawing.Size(136, 32)
        Me.BTLic.TabIndex = 2
        Me.BTLic.Text = "Pasta Licença"
        Me.BTLic.UseVisualStyleBackColor = True
        '
        'TxtPercorso
        '
        Me.TxtPercorso.Location = New System.Drawing.Point(28, 61)
        Me.TxtPercorso.Name = "TxtPercorso"
        Me.TxtPercorso.Size = New System.Drawing.Size(683, 20)
        Me.TxtPercorso.TabIndex = 3
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(717, 57)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(30, 27)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = ":::"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.TxtUnidade)
        Me.GroupBox1.Controls.Add(Me.TxtMac)
        Me.GroupBox1.Controls.Add(Me.DtLic)
        Me.GroupBox1.Controls.Add(Me.NumLic)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.TxtPercorso)
        Me.GroupBox1.Controls.Add(Me.BTLic)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 101)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(770, 283)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(496, 95)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Cliente"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(352, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Mac"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(122, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Data"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Numero"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(28, 169)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(321, 32)
        Me.Button4.TabIndex = 10
        Me.Button4.Text = "Verificar Licença"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'TxtUnidade
        '
        Me.TxtUnidade.Location = New System.Drawing.Point(499, 111)
        Me.TxtUnidade.Multiline = True
        Me.TxtUnidade.Name = "TxtUnidade"
        Me.TxtUnidade.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtUnidade.Size = New System.Drawing.Size(182, 41)
        Me.TxtUnidade.TabIndex = 9
        '
        'TxtMac
        '
        Me.TxtMac.Location = New System.Drawing.Point(355, 111)
        Me.TxtMac.Multiline = True
        Me.TxtMac.Name = "TxtMac"
        Me.TxtMac.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtMac.Size = New System.Drawing.Size(138, 41)
        Me.TxtMac.TabIndex = 8
        '
        'DtLic
        '
        Me.DtLic.Location = New System.Drawing.Point(125, 111)
        Me.DtLic.Name = "DtLic"
        Me.DtLic.Size = New System.Drawing.Size(224, 20)
        Me.DtLic.TabIndex = 7
        '
        'NumLic
        '
        Me.NumLic.Location = New System.Drawing.Point(29, 111)
        Me.NumLic.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.NumLic.Name = "NumLic"
        Me.NumLic.Size = New System.Drawing.Size(90, 20)
        Me.NumLic.TabIndex = 6
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(355, 169)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(326, 32)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "Criar licença"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(66, 63)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(65, 32)
        Me.Button5.TabIndex = 6
        Me.Button5.Text = "Sair"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'FrmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(251, 107)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumLic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BTLic As System.Windows.Forms.Button
    Friend WithEvents TxtPercorso As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtUnidade As System.Windows.Forms.TextBox
    Friend WithEvents TxtMac As System.Windows.Forms.TextBox
    Friend WithEvents DtLic As System.Windows.Forms.DateTimePicker
    Friend WithEvents NumLic As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
