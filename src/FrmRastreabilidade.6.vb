Partial Public Class FrmRastreabilidade
    Inherits System.Windows.Forms.Form


#Region "Carrega Rastreabilidade Simples"

    ''' <summary>
    ''' Fills grid C1F2 and table 0 of DsRastSimples with grouped quantity and weight totals in two
    ''' passes. The first pass reads producao and the second reads the table named by xTabella. The
    ''' second pass's rows are added below the first pass's rows and are never merged with them, so
    ''' a group key found in both tables shows as two rows, one per pass. Both passes use the same
    ''' filters, grouping choice and connection, and LblTotale shows the sum over every row of both
    ''' passes.
    ''' </summary>
    Private Sub CarregaSimples()


        ' Running weight total for LblTotale, kept across both passes. It starts at 0 and only the
        ' two row loops raise it, so when neither pass returns a row the label shows a weight of
        ' 0, which N2 prints as "0.00" under en-US.
        Dim PesoTot As Double = 0
        ' Running quantity total for LblTotale, kept across both passes. Each Tot added to it is
        ' converted to Long on assignment, so it stays a whole number even when the summed
        ' quantities carry fractions.
        Dim TotQuant As Long = 0



        ' The grid must already have columns keyed "Descricao", "Peso" and "Quant", and table 0 of
        ' DsRastSimples needs columns with the same names. Both are filled row for row below.
        C1F2.BeginUpdate()
        ' Clearing user data and cutting the row count to 1 keeps only the header row. After the
        ' refill, grid row n holds the same values as row n - 1 of DsRastSimples table 0.
        C1F2.Clear(C1.Win.C1FlexGrid.ClearFlags.UserData)
        ' Row 0 is the header and is the one row the next line keeps, so the height of 55 set here
        ' lasts through the refill. Data rows get their own height of 45 as the loops add them.
        C1F2.Rows(0).Height = 55
        ' After this cut, every Rows.Add appends at index 1 or later. This is what lets both loops
        ' address the row they just added as Rows.Count - 1.
        C1F2.Rows.Count = 1


        ' One recordset variable serves up to four opens in turn: the pallet lookup, the palletArc
        ' lookup, the first pass and the second pass. Each is closed and set to Nothing before the
        ' next New, so it never holds more than one live recordset, and that one is the recordset
        ' the Catch releases.
        Dim RsReq As ADODB.Recordset
        ' Holds whichever statement is about to be opened. Each lookup and each pass overwrites
        ' it, so only the last assignment before an Open counts.
        Dim Sql1 As String
        Dim ConnPDSimples As ADODB.Connection
        ' Every query in this method runs on this one connection. The method never calls Open on
        ' it, so each RsReq.Open below relies on ConectarDB handing it back ready for use.
        ConnPDSimples = ModuloSupervisorio.ConectarDB

        ' Everything from building the filters to closing the connection runs inside this Try. On
        ' any exception the Catch releases the open objects, ends the grid update, restores the
        ' cursor and rethrows. The caller therefore sees the original exception, and the LblTotale
        ' line after End Try is never reached.
        Try

        ' First-pass filter fragments. Each one ends up empty or as text that begins with " and "
        ' and names producao columns. That lets the query append all of them, in a fixed order,
        ' after the date range.
        Dim mQcodigo As String
        Dim mQrg As String
        Dim mQproduto As String
        Dim mQcliente As String
        Dim mQliquidado As String
        Dim mQvendido As String
        Dim mQLocale As String
        Dim mQNaoLiquidados As String
        Dim mQOrdemProd As String
        ' First-pass lot fragment. Unlike the fragments around it, it names OrdemProd rather than
        ' producao, because the lot lives on the joined order.
        Dim mLote As String


        ' Second-pass twins of the fragments above. They name the table in xTabella instead of
        ' producao. Each is assigned in the same branch as its first-pass twin, so one user choice
        ' always sets both.
        Dim m2Qcodigo As String
        Dim m2Qrg As String
        Dim m2Qproduto As String
        Dim m2Qcliente As String
        Dim m2Qliquidado As String
        Dim m2Qvendido As String
        Dim m2QLocale As String
        Dim m2QNaoLiquidados As String
        Dim m2QOrdemProd As String
        ' Second-pass lot fragment. Its text always equals mLote, because both passes filter the
        ' same joined OrdemProd column.
        Dim m2Qlote As String


        ' Trim is applied only for the empty test. The filter itself is built from the untrimmed
        ' text, so it only matches an Etiqueta that has the same surrounding spaces.
        If TxtRG.Text.Trim = "" Then
            ' An empty fragment adds nothing to the where clause, so no Etiqueta filter applies in
            ' the first pass.
            mQrg = ""
            ' Kept empty alongside mQrg so the second pass is not filtered by Etiqueta either.
            m2Qrg = ""
        Else
            ' The first-pass fragment names producao, and the second-pass fragment names the table
            ' in xTabella. Each query appends only its own set, so the two sets must stay equal in
            ' meaning.
            mQrg = " and producao.Etiqueta = '" & ModuloSupervisorio.DoubleApice(TxtRG.Text) & "' "
            ' The text passes through ModuloSupervisorio.DoubleApice before it is placed between
            ' single quotes, the same in both passes. If the pallet lookup below finds an id, both
            ' mQrg and m2Qrg are overwritten and this Etiqueta filter no longer takes part.
            m2Qrg = " and " & xTabella & ".Etiqueta = '" & ModuloSupervisorio.DoubleApice(TxtRG.Text) & "' "
        End If


        ' Index 0 of the product combo means no product filter. For any later item, its
        ' CaricaCombo Valor is written into the SQL as a bare, unquoted value.
        If CbProduto.SelectedIndex > 0 Then
            ' CType requires SelectedItem to be a CaricaCombo. Any other item type throws
            ' InvalidCastException, which the Catch passes on to the caller after cleanup.
            mQproduto = " and producao.idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
            ' Same Valor, appended at the same place in the chain, but against the second-pass
            ' table.
            m2Qproduto = " and " & xTabella & ".idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
        Else
            mQproduto = ""
            m2Qproduto = ""
        End If


        ' An xIdCliente of 0 or below means all customers. Str puts a leading space before a
        ' non-negative number, so Str(42) gives " 42", which the SQL ignores.
        If xIdCliente > 0 Then
            ' xIdCliente is a form member, not a control, so whatever code set it last decides the
            ' customer filter for both passes.
            mQcliente = " and producao.idClientes = " & Str(xIdCliente) & " "
            ' The second-pass customer filter uses the same xIdCliente, so both tables are limited
            ' to the same customer.
            m2Qcliente = " and " & xTabella & ".idClientes = " & Str(xIdCliente) & " "
        Else
            mQcliente = ""
            m2Qcliente = ""
        End If


        ' CkConferido and CkNaoConferidos work independently of each other. With both checked, the
        ' query asks for Conferido = 1 and Conferido = 0 at once and returns no rows. With neither
        ' checked, there is no Conferido filter at all.
        If CkConferido.Checked = True Then
            mQliquidado = " and producao.Conferido = 1 "
            ' Paired with the producao fragment above, so checking the box limits both tables the
            ' same way.
            m2Qliquidado = " and " & xTabella & ".Conferido = 1 "
        Else
            mQliquidado = ""
            m2Qliquidado = ""
        End If

        If CkNaoConferidos.Checked = True Then
            mQNaoLiquidados = " and producao.Conferido = 0 "
            ' Second-pass twin of the not-checked filter. Together with m2Qliquidado it can also
            ' empty the second pass when both boxes are checked.
            m2QNaoLiquidados = " and " & xTabella & ".Conferido = 0 "
        Else
            mQNaoLiquidados = ""
            m2QNaoLiquidados = ""
        End If

        ' Checked keeps only records with vendido = 1. Unchecked adds no filter, so sold and
        ' unsold records are both counted; there is no "unsold only" choice here.
        If CkVendidos.Checked = True Then
            mQvendido = " and producao.vendido = 1 "
            ' Second-pass twin of the sold filter, so both tables apply the same sold rule.
            m2Qvendido = " and " & xTabella & ".vendido = 1 "
        Else
            mQvendido = ""
            m2Qvendido = ""
        End If

        ' Index 0 means every location, as with the product combo. Other items add their Valor
        ' unquoted.
        If CbLocale.SelectedIndex > 0 Then
            mQLocale = " and producao.idLocale =  " & CType(CbLocale.SelectedItem, CaricaCombo).Valor & " "
            ' Second-pass location filter, taken from the same combo item as the first pass.
            m2QLocale = " and " & xTabella & ".idLocale =  " & CType(CbLocale.SelectedItem, CaricaCombo).Valor & " "
        Else
            mQLocale = ""
            m2QLocale = ""
        End If

        ' Index 0 means every production order. This filter is on the production record's
        ' IdOrdemProd, while TxtOP below filters on the lot of the joined order.
        If CbOrdemProd.SelectedIndex > 0 Then
            mQOrdemProd = " and producao.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
            ' Second-pass order filter on the production record's own IdOrdemProd in the xTabella
            ' table.
            m2QOrdemProd = " and " & xTabella & ".IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
        Else
            mQOrdemProd = ""
            m2QOrdemProd = ""
        End If

        ' The lot text is the same in both passes. Both queries join OrdemProd and filter on
        ' OrdemProd.Lote, not on a column of the production table itself.
        If TxtOP.Text.Trim = "" Then
            mLote = ""
            m2Qlote = ""
        Else
            ' The typed lot is compared with OrdemProd.Lote. Production records whose idOrdemProd
            ' finds no order get a null Lote from the left join, and a null never equals the text,
            ' so those records drop out whenever a lot is typed.
            mLote = " and OrdemProd.Lote = '" & ModuloSupervisorio.DoubleApice(TxtOP.Text) & "' "
            ' Same text as mLote. A separate variable still keeps each pass assembling only its
            ' own fragments.
            m2Qlote = " and OrdemProd.Lote = '" & ModuloSupervisorio.DoubleApice(TxtOP.Text) & "' "
        End If

        ' 0 means "no pallet". The queries switch to the pallet filter only when this ends up
        ' non-zero.
        Dim mIdPallet As Long


        ' A pallet code is recognised by shape only: a total length of 13 or 19 and the first two
        ' characters "PL". The length is counted on the untrimmed text, so a leading or trailing
        ' space moves the input out of the pallet lookup and it is filtered as a label instead.
        ' For example, "PL" followed by 11 more characters is 13 long and is looked up.
        If TxtRG.Text.Length = 19 Or TxtRG.Text.Length = 13 Then
            ' Only codes whose first two characters are "PL" reach the lookups. Any other text of
            ' length 13 or 19 skips them and stays filtered as an Etiqueta through the mQrg
            ' already built.
            If Mid(TxtRG.Text, 1, 2) = "PL" Then

                ' A fresh recordset for each lookup, because the variable holds none at this
                ' point.
                RsReq = New ADODB.Recordset
                ' Exact match on RGPallet, using the untrimmed TxtRG text passed through
                ' DoubleApice in the same way as the label filter.
                Sql1 = "select idPallet from pallet where RGPallet = '" & DoubleApice(TxtRG.Text) & "'"
                ' Opened with a keyset cursor, so RecordCount on the next line gives the real
                ' number of matches instead of -1.
                RsReq.Open(Sql1, ConnPDSimples, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
                ' If several pallet rows share this RGPallet, only the first one's id is read,
                ' because the code reads the current record once and never moves.
                If RsReq.RecordCount > 0 Then
                    ' A null idPallet is read as 0, the same as not found, so palletArc is tried
                    ' next.
                    mIdPallet = IIf(IsDBNull(RsReq.Fields("idPallet").Value), 0, RsReq.Fields("idPallet").Value)
                Else
                    ' Not found in pallet. Leaving 0 sends the search on to palletArc below.
                    mIdPallet = 0
                End If
                ' The lookup recordset is closed before another recordset is opened on the same
                ' connection.
                RsReq.Close()
                ' Releasing the lookup here means the Catch only ever meets the recordset opened
                ' most recently.
                RsReq = Nothing

                ' The pallet table is searched first, and palletArc only when the pallet table
                ' gave no id. The id from whichever table answered is then used against both
                ' passes alike.
                If mIdPallet = 0 Then
                    ' Second lookup, with the same statement shape but against palletArc.
                    RsReq = New ADODB.Recordset
                    Sql1 = "select idPallet from palletArc where RGPallet = '" & DoubleApice(TxtRG.Text) & "'"
                    RsReq.Open(Sql1, ConnPDSimples, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
                    ' As with pallet, only the first matching row's id is taken.
                    If RsReq.RecordCount > 0 Then
                        ' If palletArc gives no id either, the code in TxtRG stays a plain
                        ' Etiqueta filter.
                        mIdPallet = IIf(IsDBNull(RsReq.Fields("idPallet").Value), 0, RsReq.Fields("idPallet").Value)
                    Else
                        ' Found in neither table. mQrg and m2Qrg keep the Etiqueta filter built
                        ' earlier from the same text.
                        mIdPallet = 0
                    End If
                    ' Closed before the main query opens its own recordset on the same connection.
                    RsReq.Close()
                    ' Released so the variable is Nothing until the first pass creates its
                    ' recordset.
                    RsReq = Nothing

                End If

            Else
                ' The right length but no "PL" prefix: no lookup, and the text stays a label
                ' filter.
                mIdPallet = 0
            End If

        Else
            ' Any other length skips the lookups completely, so a label of a different length is
            ' never searched as a pallet.
            mIdPallet = 0
        End If


        ' Cleared together with the grid so both start empty. They are then filled in the same
        ' order, one DataTable row for each grid data row, which keeps the offset of one header
        ' row between them.
        DsRastSimples.Clear()


        ' The grouping is chosen by exact text: "Lote", "Lote e Data", "Pallet" or "Lider". Any
        ' other text, including an empty one, groups by product only. The same comparisons are
        ' repeated in both row loops, which read the column names each query returns. A text
        ' changed in one place and not the others leads a loop to read a field its query did not
        ' select.
        If CbAgrupa.Text = "Lote" Then

            ' Each grouping has a form without and a form with the pallet filter. Each form has a
            ' MySQL, a SQLServer and a fallback variant, and the second pass repeats all of them
            ' against xTabella. Changing a selected column, a join or a filter means changing
            ' every variant in both passes.
            If mIdPallet = 0 Then

                ' vDataBaseTipo is compared as exact text. Only "MySQL" and "SQLServer" are named
                ' here. Any other value, an empty one included, gets the last variant, whose text
                ' matches the MySQL one apart from spacing. The same holds for every grouping and
                ' both passes.
                If vDataBaseTipo = "MySQL" Then
                    ' Each join adds one opening parenthesis before the first table: three for the
                    ' four-table form, and four where Pallet is joined. Adding or removing a join
                    ' means changing that count, or the statement no longer parses. Every filter
                    ' fragment starts with " and ", so any of them can follow the date range in
                    ' any order, and an empty fragment leaves the statement unchanged. The period
                    ' is inclusive at both ends and is compared to the second, as "yyyy-MM-dd
                    ' HH:mm:ss" text.
                    Sql1 = "select distinctrow OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                        "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot from (((producao left join " & _
                        "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                        " produtos on producao.idproduto = produtos.idproduto) left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd" & _
                        " where producao.DataHora >= '" & _
                        Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                        Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                    mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                    " group by OrdemProd.Lote, produtos.Codigo,produtos.Descricao " & _
                    " order by producao.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' The SQLServer variants use distinct instead of distinctrow and carry no
                    ' order by. SQL Server does not accept ordering by a column that is neither
                    ' grouped nor aggregated, and producao.idProducao is neither. Rows from these
                    ' variants come back in whatever order the server returns. The MySQL and
                    ' fallback variants keep "order by producao.idProducao".
                    Sql1 = "select distinct OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                            "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot from (((producao left join " & _
                            "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                            " produtos on producao.idproduto = produtos.idproduto) left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd" & _
                            " where producao.DataHora >= '" & _
                            Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                            Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                        mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                        " group by OrdemProd.Lote, produtos.Codigo,produtos.Descricao"
                Else
                    ' Fallback variant. It has the same columns, joins, filters, grouping and
                    ' ordering as the MySQL one above, so a change made there has to be copied
                    ' here.
                    Sql1 = "select distinctrow OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                       "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot from (((producao left join " & _
                       "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                       " produtos on producao.idproduto = produtos.idproduto) left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " & _
                       "where producao.DataHora >= '" & _
                       Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                       Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                   mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                   " group by OrdemProd.Lote, produtos.Codigo,produtos.Descricao " & _
                   " order by producao.idProducao"
                End If

            Else ' Pallet

                ' When TxtRG matched a pallet, the label filter is replaced rather than extended.
                ' From here on the query selects by producao.idPallet and no longer by Etiqueta.
                ' The second pass reads its own m2Qrg, which gets the same swap later on.
                mQrg = " and producao.idPallet = " & Str(mIdPallet) & " "


                ' Apart from the swapped mQrg, this statement is the plain Lote MySQL statement.
                ' Every other filter still applies on top of the pallet; for example, a product
                ' chosen in CbProduto narrows the pallet's records to that product.
                If vDataBaseTipo = "MySQL" Then
                    Sql1 = "select distinctrow OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                    "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot " & _
                    " from (((producao left join " & _
                    "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                    " produtos on producao.idproduto = produtos.idproduto) " & _
                    " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " & _
                    " where producao.DataHora >= '" & _
                    Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                    Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                    mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                    " group by OrdemProd.Lote, produtos.Codigo,produtos.Descricao " & _
                    "  order by producao.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' SQL Server pallet form for Lote. Like its plain twin it has no order by, and
                    ' it returns the same five columns the first loop reads.
                    Sql1 = "select distinct OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                    "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot " & _
                    " from (((producao left join " & _
                    "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                    " produtos on producao.idproduto = produtos.idproduto) " & _
                    " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " & _
                    " where producao.DataHora >= '" & _
                    Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                    Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                    mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                    " group by OrdemProd.Lote, produtos.Codigo,produtos.Descricao"

                Else
                    ' Fallback pallet form for Lote, the same text as the MySQL pallet form above.
                    Sql1 = "select distinctrow OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                    "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot " & _
                    " from (((producao left join " & _
                    "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                    " produtos on producao.idproduto = produtos.idproduto) " & _
                    " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " & _
                    " where producao.DataHora >= '" & _
                    Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                    Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                    mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                    " group by OrdemProd.Lote, produtos.Codigo,produtos.Descricao " & _
                    "  order by producao.idProducao"
                End If
            End If

        ElseIf CbAgrupa.Text = "Lote e Data" Then
            ' The choice between the plain form and the pallet form rests on mIdPallet, which was
            ' settled before any statement was built and does not change afterwards.
            If mIdPallet = 0 Then

                ' MySQL variant of the Lote e Data grouping. It returns one row per day, lot and
                ' product within the period.
                If vDataBaseTipo = "MySQL" Then
                    ' Grouping by day truncates DataHora to a date: Date() in MySQL and the
                    ' fallback, Cast(... as date) in SQLServer. The result is returned under the
                    ' alias DataHora, which the row loop reads back by that name.
                    Sql1 = "select distinctrow Date(Producao.DataHora) as DataHora, OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                       "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot from (((producao left join " & _
                       "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                       " produtos on producao.idproduto = produtos.idproduto) left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd" & _
                       " where producao.DataHora >= '" & _
                       Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                       Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                   mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                   " group by Date(Producao.DataHora), OrdemProd.Lote, produtos.Codigo,produtos.Descricao " & _
                   " order by producao.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' The group by repeats the full Cast expression instead of the alias DataHora,
                    ' because SQL Server does not accept a select alias inside group by.
                    Sql1 = "select distinct Cast(Producao.DataHora as date) as DataHora,OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                      "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot from (((producao left join " & _
                      "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                      " produtos on producao.idproduto = produtos.idproduto) left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd" & _
                      " where producao.DataHora >= '" & _
                      Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                      Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                  mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                  " group by Cast(Producao.DataHora as date), OrdemProd.Lote, produtos.Codigo,produtos.Descricao"
                Else
                    ' Fallback variant. Like MySQL it uses Date() for the day, so it depends on
                    ' the server accepting that function.
                    Sql1 = "select distinctrow Date(Producao.DataHora) as DataHora, OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                        "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot from (((producao left join " & _
                        "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                        " produtos on producao.idproduto = produtos.idproduto) left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd" & _
                        " where producao.DataHora >= '" & _
                        Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                        Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                    mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                    " group by Date(Producao.DataHora), OrdemProd.Lote, produtos.Codigo,produtos.Descricao " & _
                    " order by producao.idProducao"
                End If

            Else ' Pallet

                ' The Lote e Data pallet form swaps mQrg in the same way as the Lote branch. Each
                ' branch does the swap itself, because only one branch runs per load.
                mQrg = " and producao.idPallet = " & Str(mIdPallet) & " "

                ' MySQL pallet form for Lote e Data. It matches the plain MySQL form except for
                ' the pallet fragment, so the day, lot and product keys stay the same.
                If vDataBaseTipo = "MySQL" Then
                    Sql1 = "select distinctrow Date(Producao.DataHora) as DataHora,OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                   "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot " & _
                   " from (((producao left join " & _
                   "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                   " produtos on producao.idproduto = produtos.idproduto) " & _
                   " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " & _
                   " where producao.DataHora >= '" & _
                   Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                   Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                   mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                   " group by Date(Producao.DataHora),OrdemProd.Lote, produtos.Codigo,produtos.Descricao " & _
                   "  order by producao.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' SQL Server pallet form for Lote e Data. It has the same Cast in both select
                    ' and group by, and no order by.
                    Sql1 = "select distinct Cast(Producao.DataHora as date) as DataHora, OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                 "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot " & _
                " from (((producao left join " & _
                "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                " produtos on producao.idproduto = produtos.idproduto) " & _
                " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " & _
                " where producao.DataHora >= '" & _
                Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                " group by Cast(Producao.DataHora as date), OrdemProd.Lote, produtos.Codigo,produtos.Descricao"
                Else
                    ' Fallback pallet form for Lote e Data, matching the MySQL pallet form above.
                    Sql1 = "select distinctrow Date(Producao.DataHora) as DataHora,OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                    "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot " & _
                    " from (((producao left join " & _
                    "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                    " produtos on producao.idproduto = produtos.idproduto) " & _
                    " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " & _
                    " where producao.DataHora >= '" & _
                    Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                    Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                    mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                    " group by Date(Producao.DataHora),OrdemProd.Lote, produtos.Codigo,produtos.Descricao " & _
                    "  order by producao.idProducao"
                End If
            End If

        ElseIf CbAgrupa.Text = "Pallet" Then
            ' Plain form of the Pallet grouping. With no pallet asked for, every pallet found in
            ' the period gets its own row for each product. Records without a pallet fall into the
            ' null RGPallet group.
            If mIdPallet = 0 Then

                If vDataBaseTipo = "MySQL" Then
                    ' The Pallet grouping is the only one that joins Pallet, so it needs four
                    ' opening parentheses. RGPallet is read only from Pallet, not from palletArc.
                    Sql1 = "select distinctrow Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                       "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot from ((((producao left join " & _
                       "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                       " produtos on producao.idproduto = produtos.idproduto) left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd) left join Pallet on " & _
                       "Producao.IdPallet = Pallet.idPallet where producao.DataHora >= '" & _
                       Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                       Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                   mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                   " group by Pallet.RGPallet, produtos.Codigo,produtos.Descricao " & _
                   " order by producao.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' SQL Server variant of the Pallet grouping. It has the same four joins and
                    ' the same keys, and carries no order by.
                    Sql1 = "select distinct Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                       "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot from ((((producao left join " & _
                       "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                       " produtos on producao.idproduto = produtos.idproduto) left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd) left join Pallet on " & _
                       "Producao.IdPallet = Pallet.idPallet where producao.DataHora >= '" & _
                       Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                       Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                   mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                   " group by Pallet.RGPallet, produtos.Codigo,produtos.Descricao"

                Else
                    ' Fallback variant of the Pallet grouping, matching the MySQL text above.
                    Sql1 = "select distinctrow Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                       "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot from ((((producao left join " & _
                       "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                       " produtos on producao.idproduto = produtos.idproduto) left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd) left join Pallet on " & _
                       "Producao.IdPallet = Pallet.idPallet where producao.DataHora >= '" & _
                       Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                       Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                   mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                   " group by Pallet.RGPallet, produtos.Codigo,produtos.Descricao " & _
                   " order by producao.idProducao"
                End If
            Else ' Pallet

                ' With a pallet filter and this grouping, each returned row carries the RGPallet
                ' that the Pallet table holds for that id, or a null one when Pallet holds none.
                ' The result has one row per product.
                mQrg = " and producao.idPallet = " & Str(mIdPallet) & " "

                ' MySQL pallet form of the Pallet grouping. It keeps the Pallet join because the
                ' row loop reads RGPallet from it.
                If vDataBaseTipo = "MySQL" Then
                    Sql1 = "select distinctrow Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                  "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot " & _
                  " from ((((producao left join " & _
                  "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                  " produtos on producao.idproduto = produtos.idproduto) " & _
                  " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd) " & _
                  " left join Pallet on Producao.IdPallet = Pallet.idPallet" & _
                  " where producao.DataHora >= '" & _
                  Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                  Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                  mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                  " group by Pallet.RGPallet,produtos.Codigo,produtos.Descricao " & _
                  "  order by producao.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' SQL Server pallet form of the Pallet grouping, with no order by.
                    Sql1 = "select distinct Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                 "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot " & _
                 " from ((((producao left join " & _
                 "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                 " produtos on producao.idproduto = produtos.idproduto) " & _
                 " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd) " & _
                 " left join Pallet on Producao.IdPallet = Pallet.idPallet" & _
                 " where producao.DataHora >= '" & _
                 Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                 Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                 mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                 " group by Pallet.RGPallet,produtos.Codigo,produtos.Descricao "

                Else
                    ' Fallback pallet form of the Pallet grouping. Its group by and order by share
                    ' one string literal, which produces the same statement as the MySQL form.
                    Sql1 = "select distinctrow Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                 "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot " & _
                 " from ((((producao left join " & _
                 "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                 " produtos on producao.idproduto = produtos.idproduto) " & _
                 " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd) " & _
                 " left join Pallet on Producao.IdPallet = Pallet.idPallet" & _
                 " where producao.DataHora >= '" & _
                 Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                 Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                 mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                 " group by Pallet.RGPallet,produtos.Codigo,produtos.Descricao   order by producao.idProducao"
                End If

            End If

        ElseIf CbAgrupa.Text = "Lider" Then

            ' Plain form of the Lider grouping. Rows are keyed by the order's LiderProd and by
            ' product, so one leader with two products gives two rows.
            If mIdPallet = 0 Then
                If vDataBaseTipo = "MySQL" Then
                    ' LiderProd is read from OrdemProd, so this grouping depends on the production
                    ' record's idOrdemProd finding its order.
                    Sql1 = "select distinctrow OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                      "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot from (((producao left join " & _
                      "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                      " produtos on producao.idproduto = produtos.idproduto) left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd where producao.DataHora >= '" & _
                      Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                      Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                  mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                  " group by OrdemProd.LiderProd, produtos.Codigo,produtos.Descricao " & _
                  " order by producao.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' SQL Server variant of the Lider grouping, with the same keys and no order
                    ' by.
                    Sql1 = "select distinct OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                     "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot from (((producao left join " & _
                     "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                     " produtos on producao.idproduto = produtos.idproduto) left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd where producao.DataHora >= '" & _
                     Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                     Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                 mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                 " group by OrdemProd.LiderProd, produtos.Codigo,produtos.Descricao"
                Else
                    ' Fallback variant of the Lider grouping, matching the MySQL text.
                    Sql1 = "select distinctrow OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                      "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot from (((producao left join " & _
                      "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                      " produtos on producao.idproduto = produtos.idproduto) left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd where producao.DataHora >= '" & _
                      Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                      Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                  mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                  " group by OrdemProd.LiderProd, produtos.Codigo,produtos.Descricao " & _
                  " order by producao.idProducao"
                End If
            Else ' Pallet
                ' The pallet fragment replaces the Etiqueta fragment for the Lider grouping as
                ' well, so the leader totals cover only the records on that pallet.
                mQrg = " and producao.idPallet = " & Str(mIdPallet) & " "


                ' MySQL pallet form of the Lider grouping. It is the plain form with the pallet
                ' fragment in place.
                If vDataBaseTipo = "MySQL" Then
                    Sql1 = "select distinctrow OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                  "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot " & _
                  " from (((producao left join " & _
                  "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                  " produtos on producao.idproduto = produtos.idproduto) " & _
                  " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " & _
                  " where producao.DataHora >= '" & _
                  Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                  Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                  mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                  " group by OrdemProd.LiderProd, produtos.Codigo,produtos.Descricao " & _
                  "  order by producao.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' SQL Server pallet form of the Lider grouping, with no order by.
                    Sql1 = "select distinct OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                 "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot " & _
                 " from (((producao left join " & _
                 "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                 " produtos on producao.idproduto = produtos.idproduto) " & _
                 " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " & _
                 " where producao.DataHora >= '" & _
                 Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                 Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                 mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                 " group by OrdemProd.LiderProd, produtos.Codigo,produtos.Descricao"
                Else
                    ' Fallback pallet form of the Lider grouping.
                    Sql1 = "select distinctrow OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                  "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot " & _
                  " from (((producao left join " & _
                  "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                  " produtos on producao.idproduto = produtos.idproduto) " & _
                  " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " & _
                  " where producao.DataHora >= '" & _
                  Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                  Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                  mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                  " group by OrdemProd.LiderProd, produtos.Codigo,produtos.Descricao " & _
                  "  order by producao.idProducao"
                End If
            End If
        Else
            ' Product grouping, reached for any CbAgrupa text not matched above. It selects only
            ' the product code, description and the two sums, and this is all the last branch of
            ' the row loop reads.
            If mIdPallet = 0 Then
                If vDataBaseTipo = "MySQL" Then
                    ' Product grouping. Records whose idproduto has no row in produtos are summed
                    ' together under a null code and description.
                    Sql1 = "select distinctrow produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                           "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot from (((producao left join " & _
                           "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                           " produtos on producao.idproduto = produtos.idproduto) left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd where producao.DataHora >= '" & _
                           Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                           Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                       mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                       " group by  produtos.Codigo,produtos.Descricao " & _
                       " order by producao.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' SQL Server variant of the product grouping. It has no order by, so rows come
                    ' back in server order.
                    Sql1 = "select distinct produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                           "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot from (((producao left join " & _
                           "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                           " produtos on producao.idproduto = produtos.idproduto) left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd where producao.DataHora >= '" & _
                           Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                           Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                       mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                       " group by  produtos.Codigo,produtos.Descricao  "
                Else
                    ' Fallback variant of the product grouping, matching the MySQL text.
                    Sql1 = "select distinctrow produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                           "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot from (((producao left join " & _
                           "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                           " produtos on producao.idproduto = produtos.idproduto) left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd where producao.DataHora >= '" & _
                           Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                           Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                       mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                       " group by  produtos.Codigo,produtos.Descricao " & _
                       " order by producao.idProducao"
                End If
            Else ' Pallet
                ' Pallet swap for the product grouping. The result then gives one row per product
                ' found on that pallet.
                mQrg = " and producao.idPallet = " & Str(mIdPallet) & " "

                ' MySQL pallet form of the product grouping.
                If vDataBaseTipo = "MySQL" Then
                    Sql1 = "select distinctrow produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                  "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot " & _
                  " from (((producao left join " & _
                  "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                  " produtos on producao.idproduto = produtos.idproduto) " & _
                  " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " & _
                  " where producao.DataHora >= '" & _
                  Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                  Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                  mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                  " group by  produtos.Codigo,produtos.Descricao " & _
                  "  order by producao.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' SQL Server pallet form of the product grouping, with no order by.
                    Sql1 = "select distinct produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                  "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot " & _
                  " from (((producao left join " & _
                  "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                  " produtos on producao.idproduto = produtos.idproduto) " & _
                  " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " & _
                  " where producao.DataHora >= '" & _
                  Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                  Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                  mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                  " group by  produtos.Codigo,produtos.Descricao"
                Else
                    ' Fallback pallet form of the product grouping.
                    Sql1 = "select distinctrow produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                  "sum(producao.Quant) as Tot,sum(producao.PesoBalanca) as PesoTot " & _
                  " from (((producao left join " & _
                  "clientes on producao.idClientes = clientes.idClientes) left join Locales on producao.idLocale = locales.idLocale) left join" & _
                  " produtos on producao.idproduto = produtos.idproduto) " & _
                  " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " & _
                  " where producao.DataHora >= '" & _
                  Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & _
                  Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & mQrg & mQproduto & mQcliente & mQliquidado & _
                  mQvendido & mQLocale & mQNaoLiquidados & mQOrdemProd & mLote & _
                  " group by  produtos.Codigo,produtos.Descricao " & _
                  "  order by producao.idProducao"
                End If
            End If

        End If


        ' The wait cursor is shown only while the two main queries run. It goes back to the
        ' default after the grid update ends.
        Me.Cursor = Cursors.WaitCursor

        ' The first-pass recordset is created only once Sql1 holds the chosen statement.
        RsReq = New ADODB.Recordset

        ' Any error the server reports for the statement surfaces here as an exception and goes to
        ' the Catch, before any grid row of this load is written.
        RsReq.Open(Sql1, ConnPDSimples, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)

        ' One variable is reused for every record. Each NewRow below hands it a fresh row that is
        ' not yet in the table, so no row object is shared between two table rows.
        Dim meuRegistro As DataRow


        ' RecordCount gives a real count here because the recordset is opened with a keyset
        ' cursor. With a forward-only cursor ADO can report -1, and this test would then skip
        ' every row.
        If RsReq.RecordCount > 0 Then
            ' Reads to the end of the result. The MoveNext at the bottom of the loop advances one
            ' record per turn.
            Do While RsReq.EOF = False


                ' NewRow builds a row with table 0's schema. The row joins the table only after
                ' Descricao, Peso and Quant are all set.
                meuRegistro = DsRastSimples.Tables(0).NewRow

                ' A new grid row is always appended at the end, so Rows.Count - 1 addresses it in
                ' the lines below.
                C1F2.Rows.Add()

                ' The header caption is set again on every record to match the grouping. When both
                ' passes return no rows, it is left as the previous load set it.
                If CbAgrupa.Text = "Lote" Then
                    ' The caption is written to row 0 on every record. Within one load each write
                    ' gives the same text, so only the value itself matters, not how often it is
                    ' set.
                    C1F2.Item(0, "Descricao") = "Lote - Produto"
                    ' A null part becomes an empty string but keeps its " - " separators. A null
                    ' lot with product code "10" and description "Tubo" shows as " - 10 - Tubo".
                    C1F2.Item(C1F2.Rows.Count - 1, "Descricao") = IIf(IsDBNull(RsReq.Fields("Lote").Value), "", RsReq.Fields("Lote").Value) & " - " & IIf(IsDBNull(RsReq.Fields("CodigoProduto").Value), "", RsReq.Fields("CodigoProduto").Value) & " - " & _
                        IIf(IsDBNull(RsReq.Fields("DescricaoProduto").Value), "", RsReq.Fields("DescricaoProduto").Value)
                    ' The DataRow gets the same text just written to the grid. Both expressions
                    ' must change together so grid row n and table row n - 1 keep showing the same
                    ' description.
                    meuRegistro("Descricao") = IIf(IsDBNull(RsReq.Fields("Lote").Value), "", RsReq.Fields("Lote").Value) & " - " & IIf(IsDBNull(RsReq.Fields("CodigoProduto").Value), "", RsReq.Fields("CodigoProduto").Value) & " - " & _
                        IIf(IsDBNull(RsReq.Fields("DescricaoProduto").Value), "", RsReq.Fields("DescricaoProduto").Value)
                ElseIf CbAgrupa.Text = "Lote e Data" Then
                    ' The caption matches the key order used below: day first, then lot, then
                    ' product.
                    C1F2.Item(0, "Descricao") = "Data e Lote - Produto"
                    ' DataHora here holds only the day. VB's own string conversion turns it into
                    ' text, so its format follows the current culture.
                    C1F2.Item(C1F2.Rows.Count - 1, "Descricao") = IIf(IsDBNull(RsReq.Fields("DataHora").Value), "", RsReq.Fields("DataHora").Value) & " - " & IIf(IsDBNull(RsReq.Fields("Lote").Value), "", RsReq.Fields("Lote").Value) & " - " & IIf(IsDBNull(RsReq.Fields("CodigoProduto").Value), "", RsReq.Fields("CodigoProduto").Value) & " - " & _
                        IIf(IsDBNull(RsReq.Fields("DescricaoProduto").Value), "", RsReq.Fields("DescricaoProduto").Value)
                    ' Same day, lot and product text as the grid cell above, stored in the
                    ' DataRow.
                    meuRegistro("Descricao") = IIf(IsDBNull(RsReq.Fields("DataHora").Value), "", RsReq.Fields("DataHora").Value) & " - " & IIf(IsDBNull(RsReq.Fields("Lote").Value), "", RsReq.Fields("Lote").Value) & " - " & IIf(IsDBNull(RsReq.Fields("CodigoProduto").Value), "", RsReq.Fields("CodigoProduto").Value) & " - " & _
                        IIf(IsDBNull(RsReq.Fields("DescricaoProduto").Value), "", RsReq.Fields("DescricaoProduto").Value)

                ElseIf CbAgrupa.Text = "Pallet" Then
                    ' The caption text is used as written, with its mixed case.
                    C1F2.Item(0, "Descricao") = "RG PAllet"
                    ' RGPallet is null for records without a pallet and for records whose pallet
                    ' id has no row in Pallet. Those records are summed together in one group with
                    ' an empty description.
                    C1F2.Item(C1F2.Rows.Count - 1, "Descricao") = IIf(IsDBNull(RsReq.Fields("RGPallet").Value), "", RsReq.Fields("RGPallet").Value)
                    ' Same pallet text as the grid cell, so the table and the grid agree.
                    meuRegistro("Descricao") = IIf(IsDBNull(RsReq.Fields("RGPallet").Value), "", RsReq.Fields("RGPallet").Value)
                ElseIf CbAgrupa.Text = "Lider" Then
                    ' Caption for the leader grouping. The description below starts with
                    ' LiderProd.
                    C1F2.Item(0, "Descricao") = "Lider - Produto"
                    ' LiderProd comes from the joined OrdemProd row. Records without a production
                    ' order, or whose order has no LiderProd, share one group whose description
                    ' starts with " - ".
                    C1F2.Item(C1F2.Rows.Count - 1, "Descricao") = IIf(IsDBNull(RsReq.Fields("LiderProd").Value), "", RsReq.Fields("LiderProd").Value) & " - " & IIf(IsDBNull(RsReq.Fields("CodigoProduto").Value), "", RsReq.Fields("CodigoProduto").Value) & " - " & _
                                  IIf(IsDBNull(RsReq.Fields("DescricaoProduto").Value), "", RsReq.Fields("DescricaoProduto").Value)
                    ' Same leader, code and description text as the grid cell.
                    meuRegistro("Descricao") = IIf(IsDBNull(RsReq.Fields("LiderProd").Value), "", RsReq.Fields("LiderProd").Value) & " - " & IIf(IsDBNull(RsReq.Fields("CodigoProduto").Value), "", RsReq.Fields("CodigoProduto").Value) & " - " & _
                        IIf(IsDBNull(RsReq.Fields("DescricaoProduto").Value), "", RsReq.Fields("DescricaoProduto").Value)

                Else
                    ' Caption for the product grouping, which also serves any unlisted CbAgrupa
                    ' text.
                    C1F2.Item(0, "Descricao") = "Produto"
                    ' A code "10" and a description "Tubo" give "10 - Tubo". A group with both
                    ' null shows just " - ".
                    C1F2.Item(C1F2.Rows.Count - 1, "Descricao") = IIf(IsDBNull(RsReq.Fields("CodigoProduto").Value), "", RsReq.Fields("CodigoProduto").Value) & " - " & IIf(IsDBNull(RsReq.Fields("DescricaoProduto").Value), "", RsReq.Fields("DescricaoProduto").Value)
                    ' Same product text stored in the DataRow.
                    meuRegistro("Descricao") = IIf(IsDBNull(RsReq.Fields("CodigoProduto").Value), "", RsReq.Fields("CodigoProduto").Value) & " - " & IIf(IsDBNull(RsReq.Fields("DescricaoProduto").Value), "", RsReq.Fields("DescricaoProduto").Value)

                End If


                ' A group whose Quant or PesoBalanca values are all null sums to null and shows
                ' here as 0.
                C1F2.Item(C1F2.Rows.Count - 1, "Peso") = IIf(IsDBNull(RsReq.Fields("PesoTot").Value), 0, RsReq.Fields("PesoTot").Value)
                ' The Quant cell gets Tot, the summed quantity of the group, or 0 when the sum is
                ' null.
                C1F2.Item(C1F2.Rows.Count - 1, "Quant") = IIf(IsDBNull(RsReq.Fields("Tot").Value), 0, RsReq.Fields("Tot").Value)

                ' The DataRow receives the same weight and quantity as the grid. The column types
                ' of DsRastSimples table 0 decide how these values are converted on assignment.
                meuRegistro("Peso") = IIf(IsDBNull(RsReq.Fields("PesoTot").Value), 0, RsReq.Fields("PesoTot").Value)
                meuRegistro("Quant") = IIf(IsDBNull(RsReq.Fields("Tot").Value), 0, RsReq.Fields("Tot").Value)

                ' The row joins table 0 only now, after Descricao, Peso and Quant are all set, so
                ' the table never holds a half-filled row.
                DsRastSimples.Tables(0).Rows.Add(meuRegistro)

                ' Data rows are 45 high and the header is 55.
                C1F2.Rows(C1F2.Rows.Count - 1).Height = 45

                ' PesoTot and TotQuant add the same values written to the grid's Peso and Quant
                ' cells. The label therefore matches the sum of those columns over both passes.
                PesoTot = PesoTot + IIf(IsDBNull(RsReq.Fields("PesoTot").Value), 0, RsReq.Fields("PesoTot").Value)
                ' TotQuant is a Long, so a Tot with a fraction is rounded to a whole number on
                ' each addition. VB rounds halves to even here, so a first Tot of 2.5 leaves
                ' TotQuant at 2.
                TotQuant = TotQuant + IIf(IsDBNull(RsReq.Fields("Tot").Value), 0, RsReq.Fields("Tot").Value)

                ' Without this step the loop would never reach EOF.
                RsReq.MoveNext()
            Loop

        End If

        ' Closed before Sql1 is rebuilt and the second pass opens a new recordset on the same
        ' connection.
        RsReq.Close()
        ' Released so the variable is Nothing until the second-pass recordset is created.
        RsReq = Nothing


        ' The second pass picks its statement with the same CbAgrupa comparisons and the same
        ' mIdPallet. This keeps its columns in line with what the second loop reads.
        If CbAgrupa.Text = "Lote" Then
            ' mIdPallet is the same value the first pass used, so both passes take the plain form
            ' or both take the pallet form.
            If mIdPallet = 0 Then

                If vDataBaseTipo = "MySQL" Then
                    ' Same statement as the first pass's Lote grouping, with every producao
                    ' reference replaced by the table named by xTabella, and the m2 filters in
                    ' place of the m ones.
                    Sql1 = "select distinctrow OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                      "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from (((" & xTabella & " left join " & _
                      "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                      " produtos on " & xTabella & ".idproduto = produtos.idproduto) left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd where " & xTabella & ".DataHora >= '" & _
                      Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                      Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                  m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                  " group by  OrdemProd.Lote,produtos.Codigo,produtos.Descricao  " & _
                  " order by " & xTabella & ".idProducao"

                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' SQL Server variant of the second-pass Lote grouping. It has no order by,
                    ' like the first pass.
                    Sql1 = "select distinct OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                        "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from (((" & xTabella & " left join " & _
                        "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                        " produtos on " & xTabella & ".idproduto = produtos.idproduto) left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd where " & xTabella & ".DataHora >= '" & _
                        Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                        Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                    m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                    " group by  OrdemProd.Lote,produtos.Codigo,produtos.Descricao "
                Else
                    ' Fallback variant of the second-pass Lote grouping, matching the MySQL text
                    ' above.
                    Sql1 = "select distinctrow OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                      "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from (((" & xTabella & " left join " & _
                      "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                      " produtos on " & xTabella & ".idproduto = produtos.idproduto) left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd where " & xTabella & ".DataHora >= '" & _
                      Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                      Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                  m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                  " group by  OrdemProd.Lote,produtos.Codigo,produtos.Descricao  " & _
                  " order by " & xTabella & ".idProducao"
                End If

            Else
                ' Keeps step with the first pass. The pallet id found in pallet or palletArc
                ' replaces the Etiqueta filter on the table named by xTabella as well, so both
                ' passes select the same pallet.
                m2Qrg = " and " & xTabella & ".idPallet = " & Str(mIdPallet) & " "


                ' MySQL pallet form of the second-pass Lote grouping. Its only difference from the
                ' plain form is m2Qrg.
                If vDataBaseTipo = "MySQL" Then
                    Sql1 = "select distinctrow OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                  "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from (((" & xTabella & " left join " & _
                  "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                  " produtos on " & xTabella & ".idproduto = produtos.idproduto) " & _
                  " left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd " & _
                  " where " & xTabella & ".DataHora >= '" & _
                  Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                  Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                  m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                  " group by  OrdemProd.Lote,produtos.Codigo,produtos.Descricao " & _
                  "  order by " & xTabella & ".idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' SQL Server pallet form of the second-pass Lote grouping, with no order by.
                    Sql1 = "select distinct OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                  "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from (((" & xTabella & " left join " & _
                  "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                  " produtos on " & xTabella & ".idproduto = produtos.idproduto) " & _
                  " left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd " & _
                  " where " & xTabella & ".DataHora >= '" & _
                  Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                  Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                  m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                  " group by  OrdemProd.Lote,produtos.Codigo,produtos.Descricao "
                Else
                    ' Fallback pallet form of the second-pass Lote grouping.
                    Sql1 = "select distinctrow OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                  "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from (((" & xTabella & " left join " & _
                  "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                  " produtos on " & xTabella & ".idproduto = produtos.idproduto) " & _
                  " left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd " & _
                  " where " & xTabella & ".DataHora >= '" & _
                  Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                  Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                  m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                  " group by  OrdemProd.Lote,produtos.Codigo,produtos.Descricao " & _
                  "  order by " & xTabella & ".idProducao"
                End If
            End If


        ElseIf CbAgrupa.Text = "Lote e Data" Then
            ' Lote e Data in the second pass, split into a plain form and a pallet form on the
            ' same mIdPallet.
            If mIdPallet = 0 Then

                If vDataBaseTipo = "MySQL" Then
                    ' Same day truncation as in the first pass, applied to the DataHora of the
                    ' table named by xTabella.
                    Sql1 = "select distinctrow Date(" & xTabella & ".DataHora) as DataHora,OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                       "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from (((" & xTabella & " left join " & _
                       "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                       " produtos on " & xTabella & ".idproduto = produtos.idproduto) left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd where " & xTabella & ".DataHora >= '" & _
                       Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                       Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                   m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                   " group by  Date(" & xTabella & ".DataHora),OrdemProd.Lote,produtos.Codigo,produtos.Descricao  " & _
                   " order by " & xTabella & ".idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' SQL Server variant. As in the first pass, the group by repeats the Cast
                    ' expression on the xTabella DataHora rather than using the alias.
                    Sql1 = "select distinct Cast(" & xTabella & ".DataHora as date) as DataHora,OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                      "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from (((" & xTabella & " left join " & _
                      "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                      " produtos on " & xTabella & ".idproduto = produtos.idproduto) left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd where " & xTabella & ".DataHora >= '" & _
                      Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                      Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                      m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                      " group by  Cast(" & xTabella & ".DataHora as date) ,OrdemProd.Lote,produtos.Codigo,produtos.Descricao "
                Else
                    ' Fallback variant, with Date() on the xTabella DataHora, matching the MySQL
                    ' text.
                    Sql1 = "select distinctrow Date(" & xTabella & ".DataHora) as DataHora,OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                       "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from (((" & xTabella & " left join " & _
                       "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                       " produtos on " & xTabella & ".idproduto = produtos.idproduto) left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd where " & xTabella & ".DataHora >= '" & _
                       Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                       Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                   m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                   " group by  Date(" & xTabella & ".DataHora),OrdemProd.Lote,produtos.Codigo,produtos.Descricao  " & _
                   " order by " & xTabella & ".idProducao"
                End If
            Else
                ' Second-pass pallet swap for Lote e Data. It uses the same id, found before
                ' either pass ran.
                m2Qrg = " and " & xTabella & ".idPallet = " & Str(mIdPallet) & " "


                ' MySQL pallet form of the second-pass Lote e Data grouping.
                If vDataBaseTipo = "MySQL" Then
                    Sql1 = "select distinctrow Date(" & xTabella & ".DataHora) as DataHora, OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                      "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from (((" & xTabella & " left join " & _
                      "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                      " produtos on " & xTabella & ".idproduto = produtos.idproduto) " & _
                      " left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd " & _
                      " where " & xTabella & ".DataHora >= '" & _
                      Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                      Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                  m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                  " group by  Date(" & xTabella & ".DataHora),OrdemProd.Lote,produtos.Codigo,produtos.Descricao " & _
                  "  order by " & xTabella & ".idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' SQL Server pallet form of the second-pass Lote e Data grouping, with no
                    ' order by.
                    Sql1 = "select distinct Cast(" & xTabella & ".DataHora as date) as DataHora,OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                  "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from (((" & xTabella & " left join " & _
                  "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                  " produtos on " & xTabella & ".idproduto = produtos.idproduto) " & _
                  " left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd " & _
                  " where " & xTabella & ".DataHora >= '" & _
                  Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                  Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                  m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                  " group by  Cast(" & xTabella & ".DataHora as date) ,OrdemProd.Lote,produtos.Codigo,produtos.Descricao "

                Else
                    ' Fallback pallet form of the second-pass Lote e Data grouping.
                    Sql1 = "select distinctrow Date(" & xTabella & ".DataHora) as DataHora, OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                  "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from (((" & xTabella & " left join " & _
                  "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                  " produtos on " & xTabella & ".idproduto = produtos.idproduto) " & _
                  " left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd " & _
                  " where " & xTabella & ".DataHora >= '" & _
                  Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                  Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                  m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                  " group by  Date(" & xTabella & ".DataHora),OrdemProd.Lote,produtos.Codigo,produtos.Descricao " & _
                  "  order by " & xTabella & ".idProducao"
                End If
            End If

        ElseIf CbAgrupa.Text = "Pallet" Then
            ' Pallet grouping in the second pass. It joins Pallet on the xTabella IdPallet, with
            ' four opening parentheses as in the first pass.
            If mIdPallet = 0 Then

                If vDataBaseTipo = "MySQL" Then
                    ' This pass's records are joined to Pallet through their own IdPallet. A
                    ' record whose pallet exists only in palletArc gets a null RGPallet here.
                    Sql1 = "select distinctrow Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                      "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from ((((" & xTabella & " left join " & _
                      "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                      " produtos on " & xTabella & ".idproduto = produtos.idproduto) left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd) left join Pallet on " & _
                      "" & xTabella & ".IdPallet = Pallet.idPallet  where " & xTabella & ".DataHora >= '" & _
                      Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                      Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                  m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                  " group by Pallet.RGPallet, produtos.Codigo,produtos.Descricao order by " & xTabella & ".idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' SQL Server variant of the second-pass Pallet grouping, with no order by.
                    Sql1 = "select distinct Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                     "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from ((((" & xTabella & " left join " & _
                     "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                     " produtos on " & xTabella & ".idproduto = produtos.idproduto) left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd) left join Pallet on " & _
                     "" & xTabella & ".IdPallet = Pallet.idPallet  where " & xTabella & ".DataHora >= '" & _
                     Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                     Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                 m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                 " group by Pallet.RGPallet, produtos.Codigo,produtos.Descricao"
                Else
                    ' Fallback variant of the second-pass Pallet grouping, matching the MySQL
                    ' text.
                    Sql1 = "select distinctrow Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                     "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from ((((" & xTabella & " left join " & _
                     "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                     " produtos on " & xTabella & ".idproduto = produtos.idproduto) left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd) left join Pallet on " & _
                     "" & xTabella & ".IdPallet = Pallet.idPallet  where " & xTabella & ".DataHora >= '" & _
                     Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                     Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                 m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                 " group by Pallet.RGPallet, produtos.Codigo,produtos.Descricao order by " & xTabella & ".idProducao"
                End If

            Else
                ' Second-pass pallet swap for the Pallet grouping. The xTabella rows on that
                ' pallet come out as one row per product.
                m2Qrg = " and " & xTabella & ".idPallet = " & Str(mIdPallet) & " "


                ' MySQL pallet form of the second-pass Pallet grouping.
                If vDataBaseTipo = "MySQL" Then
                    Sql1 = "select distinctrow Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                      "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from ((((" & xTabella & " left join " & _
                      "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                      " produtos on " & xTabella & ".idproduto = produtos.idproduto) " & _
                      " left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd) left join Pallet on " & _
                      "" & xTabella & ".IdPallet = Pallet.idPallet   where " & xTabella & ".DataHora >= '" & _
                      Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                      Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                  m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                  " group by Pallet.RGPallet, produtos.Codigo,produtos.Descricao order by " & xTabella & ".idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' SQL Server pallet form of the second-pass Pallet grouping, with no order by.
                    Sql1 = "select distinct Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                     "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from ((((" & xTabella & " left join " & _
                     "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                     " produtos on " & xTabella & ".idproduto = produtos.idproduto) " & _
                     " left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd) left join Pallet on " & _
                     "" & xTabella & ".IdPallet = Pallet.idPallet   where " & xTabella & ".DataHora >= '" & _
                     Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                     Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                 m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                 " group by Pallet.RGPallet, produtos.Codigo,produtos.Descricao"
                Else
                    ' Fallback pallet form of the second-pass Pallet grouping.
                    Sql1 = "select distinctrow Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                     "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from ((((" & xTabella & " left join " & _
                     "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                     " produtos on " & xTabella & ".idproduto = produtos.idproduto) " & _
                     " left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd) left join Pallet on " & _
                     "" & xTabella & ".IdPallet = Pallet.idPallet   where " & xTabella & ".DataHora >= '" & _
                     Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                     Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                 m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                 " group by Pallet.RGPallet, produtos.Codigo,produtos.Descricao order by " & xTabella & ".idProducao"
                End If
            End If

        ElseIf CbAgrupa.Text = "Lider" Then
            ' Lider grouping in the second pass. LiderProd comes from the order joined through the
            ' xTabella idOrdemProd.
            If mIdPallet = 0 Then

                If vDataBaseTipo = "MySQL" Then
                    ' MySQL variant of the second-pass Lider grouping. It keys rows on leader and
                    ' product, as in the first pass.
                    Sql1 = "select distinctrow OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                         "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from (((" & xTabella & " left join " & _
                         "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                         " produtos on " & xTabella & ".idproduto = produtos.idproduto) left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd where " & xTabella & ".DataHora >= '" & _
                         Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                         Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                     m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                     " group by  OrdemProd.LiderProd,produtos.Codigo,produtos.Descricao  " & _
                     " order by " & xTabella & ".idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' SQL Server variant of the second-pass Lider grouping, with no order by.
                    Sql1 = "select distinct OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                     "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from (((" & xTabella & " left join " & _
                     "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                     " produtos on " & xTabella & ".idproduto = produtos.idproduto) left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd where " & xTabella & ".DataHora >= '" & _
                     Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                     Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                 m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                 " group by  OrdemProd.LiderProd,produtos.Codigo,produtos.Descricao "
                Else
                    ' Fallback variant of the second-pass Lider grouping.
                    Sql1 = "select distinctrow OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                         "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from (((" & xTabella & " left join " & _
                         "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                         " produtos on " & xTabella & ".idproduto = produtos.idproduto) left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd where " & xTabella & ".DataHora >= '" & _
                         Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                         Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                     m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                     " group by  OrdemProd.LiderProd,produtos.Codigo,produtos.Descricao  " & _
                     " order by " & xTabella & ".idProducao"
                End If
            Else
                ' Second-pass pallet swap for the Lider grouping.
                m2Qrg = " and " & xTabella & ".idPallet = " & Str(mIdPallet) & " "


                If vDataBaseTipo = "MySQL" Then
                    ' MySQL pallet form of the second-pass Lider grouping.
                    Sql1 = "select distinctrow OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                      "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from (((" & xTabella & " left join " & _
                      "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                      " produtos on " & xTabella & ".idproduto = produtos.idproduto) " & _
                      " left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd " & _
                      " where " & xTabella & ".DataHora >= '" & _
                      Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                      Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                  m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                  " group by  OrdemProd.LiderProd,produtos.Codigo,produtos.Descricao " & _
                  "  order by " & xTabella & ".idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' SQL Server pallet form of the second-pass Lider grouping, with no order by.
                    Sql1 = "select distinct OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                    "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from (((" & xTabella & " left join " & _
                    "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                    " produtos on " & xTabella & ".idproduto = produtos.idproduto) " & _
                    " left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd " & _
                    " where " & xTabella & ".DataHora >= '" & _
                    Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                    Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                " group by  OrdemProd.LiderProd,produtos.Codigo,produtos.Descricao "
                Else
                    ' Fallback pallet form of the second-pass Lider grouping.
                    Sql1 = "select distinctrow OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                        "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from (((" & xTabella & " left join " & _
                        "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                        " produtos on " & xTabella & ".idproduto = produtos.idproduto) " & _
                        " left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd " & _
                        " where " & xTabella & ".DataHora >= '" & _
                        Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                        Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                    m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                    " group by  OrdemProd.LiderProd,produtos.Codigo,produtos.Descricao " & _
                    "  order by " & xTabella & ".idProducao"
                End If
            End If

        Else
            ' Product grouping in the second pass, reached for any CbAgrupa text not matched
            ' above, just as in the first pass.
            If mIdPallet = 0 Then

                If vDataBaseTipo = "MySQL" Then
                    ' MySQL variant of the second-pass product grouping. It returns only code,
                    ' description, Tot and PesoTot.
                    Sql1 = "select distinctrow produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                           "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from (((" & xTabella & " left join " & _
                           "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                           " produtos on " & xTabella & ".idproduto = produtos.idproduto) left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd where " & xTabella & ".DataHora >= '" & _
                           Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                           Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                       m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                       " group by  produtos.Codigo,produtos.Descricao  " & _
                       " order by " & xTabella & ".idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' SQL Server variant of the second-pass product grouping, with no order by.
                    Sql1 = "select distinct produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                            "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from (((" & xTabella & " left join " & _
                            "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                            " produtos on " & xTabella & ".idproduto = produtos.idproduto) left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd where " & xTabella & ".DataHora >= '" & _
                            Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                            Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                        m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                        " group by  produtos.Codigo,produtos.Descricao"
                Else
                    ' Fallback variant of the second-pass product grouping.
                    Sql1 = "select distinctrow produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                           "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot from (((" & xTabella & " left join " & _
                           "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                           " produtos on " & xTabella & ".idproduto = produtos.idproduto) left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd where " & xTabella & ".DataHora >= '" & _
                           Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                           Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                       m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                       " group by  produtos.Codigo,produtos.Descricao  " & _
                       " order by " & xTabella & ".idProducao"
                End If
            Else
                ' Second-pass pallet swap for the product grouping.
                m2Qrg = " and " & xTabella & ".idPallet = " & Str(mIdPallet) & " "
                If vDataBaseTipo = "MySQL" Then
                    ' MySQL pallet form of the second-pass product grouping.
                    Sql1 = "select distinctrow produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                  "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot" & _
                  " from (((" & xTabella & " left join " & _
                  "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                  " produtos on " & xTabella & ".idproduto = produtos.idproduto) " & _
                  " left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd " & _
                  " where " & xTabella & ".DataHora >= '" & _
                  Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                  Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                  m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                  " group by  produtos.Codigo,produtos.Descricao " & _
                  "  order by " & xTabella & ".idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' SQL Server pallet form of the second-pass product grouping, with no order
                    ' by.
                    Sql1 = "select distinct produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                 "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot" & _
                 " from (((" & xTabella & " left join " & _
                 "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                 " produtos on " & xTabella & ".idproduto = produtos.idproduto) " & _
                 " left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd " & _
                 " where " & xTabella & ".DataHora >= '" & _
                 Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                 Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                 m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                 " group by  produtos.Codigo,produtos.Descricao"
                Else
                    ' Fallback pallet form of the second-pass product grouping.
                    Sql1 = "select distinctrow produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto," & _
                 "sum(" & xTabella & ".Quant) as Tot,sum(" & xTabella & ".PesoBalanca) as PesoTot" & _
                 " from (((" & xTabella & " left join " & _
                 "clientes on " & xTabella & ".idClientes = clientes.idClientes) left join Locales on " & xTabella & ".idLocale = locales.idLocale) left join" & _
                 " produtos on " & xTabella & ".idproduto = produtos.idproduto) " & _
                 " left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd " & _
                 " where " & xTabella & ".DataHora >= '" & _
                 Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & _
                 Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & m2Qrg & m2Qproduto & m2Qcliente & m2Qliquidado & _
                 m2Qvendido & m2QLocale & m2QNaoLiquidados & m2QOrdemProd & m2Qlote & _
                 " group by  produtos.Codigo,produtos.Descricao " & _
                 "  order by " & xTabella & ".idProducao"
                End If
            End If
        End If

        ' The second-pass recordset is created only after the first one was closed and released.
        RsReq = New ADODB.Recordset

        ' Second pass, with the same grouping and filters, against the table named by xTabella.
        ' PesoTot and TotQuant are not reset before it, so its sums add on top of the first pass's
        ' totals.
        RsReq.Open(Sql1, ConnPDSimples, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)

        ' Same rule as the first pass: the keyset cursor makes RecordCount usable. An empty result
        ' leaves the first pass's rows and totals as they are.
        If RsReq.RecordCount > 0 Then
            ' Walks the second result to EOF with the same MoveNext step as the first loop.
            Do While RsReq.EOF = False

                ' In this loop the grid row is added before NewRow, the reverse of the first loop.
                ' The order has no effect, since each row is filled only after both exist.
                C1F2.Rows.Add()

                ' Second-pass rows go into the same table 0 after the first-pass rows, keeping the
                ' one-row header offset to the grid.
                meuRegistro = DsRastSimples.Tables(0).NewRow

                If CbAgrupa.Text = "Lote" Then
                    ' Same caption as the first pass. When the first pass had rows, this rewrites
                    ' the text already there.
                    C1F2.Item(0, "Descricao") = "Lote - Produto"
                    ' Same lot, code and description text as the first loop builds. Identical keys
                    ' from the two tables still produce two separate rows.
                    C1F2.Item(C1F2.Rows.Count - 1, "Descricao") = IIf(IsDBNull(RsReq.Fields("Lote").Value), "", RsReq.Fields("Lote").Value) & " - " & IIf(IsDBNull(RsReq.Fields("CodigoProduto").Value), "", RsReq.Fields("CodigoProduto").Value) & " - " & _
                    IIf(IsDBNull(RsReq.Fields("DescricaoProduto").Value), "", RsReq.Fields("DescricaoProduto").Value)
                    ' Same text stored in the DataRow, as in the first loop.
                    meuRegistro("Descricao") = IIf(IsDBNull(RsReq.Fields("Lote").Value), "", RsReq.Fields("Lote").Value) & " - " & IIf(IsDBNull(RsReq.Fields("CodigoProduto").Value), "", RsReq.Fields("CodigoProduto").Value) & " - " & _
                        IIf(IsDBNull(RsReq.Fields("DescricaoProduto").Value), "", RsReq.Fields("DescricaoProduto").Value)
                ElseIf CbAgrupa.Text = "Lote e Data" Then
                    ' Same caption as the first pass for Lote e Data.
                    C1F2.Item(0, "Descricao") = "Data e Lote - Produto"
                    ' The day comes from the xTabella DataHora, truncated by the second-pass
                    ' statement.
                    C1F2.Item(C1F2.Rows.Count - 1, "Descricao") = IIf(IsDBNull(RsReq.Fields("DataHora").Value), "", RsReq.Fields("DataHora").Value) & " - " & IIf(IsDBNull(RsReq.Fields("Lote").Value), "", RsReq.Fields("Lote").Value) & " - " & IIf(IsDBNull(RsReq.Fields("CodigoProduto").Value), "", RsReq.Fields("CodigoProduto").Value) & " - " & _
                        IIf(IsDBNull(RsReq.Fields("DescricaoProduto").Value), "", RsReq.Fields("DescricaoProduto").Value)
                    ' Same day, lot and product text stored in the DataRow.
                    meuRegistro("Descricao") = IIf(IsDBNull(RsReq.Fields("DataHora").Value), "", RsReq.Fields("DataHora").Value) & " - " & IIf(IsDBNull(RsReq.Fields("Lote").Value), "", RsReq.Fields("Lote").Value) & " - " & IIf(IsDBNull(RsReq.Fields("CodigoProduto").Value), "", RsReq.Fields("CodigoProduto").Value) & " - " & _
                        IIf(IsDBNull(RsReq.Fields("DescricaoProduto").Value), "", RsReq.Fields("DescricaoProduto").Value)
                ElseIf CbAgrupa.Text = "Pallet" Then
                    ' Same caption as the first pass for the Pallet grouping.
                    C1F2.Item(0, "Descricao") = "RG PAllet"
                    ' A null RGPallet gives an empty description, as in the first loop.
                    C1F2.Item(C1F2.Rows.Count - 1, "Descricao") = IIf(IsDBNull(RsReq.Fields("RGPallet").Value), "", RsReq.Fields("RGPallet").Value)
                    ' Same pallet text stored in the DataRow.
                    meuRegistro("Descricao") = IIf(IsDBNull(RsReq.Fields("RGPallet").Value), "", RsReq.Fields("RGPallet").Value)
                ElseIf CbAgrupa.Text = "Lider" Then
                    ' Same caption as the first pass for the Lider grouping.
                    C1F2.Item(0, "Descricao") = "Lider - Produto"
                    ' Builds the same Lider - Produto text as the first pass, so rows of both
                    ' passes look alike.
                    C1F2.Item(C1F2.Rows.Count - 1, "Descricao") = IIf(IsDBNull(RsReq.Fields("Liderprod").Value), "", RsReq.Fields("Liderprod").Value) & " - " & IIf(IsDBNull(RsReq.Fields("CodigoProduto").Value), "", RsReq.Fields("CodigoProduto").Value) & " - " & _
                IIf(IsDBNull(RsReq.Fields("DescricaoProduto").Value), "", RsReq.Fields("DescricaoProduto").Value)
                    ' The field is named "Liderprod" here and "LiderProd" in the select. ADO looks
                    ' up field names without regard to case, so both read the same column.
                    meuRegistro("Descricao") = IIf(IsDBNull(RsReq.Fields("Liderprod").Value), "", RsReq.Fields("Liderprod").Value) & " - " & IIf(IsDBNull(RsReq.Fields("CodigoProduto").Value), "", RsReq.Fields("CodigoProduto").Value) & " - " & _
                        IIf(IsDBNull(RsReq.Fields("DescricaoProduto").Value), "", RsReq.Fields("DescricaoProduto").Value)
                Else
                    ' Same product caption as the first pass, also used for any unlisted grouping
                    ' text.
                    C1F2.Item(0, "Descricao") = "Produto"
                    ' Same "code - description" text as the first loop, with " - " when both parts
                    ' are null.
                    C1F2.Item(C1F2.Rows.Count - 1, "Descricao") = IIf(IsDBNull(RsReq.Fields("CodigoProduto").Value), "", RsReq.Fields("CodigoProduto").Value) & " - " & IIf(IsDBNull(RsReq.Fields("DescricaoProduto").Value), "", RsReq.Fields("DescricaoProduto").Value)
                    ' Same product text stored in the DataRow.
                    meuRegistro("Descricao") = IIf(IsDBNull(RsReq.Fields("CodigoProduto").Value), "", RsReq.Fields("CodigoProduto").Value) & " - " & IIf(IsDBNull(RsReq.Fields("DescricaoProduto").Value), "", RsReq.Fields("DescricaoProduto").Value)

                End If

                ' Summed weight of the group, or 0 when the sum is null.
                C1F2.Item(C1F2.Rows.Count - 1, "Peso") = IIf(IsDBNull(RsReq.Fields("PesoTot").Value), 0, RsReq.Fields("PesoTot").Value)
                ' Summed quantity of the group, or 0 when the sum is null.
                C1F2.Item(C1F2.Rows.Count - 1, "Quant") = IIf(IsDBNull(RsReq.Fields("Tot").Value), 0, RsReq.Fields("Tot").Value)
                ' Same data-row height as the first pass, so rows from both tables look alike.
                C1F2.Rows(C1F2.Rows.Count - 1).Height = 45


                ' The DataRow receives the same weight and quantity as the grid row.
                meuRegistro("Peso") = IIf(IsDBNull(RsReq.Fields("PesoTot").Value), 0, RsReq.Fields("PesoTot").Value)
                meuRegistro("Quant") = IIf(IsDBNull(RsReq.Fields("Tot").Value), 0, RsReq.Fields("Tot").Value)

                ' Added only after all three columns are filled, as in the first loop.
                DsRastSimples.Tables(0).Rows.Add(meuRegistro)

                ' Keeps adding to the first pass's totals, so the label covers both tables.
                PesoTot = PesoTot + IIf(IsDBNull(RsReq.Fields("PesoTot").Value), 0, RsReq.Fields("PesoTot").Value)
                ' Same Long conversion as in the first loop. For example, first-pass Tot values of
                ' 5 and 3 followed by a second-pass Tot of 4 leave TotQuant at 12.
                TotQuant = TotQuant + IIf(IsDBNull(RsReq.Fields("Tot").Value), 0, RsReq.Fields("Tot").Value)

                ' Without this step the loop would never reach EOF.
                RsReq.MoveNext()
            Loop

        End If

        ' The last recordset of the load is closed here, before the connection.
        RsReq.Close()
        RsReq = Nothing

        ' The connection from ConectarDB serves the pallet lookups and both passes, and is closed
        ' here after the last recordset, or in the Catch below when a step fails.
        ConnPDSimples.Close()
        ' Released so the Catch sees Nothing if a later line fails.
        ConnPDSimples = Nothing

        ' Pairs with BeginUpdate at the start. The grid repaints once, after both passes have been
        ' written.
        C1F2.EndUpdate()

        ' Brings back the cursor set to WaitCursor before the first pass.
        Me.Cursor = Cursors.Default

        Catch
            ' Closes only a recordset that is still open. If Open itself failed, the new recordset
            ' is still closed and is simply dropped.
            If RsReq IsNot Nothing AndAlso RsReq.State <> ADODB.ObjectStateEnum.adStateClosed Then RsReq.Close()
            ' Cleared so no reference to the failed recordset is kept.
            RsReq = Nothing
            ' Closes the connection only while it is open. If the failure came after the normal
            ' Close, the variable is already Nothing and this line does nothing.
            If ConnPDSimples IsNot Nothing AndAlso ConnPDSimples.State <> ADODB.ObjectStateEnum.adStateClosed Then ConnPDSimples.Close()
            ' Cleared so no reference to the connection is kept.
            ConnPDSimples = Nothing
            ' Ends the grid update even on failure. Rows already written by the loops stay in the
            ' grid and in DsRastSimples, and LblTotale keeps the text from the previous load.
            C1F2.EndUpdate()
            ' Restores the default cursor, whether or not the wait cursor had been set yet.
            Me.Cursor = Cursors.Default
            ' Throw with no argument rethrows the caught exception with its original stack trace,
            ' so the caller decides how to report it.
            Throw
        End Try

        ' The N0 and N2 formats follow the current culture. Under en-US, TotQuant 12345 and
        ' PesoTot 6789.5 show as "Total: 12,345 (Peso Total: 6,789.50 Kg)". A culture with a comma
        ' decimal separator shows "12.345" and "6.789,50".
        LblTotale.Text = "Total: " & Format(TotQuant, "N0") & " (Peso Total: " & Format(PesoTot, "N2") & " Kg)"

    End Sub


#End Region


End Class
