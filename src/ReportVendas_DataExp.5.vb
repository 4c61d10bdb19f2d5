' Lists sold stock items shipped within a date range, filtered by shipping order, product, client,
' production order, lot and pallet. CarregaNew builds a SQL query for the current database type,
' loads the rows into DsVendas and binds them to the detailed grid C1F1. The client filter depends
' on xIdCliente, which the client picker sets. CkSimples switches between that grid and the
' summary grid C1F2, which is fed from DsVendasS. The same choice decides which grid Button4 saves
' to Excel and which report Button5 prints through FrmStampaReport.
Imports C1.Win.C1FlexGrid
Imports C1.C1Report
Imports C1.Win.C1Report


Partial Public Class ReportVendas_DataExp
    Inherits System.Windows.Forms.Form

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks for a file name and saves whichever grid matches CkSimples. Cancelling the dialog
    ''' writes nothing.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Filter = "Excel files (*.xls)|*.xls|All files (*.*)|*.*"
        saveFileDialog1.FilterIndex = 1
        saveFileDialog1.RestoreDirectory = True

        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            If CkSimples.Checked Then
                ' IncludeFixedCells keeps the header row in the sheet, so the column titles appear
                ' in the exported file, and "Report Expedicao" becomes the sheet name.
                C1F2.SaveExcel(saveFileDialog1.FileName, "Report Expedicao", FileFlags.IncludeFixedCells)
            Else
                C1F1.SaveExcel(saveFileDialog1.FileName, "Report Expedicao", FileFlags.IncludeFixedCells)
            End If

        End If


    End Sub


    ''' <summary>
    ''' Opens the client picker modally and keeps the chosen client in xIdCliente, which CarregaNew
    ''' turns into a client filter. Both output buttons are turned off because the criteria have
    ''' changed.
    ''' </summary>
    Private Sub BtPesquisar_Click(sender As Object, e As EventArgs) Handles BtPesquisar.Click
        Button5.Enabled = False
        Button4.Enabled = False
        ' vClienteSel is reset before the dialog opens so that closing the picker without choosing
        ' anyone leaves it at 0. That falls into the else branch, which clears the client filter.
        vClienteSel = 0
        Dim vCodigo As Int64 = 0

        Dim frm As New FrmClientes
        frm.ShowDialog()
        If vClienteSel > 0 Then
            xIdCliente = vClienteSel
            CarregaDadosCliente(xIdCliente)
        Else
            xIdCliente = 0
            LblCliente.Text = "Nao Selecionado"
        End If

    End Sub

    ''' <summary>
    ''' Looks up one client by id and shows "CodigoERP - RazaoSocial" in LblCliente, or "Nao
    ''' Encontrado" when no row matches. The recordset and connection are closed before leaving.
    ''' </summary>
    Private Sub CarregaDadosCliente(ByVal eptIdCliente As Integer)
        Dim mySQL As String
        Dim rsCliente As ADODB.Recordset
        Dim Conexao As New ADODB.Connection
        Conexao = ConectarDB()
        rsCliente = New ADODB.Recordset
        ' Str puts a leading space before a positive number, for example 42 becomes " 42", which
        ' still reads as a valid number in the SQL text.
        mySQL = "select * from clientes where idClientes = " & Str(eptIdCliente)
        rsCliente.Open(mySQL, Conexao, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
        ' A keyset cursor is opened so that RecordCount returns the real row count, which decides
        ' between the found and not-found text.
        If rsCliente.RecordCount > 0 Then
            ' A null CodigoERP or RazaoSocial becomes an empty string, so a client with no code
            ' shows as " - Name" instead of failing the concatenation.
            LblCliente.Text = IIf(IsDBNull(rsCliente.Fields("CodigoERP").Value), "", rsCliente.Fields("CodigoERP").Value) & " - " & IIf(IsDBNull(rsCliente.Fields("RazaoSocial").Value), "", rsCliente.Fields("RazaoSocial").Value)
        Else
            LblCliente.Text = "Nao Encontrado"

        End If
        rsCliente.Close()
        rsCliente = Nothing
        Conexao.Close()
        Conexao = Nothing
    End Sub

    Private Sub C1F1_Click(sender As Object, e As EventArgs) Handles C1F1.Click

    End Sub

    Private Sub C1F1_AfterFilter(sender As Object, e As EventArgs) Handles C1F1.AfterFilter
    End Sub

    ''' <summary>
    ''' Counts the data rows of C1F1 and adds up column 7, then writes both totals to LblTotale in
    ''' the same format CarregaNew uses.
    ''' </summary>
    Private Sub CalculaPeso()
        Dim TotReg As Int64 = 0
        Dim TotPeso As Double = 0
        ' The loop starts at 1 because row 0 is the header row. With 3 data rows, Rows.Count is 4
        ' and rows 1 to 3 are read.
        For xc As Integer = 1 To C1F1.Rows.Count - 1
            TotPeso += C1F1.GetData(xc, 7)
            TotReg += 1
        Next
        LblTotale.Text = "Total: " & Format(TotReg, "N0") & " (Peso Total: " & Format(TotPeso, "N2") & " Kg)"
    End Sub

    ''' <summary>
    ''' Copies the text of the current cell to the clipboard when the mouse is beyond column 1 and
    ''' below the header.
    ''' </summary>
    Private Sub C1F1_DoubleClick(sender As Object, e As EventArgs) Handles C1F1.DoubleClick
        If C1F1.Rows.Count > 0 Then
            If C1F1.MouseCol > 1 Then
                If C1F1.MouseRow > 0 Then
                    ' The copied value comes from the selected Row and Col, not from MouseRow and
                    ' MouseCol, which only decide whether to copy.
                    Dim vTexto As String = Convert.ToString(C1F1(C1F1.Row, C1F1.Col))
                    ' Empty text is skipped because Clipboard.SetText throws on an empty string.
                    If vTexto <> "" Then Clipboard.SetText(vTexto)
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Shows either the summary grid C1F2 with its grouping choice (Label6 and CbAgrupa) or the
    ''' detailed grid C1F1. Both output buttons are turned off in either case.
    ''' </summary>
    Private Sub CkSimples_CheckedChanged(sender As Object, e As EventArgs) Handles CkSimples.CheckedChanged
        If CkSimples.Checked Then
            C1F2.Visible = True
            C1F1.Visible = False
            Label6.Visible = True
            CbAgrupa.Visible = True
            Button5.Enabled = False
            Button4.Enabled = False
        Else
            C1F2.Visible = False
            C1F1.Visible = True
            Label6.Visible = False
            CbAgrupa.Visible = False
            Button5.Enabled = False
            Button4.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Builds a text summary of the active filters, places it in the report's LblDados field and
    ''' opens the report that matches the current mode.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim Vw As String
        Dim TipoLote, TipoOE As String
        If TxLote.Text = "" Then
            TipoLote = ""
        Else
            TipoLote = "Lote: " & TxLote.Text & vbCrLf
        End If
        If TxtOE.Text = "" Then
            TipoOE = ""
        Else
            TipoOE = "Ordem de Expedicao por data de Expedicao: " & TxtOE.Text & vbCrLf
        End If

        Dim TipoProduto, TipoOrdemProd As String
        If CbOrdemProd.SelectedIndex = 0 Then
            TipoOrdemProd = ""
        Else
            TipoOrdemProd = "Ordem Prod: " & CbOrdemProd.Text & vbCrLf
        End If
        If CbProduto.SelectedIndex = 0 Then
            TipoProduto = ""
        Else
            TipoProduto = "Produto: " & CbProduto.Text & vbCrLf
        End If

        Dim TipoRGPallet, TipoCliente As String
        If TxtRGPallet.Text = "" Then
            TipoRGPallet = ""
        Else
            TipoRGPallet = "Pallet: " & TxtRGPallet.Text & vbCrLf
        End If
        If LblCliente.Text = "Cliente" Then
            TipoCliente = "TODOS"
        Else
            TipoCliente = "Cliente: " & LblCliente.Text & vbCrLf
        End If


        Vw = "Periodo: " & DtDal.Text & " - " & DtAl.Text & vbCrLf & TipoLote & TipoOE & TipoOrdemProd & TipoProduto & TipoRGPallet & TipoCliente

        Dim Frm As New FrmStampaReport
        If CkSimples.Checked Then
            ' The CbAgrupa text sets the summary report's column captions. The grouping options
            ' clear LblOE, and any other value shows "O.E." with no description caption.
            If CbAgrupa.Text = "Lote" Then
                Frm.C1rVendasS.Fields("LblDescriz").Text = "Lote - Produto"
                Frm.C1rVendasS.Fields("LblOE").Text = ""
            ElseIf CbAgrupa.Text = "Lote e Data" Then
                Frm.C1rVendasS.Fields("LblDescriz").Text = "Data e Lote - Produto"
                Frm.C1rVendasS.Fields("LblOE").Text = ""
            ElseIf CbAgrupa.Text = "Pallet" Then
                Frm.C1rVendasS.Fields("LblDescriz").Text = "RG Pallet"
                Frm.C1rVendasS.Fields("LblOE").Text = ""
            ElseIf CbAgrupa.Text = "Cliente" Then
                Frm.C1rVendasS.Fields("LblDescriz").Text = "Cliente"
                Frm.C1rVendasS.Fields("LblOE").Text = ""
            Else
                Frm.C1rVendasS.Fields("LblDescriz").Text = ""
                Frm.C1rVendasS.Fields("LblOE").Text = "O.E."
            End If
            Frm.xRelatorio = "C1rVendasS"
            ' The summary report is bound to the first table of DsVendasS, and the detailed report
            ' below to the table that CarregaNew fills.
            Frm.C1rVendasS.DataSource.Recordset = DsVendasS.Tables(0)
            Frm.C1rVendasS.Fields("LblDados").Text = Vw
            Frm.ShowDialog()
        Else
            Frm.xRelatorio = "C1rVendas"
            Frm.C1rVendas.DataSource.Recordset = DsVendas.Tables(0)
            Frm.C1rVendas.Fields("LblDados").Text = Vw
            Frm.ShowDialog()
        End If
    End Sub

    Private Sub C1F2_Click(sender As Object, e As EventArgs) Handles C1F2.Click

    End Sub

    ''' <summary>
    ''' Same clipboard copy as C1F1_DoubleClick, applied to the summary grid.
    ''' </summary>
    Private Sub C1F2_DoubleClick(sender As Object, e As EventArgs) Handles C1F2.DoubleClick
        If C1F2.Rows.Count > 0 Then
            If C1F2.MouseCol > 1 Then
                If C1F2.MouseRow > 0 Then
                    Dim vTexto As String = Convert.ToString(C1F2(C1F2.Row, C1F2.Col))
                    If vTexto <> "" Then Clipboard.SetText(vTexto)
                End If
            End If
        End If
    End Sub

    Private Sub C1FlexGrid1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Changing the lot turns off both output buttons and calls CarregaOP.
    ''' </summary>
    Private Sub TxLote_TextChanged(sender As Object, e As EventArgs) Handles TxLote.TextChanged
        Button5.Enabled = False
        Button4.Enabled = False
        CarregaOP()
    End Sub

    ''' <summary>
    ''' Turns the form's criteria into SQL WHERE fragments, runs a UNION query and binds the result
    ''' to C1F1. It then shows the row count and the total weight.
    ''' </summary>
    Private Sub CarregaNew()
        Dim vSQL As String
        Dim rs As ADODB.Recordset
        Dim FiltroOE As String
        Dim FiltroProd As String
        Dim FiltroProdSimp As String
        Dim FiltroCli As String
        Dim FiltroOrd As String
        Dim FiltroOrdSimp As String
        Dim FiltroLote As String
        Dim FiltroPallet As String
        Dim Cont As Long
        Dim QtdFolhas As Long = 0
        Dim vTotPeso As Double = 0


        C1F1.BeginUpdate()
        ' Clearing ClearFlags.UserData on C1F1 happens inside BeginUpdate, so the grid does not
        ' redraw until it is reloaded.
        C1F1.Clear(ClearFlags.UserData)
        ' The header row is given a height of 55.
        C1F1.Rows(0).Height = 55
        Dim conexao As ADODB.Connection
        conexao = ConectarDB()

        If TxtOE.Text.Trim = "" Then
            FiltroOE = ""
        Else
            ' Text filters go through DoubleApice before being placed inside single quotes. A
            ' blank or spaces-only box adds no condition.
            FiltroOE = " and Expedicao.CodigoERP = '" & DoubleApice(TxtOE.Text) & "' "
        End If

        ' Index 0 of the product and production-order combos means no filter. Each filter is built
        ' twice, once naming producaoArc and once naming producao, because each half of the UNION
        ' reads a different table.
        If CbProduto.SelectedIndex > 0 Then
            FiltroProdSimp = " and producao.idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
            FiltroProd = " and producaoArc.idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
        Else
            FiltroProdSimp = ""
            FiltroProd = ""
        End If

        ' The client filter uses xIdCliente, which BtPesquisar_Click sets. A value of 0 selects
        ' every client.
        If xIdCliente > 0 Then
            FiltroCli = " and Expedicao.idClientes = " & Str(xIdCliente) & " "
        Else
            FiltroCli = ""
        End If
        If CbOrdemProd.SelectedIndex > 0 Then
            FiltroOrdSimp = " and producao.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
            FiltroOrd = " and producaoArc.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
        Else
            FiltroOrdSimp = ""
            FiltroOrd = ""
        End If
        If TxLote.Text.Trim = "" Then
            FiltroLote = ""
        Else
            FiltroLote = " and OrdemProd.Lote = '" & DoubleApice(TxLote.Text) & "' "
        End If
        If TxtRGPallet.Text.Trim = "" Then
            FiltroPallet = ""
        Else
            FiltroPallet = " and Pallet.RGPallet = '" & DoubleApice(TxtRGPallet.Text) & "' "
        End If


        P1.Value = 0
        Cont = 0
        ' The three branches produce the same two-part query and differ only in CHAR syntax.
        ' SQLServer uses CHAR(10), while MySQL and any other type use CHAR(10 using utf8).
        If vDataBaseTipo = "MySQL" Then
            ' The first half joins sold items to ProducaoArc and the second to Producao, each
            ' limited to Conferido = 1 and the DtDal to DtAl range. Dates are written as
            ' yyyy-MM-dd HH:mm:ss, and both ends of the range are included. Clients and pallets
            ' use left joins, so items with no client or pallet still appear with null values.
            ' UNION drops identical rows.
            vSQL = "select EstoqueVendido.DataHora,
ProducaoArc.DataHora as DataHoraProd,
Expedicao.CodigoERP as  NumeroOE,
EstoqueVendido.Etiqueta,
CONCAT(Produtos.Codigo,' - ',Produtos.Descricao) as Produto,
EstoqueVendido.Peso,
CONCAT(OrdemProd.NumeroOP,CHAR(10 using utf8),CHAR(13 using utf8),OrdemProd.Lote) AS OP ,
CONCAT(Clientes.CodigoERP,' - ', Clientes.RazaoSocial) AS Cliente,
Pallet.RGPallet,
ProducaoArc.Quant
from
(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and ProducaoArc.Conferido = 1 " & FiltroOE & FiltroProd & FiltroCli & FiltroOrd & FiltroLote & FiltroPallet & "  
UNION
select EstoqueVendido.DataHora,
Producao.DataHora as DataHoraProd,
Expedicao.CodigoERP as  NumeroOE,
EstoqueVendido.Etiqueta,
CONCAT(Produtos.Codigo,' - ',Produtos.Descricao) as Produto,
EstoqueVendido.Peso,
CONCAT(OrdemProd.NumeroOP,CHAR(10 using utf8),CHAR(13 using utf8),OrdemProd.Lote) AS OP ,
CONCAT(Clientes.CodigoERP,' - ', Clientes.RazaoSocial) AS Cliente,
Pallet.RGPallet,
Producao.Quant
from
(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet
where  EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & FiltroOE & FiltroProdSimp & FiltroCli & FiltroOrdSimp & FiltroLote & FiltroPallet
        ElseIf vDataBaseTipo = "SQLServer" Then
            vSQL = "select EstoqueVendido.DataHora,
ProducaoArc.DataHora as DataHoraProd,
Expedicao.CodigoERP as  NumeroOE,
EstoqueVendido.Etiqueta,
CONCAT(Produtos.Codigo,' - ',Produtos.Descricao) as Produto,
EstoqueVendido.Peso,
CONCAT(OrdemProd.NumeroOP,CHAR(10),CHAR(13),OrdemProd.Lote) AS OP ,
CONCAT(Clientes.CodigoERP,' - ', Clientes.RazaoSocial) AS Cliente,
Pallet.RGPallet,
ProducaoArc.Quant
from
(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and ProducaoArc.Conferido = 1 " & FiltroOE & FiltroProd & FiltroCli & FiltroOrd & FiltroLote & FiltroPallet & "  
UNION
select EstoqueVendido.DataHora,
Producao.DataHora as DataHoraProd,
Expedicao.CodigoERP as  NumeroOE,
EstoqueVendido.Etiqueta,
CONCAT(Produtos.Codigo,' - ',Produtos.Descricao) as Produto,
EstoqueVendido.Peso,
CONCAT(OrdemProd.NumeroOP,CHAR(10),CHAR(13),OrdemProd.Lote) AS OP ,
CONCAT(Clientes.CodigoERP,' - ', Clientes.RazaoSocial) AS Cliente,
Pallet.RGPallet,
Producao.Quant
from
(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet
where  EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & FiltroOE & FiltroProdSimp & FiltroCli & FiltroOrdSimp & FiltroLote & FiltroPallet
        Else
            vSQL = "select EstoqueVendido.DataHora,
ProducaoArc.DataHora as DataHoraProd,
Expedicao.CodigoERP as  NumeroOE,
EstoqueVendido.Etiqueta,
CONCAT(Produtos.Codigo,' - ',Produtos.Descricao) as Produto,
EstoqueVendido.Peso,
CONCAT(OrdemProd.NumeroOP,CHAR(10 using utf8),CHAR(13 using utf8),OrdemProd.Lote) AS OP ,
CONCAT(Clientes.CodigoERP,' - ', Clientes.RazaoSocial) AS Cliente,
Pallet.RGPallet,
ProducaoArc.Quant
from
(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and ProducaoArc.Conferido = 1 " & FiltroOE & FiltroProd & FiltroCli & FiltroOrd & FiltroLote & FiltroPallet & "  
UNION
select EstoqueVendido.DataHora,
Producao.DataHora as DataHoraProd,
Expedicao.CodigoERP as  NumeroOE,
EstoqueVendido.Etiqueta,
CONCAT(Produtos.Codigo,' - ',Produtos.Descricao) as Produto,
EstoqueVendido.Peso,
CONCAT(OrdemProd.NumeroOP,CHAR(10 using utf8),CHAR(13 using utf8),OrdemProd.Lote) AS OP ,
CONCAT(Clientes.CodigoERP,' - ', Clientes.RazaoSocial) AS Cliente,
Pallet.RGPallet,
Producao.Quant
from
(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet
where  EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & FiltroOE & FiltroProdSimp & FiltroCli & FiltroOrdSimp & FiltroLote & FiltroPallet
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor


        rs = New ADODB.Recordset
        ' The keyset cursor lets ConvertRecordsetToDataset copy every row into the "Vendas" table
        ' of DsVendas.
        rs.Open(vSQL, conexao, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)

        DsVendas.Clear()
        Me.DsVendas = ConvertRecordsetToDataset(rs, "Vendas", Me.DsVendas)
        ' SUM over an empty table returns DBNull, so the total falls back to 0 for an empty
        ' result.
        vTotPeso = IIf(IsDBNull(DsVendas.Tables(0).Compute("SUM(Peso)", "")), 0, DsVendas.Tables(0).Compute("SUM(Peso)", ""))
        QtdFolhas = IIf(IsDBNull(DsVendas.Tables(0).Compute("SUM(Quant)", "")), 0, DsVendas.Tables(0).Compute("SUM(Quant)", ""))
        ' Binding the table replaces the grid's rows, and AutoSizeRows then makes rows taller to
        ' fit the line breaks inside the OP column.
        C1F1.DataSource = DsVendas.Tables(0)
        ' The SUM(Quant) value computed above is replaced here by the number of data rows, which
        ' is Rows.Count minus the header row.
        QtdFolhas = C1F1.Rows.Count - 1
        C1F1.AutoSizeRows()
        C1F1.EndUpdate()
        conexao.Close()
        conexao = Nothing

        C1F1.EndUpdate()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' The label uses the same text as CalculaPeso. For example, 120 rows weighing 3456.5 shows
        ' "Total: 120 (Peso Total: 3,456.50 Kg)", with separators following the current culture.
        LblTotale.Text = "Total: " & Format(QtdFolhas, "N0") & " (Peso Total: " & Format(vTotPeso, "N2") & " Kg)"

    End Sub

End Class
