Imports C1.Win.C1FlexGrid

Partial Public Class FrmRastreabilidade
    Inherits Form

    ''' <summary>
    ''' Fills the summary grid C1F2 and the DsRastSimples table with quantity and weight totals for
    ''' the selected grouping. It runs one query against producao and then one against producaoArc
    ''' with the same filters, and appends both result sets. A key present in both tables is not
    ''' merged: it shows as two separate rows. LblTotale adds up both.
    ''' </summary>
    Private Sub CarregaSimplesCopia()
        ' xSQL is rebuilt from scratch each time it is used: twice for the pallet lookups, then
        ' for the current-table query, then for the archive query. Each branch assigns the whole
        ' statement, so no text carries over from one statement to the next.
        Dim xSQL As String = ""
        ' xSQLData ends up in one of three states: empty, an Etiqueta condition on producao, or an
        ' idPallet condition that replaces the Etiqueta one once a pallet id is known. Every
        ' first-pass statement appends it right after the date bounds.
        Dim xSQLData As String = ""
        ' Despite its name, xSQLCliente carries the idProduto condition taken from CbProduto. The
        ' client condition is in xSQLArq. Each string is appended by position in the
        ' concatenation, so check this mapping before adding or moving a filter.
        Dim xSQLCliente As String = ""
        ' xSQLConferido holds the Conferido = 1 condition when CkConferido is checked and is empty
        ' otherwise.
        Dim xSQLConferido As String = ""
        ' xSQLvendido is the sold-only condition. No variable here keeps only unsold rows.
        Dim xSQLvendido As String = ""
        ' xSQLLocale restricts producao.idLocale to the Valor of the entry chosen in CbLocale.
        Dim xSQLLocale As String = ""
        ' xSQLNaoConferidos holds the Conferido = 0 condition. It is appended after xSQLLocale and
        ' before xSQLordemProd in every first-pass statement.
        Dim xSQLNaoConferidos As String = ""
        ' xSQLordemProd restricts producao.IdOrdemProd to the order chosen in CbOrdemProd.
        Dim xSQLordemProd As String = ""
        ' xsqlLote compares OrdemProd.Lote, a column of the joined order table rather than of
        ' producao, with the text in TxtOP.
        Dim xsqlLote As String = ""
        ' xSQLArq carries the client condition on producao.idClientes. It is driven by the form
        ' value xIdCliente, not by a control read in this method.
        Dim xSQLArq As String = ""
        ' The Arc variables from here through xsqlLoteArc mirror the nine first-pass filter
        ' strings one for one. They are concatenated in the same order into every archive
        ' statement.
        Dim xSQLDataArc As String = ""
        ' xSQLClienteArc is the archive copy of the product condition, on producaoArc.idProduto.
        Dim xSQLClienteArc As String = ""
        ' xSQLArqArc is the archive copy of the client condition, on producaoArc.idClientes.
        Dim xSQLArqArc As String = ""
        ' xSQLConferidoArc mirrors xSQLConferido for producaoArc.
        Dim xSQLConferidoArc As String = ""
        ' xSQLvendidoArc mirrors the sold-only condition for producaoArc.
        Dim xSQLvendidoArc As String = ""
        ' xSQLLocaleArc mirrors the locale condition for producaoArc.
        Dim xSQLLocaleArc As String = ""
        ' xSQLNaoConferidosArc mirrors the Conferido = 0 condition for the archive pass.
        Dim xSQLNaoConferidosArc As String = ""
        ' xSQLordemProdArc mirrors the production-order condition for producaoArc.
        Dim xSQLordemProdArc As String = ""
        ' xsqlLoteArc always ends up with the same text as xsqlLote, because both name the joined
        ' OrdemProd table.
        Dim xsqlLoteArc As String = ""
        ' rsPes is reused for up to four recordsets in sequence: two pallet lookups, the current
        ' pass and the archive pass. Each one is closed and set to Nothing before the next New
        ' Recordset.
        Dim rsPes As ADODB.Recordset
        ' TotQuant accumulates the Tot column of every row read in both loops. Because it is a
        ' Long, each sum is converted back to Long when it is assigned.
        Dim TotQuant As Long = 0
        ' TotPeso accumulates PesoTot from both loops as a Double. It is shown with two decimals
        ' in LblTotale at the end.
        Dim TotPeso As Double = 0
        ' myDr holds the DsRastSimples row being built for the current recordset row. Both loops
        ' replace it at every iteration.
        Dim myDr As DataRow
        ' myCn is opened once below and serves every recordset in this method.
        Dim myCn As ADODB.Connection
        ' In xIdPallet, 0 means no pallet, and a positive id swaps the label filter for an
        ' idPallet filter in both passes. Every path through the lookup below assigns it before
        ' any query branch reads it.
        Dim xIdPallet As Long

        ' Redraw is suspended until EndUpdate after both passes. Clearing Content and cutting
        ' Rows.Count to 1 keeps only the header row from the previous run, and gives it a height
        ' of 55 against 45 for data rows.
        C1F2.BeginUpdate()
        ' ClearFlags.Content empties cell values, row 0 included, but leaves the columns in place.
        ' The named columns Descricao, Peso and Quant used by both loops therefore stay
        ' addressable.
        C1F2.Clear(ClearFlags.Content)
        ' Row 0 is the header row. It is the only row that survives the truncation on the next
        ' line, so this height persists into the new result.
        C1F2.Rows(0).Height = 55
        ' Setting Rows.Count to 1 drops every data row of the previous run in one step. From here
        ' on, rows are added only by Rows.Add in the two loops.
        C1F2.Rows.Count = 1

        ' One connection serves the pallet lookups and both passes. It is closed only after the
        ' archive loop, so nothing between here and there may close or replace myCn.
        myCn = ConectarDB()

        ' An empty or blank TxtRG means no label filter. A non-blank value is first used as an
        ' Etiqueta filter and may be replaced below if it resolves to a pallet.
        If TxtRG.Text.Trim = "" Then
            ' Both label conditions are cleared together, so neither pass filters by Etiqueta.
            xSQLData = ""
            xSQLDataArc = ""
        Else
            ' Every filter is built twice because the current queries name producao and the
            ' archive queries name producaoArc directly, without table aliases. A new filter needs
            ' both copies, or the two passes will total different sets.
            xSQLData = " and producao.Etiqueta = '" & DoubleApice(TxtRG.Text) & "' "
            ' The condition uses TxtRG.Text as typed, not the trimmed text tested above, so
            ' surrounding spaces become part of the compared value. The pallet test further down
            ' also measures the untrimmed length.
            xSQLDataArc = " and producaoArc.Etiqueta = '" & DoubleApice(TxtRG.Text) & "' "
        End If
        ' Index 0 is the "all" entry and -1 means nothing is selected; both leave the product
        ' unfiltered. The same <= 0 rule is used for CbLocale and CbOrdemProd.
        If CbProduto.SelectedIndex <= 0 Then
            ' Both product conditions are cleared, so neither pass filters by product.
            xSQLCliente = ""
            xSQLClienteArc = ""
        Else
            ' Valor is concatenated without quotes, so it must be numeric. Text would not compare
            ' as a string literal.
            xSQLCliente = " and producao.idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
            ' The archive copy reads the same SelectedItem.Valor, so both passes always filter by
            ' the same product id.
            xSQLClienteArc = " and producaoArc.idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
        End If
        ' Only a positive xIdCliente filters by client. 0 or a negative value means every client.
        If xIdCliente > 0 Then
            ' Str adds a leading space for positive numbers. Str(12) gives " 12", so the SQL reads
            ' "idClientes =  12". xIdCliente is only read here, never changed.
            xSQLArq = " and producao.idClientes = " & Str(xIdCliente) & " "
            xSQLArqArc = " and producaoArc.idClientes = " & Str(xIdCliente) & " "
        Else
            ' With no client filter, both strings are empty and nothing is appended to either
            ' WHERE clause.
            xSQLArq = ""
            xSQLArqArc = ""
        End If
        ' Conferido and NaoConferidos are independent checkboxes. With both checked, the query
        ' demands Conferido = 1 and Conferido = 0 at once and returns no rows in either pass.
        If CkConferido.Checked Then
            ' Only the checked state counts. An unchecked CkConferido adds no condition, so
            ' confirmed and unconfirmed rows are both kept unless CkNaoConferidos is checked.
            xSQLConferido = " and producao.Conferido = 1 "
            xSQLConferidoArc = " and producaoArc.Conferido = 1 "
        Else
            ' Clearing both copies keeps the two passes consistent when the box is unchecked.
            xSQLConferido = ""
            xSQLConferidoArc = ""
        End If
        ' Checking only this box keeps Conferido = 0 rows. A NULL Conferido satisfies neither = 0
        ' nor = 1 in SQL, so such rows drop out whenever either box is checked.
        If CkNaoConferidos.Checked Then
            ' This condition pairs with the archive line below. Both must be kept or removed
            ' together, or the two passes will count different sets.
            xSQLNaoConferidos = " and producao.Conferido = 0 "
            xSQLNaoConferidosArc = " and producaoarc.Conferido = 0 "
        Else
            ' An unchecked box leaves both Conferido = 0 conditions empty.
            xSQLNaoConferidos = ""
            xSQLNaoConferidosArc = ""
        End If
        ' Only a sold filter exists. Checked keeps vendido = 1 rows. Unchecked keeps every row
        ' whatever vendido holds, NULL included.
        If CkVendidos.Checked Then
            xSQLvendido = " and producao.vendido = 1 "
            xSQLvendidoArc = " and producaoArc.vendido = 1 "
        Else
            ' Both vendido conditions are cleared when the box is unchecked.
            xSQLvendido = ""
            xSQLvendidoArc = ""
        End If
        ' The locale filter uses the same unquoted CaricaCombo.Valor concatenation as the product
        ' filter, in both copies.
        If CbLocale.SelectedIndex <= 0 Then
            ' Index 0 or -1 leaves the locale unfiltered in both passes.
            xSQLLocale = ""
            xSQLLocaleArc = ""
        Else
            ' Example: a CbLocale entry whose Valor is 3 gives " and producao.idLocale =  3 ",
            ' with two spaces after the equals sign.
            xSQLLocale = " and producao.idLocale =  " & CType(CbLocale.SelectedItem, CaricaCombo).Valor & " "
            xSQLLocaleArc = " and producaoArc.idLocale =  " & CType(CbLocale.SelectedItem, CaricaCombo).Valor & " "
        End If
        ' The production-order filter follows the same index rule. When it is set together with
        ' TxtOP, a row must match both the order id and the lot.
        If CbOrdemProd.SelectedIndex <= 0 Then
            ' No order is selected, so neither pass filters by IdOrdemProd.
            xSQLordemProd = ""
            xSQLordemProdArc = ""
        Else
            ' The order id is taken from the selected CaricaCombo item and is not quoted.
            xSQLordemProd = " and producao.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
            xSQLordemProdArc = " and producaoArc.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
        End If
        ' Lote lives on OrdemProd, which both passes join under the same name, so both copies of
        ' this filter are identical. A lot filter also excludes production rows with no matching
        ' order, because the left join yields a NULL Lote there.
        If (TxtOP.Text.Trim = "") Then
            ' A blank or all-space TxtOP leaves both lot conditions empty.
            xsqlLote = ""
            xsqlLoteArc = ""
        Else
            ' As with TxtRG, the compared value is TxtOP.Text untrimmed. It is passed through
            ' DoubleApice and then quoted.
            xsqlLote = " and OrdemProd.Lote = '" & DoubleApice(TxtOP.Text) & "' "
            xsqlLoteArc = " and OrdemProd.Lote = '" & DoubleApice(TxtOP.Text) & "' "
        End If
        'PEGA PALLET :
        If TxtRG.Text.Length = 19 Or TxtRG.Text.Length = 13 Then
            ' TxtRG is treated as a pallet code only when it is 13 or 19 characters long and
            ' starts with "PL". Any other text stays a plain Etiqueta filter. A pallet-looking
            ' code that is found in neither pallet table leaves xIdPallet at 0, so the query then
            ' filters Etiqueta by that code instead.
            If Mid(TxtRG.Text, 1, 2) = "PL" Then
                ' A fresh Recordset is created for the lookup. It is closed and released before
                ' the archive lookup or the main query reuses the variable.
                rsPes = New ADODB.Recordset
                ' The current pallet table is read first. The RG must match RGPallet exactly,
                ' including its "PL" prefix.
                xSQL = "select idPallet from pallet where RGPallet = '" & DoubleApice(TxtRG.Text) & "'"
                ' The keyset cursor is what makes the RecordCount test on the next line
                ' meaningful, just as for the main queries further down.
                rsPes.Open(xSQL, myCn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
                ' Only the current row is read. If several pallet rows shared one RGPallet, the
                ' first row returned would supply the id.
                If rsPes.RecordCount > 0 Then
                    ' IIf evaluates both arguments, which is fine here because reading Value never
                    ' throws on NULL. A NULL idPallet counts as "not found".
                    xIdPallet = IIf(IsDBNull(rsPes.Fields("idPallet").Value), 0, rsPes.Fields("idPallet").Value)
                Else
                    ' No matching row leaves the id at 0, which sends control to the palletArc
                    ' lookup below.
                    xIdPallet = 0
                End If
                ' The lookup recordset is closed here, but myCn stays open for the archive lookup
                ' and both main queries.
                rsPes.Close()
                ' Releasing the reference makes the next New Recordset start from a clean object.
                rsPes = Nothing
                ' The archive pallet table is consulted only when the current one gave no id. An
                ' id of 0, whether from no row or a NULL idPallet, is the "not a pallet" marker
                ' that every query branch below tests.
                If xIdPallet = 0 Then
                    ' This is the same lookup against palletArc. RGPallet must again equal the
                    ' full typed text, including the PL prefix.
                    rsPes = New ADODB.Recordset
                    ' DoubleApice is applied to the same untrimmed TxtRG.Text as in the first
                    ' lookup.
                    xSQL = "select idPallet from palletArc where RGPallet = '" & DoubleApice(TxtRG.Text) & "'"
                    rsPes.Open(xSQL, myCn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
                    ' An id found here is used below against producao.idPallet and
                    ' producaoArc.idPallet alike. Nothing records which pallet table it came from.
                    If rsPes.RecordCount > 0 Then
                        xIdPallet = IIf(IsDBNull(rsPes.Fields("idPallet").Value), 0, rsPes.Fields("idPallet").Value)
                    Else
                        ' Not found in either table, so the PL text falls back to being an
                        ' Etiqueta filter.
                        xIdPallet = 0
                    End If
                    ' After this, rsPes stays Nothing until the main query creates its recordset.
                    rsPes.Close()
                    rsPes = Nothing
                End If
            Else
                ' Right length but no PL prefix, for example a 13-character label, so no pallet
                ' table is queried.
                xIdPallet = 0
            End If
        Else
            ' Any other length skips both pallet queries entirely.
            xIdPallet = 0
        End If

        ' DsRastSimples is cleared before any query runs, so a run that returns nothing leaves it
        ' empty rather than stale. Its first table is filled row for row alongside the grid, with
        ' the same Descricao, Peso and Quant values.
        DsRastSimples.Clear()

        ' The grouping is chosen by exact comparison with CbAgrupa.Text. Any text other than
        ' "Lote", "Lote e Data", "Pallet" or "Lider" falls through to product-only grouping. The
        ' same strings are compared again inside both reading loops, so renaming an entry means
        ' changing all three places.
        If CbAgrupa.Text = "Lote" Then
            ' xIdPallet = 0 covers three cases: TxtRG blank, TxtRG used as a label, and a PL code
            ' found in neither pallet table. In each case xSQLData keeps what the filter block
            ' above set.
            If xIdPallet = 0 Then
                ' The dialect is chosen by vDataBaseTipo. "MySQL" and any other value get
                ' DISTINCTROW and ORDER BY idProducao, while "SQLServer" gets DISTINCT and no
                ' ORDER BY. Every grouping below repeats this three-way split for both the
                ' unfiltered and the pallet variant.
                If vDataBaseTipo = "MySQL" Then
                    ' The date bounds are inclusive on both ends and are formatted to whole
                    ' seconds as "yyyy-MM-dd HH:mm:ss". The optional filter strings each begin
                    ' with " and ", so they can be appended in any order after the fixed WHERE.
                    ' Left joins keep production rows that have no client, locale, product or
                    ' order; their group columns come back NULL and become empty text in the
                    ' description.
                    xSQL = "select distinctrow OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by OrdemProd.Lote, produtos.Codigo,produtos.Descricao  " &
                            "order by producao.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' The SQL Server text is the MySQL text with DISTINCT in place of DISTINCTROW
                    ' and no ORDER BY. The SELECT list and GROUP BY are the same, so the reading
                    ' loop sees identical field names.
                    xSQL = "select distinct OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by OrdemProd.Lote, produtos.Codigo,produtos.Descricao"
                Else
                    ' This fallback is the MySQL statement repeated verbatim. Any vDataBaseTipo
                    ' other than "SQLServer" therefore behaves exactly like MySQL.
                    xSQL = "select distinctrow OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by OrdemProd.Lote, produtos.Codigo,produtos.Descricao  " &
                            "order by producao.idProducao"
                End If
            Else
                ' Once TxtRG has resolved to a pallet, the label filter is replaced by a pallet-id
                ' filter for this pass. The date range and every other filter still apply, so
                ' items of that pallet produced outside DtDal..DtAl are not counted. Str prefixes
                ' a space for non-negative numbers: Str(42) gives " 42", which is harmless inside
                ' the SQL.
                xSQLData = " and producao.idPallet = " & Str(xIdPallet) & " "
                ' Inside the pallet branch, vDataBaseTipo is tested again. These statements differ
                ' from the non-pallet ones only in xSQLData and in extra spaces before the last
                ' join and the WHERE, which SQL ignores.
                If vDataBaseTipo = "MySQL" Then
                    ' Example: with xIdPallet 42, the WHERE continues after the date bounds with "
                    ' and producao.idPallet =  42 ", then the product, client and other filter
                    ' strings.
                    xSQL = "select distinctrow OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot  from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by OrdemProd.Lote, produtos.Codigo,produtos.Descricao  " &
                            " order by producao.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' This SQL Server pallet variant has the same SELECT and GROUP BY as its
                    ' non-pallet twin, and no ORDER BY.
                    xSQL = "select distinct OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot  from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by OrdemProd.Lote, produtos.Codigo,produtos.Descricao"
                Else
                    ' This fallback pallet variant copies the MySQL pallet statement.
                    xSQL = "select distinctrow OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot  from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by OrdemProd.Lote, produtos.Codigo,produtos.Descricao  " &
                            " order by producao.idProducao"
                End If
            End If
        ElseIf CbAgrupa.Text = "Lote e Data" Then
            ' Lote e Data follows the same pallet and dialect split as Lote. Only the DataHora
            ' column and its GROUP BY term are added.
            If xIdPallet = 0 Then
                ' Because GROUP BY already yields one row per key and every key column is
                ' selected, DISTINCTROW or DISTINCT does not remove further rows in these
                ' statements.
                If vDataBaseTipo = "MySQL" Then
                    ' For "Lote e Data" on MySQL and other databases, rows are grouped by
                    ' Date(DataHora), giving one row per calendar day per lot and product. The
                    ' column is aliased DataHora so the reading loop finds it under the same name
                    ' as on SQL Server.
                    xSQL = "select distinctrow Date(Producao.DataHora) as DataHora, OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by Date(Producao.DataHora), OrdemProd.Lote, produtos.Codigo,produtos.Descricao  " &
                            "order by producao.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' On SQL Server this grouping uses the full DataHora value instead of the day.
                    ' Rows here are therefore one per distinct timestamp, not one per day, and the
                    ' description shows the time part as well.
                    xSQL = "select distinct Producao.DataHora,OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by Producao.DataHora, OrdemProd.Lote, produtos.Codigo,produtos.Descricao"
                Else
                    ' The fallback copies the MySQL text, so it also calls Date() on DataHora and
                    ' depends on the database accepting that function.
                    xSQL = "select distinctrow Date(Producao.DataHora) as DataHora, OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by Date(Producao.DataHora), OrdemProd.Lote, produtos.Codigo,produtos.Descricao  " &
                            "order by producao.idProducao"
                End If
            Else
                ' This is the same swap as in the Lote branch. The Etiqueta condition is
                ' overwritten for this pass only, and the archive pass sets xSQLDataArc on its
                ' own.
                xSQLData = " and producao.idPallet = " & Str(xIdPallet) & " "
                If vDataBaseTipo = "MySQL" Then
                    ' On MySQL the pallet variant keeps the per-day grouping. A pallet produced
                    ' over two days for one lot and product gives two rows.
                    xSQL = "select distinctrow Date(Producao.DataHora) as DataHora,OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot  from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by Date(Producao.DataHora),OrdemProd.Lote, produtos.Codigo,produtos.Descricao  " &
                            " order by producao.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' On SQL Server the pallet variant still groups by the full timestamp. A
                    ' pallet whose items were weighed at ten distinct moments can give up to ten
                    ' rows for one lot and product.
                    xSQL = "select distinct Producao.DataHora,OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot  from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by Producao.DataHora, OrdemProd.Lote, produtos.Codigo,produtos.Descricao"
                Else
                    ' This fallback pallet variant repeats the per-day MySQL form.
                    xSQL = "select distinctrow Date(Producao.DataHora) as DataHora,OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot  from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by Date(Producao.DataHora),OrdemProd.Lote, produtos.Codigo,produtos.Descricao  " &
                            " order by producao.idProducao"
                End If
            End If
        ElseIf CbAgrupa.Text = "Pallet" Then
            ' With no pallet filter, Pallet grouping lists every pallet with production in the
            ' date range, split further by product.
            If xIdPallet = 0 Then
                ' The Pallet table is joined only in this grouping. The other groupings never
                ' touch it, so they need no fifth parenthesis.
                If vDataBaseTipo = "MySQL" Then
                    ' Pallet grouping adds a left join to Pallet for RGPallet, so the parentheses
                    ' nest one level deeper than in the other groupings. Items with no pallet id
                    ' form one group whose RGPallet is NULL, shown as an empty description.
                    xSQL = "select distinctrow Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot from ((((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd) " &
                            "left join Pallet on Producao.IdPallet = Pallet.idPallet " &
                            "where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by Pallet.RGPallet, produtos.Codigo,produtos.Descricao  " &
                            "order by producao.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' The SQL Server form is again without ORDER BY, and its SELECT list is
                    ' unchanged.
                    xSQL = "select distinct Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot from ((((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd) " &
                            "left join Pallet on Producao.IdPallet = Pallet.idPallet " &
                            "where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by Pallet.RGPallet, produtos.Codigo,produtos.Descricao"
                Else
                    ' This fallback is the MySQL Pallet statement repeated.
                    xSQL = "select distinctrow Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot from ((((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd) " &
                            "left join Pallet on Producao.IdPallet = Pallet.idPallet " &
                            "where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by Pallet.RGPallet, produtos.Codigo,produtos.Descricao  " &
                            "order by producao.idProducao"
                End If
            Else
                ' When the search resolved to a pallet, Pallet grouping narrows to that one
                ' pallet. Each resulting row is one product on it, and all show the same RGPallet.
                xSQLData = " and producao.idPallet = " & Str(xIdPallet) & " "
                If vDataBaseTipo = "MySQL" Then
                    ' Example: a pallet carrying products P01 and P02 yields two rows here, each
                    ' with its own Tot and PesoTot summed over the date range.
                    xSQL = "select distinctrow Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot  from ((((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd) " &
                            " left join Pallet on Producao.IdPallet = Pallet.idPallet " &
                            "where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by Pallet.RGPallet,produtos.Codigo,produtos.Descricao  " &
                            " order by producao.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' This SQL Server pallet-filtered variant has no ORDER BY, and its GROUP BY is
                    ' identical.
                    xSQL = "select distinct Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot  from ((((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd) " &
                            " left join Pallet on Producao.IdPallet = Pallet.idPallet " &
                            "where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by Pallet.RGPallet,produtos.Codigo,produtos.Descricao "
                Else
                    ' This fallback matches the MySQL pallet-filtered statement.
                    xSQL = "select distinctrow Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot  from ((((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd) " &
                            " left join Pallet on Producao.IdPallet = Pallet.idPallet " &
                            "where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by Pallet.RGPallet,produtos.Codigo,produtos.Descricao  " &
                            " order by producao.idProducao"
                End If
            End If
        ElseIf CbAgrupa.Text = "Lider" Then
            ' Lider groups by OrdemProd.LiderProd plus product. Production without an order falls
            ' into one NULL leader group per product.
            If xIdPallet = 0 Then
                ' Lider grouping has the Lote layout with OrdemProd.LiderProd in place of
                ' OrdemProd.Lote. It uses the three-level join nesting because Pallet is not
                ' joined.
                If vDataBaseTipo = "MySQL" Then
                    ' The loop reads LiderProd under this column name, so the SELECT must keep it
                    ' unaliased.
                    xSQL = "select distinctrow OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by OrdemProd.LiderProd, produtos.Codigo,produtos.Descricao  " &
                            "order by producao.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' In this SQL Server variant only the DISTINCT keyword and the missing ORDER
                    ' BY differ.
                    xSQL = "select distinct OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by OrdemProd.LiderProd, produtos.Codigo,produtos.Descricao"
                Else
                    ' This fallback copies the MySQL Lider statement.
                    xSQL = "select distinctrow OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by OrdemProd.LiderProd, produtos.Codigo,produtos.Descricao  " &
                            "order by producao.idProducao"
                End If
            Else
                ' The pallet swap is applied here as well, so Lider grouping of a pallet shows the
                ' leaders of the orders whose items sit on it.
                xSQLData = " and producao.idPallet = " & Str(xIdPallet) & " "
                If vDataBaseTipo = "MySQL" Then
                    ' These rows are grouped by leader and product, with the pallet condition and
                    ' all other filters still applied.
                    xSQL = "select distinctrow OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot  from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by OrdemProd.LiderProd, produtos.Codigo,produtos.Descricao  " &
                            " order by producao.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' This SQL Server Lider pallet statement has no ORDER BY.
                    xSQL = "select distinct OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot  from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by OrdemProd.LiderProd, produtos.Codigo,produtos.Descricao"
                Else
                    ' This fallback repeats the MySQL Lider pallet statement.
                    xSQL = "select distinctrow OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot  from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by OrdemProd.LiderProd, produtos.Codigo,produtos.Descricao  " &
                            " order by producao.idProducao"
                End If
            End If
        Else
            ' This is the default grouping: product code and description only, with no lot, date,
            ' pallet or leader column in the SELECT. The reading loop's final Else branch expects
            ' exactly these fields.
            If xIdPallet = 0 Then
                ' The product-only branch also handles a CbAgrupa text that matches no entry, such
                ' as a blank or an edited value.
                If vDataBaseTipo = "MySQL" Then
                    ' OrdemProd is still joined here although no column of it is selected. That
                    ' keeps the xsqlLote condition valid when TxtOP is set.
                    xSQL = "select distinctrow produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by  produtos.Codigo,produtos.Descricao  " &
                            "order by producao.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' The SQL Server product-only form has no ORDER BY.
                    xSQL = "select distinct produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by  produtos.Codigo,produtos.Descricao  "
                Else
                    ' This fallback repeats the MySQL product-only statement.
                    xSQL = "select distinctrow produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by  produtos.Codigo,produtos.Descricao  " &
                            "order by producao.idProducao"
                End If
            Else
                ' The pallet swap for product-only grouping gives one row per product found on
                ' that pallet within the date range.
                xSQLData = " and producao.idPallet = " & Str(xIdPallet) & " "
                If vDataBaseTipo = "MySQL" Then
                    ' With a pallet filter and no other grouping column, the rows show product
                    ' code and description only, so the pallet is not named in the grid.
                    xSQL = "select distinctrow produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot  from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by  produtos.Codigo,produtos.Descricao  " &
                            " order by producao.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' The SQL Server product-only pallet form has no ORDER BY.
                    xSQL = "select distinct produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot  from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by  produtos.Codigo,produtos.Descricao"
                Else
                    ' This fallback copies the MySQL product-only pallet statement.
                    xSQL = "select distinctrow produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producao.Quant) as Tot," &
                            "sum(producao.PesoBalanca) as PesoTot  from (((producao " &
                            "left join clientes on producao.idClientes = clientes.idClientes) " &
                            "left join Locales on producao.idLocale = locales.idLocale) " &
                            "left join produtos on producao.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLData & xSQLCliente & xSQLArq & xSQLConferido & xSQLvendido & xSQLLocale & xSQLNaoConferidos & xSQLordemProd & xsqlLote &
                            " group by  produtos.Codigo,produtos.Descricao  " &
                            " order by producao.idProducao"
                End If
            End If
        End If
        ' The wait cursor is set after the filters and the pallet lookup have run. It is restored
        ' only after the archive pass and the sort.
        Me.Cursor = Cursors.WaitCursor

        ' The main statement runs on the same connection that served the pallet lookups.
        rsPes = New ADODB.Recordset
        ' If the statement fails, Open raises an error. This method has no handler, so control
        ' leaves before EndUpdate, the cursor reset and the connection close run.
        rsPes.Open(xSQL, myCn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
        ' The loop is guarded by RecordCount, which the keyset cursor reports. A forward-only
        ' cursor reports -1 in ADO, which would skip the loop and leave the grid empty without any
        ' error. Keep adOpenKeyset, or switch the guard to EOF, if the cursor type changes.
        If rsPes.RecordCount > 0 Then
            ' EOF is tested before each row. With RecordCount above 0, the first row is current
            ' right after Open.
            Do While Not rsPes.EOF
                ' NewRow gives a detached row with the table's columns. It becomes part of the
                ' table only at Rows.Add, after all three values are set.
                myDr = DsRastSimples.Tables(0).NewRow
                ' The grid row is added before any cell is written, so Rows.Count - 1 is always
                ' the new row's index throughout this iteration.
                C1F2.Rows.Add()
                ' This test must pick the same grouping as the query branch above, because each
                ' branch reads fields that only its own SELECT provides. For example, Lote reads
                ' Lote, CodigoProduto and DescricaoProduto.
                If CbAgrupa.Text = "Lote" Then
                    ' The header caption of Descricao is written only inside the loops. If neither
                    ' pass returns a row, the header keeps what Clear left and does not name the
                    ' grouping.
                    C1F2(0, "Descricao") = "Lote - Produto"
                    ' Each NULL part becomes an empty string, but the " - " separators stay. With
                    ' a NULL Lote, code P01 and description Box, the cell reads " - P01 - Box".
                    C1F2(C1F2.Rows.Count - 1, "Descricao") = IIf(IsDBNull(rsPes.Fields("Lote").Value), "", rsPes.Fields("Lote").Value) & " - " & IIf(IsDBNull(rsPes.Fields("CodigoProduto").Value), "", rsPes.Fields("CodigoProduto").Value) & " - " & IIf(IsDBNull(rsPes.Fields("DescricaoProduto").Value), "", rsPes.Fields("DescricaoProduto").Value)
                    ' The DataRow gets the same text as the grid cell. It is built again from the
                    ' recordset rather than copied from the grid.
                    myDr("Descricao") = IIf(IsDBNull(rsPes.Fields("Lote").Value), "", rsPes.Fields("Lote").Value) & " - " & IIf(IsDBNull(rsPes.Fields("CodigoProduto").Value), "", rsPes.Fields("CodigoProduto").Value) & " - " & IIf(IsDBNull(rsPes.Fields("DescricaoProduto").Value), "", rsPes.Fields("DescricaoProduto").Value)
                ElseIf CbAgrupa.Text = "Lote e Data" Then
                    ' As in every branch, the header caption is rewritten on each row with the
                    ' same value.
                    C1F2(0, "Descricao") = "Data e Lote - Produto"
                    ' DataHora is joined to text with &, so a date value is rendered in the
                    ' current culture's format. Because C1F2 later sorts column 1, the order of
                    ' these rows follows that text form rather than the date itself.
                    C1F2(C1F2.Rows.Count - 1, "Descricao") = IIf(IsDBNull(rsPes.Fields("DataHora").Value), "", rsPes.Fields("DataHora").Value) & " - " & IIf(IsDBNull(rsPes.Fields("Lote").Value), "", rsPes.Fields("Lote").Value) & " - " & IIf(IsDBNull(rsPes.Fields("CodigoProduto").Value), "", rsPes.Fields("CodigoProduto").Value) & " - " & IIf(IsDBNull(rsPes.Fields("DescricaoProduto").Value), "", rsPes.Fields("DescricaoProduto").Value)
                    ' Example: a grouped day, lot L7, code P01 and description Box give "<day> -
                    ' L7 - P01 - Box". On SQL Server the first part also carries the time.
                    myDr("Descricao") = IIf(IsDBNull(rsPes.Fields("DataHora").Value), "", rsPes.Fields("DataHora").Value) & " - " & IIf(IsDBNull(rsPes.Fields("Lote").Value), "", rsPes.Fields("Lote").Value) & " - " & IIf(IsDBNull(rsPes.Fields("CodigoProduto").Value), "", rsPes.Fields("CodigoProduto").Value) & " - " & IIf(IsDBNull(rsPes.Fields("DescricaoProduto").Value), "", rsPes.Fields("DescricaoProduto").Value)
                ElseIf CbAgrupa.Text = "Pallet" Then
                    ' The Pallet header names only the pallet, although the query also groups by
                    ' product.
                    C1F2(0, "Descricao") = "RG PAllet"
                    ' Only RGPallet goes into the description, yet the query groups by pallet and
                    ' product. A pallet holding two products shows as two rows with the same text,
                    ' told apart only by Peso and Quant.
                    C1F2(C1F2.Rows.Count - 1, "Descricao") = IIf(IsDBNull(rsPes.Fields("RGPallet").Value), "", rsPes.Fields("RGPallet").Value)
                    ' DsRastSimples receives the same RGPallet-only text, so its rows share that
                    ' ambiguity.
                    myDr("Descricao") = IIf(IsDBNull(rsPes.Fields("RGPallet").Value), "", rsPes.Fields("RGPallet").Value)
                ElseIf CbAgrupa.Text = "Lider" Then
                    ' The Lider header mirrors the Lote one, with the leader in place of the lot.
                    C1F2(0, "Descricao") = "Lider - Produto"
                    ' A NULL leader gives " - P01 - Box", just as a NULL lot does in the Lote
                    ' branch.
                    C1F2(C1F2.Rows.Count - 1, "Descricao") = IIf(IsDBNull(rsPes.Fields("LiderProd").Value), "", rsPes.Fields("LiderProd").Value) & " - " & IIf(IsDBNull(rsPes.Fields("CodigoProduto").Value), "", rsPes.Fields("CodigoProduto").Value) & " - " & IIf(IsDBNull(rsPes.Fields("DescricaoProduto").Value), "", rsPes.Fields("DescricaoProduto").Value)
                    ' The table row gets the leader text built the same way.
                    myDr("Descricao") = IIf(IsDBNull(rsPes.Fields("LiderProd").Value), "", rsPes.Fields("LiderProd").Value) & " - " & IIf(IsDBNull(rsPes.Fields("CodigoProduto").Value), "", rsPes.Fields("CodigoProduto").Value) & " - " & IIf(IsDBNull(rsPes.Fields("DescricaoProduto").Value), "", rsPes.Fields("DescricaoProduto").Value)
                Else
                    ' The default header covers every CbAgrupa text not matched above, in step
                    ' with the default query branch.
                    C1F2(0, "Descricao") = "Produto"
                    ' Example: code P01 with a NULL description gives "P01 - ".
                    C1F2(C1F2.Rows.Count - 1, "Descricao") = IIf(IsDBNull(rsPes.Fields("CodigoProduto").Value), "", rsPes.Fields("CodigoProduto").Value) & " - " & IIf(IsDBNull(rsPes.Fields("DescricaoProduto").Value), "", rsPes.Fields("DescricaoProduto").Value)
                    ' The table copy uses the same two parts and the same separator.
                    myDr("Descricao") = IIf(IsDBNull(rsPes.Fields("CodigoProduto").Value), "", rsPes.Fields("CodigoProduto").Value) & " - " & IIf(IsDBNull(rsPes.Fields("DescricaoProduto").Value), "", rsPes.Fields("DescricaoProduto").Value)
                End If
                ' A group whose sums are NULL is shown as 0 in both the grid and the table, and it
                ' adds nothing to the totals.
                C1F2(C1F2.Rows.Count - 1, "Peso") = IIf(IsDBNull(rsPes.Fields("PesoTot").Value), 0, rsPes.Fields("PesoTot").Value)
                ' Quant receives the SUM of producao.Quant for the group, not a count of
                ' production rows.
                C1F2(C1F2.Rows.Count - 1, "Quant") = IIf(IsDBNull(rsPes.Fields("Tot").Value), 0, rsPes.Fields("Tot").Value)

                ' The table stores the same weight as the grid, with a NULL sum becoming 0 here
                ' too.
                myDr("Peso") = IIf(IsDBNull(rsPes.Fields("PesoTot").Value), 0, rsPes.Fields("PesoTot").Value)
                ' The quantity in the table matches the grid cell above.
                myDr("Quant") = IIf(IsDBNull(rsPes.Fields("Tot").Value), 0, rsPes.Fields("Tot").Value)

                ' The DataRow is added only after all three columns are set, so DsRastSimples
                ' never holds a half-filled row.
                DsRastSimples.Tables(0).Rows.Add(myDr)
                ' Height is set after the values are written. Redraw is still suspended, so no
                ' intermediate layout is painted.
                C1F2.Rows(C1F2.Rows.Count - 1).Height = 45
                ' The totals accumulate across both passes and are never reset between them. A lot
                ' with 100 items in producao and 40 in producaoArc contributes 140 to TotQuant,
                ' even though it appears as two rows.
                TotPeso = TotPeso + IIf(IsDBNull(rsPes.Fields("PesoTot").Value), 0, rsPes.Fields("PesoTot").Value)
                ' Tot is added with the same NULL-to-0 rule as the cell, so the label total always
                ' equals the sum of the Quant column.
                TotQuant = TotQuant + IIf(IsDBNull(rsPes.Fields("Tot").Value), 0, rsPes.Fields("Tot").Value)

                ' MoveNext is the only call that advances the cursor. Without it, the loop would
                ' add the same row forever.
                rsPes.MoveNext()
            Loop
        End If
        ' The first recordset is closed before xSQL is rebuilt. The archive pass opens a new
        ' Recordset on the same connection.
        rsPes.Close()
        ' The reference is released before the archive statement is built and a new Recordset is
        ' created.
        rsPes = Nothing

        ' This is the archive pass. It rebuilds xSQL with the same grouping and dialect rules as
        ' the first pass, but uses producaoArc and the *Arc filter strings. xIdPallet is not
        ' looked up again, so a pallet found in pallet or palletArc filters both passes by the
        ' same id. A change to one pass's SELECT, GROUP BY or column aliases must be repeated
        ' here, or the second loop will read fields that are not there.
        If CbAgrupa.Text = "Lote" Then
            ' In the archive Lote branch, the dialect split matches the first pass. Every column
            ' of the production table now names producaoArc, while clientes, Locales, produtos and
            ' OrdemProd are the same tables as before.
            If xIdPallet = 0 Then
                ' The archive statements do not join palletArc. Only the Pallet grouping joins
                ' Pallet, and the lot, leader and product columns come from the shared tables.
                If vDataBaseTipo = "MySQL" Then
                    ' The archive SELECT sums producaoArc.Quant and producaoArc.PesoBalanca under
                    ' the same aliases, Tot and PesoTot, which the second loop reads by name.
                    xSQL = "select distinctrow OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  OrdemProd.Lote,produtos.Codigo,produtos.Descricao  " &
                            " order by producaoArc.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' The archive SQL Server Lote form likewise drops ORDER BY and uses DISTINCT.
                    xSQL = "select distinct OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  OrdemProd.Lote,produtos.Codigo,produtos.Descricao "
                Else
                    ' This archive fallback is the MySQL archive statement repeated.
                    xSQL = "select distinctrow OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  OrdemProd.Lote,produtos.Codigo,produtos.Descricao  " &
                            " order by producaoArc.idProducao"
                End If
            Else
                ' This is the archive counterpart of the pallet swap in the first pass.
                ' xSQLDataArc is overwritten only here, so the Etiqueta condition built at the top
                ' is dropped for producaoArc as well whenever a pallet id was found.
                xSQLDataArc = " and producaoArc.idPallet = " & Str(xIdPallet) & " "
                If vDataBaseTipo = "MySQL" Then
                    ' The archive Lote statement with the pallet condition keeps every other
                    ' archive filter and the same date bounds.
                    xSQL = "select distinctrow OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  OrdemProd.Lote,produtos.Codigo,produtos.Descricao  " &
                            " order by producaoArc.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' The archive SQL Server pallet form of Lote has no ORDER BY.
                    xSQL = "select distinct OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  OrdemProd.Lote,produtos.Codigo,produtos.Descricao "
                Else
                    ' This archive fallback pallet form copies the MySQL one.
                    xSQL = "select distinctrow OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  OrdemProd.Lote,produtos.Codigo,produtos.Descricao  " &
                            " order by producaoArc.idProducao"
                End If
            End If
        ElseIf CbAgrupa.Text = "Lote e Data" Then
            ' Archive Lote e Data keeps the per-day grouping on MySQL and in the fallback,
            ' matching the first pass.
            If xIdPallet = 0 Then
                If vDataBaseTipo = "MySQL" Then
                    ' Date(ProducaoArc.DataHora) is aliased DataHora so the second loop reads it
                    ' under the same name as the first.
                    xSQL = "select distinctrow Date(ProducaoArc.DataHora) as DataHora,OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  Date(ProducaoArc.DataHora),OrdemProd.Lote,produtos.Codigo,produtos.Descricao  " &
                            " order by producaoArc.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' This is the archive SQL Server counterpart of the first pass. It groups by
                    ' the full ProducaoArc.DataHora timestamp, so archived rows split per
                    ' timestamp where MySQL splits per day.
                    xSQL = "select distinct ProducaoArc.DataHora,OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  ProducaoArc.DataHora,OrdemProd.Lote,produtos.Codigo,produtos.Descricao "
                Else
                    ' The archive fallback again relies on Date() being available.
                    xSQL = "select distinctrow Date(ProducaoArc.DataHora) as DataHora,OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  Date(ProducaoArc.DataHora),OrdemProd.Lote,produtos.Codigo,produtos.Descricao  " &
                            " order by producaoArc.idProducao"
                End If
            Else
                ' This is the pallet swap for the archive pass within Lote e Data. The first
                ' pass's xSQLData is not reused here.
                xSQLDataArc = " and producaoArc.idPallet = " & Str(xIdPallet) & " "
                If vDataBaseTipo = "MySQL" Then
                    ' Example: archived items of one lot and product weighed on three different
                    ' days give three rows here on MySQL.
                    xSQL = "select distinctrow Date(ProducaoArc.DataHora) as DataHora, OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  Date(ProducaoArc.DataHora),OrdemProd.Lote,produtos.Codigo,produtos.Descricao  " &
                            " order by producaoArc.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' The archive SQL Server form selects ProducaoArc.DataHora unaliased. The
                    ' field still comes back named DataHora, which the loop expects.
                    xSQL = "select distinct ProducaoArc.DataHora,OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  ProducaoArc.DataHora,OrdemProd.Lote,produtos.Codigo,produtos.Descricao "
                Else
                    ' This archive fallback copies the per-day MySQL form.
                    xSQL = "select distinctrow Date(ProducaoArc.DataHora) as DataHora,OrdemProd.Lote,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  Date(ProducaoArc.DataHora),OrdemProd.Lote,produtos.Codigo,produtos.Descricao  " &
                            " order by producaoArc.idProducao"
                End If
            End If
        ElseIf CbAgrupa.Text = "Pallet" Then
            ' The archive Pallet grouping without a pallet filter covers every archived item in
            ' range, split by RGPallet and product.
            If xIdPallet = 0 Then
                If vDataBaseTipo = "MySQL" Then
                    ' The archive Pallet grouping also joins the Pallet table for RGPallet. An
                    ' archived row whose idPallet has no row in Pallet gets a NULL RGPallet and is
                    ' shown with an empty description, grouped with unpalletized items.
                    xSQL = "select distinctrow Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from ((((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd) " &
                            "left join Pallet on ProducaoArc.IdPallet = Pallet.idPallet  " &
                            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by Pallet.RGPallet, produtos.Codigo,produtos.Descricao " &
                            "order by producaoArc.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' The archive SQL Server Pallet form has no ORDER BY, as in the first pass.
                    xSQL = "select distinct Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from ((((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd) " &
                            "left join Pallet on ProducaoArc.IdPallet = Pallet.idPallet  " &
                            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by Pallet.RGPallet, produtos.Codigo,produtos.Descricao"
                Else
                    ' This archive fallback repeats the MySQL Pallet statement.
                    xSQL = "select distinctrow Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from ((((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd) " &
                            "left join Pallet on ProducaoArc.IdPallet = Pallet.idPallet  " &
                            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by Pallet.RGPallet, produtos.Codigo,produtos.Descricao " &
                            "order by producaoArc.idProducao"
                End If
            Else
                ' Example: a pallet with three products, two of which also have archived items in
                ' range, ends up as three current rows plus two archive rows.
                xSQLDataArc = " and producaoArc.idPallet = " & Str(xIdPallet) & " "
                If vDataBaseTipo = "MySQL" Then
                    ' The archive pallet-filtered statement still groups by RGPallet and product,
                    ' so each archive row names the pallet only through the Pallet join.
                    xSQL = "select distinctrow Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from ((((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd) " &
                            "left join Pallet on ProducaoArc.IdPallet = Pallet.idPallet   " &
                            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by Pallet.RGPallet, produtos.Codigo,produtos.Descricao " &
                            "order by producaoArc.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' This archive SQL Server pallet form has the same SELECT and no ORDER BY.
                    xSQL = "select distinct Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from ((((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd) " &
                            "left join Pallet on ProducaoArc.IdPallet = Pallet.idPallet   " &
                            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by Pallet.RGPallet, produtos.Codigo,produtos.Descricao"
                Else
                    ' This archive fallback copies the MySQL pallet-filtered statement.
                    xSQL = "select distinctrow Pallet.RGPallet,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from ((((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd) " &
                            "left join Pallet on ProducaoArc.IdPallet = Pallet.idPallet   " &
                            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by Pallet.RGPallet, produtos.Codigo,produtos.Descricao " &
                            "order by producaoArc.idProducao"
                End If
            End If
        ElseIf CbAgrupa.Text = "Lider" Then
            ' Archive Lider grouping uses the same three-level join and groups by LiderProd and
            ' product.
            If xIdPallet = 0 Then
                If vDataBaseTipo = "MySQL" Then
                    ' The leader comes from OrdemProd, so archived rows whose order no longer
                    ' exists fall into the NULL leader group.
                    xSQL = "select distinctrow OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  OrdemProd.LiderProd,produtos.Codigo,produtos.Descricao  " &
                            " order by producaoArc.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' The archive SQL Server Lider form has no ORDER BY.
                    xSQL = "select distinct OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  OrdemProd.LiderProd,produtos.Codigo,produtos.Descricao "
                Else
                    ' This archive fallback copies the MySQL Lider statement.
                    xSQL = "select distinctrow OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  OrdemProd.LiderProd,produtos.Codigo,produtos.Descricao  " &
                            " order by producaoArc.idProducao"
                End If
            Else
                ' This is the archive pallet swap for Lider grouping.
                xSQLDataArc = " and producaoArc.idPallet = " & Str(xIdPallet) & " "
                If vDataBaseTipo = "MySQL" Then
                    ' Archived items of the pallet are grouped by leader and product, with all
                    ' other archive filters applied.
                    xSQL = "select distinctrow OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  OrdemProd.LiderProd,produtos.Codigo,produtos.Descricao  " &
                            " order by producaoArc.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' This archive SQL Server Lider pallet form has no ORDER BY.
                    xSQL = "select distinct OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  OrdemProd.LiderProd,produtos.Codigo,produtos.Descricao "
                Else
                    ' This archive fallback repeats the MySQL Lider pallet statement.
                    xSQL = "select distinctrow OrdemProd.LiderProd,produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  OrdemProd.LiderProd,produtos.Codigo,produtos.Descricao  " &
                            " order by producaoArc.idProducao"
                End If
            End If
        Else
            ' The archive product-only branch is reached for the same CbAgrupa texts as the first
            ' pass's default branch.
            If xIdPallet = 0 Then
                If vDataBaseTipo = "MySQL" Then
                    ' Archive product totals here are not merged with the first pass's totals for
                    ' the same product, so a product with both current and archived production
                    ' shows twice.
                    xSQL = "select distinctrow produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  produtos.Codigo,produtos.Descricao  " &
                            " order by producaoArc.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' The archive SQL Server product-only form has no ORDER BY.
                    xSQL = "select distinct produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  produtos.Codigo,produtos.Descricao"
                Else
                    ' This archive fallback copies the MySQL product-only statement.
                    xSQL = "select distinctrow produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            "left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  produtos.Codigo,produtos.Descricao  " &
                            " order by producaoArc.idProducao"
                End If
            Else
                ' This is the archive pallet swap for product-only grouping.
                xSQLDataArc = " and producaoArc.idPallet = " & Str(xIdPallet) & " "
                If vDataBaseTipo = "MySQL" Then
                    ' Example: if the pallet's product P01 has 30 archived units in range, this
                    ' query returns one row with Tot 30 for P01.
                    xSQL = "select distinctrow produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  produtos.Codigo,produtos.Descricao  " &
                            " order by producaoArc.idProducao"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    ' The archive SQL Server product-only pallet form has no ORDER BY.
                    xSQL = "select distinct produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  produtos.Codigo,produtos.Descricao"
                Else
                    ' This archive fallback repeats the MySQL product-only pallet statement.
                    xSQL = "select distinctrow produtos.Codigo as CodigoProduto,produtos.Descricao as DescricaoProduto,sum(producaoArc.Quant) as Tot," &
                            "sum(producaoArc.PesoBalanca) as PesoTot from (((producaoArc " &
                            "left join clientes on producaoArc.idClientes = clientes.idClientes) " &
                            "left join Locales on producaoArc.idLocale = locales.idLocale) " &
                            "left join produtos on producaoArc.idproduto = produtos.idproduto) " &
                            " left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd " &
                            " where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" &
                            xSQLDataArc & xSQLClienteArc & xSQLArqArc & xSQLConferidoArc & xSQLvendidoArc & xSQLLocaleArc & xSQLNaoConferidosArc & xSQLordemProdArc & xsqlLoteArc &
                            " group by  produtos.Codigo,produtos.Descricao  " &
                            " order by producaoArc.idProducao"
                End If
            End If
        End If

        ' The archive query uses the same cursor and lock types as the first pass, so the
        ' RecordCount guard below depends on the keyset cursor in the same way.
        rsPes = New ADODB.Recordset
        ' The archive query runs on the still-open myCn, which is closed only after this recordset
        ' is.
        rsPes.Open(xSQL, myCn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
        ' With no archived rows the loop is skipped, and the grid keeps only the first pass's
        ' rows.
        If rsPes.RecordCount > 0 Then
            ' The loop mirrors the first one: one grid row and one DataRow per recordset row.
            Do While Not rsPes.EOF
                ' Here the grid row is added before NewRow, the reverse of the first loop. The
                ' order has no effect, because the grid index is read only after Rows.Add.
                C1F2.Rows.Add()
                ' The DataRow is created after the grid row here. It is still attached to the
                ' table only once its values are set.
                myDr = DsRastSimples.Tables(0).NewRow
                ' This test must pick the same grouping as the archive query branch, for the same
                ' reason as in the first loop.
                If CbAgrupa.Text = "Lote" Then
                    ' Because the header is also written here, a grouping whose first pass
                    ' returned nothing still gets its caption when the archive pass returns rows.
                    C1F2(0, "Descricao") = "Lote - Produto"
                    ' Archive rows use the same description format as current rows, so the two are
                    ' indistinguishable in the grid.
                    C1F2(C1F2.Rows.Count - 1, "Descricao") = IIf(IsDBNull(rsPes.Fields("Lote").Value), "", rsPes.Fields("Lote").Value) & " - " & IIf(IsDBNull(rsPes.Fields("CodigoProduto").Value), "", rsPes.Fields("CodigoProduto").Value) & " - " & IIf(IsDBNull(rsPes.Fields("DescricaoProduto").Value), "", rsPes.Fields("DescricaoProduto").Value)
                    ' The archive DataRow gets the same Lote description text.
                    myDr("Descricao") = IIf(IsDBNull(rsPes.Fields("Lote").Value), "", rsPes.Fields("Lote").Value) & " - " & IIf(IsDBNull(rsPes.Fields("CodigoProduto").Value), "", rsPes.Fields("CodigoProduto").Value) & " - " & IIf(IsDBNull(rsPes.Fields("DescricaoProduto").Value), "", rsPes.Fields("DescricaoProduto").Value)
                ElseIf CbAgrupa.Text = "Lote e Data" Then
                    ' The date-grouping caption matches the one written in the first loop.
                    C1F2(0, "Descricao") = "Data e Lote - Produto"
                    ' On SQL Server the archive DataHora is the raw timestamp, so this text
                    ' carries the time part as well.
                    C1F2(C1F2.Rows.Count - 1, "Descricao") = IIf(IsDBNull(rsPes.Fields("DataHora").Value), "", rsPes.Fields("DataHora").Value) & " - " & IIf(IsDBNull(rsPes.Fields("Lote").Value), "", rsPes.Fields("Lote").Value) & " - " & IIf(IsDBNull(rsPes.Fields("CodigoProduto").Value), "", rsPes.Fields("CodigoProduto").Value) & " - " & IIf(IsDBNull(rsPes.Fields("DescricaoProduto").Value), "", rsPes.Fields("DescricaoProduto").Value)
                    ' The archive table row receives the same date and lot description.
                    myDr("Descricao") = IIf(IsDBNull(rsPes.Fields("DataHora").Value), "", rsPes.Fields("DataHora").Value) & " - " & IIf(IsDBNull(rsPes.Fields("Lote").Value), "", rsPes.Fields("Lote").Value) & " - " & IIf(IsDBNull(rsPes.Fields("CodigoProduto").Value), "", rsPes.Fields("CodigoProduto").Value) & " - " & IIf(IsDBNull(rsPes.Fields("DescricaoProduto").Value), "", rsPes.Fields("DescricaoProduto").Value)
                ElseIf CbAgrupa.Text = "Pallet" Then
                    ' The archive Pallet caption is identical to the first loop's.
                    C1F2(0, "Descricao") = "RG PAllet"
                    ' As in the first loop, only RGPallet is shown, so archive rows of one pallet
                    ' with several products look alike.
                    C1F2(C1F2.Rows.Count - 1, "Descricao") = IIf(IsDBNull(rsPes.Fields("RGPallet").Value), "", rsPes.Fields("RGPallet").Value)
                    ' The table copy of the archive pallet description.
                    myDr("Descricao") = IIf(IsDBNull(rsPes.Fields("RGPallet").Value), "", rsPes.Fields("RGPallet").Value)
                ElseIf CbAgrupa.Text = "Lider" Then
                    ' The archive Lider caption matches the first loop's.
                    C1F2(0, "Descricao") = "Lider - Produto"
                    ' ADO looks up field names without regard to case, so "Liderprod" finds the
                    ' LiderProd column from the SELECT.
                    C1F2(C1F2.Rows.Count - 1, "Descricao") = IIf(IsDBNull(rsPes.Fields("Liderprod").Value), "", rsPes.Fields("Liderprod").Value) & " - " & IIf(IsDBNull(rsPes.Fields("CodigoProduto").Value), "", rsPes.Fields("CodigoProduto").Value) & " - " & IIf(IsDBNull(rsPes.Fields("DescricaoProduto").Value), "", rsPes.Fields("DescricaoProduto").Value)
                    ' The DataRow uses the same case-insensitive field lookup as the grid cell
                    ' above.
                    myDr("Descricao") = IIf(IsDBNull(rsPes.Fields("Liderprod").Value), "", rsPes.Fields("Liderprod").Value) & " - " & IIf(IsDBNull(rsPes.Fields("CodigoProduto").Value), "", rsPes.Fields("CodigoProduto").Value) & " - " & IIf(IsDBNull(rsPes.Fields("DescricaoProduto").Value), "", rsPes.Fields("DescricaoProduto").Value)
                Else
                    ' The default caption is shared with the first loop.
                    C1F2(0, "Descricao") = "Produto"
                    ' Archive product rows read only CodigoProduto and DescricaoProduto, as the
                    ' default archive SELECT provides.
                    C1F2(C1F2.Rows.Count - 1, "Descricao") = IIf(IsDBNull(rsPes.Fields("CodigoProduto").Value), "", rsPes.Fields("CodigoProduto").Value) & " - " & IIf(IsDBNull(rsPes.Fields("DescricaoProduto").Value), "", rsPes.Fields("DescricaoProduto").Value)
                    ' The archive table copy of the product description.
                    myDr("Descricao") = IIf(IsDBNull(rsPes.Fields("CodigoProduto").Value), "", rsPes.Fields("CodigoProduto").Value) & " - " & IIf(IsDBNull(rsPes.Fields("DescricaoProduto").Value), "", rsPes.Fields("DescricaoProduto").Value)
                End If
                ' Archive weights go into the same Peso column as current weights, with NULL shown
                ' as 0.
                C1F2(C1F2.Rows.Count - 1, "Peso") = IIf(IsDBNull(rsPes.Fields("PesoTot").Value), 0, rsPes.Fields("PesoTot").Value)
                ' Archive quantities follow the same NULL-to-0 rule in the Quant column.
                C1F2(C1F2.Rows.Count - 1, "Quant") = IIf(IsDBNull(rsPes.Fields("Tot").Value), 0, rsPes.Fields("Tot").Value)
                ' Archive data rows get the same height as current ones.
                C1F2.Rows(C1F2.Rows.Count - 1).Height = 45
                ' DsRastSimples receives the archive weight in the same column as current rows.
                myDr("Peso") = IIf(IsDBNull(rsPes.Fields("PesoTot").Value), 0, rsPes.Fields("PesoTot").Value)
                ' The archive quantity is stored with the same NULL-to-0 rule.
                myDr("Quant") = IIf(IsDBNull(rsPes.Fields("Tot").Value), 0, rsPes.Fields("Tot").Value)
                ' The archive row is appended after all current rows, so the table keeps pass
                ' order: current first, then archive.
                DsRastSimples.Tables(0).Rows.Add(myDr)
                ' These totals continue from the first loop's values, so the final label reflects
                ' current and archived production together.
                TotPeso = TotPeso + IIf(IsDBNull(rsPes.Fields("PesoTot").Value), 0, rsPes.Fields("PesoTot").Value)
                ' Example: if the first loop ended at TotQuant 100 and this loop reads groups of
                ' 40 and 25, the label shows 165.
                TotQuant = TotQuant + IIf(IsDBNull(rsPes.Fields("Tot").Value), 0, rsPes.Fields("Tot").Value)
                ' Advancing the cursor is what ends the archive loop at EOF.
                rsPes.MoveNext()
            Loop
        End If
        ' The archive recordset is closed before the connection it uses.
        rsPes.Close()
        ' The reference is released, leaving no open recordset on myCn.
        rsPes = Nothing
        ' The connection is closed only after both recordsets are closed, and before the grid is
        ' sorted and redrawn.
        myCn.Close()
        ' Releasing myCn means the next run obtains a new connection from ConectarDB.
        myCn = Nothing
        ' Sorting runs once, after both passes, so current and archived rows are interleaved by
        ' column 1 in the grid. The SQL ORDER BY and the dialect differences in it therefore only
        ' affect the order of DsRastSimples rows, which this call does not sort.
        C1F2.Sort(SortFlags.Ascending, 1)
        ' EndUpdate follows the sort, so the grid repaints once with its final order and row
        ' heights.
        C1F2.EndUpdate()
        ' The default cursor comes back before the total label is written. Both happen only if
        ' every query above succeeded.
        Me.Cursor = Cursors.Default
        ' N0 and N2 use the current culture's separators. With TotQuant 1250 and TotPeso 3480.5
        ' under an English culture, this reads "Total: 1,250 (Peso Total: 3,480.50 Kg)".
        LblTotale.Text = "Total: " & Format(TotQuant, "N0") & " (Peso Total: " & Format(TotPeso, "N2") & " Kg)"
    End Sub

End Class
