' Builds a summary report of sold stock for the form's grid and its companion dataset, grouped by
' lot, lot and day, pallet, client, or client with expedition order. The report is driven from the
' form's filter controls. CarregaSimples turns each filled-in control into a SQL fragment and
' picks one of fifteen query texts from the grouping combo and the database type. It reads the
' result row by row into both the C1F2 grid and the first table of DsVendasS, keeping their
' columns in step, and adds up weight and tag count for the total label. Grid updating, the wait
' cursor and the connection are opened before the read and released in a Finally block, so they
' are restored even when the query fails.
Imports Dalnovio_Gold
Imports ADODB
Imports C1.Win.C1FlexGrid
Partial Public Class FrmReportVendas
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Refills the summary grid and its dataset from scratch on each call. It first resets both
    ''' targets, then builds filter fragments and a query, then loops over the recordset, writing
    ''' one grid row and one DataRow per result row and adding to the running totals. The totals
    ''' label is written only after the Finally block, so it is updated only when the query and the
    ''' loop finish without an exception. An exception from the query or the loop is not caught here
    ''' and reaches the caller once cleanup has run.
    ''' </summary>
    Private Sub CarregaSimples()
        Dim Tb As Recordset
        ' Each production filter comes in two copies, one naming producao and one naming
        ' producaoArc, because each half of the union may only refer to its own table; SR and ST
        ' are the product pair.
        Dim ST, SR, SOE, WhereLote, WhereRG As String
        Dim Cont As Long
        Dim NRow As DataRow
        ' Running totals for the label: QuantR adds up tag counts and TotalP adds up weights, over
        ' every row read from both halves of the union.
        Dim QuantR As Long = 0, TotalP As Double = 0
        Dim cn As ADODB.Connection
        ' SVideo holds the finished query text; WhereOrdemProd and WhereOE are the
        ' production-order pair for producao and producaoArc respectively.
        Dim SVideo, WhereCliente, WhereOrdemProd, WhereOE As String

        ' BeginUpdate stops the grid from repainting while rows are added; the matching EndUpdate
        ' sits in the Finally block, so painting resumes even if the query throws.
        C1F2.BeginUpdate()
        ' Only user data is cleared here; setting Rows.Count to 1 then drops every data row and
        ' leaves just the header row at index 0, so new data rows start at index 1.
        C1F2.Clear(ClearFlags.UserData)
        C1F2.Rows.Count = 1
        ' The dataset is emptied together with the grid because the loop below fills both side by
        ' side; leaving old DataRows here would put them out of step with the grid rows.
        DsVendasS.Clear()
        C1F2.Rows(0).Height = 55
        ' The connection returned here is closed in the Finally block and must not be closed
        ' earlier, because the recordset reads from it during the loop.
        cn = ConectarDB()

        ' A blank or whitespace-only expedition order box adds no filter; otherwise the text goes
        ' through DoubleApice and is compared in quotes to Expedicao.CodigoERP in both halves of
        ' the union.
        If TxtOE.Text.Trim = "" Then
            SOE = ""
        Else
            SOE = " and Expedicao.CodigoERP = '" & DoubleApice(TxtOE.Text) & "' "

        End If
        ' Index 0 of the product combo counts as no product filter, so only an index above 0
        ' restricts the query. The id comes from the CaricaCombo item's Valor and is placed
        ' unquoted. The filter tests the product of the production record, while the product shown
        ' and grouped comes from EstoqueVendido.idProduto.
        If CbProduto.SelectedIndex > 0 Then
            SR = " and producao.idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
            ST = " and producaoArc.idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
        Else
            SR = ""
            ST = ""
        End If
        ' The client filter tests Expedicao.idClientes and is skipped for zero or negative ids.
        ' Str puts a leading space before a positive number, so an id of 42 becomes " 42", which
        ' SQL accepts.
        If xIdCliente > 0 Then
            WhereCliente = " and Expedicao.idClientes = " & Str(xIdCliente) & " "
        Else
            WhereCliente = ""
        End If
        ' Same rule as the product combo: index 0 means every production order. WhereOrdemProd
        ' filters the producao half and WhereOE the producaoArc half, both with the same order id.
        If CbOrdemProd.SelectedIndex > 0 Then
            WhereOrdemProd = " and producao.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
            WhereOE = " and producaoArc.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
        Else
            WhereOrdemProd = ""
            WhereOE = ""
        End If

        ' The lot filter names OrdemProd, which both halves join, so one fragment serves both
        ' selects; blank text adds nothing.
        If TxLote.Text.Trim = "" Then
            WhereLote = ""

        Else
            WhereLote = " and OrdemProd.Lote = '" & DoubleApice(TxLote.Text) & "' "

        End If

        ' The pallet filter compares Pallet.RGPallet to the typed text. Pallet is left joined, so
        ' a tag with no pallet has a NULL RGPallet and drops out whenever this filter is set.
        If TxtRGPallet.Text.Trim <> "" Then
            WhereRG = " and Pallet.RGPallet = '" & DoubleApice(TxtRGPallet.Text) & "' "
        Else
            WhereRG = ""
        End If

        ' The progress bar and row counter start at zero; P1 gets its real maximum only once the
        ' row count is known.
        P1.Value = 0
        Cont = 0
        ' The exact text of the grouping combo picks the query shape. "Lote", "Lote e Data",
        ' "Pallet" and "Cliente" each have a branch, and any other text falls into the final Else,
        ' which groups by client ERP code, client name and expedition order code.
        If CbAgrupa.Text = "Lote" Then
            ' Every grouping has three variants for the database type in vDataBaseTipo: "MySQL",
            ' "SQLServer", and any other value. They differ only in the SQL dialect for the
            ' DISTINCT keyword and for taking the date part of a timestamp.
            If vDataBaseTipo = "MySQL" Then
                ' Each query is the UNION ALL of two selects with the same columns. The first reads
                ' tags from ProducaoArc and the second from Producao, and each half gets the
                ' filter strings built for its own table. UNION ALL keeps every row of both halves,
                ' so a lot found in both tables shows as two grid rows, one per half.
                SVideo = "select distinctrow OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
            "from " & vbCrLf &
            "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
            "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SOE & ST & WhereCliente & WhereOE & WhereLote & WhereRG & " group by  OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao " & vbCrLf &
            "UNION ALL" & vbCrLf &
            "select distinctrow OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
            "from " & vbCrLf &
            "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
            "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SOE & SR & WhereCliente & WhereOrdemProd & WhereLote & WhereRG & " group by  OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                ' The SQL Server text uses DISTINCT, which it accepts, in place of DISTINCTROW.
                ' The joins, filters and grouping keys match the MySQL text, so both return the
                ' same columns: Lote, Codigo, Descricao, TotPeso and QtTot.
                SVideo = "select distinct OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
                    "from " & vbCrLf &
                    "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                    "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
                    "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
                    "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SOE & ST & WhereCliente & WhereOE & WhereLote & WhereRG & " group by  OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao" & vbCrLf &
                    "UNION ALL" & vbCrLf &
                    "select distinct OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
                    "from " & vbCrLf &
                    "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                    "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
                    "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
                    "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SOE & SR & WhereCliente & WhereOrdemProd & WhereLote & WhereRG & " group by  OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao" & vbCrLf & vbCrLf
            Else
                ' Any database type other than the two named ones gets the same text as the MySQL
                ' branch, with DISTINCTROW; the date range is still sent as a quoted string in
                ' yyyy-MM-dd HH:mm:ss form.
                SVideo = "select distinctrow OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
            "from " & vbCrLf &
            "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
            "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SOE & ST & WhereCliente & WhereOE & WhereLote & WhereRG & " group by  OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao" & vbCrLf &
            "UNION ALL" & vbCrLf &
            "select distinctrow OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
            "from " & vbCrLf &
            "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
            "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SOE & SR & WhereCliente & WhereOrdemProd & WhereLote & WhereRG & " group by  OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao"
            End If
        ElseIf CbAgrupa.Text = "Lote e Data" Then
            ' Grouping by lot and day adds the date part of the production timestamp as the first
            ' group key, so one lot made over two days gives two rows, one per day, in each half
            ' of the union.
            If vDataBaseTipo = "MySQL" Then
                ' The date range limits production DataHora, not the time of sale or expedition,
                ' and both ends are inclusive. Only tags with Conferido = 1 count. Each tag is
                ' counted once per group by COUNT(Etiqueta), and its weight is added to TotPeso.
                SVideo = "select distinctrow Date(ProducaoArc.DataHora) as DataHora,OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
            "from " & vbCrLf &
            "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
            "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SOE & ST & WhereCliente & WhereOE & WhereLote & WhereRG & " group by  Date(ProducaoArc.DataHora),OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao " & vbCrLf &
            "UNION ALL" & vbCrLf &
            "select distinctrow Date(Producao.DataHora) as DataHora,OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
            "from " & vbCrLf &
            "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
            "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SOE & SR & WhereCliente & WhereOrdemProd & WhereLote & WhereRG & " group by  Date(Producao.DataHora) ,OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                ' SQL Server takes the date part with CAST(... AS date) where the other dialects
                ' use Date(), and the same expression must appear in both the select list and the
                ' GROUP BY so the column can be grouped.
                SVideo = "select distinct cast(ProducaoArc.DataHora as date) as DataHora,OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
                     "from " & vbCrLf &
                     "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                     "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
                     "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
                     "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SOE & ST & WhereCliente & WhereOE & WhereLote & WhereRG & " group by  cast(ProducaoArc.DataHora as date),OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao" & vbCrLf &
                     "UNION ALL" & vbCrLf &
                     "select distinct cast(Producao.DataHora as date) as DataHora,OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
                     "from " & vbCrLf &
                     "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                     "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
                     "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
                     "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SOE & SR & WhereCliente & WhereOrdemProd & WhereLote & WhereRG & " group by  cast(Producao.DataHora as date),OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao" & vbCrLf & vbCrLf
            Else
                ' For database types other than the two named ones the date part comes from
                ' Date(), as in the MySQL text.
                SVideo = "select distinctrow Date(ProducaoArc.DataHora) as DataHora,OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
            "from " & vbCrLf &
            "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
            "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SOE & ST & WhereCliente & WhereOE & WhereLote & WhereRG & " group by  Date(ProducaoArc.DataHora),OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao" & vbCrLf &
            "UNION ALL" & vbCrLf &
            "select distinctrow Date(Producao.DataHora) as DataHora,OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
            "from " & vbCrLf &
            "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
            "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SOE & SR & WhereCliente & WhereOrdemProd & WhereLote & WhereRG & " group by  Date(Producao.DataHora),OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao"
            End If
        ElseIf CbAgrupa.Text = "Pallet" Then
            ' Grouping by pallet uses Pallet.RGPallet as the key. Because Pallet is left joined,
            ' tags with no pallet are not dropped; they form one group with a NULL key, shown as
            ' an empty string in the grid.
            If vDataBaseTipo = "MySQL" Then
                ' The left join to Clientes keeps expeditions that have no matching client row.
                ' The filters of both halves are joined in the same order, so each half sees the
                ' same filters aside from the table-specific pairs.
                SVideo = "select distinctrow Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
            "from " & vbCrLf &
            "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
            "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SOE & ST & WhereCliente & WhereOE & WhereLote & WhereRG & " group by  Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao" & vbCrLf &
            "UNION ALL" & vbCrLf &
            "select distinctrow Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
            "from " & vbCrLf &
            "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
            "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SOE & SR & WhereCliente & WhereOrdemProd & WhereLote & WhereRG & " group by  Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                SVideo = "select distinct Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
                    "from " & vbCrLf &
                    "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                    "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
                    "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
                    "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SOE & ST & WhereCliente & WhereOE & WhereLote & WhereRG & " group by  Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao" & vbCrLf &
                    "UNION ALL" & vbCrLf &
                    "select distinct Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
                    "from " & vbCrLf &
                    "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                    "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
                    "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
                    "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SOE & SR & WhereCliente & WhereOrdemProd & WhereLote & WhereRG & " group by  Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao"
            Else
                SVideo = "select distinctrow Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
            "from " & vbCrLf &
            "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
            "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SOE & ST & WhereCliente & WhereOE & WhereLote & WhereRG & " group by  Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao" & vbCrLf &
            "UNION ALL" & vbCrLf &
            "select distinctrow Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
            "from " & vbCrLf &
            "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
            "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SOE & SR & WhereCliente & WhereOrdemProd & WhereLote & WhereRG & " group by  Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao"
            End If
        ElseIf CbAgrupa.Text = "Cliente" Then
            ' Grouping by client uses Clientes.RazaoSocial. An expedition whose client is missing
            ' still shows up, as a group with an empty name, and two clients with the same name
            ' fall into one group.
            If vDataBaseTipo = "MySQL" Then
                ' The client filter built earlier tests Expedicao.idClientes, not the Clientes
                ' row, so filtering by client still works when the Clientes row is missing.
                SVideo = "select distinctrow Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
            "from " & vbCrLf &
            "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
            "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SOE & ST & WhereCliente & WhereOE & WhereLote & WhereRG & " group by  Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao" & vbCrLf &
            "UNION ALL" & vbCrLf &
            "select distinctrow Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
            "from " & vbCrLf &
            "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
            "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SOE & SR & WhereCliente & WhereOrdemProd & WhereLote & WhereRG & " group by  Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                ' The SQL Server client grouping mirrors the MySQL text except for DISTINCT.
                SVideo = "select distinct Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
            "from " & vbCrLf &
            "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
            "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SOE & ST & WhereCliente & WhereOE & WhereLote & WhereRG & " group by  Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao" & vbCrLf &
            "UNION ALL" & vbCrLf &
            "select distinct Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
            "from " & vbCrLf &
            "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
            "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SOE & SR & WhereCliente & WhereOrdemProd & WhereLote & WhereRG & " group by  Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao"
            Else
                ' This is the client grouping for database types other than MySQL or SQL Server,
                ' identical to the MySQL text.
                SVideo = "select distinctrow Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
            "from " & vbCrLf &
            "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
            "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SOE & ST & WhereCliente & WhereOE & WhereLote & WhereRG & " group by  Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao" & vbCrLf &
            "UNION ALL" & vbCrLf &
            "select distinctrow Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
            "from " & vbCrLf &
            "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
            "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SOE & SR & WhereCliente & WhereOrdemProd & WhereLote & WhereRG & " group by  Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao"
            End If
        Else
            ' The fallback grouping splits results by client and by expedition order.
            ' Expedicao.CodigoERP is returned under the alias NumeroOE because Clientes.CodigoERP
            ' already uses the CodigoERP column name in the same result.
            If vDataBaseTipo = "MySQL" Then
                ' The group key has five columns, so one client with two expedition orders for the
                ' same product gives two rows. The loop reads the CodigoERP field for the client
                ' code and NumeroOE for the order code.
                SVideo = "select distinctrow Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
                "from " & vbCrLf &
                "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
                "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
                "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SOE & ST & WhereCliente & WhereOE & WhereLote & WhereRG & " group by  Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao" & vbCrLf &
                "UNION ALL" & vbCrLf &
                "select distinctrow Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
                "from " & vbCrLf &
                "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
                "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
                "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SOE & SR & WhereCliente & WhereOrdemProd & WhereLote & WhereRG & " group by  Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                ' The SQL Server variant of the client and expedition order grouping, with
                ' DISTINCT.
                SVideo = "select distinct Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
                "from " & vbCrLf &
                "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
                "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
                "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SOE & ST & WhereCliente & WhereOE & WhereLote & WhereRG & " group by  Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao" & vbCrLf &
                "UNION ALL" & vbCrLf &
                "select distinct Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
                "from " & vbCrLf &
                "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
                "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
                "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SOE & SR & WhereCliente & WhereOrdemProd & WhereLote & WhereRG & " group by  Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao"

            Else
                ' The client and expedition order grouping for any other database type, the same
                ' as the MySQL text.
                SVideo = "select distinctrow Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
            "from " & vbCrLf &
            "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
            "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SOE & ST & WhereCliente & WhereOE & WhereLote & WhereRG & " group by  Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao" & vbCrLf &
            "UNION ALL" & vbCrLf &
            "select distinctrow Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf &
            "from " & vbCrLf &
            "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
            "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SOE & SR & WhereCliente & WhereOrdemProd & WhereLote & WhereRG & " group by  Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao"
            End If
        End If

        ' The wait cursor is set before the query runs and reset to the default in the Finally
        ' block.
        Me.Cursor = Cursors.WaitCursor
        ' The recordset is created before the Try, so the Finally block can always test its State,
        ' even when Open throws.
        Tb = New Recordset
        Try
        ' A keyset cursor is opened because the code reads RecordCount before the loop, and ADO
        ' gives a real count for keyset cursors. The lock type is left unspecified because the
        ' rows are only read.
        Tb.Open(SVideo, cn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        ' With no rows the loop is skipped: the grid keeps only its header row, the dataset stays
        ' empty, and the label shows zero tags and zero weight.
        If Tb.RecordCount > 0 Then
            ' The maximum is one above the row count, so the counter, which ends at RecordCount,
            ' stays within range. For example 40 rows give a maximum of 41 and a last value of 40.
            P1.Maximum = Tb.RecordCount + 1
            ' The loop runs until EOF, writing each row to both targets and moving the cursor on
            ' at the end of each pass.
            Do While Tb.EOF = False

                ' Rows.Add appends at the end, so Rows.Count - 1 is the index of the new row. With
                ' the header at 0, the first result row goes to index 1.
                C1F2.Rows.Add()
                ' NewRow builds a row with the table's schema but does not add it to the table; it
                ' joins the table only at the Rows.Add call after the grid row is filled.
                NRow = DsVendasS.Tables(0).NewRow
                ' In the grid, column 2 holds the expedition order, column 3 the group
                ' description, column 4 the product as code and description joined by " - ",
                ' column 5 the weight and column 6 the tag count. The dataset columns OE,
                ' Descricao, Produto, Peso and Quant hold the same values.
                If CbAgrupa.Text = "Lote" Then
                    ' The header captions are written inside the loop, once for every row; they
                    ' depend only on the grouping, so each pass writes the same text.
                    C1F2(0, 2) = ""
                    C1F2(0, 3) = "Lote"

                    C1F2(C1F2.Rows.Count - 1, 2) = ""
                    ' Each field is checked for DBNull and replaced with an empty string, so a
                    ' NULL lot shows as blank rather than failing when assigned.
                    C1F2(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(Tb.Fields("Lote").Value), "", Tb.Fields("Lote").Value)
                    ' A product with a NULL code or description still gets the separator, so both
                    ' missing would show as " - ".
                    C1F2(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(Tb.Fields("Codigo").Value), "", Tb.Fields("Codigo").Value) & " - " & IIf(IsDBNull(Tb.Fields("Descricao").Value), "", Tb.Fields("Descricao").Value)

                    NRow.Item("OE") = ""
                    NRow.Item("Descricao") = IIf(IsDBNull(Tb.Fields("Lote").Value), "", Tb.Fields("Lote").Value)
                    NRow.Item("Produto") = IIf(IsDBNull(Tb.Fields("Codigo").Value), "", Tb.Fields("Codigo").Value) & " - " & IIf(IsDBNull(Tb.Fields("Descricao").Value), "", Tb.Fields("Descricao").Value)
                ElseIf CbAgrupa.Text = "Lote e Data" Then
                    C1F2(0, 2) = ""
                    C1F2(0, 3) = "Lote e Data"

                    C1F2(C1F2.Rows.Count - 1, 2) = ""
                    ' The date part is joined to the lot with " - ". The date value becomes text
                    ' through VB string conversion, so its look depends on the value type the
                    ' provider returns and on the current culture.
                    C1F2(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(Tb.Fields("DataHora").Value), "", Tb.Fields("DataHora").Value) & " - " & IIf(IsDBNull(Tb.Fields("Lote").Value), "", Tb.Fields("Lote").Value)
                    C1F2(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(Tb.Fields("Codigo").Value), "", Tb.Fields("Codigo").Value) & " - " & IIf(IsDBNull(Tb.Fields("Descricao").Value), "", Tb.Fields("Descricao").Value)

                    NRow.Item("OE") = ""
                    NRow.Item("Descricao") = IIf(IsDBNull(Tb.Fields("DataHora").Value), "", Tb.Fields("DataHora").Value) & " - " & IIf(IsDBNull(Tb.Fields("Lote").Value), "", Tb.Fields("Lote").Value)
                    NRow.Item("Produto") = IIf(IsDBNull(Tb.Fields("Codigo").Value), "", Tb.Fields("Codigo").Value) & " - " & IIf(IsDBNull(Tb.Fields("Descricao").Value), "", Tb.Fields("Descricao").Value)
                ElseIf CbAgrupa.Text = "Pallet" Then
                    C1F2(0, 2) = ""
                    C1F2(0, 3) = "RG Pallet"

                    C1F2(C1F2.Rows.Count - 1, 2) = ""
                    ' A tag with no pallet, grouped under a NULL RGPallet, shows here as an empty
                    ' description.
                    C1F2(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(Tb.Fields("RGPallet").Value), "", Tb.Fields("RGPallet").Value)
                    C1F2(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(Tb.Fields("Codigo").Value), "", Tb.Fields("Codigo").Value) & " - " & IIf(IsDBNull(Tb.Fields("Descricao").Value), "", Tb.Fields("Descricao").Value)

                    NRow.Item("OE") = ""
                    NRow.Item("Descricao") = IIf(IsDBNull(Tb.Fields("RGPallet").Value), "", Tb.Fields("RGPallet").Value)
                    NRow.Item("Produto") = IIf(IsDBNull(Tb.Fields("Codigo").Value), "", Tb.Fields("Codigo").Value) & " - " & IIf(IsDBNull(Tb.Fields("Descricao").Value), "", Tb.Fields("Descricao").Value)
                ElseIf CbAgrupa.Text = "Cliente" Then
                    C1F2(0, 2) = ""
                    C1F2(0, 3) = "Cliente"

                    C1F2(C1F2.Rows.Count - 1, 2) = ""
                    ' A missing client row gives a NULL RazaoSocial, shown as an empty string.
                    C1F2(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(Tb.Fields("RazaoSocial").Value), "", Tb.Fields("RazaoSocial").Value)
                    C1F2(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(Tb.Fields("Codigo").Value), "", Tb.Fields("Codigo").Value) & " - " & IIf(IsDBNull(Tb.Fields("Descricao").Value), "", Tb.Fields("Descricao").Value)

                    NRow.Item("OE") = ""
                    NRow.Item("Descricao") = IIf(IsDBNull(Tb.Fields("RazaoSocial").Value), "", Tb.Fields("RazaoSocial").Value)
                    NRow.Item("Produto") = IIf(IsDBNull(Tb.Fields("Codigo").Value), "", Tb.Fields("Codigo").Value) & " - " & IIf(IsDBNull(Tb.Fields("Descricao").Value), "", Tb.Fields("Descricao").Value)
                Else
                    ' The fallback grouping is the only one with a caption over column 2, because
                    ' it is the only query that returns an expedition order code.
                    C1F2(0, 2) = "Ordem Exp"
                    C1F2(0, 3) = "Cliente"

                    ' NumeroOE holds Expedicao.CodigoERP from the query's alias; the client's
                    ' CodigoERP below is a separate column.
                    C1F2(C1F2.Rows.Count - 1, 2) = IIf(IsDBNull(Tb.Fields("NumeroOE").Value), "", Tb.Fields("NumeroOE").Value)
                    C1F2(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(Tb.Fields("CodigoERP").Value), "", Tb.Fields("CodigoERP").Value) & " - " & IIf(IsDBNull(Tb.Fields("RazaoSocial").Value), "", Tb.Fields("RazaoSocial").Value)
                    C1F2(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(Tb.Fields("Codigo").Value), "", Tb.Fields("Codigo").Value) & " - " & IIf(IsDBNull(Tb.Fields("Descricao").Value), "", Tb.Fields("Descricao").Value)

                    ' Only this grouping writes a real OE value into the dataset; the others store
                    ' an empty string.
                    NRow.Item("OE") = IIf(IsDBNull(Tb.Fields("NumeroOE").Value), "", Tb.Fields("NumeroOE").Value)

                    NRow.Item("Descricao") = IIf(IsDBNull(Tb.Fields("CodigoERP").Value), "", Tb.Fields("CodigoERP").Value) & " - " & IIf(IsDBNull(Tb.Fields("RazaoSocial").Value), "", Tb.Fields("RazaoSocial").Value)
                    NRow.Item("Produto") = IIf(IsDBNull(Tb.Fields("Codigo").Value), "", Tb.Fields("Codigo").Value) & " - " & IIf(IsDBNull(Tb.Fields("Descricao").Value), "", Tb.Fields("Descricao").Value)
                End If
                ' A NULL sum, for example when every weight in the group is NULL, is written as 0
                ' so the weight column always holds a number.
                C1F2(C1F2.Rows.Count - 1, 5) = IIf(IsDBNull(Tb.Fields("TotPeso").Value), 0, Tb.Fields("TotPeso").Value)
                C1F2(C1F2.Rows.Count - 1, 6) = IIf(IsDBNull(Tb.Fields("QtTot").Value), 0, Tb.Fields("QtTot").Value)

                NRow.Item("Peso") = IIf(IsDBNull(Tb.Fields("TotPeso").Value), 0, Tb.Fields("TotPeso").Value)
                NRow.Item("Quant") = IIf(IsDBNull(Tb.Fields("QtTot").Value), 0, Tb.Fields("QtTot").Value)

                ' Column 0 of every data row shows the image of Button1, and the row gets a fixed
                ' height of 45, a little less than the 55 of the header row.
                Me.C1F2.SetCellImage(C1F2.Rows.Count - 1, 0, Button1.Image)
                C1F2.Rows(C1F2.Rows.Count - 1).Height = 45

                ' The DataRow joins the table only here, after the grid row is filled, so the
                ' table and the grid gain one row per result row.
                DsVendasS.Tables(0).Rows.Add(NRow)

                Cont = Cont + 1
                ' Cont is a Long and the progress bar's Value is an Integer, so it is converted
                ' with CInt.
                P1.Value = CInt(Cont)
                ' The totals use the same null-to-zero rule as the grid. For example, rows of 12.5
                ' kg with 3 tags and 7.25 kg with 2 tags give a TotalP of 19.75 and a QuantR of 5,
                ' summed over both halves of the union.
                TotalP = TotalP + IIf(IsDBNull(Tb.Fields("TotPeso").Value), 0, Tb.Fields("TotPeso").Value)
                QuantR = QuantR + IIf(IsDBNull(Tb.Fields("QtTot").Value), 0, Tb.Fields("QtTot").Value)
                ' Without MoveNext the loop would never reach EOF; it has to stay the last step so
                ' the row just read is written before the cursor moves on.
                Tb.MoveNext()
            Loop
        End If
        Finally
        ' The recordset and the connection are closed once the loop has ended or failed.
        ' After that the grid leaves update mode and the cursor is restored.
        If Tb.State <> ObjectStateEnum.adStateClosed Then Tb.Close()
        ' The recordset is closed only when it is open, so this cleanup also runs when Open failed
        ' and left it closed.
        Tb = Nothing
        P1.Value = 0
        ' The connection is closed after the recordset, which depends on it, and the variable is
        ' cleared so the next call opens a new one through ConectarDB.
        cn.Close()
        cn = Nothing
        C1F2.EndUpdate()
        Me.Cursor = Cursors.Default
        End Try
        ' N0 formats the tag count with group separators and no decimals, and N2 formats the
        ' weight with two decimals, both in the current culture. With 1234 tags and 5678.5 kg the
        ' label reads "Total: 1,234 (Peso Total: 5,678.50 Kg)" in an English culture.
        LblTotale.Text = "Total: " & Format(QuantR, "N0") & " (Peso Total: " & Format(TotalP, "N2") & " Kg)"
    End Sub

End Class
