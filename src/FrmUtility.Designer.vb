<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUtility
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.P1 = New System.Windows.Forms.ProgressBar()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TxtSenha = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TxtTabella = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtFields = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'P1
        '
        Me.P1.Location = New System.Drawing.Point(3, 260)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(520, 26)
        Me.P1.Step = 1
        Me.P1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(3, 226)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(174, 28)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Atualizar Banco de dados"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TxtSenha
        '
        Me.TxtSenha.Location = New System.Drawing.Point(3, 200)
        Me.TxtSenha.Name = "TxtSenha"
        Me.TxtSenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtSenha.Size = New System.Drawing.Size(174, 20)
        Me.TxtSenha.TabIndex = 2
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(423, 200)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(85, 44)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Show Fields"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TxtTabella
        '
        Me.TxtTabella.Location = New System.Drawing.Point(291, 174)
        Me.TxtTabella.Name = "TxtTabella"
        Me.TxtTabella.Size = New System.Drawing.Size(217, 20)
        Me.TxtTabella.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(288, 158)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Tabella"
        '
        'TxtFields
        '
        Me.TxtFields.Location = New System.Drawing.Point(3, 12)
        Me.TxtFields.Multiline = True
        Me.TxtFields.Name = "TxtFields"
        Me.TxtFields.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtFields.Size = New System.Drawing.Size(505, 124)
        Me.TxtFields.TabIndex = 6
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(302, 405)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(174, 28)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "Criar dados"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(349, 289)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(174, 28)
        Me.Button4.TabIndex = 8
        Me.Button4.Text = "Alterar tabella estoque vendido"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(0, 289)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Label2"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(12, 405)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(147, 28)
        Me.Button5.TabIndex = 10
        Me.Button5.Text = "Create Report"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(165, 405)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(131, 28)
        Me.Button6.TabIndex = 11
        Me.Button6.Text = "Duplicados"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(12, 358)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(174, 28)
        Me.Button7.TabIndex = 12
        Me.Button7.Text = "Exporta dados add"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(561, 242)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(302, 44)
        Me.Button8.TabIndex = 14
        Me.Button8.Text = "Ajusta ProducaoZPL"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(561, 292)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(302, 44)
        Me.Button9.TabIndex = 15
        Me.Button9.Text = "Ajusta ProducaoArc"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(622, 161)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(85, 44)
        Me.Button10.TabIndex = 16
        Me.Button10.Text = "convert zpl"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(514, 12)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(505, 124)
        Me.TextBox1.TabIndex = 17
        '
        'FrmUtility
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(1038, 445)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.TxtFields)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtTabella)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TxtSenha)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.P1)
        Me.Name = "FrmUtility"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Utility"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents P1 As System.Windows.Forms.ProgressBar
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents TxtSenha As System.Windows.Forms.TextBox
	Friend WithEvents Button2 As System.Windows.Forms.Button
	Friend WithEvents TxtTabella As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents TxtFields As System.Windows.Forms.TextBox
	Friend WithEvents Button3 As System.Windows.Forms.Button
	Friend WithEvents Button4 As System.Windows.Forms.Button
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Button5 As System.Windows.Forms.Button
	Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
