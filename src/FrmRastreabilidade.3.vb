' Fills the traceability grid C1F1 from two sources in turn: the producao table, then the table
' whose name is held in xTabella, queried with the same columns, joins and filters. Carrega first
' turns each filter control into a pair of AND clauses, one qualified with producao and one with
' xTabella. For a 19-character RG starting with PL, it swaps the label filter for a pallet id
' looked up in pallet or palletArc. For each appended row, a second query on the xTabellaEV table
' joined to expedicao sets the shipped check and the order text. One connection from ConectarDB
' serves every query, and the row count and weight sum accumulate across both passes into
' LblTotale.
Partial Public Class FrmRastreabilidade
    Inherits System.Windows.Forms.Form

    Private Sub Carrega()
        Dim RegSql As ADODB.Recordset
        Dim SSql As String
        Dim Filtro4 As String
        Dim Filtro5 As String
        Dim Filtro6 As String
        Dim Filtro7 As String
        Dim Filtro8 As String
        Dim Filtro81 As String
        Dim Filtro91 As String
        Dim FiltroOP As String
        Dim FiltroOP2 As String
        Dim Filtro9 As String
        Dim Filtro9_1 As String
        Dim Filtro9_2 As String
        Dim Filtro9_3 As String
        Dim Filtro9_31 As String
        Dim Filtro9_4 As String
        Dim Filtro9_41 As String
        Dim Filtro9_5 As String
        Dim Filtro9_6 As String
        ' Counts the rows added to the grid over both passes; it becomes the first number in
        ' LblTotale.
        Dim cT As Long = 0
        ' Sums PesoBalanca over both passes, with null weights counted as 0, for the total shown
        ' in LblTotale.
        Dim cPeso As Double = 0
        ' Suspends grid redrawing while rows are added one by one; the matching EndUpdate sits in
        ' the Finally block so the grid is redrawn even when a query throws.
        C1F1.BeginUpdate()
        C1F1.Clear(C1.Win.C1FlexGrid.ClearFlags.UserData)
        ' Setting the count to 1 drops every data row and keeps only header row 0, so each call
        ' rebuilds the list from scratch.
        C1F1.Rows.Count = 1
        ' The header row is taller (55) than the data rows, which are set to 45 as they are added.
        C1F1.Rows(0).Height = 55

        Dim MConneD As ADODB.Connection

        ' This single connection is used by the pallet lookups, both main queries and every
        ' per-row expedition query, and is closed only at the end or in Finally.
        MConneD = NorviNo.ModuloSupervisorio.ConectarDB


        ' Each filter below is built twice, once qualified with producao for the first query and
        ' once with the xTabella table for the second; an empty string means that filter adds
        ' nothing to the WHERE clause.
        If TxtRG.Text.Trim = "" Then
            Filtro4 = ""
            Filtro9 = ""
        Else
            ' The typed text passes through DoubleApice before being placed between quotes, as
            ' every user or database string in this method does.
            Filtro4 = " and producao.Etiqueta = '" & NorviNo.ModuloSupervisorio.DoubleApice(TxtRG.Text) & "' "
            Filtro9 = " and " & xTabella & ".Etiqueta = '" & NorviNo.ModuloSupervisorio.DoubleApice(TxtRG.Text) & "' "
        End If

        ' Index 0 of each combo is treated as no selection, so only a later entry adds a filter,
        ' using the Valor of the selected CaricaCombo item as a bare number.
        If CbProduto.SelectedIndex > 0 Then
            Filtro5 = " and producao.idProduto =  " & CType(CbProduto.SelectedItem, NorviNo.CaricaCombo).Valor & " "
            Filtro9_1 = " and " & xTabella & ".idProduto =  " & CType(CbProduto.SelectedItem, NorviNo.CaricaCombo).Valor & " "
        Else
            Filtro5 = ""
            Filtro9_1 = ""
        End If

        ' Str puts a leading space before a positive number, so a client id of 7 yields
        ' "idClientes =  7", which the SQL still reads as 7.
        If xIdCliente > 0 Then
            Filtro6 = " and producao.idClientes = " & Str(xIdCliente) & " "
            Filtro9_2 = " and " & xTabella & ".idClientes = " & Str(xIdCliente) & " "
        Else
            Filtro6 = ""
            Filtro9_2 = ""
        End If

        ' Checked and Not checked are independent boxes; ticking both adds "Conferido = 1" and
        ' "Conferido = 0" together, so no row can match.
        If CkConferido.Checked = True Then
            Filtro7 = " and producao.Conferido = 1 "
            Filtro9_3 = " and " & xTabella & ".Conferido = 1 "
        Else
            Filtro7 = ""
            Filtro9_3 = ""
        End If

        If CkNaoConferidos.Checked = True Then
            Filtro81 = " and producao.Conferido = 0 "
            Filtro9_31 = " and " & xTabella & ".Conferido = 0 "
        Else
            Filtro81 = ""
            Filtro9_31 = ""
        End If

        ' Leaving this box clear does not restrict sales at all; it only filters to vendido = 1
        ' when checked.
        If CkVendidos.Checked = True Then
            Filtro8 = " and producao.vendido = 1 "
            Filtro9_4 = " and " & xTabella & ".vendido = 1 "
        Else
            Filtro8 = ""
            Filtro9_4 = ""
        End If

        If CbLocale.SelectedIndex > 0 Then
            Filtro91 = " and producao.idLocale =  " & CType(CbLocale.SelectedItem, NorviNo.CaricaCombo).Valor & " "
            Filtro9_41 = " and " & xTabella & ".idLocale =  " & CType(CbLocale.SelectedItem, NorviNo.CaricaCombo).Valor & " "
        Else
            Filtro91 = ""
            Filtro9_41 = ""
        End If

        If CbOrdemProd.SelectedIndex > 0 Then
            FiltroOP = " and producao.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, NorviNo.CaricaCombo).Valor & " "
            Filtro9_5 = " and " & xTabella & ".IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, NorviNo.CaricaCombo).Valor & " "
        Else
            FiltroOP = ""
            Filtro9_5 = ""
        End If

        ' The lot filter is identical for both queries because each of them left-joins OrdemProd.
        If TxtOP.Text.Trim = "" Then
            FiltroOP2 = ""
            Filtro9_6 = ""
        Else
            FiltroOP2 = " and OrdemProd.Lote = '" & NorviNo.ModuloSupervisorio.DoubleApice(TxtOP.Text) & "' "
            Filtro9_6 = " and OrdemProd.Lote = '" & NorviNo.ModuloSupervisorio.DoubleApice(TxtOP.Text) & "' "
        End If

        Dim Wrg As Boolean = False
        Dim Wpallet As Long
        ' Only a 19-character RG whose first two characters are PL is looked up as a pallet code;
        ' any other text stays a plain label filter.
        If TxtRG.Text.Length = 19 Then
            If Mid(TxtRG.Text, 1, 2) = "PL" Then
                Wrg = True
                RegSql = New ADODB.Recordset
                ' The pallet table is searched first, and palletArc only when no usable id was
                ' found there.
                SSql = "select idPallet from pallet where RGPallet = '" & NorviNo.ModuloSupervisorio.DoubleApice(TxtRG.Text) & "'"
                ' Cursor type 1 opens a keyset cursor, which lets RecordCount report the real
                ' number of rows instead of -1.
                RegSql.Open(SSql, MConneD, 1)
                If RegSql.RecordCount > 0 Then
                    ' A null idPallet is treated like a missing row, so the archive table is still
                    ' tried.
                    Wpallet = IIf(IsDBNull(RegSql.Fields("idPallet").Value), 0, RegSql.Fields("idPallet").Value)
                Else
                    Wpallet = 0
                End If
                RegSql.Close()
                RegSql = Nothing
                If Wpallet = 0 Then
                    RegSql = New ADODB.Recordset
                    SSql = "select idPallet from palletArc where RGPallet = '" & NorviNo.ModuloSupervisorio.DoubleApice(TxtRG.Text) & "'"
                    RegSql.Open(SSql, MConneD, 1)
                    If RegSql.RecordCount > 0 Then
                        Wpallet = IIf(IsDBNull(RegSql.Fields("idPallet").Value), 0, RegSql.Fields("idPallet").Value)
                    Else
                        Wpallet = 0
                    End If
                    RegSql.Close()
                    RegSql = Nothing
                End If
            Else
                Wpallet = 0
            End If
        Else
            Wpallet = 0
        End If

        ' With no pallet found, Filtro4 is still the label filter, so a PL code that matches no
        ' pallet searches producao for that text as a label.
        If Wpallet = 0 Then
            ' The date range is inclusive at both ends and compared as text in yyyy-MM-dd HH:mm:ss
            ' form; results are ordered by idProducao.
            SSql = "select producao.idproducao,producao.DataHora,producao.Etiqueta,producao.PesoBalanca,producao.Conferido,producao.Vendido, Clientes.RazaoSocial,Clientes.CodigoERP as CodigoERPCli,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,locales.locale from (((producao left join clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join produtos on producao.idproduto = produtos.idproduto) left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & Filtro4 & Filtro5 & Filtro6 & Filtro7 & Filtro8 & Filtro91 & Filtro81 & FiltroOP & FiltroOP2 & " order by producao.idProducao"
        Else
            ' Filtro4 is overwritten, so for a found pallet the label condition is replaced by the
            ' pallet id; for id 42 the clause becomes " and producao.idPallet =  42 ".
            Filtro4 = " and producao.idPallet = " & Str(Wpallet) & " "
            SSql = "select producao.idproducao,producao.DataHora,producao.Etiqueta,producao.PesoBalanca,producao.Conferido,producao.Vendido, Clientes.RazaoSocial,Clientes.CodigoERP as CodigoERPCli,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,locales.locale from (((producao left join clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join produtos on producao.idproduto = produtos.idproduto) " & _
            " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " & _
            " where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & Filtro4 & Filtro5 & Filtro6 & Filtro7 & Filtro8 & Filtro91 & Filtro81 & FiltroOP & FiltroOP2 & " order by producao.idProducao"
        End If
        ' The wait cursor is restored in Finally, together with closing the recordset and
        ' connection.
        Me.Cursor = Cursors.WaitCursor
        Try
        RegSql = New ADODB.Recordset
        RegSql.Open(SSql, MConneD, 1)
        ' Because RecordCount is checked first, an empty result skips the loop and leaves only the
        ' header row from this pass.
        If RegSql.RecordCount > 0 Then
            Do While Not RegSql.EOF
                C1F1.Rows.Add()
                ' Column 0 holds the row image, columns 1 to 9 hold id, date, label, product,
                ' weight, checked flag, shipped flag, order text and locale.
                C1F1(C1F1.Rows.Count - 1, 1) = IIf(IsDBNull(RegSql.Fields("idProducao").Value), 0, RegSql.Fields("idProducao").Value)
                C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RegSql.Fields("DataHora").Value), Nothing, RegSql.Fields("DataHora").Value)
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RegSql.Fields("Etiqueta").Value), "", RegSql.Fields("Etiqueta").Value)
                ' Code and description are joined with " - "; when both are null the cell shows
                ' just " - ".
                C1F1(C1F1.Rows.Count - 1, 4) = IIf(IsDBNull(RegSql.Fields("CodigoProduto").Value), "", RegSql.Fields("CodigoProduto").Value) & " - " & _
                                                               IIf(IsDBNull(RegSql.Fields("DescricaoProduto").Value), "", RegSql.Fields("DescricaoProduto").Value)
                C1F1(C1F1.Rows.Count - 1, 5) = IIf(IsDBNull(RegSql.Fields("PesoBalanca").Value), 0, RegSql.Fields("PesoBalanca").Value)
                ' Only a stored value of exactly 1 ticks the check; 0, null or any other value
                ' leaves it cleared.
                If IIf(IsDBNull(RegSql.Fields("Conferido").Value), 0, RegSql.Fields("Conferido").Value) = 1 Then
                    C1F1.SetCellCheck(C1F1.Rows.Count - 1, 6, C1.Win.C1FlexGrid.CheckEnum.Checked)
                Else
                    C1F1.SetCellCheck(C1F1.Rows.Count - 1, 6, C1.Win.C1FlexGrid.CheckEnum.Unchecked)
                End If

                Dim Reg As ADODB.Recordset
                Dim Ssql1 As String
                Reg = New ADODB.Recordset
                ' The per-row lookup matches the label against the xTabellaEV table, joined to
                ' expedicao for the order and left-joined to clientes so an order without a client
                ' still counts.
                Ssql1 = "SELECT expedicao.codigoerp,clientes.razaosocial FROM (" & xTabellaEV & " inner join expedicao on " & xTabellaEV & ".idExpedicao = expedicao.idExpedicao) left join clientes on clientes.idclientes = expedicao.idclientes where etiqueta = '" & _
                NorviNo.ModuloSupervisorio.DoubleApice(IIf(IsDBNull(RegSql.Fields("Etiqueta").Value), "", RegSql.Fields("Etiqueta").Value)) & _
            "'"
                Reg.Open(Ssql1, MConneD, 1)
                ' Any match marks the label as shipped in column 7; only the first matching row
                ' feeds the "O.E. code - name" text, for example "O.E. 1234 - " when the client is
                ' missing.
                If Reg.RecordCount > 0 Then
                    C1F1.SetCellCheck(C1F1.Rows.Count - 1, 7, C1.Win.C1FlexGrid.CheckEnum.Checked)
                    C1F1(C1F1.Rows.Count - 1, 8) = "O.E. " & IIf(IsDBNull(Reg.Fields("codigoerp").Value), "", Reg.Fields("codigoerp").Value) & " - " & IIf(IsDBNull(Reg.Fields("RazaoSocial").Value), "", Reg.Fields("RazaoSocial").Value)
                Else
                    C1F1.SetCellCheck(C1F1.Rows.Count - 1, 7, C1.Win.C1FlexGrid.CheckEnum.Unchecked)
                    C1F1(C1F1.Rows.Count - 1, 8) = ""
                End If
                ' The per-row recordset is closed right away, so only one extra recordset is open
                ' on the shared connection at a time.
                Reg.Close()
                Reg = Nothing
                C1F1(C1F1.Rows.Count - 1, 9) = IIf(IsDBNull(RegSql.Fields("Locale").Value), "", RegSql.Fields("Locale").Value)
                C1F1.SetCellImage(C1F1.Rows.Count - 1, 0, Button1.Image)
                C1F1.Rows(C1F1.Rows.Count - 1).Height = 45
                ' The weight is read again from the field rather than from column 5, with null
                ' treated as 0, so three rows of 10.5, 20 and null add 30.5.
                cPeso += IIf(IsDBNull(RegSql.Fields("PesoBalanca").Value), 0, RegSql.Fields("PesoBalanca").Value)
                cT += 1
                RegSql.MoveNext()
            Loop
        End If
        RegSql.Close()
        RegSql = Nothing

        ' The second pass repeats the first against the xTabella table, with the same columns and
        ' joins and the xTabella-qualified filters, and appends its rows under those of producao.
        If Wpallet = 0 Then
            SSql = "select " & xTabella & ".idproducao," & xTabella & ".DataHora," & xTabella & ".Etiqueta," & xTabella & ".PesoBalanca," & xTabella & ".Conferido," & xTabella & ".Vendido, Clientes.RazaoSocial,Clientes.CodigoERP as CodigoERPCli,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,locales.locale from (((" & xTabella & " left join clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join produtos on " & xTabella & ".idproduto = produtos.idproduto) left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd where " & xTabella & ".DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & Filtro9 & Filtro9_1 & Filtro9_2 & Filtro9_3 & Filtro9_4 & Filtro9_41 & Filtro9_31 & Filtro9_5 & Filtro9_6 & " order by " & xTabella & ".idProducao"
        Else
            ' As in the first pass, a found pallet replaces the label filter with an idPallet
            ' filter on the xTabella table.
            Filtro9 = " and " & xTabella & ".idPallet = " & Str(Wpallet) & " "
            SSql = "select " & xTabella & ".idproducao," & xTabella & ".DataHora," & xTabella & ".Etiqueta," & xTabella & ".PesoBalanca," & xTabella & ".Conferido," & xTabella & ".Vendido, Clientes.RazaoSocial,Clientes.CodigoERP as CodigoERPCli,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,locales.locale from (((" & xTabella & " left join clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join produtos on " & xTabella & ".idproduto = produtos.idproduto) " & _
            " left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd " & _
            " where " & xTabella & ".DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & Filtro9 & Filtro9_1 & Filtro9_2 & Filtro9_3 & Filtro9_4 & Filtro9_41 & Filtro9_31 & Filtro9_5 & Filtro9_6 & " order by " & xTabella & ".idProducao"
        End If

        RegSql = New ADODB.Recordset
        RegSql.Open(SSql, MConneD, 1)
        ' This loop is the same as the first one, so grid layout, the shipped check and the totals
        ' stay consistent across both sources.
        If RegSql.RecordCount > 0 Then
            Do While Not RegSql.EOF
                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 1) = IIf(IsDBNull(RegSql.Fields("idProducao").Value), 0, RegSql.Fields("idProducao").Value)
                C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RegSql.Fields("DataHora").Value), Nothing, RegSql.Fields("DataHora").Value)
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RegSql.Fields("Etiqueta").Value), "", RegSql.Fields("Etiqueta").Value)
                C1F1(C1F1.Rows.Count - 1, 4) = IIf(IsDBNull(RegSql.Fields("CodigoProduto").Value), "", RegSql.Fields("CodigoProduto").Value) & " - " & _
                                                               IIf(IsDBNull(RegSql.Fields("DescricaoProduto").Value), "", RegSql.Fields("DescricaoProduto").Value)
                C1F1(C1F1.Rows.Count - 1, 5) = IIf(IsDBNull(RegSql.Fields("PesoBalanca").Value), 0, RegSql.Fields("PesoBalanca").Value)
                If IIf(IsDBNull(RegSql.Fields("Conferido").Value), 0, RegSql.Fields("Conferido").Value) = 1 Then
                    C1F1.SetCellCheck(C1F1.Rows.Count - 1, 6, C1.Win.C1FlexGrid.CheckEnum.Checked)
                Else
                    C1F1.SetCellCheck(C1F1.Rows.Count - 1, 6, C1.Win.C1FlexGrid.CheckEnum.Unchecked)
                End If

                Dim Reg As ADODB.Recordset
                Dim Ssql1 As String
                Reg = New ADODB.Recordset
                Ssql1 = "SELECT expedicao.codigoerp,clientes.razaosocial FROM (" & xTabellaEV & " inner join expedicao on " & xTabellaEV & ".idExpedicao = expedicao.idExpedicao) left join clientes on clientes.idclientes = expedicao.idclientes where etiqueta = '" & _
                NorviNo.ModuloSupervisorio.DoubleApice(IIf(IsDBNull(RegSql.Fields("Etiqueta").Value), "", RegSql.Fields("Etiqueta").Value)) & _
            "'"
                Reg.Open(Ssql1, MConneD, 1)
                If Reg.RecordCount > 0 Then
                    C1F1.SetCellCheck(C1F1.Rows.Count - 1, 7, C1.Win.C1FlexGrid.CheckEnum.Checked)
                    C1F1(C1F1.Rows.Count - 1, 8) = "O.E. " & IIf(IsDBNull(Reg.Fields("codigoerp").Value), "", Reg.Fields("codigoerp").Value) & " - " & IIf(IsDBNull(Reg.Fields("RazaoSocial").Value), "", Reg.Fields("RazaoSocial").Value)
                Else
                    C1F1.SetCellCheck(C1F1.Rows.Count - 1, 7, C1.Win.C1FlexGrid.CheckEnum.Unchecked)
                    C1F1(C1F1.Rows.Count - 1, 8) = ""
                End If
                Reg.Close()
                Reg = Nothing
                C1F1(C1F1.Rows.Count - 1, 9) = IIf(IsDBNull(RegSql.Fields("Locale").Value), "", RegSql.Fields("Locale").Value)
                C1F1.SetCellImage(C1F1.Rows.Count - 1, 0, Button1.Image)
                C1F1.Rows(C1F1.Rows.Count - 1).Height = 45
                cPeso += IIf(IsDBNull(RegSql.Fields("PesoBalanca").Value), 0, RegSql.Fields("PesoBalanca").Value)
                cT += 1
                RegSql.MoveNext()
            Loop
        End If
        RegSql.Close()
        RegSql = Nothing
        ' On success the connection is closed here and set to Nothing, so the Finally checks only
        ' act when an exception interrupted the steps above.
        MConneD.Close()
        MConneD = Nothing
        Finally
            ' Finally has no Catch, so an error is still raised to the caller after the recordset,
            ' connection, grid redraw and cursor are restored.
            If RegSql IsNot Nothing AndAlso RegSql.State <> ADODB.ObjectStateEnum.adStateClosed Then RegSql.Close()
            If MConneD IsNot Nothing AndAlso MConneD.State <> ADODB.ObjectStateEnum.adStateClosed Then MConneD.Close()
            C1F1.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try
        ' Reached only when both passes finish without error; for example 3 rows weighing 30.5 in
        ' total show "Total: 3 (Peso Total: 30.50 Kg)", with separators following the current
        ' culture.
        LblTotale.Text = "Total: " & Format(cT, "N0") & " (Peso Total: " & Format(cPeso, "N2") & " Kg)"

    End Sub

End Class
