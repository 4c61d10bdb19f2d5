<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInventario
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmInventario))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.P1 = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CbProduto = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TxtRgPallet = New System.Windows.Forms.TextBox()
        Me.TxtRGProduto = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LblQT = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtSair = New System.Windows.Forms.Button()
        Me.BtIniciar = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.C1F1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CbLocale = New System.Windows.Forms.ComboBox()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.CbLocale)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.P1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.CbProduto)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1008, 116)
        Me.Panel1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button1.Location = New System.Drawing.Point(658, 37)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(133, 35)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Concluir"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'P1
        '
        Me.P1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.P1.Location = New System.Drawing.Point(0, 93)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(1008, 23)
        Me.P1.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Produto"
        '
        'CbProduto
        '
        Me.CbProduto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbProduto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbProduto.FormattingEnabled = True
        Me.CbProduto.Location = New System.Drawing.Point(12, 21)
        Me.CbProduto.Name = "CbProduto"
        Me.CbProduto.Size = New System.Drawing.Size(614, 24)
        Me.CbProduto.TabIndex = 5
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TxtRgPallet)
        Me.Panel2.Controls.Add(Me.TxtRGProduto)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.LblQT)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.BtSair)
        Me.Panel2.Controls.Add(Me.BtIniciar)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 411)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1008, 99)
        Me.Panel2.TabIndex = 1
        '
        'TxtRgPallet
        '
        Me.TxtRgPallet.Location = New System.Drawing.Point(209, 6)
        Me.TxtRgPallet.Name = "TxtRgPallet"
        Me.TxtRgPallet.Size = New System.Drawing.Size(193, 20)
        Me.TxtRgPallet.TabIndex = 7
        '
        'TxtRGProduto
        '
        Me.TxtRGProduto.Location = New System.Drawing.Point(32, 6)
        Me.TxtRGProduto.Name = "TxtRGProduto"
        Me.TxtRGProduto.Size = New System.Drawing.Size(174, 20)
        Me.TxtRGProduto.TabIndex = 6
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button3.Location = New System.Drawing.Point(519, 52)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(133, 35)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "Excluir inventario"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button2.Location = New System.Drawing.Point(380, 52)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(133, 35)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Retorno ao Estoque"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'LblQT
        '
        Me.LblQT.AutoSize = True
        Me.LblQT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblQT.Location = New System.Drawing.Point(48, 60)
        Me.LblQT.Name = "LblQT"
        Me.LblQT.Size = New System.Drawing.Size(34, 13)
        Me.LblQT.TabIndex = 3
        Me.LblQT.Text = "Qtde"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Qtde"
        '
        'BtSair
        '
        Me.BtSair.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtSair.Location = New System.Drawing.Point(907, 60)
        Me.BtSair.Name = "BtSair"
        Me.BtSair.Size = New System.Drawing.Size(89, 35)
        Me.BtSair.TabIndex = 1
        Me.BtSair.Text = "Sair"
        Me.BtSair.UseVisualStyleBackColor = False
        '
        'BtIniciar
        '
        Me.BtIniciar.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtIniciar.Location = New System.Drawing.Point(241, 52)
        Me.BtIniciar.Name = "BtIniciar"
        Me.BtIniciar.Size = New System.Drawing.Size(133, 35)
        Me.BtIniciar.TabIndex = 0
        Me.BtIniciar.Text = "Iniciar procedimento inventario"
        Me.BtIniciar.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.C1F1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 116)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1008, 295)
        Me.Panel3.TabIndex = 2
        '
        'C1F1
        '
        Me.C1F1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.C1F1.AllowEditing = False
        Me.C1F1.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.C1F1.ColumnInfo = resources.GetString("C1F1.ColumnInfo")
        Me.C1F1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1F1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1F1.Location = New System.Drawing.Point(0, 0)
        Me.C1F1.Name = "C1F1"
        Me.C1F1.Rows.Count = 1
        Me.C1F1.Rows.DefaultSize = 23
        Me.C1F1.Rows.MinSize = 35
        Me.C1F1.Size = New System.Drawing.Size(1008, 295)
        Me.C1F1.StyleInfo = resources.GetString("C1F1.StyleInfo")
        Me.C1F1.TabIndex = 3
        Me.C1F1.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Local de Armazenamento"
        '
        'CbLocale
        '
        Me.CbLocale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbLocale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbLocale.FormattingEnabled = True
        Me.CbLocale.Location = New System.Drawing.Point(12, 63)
        Me.CbLocale.Name = "CbLocale"
        Me.CbLocale.Size = New System.Drawing.Size(614, 24)
        Me.CbLocale.TabIndex = 9
        '
        'FrmInventario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(1008, 510)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmInventario"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Inventario"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents BtIniciar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CbProduto As System.Windows.Forms.ComboBox
    Friend WithEvents C1F1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents BtSair As System.Windows.Forms.Button
    Friend WithEvents P1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LblQT As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TxtRgPallet As System.Windows.Forms.TextBox
    Friend WithEvents TxtRGProduto As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CbLocale As System.Windows.Forms.ComboBox
End Class
