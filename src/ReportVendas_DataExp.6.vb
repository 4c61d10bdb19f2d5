' Fills the C1F2 grid with shipped-stock totals for the date range DtDal to DtAl, each row showing
' summed weight and a label count for one group key plus product. The group key is picked by
' CbAgrupa: lot, pallet, client, or, for any other text, client plus shipping order. The filter
' fragments built from the form controls are shared by two queries run one after the other on one
' connection. The first reads labels matched in ProducaoArc and the second labels matched in
' Producao, both limited to Conferido = 1. Both passes append rows to the same grid and add into
' the same running totals, which end up in LblTotale.
Partial Class ReportVendas_DataExp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; it reads the form's filter controls, the xIdCliente
    ''' field and vDataBaseTipo, and writes to C1F2, P1, LblTotale and the form cursor. The order is
    ''' fixed: reset the grid, build the filters, run the archive pass, run the current-production
    ''' pass, then close the connection, resume painting and show the totals. Reordering the passes
    ''' changes only the row order, not the totals.
    ''' </summary>
    Private Sub CarregaSimplesNew()
        Dim RsEst As ADODB.Recordset
        ' Each filter fragment is either empty or starts with " and " and ends with a space, so
        ' any mix of them can be appended after the Conferido condition in any order. Product and
        ' order filters have two forms because the production table's name differs between the
        ' passes.
        Dim Sql, SqlPrd, SqlCli, SqlOrdProd, SqlOE, SqlPrdArc, SqlOrdProdArc, SqlLote, SqlPallet As String
        ' Counts the records handled in the current pass and drives the progress bar P1.
        Dim K As Long
        ' Running sum of the QtTot label counts over both passes; it feeds the first number in
        ' LblTotale.
        Dim TotPeS As Long = 0
        ' Running sum of the TotPeso weights over both passes; it feeds the "Peso Total" figure in
        ' LblTotale.
        Dim TotRS As Double = 0
        ' Stops grid repainting while rows are added; the matching EndUpdate comes only after both
        ' passes.
        C1F2.BeginUpdate()
        ' Clears cell content only, so the grid's column setup and styles stay in place for the
        ' new rows.
        C1F2.Clear(C1.Win.C1FlexGrid.ClearFlags.Content)
        ' Keeps row 0 as the header row; every data row is appended after it, so data starts at
        ' index 1.
        C1F2.Rows.Count = 1
        C1F2.Rows(0).Height = 55

        ' The one connection serves both queries and is closed near the end of the method.
        Dim CnEst As ADODB.Connection = ConectarDB()

        ' Blank or whitespace-only text means no shipping-order filter. The test trims the text,
        ' but the fragment uses the untrimmed text, so leading or trailing spaces become part of
        ' the compared literal.
        If TxtOE.Text.Trim = "" Then
            SqlOE = ""
        Else
            ' The text goes through DoubleApice before being put between single quotes; for input
            ' 123 the fragment is " and Expedicao.CodigoERP = '123' ".
            SqlOE = " and Expedicao.CodigoERP = '" & DoubleApice(TxtOE.Text) & "' "
        End If

        ' SelectedIndex of -1 (nothing chosen) or 0 (first entry) both leave products unfiltered,
        ' so the first list entry acts as "all products".
        If CbProduto.SelectedIndex <= 0 Then
            SqlPrd = ""
            SqlPrdArc = ""
        Else
            ' Valor is concatenated without quotes, so it is compared as a bare value; for Valor
            ' 17 this gives " and producao.idProduto =  17 ". This form goes to the second pass,
            ' which joins Producao.
            SqlPrd = " and producao.idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
            ' The same product filter written against ProducaoArc, for the first pass.
            SqlPrdArc = " and producaoArc.idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
        End If

        ' A client id of zero or below leaves clients unfiltered.
        If xIdCliente > 0 Then
            ' Str puts a leading space before non-negative numbers, so Str(42) gives " 42"; the
            ' extra space is harmless inside the SQL.
            SqlCli = " and Expedicao.idClientes = " & Str(xIdCliente) & " "
        Else
            SqlCli = ""
        End If


        ' Same pattern as the product filter: index 0 or -1 means every production order.
        If CbOrdemProd.SelectedIndex <= 0 Then
            SqlOrdProd = ""
            SqlOrdProdArc = ""
        Else
            ' The Producao form is used by the second pass; the ProducaoArc form on the next line
            ' is used by the first.
            SqlOrdProd = " and producao.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
            SqlOrdProdArc = " and producaoArc.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
        End If

        ' The lot filter targets OrdemProd, which both passes join, so one fragment serves both.
        If TxLote.Text.Trim = "" Then
            SqlLote = ""
        Else
            ' The lot text is put between quotes after DoubleApice, just like the shipping-order
            ' filter.
            SqlLote = " and OrdemProd.Lote = '" & DoubleApice(TxLote.Text) & "' "
        End If

        ' Pallet is left-joined, so labels without a pallet have a null RGPallet and fail this
        ' equality; setting a pallet filter therefore also drops all unpalletised labels.
        If TxtRGPallet.Text.Trim <> "" Then
            SqlPallet = " and Pallet.RGPallet = '" & DoubleApice(TxtRGPallet.Text) & "' "
        Else
            SqlPallet = ""
        End If

        ' Restarts the progress bar before the first pass fills it again.
        P1.Value = 0
        K = 0

        ' The grouping is chosen by exact text match on CbAgrupa; any text other than "Lote",
        ' "Pallet" or "Cliente" falls to the detailed client and shipping-order grouping in the
        ' last Else.
        If CbAgrupa.Text = "Lote" Then
            ' vDataBaseTipo only changes the DISTINCT keyword: "SQLServer" gets distinct, while
            ' "MySQL" and every other value get the identical distinctrow text. Because every
            ' non-aggregate column is also in the group by, each result row is already unique per
            ' group, and the keyword does not change the result.
            If vDataBaseTipo = "MySQL" Then
                ' The inner joins keep only sold labels that have an archived production record,
                ' its production order, a shipment and a product. Client and pallet are
                ' left-joined, so missing ones come back as null. Both date bounds are inclusive
                ' and formatted with 24-hour time, so a range ending at 23:59:59 keeps labels
                ' stamped at that second.
                Sql = "select distinctrow OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlOE & SqlPrdArc & SqlCli & SqlOrdProdArc & SqlLote & SqlPallet & " group by  OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                ' The SQL Server form of the lot query; it differs from the others only in the
                ' DISTINCT keyword.
                Sql = "select distinct OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlOE & SqlPrdArc & SqlCli & SqlOrdProdArc & SqlLote & SqlPallet & " group by  OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao"
            Else
                ' The fallback for any other database type; its text is the same as the MySQL
                ' branch.
                Sql = "select distinctrow OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlOE & SqlPrdArc & SqlCli & SqlOrdProdArc & SqlLote & SqlPallet & " group by  OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao"
            End If
            'Cliente não tem para o BOX,pois o Box passa antes da finalizaçao da Etiqueta, pois o Pesador necessita passar  a etiqueta de produção 
        ElseIf CbAgrupa.Text = "Pallet" Then
            ' Grouping by pallet: labels with no pallet collect under a null RGPallet, which the
            ' grid later shows as a blank key.
            If vDataBaseTipo = "MySQL" Then
                Sql = "select distinctrow Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlOE & SqlPrdArc & SqlCli & SqlOrdProdArc & SqlLote & SqlPallet & " group by  Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                ' The SQL Server form of the pallet query; only the DISTINCT keyword differs.
                Sql = "select distinct Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlOE & SqlPrdArc & SqlCli & SqlOrdProdArc & SqlLote & SqlPallet & " group by  Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao"
            Else
                Sql = "select distinctrow Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlOE & SqlPrdArc & SqlCli & SqlOrdProdArc & SqlLote & SqlPallet & " group by  Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao"
            End If
        ElseIf CbAgrupa.Text = "Cliente" Then
            ' Grouping by client name: shipments whose client row is missing group under a null
            ' RazaoSocial and show blank.
            If vDataBaseTipo = "MySQL" Then
                Sql = "select distinctrow Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlOE & SqlPrdArc & SqlCli & SqlOrdProdArc & SqlLote & SqlPallet & " group by  Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                Sql = "select distinct Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlOE & SqlPrdArc & SqlCli & SqlOrdProdArc & SqlLote & SqlPallet & " group by  Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao"
            Else
                Sql = "select distinctrow Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlOE & SqlPrdArc & SqlCli & SqlOrdProdArc & SqlLote & SqlPallet & " group by  Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao"
            End If
        Else

            ' The detailed grouping splits totals by client code, client name, shipping order and
            ' product.
            If vDataBaseTipo = "MySQL" Then
                ' Both Clientes and Expedicao have a CodigoERP column. The shipment's is aliased
                ' NumeroOE, so in the recordset the field "CodigoERP" refers to the client's code.
                Sql = "select distinctrow Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlOE & SqlPrdArc & SqlCli & SqlOrdProdArc & SqlLote & SqlPallet & " group by  Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                Sql = "select distinct Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlOE & SqlPrdArc & SqlCli & SqlOrdProdArc & SqlLote & SqlPallet & " group by  Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao"
            Else
                Sql = "select distinctrow Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'  and ProducaoArc.Conferido = 1 " & SqlOE & SqlPrdArc & SqlCli & SqlOrdProdArc & SqlLote & SqlPallet & " group by  Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao"
            End If
        End If
        'Cliente não tem para o BOX,pois o Box passa antes da finalizaçao da Etiqueta, pois o Pesador necessita passar  a etiqueta de produção 

        Me.Cursor = Cursors.WaitCursor
        ' A fresh recordset for the archive pass; it is closed and released before the second pass
        ' builds its own.
        RsEst = New ADODB.Recordset
        ' The keyset cursor makes RecordCount return the real row count, which the next lines use
        ' for the empty check and the progress maximum. With a cursor where ADO cannot count, it
        ' would return -1, and the loop would be skipped.
        RsEst.Open(Sql, CnEst, ADODB.CursorTypeEnum.adOpenKeyset)

        ' On an empty result nothing is appended, and the header cells, which are written only
        ' inside the loop, are left as they were.
        If RsEst.RecordCount > 0 Then
            ' The maximum is one above the record count, so K never exceeds it; with 3 records the
            ' maximum is 4 and the bar reaches 3.
            P1.Maximum = RsEst.RecordCount + 1
            While Not RsEst.EOF
                ' The appended row is always the last one, so every write below addresses it as
                ' Rows.Count - 1.
                C1F2.Rows.Add()
                If CbAgrupa.Text = "Lote" Then
                    ' The header texts are rewritten on every record because they depend on the
                    ' grouping. Column 2 stays blank for the three simple groupings, since only
                    ' the detailed grouping has a shipping order number.
                    C1F2(0, 2) = ""
                    C1F2(0, 3) = "Lote"
                    C1F2(C1F2.Rows.Count - 1, 2) = ""
                    ' Null keys become an empty string so the cell never holds DBNull.
                    C1F2(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(RsEst.Fields("Lote").Value), "", RsEst.Fields("Lote").Value)
                    ' The product shows as "Codigo - Descricao" with each null part blanked; code
                    ' A1 with a null description shows "A1 - ".
                    C1F2(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(RsEst.Fields("Codigo").Value), "", RsEst.Fields("Codigo").Value) & " - " & IIf(IsDBNull(RsEst.Fields("Descricao").Value), "", RsEst.Fields("Descricao").Value)
                ElseIf CbAgrupa.Text = "Pallet" Then
                    ' With pallet grouping, the column 3 header reads "RG Pallet" and column 2
                    ' stays empty.
                    C1F2(0, 2) = ""
                    C1F2(0, 3) = "RG Pallet"
                    C1F2(C1F2.Rows.Count - 1, 2) = ""
                    C1F2(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(RsEst.Fields("RGPallet").Value), "", RsEst.Fields("RGPallet").Value)
                    C1F2(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(RsEst.Fields("Codigo").Value), "", RsEst.Fields("Codigo").Value) & " - " & IIf(IsDBNull(RsEst.Fields("Descricao").Value), "", RsEst.Fields("Descricao").Value)
                ElseIf CbAgrupa.Text = "Cliente" Then
                    ' With client grouping, column 3 holds only the client name; the code appears
                    ' only in the detailed grouping.
                    C1F2(0, 2) = ""
                    C1F2(0, 3) = "Cliente"
                    C1F2(C1F2.Rows.Count - 1, 2) = ""
                    C1F2(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(RsEst.Fields("RazaoSocial").Value), "", RsEst.Fields("RazaoSocial").Value)
                    C1F2(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(RsEst.Fields("Codigo").Value), "", RsEst.Fields("Codigo").Value) & " - " & IIf(IsDBNull(RsEst.Fields("Descricao").Value), "", RsEst.Fields("Descricao").Value)
                Else
                    ' Only the detailed grouping labels column 2, because only its query returns
                    ' NumeroOE.
                    C1F2(0, 2) = "Ordem Exp"
                    C1F2(0, 3) = "Cliente"
                    C1F2(C1F2.Rows.Count - 1, 2) = IIf(IsDBNull(RsEst.Fields("NumeroOE").Value), "", RsEst.Fields("NumeroOE").Value)
                    ' Column 3 joins the client code and name, and either part becomes blank when
                    ' null.
                    C1F2(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(RsEst.Fields("CodigoERP").Value), "", RsEst.Fields("CodigoERP").Value) & " - " & IIf(IsDBNull(RsEst.Fields("RazaoSocial").Value), "", RsEst.Fields("RazaoSocial").Value)
                    C1F2(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(RsEst.Fields("Codigo").Value), "", RsEst.Fields("Codigo").Value) & " - " & IIf(IsDBNull(RsEst.Fields("Descricao").Value), "", RsEst.Fields("Descricao").Value)
                End If
                ' The summed weight goes to column 5; it becomes 0 when the database returns null,
                ' for example when every Peso in the group is null.
                C1F2(C1F2.Rows.Count - 1, 5) = IIf(IsDBNull(RsEst.Fields("TotPeso").Value), 0, RsEst.Fields("TotPeso").Value)
                ' The label count goes to column 6, with the same null-to-zero rule.
                C1F2(C1F2.Rows.Count - 1, 6) = IIf(IsDBNull(RsEst.Fields("QtTot").Value), 0, RsEst.Fields("QtTot").Value)
                ' Column 0 of every data row shows the image taken from Button1; column 1 is not
                ' written here.
                C1F2.SetCellImage(C1F2.Rows.Count - 1, 0, Button1.Image)

                ' Data rows are 45 high, below the 55 set for the header row.
                C1F2.Rows(C1F2.Rows.Count - 1).Height = 45

                K = K + 1
                ' K starts at 0 for this pass, so the bar shows how many records have been placed.
                P1.Value = K
                ' The totals use the same null-to-zero rule as the cells, so LblTotale matches the
                ' sum of columns 5 and 6 over both passes.
                TotRS = TotRS + IIf(IsDBNull(RsEst.Fields("TotPeso").Value), 0, RsEst.Fields("TotPeso").Value)
                TotPeS = TotPeS + IIf(IsDBNull(RsEst.Fields("QtTot").Value), 0, RsEst.Fields("QtTot").Value)
                ' Without MoveNext the loop would never reach EOF.
                RsEst.MoveNext()

            End While
        End If
        ' The first recordset is closed before Sql is rebuilt for the second pass; the connection
        ' stays open.
        RsEst.Close()
        RsEst = Nothing

        ' The second pass repeats the same four groupings, joining Producao in place of
        ' ProducaoArc and using the non-Arc product and order fragments. A key found in both
        ' tables produces two grid rows, one from each pass, and they are not merged.
        If CbAgrupa.Text = "Lote" Then
            If vDataBaseTipo = "MySQL" Then
                ' The joins and filters are the same as in the first pass; the only change is that
                ' Producao and its Conferido flag stand in for the archive table.
                Sql = "select distinctrow OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlOE & SqlPrd & SqlCli & SqlOrdProd & SqlLote & SqlPallet & " group by  OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                ' The SQL Server form; only the DISTINCT keyword differs.
                Sql = "select distinct OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlOE & SqlPrd & SqlCli & SqlOrdProd & SqlLote & SqlPallet & " group by  OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao"
            Else
                Sql = "select distinctrow OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlOE & SqlPrd & SqlCli & SqlOrdProd & SqlLote & SqlPallet & " group by  OrdemProd.Lote,Produtos.Codigo, Produtos.Descricao"
            End If
        ElseIf CbAgrupa.Text = "Pallet" Then
            If vDataBaseTipo = "MySQL" Then
                ' The pallet grouping against Producao, with the same null-pallet behaviour as in
                ' the first pass.
                Sql = "select distinctrow Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlOE & SqlPrd & SqlCli & SqlOrdProd & SqlLote & SqlPallet & " group by  Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                Sql = "select distinct Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlOE & SqlPrd & SqlCli & SqlOrdProd & SqlLote & SqlPallet & " group by  Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao"
            Else
                Sql = "select distinctrow Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlOE & SqlPrd & SqlCli & SqlOrdProd & SqlLote & SqlPallet & " group by  Pallet.RGPallet,Produtos.Codigo, Produtos.Descricao"
            End If
        ElseIf CbAgrupa.Text = "Cliente" Then
            If vDataBaseTipo = "MySQL" Then
                ' The client-name grouping against Producao.
                Sql = "select distinctrow Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlOE & SqlPrd & SqlCli & SqlOrdProd & SqlLote & SqlPallet & " group by  Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                Sql = "select distinct Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlOE & SqlPrd & SqlCli & SqlOrdProd & SqlLote & SqlPallet & " group by  Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao"
            Else
                Sql = "select distinctrow Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlOE & SqlPrd & SqlCli & SqlOrdProd & SqlLote & SqlPallet & " group by  Clientes.RazaoSocial,Produtos.Codigo, Produtos.Descricao"
            End If
        Else

            ' The detailed grouping against Producao, again with the shipment code aliased
            ' NumeroOE.
            If vDataBaseTipo = "MySQL" Then
                Sql = "select distinctrow Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlOE & SqlPrd & SqlCli & SqlOrdProd & SqlLote & SqlPallet & " group by  Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                Sql = "select distinct Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlOE & SqlPrd & SqlCli & SqlOrdProd & SqlLote & SqlPallet & " group by  Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao"
            Else
                Sql = "select distinctrow Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE,Produtos.Codigo, Produtos.Descricao, sum(EstoqueVendido.Peso) as TotPeso, count(EstoqueVendido.Etiqueta) as QtTot
from 
(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)
inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)
inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet 
where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & SqlOE & SqlPrd & SqlCli & SqlOrdProd & SqlLote & SqlPallet & " group by  Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP,Produtos.Codigo, Produtos.Descricao"
            End If
        End If

        RsEst = New ADODB.Recordset
        ' A keyset cursor again, so RecordCount is usable for the empty check and the progress
        ' maximum.
        RsEst.Open(Sql, CnEst, ADODB.CursorTypeEnum.adOpenKeyset)

        ' Resets the bar so the second pass starts from zero, whatever value the first pass left.
        P1.Value = 0
        If RsEst.RecordCount > 0 Then
            P1.Maximum = RsEst.RecordCount + 1
            ' K restarts only when this pass has records; when it is empty, K is not used again.
            K = 0
            While Not RsEst.EOF
                C1F2.Rows.Add()
                ' The column mapping must stay identical to the first loop; changing one loop and
                ' not the other would put values from the two passes into different columns.
                If CbAgrupa.Text = "Lote" Then
                    C1F2(0, 2) = ""
                    C1F2(0, 3) = "Lote"
                    C1F2(C1F2.Rows.Count - 1, 2) = ""
                    C1F2(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(RsEst.Fields("Lote").Value), "", RsEst.Fields("Lote").Value)
                    C1F2(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(RsEst.Fields("Codigo").Value), "", RsEst.Fields("Codigo").Value) & " - " & IIf(IsDBNull(RsEst.Fields("Descricao").Value), "", RsEst.Fields("Descricao").Value)
                ElseIf CbAgrupa.Text = "Pallet" Then
                    C1F2(0, 2) = ""
                    C1F2(0, 3) = "RG Pallet"
                    C1F2(C1F2.Rows.Count - 1, 2) = ""
                    C1F2(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(RsEst.Fields("RGPallet").Value), "", RsEst.Fields("RGPallet").Value)
                    C1F2(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(RsEst.Fields("Codigo").Value), "", RsEst.Fields("Codigo").Value) & " - " & IIf(IsDBNull(RsEst.Fields("Descricao").Value), "", RsEst.Fields("Descricao").Value)
                ElseIf CbAgrupa.Text = "Cliente" Then
                    C1F2(0, 2) = ""
                    C1F2(0, 3) = "Cliente"
                    C1F2(C1F2.Rows.Count - 1, 2) = ""
                    C1F2(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(RsEst.Fields("RazaoSocial").Value), "", RsEst.Fields("RazaoSocial").Value)
                    C1F2(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(RsEst.Fields("Codigo").Value), "", RsEst.Fields("Codigo").Value) & " - " & IIf(IsDBNull(RsEst.Fields("Descricao").Value), "", RsEst.Fields("Descricao").Value)
                Else
                    C1F2(0, 2) = "Ordem Exp"
                    C1F2(0, 3) = "Cliente"
                    C1F2(C1F2.Rows.Count - 1, 2) = IIf(IsDBNull(RsEst.Fields("NumeroOE").Value), "", RsEst.Fields("NumeroOE").Value)
                    C1F2(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(RsEst.Fields("CodigoERP").Value), "", RsEst.Fields("CodigoERP").Value) & " - " & IIf(IsDBNull(RsEst.Fields("RazaoSocial").Value), "", RsEst.Fields("RazaoSocial").Value)
                    C1F2(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(RsEst.Fields("Codigo").Value), "", RsEst.Fields("Codigo").Value) & " - " & IIf(IsDBNull(RsEst.Fields("Descricao").Value), "", RsEst.Fields("Descricao").Value)
                End If

                ' The weight and count columns are filled the same way as in the first pass.
                C1F2(C1F2.Rows.Count - 1, 5) = IIf(IsDBNull(RsEst.Fields("TotPeso").Value), 0, RsEst.Fields("TotPeso").Value)
                C1F2(C1F2.Rows.Count - 1, 6) = IIf(IsDBNull(RsEst.Fields("QtTot").Value), 0, RsEst.Fields("QtTot").Value)
                C1F2.SetCellImage(C1F2.Rows.Count - 1, 0, Button1.Image)

                C1F2.Rows(C1F2.Rows.Count - 1).Height = 45

                K = K + 1
                P1.Value = K
                ' The totals go on from where the first pass stopped, so the label covers both
                ' tables.
                TotRS = TotRS + IIf(IsDBNull(RsEst.Fields("TotPeso").Value), 0, RsEst.Fields("TotPeso").Value)
                TotPeS = TotPeS + IIf(IsDBNull(RsEst.Fields("QtTot").Value), 0, RsEst.Fields("QtTot").Value)
                RsEst.MoveNext()

            End While
        End If
        ' The second recordset is closed before the connection that it uses.
        RsEst.Close()
        RsEst = Nothing
        ' The bar goes back to zero once both passes are done.
        P1.Value = 0

        ' Closing the connection here ends its use by both passes.
        CnEst.Close()
        CnEst = Nothing
        ' Repainting resumes and every appended row shows at once.
        C1F2.EndUpdate()

        Me.Cursor = Cursors.Default
        ' The count is shown with no decimals and the weight with two. For example, counts of 120
        ' and 35 and weights of 1000 and 234.5 give "Total: 155 (Peso Total: 1,234.50 Kg)" under a
        ' culture that uses a comma for grouping.
        LblTotale.Text = "Total: " & Format(TotPeS, "N0") & " (Peso Total: " & Format(TotRS, "N2") + " Kg)"
    End Sub

End Class
