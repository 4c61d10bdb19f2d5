<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEtiquetasMov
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
        Me.TxtCampo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtDescricao = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtCampoZPL = New System.Windows.Forms.TextBox()
        Me.CbOrigem = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CbOrigemInterna = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtFormato = New System.Windows.Forms.TextBox()
        Me.lblSelProduto = New System.Windows.Forms.Label()
        Me.CbSelProduto = New System.Windows.Forms.ComboBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtExpressao = New System.Windows.Forms.TextBox()
        Me.BtExcluir = New System.Windows.Forms.Button()
        Me.LblCPInterno = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblFormatacaoHelp = New System.Windows.Forms.Label()
        Me.CbTipoDados = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblFormatHelpContador = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TxtCampo
        '
        Me.TxtCampo.Location = New System.Drawing.Point(12, 22)
        Me.TxtCampo.MaxLength = 50
        Me.TxtCampo.Name = "TxtCampo"
        Me.TxtCampo.Size = New System.Drawing.Size(340, 20)
        Me.TxtCampo.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Nome Campo"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Descrição detalhada"
        '
        'TxtDescricao
        '
        Me.TxtDescricao.Location = New System.Drawing.Point(12, 70)
        Me.TxtDescricao.MaxLength = 255
        Me.TxtDescricao.Multiline = True
        Me.TxtDescricao.Name = "TxtDescricao"
        Me.TxtDescricao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtDescricao.Size = New System.Drawing.Size(618, 78)
        Me.TxtDescricao.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(358, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Campo no ZPL"
        '
        'TxtCampoZPL
        '
        Me.TxtCampoZPL.Location = New System.Drawing.Point(358, 22)
        Me.TxtCampoZPL.MaxLength = 30
        Me.TxtCampoZPL.Name = "TxtCampoZPL"
        Me.TxtCampoZPL.Size = New System.Drawing.Size(272, 20)
        Me.TxtCampoZPL.TabIndex = 1
        '
        'CbOrigem
        '
        Me.CbOrigem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbOrigem.FormattingEnabled = True
        Me.CbOrigem.Location = New System.Drawing.Point(12, 177)
        Me.CbOrigem.Name = "CbOrigem"
        Me.CbOrigem.Size = New System.Drawing.Size(304, 21)
        Me.CbOrigem.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 161)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Origem dos dados"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(322, 161)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Campo interno dos dados"
        '
        'CbOrigemInterna
        '
        Me.CbOrigemInterna.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbOrigemInterna.FormattingEnabled = True
        Me.CbOrigemInterna.Location = New System.Drawing.Point(322, 177)
        Me.CbOrigemInterna.Name = "CbOrigemInterna"
        Me.CbOrigemInterna.Size = New System.Drawing.Size(308, 21)
        Me.CbOrigemInterna.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(322, 204)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(115, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Formatação dos dados"
        '
        'TxtFormato
        '
        Me.TxtFormato.Location = New System.Drawing.Point(322, 220)
        Me.TxtFormato.MaxLength = 30
        Me.TxtFormato.Name = "TxtFormato"
        Me.TxtFormato.Size = New System.Drawing.Size(308, 20)
        Me.TxtFormato.TabIndex = 6
        '
        'lblSelProduto
        '
        Me.lblSelProduto.AutoSize = True
        Me.lblSelProduto.Location = New System.Drawing.Point(12, 204)
        Me.lblSelProduto.Name = "lblSelProduto"
        Me.lblSelProduto.Size = New System.Drawing.Size(90, 13)
        Me.lblSelProduto.TabIndex = 13
        Me.lblSelProduto.Text = "Filtrar por Produto"
        '
        'CbSelProduto
        '
        Me.CbSelProduto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbSelProduto.FormattingEnabled = True
        Me.CbSelProduto.Location = New System.Drawing.Point(12, 220)
        Me.CbSelProduto.Name = "CbSelProduto"
        Me.CbSelProduto.Size = New System.Drawing.Size(304, 21)
        Me.CbSelProduto.TabIndex = 5
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(12, 395)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(89, 36)
        Me.Button4.TabIndex = 8
        Me.Button4.Text = "SAIR"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(541, 395)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(89, 36)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "CONCLUIR"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 295)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Expressão (experto)"
        '
        'TxtExpressao
        '
        Me.TxtExpressao.Location = New System.Drawing.Point(12, 311)
        Me.TxtExpressao.MaxLength = 99999
        Me.TxtExpressao.Multiline = True
        Me.TxtExpressao.Name = "TxtExpressao"
        Me.TxtExpressao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtExpressao.Size = New System.Drawing.Size(618, 78)
        Me.TxtExpressao.TabIndex = 14
        '
        'BtExcluir
        '
        Me.BtExcluir.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BtExcluir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtExcluir.Location = New System.Drawing.Point(107, 395)
        Me.BtExcluir.Name = "BtExcluir"
        Me.BtExcluir.Size = New System.Drawing.Size(89, 36)
        Me.BtExcluir.TabIndex = 16
        Me.BtExcluir.Text = "EXCLUIR"
        Me.BtExcluir.UseVisualStyleBackColor = False
        Me.BtExcluir.Visible = False
        '
        'LblCPInterno
        '
        Me.LblCPInterno.AutoSize = True
        Me.LblCPInterno.Location = New System.Drawing.Point(407, 295)
        Me.LblCPInterno.Name = "LblCPInterno"
        Me.LblCPInterno.Size = New System.Drawing.Size(76, 13)
        Me.LblCPInterno.TabIndex = 17
        Me.LblCPInterno.Text = "Campo Interno"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(319, 295)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Campo Interno: "
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = My.Resources.Resources.arrow_down_green
        Me.Button1.Location = New System.Drawing.Point(277, 285)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(36, 23)
        Me.Button1.TabIndex = 19
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblFormatacaoHelp
        '
        Me.lblFormatacaoHelp.AutoSize = True
        Me.lblFormatacaoHelp.BackColor = System.Drawing.Color.Transparent
        Me.lblFormatacaoHelp.ForeColor = System.Drawing.Color.Red
        Me.lblFormatacaoHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblFormatacaoHelp.Location = New System.Drawing.Point(323, 246)
        Me.lblFormatacaoHelp.Name = "lblFormatacaoHelp"
        Me.lblFormatacaoHelp.Size = New System.Drawing.Size(0, 13)
        Me.lblFormatacaoHelp.TabIndex = 11
        Me.lblFormatacaoHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CbTipoDados
        '
        Me.CbTipoDados.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbTipoDados.FormattingEnabled = True
        Me.CbTipoDados.Location = New System.Drawing.Point(12, 263)
        Me.CbTipoDados.Name = "CbTipoDados"
        Me.CbTipoDados.Size = New System.Drawing.Size(304, 21)
        Me.CbTipoDados.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 247)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Tipo de dados"
        '
        'lblFormatHelpContador
        '
        Me.lblFormatHelpContador.AutoSize = True
        Me.lblFormatHelpContador.BackColor = System.Drawing.Color.Transparent
        Me.lblFormatHelpContador.ForeColor = System.Drawing.Color.Red
        Me.lblFormatHelpContador.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblFormatHelpContador.Location = New System.Drawing.Point(323, 247)
        Me.lblFormatHelpContador.Name = "lblFormatHelpContador"
        Me.lblFormatHelpContador.Size = New System.Drawing.Size(0, 13)
        Me.lblFormatHelpContador.TabIndex = 11
        Me.lblFormatHelpContador.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmEtiquetasMov
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(642, 443)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LblCPInterno)
        Me.Controls.Add(Me.BtExcluir)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtExpressao)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblSelProduto)
        Me.Controls.Add(Me.CbTipoDados)
        Me.Controls.Add(Me.CbSelProduto)
        Me.Controls.Add(Me.lblFormatHelpContador)
        Me.Controls.Add(Me.lblFormatacaoHelp)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtFormato)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CbOrigemInterna)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CbOrigem)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtCampoZPL)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtDescricao)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtCampo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmEtiquetasMov"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Campos Etiquetas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtCampo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtDescricao As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtCampoZPL As System.Windows.Forms.TextBox
    Friend WithEvents CbOrigem As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CbOrigemInterna As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtFormato As System.Windows.Forms.TextBox
    Friend WithEvents lblSelProduto As System.Windows.Forms.Label
    Friend WithEvents CbSelProduto As System.Windows.Forms.ComboBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtExpressao As System.Windows.Forms.TextBox
    Friend WithEvents BtExcluir As System.Windows.Forms.Button
    Friend WithEvents LblCPInterno As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblFormatacaoHelp As System.Windows.Forms.Label
    Friend WithEvents CbTipoDados As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblFormatHelpContador As System.Windows.Forms.Label
End Class
