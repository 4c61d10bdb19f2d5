<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmClientes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmClientes))
        Me.C1F1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CbCategoria = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtDescriz = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.CkClientes = New System.Windows.Forms.CheckBox()
        Me.CkFornecedores = New System.Windows.Forms.CheckBox()
        Me.CkTransportadores = New System.Windows.Forms.CheckBox()
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1F1
        '
        Me.C1F1.AllowEditing = False
        Me.C1F1.ColumnInfo = resources.GetString("C1F1.ColumnInfo")
        Me.C1F1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1F1.Location = New System.Drawing.Point(18, 112)
        Me.C1F1.Name = "C1F1"
        Me.C1F1.Rows.Count = 1
        Me.C1F1.Rows.DefaultSize = 23
        Me.C1F1.Size = New System.Drawing.Size(721, 329)
        Me.C1F1.StyleInfo = resources.GetString("C1F1.StyleInfo")
        Me.C1F1.TabIndex = 2
        Me.C1F1.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button1.Location = New System.Drawing.Point(617, 447)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(122, 30)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Concluir"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'CbCategoria
        '
        Me.CbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbCategoria.FormattingEnabled = True
        Me.CbCategoria.Location = New System.Drawing.Point(18, 25)
        Me.CbCategoria.Name = "CbCategoria"
        Me.CbCategoria.Size = New System.Drawing.Size(279, 21)
        Me.CbCategoria.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Categoria"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(275, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Razão Social / CNPJ /Nome Fantasia / email / Telefone"
        '
        'TxtDescriz
        '
        Me.TxtDescriz.Location = New System.Drawing.Point(18, 69)
        Me.TxtDescriz.MaxLength = 50
        Me.TxtDescriz.Name = "TxtDescriz"
        Me.TxtDescriz.Size = New System.Drawing.Size(652, 20)
        Me.TxtDescriz.TabIndex = 0
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button2.Location = New System.Drawing.Point(676, 63)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(63, 30)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Concluir"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button3.Location = New System.Drawing.Point(18, 447)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(122, 30)
        Me.Button3.TabIndex = 26
        Me.Button3.Text = "Cancelar"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'CkClientes
        '
        Me.CkClientes.AutoSize = True
        Me.CkClientes.Location = New System.Drawing.Point(314, 27)
        Me.CkClientes.Name = "CkClientes"
        Me.CkClientes.Size = New System.Drawing.Size(63, 17)
        Me.CkClientes.TabIndex = 27
        Me.CkClientes.Text = "Clientes"
        Me.CkClientes.UseVisualStyleBackColor = True
        '
        'CkFornecedores
        '
        Me.CkFornecedores.AutoSize = True
        Me.CkFornecedores.Location = New System.Drawing.Point(402, 27)
        Me.CkFornecedores.Name = "CkFornecedores"
        Me.CkFornecedores.Size = New System.Drawing.Size(91, 17)
        Me.CkFornecedores.TabIndex = 28
        Me.CkFornecedores.Text = "Fornecedores"
        Me.CkFornecedores.UseVisualStyleBackColor = True
        '
        'CkTransportadores
        '
        Me.CkTransportadores.AutoSize = True
        Me.CkTransportadores.Location = New System.Drawing.Point(510, 27)
        Me.CkTransportadores.Name = "CkTransportadores"
        Me.CkTransportadores.Size = New System.Drawing.Size(103, 17)
        Me.CkTransportadores.TabIndex = 29
        Me.CkTransportadores.Text = "Transportadoras"
        Me.CkTransportadores.UseVisualStyleBackColor = True
        '
        'FrmClientes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(747, 484)
        Me.ControlBox = False
        Me.Controls.Add(Me.CkTransportadores)
        Me.Controls.Add(Me.CkFornecedores)
        Me.Controls.Add(Me.CkClientes)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtDescriz)
        Me.Controls.Add(Me.CbCategoria)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.C1F1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FrmClientes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents C1F1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtDescriz As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents CkClientes As System.Windows.Forms.CheckBox
    Friend WithEvents CkFornecedores As System.Windows.Forms.CheckBox
    Friend WithEvents CkTransportadores As System.Windows.Forms.CheckBox
End Class
