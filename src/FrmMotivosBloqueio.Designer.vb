<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMotivosBloqueio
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMotivosBloqueio))
        Me.C1F4 = New C1.Win.C1FlexGrid.C1FlexGrid
        CType(Me.C1F4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1F4
        '
        Me.C1F4.AllowEditing = False
        Me.C1F4.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.C1F4.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1F4.ColumnInfo = resources.GetString("C1F4.ColumnInfo")
        Me.C1F4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1F4.ExtendLastCol = True
        Me.C1F4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.C1F4.Location = New System.Drawing.Point(0, 0)
        Me.C1F4.Name = "C1F4"
        Me.C1F4.Rows.Count = 1
        Me.C1F4.Rows.DefaultSize = 19
        Me.C1F4.Size = New System.Drawing.Size(537, 343)
        Me.C1F4.StyleInfo = resources.GetString("C1F4.StyleInfo")
        Me.C1F4.TabIndex = 8
        Me.C1F4.TabStop = False
        Me.C1F4.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'FrmMotivosBloqueio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(537, 343)
        Me.Controls.Add(Me.C1F4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMotivosBloqueio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Motivos Bloqueio"
        CType(Me.C1F4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1F4 As C1.Win.C1FlexGrid.C1FlexGrid
End Class
