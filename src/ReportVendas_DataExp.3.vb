' Fills the C1F1 grid with sold-stock records whose EstoqueVendido.DataHora falls between DtDal
' and DtAl, counting only rows with Conferido = 1. It runs two queries on one ADO connection: the
' first joins archived production (ProducaoArc), the second current production (Producao), and
' both use the same optional filters. Rows from the second query are appended below those of the
' first. Item count and total weight are summed across both queries and shown in LblTotale at the
' end. The grid stays in BeginUpdate until the Finally block, which also closes the connection.
Imports ADODB
Imports C1.Win.C1FlexGrid

Partial Public Class ReportVendas_DataExp
    Inherits System.Windows.Forms.Form

    Private Sub Carrega()
        Dim rg As Recordset

        ' Each filter string is either empty or a fragment starting with " and ", so any
        ' combination can be appended to the where clause. SQL2/SQL5 target Producao and SQL4/SQL7
        ' target ProducaoArc.
        Dim SQL, SQL1, SQL2, SQL3, SQL4, SQL5, SQL6, SQL7, SQl8 As String
        Dim CountFor As Long
        ' Both totals accumulate over both queries and are not reset between them.
        Dim Totale As Long = 0
        Dim Pesototale As Double = 0


        ' BeginUpdate is called before the Try, and EndUpdate runs in Finally, so the two stay
        ' paired even if a query throws.
        C1F1.BeginUpdate()
        Dim Cn As Connection = Nothing
        Try
        ' Only user data is cleared, and the row count is cut to the header row 0, so new rows are
        ' appended from row 1.
        C1F1.Clear(ClearFlags.UserData)
        C1F1.Rows.Count = 1
        C1F1.Rows(0).Height = 55
        Cn = ModuloSupervisorio.ConectarDB
        ' A blank or whitespace-only box drops this filter. Otherwise the text goes through
        ' ModuloSupervisorio.DoubleApice before being placed between quotes.
        If TxtOE.Text.Trim = "" Then
            SQL3 = ""
        Else
            SQL3 = " and Expedicao.CodigoERP = '" & ModuloSupervisorio.DoubleApice(TxtOE.Text) & "' "
        End If

        ' SelectedIndex 0 (or -1 when nothing is selected) means no product filter. For an item
        ' with Valor 12, the fragment is " and producao.idProduto = 12 ".
        If Not CbProduto.SelectedIndex > 0 Then
            SQL2 = ""
            SQL4 = ""
        Else
            SQL2 = " and producao.idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
            SQL4 = " and producaoArc.idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
        End If

        ' A value of zero or less means no client filter. Str adds a leading space for positive
        ' numbers, which the SQL tolerates.
        If xIdCliente > 0 Then
            SQL6 = " and Expedicao.idClientes = " & Str(xIdCliente) & " "
        Else
            SQL6 = ""
        End If

        If Not CbOrdemProd.SelectedIndex > 0 Then
            SQL5 = ""
            SQL7 = ""
        Else
            SQL5 = " and producao.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
            SQL7 = " and producaoArc.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
        End If

        If TxLote.Text.Trim = "" Then
            SQl8 = ""
        Else
            SQl8 = " and OrdemProd.Lote = '" & ModuloSupervisorio.DoubleApice(TxLote.Text) & "' "
        End If

        If TxtRGPallet.Text.Trim <> "" Then
            SQL = " and Pallet.RGPallet = '" & ModuloSupervisorio.DoubleApice(TxtRGPallet.Text) & "' "
        Else
            SQL = ""
        End If


        ' The progress bar restarts from zero for the first query.
        P1.Value = 0

        CountFor = 0


        ' The inner joins drop sold items that lack a matching label, order, shipment or product.
        ' The left joins keep rows with no client or pallet, and those come back as nulls. Both
        ' date bounds are inclusive and formatted as yyyy-MM-dd HH:mm:ss string literals.
        SQL1 = "select EstoqueVendido.*,ProducaoArc.DataHora as DataHoraProd,Produtos.Codigo,Produtos.Descricao,OrdemProd.Lote,OrdemProd.NumeroOP,OrdemProd.Lote,Clientes.CodigoERP, " &
            "Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE , Pallet.RGPallet" & vbCrLf &
            "from " & vbCrLf &
            "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
            "where EstoqueVendido.DataHora >= '" & Format(CType(DtDal.Value, DateTime), "yyyy-MM-dd HH:mm:ss") & "' and  " &
            "EstoqueVendido.DataHora <= '" & Format(CType(DtAl.Value, DateTime), "yyyy-MM-dd HH:mm:ss") & "' and ProducaoArc.Conferido = 1 " &
            SQL3 & SQL4 & SQL6 & SQL7 & SQl8 & SQL

        Me.Cursor = Cursors.WaitCursor


        rg = New Recordset

        ' A keyset cursor is used so that RecordCount gives the real row count, which sets the
        ' progress bar maximum.
        rg.Open(SQL1, Cn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)

        If rg.RecordCount > 0 Then
            ' The maximum is count plus one. For example, with 40 records the maximum is 41 and
            ' CountFor ends at 40.
            P1.Maximum = rg.RecordCount + 1

            While rg.EOF = False
                C1F1.Rows.Add()

                ' Columns 2 to 10 are filled from the record. A null date becomes Nothing, which
                ' leaves the cell empty.
                C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(rg.Fields("DataHora").Value) = True, Nothing, rg.Fields("DataHora").Value)
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(rg.Fields("DataHoraProd").Value) = True, Nothing, rg.Fields("DataHoraProd").Value)
                C1F1(C1F1.Rows.Count - 1, 4) = IIf(IsDBNull(rg.Fields("NumeroOE").Value) = True, "", rg.Fields("NumeroOE").Value)
                C1F1(C1F1.Rows.Count - 1, 5) = IIf(IsDBNull(rg.Fields("Etiqueta").Value) = True, "", rg.Fields("Etiqueta").Value)
                ' If both Codigo and Descricao are null, the cell still shows " - ".
                C1F1(C1F1.Rows.Count - 1, 6) = IIf(IsDBNull(rg.Fields("Codigo").Value) = True, "", rg.Fields("Codigo").Value) & " - " & IIf(IsDBNull(rg.Fields("Descricao").Value) = True, "", rg.Fields("Descricao").Value)
                C1F1(C1F1.Rows.Count - 1, 7) = IIf(IsDBNull(rg.Fields("Peso").Value) = True, 0, rg.Fields("Peso").Value)
                ' The order number and lot are placed on two lines, which is why each data row is
                ' given height 45.
                C1F1(C1F1.Rows.Count - 1, 8) = IIf(IsDBNull(rg.Fields("NumeroOP").Value) = True, "", rg.Fields("NumeroOP").Value) & vbCrLf & IIf(IsDBNull(rg.Fields("Lote").Value) = True, "", rg.Fields("Lote").Value)
                C1F1(C1F1.Rows.Count - 1, 9) = IIf(IsDBNull(rg.Fields("CodigoERP").Value) = True, "", rg.Fields("CodigoERP").Value) & " - " & IIf(IsDBNull(rg.Fields("RazaoSocial").Value) = True, "", rg.Fields("RazaoSocial").Value)
                C1F1(C1F1.Rows.Count - 1, 10) = IIf(IsDBNull(rg.Fields("RGPallet").Value) = True, "", rg.Fields("RGPallet").Value)


                ' Column 0 gets Button1's image as a per-row icon.
                C1F1.SetCellImage(C1F1.Rows.Count - 1, 0, Button1.Image)
                C1F1.Rows(C1F1.Rows.Count - 1).Height = 45
                CountFor += 1
                P1.Value = CountFor


                ' A null Peso adds 0 kg, but the row still counts toward Totale.
                Pesototale += IIf(IsDBNull(rg.Fields("Peso").Value) = True, 0, rg.Fields("Peso").Value)
                Totale += 1
                rg.MoveNext()
            End While

        End If
        rg.Close()
        rg = Nothing


        ' This query matches the first except that Producao replaces ProducaoArc, and it uses the
        ' Producao filter fragments SQL2 and SQL5.
        SQL1 = "select EstoqueVendido.*,Producao.DataHora as DataHoraProd,Produtos.Codigo,Produtos.Descricao,OrdemProd.Lote,OrdemProd.NumeroOP,OrdemProd.Lote,Clientes.CodigoERP, " &
            "Clientes.RazaoSocial,Expedicao.CodigoERP as  NumeroOE , Pallet.RGPallet" & vbCrLf &
            "from " & vbCrLf &
            "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbCrLf &
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto)  left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet " & vbCrLf &
            "where EstoqueVendido.DataHora >= '" & Format(CType(DtDal.Value, DateTime), "yyyy-MM-dd HH:mm:ss") & "' and  " &
            "EstoqueVendido.DataHora <= '" & Format(CType(DtAl.Value, DateTime), "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " &
            SQL3 & SQL2 & SQL6 & SQL5 & SQl8 & SQL

        rg = New Recordset

        rg.Open(SQL1, Cn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)


        ' The progress bar and CountFor restart so the bar tracks this second query on its own.
        P1.Value = 0
        If rg.RecordCount > 0 Then
            P1.Maximum = rg.RecordCount + 1
            CountFor = 0

            While rg.EOF = False
                C1F1.Rows.Add()

                C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(rg.Fields("DataHora").Value) = True, Nothing, rg.Fields("DataHora").Value)
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(rg.Fields("DataHoraProd").Value) = True, Nothing, rg.Fields("DataHoraProd").Value)
                C1F1(C1F1.Rows.Count - 1, 4) = IIf(IsDBNull(rg.Fields("NumeroOE").Value) = True, "", rg.Fields("NumeroOE").Value)
                C1F1(C1F1.Rows.Count - 1, 5) = IIf(IsDBNull(rg.Fields("Etiqueta").Value) = True, "", rg.Fields("Etiqueta").Value)
                C1F1(C1F1.Rows.Count - 1, 6) = IIf(IsDBNull(rg.Fields("Codigo").Value) = True, "", rg.Fields("Codigo").Value) & " - " & IIf(IsDBNull(rg.Fields("Descricao").Value) = True, "", rg.Fields("Descricao").Value)
                C1F1(C1F1.Rows.Count - 1, 7) = IIf(IsDBNull(rg.Fields("Peso").Value) = True, 0, rg.Fields("Peso").Value)
                C1F1(C1F1.Rows.Count - 1, 8) = IIf(IsDBNull(rg.Fields("NumeroOP").Value) = True, "", rg.Fields("NumeroOP").Value) & vbCrLf & IIf(IsDBNull(rg.Fields("Lote").Value) = True, "", rg.Fields("Lote").Value)
                C1F1(C1F1.Rows.Count - 1, 9) = IIf(IsDBNull(rg.Fields("CodigoERP").Value) = True, "", rg.Fields("CodigoERP").Value) & " - " & IIf(IsDBNull(rg.Fields("RazaoSocial").Value) = True, "", rg.Fields("RazaoSocial").Value)
                C1F1(C1F1.Rows.Count - 1, 10) = IIf(IsDBNull(rg.Fields("RGPallet").Value) = True, "", rg.Fields("RGPallet").Value)


                C1F1.SetCellImage(C1F1.Rows.Count - 1, 0, Button1.Image)
                C1F1.Rows(C1F1.Rows.Count - 1).Height = 45

                CountFor += 1
                P1.Value = CountFor

                Pesototale += IIf(IsDBNull(rg.Fields("Peso").Value) = True, 0, rg.Fields("Peso").Value)
                Totale += 1

                rg.MoveNext()
            End While


        End If
        rg.Close()
        rg = Nothing


        ' The bar is cleared once both result sets are loaded.
        P1.Value = 0

        Finally
            ' This block runs on success or on an exception, and it closes the connection only if
            ' it is still open.
            If Cn IsNot Nothing AndAlso Cn.State <> ObjectStateEnum.adStateClosed Then Cn.Close()
            Cn = Nothing
            C1F1.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try


        ' The label is set outside the Try, so it is updated only when no exception escaped. For
        ' example, 3 items totalling 12.5 kg give "Total: 3 (Peso Total: 12.50 Kg)", with
        ' separators following the current culture.
        LblTotale.Text = "Total: " & Format(Totale, "N0") & " (Peso Total: " & Format(Pesototale, "N2") & " Kg)"


    End Sub


End Class
