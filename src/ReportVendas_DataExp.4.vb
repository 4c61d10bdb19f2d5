Imports System.Data.OleDb

Imports VB = Microsoft.VisualBasic
Imports ADODB

Partial Public Class ReportVendas_DataExp

#Region "  Funções "

    ''' <summary>
    ''' Rebuilds the grid C1F2 and the first table of DsVendasS from one aggregate query. The query
    ''' is chosen by the grouping text in CbAgrupa and by vDataBaseTipo. It is filtered by the date
    ''' range and any filter fields that are filled in, and the grand totals are written to
    ''' LblTotale.
    ''' </summary>
    Private Sub CarregaSimples()
        ' RdT holds the one aggregate query chosen below. The row loop walks it once, reading each
        ' field by its name or alias. It is closed right after the loop, or in the Catch block if
        ' anything fails first.
        Dim RdT As ADODB.Recordset
        ' A single connection from ConectarDB serves the main query and every per-row lookup
        ' inside the loop. Each Recordset.Open below receives it as the active connection, so it
        ' must come back ready for use.
        Dim Db As ADODB.Connection
        ' Sql first holds the main query and is then overwritten inside the loop by each lookup's
        ' text. RdT already holds its rows by then, so reusing the variable does no harm. Each
        ' SqlW fragment is either empty or starts with " and ". That lets them be appended in any
        ' order after the fixed conditions, and an empty fragment simply drops its filter.
        Dim Sql, SqlW, SqlW1, SqlW2, SqlW3, SqlW4, SqlW5, SqlW6, SqlW7 As String
        ' Contador counts the processed result rows. It is copied into P1.Value after each row and
        ' ends equal to RdT.RecordCount.
        Dim Contador As Long
        ' Holds one new row of the first table of DsVendasS per result row. It is filled together
        ' with the grid cells and added to the table only once all its fields are set.
        Dim ItView As DataRow
        ' Reused for every lookup inside the loop. It is opened and closed within a single
        ' iteration, so at most one lookup recordset is open at a time. It is only assigned in the
        ' customer and shipping-order groupings.
        Dim RdC As ADODB.Recordset
        ' StsExp is set only by the shipping-order grouping and InfoClien by the customer and
        ' shipping-order groupings. Both are reassigned on every row that uses them, so one row's
        ' status or address never carries over to the next.
        Dim StsExp, InfoClien As String
        ' Running piece count over all result rows, from both halves of the UNION. A label counted
        ' in both halves is therefore counted twice here too.
        Dim TotQtTot As Long = 0
        ' Running weight total over all result rows. It is a Double because the TotPeso sums can
        ' have fractional kilograms.
        Dim TotPeso As Double = 0

        ' BeginUpdate stops the grid from repainting until EndUpdate near the end. Setting
        ' Rows.Count to 1 keeps only header row 0, and the height of 55 leaves room for the header
        ' captions.
        C1F2.BeginUpdate()
        ' Any failure in the filters, the queries or the loop jumps to the Catch block. That block
        ' closes whatever ADO objects are open, ends the grid update, restores the cursor and
        ' rethrows. Grid rows added before the failure stay visible.
        Try
        ' Only the UserData kind is cleared here. Old data rows are removed by the Rows.Count
        ' reset below, while the header captions in row 0 survive until the loop rewrites them.
        C1F2.Clear(C1.Win.C1FlexGrid.ClearFlags.UserData)
        ' The column count is never set here, so the grid must already have at least seven columns
        ' for the writes to columns 2 to 6 below.
        C1F2.Rows.Count = 1
        ' The data table mirrors the grid one row for one row. Its columns OE, Descricao, Produto,
        ' Peso and Quant hold the same values as grid columns 2 to 6.
        DsVendasS.Clear()
        C1F2.Rows(0).Height = 55

        ' Opened once per call and closed only after the loop. Every lookup in the loop depends on
        ' it still being open.
        Db = ConectarDB()

        ' The entered text is placed inside single quotes after passing through DoubleApice. Blank
        ' or space-only input means no filter. The value itself is not trimmed, so leading or
        ' trailing spaces become part of the match.
        If TxtOE.Text.Trim = "" Then
            SqlW4 = ""
        Else
            ' This one fragment is appended to both halves of the UNION, because Expedicao is
            ' joined the same way in each. It compares against the shipping order's CodigoERP, not
            ' the customer's CodigoERP.
            SqlW4 = " and Expedicao.CodigoERP = '" & DoubleApice(TxtOE.Text) & "' "
        End If

        ' SelectedIndex 0 and -1 both mean no product filter. Valor is appended without quotes, so
        ' it must render as a plain number. The filter tests the product on the production record,
        ' while the product shown in the grid comes from EstoqueVendido.idProduto.
        If CbProduto.SelectedIndex <= 0 Then
            SqlW = ""
            SqlW6 = ""
        Else
            ' Both fragments get the same Valor. For a Valor of 7, SqlW is " and
            ' producao.idProduto =  7 " and SqlW6 is the same test on producaoArc. A filter placed
            ' in the wrong half would refer to a table that half never joins.
            SqlW = " and producao.idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
            SqlW6 = " and producaoArc.idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
        End If

        ' Zero or a negative value means every customer. Str puts a leading space before a
        ' non-negative number, which is harmless inside the SQL.
        If xIdCliente > 0 Then
            ' For xIdCliente 15, Str gives " 15", so the fragment becomes " and
            ' Expedicao.idClientes =  15 ". A customer chosen here and the customer grouping can
            ' be combined, which leaves one customer's products as the only groups.
            SqlW1 = " and Expedicao.idClientes = " & Str(xIdCliente) & " "
        Else
            SqlW1 = ""
        End If

        ' Index 0 or below disables the production order filter, as with the product filter. Two
        ' fragments are built, one for each table of the UNION.
        If CbOrdemProd.SelectedIndex <= 0 Then
            SqlW2 = ""
            SqlW7 = ""
        Else
            ' Works like the product filter: SqlW2 goes to the Producao half and SqlW7 to the
            ' ProducaoArc half, and both carry the same Valor.
            SqlW2 = " and producao.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
            SqlW7 = " and producaoArc.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
        End If

        ' OrdemProd is joined in both halves of the UNION, so a single fragment serves both.
        If TxLote.Text.Trim = "" Then
            SqlW3 = ""
        Else
            ' The lot is matched exactly against OrdemProd.Lote, which both halves reach through
            ' their own production table's IdOrdemProd.
            SqlW3 = " and OrdemProd.Lote = '" & DoubleApice(TxLote.Text) & "' "
        End If

        ' Pallet is left-joined, so sales without a pallet normally still count. Setting this
        ' filter drops them, because a null RGPallet never equals the entered text.
        If TxtRGPallet.Text.Trim <> "" Then
            ' Shared by both halves, since each of them left-joins Pallet on
            ' EstoqueVendido.idPallet.
            SqlW5 = " and Pallet.RGPallet = '" & DoubleApice(TxtRGPallet.Text) & "' "
        Else
            SqlW5 = ""
        End If

        ' P1.Value and Contador both restart at zero for this run. P1.Maximum is set only once the
        ' query returns rows.
        P1.Value = 0
        Contador = 0
        ' The grouping text is compared exactly here and again in the row loop, so both places
        ' must use the same captions as the combo box.
        If CbAgrupa.Text = "Lote" Then
            ' vDataBaseTipo is compared exactly, so a value such as "mysql" falls to the Else
            ' branch, which builds the same text as the MySQL branch. In every branch the date
            ' bounds are inclusive and carry the pickers' time parts, so an upper bound at
            ' midnight leaves out the sales made later that day.
            If vDataBaseTipo = "MySQL" Then
                ' Each query is a UNION of two halves with the same columns. The first half
                ' reaches the production order through ProducaoArc and the second through
                ' Producao. A sold label present in both tables is counted in both halves, and a
                ' group with rows in both tables comes back as two grid rows, each with its own
                ' totals. The ProducaoArc half takes SqlW6 and SqlW7 and the Producao half takes
                ' SqlW and SqlW2, while SqlW4, SqlW1, SqlW3 and SqlW5 are shared. A new filter on
                ' a production column needs one version per table, placed in the matching half.
                Sql = "select distinctrow OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                   "from " & vbNewLine &
                   "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                   "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                   "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                   "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlW4 & SqlW6 & SqlW1 & SqlW7 & SqlW3 & SqlW5 & " group by  OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao " & vbNewLine & _
                   "UNION ALL" & vbNewLine &
                   "select distinctrow OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                   "from " & vbNewLine &
                   "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                   "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                   "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                   "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlW4 & SqlW & SqlW1 & SqlW2 & SqlW3 & SqlW5 & " group by  OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                ' The SQL Server branches use DISTINCT where the other branches use DISTINCTROW.
                ' Otherwise the text matches the MySQL branch, so any change to joins, columns,
                ' filters or grouping must be made in all three branches of every grouping. The
                ' GROUP BY already makes each output row unique within a half.
                Sql = "select distinct OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                   "from " & vbNewLine &
                   "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                   "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                   "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                   "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlW4 & SqlW6 & SqlW1 & SqlW7 & SqlW3 & SqlW5 & " group by  OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao" & vbNewLine & _
                   "UNION ALL" & vbNewLine &
                   "select distinct OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                   "from " & vbNewLine &
                   "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                   "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                   "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                   "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlW4 & SqlW & SqlW1 & SqlW2 & SqlW3 & SqlW5 & " group by  OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao" & vbNewLine &
                   vbNewLine
            Else
                ' Any vDataBaseTipo other than "MySQL" or "SQLServer" lands here, using the same
                ' SQL as the MySQL branch.
                Sql = "select distinctrow OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                   "from " & vbNewLine &
                   "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                   "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                   "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                   "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlW4 & SqlW6 & SqlW1 & SqlW7 & SqlW3 & SqlW5 & " group by  OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao" & vbNewLine & _
                   "UNION ALL" & vbNewLine &
                   "select distinctrow OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                   "from " & vbNewLine &
                   "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                   "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                   "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                   "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlW4 & SqlW & SqlW1 & SqlW2 & SqlW3 & SqlW5 & " group by  OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao"
            End If
        ElseIf CbAgrupa.Text = "Lote e Data" Then
            ' In this grouping the row loop puts the production day before the lot in one cell, as
            ' "day - lot". A change to the select list here must keep the aliases DataHora and
            ' Lote that the loop reads.
            If vDataBaseTipo = "MySQL" Then
                ' This groups by the calendar day of the production record's DataHora, but the
                ' date range filters on the sale's DataHora. A batch produced over three days
                ' therefore gives three rows even if it was all sold in one day. The row loop
                ' reads the column under the alias DataHora, so the alias must stay.
                Sql = "select distinctrow Date(ProducaoArc.DataHora) as DataHora,OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
               "from " & vbNewLine &
               "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
               "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
               "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
               "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlW4 & SqlW6 & SqlW1 & SqlW7 & SqlW3 & SqlW5 & " group by  Date(ProducaoArc.DataHora),OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao " & vbNewLine & _
               "UNION ALL" & vbNewLine &
               "select distinctrow Date(Producao.DataHora) as DataHora,OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
               "from " & vbNewLine &
               "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
               "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
               "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
               "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlW4 & SqlW & SqlW1 & SqlW2 & SqlW3 & SqlW5 & " group by  Date(Producao.DataHora) ,OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                ' CAST(... As date) drops the time part on SQL Server, as Date() does in the MySQL
                ' branch. It keeps the same alias DataHora that the row loop reads.
                Sql = "select distinct  CAST(producaoarc.datahora As date) as DataHora, OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
               "from " & vbNewLine &
               "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
               "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
               "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
               "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlW4 & SqlW6 & SqlW1 & SqlW7 & SqlW3 & SqlW5 & " group by CAST(producaoarc.datahora As date), OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao" & vbNewLine &
               "UNION ALL" & vbNewLine &
               "select distinct CAST(producao.datahora As date) as DataHora, OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
               "from " & vbNewLine &
               "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
               "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
               "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
               "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlW4 & SqlW & SqlW1 & SqlW2 & SqlW3 & SqlW5 & " group by CAST(producao.datahora As date), OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao" & vbNewLine &
               vbNewLine
            Else
                ' Fallback for any other vDataBaseTipo. It repeats the MySQL text, including the
                ' Date() function on the production timestamp.
                Sql = "select distinctrow Date(ProducaoArc.DataHora) as DataHora,OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
               "from " & vbNewLine &
               "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
               "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
               "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
               "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlW4 & SqlW6 & SqlW1 & SqlW7 & SqlW3 & SqlW5 & " group by  Date(ProducaoArc.DataHora),OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao" & vbNewLine & _
               "UNION ALL" & vbNewLine &
               "select distinctrow Date(Producao.DataHora) as DataHora,OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
               "from " & vbNewLine &
               "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
               "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
               "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
               "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlW4 & SqlW & SqlW1 & SqlW2 & SqlW3 & SqlW5 & " group by  Date(Producao.DataHora) ,OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao"
            End If
        ElseIf CbAgrupa.Text = "Pallet" Then
            ' Rows are grouped by pallet code and product, so one pallet holding two products
            ' gives two grid rows.
            If vDataBaseTipo = "MySQL" Then
                ' A sale without a pallet falls into a group whose RGPallet is null, and that
                ' group is shown as an empty cell in the grid.
                Sql = "select distinctrow Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                   "from " & vbNewLine &
                   "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                   "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                   "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                   "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlW4 & SqlW6 & SqlW1 & SqlW7 & SqlW3 & SqlW5 & " group by  Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao" & vbNewLine & _
                   "UNION ALL" & vbNewLine &
                   "select distinctrow Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                   "from " & vbNewLine &
                   "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                   "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                   "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                   "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlW4 & SqlW & SqlW1 & SqlW2 & SqlW3 & SqlW5 & " group by  Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                ' SQL Server version of the pallet grouping. Only the DISTINCT keyword differs
                ' from the MySQL text.
                Sql = "select distinct Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                   "from " & vbNewLine &
                   "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                   "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                   "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                   "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlW4 & SqlW6 & SqlW1 & SqlW7 & SqlW3 & SqlW5 & " group by  Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao" & vbNewLine & _
                   "UNION ALL" & vbNewLine &
                   "select distinct Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                   "from " & vbNewLine &
                   "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                   "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                   "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                   "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlW4 & SqlW & SqlW1 & SqlW2 & SqlW3 & SqlW5 & " group by  Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao"
            Else
                ' Fallback version of the pallet grouping, identical to the MySQL text.
                Sql = "select distinctrow Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                   "from " & vbNewLine &
                   "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                   "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                   "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                   "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlW4 & SqlW6 & SqlW1 & SqlW7 & SqlW3 & SqlW5 & " group by  Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao" & vbNewLine & _
                   "UNION ALL" & vbNewLine &
                   "select distinctrow Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                   "from " & vbNewLine &
                   "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                   "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                   "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                   "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlW4 & SqlW & SqlW1 & SqlW2 & SqlW3 & SqlW5 & " group by  Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao"
            End If
        ElseIf CbAgrupa.Text = "Cliente" Then
            ' The groups are keyed by both CodigoERP and RazaoSocial. Two customer records that
            ' share a CodigoERP but have different names therefore form separate groups, yet both
            ' get the details of the same first customer found by the lookup in the loop.
            If vDataBaseTipo = "MySQL" Then
                ' Clientes is left-joined, so a shipping order without a matching customer forms a
                ' group with null CodigoERP and RazaoSocial, shown blank. The row loop looks up
                ' the customer's details by CodigoERP, so that column must stay in the select
                ' list.
                Sql = "select distinctrow Clientes.CodigoERP,Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                   "from " & vbNewLine &
                   "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                   "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                   "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                   "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlW4 & SqlW6 & SqlW1 & SqlW7 & SqlW3 & SqlW5 & " group by  Clientes.CodigoERP,Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao" & vbNewLine & _
                   "UNION ALL" & vbNewLine &
                   "select distinctrow Clientes.CodigoERP,Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                   "from " & vbNewLine &
                   "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                   "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                   "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                   "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlW4 & SqlW & SqlW1 & SqlW2 & SqlW3 & SqlW5 & " group by  Clientes.CodigoERP,Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                ' SQL Server version of the customer grouping. Apart from DISTINCT, it only adds
                ' spaces in the column lists.
                Sql = "select distinct Clientes.CodigoERP,Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                   "from " & vbNewLine &
                   "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                   "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                   "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                   "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlW4 & SqlW6 & SqlW1 & SqlW7 & SqlW3 & SqlW5 & " group by Clientes.CodigoERP, Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao" & vbNewLine & _
                   "UNION ALL" & vbNewLine &
                   "select distinct Clientes.CodigoERP, Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                   "from " & vbNewLine &
                   "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                   "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                   "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                   "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlW4 & SqlW & SqlW1 & SqlW2 & SqlW3 & SqlW5 & " group by  Clientes.CodigoERP, Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao"
            Else
                ' Fallback version of the customer grouping, matching the MySQL text.
                Sql = "select distinctrow Clientes.CodigoERP,Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                    "from " & vbNewLine &
                    "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                    "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                    "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                    "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlW4 & SqlW6 & SqlW1 & SqlW7 & SqlW3 & SqlW5 & " group by  Clientes.CodigoERP,Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao" & vbNewLine &
                    "UNION ALL" & vbNewLine &
                    "select distinctrow Clientes.CodigoERP,Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                    "from " & vbNewLine &
                    "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                    "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                    "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                    "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlW4 & SqlW & SqlW1 & SqlW2 & SqlW3 & SqlW5 & " group by  Clientes.CodigoERP,Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao"
            End If
        Else

            ' Each result row is one customer, shipping order and product combination. An order
            ' shipping three products therefore yields three grid rows, each of which runs its own
            ' status and customer lookups in the loop.
            If vDataBaseTipo = "MySQL" Then
                ' This final branch takes any grouping text not matched above, and it groups by
                ' shipping order. Expedicao.CodigoERP is aliased NumeroOE so it does not clash
                ' with Clientes.CodigoERP, which keeps the name CodigoERP. The row loop reads both
                ' names.
                Sql = "select distinctrow Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                         "from " & vbNewLine &
                         "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                         "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                         "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                         "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlW4 & SqlW6 & SqlW1 & SqlW7 & SqlW3 & SqlW5 & " group by  Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao" & vbNewLine &
                         "UNION ALL" & vbNewLine &
                         "select distinctrow Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                         "from " & vbNewLine &
                         "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                         "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                         "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                         "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlW4 & SqlW & SqlW1 & SqlW2 & SqlW3 & SqlW5 & " group by  Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                ' SQL Server version of the shipping-order grouping. It keeps the NumeroOE alias
                ' that the status lookup in the loop depends on.
                Sql = "select distinct Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                         "from " & vbNewLine &
                         "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                         "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                         "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                         "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlW4 & SqlW6 & SqlW1 & SqlW7 & SqlW3 & SqlW5 & " group by  Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao" & vbNewLine &
                         "UNION ALL" & vbNewLine &
                         "select distinct Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                         "from " & vbNewLine &
                         "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                         "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                         "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                         "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlW4 & SqlW & SqlW1 & SqlW2 & SqlW3 & SqlW5 & " group by  Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao"
            Else
                ' Fallback version of the shipping-order grouping, the same as the MySQL text.
                Sql = "select distinctrow Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                         "from " & vbNewLine &
                         "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                         "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                         "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                         "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlW4 & SqlW6 & SqlW1 & SqlW7 & SqlW3 & SqlW5 & " group by  Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao" & vbNewLine &
                         "UNION ALL" & vbNewLine &
                         "select distinctrow Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbNewLine &
                         "from " & vbNewLine &
                         "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine &
                         "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine &
                         "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbNewLine &
                         "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlW4 & SqlW & SqlW1 & SqlW2 & SqlW3 & SqlW5 & " group by  Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao"
            End If

        End If


        ' The wait cursor covers the main query and the per-row lookups, and is reset after
        ' EndUpdate.
        Me.Cursor = Cursors.WaitCursor


        ' A fresh recordset on each call. The Sql text built above is run against the shared
        ' connection.
        RdT = New ADODB.Recordset
        ' adOpenKeyset makes RecordCount return the real count. A forward-only cursor reports -1
        ' in ADO, and the loop below would then be skipped entirely. The lookups on RdC depend on
        ' the same behaviour.
        RdT.Open(Sql, Db, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        ' When the query returns no rows the loop is skipped, yet LblTotale is still written.
        ' Under en-US it then reads "Total: 0 (Peso Total: 0.00 Kg)", and the header keeps its old
        ' captions.
        If RdT.RecordCount > 0 Then
            ' Maximum is one above the row count, so Contador, which ends at RecordCount, never
            ' passes it.
            P1.Maximum = RdT.RecordCount + 1
            ' The fields are read by name, so every field the active grouping reads below must
            ' appear, under that exact name or alias, in the select list of all three database
            ' branches of that grouping.
            While Not (RdT.EOF)

                ' Rows.Add appends at the end, so Rows.Count - 1 below always points at the new
                ' row.
                C1F2.Rows.Add()
                ' NewRow returns a row with the table's columns that does not yet belong to the
                ' table. It joins the table only at the Rows.Add near the end of the iteration.
                ItView = DsVendasS.Tables(0).NewRow

                ' Header captions are rewritten on every row, and only when the query returns
                ' rows. With an empty result the header keeps the captions from the previous run.
                ' Column 2 is filled only by the shipping-order grouping.
                If CbAgrupa.Text = "Lote" Then
                    ' The header texts for columns 2 and 3 are set again on every row, so their
                    ' final value comes from the last row processed.
                    C1F2(0, 2) = ""
                    C1F2(0, 3) = "Lote"

                    ' Column 2 is reserved for the shipping order number, so it is blanked in
                    ' every other grouping.
                    C1F2(C1F2.Rows.Count - 1, 2) = ""
                    ' IIf always evaluates both arms, so the field is read twice. That is harmless
                    ' because reading a null field's Value returns DBNull instead of throwing. A
                    ' null lot shows as an empty cell.
                    C1F2(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(RdT.Fields("Lote").Value), "", RdT.Fields("Lote").Value)
                    ' The product cell is "Codigo - Descricao". A null part becomes empty, so a
                    ' product with neither value shows " - ". The same text goes to the table's
                    ' Produto column.
                    C1F2(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(RdT.Fields("Codigo").Value), "", RdT.Fields("Codigo").Value) & " - " & IIf(IsDBNull(RdT.Fields("Descricao").Value), "", RdT.Fields("Descricao").Value)

                    ' OE stays empty outside the shipping-order grouping, matching the blank grid
                    ' column 2.
                    ItView("OE") = ""

                    ' The table's Descricao column holds the grouping key, here the lot, not the
                    ' product description, which goes to Produto.
                    ItView("Descricao") = IIf(IsDBNull(RdT.Fields("Lote").Value), "", RdT.Fields("Lote").Value)
                    ItView("Produto") = IIf(IsDBNull(RdT.Fields("Codigo").Value), "", RdT.Fields("Codigo").Value) & " - " & IIf(IsDBNull(RdT.Fields("Descricao").Value), "", RdT.Fields("Descricao").Value)

                ElseIf CbAgrupa.Text = "Lote e Data" Then
                    ' The header reads "Lote e Data" even though the cell shows the day first and
                    ' the lot second.
                    C1F2(0, 2) = ""
                    C1F2(0, 3) = "Lote e Data"

                    C1F2(C1F2.Rows.Count - 1, 2) = ""
                    ' Concatenating the DataHora value with & turns it into text using the current
                    ' culture's date format. A null day or lot still leaves the " - " separator.
                    C1F2(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(RdT.Fields("DataHora").Value), "", RdT.Fields("DataHora").Value) & " - " & IIf(IsDBNull(RdT.Fields("Lote").Value), "", RdT.Fields("Lote").Value)
                    C1F2(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(RdT.Fields("Codigo").Value), "", RdT.Fields("Codigo").Value) & " - " & IIf(IsDBNull(RdT.Fields("Descricao").Value), "", RdT.Fields("Descricao").Value)

                    ItView("OE") = ""

                    ' Same "day - lot" text as the grid cell, so the table and the grid agree row
                    ' for row.
                    ItView("Descricao") = IIf(IsDBNull(RdT.Fields("DataHora").Value), "", RdT.Fields("DataHora").Value) & " - " & IIf(IsDBNull(RdT.Fields("Lote").Value), "", RdT.Fields("Lote").Value)
                    ItView("Produto") = IIf(IsDBNull(RdT.Fields("Codigo").Value), "", RdT.Fields("Codigo").Value) & " - " & IIf(IsDBNull(RdT.Fields("Descricao").Value), "", RdT.Fields("Descricao").Value)

                ElseIf CbAgrupa.Text = "Pallet" Then
                    ' The grouping caption "Pallet" is shown in the header as "RG Pallet".
                    C1F2(0, 2) = ""
                    C1F2(0, 3) = "RG Pallet"

                    C1F2(C1F2.Rows.Count - 1, 2) = ""
                    ' The group of sales without a pallet has a null RGPallet and shows here as an
                    ' empty string.
                    C1F2(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(RdT.Fields("RGPallet").Value), "", RdT.Fields("RGPallet").Value)
                    C1F2(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(RdT.Fields("Codigo").Value), "", RdT.Fields("Codigo").Value) & " - " & IIf(IsDBNull(RdT.Fields("Descricao").Value), "", RdT.Fields("Descricao").Value)

                    ItView("OE") = ""

                    ' The pallet code is stored as the row's Descricao, following the same
                    ' key-in-Descricao pattern as the lot groupings.
                    ItView("Descricao") = IIf(IsDBNull(RdT.Fields("RGPallet").Value), "", RdT.Fields("RGPallet").Value)
                    ItView("Produto") = IIf(IsDBNull(RdT.Fields("Codigo").Value), "", RdT.Fields("Codigo").Value) & " - " & IIf(IsDBNull(RdT.Fields("Descricao").Value), "", RdT.Fields("Descricao").Value)

                ElseIf CbAgrupa.Text = "Cliente" Then
                    ' Header captions for the customer grouping. Column 2 stays blank here, unlike
                    ' the shipping-order grouping.
                    C1F2(0, 2) = ""
                    C1F2(0, 3) = "Cliente"


                    ' This runs one extra query per result row, so the time grows with the number
                    ' of groups. Only the first customer matching CodigoERP is read. InfoClien
                    ' begins with a line break, which makes the cell multi-line, and AutoSizeRow
                    ' further down grows the row to fit.
                    RdC = New ADODB.Recordset
                    ' A null CodigoERP is passed on as an empty string, so the lookup then
                    ' searches for customers whose CodigoERP is empty.
                    Sql = "select CNPJ,IE,Logradouro,Numero,Cidade,UF from clientes where CodigoERP = '" & DoubleApice(IIf(IsDBNull(RdT.Fields("CodigoERP").Value), "", RdT.Fields("CodigoERP").Value)) & "'"
                    ' A keyset cursor again, so RecordCount below gives the real number of
                    ' matching customers rather than -1.
                    RdC.Open(Sql, Db, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
                    ' With several customers sharing the CodigoERP, only the current record, the
                    ' first one returned, is read.
                    If RdC.RecordCount > 0 Then
                        ' The text starts with a line break and then adds three lines: "CNPJ: x
                        ' IE: y", "Endereço: street, number" and "Cidade: city - UF: state".
                        ' Appended to the name, this gives a four-line cell, and a null field just
                        ' leaves its label with an empty value.
                        InfoClien = vbNewLine &
                                    "CNPJ: " & IIf(IsDBNull(RdC.Fields("CNPJ").Value), "", RdC.Fields("CNPJ").Value) & "  IE: " & IIf(IsDBNull(RdC.Fields("IE").Value), "", RdC.Fields("IE").Value) & vbNewLine &
                                    "Endereço: " & IIf(IsDBNull(RdC.Fields("Logradouro").Value), "", RdC.Fields("Logradouro").Value) & ", " & IIf(IsDBNull(RdC.Fields("Numero").Value), "", RdC.Fields("Numero").Value) & vbNewLine &
                                    "Cidade: " & IIf(IsDBNull(RdC.Fields("Cidade").Value), "", RdC.Fields("Cidade").Value) & " - UF: " & IIf(IsDBNull(RdC.Fields("UF").Value), "", RdC.Fields("UF").Value)
                    Else
                        ' Without a matching customer, the cell shows only the grouped name, on a
                        ' single line.
                        InfoClien = ""
                    End If
                    ' Closed before the next iteration opens a new lookup, so no lookup recordset
                    ' stays open across rows.
                    RdC.Close()
                    RdC = Nothing

                    C1F2(C1F2.Rows.Count - 1, 2) = ""
                    ' The customer grouping shows the name followed by the detail lines, without
                    ' the CodigoERP prefix that the shipping-order grouping adds.
                    C1F2(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(RdT.Fields("RazaoSocial").Value), "", RdT.Fields("RazaoSocial").Value) & InfoClien
                    C1F2(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(RdT.Fields("Codigo").Value), "", RdT.Fields("Codigo").Value) & " - " & IIf(IsDBNull(RdT.Fields("Descricao").Value), "", RdT.Fields("Descricao").Value)

                    ItView("OE") = ""

                    ' The table receives the same multi-line text as the grid cell.
                    ItView("Descricao") = IIf(IsDBNull(RdT.Fields("RazaoSocial").Value), "", RdT.Fields("RazaoSocial").Value) & InfoClien
                    ItView("Produto") = IIf(IsDBNull(RdT.Fields("Codigo").Value), "", RdT.Fields("Codigo").Value) & " - " & IIf(IsDBNull(RdT.Fields("Descricao").Value), "", RdT.Fields("Descricao").Value)
                Else
                    ' Shipping-order grouping runs two lookups per row: the order's status by
                    ' NumeroOE, then the customer's details by CodigoERP. Only the first matching
                    ' record's status is used, and an order with no status shows an empty string.
                    RdC = New ADODB.Recordset
                    ' An inner join, so an order whose idStatusExpedicao has no match in
                    ' StatusExpedicao returns no record and leaves StsExp empty. A null NumeroOE
                    ' becomes an empty string in the comparison.
                    Sql = "select StatusExpedicao.StatusExpedicao from expedicao inner join statusExpedicao on " & vbNewLine &
                          "expedicao.idStatusExpedicao = StatusExpedicao.idStatusExpedicao" & vbNewLine &
                          "where expedicao.CodigoERP = '" & DoubleApice(IIf(IsDBNull(RdT.Fields("NumeroOE").Value), "", RdT.Fields("NumeroOE").Value)) & "'"
                    ' A keyset cursor so that RecordCount below is reliable.
                    RdC.Open(Sql, Db, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
                    If RdC.RecordCount > 0 Then
                        ' A null status name also gives an empty string, so in the grid cell it
                        ' looks the same as an order with no status record.
                        StsExp = IIf(IsDBNull(RdC.Fields("StatusExpedicao").Value), "", RdC.Fields("StatusExpedicao").Value)
                    Else
                        StsExp = ""
                    End If
                    ' Closed before RdC is reused for the customer lookup just below.
                    RdC.Close()
                    RdC = Nothing

                    ' The same customer lookup as in the customer grouping, so any change to its
                    ' columns or text layout must be made in both places.
                    RdC = New ADODB.Recordset
                    Sql = "select CNPJ,IE,Logradouro,Numero,Cidade,UF from clientes where CodigoERP = '" & DoubleApice(IIf(IsDBNull(RdT.Fields("CodigoERP").Value), "", RdT.Fields("CodigoERP").Value)) & "'"
                    ' Runs on the same connection, after the status lookup has been closed.
                    RdC.Open(Sql, Db, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
                    If RdC.RecordCount > 0 Then
                        InfoClien = vbNewLine &
                                    "CNPJ: " & IIf(IsDBNull(RdC.Fields("CNPJ").Value), "", RdC.Fields("CNPJ").Value) & "  IE: " & IIf(IsDBNull(RdC.Fields("IE").Value), "", RdC.Fields("IE").Value) & vbNewLine &
                                    "Endereço: " & IIf(IsDBNull(RdC.Fields("Logradouro").Value), "", RdC.Fields("Logradouro").Value) & ", " & IIf(IsDBNull(RdC.Fields("Numero").Value), "", RdC.Fields("Numero").Value) & vbNewLine &
                                    "Cidade: " & IIf(IsDBNull(RdC.Fields("Cidade").Value), "", RdC.Fields("Cidade").Value) & " - UF: " & IIf(IsDBNull(RdC.Fields("UF").Value), "", RdC.Fields("UF").Value)
                    Else
                        ' Without a match, the cell falls back to "CodigoERP - RazaoSocial" on a
                        ' single line.
                        InfoClien = ""
                    End If
                    RdC.Close()
                    ' Released before the grid cells are filled, so nothing from this row's
                    ' lookups stays open.
                    RdC = Nothing

                    ' Unlike the other groupings, the captions are set after the lookups. That
                    ' makes no difference, since the header and the cells are all written in the
                    ' same iteration.
                    C1F2(0, 2) = "Ordem Exp"
                    C1F2(0, 3) = "Cliente"

                    ' The order number and its status share one cell on two lines.
                    C1F2(C1F2.Rows.Count - 1, 2) = IIf(IsDBNull(RdT.Fields("NumeroOE").Value), "", RdT.Fields("NumeroOE").Value) & vbNewLine & StsExp
                    ' The cell is "CodigoERP - RazaoSocial" followed by the detail lines. A
                    ' customer missing from the left join shows " - " followed by any details
                    ' found for an empty code.
                    C1F2(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(RdT.Fields("CodigoERP").Value), "", RdT.Fields("CodigoERP").Value) & " - " & IIf(IsDBNull(RdT.Fields("RazaoSocial").Value), "", RdT.Fields("RazaoSocial").Value) & InfoClien
                    ' The product text is built the same way as in every other grouping.
                    C1F2(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(RdT.Fields("Codigo").Value), "", RdT.Fields("Codigo").Value) & " - " & IIf(IsDBNull(RdT.Fields("Descricao").Value), "", RdT.Fields("Descricao").Value)


                    ' The two-line order and status text is also stored in the table's OE column,
                    ' the only grouping that fills it.
                    ItView("OE") = IIf(IsDBNull(RdT.Fields("NumeroOE").Value), "", RdT.Fields("NumeroOE").Value) & vbNewLine & StsExp
                    ' Same key-in-Descricao pattern: the customer text, with its details, goes to
                    ' Descricao.
                    ItView("Descricao") = IIf(IsDBNull(RdT.Fields("CodigoERP").Value), "", RdT.Fields("CodigoERP").Value) & " - " & IIf(IsDBNull(RdT.Fields("RazaoSocial").Value), "", RdT.Fields("RazaoSocial").Value) & InfoClien
                    ItView("Produto") = IIf(IsDBNull(RdT.Fields("Codigo").Value), "", RdT.Fields("Codigo").Value) & " - " & IIf(IsDBNull(RdT.Fields("Descricao").Value), "", RdT.Fields("Descricao").Value)
                End If


                ' A null sum or count becomes 0. The grid, the data table and the running totals
                ' all read the same two fields, so they stay consistent.
                C1F2(C1F2.Rows.Count - 1, 5) = IIf(IsDBNull(RdT.Fields("TotPeso").Value), 0, RdT.Fields("TotPeso").Value)
                ' QtTot is the COUNT of labels in the group, so it is a whole number.
                C1F2(C1F2.Rows.Count - 1, 6) = IIf(IsDBNull(RdT.Fields("QtTot").Value), 0, RdT.Fields("QtTot").Value)

                ' Peso and Quant get the same values as grid columns 5 and 6, which keeps the
                ' table usable as a copy of the grid.
                ItView("Peso") = IIf(IsDBNull(RdT.Fields("TotPeso").Value), 0, RdT.Fields("TotPeso").Value)
                ' A null count becomes 0, matching the grid cell.
                ItView("Quant") = IIf(IsDBNull(RdT.Fields("QtTot").Value), 0, RdT.Fields("QtTot").Value)

                ' Runs after every cell is filled, so multi-line customer and order text fits the
                ' row height.
                C1F2.AutoSizeRow(C1F2.Rows.Count - 1)

                ' After this line, table row i matches grid row i + 1, because grid row 0 is the
                ' header.
                DsVendasS.Tables(0).Rows.Add(ItView)


                ' With three result rows, Maximum is 4 and the value goes 1, 2, 3, so it stays
                ' below the maximum.
                Contador = Contador + 1
                P1.Value = Contador

                ' IIf returns Object, so this addition is late-bound. Weight is summed as Double
                ' and piece count as Long.
                TotPeso = TotPeso + IIf(IsDBNull(RdT.Fields("TotPeso").Value), 0, RdT.Fields("TotPeso").Value)
                ' The late-bound addition converts the count to Long, so even very large totals
                ' stay whole numbers.
                TotQtTot = TotQtTot + IIf(IsDBNull(RdT.Fields("QtTot").Value), 0, RdT.Fields("QtTot").Value)
                ' Without this call the loop would never reach EOF and would keep adding rows for
                ' the same record.
                RdT.MoveNext()
            End While
        End If
        ' Closed whether or not any rows came back.
        RdT.Close()
        ' The recordset reference is dropped once it is closed, so the Catch block is not reached
        ' for it after this point.
        RdT = Nothing

        ' Reset to zero once the loop is done, whatever the row count.
        P1.Value = 0

        ' All lookups inside the loop share this connection, so it may only be closed after the
        ' loop ends.
        Db.Close()
        ' Set to Nothing after closing, so the Catch block's IsNot Nothing check skips it if a
        ' later step fails.
        Db = Nothing

        ' Paired with the BeginUpdate at the top. The grid repaints here with every new row at
        ' once.
        C1F2.EndUpdate()

        ' Restored only after the grid is redrawn, so the wait cursor covers the repaint too.
        Me.Cursor = Cursors.Default

        ' For example, rows with QtTot 10, 20 and 12 and TotPeso 100.5, 200 and 50.25 give "Total:
        ' 42 (Peso Total: 350.75 Kg)". N0 and N2 follow the current culture's separators, so
        ' 1234.5 kg shows as "1,234.50" under en-US and "1.234,50" under pt-BR.
        LblTotale.Text = "Total: " & Format(TotQtTot, "N0") & " (Peso Total: " & Format(TotPeso, "N2") & " Kg)"
        Catch
            ' RdC is only assigned in the customer and shipping-order groupings, so both the
            ' Nothing test and the state test are needed before closing it.
            If RdC IsNot Nothing AndAlso RdC.State <> ObjectStateEnum.adStateClosed Then RdC.Close()
            ' RdT may still be open if the failure happened inside the loop, or Nothing if it came
            ' before the main query or after its release.
            If RdT IsNot Nothing AndAlso RdT.State <> ObjectStateEnum.adStateClosed Then RdT.Close()
            ' The connection is closed even when the failure came from a lookup, so the next call
            ' starts with a fresh one from ConectarDB.
            If Db IsNot Nothing AndAlso Db.State <> ObjectStateEnum.adStateClosed Then Db.Close()
            ' Without this call the grid would stay in update mode and stop repainting after an
            ' error.
            C1F2.EndUpdate()
            ' The cursor is restored before rethrowing, so the form does not stay busy after a
            ' failure.
            Me.Cursor = Cursors.Default
            ' Throw without an argument rethrows the same exception with its original stack trace.
            ' The caller must handle it, and LblTotale keeps its previous text.
            Throw
        End Try
    End Sub

#End Region
End Class
