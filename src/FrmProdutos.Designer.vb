<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProdutos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmProdutos))
        Me.C1F1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Button1 = New System.Windows.Forms.Button
        Me.CbCategoria = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.CbEmbalagem = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtDescriz = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.C1Sizer1 = New C1.Win.C1Sizer.C1Sizer
        Me.CbCodigoCaixa = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Sizer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'C1F1
        '
        Me.C1F1.AllowEditing = False
        Me.C1F1.ColumnInfo = resources.GetString("C1F1.ColumnInfo")
        Me.C1F1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1F1.Location = New System.Drawing.Point(20, 116)
        Me.C1F1.Name = "C1F1"
        Me.C1F1.Rows.Count = 1
        Me.C1F1.Rows.DefaultSize = 23
        Me.C1F1.Rows.MinSize = 28
        Me.C1F1.Size = New System.Drawing.Size(779, 264)
        Me.C1F1.StyleInfo = resources.GetString("C1F1.StyleInfo")
        Me.C1F1.TabIndex = 2
        Me.C1F1.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button1.Location = New System.Drawing.Point(690, 384)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(109, 32)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Concluir"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'CbCategoria
        '
        Me.CbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbCategoria.FormattingEnabled = True
        Me.CbCategoria.Location = New System.Drawing.Point(20, 29)
        Me.CbCategoria.Name = "CbCategoria"
        Me.CbCategoria.Size = New System.Drawing.Size(362, 21)
        Me.CbCategoria.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Categoria"
        '
        'CbEmbalagem
        '
        Me.CbEmbalagem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbEmbalagem.FormattingEnabled = True
        Me.CbEmbalagem.Location = New System.Drawing.Point(388, 29)
        Me.CbEmbalagem.Name = "CbEmbalagem"
        Me.CbEmbalagem.Size = New System.Drawing.Size(160, 21)
        Me.CbEmbalagem.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(388, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Embalagem"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Descrição"
        '
        'TxtDescriz
        '
        Me.TxtDescriz.Location = New System.Drawing.Point(20, 67)
        Me.TxtDescriz.MaxLength = 50
        Me.TxtDescriz.Name = "TxtDescriz"
        Me.TxtDescriz.Size = New System.Drawing.Size(362, 20)
        Me.TxtDescriz.TabIndex = 0
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button2.Location = New System.Drawing.Point(391, 63)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(71, 26)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Concluir"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'C1Sizer1
        '
        Me.C1Sizer1.AutoSizeMode = C1.Win.C1Sizer.AutoSizeEnum.None
        Me.C1Sizer1.Controls.Add(Me.CbCodigoCaixa)
        Me.C1Sizer1.Controls.Add(Me.Label1)
        Me.C1Sizer1.Controls.Add(Me.Label4)
        Me.C1Sizer1.Controls.Add(Me.Button2)
        Me.C1Sizer1.Controls.Add(Me.C1F1)
        Me.C1Sizer1.Controls.Add(Me.Label3)
        Me.C1Sizer1.Controls.Add(Me.Button1)
        Me.C1Sizer1.Controls.Add(Me.TxtDescriz)
        Me.C1Sizer1.Controls.Add(Me.CbCategoria)
        Me.C1Sizer1.Controls.Add(Me.CbEmbalagem)
        Me.C1Sizer1.Controls.Add(Me.Label5)
        Me.C1Sizer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1Sizer1.GridDefinition = "98.1693363844394:False:False;" & Global.Microsoft.VisualBasic.ChrW(9) & "99.0338164251208:False:False;"
        Me.C1Sizer1.Location = New System.Drawing.Point(0, 0)
        Me.C1Sizer1.Name = "C1Sizer1"
        Me.C1Sizer1.Size = New System.Drawing.Size(828, 437)
        Me.C1Sizer1.TabIndex = 26
        Me.C1Sizer1.Text = "C1Sizer1"
        '
        'CbCodigoCaixa
        '
        Me.CbCodigoCaixa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbCodigoCaixa.FormattingEnabled = True
        Me.CbCodigoCaixa.Location = New System.Drawing.Point(554, 29)
        Me.CbCodigoCaixa.Name = "CbCodigoCaixa"
        Me.CbCodigoCaixa.Size = New System.Drawing.Size(160, 21)
        Me.CbCodigoCaixa.TabIndex = 26
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(554, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Codigo Caixa"
        '
        'FrmProdutos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(828, 437)
        Me.ControlBox = False
        Me.Controls.Add(Me.C1Sizer1)
        Me.Name = "FrmProdutos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Produtos"
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1Sizer1.ResumeLayout(False)
        Me.C1Sizer1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1F1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CbEmbalagem As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtDescriz As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents C1Sizer1 As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents CbCodigoCaixa As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
