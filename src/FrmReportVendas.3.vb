' Carrega fills the C1F1 grid with sold-stock rows from EstoqueVendido in the DtDal–DtAl range, in
' two passes: one query joins ProducaoArc and one joins Producao, each keeping only rows marked
' Conferido = 1. Both queries share the same optional filter fragments, built from the form's text
' boxes, combo boxes and the xIdCliente field. Rows from the second query are appended after the
' first, and one running count and weight cover both passes. The totals label is written only
' after the Finally block, so it stays unchanged if a query throws.
Partial Public Class FrmReportVendas
    Inherits System.Windows.Forms.Form


    Private Sub Carrega()

        Dim R As ADODB.Recordset
        Dim Str As String
        Dim StrCliente As String
        Dim StrProduto As String
        Dim StrOrdemProd As String
        Dim StrProdutoArc As String
        Dim StrOrdemProdArc As String
        Dim StrOrdemEspedicao As String
        Dim strLote As String
        Dim strRGPallet As String
        Dim Conta_Lote As Long

        Dim xTotalLote As Long = 0
        Dim xTotalPeso As Double = 0
        ' BeginUpdate holds off repainting until EndUpdate in Finally. Setting Rows.Count to 1
        ' drops every data row but keeps the header row.
        C1F1.BeginUpdate()
        C1F1.Clear(C1.Win.C1FlexGrid.ClearFlags.UserData)
        C1F1.Rows.Count = 1
        C1F1.Rows(0).Height = 55
        ' The connection is opened before Try, so Finally can always close it, even when either
        ' query fails.
        Dim C As ADODB.Connection = ConectarDB()
        Try

        ' Each optional filter becomes either an " and ..." fragment or an empty string, so the
        ' fragments can be appended to the end of either WHERE clause in any combination.
        If TxtOE.Text.Trim = "" Then
            StrOrdemEspedicao = ""
        Else
            StrOrdemEspedicao = " and Expedicao.CodigoERP = '" & DoubleApice(TxtOE.Text) & "' "
        End If

        ' Index 0 of the combo means no filter. Two fragments are built because the two queries
        ' qualify idProduto with different table names.
        If CbProduto.SelectedIndex > 0 Then
            StrProduto = " and producao.idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
            StrProdutoArc = " and producaoArc.idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
        Else
            StrProduto = ""
            StrProdutoArc = ""
        End If

        ' A value of 0 or less means all clients. Conversion.Str puts a leading space before
        ' non-negative numbers, which does no harm inside the SQL text.
        If xIdCliente > 0 Then
            StrCliente = " and Expedicao.idClientes = " & Conversion.Str(xIdCliente) & " "
        Else
            StrCliente = ""
        End If

        If CbOrdemProd.SelectedIndex > 0 Then
            StrOrdemProd = " and producao.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
            StrOrdemProdArc = " and producaoArc.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
        Else
            StrOrdemProd = ""
            StrOrdemProdArc = ""
        End If

        If TxLote.Text.Trim = "" Then
            strLote = ""
        Else
            strLote = " and OrdemProd.Lote = '" & DoubleApice(TxLote.Text) & "' "
        End If

        If TxtRGPallet.Text.Trim <> "" Then
            strRGPallet = " and Pallet.RGPallet = '" & DoubleApice(TxtRGPallet.Text) & "' "
        Else
            strRGPallet = ""
        End If

        P1.Value = 0
        Conta_Lote = 0
        ' Inner joins drop any sale whose label, order, shipment or product has no match. Left
        ' joins keep rows that lack a client or pallet, and those cells show as empty text. Both
        ' date bounds are inclusive and use the text format yyyy-MM-dd HH:mm:ss.
        Str = "select EstoqueVendido.*,ProducaoArc.DataHora as DataHoraProd,Produtos.Codigo,Produtos.Descricao,OrdemProd.Lote,OrdemProd.NumeroOP,OrdemProd.Lote,Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE , Pallet.RGPallet" & vbCrLf &
              "from " & vbCrLf &
              "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
              "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
              "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
              "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and ProducaoArc.Conferido = 1 " & StrOrdemEspedicao & StrProdutoArc & StrCliente & StrOrdemProdArc & strLote & strRGPallet
        Cursor = Cursors.WaitCursor


        R = New ADODB.Recordset
        ' A keyset cursor makes RecordCount return the real row count. A forward-only cursor would
        ' return -1, and the loop below would be skipped.
        R.Open(Str, C, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
        If R.RecordCount > 0 Then
            ' The extra 1 keeps P1.Value within range, since the loop raises it at most to
            ' RecordCount.
            P1.Maximum = R.RecordCount + 1
            Do Until R.EOF
                C1F1.Rows.Add()
                ' Columns 2 to 10 receive data and column 0 gets the row image. Null dates become
                ' Nothing, and null text becomes an empty string.
                C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(R.Fields("DataHora").Value), Nothing, R.Fields("DataHora").Value)
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(R.Fields("DataHoraProd").Value), Nothing, R.Fields("DataHoraProd").Value)
                C1F1(C1F1.Rows.Count - 1, 4) = IIf(IsDBNull(R.Fields("NumeroOE").Value), "", R.Fields("NumeroOE").Value)
                C1F1(C1F1.Rows.Count - 1, 5) = IIf(IsDBNull(R.Fields("Etiqueta").Value), "", R.Fields("Etiqueta").Value)
                C1F1(C1F1.Rows.Count - 1, 6) = IIf(IsDBNull(R.Fields("Codigo").Value), "", R.Fields("Codigo").Value) & " - " & IIf(IsDBNull(R.Fields("Descricao").Value), "", R.Fields("Descricao").Value)
                ' A null weight shows as 0 and adds 0 to xTotalPeso below.
                C1F1(C1F1.Rows.Count - 1, 7) = IIf(IsDBNull(R.Fields("Peso").Value), 0, R.Fields("Peso").Value)
                C1F1(C1F1.Rows.Count - 1, 8) = IIf(IsDBNull(R.Fields("NumeroOP").Value), "", R.Fields("NumeroOP").Value) & vbCrLf & IIf(IsDBNull(R.Fields("Lote").Value), "", R.Fields("Lote").Value)
                C1F1(C1F1.Rows.Count - 1, 9) = IIf(IsDBNull(R.Fields("CodigoERP").Value), "", R.Fields("CodigoERP").Value) & " - " & IIf(IsDBNull(R.Fields("RazaoSocial").Value), "", R.Fields("RazaoSocial").Value)
                C1F1(C1F1.Rows.Count - 1, 10) = IIf(IsDBNull(R.Fields("RGPallet").Value), "", R.Fields("RGPallet").Value)
                C1F1.SetCellImage(C1F1.Rows.Count - 1, 0, Button1.Image)
                C1F1.Rows(C1F1.Rows.Count - 1).Height = 45
                Conta_Lote = Conta_Lote + 1
                P1.Value = Conta_Lote
                xTotalPeso = xTotalPeso + IIf(IsDBNull(R.Fields("Peso").Value), 0, R.Fields("Peso").Value)
                xTotalLote = xTotalLote + 1
                R.MoveNext()
            Loop
        End If
        R.Close()
        R = Nothing
        ' Same query, but against Producao instead of ProducaoArc. Its rows are appended without
        ' removing duplicates, so a label matched in both tables would appear twice and be counted
        ' twice.
        Str = "select EstoqueVendido.*,Producao.DataHora as DataHoraProd,Produtos.Codigo,Produtos.Descricao,OrdemProd.Lote,OrdemProd.NumeroOP,OrdemProd.Lote,Clientes.CodigoERP, Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE , Pallet.RGPallet" & vbCrLf &
              "from " & vbCrLf &
              "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
              "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
              "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
              "where EstoqueVendido.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  EstoqueVendido.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & StrOrdemEspedicao & StrProduto & StrCliente & StrOrdemProd & strLote & strRGPallet

        R = New ADODB.Recordset
        R.Open(Str, C, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
        P1.Value = 0
        If R.RecordCount > 0 Then
            P1.Maximum = R.RecordCount + 1
            ' Only the progress counter is reset. xTotalLote and xTotalPeso keep adding onto the
            ' first pass.
            Conta_Lote = 0
            Do Until R.EOF
                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(R.Fields("DataHora").Value), Nothing, R.Fields("DataHora").Value)
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(R.Fields("DataHoraProd").Value), Nothing, R.Fields("DataHoraProd").Value)
                C1F1(C1F1.Rows.Count - 1, 4) = IIf(IsDBNull(R.Fields("NumeroOE").Value), "", R.Fields("NumeroOE").Value)
                C1F1(C1F1.Rows.Count - 1, 5) = IIf(IsDBNull(R.Fields("Etiqueta").Value), "", R.Fields("Etiqueta").Value)
                C1F1(C1F1.Rows.Count - 1, 6) = IIf(IsDBNull(R.Fields("Codigo").Value), "", R.Fields("Codigo").Value) & " - " & IIf(IsDBNull(R.Fields("Descricao").Value), "", R.Fields("Descricao").Value)
                C1F1(C1F1.Rows.Count - 1, 7) = IIf(IsDBNull(R.Fields("Peso").Value), 0, R.Fields("Peso").Value)
                C1F1(C1F1.Rows.Count - 1, 8) = IIf(IsDBNull(R.Fields("NumeroOP").Value), "", R.Fields("NumeroOP").Value) & vbCrLf & IIf(IsDBNull(R.Fields("Lote").Value), "", R.Fields("Lote").Value)
                C1F1(C1F1.Rows.Count - 1, 9) = IIf(IsDBNull(R.Fields("CodigoERP").Value), "", R.Fields("CodigoERP").Value) & " - " & IIf(IsDBNull(R.Fields("RazaoSocial").Value), "", R.Fields("RazaoSocial").Value)
                C1F1(C1F1.Rows.Count - 1, 10) = IIf(IsDBNull(R.Fields("RGPallet").Value), "", R.Fields("RGPallet").Value)
                C1F1.SetCellImage(C1F1.Rows.Count - 1, 0, Button1.Image)
                C1F1.Rows(C1F1.Rows.Count - 1).Height = 45
                Conta_Lote = Conta_Lote + 1
                P1.Value = Conta_Lote
                xTotalPeso = xTotalPeso + IIf(IsDBNull(R.Fields("Peso").Value), 0, R.Fields("Peso").Value)
                xTotalLote = xTotalLote + 1

                R.MoveNext()
            Loop

        End If
        R.Close()
        R = Nothing
        P1.Value = 0

        Finally
            ' EndUpdate must run even after an error, or the grid would stay frozen.
            C1F1.EndUpdate()
            Cursor = Cursors.Default
            C.Close()
            C = Nothing
        End Try
        ' For example, 3 rows from the first pass weighing 10.5, 20 and null, plus 2 from the
        ' second weighing 5 and 4.25, give "Total: 5 (Peso Total: 39.75 Kg)". Separators follow
        ' the current culture.
        LblTotale.Text = "Total: " & Format(xTotalLote, "N0") & " (Peso Total: " & Format(xTotalPeso, "N2") & " Kg)"

    End Sub

End Class
