<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCercaLote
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCercaLote))
        Me.C1F1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.TxtLote = New System.Windows.Forms.TextBox
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1F1
        '
        Me.C1F1.AllowEditing = False
        Me.C1F1.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.C1F1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1F1.ColumnInfo = "2,1,0,0,0,95,Columns:0{Width:26;AllowEditing:False;}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Width:196;Caption:""Lote"";Style:""DataType:System.String;Text" & _
            "Align:LeftCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.C1F1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.C1F1.Location = New System.Drawing.Point(8, 42)
        Me.C1F1.Name = "C1F1"
        Me.C1F1.Rows.Count = 1
        Me.C1F1.Rows.DefaultSize = 19
        Me.C1F1.Size = New System.Drawing.Size(271, 257)
        Me.C1F1.StyleInfo = resources.GetString("C1F1.StyleInfo")
        Me.C1F1.TabIndex = 1
        Me.C1F1.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(157, 305)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(122, 38)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Concluir"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(8, 305)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(122, 38)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Cancelar"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'TxtLote
        '
        Me.TxtLote.Location = New System.Drawing.Point(10, 13)
        Me.TxtLote.Name = "TxtLote"
        Me.TxtLote.Size = New System.Drawing.Size(268, 20)
        Me.TxtLote.TabIndex = 0
        '
        'FrmCercaLote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(287, 349)
        Me.ControlBox = False
        Me.Controls.Add(Me.TxtLote)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.C1F1)
        Me.Name = "FrmCercaLote"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lote"
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents C1F1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TxtLote As System.Windows.Forms.TextBox
End Class
