<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLoginN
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtUsuario = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtSenha = New System.Windows.Forms.TextBox()
        Me.LblMensagem = New System.Windows.Forms.Label()
        Me.BtEntrar = New System.Windows.Forms.Button()
        Me.BtSair = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Usuário"
        '
        'TxtUsuario
        '
        Me.TxtUsuario.Location = New System.Drawing.Point(80, 12)
        Me.TxtUsuario.Name = "TxtUsuario"
        Me.TxtUsuario.Size = New System.Drawing.Size(180, 20)
        Me.TxtUsuario.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Senha"
        '
        'TxtSenha
        '
        Me.TxtSenha.Location = New System.Drawing.Point(80, 42)
        Me.TxtSenha.Name = "TxtSenha"
        Me.TxtSenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtSenha.Size = New System.Drawing.Size(180, 20)
        Me.TxtSenha.TabIndex = 1
        '
        'LblMensagem
        '
        Me.LblMensagem.ForeColor = System.Drawing.Color.Red
        Me.LblMensagem.Location = New System.Drawing.Point(12, 70)
        Me.LblMensagem.Name = "LblMensagem"
        Me.LblMensagem.Size = New System.Drawing.Size(248, 18)
        '
        'BtEntrar
        '
        Me.BtEntrar.Location = New System.Drawing.Point(169, 95)
        Me.BtEntrar.Name = "BtEntrar"
        Me.BtEntrar.Size = New System.Drawing.Size(91, 35)
        Me.BtEntrar.TabIndex = 2
        Me.BtEntrar.Text = "Entrar"
        '
        'BtSair
        '
        Me.BtSair.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtSair.Location = New System.Drawing.Point(12, 95)
        Me.BtSair.Name = "BtSair"
        Me.BtSair.Size = New System.Drawing.Size(91, 35)
        Me.BtSair.TabIndex = 3
        Me.BtSair.Text = "Sair"
        '
        'FrmLoginN
        '
        Me.AcceptButton = Me.BtEntrar
        Me.CancelButton = Me.BtSair
        Me.ClientSize = New System.Drawing.Size(274, 142)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtUsuario)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtSenha)
        Me.Controls.Add(Me.LblMensagem)
        Me.Controls.Add(Me.BtEntrar)
        Me.Controls.Add(Me.BtSair)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmLoginN"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtSenha As System.Windows.Forms.TextBox
    Friend WithEvents LblMensagem As System.Windows.Forms.Label
    Friend WithEvents BtEntrar As System.Windows.Forms.Button
    Friend WithEvents BtSair As System.Windows.Forms.Button
End Class
