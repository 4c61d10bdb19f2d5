<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOrdensProd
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOrdensProd))
        Me.C1F1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CbProduto = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CbLinhaProd = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtDescriz = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.DtDal = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtAl = New System.Windows.Forms.DateTimePicker()
        Me.CbStatus = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtRG = New System.Windows.Forms.TextBox()
        Me.LblImg = New System.Windows.Forms.Label()
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1F1
        '
        Me.C1F1.ColumnInfo = resources.GetString("C1F1.ColumnInfo")
        Me.C1F1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1F1.Location = New System.Drawing.Point(18, 174)
        Me.C1F1.Name = "C1F1"
        Me.C1F1.Rows.Count = 1
        Me.C1F1.Rows.DefaultSize = 23
        Me.C1F1.Size = New System.Drawing.Size(755, 267)
        Me.C1F1.StyleInfo = resources.GetString("C1F1.StyleInfo")
        Me.C1F1.TabIndex = 8
        Me.C1F1.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button1.Location = New System.Drawing.Point(684, 447)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(89, 30)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Concluir"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'CbProduto
        '
        Me.CbProduto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbProduto.FormattingEnabled = True
        Me.CbProduto.Location = New System.Drawing.Point(19, 94)
        Me.CbProduto.Name = "CbProduto"
        Me.CbProduto.Size = New System.Drawing.Size(266, 21)
        Me.CbProduto.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Produto"
        '
        'CbLinhaProd
        '
        Me.CbLinhaProd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbLinhaProd.FormattingEnabled = True
        Me.CbLinhaProd.Location = New System.Drawing.Point(289, 94)
        Me.CbLinhaProd.Name = "CbLinhaProd"
        Me.CbLinhaProd.Size = New System.Drawing.Size(186, 21)
        Me.CbLinhaProd.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(286, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Linha de Produção"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 122)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Descrição"
        '
        'TxtDescriz
        '
        Me.TxtDescriz.Location = New System.Drawing.Point(19, 138)
        Me.TxtDescriz.MaxLength = 50
        Me.TxtDescriz.Name = "TxtDescriz"
        Me.TxtDescriz.Size = New System.Drawing.Size(266, 20)
        Me.TxtDescriz.TabIndex = 6
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button2.Location = New System.Drawing.Point(674, 132)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(63, 30)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Concluir"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'DtDal
        '
        Me.DtDal.Location = New System.Drawing.Point(19, 36)
        Me.DtDal.Name = "DtDal"
        Me.DtDal.Size = New System.Drawing.Size(253, 20)
        Me.DtDal.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Período"
        '
        'DtAl
        '
        Me.DtAl.Location = New System.Drawing.Point(278, 36)
        Me.DtAl.Name = "DtAl"
        Me.DtAl.Size = New System.Drawing.Size(253, 20)
        Me.DtAl.TabIndex = 2
        '
        'CbStatus
        '
        Me.CbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbStatus.FormattingEnabled = True
        Me.CbStatus.Location = New System.Drawing.Point(481, 94)
        Me.CbStatus.Name = "CbStatus"
        Me.CbStatus.Size = New System.Drawing.Size(186, 21)
        Me.CbStatus.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(478, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Status"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button3.Location = New System.Drawing.Point(19, 447)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(81, 30)
        Me.Button3.TabIndex = 10
        Me.Button3.Text = "Sair"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(286, 122)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(130, 13)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "RG do produto (QR Code)"
        '
        'TxtRG
        '
        Me.TxtRG.Location = New System.Drawing.Point(289, 138)
        Me.TxtRG.MaxLength = 50
        Me.TxtRG.Name = "TxtRG"
        Me.TxtRG.Size = New System.Drawing.Size(378, 20)
        Me.TxtRG.TabIndex = 0
        '
        'LblImg
        '
        Me.LblImg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblImg.Image = Global.NorviNo.My.Resources.Resources.hourglass
        Me.LblImg.Location = New System.Drawing.Point(591, 24)
        Me.LblImg.Name = "LblImg"
        Me.LblImg.Size = New System.Drawing.Size(32, 32)
        Me.LblImg.TabIndex = 34
        Me.LblImg.Visible = False
        '
        'FrmOrdensProd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(784, 484)
        Me.ControlBox = False
        Me.Controls.Add(Me.LblImg)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtRG)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.CbStatus)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DtAl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DtDal)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtDescriz)
        Me.Controls.Add(Me.CbLinhaProd)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CbProduto)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.C1F1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FrmOrdensProd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ordem de Produção"
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents C1F1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Button1 As Button
    Friend WithEvents CbProduto As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents CbLinhaProd As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtDescriz As TextBox
    Friend WithEvents Button2 As Button
    Friend WithEvents DtDal As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents DtAl As DateTimePicker
    Friend WithEvents CbStatus As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtRG As TextBox
    Friend WithEvents LblImg As Label
End Class
