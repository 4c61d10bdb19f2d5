<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAddSoftDesigner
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
        Me.BtConcluir = New System.Windows.Forms.Button
        Me.TxtNomeSoft = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtExecutavel = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtArquivoPrinter = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtLabelPadrao = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button22 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'BtConcluir
        '
        Me.BtConcluir.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtConcluir.Location = New System.Drawing.Point(454, 168)
        Me.BtConcluir.Name = "BtConcluir"
        Me.BtConcluir.Size = New System.Drawing.Size(79, 35)
        Me.BtConcluir.TabIndex = 0
        Me.BtConcluir.Text = "Concluir"
        Me.BtConcluir.UseVisualStyleBackColor = False
        '
        'TxtNomeSoft
        '
        Me.TxtNomeSoft.Location = New System.Drawing.Point(15, 25)
        Me.TxtNomeSoft.MaxLength = 50
        Me.TxtNomeSoft.Name = "TxtNomeSoft"
        Me.TxtNomeSoft.Size = New System.Drawing.Size(239, 20)
        Me.TxtNomeSoft.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Nome Software"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Executavel do software"
        '
        'TxtExecutavel
        '
        Me.TxtExecutavel.Location = New System.Drawing.Point(15, 69)
        Me.TxtExecutavel.MaxLength = 255
        Me.TxtExecutavel.Name = "TxtExecutavel"
        Me.TxtExecutavel.Size = New System.Drawing.Size(518, 20)
        Me.TxtExecutavel.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(179, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Nome Arquivo Impressora (Cod ZPL)"
        '
        'TxtArquivoPrinter
        '
        Me.TxtArquivoPrinter.Location = New System.Drawing.Point(15, 115)
        Me.TxtArquivoPrinter.MaxLength = 20
        Me.TxtArquivoPrinter.Name = "TxtArquivoPrinter"
        Me.TxtArquivoPrinter.Size = New System.Drawing.Size(239, 20)
        Me.TxtArquivoPrinter.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(257, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Nome Etiqueta Padrao"
        '
        'TxtLabelPadrao
        '
        Me.TxtLabelPadrao.Location = New System.Drawing.Point(260, 115)
        Me.TxtLabelPadrao.MaxLength = 20
        Me.TxtLabelPadrao.Name = "TxtLabelPadrao"
        Me.TxtLabelPadrao.Size = New System.Drawing.Size(273, 20)
        Me.TxtLabelPadrao.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button1.Location = New System.Drawing.Point(15, 168)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(79, 35)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Sair"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.Transparent
        Me.Button22.FlatAppearance.BorderSize = 0
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button22.Image = My.Resources.Resources.view
        Me.Button22.Location = New System.Drawing.Point(539, 61)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(26, 35)
        Me.Button22.TabIndex = 135
        Me.Button22.UseVisualStyleBackColor = False
        '
        'FrmAddSoftDesigner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(566, 215)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtLabelPadrao)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtArquivoPrinter)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtExecutavel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtNomeSoft)
        Me.Controls.Add(Me.BtConcluir)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FrmAddSoftDesigner"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Software Designer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtConcluir As System.Windows.Forms.Button
    Friend WithEvents TxtNomeSoft As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtExecutavel As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtArquivoPrinter As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtLabelPadrao As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
End Class
