<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmChangeBloqueio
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
        Me.RbAlterar = New System.Windows.Forms.RadioButton
        Me.RbExcluir = New System.Windows.Forms.RadioButton
        Me.RbDesbloquear = New System.Windows.Forms.RadioButton
        Me.BtOk = New System.Windows.Forms.Button
        Me.BtSair = New System.Windows.Forms.Button
        Me.RbVisualiza = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'RbAlterar
        '
        Me.RbAlterar.AutoSize = True
        Me.RbAlterar.Checked = True
        Me.RbAlterar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbAlterar.Location = New System.Drawing.Point(95, 11)
        Me.RbAlterar.Name = "RbAlterar"
        Me.RbAlterar.Size = New System.Drawing.Size(134, 29)
        Me.RbAlterar.TabIndex = 0
        Me.RbAlterar.TabStop = True
        Me.RbAlterar.Text = "ALTERAR"
        Me.RbAlterar.UseVisualStyleBackColor = True
        '
        'RbExcluir
        '
        Me.RbExcluir.AutoSize = True
        Me.RbExcluir.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbExcluir.Location = New System.Drawing.Point(95, 46)
        Me.RbExcluir.Name = "RbExcluir"
        Me.RbExcluir.Size = New System.Drawing.Size(127, 29)
        Me.RbExcluir.TabIndex = 1
        Me.RbExcluir.Text = "EXCLUIR"
        Me.RbExcluir.UseVisualStyleBackColor = True
        '
        'RbDesbloquear
        '
        Me.RbDesbloquear.AutoSize = True
        Me.RbDesbloquear.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbDesbloquear.Location = New System.Drawing.Point(95, 81)
        Me.RbDesbloquear.Name = "RbDesbloquear"
        Me.RbDesbloquear.Size = New System.Drawing.Size(200, 29)
        Me.RbDesbloquear.TabIndex = 2
        Me.RbDesbloquear.Text = "DESBLOQUEAR"
        Me.RbDesbloquear.UseVisualStyleBackColor = True
        '
        'BtOk
        '
        Me.BtOk.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtOk.Location = New System.Drawing.Point(349, 172)
        Me.BtOk.Name = "BtOk"
        Me.BtOk.Size = New System.Drawing.Size(96, 46)
        Me.BtOk.TabIndex = 3
        Me.BtOk.Text = "Ok"
        Me.BtOk.UseVisualStyleBackColor = False
        '
        'BtSair
        '
        Me.BtSair.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtSair.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtSair.Location = New System.Drawing.Point(12, 172)
        Me.BtSair.Name = "BtSair"
        Me.BtSair.Size = New System.Drawing.Size(96, 46)
        Me.BtSair.TabIndex = 4
        Me.BtSair.Text = "Sair"
        Me.BtSair.UseVisualStyleBackColor = False
        '
        'RbVisualiza
        '
        Me.RbVisualiza.AutoSize = True
        Me.RbVisualiza.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbVisualiza.Location = New System.Drawing.Point(95, 116)
        Me.RbVisualiza.Name = "RbVisualiza"
        Me.RbVisualiza.Size = New System.Drawing.Size(314, 29)
        Me.RbVisualiza.TabIndex = 5
        Me.RbVisualiza.Text = "VISUALIZA DESBLOQUEIO"
        Me.RbVisualiza.UseVisualStyleBackColor = True
        '
        'FrmChangeBloqueio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(457, 230)
        Me.ControlBox = False
        Me.Controls.Add(Me.RbVisualiza)
        Me.Controls.Add(Me.BtSair)
        Me.Controls.Add(Me.BtOk)
        Me.Controls.Add(Me.RbDesbloquear)
        Me.Controls.Add(Me.RbExcluir)
        Me.Controls.Add(Me.RbAlterar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmChangeBloqueio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BLOQUEIOS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RbAlterar As System.Windows.Forms.RadioButton
    Friend WithEvents RbExcluir As System.Windows.Forms.RadioButton
    Friend WithEvents RbDesbloquear As System.Windows.Forms.RadioButton
    Friend WithEvents BtOk As System.Windows.Forms.Button
    Friend WithEvents BtSair As System.Windows.Forms.Button
    Friend WithEvents RbVisualiza As System.Windows.Forms.RadioButton
End Class
