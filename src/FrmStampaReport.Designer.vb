<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmStampaReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmStampaReport))
        Me.C1r = New C1.C1Report.C1Report
        Me.ppv = New C1.Win.C1Preview.C1PrintPreviewControl
        Me.C1rSimples = New C1.C1Report.C1Report
        Me.C1rVendas = New C1.C1Report.C1Report
        Me.C1rVendasS = New C1.C1Report.C1Report
        Me.C1rEstoque = New C1.C1Report.C1Report
        Me.C1rEstoqueS = New C1.C1Report.C1Report
        CType(Me.C1r, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ppv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ppv.PreviewPane, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ppv.SuspendLayout()
        CType(Me.C1rSimples, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1rVendas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1rVendasS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1rEstoque, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1rEstoqueS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1r
        '
        Me.C1r.ReportDefinition = resources.GetString("C1r.ReportDefinition")
        Me.C1r.ReportName = "New Report"
        '
        'ppv
        '
        Me.ppv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ppv.Location = New System.Drawing.Point(0, 0)
        Me.ppv.Name = "ppv"
        Me.ppv.PreviewPane.Document = Me.C1r
        Me.ppv.PreviewPane.IntegrateExternalTools = True
        Me.ppv.PreviewPane.TabIndex = 0
        Me.ppv.Size = New System.Drawing.Size(846, 584)
        Me.ppv.TabIndex = 0
        Me.ppv.Text = "C1PrintPreviewControl1"
        '
        'C1rSimples
        '
        Me.C1rSimples.ReportDefinition = resources.GetString("C1rSimples.ReportDefinition")
        Me.C1rSimples.ReportName = "New Report"
        '
        'C1rVendas
        '
        Me.C1rVendas.ReportDefinition = resources.GetString("C1rVendas.ReportDefinition")
        Me.C1rVendas.ReportName = "New Report"
        '
        'C1rVendasS
        '
        Me.C1rVendasS.ReportDefinition = resources.GetString("C1rVendasS.ReportDefinition")
        Me.C1rVendasS.ReportName = "New Report"
        '
        'C1rEstoque
        '
        Me.C1rEstoque.ReportDefinition = resources.GetString("C1rEstoque.ReportDefinition")
        Me.C1rEstoque.ReportName = "New Report"
        '
        'C1rEstoqueS
        '
        Me.C1rEstoqueS.ReportDefinition = resources.GetString("C1rEstoqueS.ReportDefinition")
        Me.C1rEstoqueS.ReportName = "New Report"
        '
        'FrmStampaReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(846, 584)
        Me.Controls.Add(Me.ppv)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmStampaReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.C1r, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ppv.PreviewPane, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ppv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ppv.ResumeLayout(False)
        Me.ppv.PerformLayout()
        CType(Me.C1rSimples, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1rVendas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1rVendasS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1rEstoque, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1rEstoqueS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1r As C1.C1Report.C1Report
    Friend WithEvents ppv As C1.Win.C1Preview.C1PrintPreviewControl
    Friend WithEvents C1rSimples As C1.C1Report.C1Report
    Friend WithEvents C1rVendas As C1.C1Report.C1Report
    Friend WithEvents C1rVendasS As C1.C1Report.C1Report
    Friend WithEvents C1rEstoque As C1.C1Report.C1Report
    Friend WithEvents C1rEstoqueS As C1.C1Report.C1Report
End Class
