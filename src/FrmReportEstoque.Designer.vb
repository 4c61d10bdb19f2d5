<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReportEstoque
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReportEstoque))
        Me.P1 = New System.Windows.Forms.ProgressBar()
        Me.LblTotale = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TxLote = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.C1F1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.DsEstoque = New NorviNo.DataSetEstoque()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CbOrdemProd = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CbProduto = New System.Windows.Forms.ComboBox()
        Me.DtAl = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtDal = New System.Windows.Forms.DateTimePicker()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CbLocale = New System.Windows.Forms.ComboBox()
        Me.TxtRGPallet = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.C1F2 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.CkSimples = New System.Windows.Forms.CheckBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.RbConferido = New System.Windows.Forms.RadioButton()
        Me.RbNaoConferido = New System.Windows.Forms.RadioButton()
        Me.RbTodos = New System.Windows.Forms.RadioButton()
        Me.CbAgrupa = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblTimer = New System.Windows.Forms.Label()
        Me.DsEstoqueS = New NorviNo.DataSetEstoqueSimples()
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsEstoque, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1F2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsEstoqueS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'P1
        '
        Me.P1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.P1.Location = New System.Drawing.Point(0, 511)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(1008, 23)
        Me.P1.TabIndex = 245
        '
        'LblTotale
        '
        Me.LblTotale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblTotale.AutoSize = True
        Me.LblTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotale.Location = New System.Drawing.Point(382, 479)
        Me.LblTotale.Name = "LblTotale"
        Me.LblTotale.Size = New System.Drawing.Size(73, 29)
        Me.LblTotale.TabIndex = 242
        Me.LblTotale.Text = "Total"
        Me.LblTotale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(84, 478)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(97, 30)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "Export excel"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button3.Location = New System.Drawing.Point(2, 478)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(76, 30)
        Me.Button3.TabIndex = 0
        Me.Button3.Text = "Sair"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'TxLote
        '
        Me.TxLote.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxLote.Location = New System.Drawing.Point(537, 23)
        Me.TxLote.MaxLength = 20
        Me.TxLote.Name = "TxLote"
        Me.TxLote.Size = New System.Drawing.Size(187, 31)
        Me.TxLote.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(534, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 237
        Me.Label2.Text = "Lote"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(872, 120)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(122, 38)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "Concluir"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'C1F1
        '
        Me.C1F1.AllowEditing = False
        Me.C1F1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1F1.AutoGenerateColumns = False
        Me.C1F1.ColumnInfo = resources.GetString("C1F1.ColumnInfo")
        Me.C1F1.DataMember = "Estoque"
        Me.C1F1.DataSource = Me.DsEstoque
        Me.C1F1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.C1F1.Location = New System.Drawing.Point(0, 168)
        Me.C1F1.Name = "C1F1"
        Me.C1F1.Rows.Count = 1
        Me.C1F1.Rows.DefaultSize = 19
        Me.C1F1.Size = New System.Drawing.Size(1008, 301)
        Me.C1F1.StyleInfo = resources.GetString("C1F1.StyleInfo")
        Me.C1F1.TabIndex = 235
        Me.C1F1.TabStop = False
        Me.C1F1.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Black
        '
        'DsEstoque
        '
        Me.DsEstoque.DataSetName = "DataSetEstoque"
        Me.DsEstoque.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 13)
        Me.Label4.TabIndex = 234
        Me.Label4.Text = "Ordem de Produção"
        '
        'CbOrdemProd
        '
        Me.CbOrdemProd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbOrdemProd.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbOrdemProd.FormattingEnabled = True
        Me.CbOrdemProd.Location = New System.Drawing.Point(12, 81)
        Me.CbOrdemProd.Name = "CbOrdemProd"
        Me.CbOrdemProd.Size = New System.Drawing.Size(419, 28)
        Me.CbOrdemProd.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(434, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 232
        Me.Label8.Text = "Produto"
        '
        'CbProduto
        '
        Me.CbProduto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbProduto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbProduto.FormattingEnabled = True
        Me.CbProduto.Location = New System.Drawing.Point(437, 81)
        Me.CbProduto.Name = "CbProduto"
        Me.CbProduto.Size = New System.Drawing.Size(287, 28)
        Me.CbProduto.TabIndex = 5
        '
        'DtAl
        '
        Me.DtAl.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.DtAl.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtAl.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtAl.Location = New System.Drawing.Point(273, 23)
        Me.DtAl.Name = "DtAl"
        Me.DtAl.Size = New System.Drawing.Size(258, 31)
        Me.DtAl.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 228
        Me.Label1.Text = "Período"
        '
        'DtDal
        '
        Me.DtDal.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.DtDal.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtDal.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDal.Location = New System.Drawing.Point(12, 23)
        Me.DtDal.Name = "DtDal"
        Me.DtDal.Size = New System.Drawing.Size(255, 31)
        Me.DtDal.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Image = My.Resources.Resources.printer
        Me.Button1.Location = New System.Drawing.Point(297, 475)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(55, 36)
        Me.Button1.TabIndex = 241
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(730, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(103, 13)
        Me.Label17.TabIndex = 247
        Me.Label17.Text = "Local de estocagem"
        '
        'CbLocale
        '
        Me.CbLocale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbLocale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbLocale.FormattingEnabled = True
        Me.CbLocale.Location = New System.Drawing.Point(730, 23)
        Me.CbLocale.Name = "CbLocale"
        Me.CbLocale.Size = New System.Drawing.Size(264, 28)
        Me.CbLocale.TabIndex = 3
        '
        'TxtRGPallet
        '
        Me.TxtRGPallet.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRGPallet.Location = New System.Drawing.Point(12, 131)
        Me.TxtRGPallet.MaxLength = 20
        Me.TxtRGPallet.Name = "TxtRGPallet"
        Me.TxtRGPallet.Size = New System.Drawing.Size(340, 31)
        Me.TxtRGPallet.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 115)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 248
        Me.Label3.Text = "RG Pallet"
        '
        'C1F2
        '
        Me.C1F2.AllowEditing = False
        Me.C1F2.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.C1F2.ColumnInfo = resources.GetString("C1F2.ColumnInfo")
        Me.C1F2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.C1F2.Location = New System.Drawing.Point(2, 168)
        Me.C1F2.Name = "C1F2"
        Me.C1F2.Rows.Count = 1
        Me.C1F2.Rows.DefaultSize = 19
        Me.C1F2.Size = New System.Drawing.Size(1008, 301)
        Me.C1F2.StyleInfo = resources.GetString("C1F2.StyleInfo")
        Me.C1F2.TabIndex = 0
        Me.C1F2.TabStop = False
        Me.C1F2.Visible = False
        Me.C1F2.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Black
        '
        'CkSimples
        '
        Me.CkSimples.AutoSize = True
        Me.CkSimples.Location = New System.Drawing.Point(733, 92)
        Me.CkSimples.Name = "CkSimples"
        Me.CkSimples.Size = New System.Drawing.Size(97, 17)
        Me.CkSimples.TabIndex = 6
        Me.CkSimples.Text = "Report Simples"
        Me.CkSimples.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button5.Enabled = False
        Me.Button5.Location = New System.Drawing.Point(187, 478)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(97, 30)
        Me.Button5.TabIndex = 2
        Me.Button5.Text = "Imprimir"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'RbConferido
        '
        Me.RbConferido.AutoSize = True
        Me.RbConferido.Checked = True
        Me.RbConferido.Location = New System.Drawing.Point(365, 141)
        Me.RbConferido.Name = "RbConferido"
        Me.RbConferido.Size = New System.Drawing.Size(75, 17)
        Me.RbConferido.TabIndex = 9
        Me.RbConferido.TabStop = True
        Me.RbConferido.Text = "Conferidos"
        Me.RbConferido.UseVisualStyleBackColor = True
        '
        'RbNaoConferido
        '
        Me.RbNaoConferido.AutoSize = True
        Me.RbNaoConferido.Location = New System.Drawing.Point(446, 141)
        Me.RbNaoConferido.Name = "RbNaoConferido"
        Me.RbNaoConferido.Size = New System.Drawing.Size(98, 17)
        Me.RbNaoConferido.TabIndex = 10
        Me.RbNaoConferido.Text = "Não Conferidos"
        Me.RbNaoConferido.UseVisualStyleBackColor = True
        '
        'RbTodos
        '
        Me.RbTodos.AutoSize = True
        Me.RbTodos.Location = New System.Drawing.Point(563, 141)
        Me.RbTodos.Name = "RbTodos"
        Me.RbTodos.Size = New System.Drawing.Size(160, 17)
        Me.RbTodos.TabIndex = 11
        Me.RbTodos.Text = "Conferidos + Não Conferidos"
        Me.RbTodos.UseVisualStyleBackColor = True
        '
        'CbAgrupa
        '
        Me.CbAgrupa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbAgrupa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbAgrupa.FormattingEnabled = True
        Me.CbAgrupa.Items.AddRange(New Object() {"", "Lote", "Pallet"})
        Me.CbAgrupa.Location = New System.Drawing.Point(836, 81)
        Me.CbAgrupa.Name = "CbAgrupa"
        Me.CbAgrupa.Size = New System.Drawing.Size(158, 28)
        Me.CbAgrupa.TabIndex = 7
        Me.CbAgrupa.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(833, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 257
        Me.Label5.Text = "agrupamento"
        Me.Label5.Visible = False
        '
        'LblTimer
        '
        Me.LblTimer.AutoSize = True
        Me.LblTimer.Location = New System.Drawing.Point(912, 498)
        Me.LblTimer.Name = "LblTimer"
        Me.LblTimer.Size = New System.Drawing.Size(21, 13)
        Me.LblTimer.TabIndex = 261
        Me.LblTimer.Text = "0 s"
        '
        'DsEstoqueS
        '
        Me.DsEstoqueS.DataSetName = "DataSetEstoqueSimples"
        Me.DsEstoqueS.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'FrmReportEstoque
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(1008, 534)
        Me.ControlBox = False
        Me.Controls.Add(Me.LblTimer)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CbAgrupa)
        Me.Controls.Add(Me.RbTodos)
        Me.Controls.Add(Me.RbNaoConferido)
        Me.Controls.Add(Me.RbConferido)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.CkSimples)
        Me.Controls.Add(Me.TxtRGPallet)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.CbLocale)
        Me.Controls.Add(Me.P1)
        Me.Controls.Add(Me.LblTotale)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.TxLote)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CbOrdemProd)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.CbProduto)
        Me.Controls.Add(Me.DtAl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DtDal)
        Me.Controls.Add(Me.C1F1)
        Me.Controls.Add(Me.C1F2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1024, 550)
        Me.Name = "FrmReportEstoque"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report Estoque"
        CType(Me.C1F1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsEstoque, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1F2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsEstoqueS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents P1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LblTotale As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TxLote As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents C1F1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CbOrdemProd As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CbProduto As System.Windows.Forms.ComboBox
    Friend WithEvents DtAl As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtDal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents CbLocale As System.Windows.Forms.ComboBox
    Friend WithEvents TxtRGPallet As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents C1F2 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents CkSimples As System.Windows.Forms.CheckBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents RbConferido As System.Windows.Forms.RadioButton
    Friend WithEvents RbNaoConferido As System.Windows.Forms.RadioButton
    Friend WithEvents RbTodos As System.Windows.Forms.RadioButton
    Friend WithEvents CbAgrupa As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DsEstoque As NorviNo.DataSetEstoque
    Friend WithEvents LblTimer As System.Windows.Forms.Label
    Friend WithEvents DsEstoqueS As DataSetEstoqueSimples
End Class
