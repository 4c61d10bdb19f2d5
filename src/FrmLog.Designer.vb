<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLog))
        Me.C1F3 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.DtAlR = New System.Windows.Forms.DateTimePicker()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.DtDalR = New System.Windows.Forms.DateTimePicker()
        Me.TxtDesc = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.C1F3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1F3
        '
        Me.C1F3.AllowEditing = False
        Me.C1F3.AllowFiltering = True
        Me.C1F3.ColumnInfo = resources.GetString("C1F3.ColumnInfo")
        Me.C1F3.Font = New System.Drawing.Font("Arial", 11.25!)
        Me.C1F3.Location = New System.Drawing.Point(12, 114)
        Me.C1F3.Name = "C1F3"
        Me.C1F3.Rows.Count = 1
        Me.C1F3.Rows.DefaultSize = 24
        Me.C1F3.Size = New System.Drawing.Size(981, 395)
        Me.C1F3.StyleInfo = resources.GetString("C1F3.StyleInfo")
        Me.C1F3.TabIndex = 129
        Me.C1F3.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.Location = New System.Drawing.Point(610, 70)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(115, 38)
        Me.Button15.TabIndex = 134
        Me.Button15.Text = "Atualizar"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(7, 52)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(102, 22)
        Me.Label50.TabIndex = 133
        Me.Label50.Text = "Data Final"
        '
        'DtAlR
        '
        Me.DtAlR.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtAlR.Location = New System.Drawing.Point(125, 47)
        Me.DtAlR.MinDate = New Date(2015, 7, 10, 0, 0, 0, 0)
        Me.DtAlR.Name = "DtAlR"
        Me.DtAlR.Size = New System.Drawing.Size(479, 29)
        Me.DtAlR.TabIndex = 132
        Me.DtAlR.Value = New Date(2015, 7, 15, 0, 0, 0, 0)
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(7, 17)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(111, 22)
        Me.Label51.TabIndex = 131
        Me.Label51.Text = "Data Inicial"
        '
        'DtDalR
        '
        Me.DtDalR.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtDalR.Location = New System.Drawing.Point(125, 12)
        Me.DtDalR.MinDate = New Date(2015, 7, 10, 0, 0, 0, 0)
        Me.DtDalR.Name = "DtDalR"
        Me.DtDalR.Size = New System.Drawing.Size(479, 29)
        Me.DtDalR.TabIndex = 130
        Me.DtDalR.Value = New Date(2015, 7, 15, 0, 0, 0, 0)
        '
        'TxtDesc
        '
        Me.TxtDesc.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDesc.Location = New System.Drawing.Point(125, 82)
        Me.TxtDesc.Name = "TxtDesc"
        Me.TxtDesc.Size = New System.Drawing.Size(479, 26)
        Me.TxtDesc.TabIndex = 135
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 22)
        Me.Label1.TabIndex = 136
        Me.Label1.Text = "Descrição"
        '
        'FrmLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(1018, 521)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtDesc)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.DtAlR)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.DtDalR)
        Me.Controls.Add(Me.C1F3)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmLog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Log"
        CType(Me.C1F3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents C1F3 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents DtAlR As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents DtDalR As System.Windows.Forms.DateTimePicker
    Friend WithEvents TxtDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
