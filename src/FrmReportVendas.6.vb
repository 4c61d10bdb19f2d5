' Fills the C1F2 grid with a summary of sold labels from EstoqueVendido, grouped by product and by
' one of lot, pallet, client or a detailed client and expedition key, as chosen in CbAgrupa.
' CarregaSimplesNew first turns the form's filter controls into optional where-clause fragments.
' It then runs two aggregate queries on one connection, one reaching each label through
' ProducaoArc and one through Producao. Both result sets are appended in turn under one header,
' while weight and label-count totals build up across both passes. The SQL text differs by
' vDataBaseTipo only in distinct versus distinctrow, and the totals end up in LblTotale.
Imports System.Data.SqlClient
Imports vb = Microsoft.VisualBasic
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports System.Data.OleDb



Partial Public Class FrmReportVendas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refills C1F2 with one row per group of sold labels, read from two sources in turn: labels
    ''' joined through ProducaoArc first, then labels joined through Producao. Both passes share the
    ''' same filter fragments, grouping choice, grid and running totals, so the footer covers the
    ''' rows of both. A group that occurs in both sources shows as two separate grid rows, because
    ''' the code never merges them.
    ''' </summary>
    Private Sub CarregaSimplesNew()
        ' Reused for both queries. It is opened, read to EOF, closed and set to Nothing before
        ' being created again for the second pass.
        Dim Rst As ADODB.Recordset
        ' Each vCond* string is either empty or a fragment starting with " and ". Any subset of
        ' them can therefore be concatenated after the fixed where clause, in any combination,
        ' without extra joining logic.
        Dim strSQL, vCond As String
        ' The product filter exists in two forms because the first query joins ProducaoArc and the
        ' second joins Producao. Each fragment names the table of the query it is appended to, and
        ' using the wrong one would reference a table that query does not contain.
        Dim vCondProd As String
        Dim vCondProdArc As String
        Dim vCondCliente As String
        ' Split into two forms for the same reason as the product filter, since IdOrdemProd is
        ' read from ProducaoArc in the first query and from Producao in the second.
        Dim vCondOrdemProd As String
        Dim vCondOrdemProdArc As String
        ' Lot and RG pallet fragments name OrdemProd and Pallet, which both queries join, so one
        ' form of each serves both passes.
        Dim vCondLote As String
        Dim vCondRGPallet As String
        ' Progress counter within the current pass only. It restarts at zero for the second pass
        ' so P1 restarts too.
        Dim Lin As Long
        ' Sum of QtTot, the per-group label counts, over both passes. It is a count of labels, not
        ' of grid rows.
        Dim totLin As Long
        ' Sum of TotPeso over both passes, shown with two decimals and a Kg suffix in LblTotale.
        Dim vTotPeso As Double

        totLin = 0
        vTotPeso = 0

        ' Suspends grid repainting until EndUpdate near the end of the method, so the rows added
        ' from both queries are drawn once instead of row by row.
        C1F2.BeginUpdate()
        ' Clearing user data and cutting the row count to 1 drops every row left from a previous
        ' run but keeps row 0, the header that the loops below relabel.
        C1F2.Clear(ClearFlags.UserData)
        C1F2.Rows.Count = 1

        ' The header row is made taller than data rows, which each loop sets to 45.
        C1F2.Rows(0).Height = 55


        Dim Conn As ADODB.Connection

        ' This single connection serves both recordsets and is closed only after the second one
        ' has been read.
        Conn = ConectarDB()

        ' A blank or whitespace-only TxtOE means no expedition filter. Otherwise the text goes
        ' through DoubleApice and is placed inside single quotes as a literal compared with
        ' Expedicao.CodigoERP.
        If Trim(TxtOE.Text) = "" Then
            vCond = ""
        Else
            vCond = " and Expedicao.CodigoERP = '" & DoubleApice(TxtOE.Text) & "' "
        End If

        ' Index 0 of CbProduto counts as no filter, so only a selection from index 1 upward adds a
        ' condition. The CaricaCombo Valor is concatenated without quotes, so it is compared as a
        ' number against idProduto.
        If CbProduto.SelectedIndex > 0 Then
            vCondProd = " and producao.idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
            vCondProdArc = " and producaoArc.idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
        Else
            vCondProd = ""
            vCondProdArc = ""
        End If


        ' Zero or a negative xIdCliente means all clients. Str puts a leading space before a
        ' non-negative number, for example Str(42) gives " 42", which is harmless inside the SQL
        ' text.
        If xIdCliente > 0 Then
            vCondCliente = " and Expedicao.idClientes = " & Str(xIdCliente) & " "
        Else
            vCondCliente = ""
        End If

        ' Same index-0 rule as the product combo, applied to the production order list.
        If CbOrdemProd.SelectedIndex > 0 Then
            vCondOrdemProd = " and producao.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
            vCondOrdemProdArc = " and producaoArc.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
        Else
            vCondOrdemProd = ""
            vCondOrdemProdArc = ""
        End If

        ' The lot filter compares OrdemProd.Lote, reached by inner joins in both queries, so it
        ' narrows both passes the same way.
        If Trim(TxLote.Text) = "" Then
            vCondLote = ""
        Else
            vCondLote = " and OrdemProd.Lote = '" & DoubleApice(TxLote.Text) & "' "
        End If

        ' Pallet is left-joined, so without this filter labels with no pallet still count. With
        ' it, only labels whose joined Pallet row carries the given RGPallet remain, because a
        ' missing pallet gives a null RGPallet that fails the comparison.
        If Trim(TxtRGPallet.Text) <> "" Then
            vCondRGPallet = " and Pallet.RGPallet = '" & DoubleApice(TxtRGPallet.Text) & "' "
        Else
            vCondRGPallet = ""
        End If

        ' The progress bar starts empty. Its Maximum is set only once a record count is known.
        P1.Value = 0

        ' Lin starts at zero for the first pass. It is reset again before the second.
        Lin = 0


        ' CbAgrupa.Text picks the grouping column: "Lote" uses OrdemProd.Lote, "Pallet" uses
        ' Pallet.RGPallet and "Cliente" uses Clientes.RazaoSocial. Any other text, including an
        ' empty one, falls to the detailed grouping by client code, client name and expedition
        ' number. Every grouping also splits by product code and description, so a lot holding two
        ' products yields two rows.
        If CbAgrupa.Text = "Lote" Then

            ' vDataBaseTipo selects the dialect. "SQLServer" gets distinct, while "MySQL" and any
            ' other value get distinctrow. Joins, filters and grouping are otherwise identical in
            ' the three strings, so a change to one must be copied to the other two.
            If vDataBaseTipo = "MySQL" Then
                ' Each query sums EstoqueVendido.Peso and counts EstoqueVendido.Etiqueta per
                ' group. Inner joins to ProducaoArc, OrdemProd, Expedicao and Produtos drop sold
                ' labels lacking any of those rows, while Clientes and Pallet are left joins that
                ' only leave their columns null. Both ends of the DtDal to DtAl range are
                ' inclusive and are sent as "yyyy-MM-dd HH:mm:ss" text, and only rows with
                ' ProducaoArc.Conferido = 1 count.
                strSQL = "select distinctrow OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, " &
                    "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" &
                    vbCrLf & "from " & vbCrLf & "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" &
                    vbCrLf & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" &
                    vbCrLf & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " &
                    vbCrLf & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " &
                    " and ProducaoArc.Conferido = 1 " &
                    vCond & vCondProdArc & vCondCliente & vCondOrdemProdArc & vCondLote & vCondRGPallet & " group by " &
                    " OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                ' Same text as the MySQL branch apart from distinct in place of distinctrow.
                strSQL = "select distinct OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, " &
                    "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" &
                    vbCrLf & "from " & vbCrLf & "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" &
                    vbCrLf & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" &
                    vbCrLf & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " &
                    vbCrLf & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " &
                    " and ProducaoArc.Conferido = 1 " &
                    vCond & vCondProdArc & vCondCliente & vCondOrdemProdArc & vCondLote & vCondRGPallet & " group by " &
                    " OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao"
            Else
                ' Fallback for any other vDataBaseTipo. The text matches the MySQL branch, written
                ' with leading continuation operators.
                strSQL = "select distinctrow OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, " &
                    "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf & "from " & vbCrLf _
                      & "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf _
                      & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf _
                      & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf _
                      & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " _
                      & " and ProducaoArc.Conferido = 1 " _
                      & vCond & vCondProdArc & vCondCliente & vCondOrdemProdArc & vCondLote & vCondRGPallet & " group by " _
                      & " OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao"
            End If

        ElseIf CbAgrupa.Text = "Pallet" Then

            If vDataBaseTipo = "MySQL" Then
                ' Grouping by RGPallet gathers labels that have no pallet into one null-RGPallet
                ' group per product. The reading loop shows that group with an empty cell in
                ' column 3.
                strSQL = "select distinctrow Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, " &
                    "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" &
                    vbCrLf & "from " & vbCrLf & "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" &
                    vbCrLf & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" &
                    vbCrLf & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " &
                    vbCrLf & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " &
                    " and ProducaoArc.Conferido = 1 " &
                    vCond & vCondProdArc & vCondCliente & vCondOrdemProdArc & vCondLote & vCondRGPallet & " group by " &
                    " Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                ' Same text as the MySQL branch apart from distinct.
                strSQL = "select distinct Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, " &
                    "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" &
                    vbCrLf & "from " & vbCrLf & "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" &
                    vbCrLf & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" &
                    vbCrLf & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " &
                    vbCrLf & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " &
                    " and ProducaoArc.Conferido = 1 " &
                    vCond & vCondProdArc & vCondCliente & vCondOrdemProdArc & vCondLote & vCondRGPallet & " group by " &
                    " Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao"
            Else
                ' Fallback text for other database types, matching the MySQL branch.
                strSQL = "select distinctrow Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, " &
                    "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf & "from " & vbCrLf _
                      & "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf _
                      & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf _
                      & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf _
                      & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " _
                      & " and ProducaoArc.Conferido = 1 " _
                      & vCond & vCondProdArc & vCondCliente & vCondOrdemProdArc & vCondLote & vCondRGPallet & " group by " _
                      & " Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao"
            End If

        ElseIf CbAgrupa.Text = "Cliente" Then

            If vDataBaseTipo = "MySQL" Then
                ' Grouping by RazaoSocial alone means two clients with the same name share one
                ' row. Expeditions with no matching Clientes row form a single null-name group per
                ' product.
                strSQL = "select distinctrow Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, " &
                   "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" &
                   vbCrLf & "from " & vbCrLf & "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" &
                   vbCrLf & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" &
                   vbCrLf & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " &
                   vbCrLf & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " &
                   " and ProducaoArc.Conferido = 1 " &
                   vCond & vCondProdArc & vCondCliente & vCondOrdemProdArc & vCondLote & vCondRGPallet & " group by " &
                   " Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                ' Same text as the MySQL branch apart from distinct.
                strSQL = "select distinct Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, " &
                   "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" &
                   vbCrLf & "from " & vbCrLf & "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" &
                   vbCrLf & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" &
                   vbCrLf & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " &
                   vbCrLf & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " &
                   " and ProducaoArc.Conferido = 1 " &
                   vCond & vCondProdArc & vCondCliente & vCondOrdemProdArc & vCondLote & vCondRGPallet & " group by " &
                   " Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao"
            Else
                ' Fallback text for other database types, matching the MySQL branch.
                strSQL = "select distinctrow Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, " _
                       & "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf & "from " & vbCrLf _
                       & "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf _
                       & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf _
                       & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf _
                       & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " _
                       & " and ProducaoArc.Conferido = 1 " _
                       & vCond & vCondProdArc & vCondCliente & vCondOrdemProdArc & vCondLote & vCondRGPallet & " group by " _
                       & " Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao"

            End If

        Else

            If vDataBaseTipo = "MySQL" Then
                ' Expedicao.CodigoERP is aliased NumeroOE because Clientes.CodigoERP is also
                ' selected. The reading loop tells them apart by the field names "NumeroOE" and
                ' "CodigoERP", so neither name may change without updating both loops.
                strSQL = "select distinctrow Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, " &
                   "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" &
                   vbCrLf & "from " & vbCrLf & "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" &
                   vbCrLf & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" &
                   vbCrLf & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " &
                   vbCrLf & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " &
                   " and ProducaoArc.Conferido = 1 " &
                   vCond & vCondProdArc & vCondCliente & vCondOrdemProdArc & vCondLote & vCondRGPallet & " group by " &
                   " Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                ' Same text as the MySQL branch apart from distinct.
                strSQL = "select distinct Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, " &
                   "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" &
                   vbCrLf & "from " & vbCrLf & "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" &
                   vbCrLf & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" &
                   vbCrLf & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " &
                   vbCrLf & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " &
                   " and ProducaoArc.Conferido = 1 " &
                   vCond & vCondProdArc & vCondCliente & vCondOrdemProdArc & vCondLote & vCondRGPallet & " group by " &
                   " Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao"
            Else
                ' Fallback text for other database types, matching the MySQL branch.
                strSQL = "select distinctrow Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, " _
                       & "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf & "from " & vbCrLf _
                       & "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf _
                       & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf _
                       & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf _
                       & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " _
                       & " and ProducaoArc.Conferido = 1 " _
                       & vCond & vCondProdArc & vCondCliente & vCondOrdemProdArc & vCondLote & vCondRGPallet & " group by " _
                       & " Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao"
            End If

        End If


        ' The wait cursor covers both queries and the grid fill. It is restored after EndUpdate.
        Me.Cursor = Cursors.WaitCursor

        Rst = New ADODB.Recordset
        ' A keyset cursor lets RecordCount return the real row count, which the check below
        ' depends on. With a forward-only cursor ADO reports -1, and the loop would be skipped
        ' entirely.
        Rst.Open(strSQL, Conn, ADODB.CursorTypeEnum.adOpenKeyset, _
                 ADODB.LockTypeEnum.adLockUnspecified)

        ' With no rows, this pass adds nothing and the totals stay as they were. The recordset is
        ' still closed below.
        If Rst.RecordCount > 0 Then
            ' Maximum is set one above the row count, so P1.Value, which climbs to RecordCount,
            ' never exceeds it. For example, 3 rows give Maximum 4 and the values 1, 2 and 3.
            P1.Maximum = Rst.RecordCount + 1
            Do While Not Rst.EOF

                ' Each record becomes a new last row, which every C1F2.Rows.Count - 1 index below
                ' addresses.
                C1F2.Rows.Add()
                ' Header cells 2 and 3 are relabelled on every record to match the grouping.
                ' Column 2 stays blank except in the detailed grouping, where it holds the
                ' expedition number.
                If CbAgrupa.Text = "Lote" Then
                    C1F2.Item(0, 2) = ""
                    C1F2.Item(0, 3) = "Lote"
                    C1F2.Item(C1F2.Rows.Count - 1, 2) = ""
                    ' DBNull becomes an empty string so the cell never receives DBNull, which
                    ' means a null lot shows blank.
                    C1F2.Item(C1F2.Rows.Count - 1, 3) = vb.IIf(IsDBNull(Rst("Lote").Value), "", Rst("Lote").Value)
                    ' Column 4 joins product code and description with " - ". A null part leaves
                    ' only its own side blank, so code "P10" with a null description shows "P10 -
                    ' ".
                    C1F2.Item(C1F2.Rows.Count - 1, 4) = vb.IIf(IsDBNull(Rst("Codigo").Value), "", Rst("Codigo").Value) & " - " & vb.IIf(IsDBNull(Rst("Descricao").Value), "", Rst("Descricao").Value)
                ElseIf CbAgrupa.Text = "Pallet" Then
                    C1F2.Item(0, 2) = ""
                    C1F2.Item(0, 3) = "RG Pallet"
                    C1F2.Item(C1F2.Rows.Count - 1, 2) = ""
                    ' A label without a pallet arrives here with a null RGPallet and shows as
                    ' blank.
                    C1F2.Item(C1F2.Rows.Count - 1, 3) = vb.IIf(IsDBNull(Rst("RGPallet").Value), "", Rst("RGPallet").Value)
                    C1F2.Item(C1F2.Rows.Count - 1, 4) = vb.IIf(IsDBNull(Rst("Codigo").Value), "", Rst("Codigo").Value) & " - " & vb.IIf(IsDBNull(Rst("Descricao").Value), "", Rst("Descricao").Value)
                ElseIf CbAgrupa.Text = "Cliente" Then
                    C1F2.Item(0, 2) = ""
                    C1F2.Item(0, 3) = "Cliente"
                    C1F2.Item(C1F2.Rows.Count - 1, 2) = ""
                    ' The client name alone goes in column 3. The client code is only selected by
                    ' the detailed grouping.
                    C1F2.Item(C1F2.Rows.Count - 1, 3) = vb.IIf(IsDBNull(Rst("RazaoSocial").Value), "", Rst("RazaoSocial").Value)
                    C1F2.Item(C1F2.Rows.Count - 1, 4) = vb.IIf(IsDBNull(Rst("Codigo").Value), "", Rst("Codigo").Value) & " - " & vb.IIf(IsDBNull(Rst("Descricao").Value), "", Rst("Descricao").Value)
                Else
                    C1F2.Item(0, 2) = "Ordem Exp"
                    C1F2.Item(0, 3) = "Cliente"
                    ' Column 2 is filled only in this grouping, from the NumeroOE alias of
                    ' Expedicao.CodigoERP.
                    C1F2.Item(C1F2.Rows.Count - 1, 2) = vb.IIf(IsDBNull(Rst("NumeroOE").Value), "", Rst("NumeroOE").Value)
                    ' Client cell reads "code - name". A code of "C7" with a null name gives "C7 -
                    ' ".
                    C1F2.Item(C1F2.Rows.Count - 1, 3) = vb.IIf(IsDBNull(Rst("CodigoERP").Value), "", Rst("CodigoERP").Value) & " - " & vb.IIf(IsDBNull(Rst("RazaoSocial").Value), "", Rst("RazaoSocial").Value)
                    C1F2.Item(C1F2.Rows.Count - 1, 4) = vb.IIf(IsDBNull(Rst("Codigo").Value), "", Rst("Codigo").Value) & " - " & vb.IIf(IsDBNull(Rst("Descricao").Value), "", Rst("Descricao").Value)
                End If

                ' Numeric columns default to 0 on null, with total weight in column 5 and label
                ' count in column 6.
                C1F2.Item(C1F2.Rows.Count - 1, 5) = vb.IIf(IsDBNull(Rst("TotPeso").Value), 0, Rst("TotPeso").Value)
                C1F2.Item(C1F2.Rows.Count - 1, 6) = vb.IIf(IsDBNull(Rst("QtTot").Value), 0, Rst("QtTot").Value)

                ' Column 0 of each data row shows the image taken from Button1 at fill time.
                C1F2.SetCellImage(C1F2.Rows.Count - 1, 0, Button1.Image)

                ' Fixed data row height, smaller than the header's 55.
                C1F2.Rows(C1F2.Rows.Count - 1).Height = 45
                Lin = Lin + 1
                ' Advances the bar one step per record. Lin never reaches the Maximum of
                ' RecordCount + 1.
                P1.Value = Lin

                ' Totals use the same null-to-zero rule as the cells. For example, groups of 12.5
                ' kg with 3 labels and 7.5 kg with 2 labels leave vTotPeso at 20 and totLin at 5.
                vTotPeso = vTotPeso + vb.IIf(IsDBNull(Rst("TotPeso").Value), 0, Rst("TotPeso").Value)
                totLin = totLin + vb.IIf(IsDBNull(Rst("QtTot").Value), 0, Rst("QtTot").Value)
                ' MoveNext must stay the last step of the loop body, because without it EOF is
                ' never reached.
                Rst.MoveNext()
            Loop
        End If

        ' The first recordset is released before the variable is reused. The connection stays open
        ' for the second query.
        Rst.Close()
        Rst = Nothing


        ' Second pass with the same grouping and dialect choices, but each label is joined through
        ' Producao instead of ProducaoArc and Producao.Conferido = 1 is the check. The twelve
        ' strings here mirror the twelve above and must keep the same output field names, since
        ' the second reading loop reads them identically.
        If CbAgrupa.Text = "Lote" Then

            If vDataBaseTipo = "MySQL" Then
                ' The Producao forms vCondProd and vCondOrdemProd are appended here. The Arc
                ' fragments name ProducaoArc, which this query does not join.
                strSQL = "select distinctrow OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, " &
                    "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" &
                    vbCrLf & "from " & vbCrLf & "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" &
                    vbCrLf & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" &
                    vbCrLf & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " &
                    vbCrLf & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " &
                    vCond & vCondProd & vCondCliente & vCondOrdemProd & vCondLote & vCondRGPallet & " group by " &
                    " OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                ' Same text as the MySQL branch apart from distinct.
                strSQL = "select distinct OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, " &
                    "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" &
                    vbCrLf & "from " & vbCrLf & "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" &
                    vbCrLf & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" &
                    vbCrLf & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " &
                    vbCrLf & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " &
                    vCond & vCondProd & vCondCliente & vCondOrdemProd & vCondLote & vCondRGPallet & " group by " &
                    " OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao"
            Else
                ' Fallback text for other database types, matching the MySQL branch.
                strSQL = "select distinctrow OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, " &
                    "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf & "from " & vbCrLf _
                    & "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf _
                    & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf _
                    & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf _
                    & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " _
                    & vCond & vCondProd & vCondCliente & vCondOrdemProd & vCondLote & vCondRGPallet & " group by " _
                    & " OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao"
            End If

        ElseIf CbAgrupa.Text = "Pallet" Then

            If vDataBaseTipo = "MySQL" Then
                ' Pallet grouping over the Producao join. Labels with no pallet again form a
                ' blank-RGPallet group per product.
                strSQL = "select distinctrow Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, " &
                    "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" &
                    vbCrLf & "from " & vbCrLf & "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" &
                    vbCrLf & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" &
                    vbCrLf & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " &
                    vbCrLf & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " &
                    vCond & vCondProd & vCondCliente & vCondOrdemProd & vCondLote & vCondRGPallet & " group by " &
                    " Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                ' Same text as the MySQL branch apart from distinct.
                strSQL = "select distinct Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, " &
                    "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" &
                    vbCrLf & "from " & vbCrLf & "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" &
                    vbCrLf & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" &
                    vbCrLf & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " &
                    vbCrLf & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " &
                    vCond & vCondProd & vCondCliente & vCondOrdemProd & vCondLote & vCondRGPallet & " group by " &
                    " Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao"
            Else
                ' Fallback text for other database types, matching the MySQL branch.
                strSQL = "select distinctrow Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, " &
                    "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf & "from " & vbCrLf _
                    & "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf _
                    & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf _
                    & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf _
                    & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " _
                    & vCond & vCondProd & vCondCliente & vCondOrdemProd & vCondLote & vCondRGPallet & " group by " _
                    & " Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao"
            End If

        ElseIf CbAgrupa.Text = "Cliente" Then

            If vDataBaseTipo = "MySQL" Then
                ' Client-name grouping over the Producao join, with the same merging of equal
                ' names as the first pass.
                strSQL = "select distinctrow Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, " &
                    "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" &
                    vbCrLf & "from " & vbCrLf & "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" &
                    vbCrLf & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" &
                    vbCrLf & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " &
                    vbCrLf & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " &
                    vCond & vCondProd & vCondCliente & vCondOrdemProd & vCondLote & vCondRGPallet & " group by " &
                    " Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                ' Same text as the MySQL branch apart from distinct.
                strSQL = "select distinct Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, " &
                    "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" &
                    vbCrLf & "from " & vbCrLf & "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" &
                    vbCrLf & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" &
                    vbCrLf & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " &
                    vbCrLf & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " &
                    vCond & vCondProd & vCondCliente & vCondOrdemProd & vCondLote & vCondRGPallet & " group by " &
                    " Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao"
            Else
                ' Fallback text for other database types, matching the MySQL branch.
                strSQL = "select distinctrow Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, " _
                      & "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf & "from " & vbCrLf _
                      & "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf _
                      & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf _
                      & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf _
                      & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " _
                      & vCond & vCondProd & vCondCliente & vCondOrdemProd & vCondLote & vCondRGPallet & " group by " _
                      & " Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao"
            End If

        Else

            If vDataBaseTipo = "MySQL" Then
                ' Detailed grouping over the Producao join. The NumeroOE alias is kept so the loop
                ' can read the expedition number separately from the client's CodigoERP.
                strSQL = "select distinctrow Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, " &
                    "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" &
                    vbCrLf & "from " & vbCrLf & "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" &
                    vbCrLf & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" &
                    vbCrLf & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " &
                    vbCrLf & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " &
                    vCond & vCondProd & vCondCliente & vCondOrdemProd & vCondLote & vCondRGPallet & " group by " &
                    " Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                ' Same text as the MySQL branch apart from distinct.
                strSQL = "select distinct Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, " &
                         "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" &
                         vbCrLf & "from " & vbCrLf & "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" &
                         vbCrLf & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" &
                         vbCrLf & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " &
                         vbCrLf & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " &
                         vCond & vCondProd & vCondCliente & vCondOrdemProd & vCondLote & vCondRGPallet & " group by " &
                         " Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao"
            Else
                ' Fallback text for other database types, matching the MySQL branch.
                strSQL = "select distinctrow Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, " _
                       & "sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot" & vbCrLf & "from " & vbCrLf _
                       & "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf _
                       & "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf _
                       & "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf _
                       & "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " _
                       & vCond & vCondProd & vCondCliente & vCondOrdemProd & vCondLote & vCondRGPallet & " group by " _
                       & " Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao"
            End If

        End If


        Rst = New ADODB.Recordset
        ' Opened on the same connection with the same keyset cursor, so RecordCount is again a
        ' real count.
        Rst.Open(strSQL, Conn, ADODB.CursorTypeEnum.adOpenKeyset, _
                 ADODB.LockTypeEnum.adLockUnspecified)
        ' Progress restarts for the second pass while the grid keeps the rows of the first.
        P1.Value = 0

        If Rst.RecordCount > 0 Then
            ' Maximum is recomputed from this pass's own row count, one above it as in the first
            ' pass.
            P1.Maximum = Rst.RecordCount + 1
            ' Lin restarts at 0 so P1.Value tracks only this pass and stays below the new Maximum.
            Lin = 0
            Do While Not Rst.EOF

                ' Rows from this pass go after those of the first, without sorting or merging. The
                ' same group key can therefore appear twice, once per source.
                C1F2.Rows.Add()
                ' The cell layout must match the first loop exactly, because both passes write to
                ' the same columns under one shared header.
                If CbAgrupa.Text = "Lote" Then
                    C1F2.Item(0, 2) = ""
                    C1F2.Item(0, 3) = "Lote"
                    C1F2.Item(C1F2.Rows.Count - 1, 2) = ""
                    C1F2.Item(C1F2.Rows.Count - 1, 3) = vb.IIf(IsDBNull(Rst("Lote").Value), "", Rst("Lote").Value)
                    C1F2.Item(C1F2.Rows.Count - 1, 4) = vb.IIf(IsDBNull(Rst("Codigo").Value), "", Rst("Codigo").Value) & " - " & vb.IIf(IsDBNull(Rst("Descricao").Value), "", Rst("Descricao").Value)
                ElseIf CbAgrupa.Text = "Pallet" Then
                    C1F2.Item(0, 2) = ""
                    C1F2.Item(0, 3) = "RG Pallet"
                    C1F2.Item(C1F2.Rows.Count - 1, 2) = ""
                    C1F2.Item(C1F2.Rows.Count - 1, 3) = vb.IIf(IsDBNull(Rst("RGPallet").Value), "", Rst("RGPallet").Value)
                    C1F2.Item(C1F2.Rows.Count - 1, 4) = vb.IIf(IsDBNull(Rst("Codigo").Value), "", Rst("Codigo").Value) & " - " & vb.IIf(IsDBNull(Rst("Descricao").Value), "", Rst("Descricao").Value)
                ElseIf CbAgrupa.Text = "Cliente" Then
                    C1F2.Item(0, 2) = ""
                    C1F2.Item(0, 3) = "Cliente"
                    C1F2.Item(C1F2.Rows.Count - 1, 2) = ""
                    C1F2.Item(C1F2.Rows.Count - 1, 3) = vb.IIf(IsDBNull(Rst("RazaoSocial").Value), "", Rst("RazaoSocial").Value)
                    C1F2.Item(C1F2.Rows.Count - 1, 4) = vb.IIf(IsDBNull(Rst("Codigo").Value), "", Rst("Codigo").Value) & " - " & vb.IIf(IsDBNull(Rst("Descricao").Value), "", Rst("Descricao").Value)
                Else
                    C1F2.Item(0, 2) = "Ordem Exp"
                    C1F2.Item(0, 3) = "Cliente"
                    ' Column 2 again carries the expedition number only in the detailed grouping.
                    C1F2.Item(C1F2.Rows.Count - 1, 2) = vb.IIf(IsDBNull(Rst("NumeroOE").Value), "", Rst("NumeroOE").Value)
                    C1F2.Item(C1F2.Rows.Count - 1, 3) = vb.IIf(IsDBNull(Rst("CodigoERP").Value), "", Rst("CodigoERP").Value) & " - " & vb.IIf(IsDBNull(Rst("RazaoSocial").Value), "", Rst("RazaoSocial").Value)
                    C1F2.Item(C1F2.Rows.Count - 1, 4) = vb.IIf(IsDBNull(Rst("Codigo").Value), "", Rst("Codigo").Value) & " - " & vb.IIf(IsDBNull(Rst("Descricao").Value), "", Rst("Descricao").Value)
                End If

                ' Same null-to-zero defaults for weight and count as in the first pass.
                C1F2.Item(C1F2.Rows.Count - 1, 5) = vb.IIf(IsDBNull(Rst("TotPeso").Value), 0, Rst("TotPeso").Value)
                C1F2.Item(C1F2.Rows.Count - 1, 6) = vb.IIf(IsDBNull(Rst("QtTot").Value), 0, Rst("QtTot").Value)

                ' Same Button1 image in column 0 as the first pass's rows.
                C1F2.SetCellImage(C1F2.Rows.Count - 1, 0, Button1.Image)

                ' Same data row height as the first pass.
                C1F2.Rows(C1F2.Rows.Count - 1).Height = 45
                Lin = Lin + 1
                P1.Value = Lin
                ' Adds to totals that already hold the first pass's sums, so the footer reflects
                ' both sources together.
                vTotPeso = vTotPeso + vb.IIf(IsDBNull(Rst("TotPeso").Value), 0, Rst("TotPeso").Value)
                totLin = totLin + vb.IIf(IsDBNull(Rst("QtTot").Value), 0, Rst("QtTot").Value)
                ' Must remain the last step of the loop body so EOF is eventually reached.
                Rst.MoveNext()
            Loop
        End If

        ' The second recordset is closed before the connection it was opened on.
        Rst.Close()
        Rst = Nothing


        ' The progress bar is emptied once both passes are done.
        P1.Value = 0

        ' The connection closes only here, after both recordsets have been closed.
        Conn.Close()
        Conn = Nothing


        ' Pairs with BeginUpdate at the start, so the grid repaints once with every row from both
        ' passes.
        C1F2.EndUpdate()

        Me.Cursor = Cursors.Default

        ' The footer shows both passes' totals, with N0 for a whole label count and N2 for a
        ' two-decimal weight. For example, totLin 1234 and vTotPeso 5678.5 give "Total: 1,234
        ' (Peso Total: 5,678.50 Kg)" under a culture using comma grouping and a point decimal.
        LblTotale.Text = "Total: " & Format(totLin, "N0") & " (Peso Total: " & Format(vTotPeso, "N2") & " Kg)"

    End Sub
End Class
