<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrincipal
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MnuCadastros = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFrmAddProduto = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFrmAddMateriaPrima = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFrmOrdemProd = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFrmExpedicao = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFrmInventario = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEtiquetas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFrmLayout = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFrmPrinters = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFrmTerminais = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRelatorios = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFrmRastreabilidade = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFrmRastreabilidadeRG = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFrmReportEstoque = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFrmReportVendas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportVendas_DataExp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFrmLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuConfiguracao = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFrmUsuarios = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFrmMotivosBloqueio = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFrmDadosServer = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFrmUtility = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFrmLogin = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFrmKeyboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuCadastros, Me.MnuEtiquetas, Me.MnuRelatorios, Me.MnuConfiguracao})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'MnuCadastros
        '
        Me.MnuCadastros.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFrmAddProduto, Me.MnuFrmAddMateriaPrima, Me.MnuFrmOrdemProd, Me.MnuFrmExpedicao, Me.MnuFrmInventario})
        Me.MnuCadastros.Name = "MnuCadastros"
        Me.MnuCadastros.Text = "Cadastros"
        '
        'MnuFrmAddProduto
        '
        Me.MnuFrmAddProduto.Name = "MnuFrmAddProduto"
        Me.MnuFrmAddProduto.Text = "Produtos"
        '
        'MnuFrmAddMateriaPrima
        '
        Me.MnuFrmAddMateriaPrima.Name = "MnuFrmAddMateriaPrima"
        Me.MnuFrmAddMateriaPrima.Text = "Materia Prima"
        '
        'MnuFrmOrdemProd
        '
        Me.MnuFrmOrdemProd.Name = "MnuFrmOrdemProd"
        Me.MnuFrmOrdemProd.Text = "Ordem de Produção"
        '
        'MnuFrmExpedicao
        '
        Me.MnuFrmExpedicao.Name = "MnuFrmExpedicao"
        Me.MnuFrmExpedicao.Text = "Expedição"
        '
        'MnuFrmInventario
        '
        Me.MnuFrmInventario.Name = "MnuFrmInventario"
        Me.MnuFrmInventario.Text = "Inventario"
        '
        'MnuEtiquetas
        '
        Me.MnuEtiquetas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFrmLayout, Me.MnuFrmPrinters, Me.MnuFrmTerminais})
        Me.MnuEtiquetas.Name = "MnuEtiquetas"
        Me.MnuEtiquetas.Text = "Etiquetas"
        '
        'MnuFrmLayout
        '
        Me.MnuFrmLayout.Name = "MnuFrmLayout"
        Me.MnuFrmLayout.Text = "Layout Etiqueta"
        '
        'MnuFrmPrinters
        '
        Me.MnuFrmPrinters.Name = "MnuFrmPrinters"
        Me.MnuFrmPrinters.Text = "Impressoras"
        '
        'MnuFrmTerminais
        '
        Me.MnuFrmTerminais.Name = "MnuFrmTerminais"
        Me.MnuFrmTerminais.Text = "Terminais"
        '
        'MnuRelatorios
        '
        Me.MnuRelatorios.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFrmRastreabilidade, Me.MnuFrmRastreabilidadeRG, Me.MnuFrmReportEstoque, Me.MnuFrmReportVendas, Me.MnuReportVendas_DataExp, Me.MnuFrmLog})
        Me.MnuRelatorios.Name = "MnuRelatorios"
        Me.MnuRelatorios.Text = "Relatórios"
        '
        'MnuFrmRastreabilidade
        '
        Me.MnuFrmRastreabilidade.Name = "MnuFrmRastreabilidade"
        Me.MnuFrmRastreabilidade.Text = "Rastreabilidade"
        '
        'MnuFrmRastreabilidadeRG
        '
        Me.MnuFrmRastreabilidadeRG.Name = "MnuFrmRastreabilidadeRG"
        Me.MnuFrmRastreabilidadeRG.Text = "Rastreabilidade RG"
        '
        'MnuFrmReportEstoque
        '
        Me.MnuFrmReportEstoque.Name = "MnuFrmReportEstoque"
        Me.MnuFrmReportEstoque.Text = "Report Estoque"
        '
        'MnuFrmReportVendas
        '
        Me.MnuFrmReportVendas.Name = "MnuFrmReportVendas"
        Me.MnuFrmReportVendas.Text = "Report Expedição por Data de Producão"
        '
        'MnuReportVendas_DataExp
        '
        Me.MnuReportVendas_DataExp.Name = "MnuReportVendas_DataExp"
        Me.MnuReportVendas_DataExp.Text = "Report Expedição por data da venda"
        '
        'MnuFrmLog
        '
        Me.MnuFrmLog.Name = "MnuFrmLog"
        Me.MnuFrmLog.Text = "Log"
        '
        'MnuConfiguracao
        '
        Me.MnuConfiguracao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFrmUsuarios, Me.MnuFrmMotivosBloqueio, Me.MnuFrmDadosServer, Me.MnuFrmUtility, Me.MnuFrmLogin, Me.MnuFrmKeyboard})
        Me.MnuConfiguracao.Name = "MnuConfiguracao"
        Me.MnuConfiguracao.Text = "Configuração"
        '
        'MnuFrmUsuarios
        '
        Me.MnuFrmUsuarios.Name = "MnuFrmUsuarios"
        Me.MnuFrmUsuarios.Text = "Usuários"
        '
        'MnuFrmMotivosBloqueio
        '
        Me.MnuFrmMotivosBloqueio.Name = "MnuFrmMotivosBloqueio"
        Me.MnuFrmMotivosBloqueio.Text = "Motivos Bloqueio"
        '
        'MnuFrmDadosServer
        '
        Me.MnuFrmDadosServer.Name = "MnuFrmDadosServer"
        Me.MnuFrmDadosServer.Text = "Dados Server"
        '
        'MnuFrmUtility
        '
        Me.MnuFrmUtility.Name = "MnuFrmUtility"
        Me.MnuFrmUtility.Text = "Utility"
        '
        'MnuFrmLogin
        '
        Me.MnuFrmLogin.Name = "MnuFrmLogin"
        Me.MnuFrmLogin.Text = "Login"
        '
        'MnuFrmKeyboard
        '
        Me.MnuFrmKeyboard.Name = "MnuFrmKeyboard"
        Me.MnuFrmKeyboard.Text = "Teclado Virtual"
        '
        'FrmPrincipal
        '
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = False
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FrmPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NorviNo"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MnuCadastros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFrmAddProduto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFrmAddMateriaPrima As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFrmOrdemProd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFrmExpedicao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFrmInventario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEtiquetas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFrmLayout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFrmPrinters As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFrmTerminais As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRelatorios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFrmRastreabilidade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFrmRastreabilidadeRG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFrmReportEstoque As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFrmReportVendas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportVendas_DataExp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFrmLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuConfiguracao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFrmUsuarios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFrmMotivosBloqueio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFrmDadosServer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFrmUtility As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFrmLogin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFrmKeyboard As System.Windows.Forms.ToolStripMenuItem
End Class
