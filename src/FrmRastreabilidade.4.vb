' Fills the traceability grid C1F1 with production records that match the form's filters and then
' shows a row count and total weight. Rows come first from the live producao table and then from
' the archive producaoArc table. Each filter control yields a pair of SQL fragments, one for each
' table, and these are appended to a date-range WHERE clause. A 19-character entry starting with
' "PL" is looked up as a pallet, live table first and archive second, and when found it replaces
' the label filter with a pallet filter. For every production row, a second query by label fills
' the sold and shipping-order columns. The connection is closed and grid drawing resumed in a
' Finally block, and the totals label is written after it.
Imports ADODB
Imports C1.Win.C1FlexGrid
Imports C1.C1Report


Partial Public Class FrmRastreabilidade
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the grid from scratch on each call. It reads the form's date pickers, text boxes,
    ''' combos and check boxes, plus the form-level field xIdCliente, and it opens and closes its
    ''' own connection through ConectarDB.
    ''' </summary>
    Private Sub CarregaCopia()
        Dim rst As Recordset
        Dim Sql As String
        Dim WhereData As String
        Dim WhereCodigo As String
        Dim WhereCliente As String
        Dim WhereVendido As String
        Dim WhereConferido As String
        Dim WhereNaoConferidos As String
        Dim WhereStatus As String
        Dim WhereOP As String
        Dim WhereNumeroLote As String


        Dim WhereDataArc As String
        Dim WhereCodigoArc As String
        Dim WhereClienteArc As String
        Dim WhereVendidoArc As String
        Dim WhereConferidoArc As String
        Dim WhereNaoConferidosArc As String
        Dim WhereStatusArc As String
        Dim WhereOPArc As String
        Dim WhereNumeroLoteArc As String

        ' Both counters keep accumulating across the live and archive passes, so the totals cover
        ' both tables.
        Dim Contador As Long
        Dim SomaPesoBruto As Double
        Dim rst1 As Recordset
        Dim IdPallet As Long
        ' Starts as Nothing so the Finally block can tell whether ConectarDB ever returned a
        ' connection before it tries to close it.
        Dim Conn As Connection = Nothing

        Contador = 0
        SomaPesoBruto = 0


        ' Grid repainting is suspended while rows are added. EndUpdate in the Finally block
        ' resumes it even if a query throws, so the grid is not left frozen.
        C1F1.BeginUpdate()
        Try
        C1F1.Clear(ClearFlags.UserData)


        ' Keeping only row 0, the header with its fixed height, discards every row from the
        ' previous search.
        C1F1.Rows.Count = 1
        C1F1.Rows(0).Height = 55


        Conn = ConectarDB()

        ' A blank label box means no label filter. Otherwise the text goes through DoubleApice
        ' before it is placed inside quotes.
        If TxtRG.Text.Trim = "" Then
            WhereData = ""
            WhereDataArc = ""
        Else
            WhereData = " and producao.Etiqueta = '" & DoubleApice(TxtRG.Text) & "' "
            WhereDataArc = " and producaoArc.Etiqueta = '" & DoubleApice(TxtRG.Text) & "' "
        End If

        ' Index 0 is treated as "no selection", so any index of 0 or below adds no product filter.
        ' Valor is inserted without quotes, so it is compared as a numeric id.
        If CbProduto.SelectedIndex <= 0 Then
            WhereCodigo = ""
            WhereCodigoArc = ""
        Else
            WhereCodigo = " and producao.idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
            WhereCodigoArc = " and producaoArc.idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
        End If

        ' Zero or a negative value means no client filter. Str puts a leading space before
        ' positive numbers, so 42 becomes " 42", which the SQL accepts.
        If xIdCliente > 0 Then
            WhereCliente = " and producao.idClientes = " & Str(xIdCliente) & " "
            WhereClienteArc = " and producaoArc.idClientes = " & Str(xIdCliente) & " "
        Else
            WhereCliente = ""
            WhereClienteArc = ""
        End If


        ' If this box and CkNaoConferidos are both checked, both "Conferido = 1" and "Conferido =
        ' 0" are appended and no row can match.
        If CkConferido.Checked = True Then
            WhereConferido = " and producao.Conferido = 1 "
            WhereConferidoArc = " and producaoArc.Conferido = 1 "
        Else
            WhereConferido = ""
            WhereConferidoArc = ""
        End If

        If CkNaoConferidos.Checked = True Then
            WhereNaoConferidos = " and producao.Conferido = 0 "
            WhereNaoConferidosArc = " and producaoarc.Conferido = 0 "
        Else
            WhereNaoConferidos = ""
            WhereNaoConferidosArc = ""
        End If

        ' Unchecked means no sold filter at all, not "unsold only".
        If CkVendidos.Checked = True Then
            WhereVendido = " and producao.vendido = 1 "
            WhereVendidoArc = " and producaoArc.vendido = 1 "
        Else
            WhereVendido = ""
            WhereVendidoArc = ""
        End If

        If CbLocale.SelectedIndex <= 0 Then
            WhereStatus = ""
            WhereStatusArc = ""
        Else
            WhereStatus = " and producao.idLocale =  " & CType(CbLocale.SelectedItem, CaricaCombo).Valor & " "
            WhereStatusArc = " and producaoArc.idLocale =  " & CType(CbLocale.SelectedItem, CaricaCombo).Valor & " "
        End If

        If CbOrdemProd.SelectedIndex <= 0 Then
            WhereOP = ""
            WhereOPArc = ""
        Else
            WhereOP = " and producao.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
            WhereOPArc = " and producaoArc.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
        End If

        ' The lot filter points at OrdemProd in both variants because both queries left-join
        ' OrdemProd under that same name.
        If TxtOP.Text.Trim = "" Then
            WhereNumeroLote = ""
            WhereNumeroLoteArc = ""
        Else
            WhereNumeroLote = " and OrdemProd.Lote = '" & DoubleApice(TxtOP.Text) & "' "
            WhereNumeroLoteArc = " and OrdemProd.Lote = '" & DoubleApice(TxtOP.Text) & "' "
        End If

        ' A 19-character entry starting with "PL" is treated as a pallet label. Any other entry,
        ' or a pallet not found in either table, leaves IdPallet at 0 and keeps the plain label
        ' filter.
        If TxtRG.Text.Length = 19 Then
            If Mid(TxtRG.Text, 1, 2) = "PL" Then
                rst1 = New Recordset
                Sql = "select idPallet from pallet where RGPallet = '" & DoubleApice(TxtRG.Text) & "'"
                ' A keyset cursor is opened so that RecordCount returns a real count that the
                ' checks below can rely on.
                rst1.Open(Sql, Conn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)

                If rst1.RecordCount > 0 Then
                    ' Only the first matching pallet is used. A null id is read as 0, which counts
                    ' as not found.
                    IdPallet = IIf(IsDBNull(rst1.Fields("idPallet").Value), 0, rst1.Fields("idPallet").Value)
                Else
                    IdPallet = 0
                End If

                rst1.Close()
                rst1 = Nothing


                ' The archive pallet table is consulted only when the live table gave nothing
                ' usable.
                If IdPallet = 0 Then
                    rst1 = New Recordset
                    Sql = "select idPallet from palletArc where RGPallet = '" & DoubleApice(TxtRG.Text) & "'"
                    rst1.Open(Sql, Conn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)

                    If rst1.RecordCount > 0 Then
                        IdPallet = IIf(IsDBNull(rst1.Fields("idPallet").Value), 0, rst1.Fields("idPallet").Value)
                    Else
                        IdPallet = 0
                    End If

                    rst1.Close()
                    rst1 = Nothing

                End If

            Else
                IdPallet = 0
            End If
        Else
            IdPallet = 0
        End If

        ' With no pallet, the query uses all the filters as built. The date bounds are formatted
        ' as "yyyy-MM-dd HH:mm:ss" literals, and both ends are inclusive.
        If IdPallet = 0 Then
            Sql = "select producao.idproducao,producao.DataHora,producao.Etiqueta,producao.PesoBalanca,producao.Conferido,producao.Vendido, " &
            "Clientes.RazaoSocial,Clientes.CodigoERP as CodigoERPCli,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,locales.locale " &
            "from (((producao left join clientes on producao.idClientes = clientes.idClientes) " &
            "left join Locales on producao.idLocale = locales.idLocale) " &
            "left join produtos on producao.idproduto = produtos.idproduto) " &
            "left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
            "where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
            WhereData & WhereCodigo & WhereCliente & WhereConferido & WhereVendido & WhereStatus & WhereNaoConferidos & WhereOP & WhereNumeroLote &
            " order by producao.idProducao"
        Else
            ' Overwriting WhereData drops the Etiqueta condition, because a pallet label is not a
            ' production label. Every production row on that pallet is listed, still subject to
            ' the date range and the other filters.
            WhereData = " and producao.idPallet = " & Str(IdPallet) & " "
            Sql = "select producao.idproducao,producao.DataHora,producao.Etiqueta,producao.PesoBalanca,producao.Conferido,producao.Vendido, " &
            "Clientes.RazaoSocial,Clientes.CodigoERP as CodigoERPCli,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,locales.locale " &
            "from (((producao left join clientes on producao.idClientes = clientes.idClientes) " &
            "left join Locales on producao.idLocale = locales.idLocale) " &
            "left join produtos on producao.idproduto = produtos.idproduto)  " &
            "left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd  " &
            "where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
            WhereData & WhereCodigo & WhereCliente & WhereConferido & WhereVendido & WhereStatus & WhereNaoConferidos & WhereOP & WhereNumeroLote &
            " order by producao.idProducao"
        End If


        ' The wait cursor is restored in the Finally block, whatever the outcome.
        Me.Cursor = Cursors.WaitCursor
        rst = New Recordset
        rst.Open(Sql, Conn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        ' The RecordCount check just skips the loop when nothing matched. The EOF loop alone would
        ' also stop at once in that case.
        If rst.RecordCount > 0 Then

            While Not rst.EOF

                ' Each record appends one grid row, so Rows.Count - 1 is always the index of the
                ' row being filled.
                C1F1.Rows.Add()

                ' Column layout is 0 icon, 1 production id, 2 date and time, 3 label, 4 product, 5
                ' scale weight, 6 checked flag, 7 sold flag, 8 shipping order, 9 location.
                C1F1.Item(C1F1.Rows.Count - 1, 1) = IIf(IsDBNull(rst.Fields("idProducao").Value), 0, rst.Fields("idProducao").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(rst.Fields("DataHora").Value), Nothing, rst.Fields("DataHora").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(rst.Fields("Etiqueta").Value), "", rst.Fields("Etiqueta").Value)

                ' Code and description are joined as "code - description". If both are null the
                ' cell shows " - ".
                C1F1.Item(C1F1.Rows.Count - 1, 4) = IIf(IsDBNull(rst.Fields("CodigoProduto").Value), "", rst.Fields("CodigoProduto").Value) & " - " & IIf(IsDBNull(rst.Fields("DescricaoProduto").Value), "", rst.Fields("DescricaoProduto").Value)

                C1F1.Item(C1F1.Rows.Count - 1, 5) = IIf(IsDBNull(rst.Fields("PesoBalanca").Value), 0, rst.Fields("PesoBalanca").Value)
                ' Only a stored value of exactly 1 checks the box. Null is read as 0, and any
                ' other value leaves the box unchecked.
                If IIf(IsDBNull(rst.Fields("Conferido").Value), 0, rst.Fields("Conferido").Value) = 1 Then
                    C1F1.SetCellCheck(C1F1.Rows.Count - 1, 6, CheckEnum.Checked)
                Else
                    C1F1.SetCellCheck(C1F1.Rows.Count - 1, 6, CheckEnum.Unchecked)
                End If


                ' The sold column is derived from whether the label appears in estoquevendido, not
                ' from producao.Vendido. This costs one extra query for every grid row.
                rst1 = New Recordset
                Sql = "SELECT expedicao.codigoerp,clientes.razaosocial" &
                    " FROM (estoquevendido inner join expedicao on estoquevendido.idExpedicao = expedicao.idExpedicao) left join clientes on clientes.idclientes = expedicao.idclientes" &
                    " where etiqueta = '" & DoubleApice(IIf(IsDBNull(rst.Fields("Etiqueta").Value), "", rst.Fields("Etiqueta").Value)) & "'"
                rst1.Open(Sql, Conn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
                ' Only the first shipping match is shown. For example, a shipping code of 4512
                ' gives "O.E. 4512 - " followed by the client's RazaoSocial, or nothing after the
                ' dash when no client is joined.
                If rst1.RecordCount > 0 Then
                    C1F1.SetCellCheck(C1F1.Rows.Count - 1, 7, CheckEnum.Checked)
                    C1F1.Item(C1F1.Rows.Count - 1, 8) = "O.E. " & IIf(IsDBNull(rst1.Fields("codigoerp").Value), "", rst1.Fields("codigoerp").Value) & " - " & IIf(IsDBNull(rst1.Fields("RazaoSocial").Value), "", rst1.Fields("RazaoSocial").Value)
                Else
                    C1F1.SetCellCheck(C1F1.Rows.Count - 1, 7, CheckEnum.Unchecked)
                    C1F1.Item(C1F1.Rows.Count - 1, 8) = ""
                End If
                rst1.Close()
                rst1 = Nothing

                C1F1.Item(C1F1.Rows.Count - 1, 9) = IIf(IsDBNull(rst.Fields("Locale").Value), "", rst.Fields("Locale").Value)

                ' Button1's image is reused as the row icon in column 0.
                C1F1.SetCellImage(C1F1.Rows.Count - 1, 0, Button1.Image)
                C1F1.Rows(C1F1.Rows.Count - 1).Height = 45


                ' A null weight adds 0, the same as the value shown in column 5.
                SomaPesoBruto = SomaPesoBruto + IIf(IsDBNull(rst.Fields("PesoBalanca").Value), 0, rst.Fields("PesoBalanca").Value)

                Contador = Contador + 1
                rst.MoveNext()

            End While

        End If
        ' The recordset is closed before the variable is reused for the archive query on the same
        ' connection.
        rst.Close()
        rst = Nothing


        ' The archive pass mirrors the live one using the Arc fragments. Its rows are appended
        ' after the live rows, so the grid shows live rows first and then archive rows, each block
        ' ordered by idProducao.
        If IdPallet = 0 Then
            Sql = "select producaoArc.idproducao,producaoArc.DataHora,producaoArc.Etiqueta,producaoArc.PesoBalanca,producaoArc.Conferido,producaoArc.Vendido, " &
            "Clientes.RazaoSocial,Clientes.CodigoERP as CodigoERPCli,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,locales.locale " &
            "from (((producaoArc left join clientes on producaoArc.idClientes = clientes.idClientes) " &
            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
            "left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
            WhereDataArc & WhereCodigoArc & WhereClienteArc & WhereConferidoArc & WhereVendidoArc & WhereStatusArc & WhereNaoConferidosArc & WhereOPArc & WhereNumeroLoteArc &
            " order by producaoArc.idProducao"
        Else
            ' The same pallet substitution is applied as in the live pass. The pallet id may have
            ' come from either pallet table.
            WhereDataArc = " and producaoArc.idPallet = " & Str(IdPallet) & " "
            Sql = "select producaoArc.idproducao,producaoArc.DataHora,producaoArc.Etiqueta,producaoArc.PesoBalanca,producaoArc.Conferido,producaoArc.Vendido, " &
            "Clientes.RazaoSocial,Clientes.CodigoERP as CodigoERPCli,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,locales.locale " &
            "from (((producaoArc left join clientes on producaoArc.idClientes = clientes.idClientes) " &
            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
            "left join produtos on producaoArc.idproduto = produtos.idproduto)  " &
            "left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd  " &
            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
            WhereDataArc & WhereCodigoArc & WhereClienteArc & WhereConferidoArc & WhereVendidoArc & WhereStatusArc & WhereNaoConferidosArc & WhereOPArc & WhereNumeroLoteArc &
            " order by producaoArc.idProducao"
        End If
        rst = New Recordset
        rst.Open(Sql, Conn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        If rst.RecordCount > 0 Then

            While Not rst.EOF

                C1F1.Rows.Add()



                C1F1.Item(C1F1.Rows.Count - 1, 1) = IIf(IsDBNull(rst.Fields("idProducao").Value), 0, rst.Fields("idProducao").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(rst.Fields("DataHora").Value), Nothing, rst.Fields("DataHora").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(rst.Fields("Etiqueta").Value), "", rst.Fields("Etiqueta").Value)


                C1F1.Item(C1F1.Rows.Count - 1, 4) = IIf(IsDBNull(rst.Fields("CodigoProduto").Value), "", rst.Fields("CodigoProduto").Value) & " - " & IIf(IsDBNull(rst.Fields("DescricaoProduto").Value), "", rst.Fields("DescricaoProduto").Value)

                C1F1.Item(C1F1.Rows.Count - 1, 5) = IIf(IsDBNull(rst.Fields("PesoBalanca").Value), 0, rst.Fields("PesoBalanca").Value)
                ' The checked-flag, sold-lookup and totals logic repeats the live pass exactly, so
                ' a change made in one pass should be mirrored in the other.
                If IIf(IsDBNull(rst.Fields("Conferido").Value), 0, rst.Fields("Conferido").Value) = 1 Then
                    C1F1.SetCellCheck(C1F1.Rows.Count - 1, 6, CheckEnum.Checked)
                Else
                    C1F1.SetCellCheck(C1F1.Rows.Count - 1, 6, CheckEnum.Unchecked)
                End If


                rst1 = New Recordset
                Sql = "SELECT expedicao.codigoerp,clientes.razaosocial" &
                    " FROM (estoquevendido inner join expedicao on estoquevendido.idExpedicao = expedicao.idExpedicao) left join clientes on clientes.idclientes = expedicao.idclientes" &
                    " where etiqueta = '" & DoubleApice(IIf(IsDBNull(rst.Fields("Etiqueta").Value), "", rst.Fields("Etiqueta").Value)) & "'"
                rst1.Open(Sql, Conn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
                If rst1.RecordCount > 0 Then
                    C1F1.SetCellCheck(C1F1.Rows.Count - 1, 7, CheckEnum.Checked)
                    C1F1.Item(C1F1.Rows.Count - 1, 8) = "O.E. " & IIf(IsDBNull(rst1.Fields("codigoerp").Value), "", rst1.Fields("codigoerp").Value) & " - " & IIf(IsDBNull(rst1.Fields("RazaoSocial").Value), "", rst1.Fields("RazaoSocial").Value)
                Else
                    C1F1.SetCellCheck(C1F1.Rows.Count - 1, 7, CheckEnum.Unchecked)
                    C1F1.Item(C1F1.Rows.Count - 1, 8) = ""
                End If
                rst1.Close()
                rst1 = Nothing


                C1F1.Item(C1F1.Rows.Count - 1, 9) = IIf(IsDBNull(rst.Fields("Locale").Value), "", rst.Fields("Locale").Value)


                C1F1.SetCellImage(C1F1.Rows.Count - 1, 0, Button1.Image)
                C1F1.Rows(C1F1.Rows.Count - 1).Height = 45

                ' The weight total continues from the live-pass total, so the final figure spans
                ' both tables.
                SomaPesoBruto = SomaPesoBruto + IIf(IsDBNull(rst.Fields("PesoBalanca").Value), 0, rst.Fields("PesoBalanca").Value)

                Contador = Contador + 1
                rst.MoveNext()
            End While
        End If
        rst.Close()
        rst = Nothing

        Finally
            ' The connection is closed only if ConectarDB returned it and it is not already
            ' closed. This runs even when a query fails partway through.
            If Conn IsNot Nothing Then
                If Conn.State <> ObjectStateEnum.adStateClosed Then Conn.Close()
                Conn = Nothing
            End If

            C1F1.EndUpdate()

            Me.Cursor = Cursors.Default
        End Try

        ' This line is reached only when no exception escaped the Try. For example, 1234 rows
        ' weighing 5678.5 in total are shown as "Total: 1,234 (Peso Total: 5,678.50 Kg)", with
        ' separators following the current culture.
        LblTotale.Text = "Total: " & Format(Contador, "N0") & " (Peso Total: " & Format(SomaPesoBruto, "N2") & " Kg)"

    End Sub


End Class
