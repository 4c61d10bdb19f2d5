' Shows a stock report of labelled production items, filtered by date range, product, location,
' production order, lot, pallet and checked status. It has two modes: one grid row per stock item
' (C1F1, filled by Carrega) or totals grouped by lot, pallet or product (C1F2, filled by
' CarregaSimples). Load fills the product and location combos, and setting the date pickers fires
' their change handlers, which fill the production order combo through CarregaOP. Button2 runs the
' query that CkSimples selects and then enables Button4 (Excel export) and Button5 (print); every
' filter control's change handler disables those two again, so export and print follow a load made
' with the current filters. Clicking the first column of a detail row reprints that item's label
' from its stored CodZPL text.
Imports System.Data.OleDb
Imports ADODB
Imports C1.Win.C1FlexGrid

Public Class FrmReportEstoque

    ''' <summary>
    ''' Reads the label printer name from the Conexoes settings, treating a LeggeStr result of "?!?"
    ''' as no stored entry; the default "Zebra1" is then written back so later loads find it.
    ''' Setting DtDal and DtAl raises their ValueChanged handlers whenever the value actually
    ''' changes. The production order combo is therefore filled through CarregaOP before
    ''' CarregaProdutos runs, with no direct call here.
    ''' </summary>
    Private Sub FrmReportEstoque_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If LeggeStr("Conexoes", "PrinterZebra1") = "?!?" Then
            ScriveStr("Conexoes", "PrinterZebra1", "Zebra1", "System.String")
            vPrinterZebra1 = "Zebra1"
        Else
            vPrinterZebra1 = LeggeStr("Conexoes", "PrinterZebra1")
        End If

        ' Strips the current hour, minute and second to start the range at the beginning of today.
        ' At 14:35:20 it subtracts 14 h, 35 min and 20 s, giving 00:00:00 of the same day with the
        ' milliseconds left as they were. The end of the range is the present moment.
        DtDal.Value = Now.AddHours(Now.Hour * -1).AddMinutes(Now.Minute * -1).AddSeconds(Now.Second * -1)
        DtAl.Value = Now
        CarregaProdutos()
        CarregaLocale()
    End Sub
    ''' <summary>
    ''' Fills CbProduto with every product ordered by description, behind a placeholder entry with
    ''' value 0 at index 0. The filter builders treat SelectedIndex 0 or less as no product, so that
    ''' placeholder must stay first. Null ids become 0 and null descriptions an empty string.
    ''' </summary>
    Private Sub CarregaProdutos()
        Dim Db As ADODB.Connection = ConectarDB()
        Dim xSql As String
        Dim xArrayList As New ArrayList
        Dim RsProd As New ADODB.Recordset
        xArrayList.Add(New CaricaCombo(0, "SELECIONAR PRODUTO"))
        xSql = "select idProduto,Descricao from Produtos order by descricao"
        ' A keyset cursor gives RecordCount the real row count. With a forward-only cursor it can
        ' be -1, and the > 0 test would then skip the loop and leave only the placeholder.
        RsProd.Open(xSql, Db, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        If RsProd.RecordCount > 0 Then
            Do Until RsProd.EOF
                xArrayList.Add(New CaricaCombo(IIf(IsDBNull(RsProd.Fields("idproduto").Value), 0, RsProd.Fields("idproduto").Value), IIf(IsDBNull(RsProd.Fields("descricao").Value), "", RsProd.Fields("descricao").Value)))
                RsProd.MoveNext()
            Loop
        End If
        ' The recordset and connection are closed before binding, because the combo binds only to
        ' the CaricaCombo list built above.
        RsProd.Close()
        RsProd = Nothing
        Db.Close()
        Db = Nothing

        ' DisplayMember and ValueMember name the CaricaCombo properties Descrizione and Valor.
        ' They are set before DataSource so the list binds with them already in place.
        CbProduto.DisplayMember = "Descrizione"
        CbProduto.ValueMember = "Valor"
        CbProduto.DataSource = xArrayList
    End Sub

    ''' <summary>
    ''' Fills CbOrdemProd with production orders whose dataOp lies in the picked date range,
    ''' narrowed to one lot when TxLote is not empty. It is called from the date and lot change
    ''' handlers, so the combo is rebuilt and goes back to its first entry whenever those filters
    ''' move.
    ''' </summary>
    Private Sub CarregaOP()
        Dim Db As ADODB.Connection = ConectarDB()
        Dim xSql As String
        Dim xArrayList As New ArrayList
        Dim RsOp As New ADODB.Recordset
        ' A blank entry with value 0 keeps index 0 as the no-order choice. Carrega and
        ' CarregaSimples skip it when filtering, and Button5 leaves it out of the report header.
        xArrayList.Add(New CaricaCombo(0, ""))
        If TxLote.Text <> "" Then

            ' The lot passes through DoubleApice before going into the quoted literal. Both date
            ' bounds are inclusive and formatted to whole seconds, so an end time of 17:45:12.8 is
            ' sent as '17:45:12'.
            xSql = "select idOrdemProd,NumeroOP,Lote,LiderProd from OrdemProd where lote = '" & (DoubleApice(TxLote.Text)) & "' and dataOp >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and dataOp <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' order by descricao"
        Else
            xSql = "select idOrdemProd,NumeroOP,Lote,LiderProd from OrdemProd where dataOp >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and dataOp <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' order by descricao"
        End If
        RsOp.Open(xSql, Db, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        If RsOp.RecordCount > 0 Then
            Do Until RsOp.EOF
                ' Each entry reads like "O.P: 1205 Lote: A7 - Lider: X"; a null leader leaves the
                ' text ending in "Lider: ". The value is idOrdemProd, or 0 when null.
                xArrayList.Add(New CaricaCombo(IIf(IsDBNull(RsOp.Fields("idOrdemProd").Value), 0, RsOp.Fields("idOrdemProd").Value), "O.P: " & IIf(IsDBNull(RsOp.Fields("NumeroOP").Value), "", RsOp.Fields("NumeroOP").Value) & " Lote: " & IIf(IsDBNull(RsOp.Fields("Lote").Value), "", RsOp.Fields("Lote").Value) & " - Lider: " & IIf(IsDBNull(RsOp.Fields("LiderProd").Value), "", RsOp.Fields("LiderProd").Value)))
                RsOp.MoveNext()
            Loop
        End If
        RsOp.Close()
        RsOp = Nothing
        Db.Close()
        Db = Nothing

        CbOrdemProd.DisplayMember = "Descrizione"
        CbOrdemProd.ValueMember = "Valor"
        CbOrdemProd.DataSource = xArrayList
    End Sub
    ''' <summary>
    ''' Changing either end of the range invalidates the loaded report and rebuilds the order list
    ''' for the new range.
    ''' </summary>
    Private Sub DtDal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtDal.ValueChanged
        Button5.Enabled = False
        Button4.Enabled = False
        CarregaOP()
    End Sub

    ''' <summary>
    ''' Mirrors DtDal_ValueChanged, since both ends of the range feed CarregaOP's query.
    ''' </summary>
    Private Sub DtAl_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtAl.ValueChanged
        Button5.Enabled = False
        Button4.Enabled = False
        CarregaOP()
    End Sub

    ''' <summary>
    ''' Fills CbLocale with every row of Locales ordered by name, shown as "id - name" (for example
    ''' "3 - Camara 2"), after a blank placeholder at index 0.
    ''' </summary>
    Private Sub CarregaLocale()
        Dim xSql As String
        Dim Rs As ADODB.Recordset
        Dim xArrayList As New ArrayList
        Dim Db As ADODB.Connection = ConectarDB()
        Rs = New ADODB.Recordset
        xSql = "select * from Locales order by Locale"
        xArrayList.Add(New CaricaCombo(0, ""))
        Rs.Open(xSql, Db, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        If Rs.RecordCount > 0 Then
            Do Until Rs.EOF
                ' The id serves twice: as Valor, which the filters put into the SQL, and as the
                ' prefix of the displayed text.
                xArrayList.Add(New CaricaCombo(Rs.Fields("idLocale").Value, Rs.Fields("idLocale").Value.ToString & " - " & IIf(IsDBNull(Rs.Fields("Locale").Value), "", Rs.Fields("Locale").Value)))
                Rs.MoveNext()
            Loop
        End If
        Rs.Close()
        Rs = Nothing

        Db.Close()
        Db = Nothing

        CbLocale.DisplayMember = "Descrizione"
        CbLocale.ValueMember = "Valor"
        CbLocale.DataSource = xArrayList

    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the report in the mode CkSimples selects and shows the wall-clock time it took. Button4
    ''' and Button5 become enabled only here, after a load, which pairs with the change handlers
    ''' that disable them.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim StartTime As Date
        Dim StopTime As Date
        Dim TimeDiff As TimeSpan
        Dim msInInterval As Double
        StartTime = Now
        If CkSimples.Checked = True Then
            CarregaSimples()
        Else
            Carrega()
        End If
        StopTime = Now
        Button5.Enabled = True
        Button4.Enabled = True

        TimeDiff = StopTime.Subtract(StartTime)
        msInInterval = TimeDiff.TotalMilliseconds
        ' The custom format rounds to whole milliseconds with no thousands separator, so 1234.6 ms
        ' shows as "1235 ms".
        LblTimer.Text = msInInterval.ToString("#####0") & " ms"
    End Sub
    ''' <summary>
    ''' Builds the detail report from one SQL statement made from the filter controls, runs it,
    ''' copies the result into DsEstoque and binds C1F1 to its first table. Rows come from both
    ''' ProducaoArc and Producao, each joined to Estoque by Etiqueta and restricted by its own
    ''' production DataHora, then merged with UNION. Totals come from the bound table, so the label
    ''' shows summed Quant and Peso rather than a row count.
    ''' </summary>
    Private Sub Carrega()
        Dim xSql As String
        Dim Rs As ADODB.Recordset

        Dim xFiltroCod As String
        Dim xFiltroRg As String
        Dim xFiltroLocale As String
        Dim xFiltroOP As String
        Dim xFiltroOP1 As String
        Dim xConf As String
        Dim xConf1 As String
        Dim xFiltroLote As String
        Dim vConta As Long = 0
        Dim ssPeso As Double = 0.0

        ' BeginUpdate holds grid repainting until EndUpdate near the end, so clearing, binding and
        ' sorting appear as one change. Row 0, which the click handlers treat as a non-data row,
        ' is made taller.
        C1F1.BeginUpdate()
        C1F1.Clear()
        C1F1.Rows(0).Height = 55

        Dim Db As ADODB.Connection = ConectarDB()

        ' Index 0 is the placeholder and -1 means nothing is selected; both mean no filter.
        ' Otherwise the CaricaCombo Valor goes into the SQL unquoted, so it has to be numeric,
        ' giving text such as " and Estoque.idLocale =  3 ".
        If CbLocale.SelectedIndex <= 0 Then
            xFiltroLocale = ""
        Else
            xFiltroLocale = " and Estoque.idLocale = " & " " & DirectCast(CbLocale.SelectedItem, CaricaCombo).Valor & " "

        End If
        If CbProduto.SelectedIndex <= 0 Then
            xFiltroCod = ""
        Else
            xFiltroCod = " and Estoque.idProduto = " & " " & DirectCast(CbProduto.SelectedItem, CaricaCombo).Valor & " "

        End If
        ' xFiltroOP and xFiltroOP1 carry the same text; each goes into one half of the UNION.
        If CbOrdemProd.SelectedIndex <= 0 Then
            xFiltroOP = ""
            xFiltroOP1 = ""
        Else
            xFiltroOP = " and OrdemProd.IdOrdemProd = " & DirectCast(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
            xFiltroOP1 = " and OrdemProd.IdOrdemProd = " & DirectCast(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "

        End If
        ' The lot and pallet tests trim only for the emptiness check. The untrimmed text goes
        ' through DoubleApice into the literal, so leading or trailing spaces take part in the
        ' match.
        If TxLote.Text.Trim = "" Then
            xFiltroLote = ""
        Else
            xFiltroLote = " and OrdemProd.Lote = '" & DoubleApice(TxLote.Text) & "' "
        End If
        If TxtRGPallet.Text.Trim <> "" Then
            xFiltroRg = " and Pallet.RGPallet = '" & DoubleApice(TxtRGPallet.Text) & "' "
        Else
            xFiltroRg = ""
        End If
        If RbConferido.Checked Then
            xConf = " and ProducaoArc.Conferido = 1 "
            xConf1 = " and Producao.Conferido = 1 "
        ElseIf RbNaoConferido.Checked Then
            xConf = " and ProducaoArc.Conferido = 0 "
            xConf1 = " and Producao.Conferido = 0 "
        ElseIf RbTodos.Checked Then
            xConf = " "
            xConf1 = " "
        Else
            xConf = ""
            xConf1 = ""
        End If
        P1.Value = 0
        Dim vConta1 As Long = 0
        ' SQL Server gets inner joins to OrdemProd and Locales, so items with no order or location
        ' are dropped. The other branch uses left joins for both and the CHAR(n using utf8) syntax
        ' that MySQL accepts, keeping such items with empty order or location text. In both
        ' branches the OP column holds NumeroOP and Lote separated by character codes 10 and 13.
        If vDataBaseTipo = "SQLServer" Then
            ' UNION, not UNION ALL, drops rows equal in all eight columns, so an Etiqueta present
            ' in both ProducaoArc and Producao with the same joined values shows only once. Each
            ' half's WHERE takes the same location, product, pallet, order and lot fragments.
            xSql = "select" & vbCrLf &
"Estoque.Quant," & vbCrLf &
"Estoque.DataHora," & vbCrLf &
"Pallet.RGPallet," & vbCrLf &
"Estoque.Etiqueta," & vbCrLf &
"CONCAT(Produtos.Codigo,' - ',Produtos.Descricao) as Produto," & vbCrLf &
"Estoque.Peso," & vbCrLf &
"concat(OrdemProd.NumeroOP,CHAR(10),CHAR(13),OrdemProd.Lote) as OP," & vbCrLf &
"CONCAT(Estoque.idLocale,' - ',Locales.locale) as LocaleArm from" & vbCrLf &
"((((Estoque inner join ProducaoArc on ProducaoArc.Etiqueta = Estoque.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
"inner join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) inner join Produtos on Estoque.idProduto = Produtos.idProduto " & vbCrLf &
"where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf & xFiltroOP & xFiltroLote & vbCrLf &
"UNION" & vbCrLf &
"select" & vbCrLf &
"Estoque.Quant," & vbCrLf &
"Estoque.DataHora," & vbCrLf &
"Pallet.RGPallet," & vbCrLf &
"Estoque.Etiqueta," & vbCrLf &
"CONCAT(Produtos.Codigo,' - ',Produtos.Descricao) as Produto," & vbCrLf &
"Estoque.Peso," & vbCrLf &
"concat(OrdemProd.NumeroOP,CHAR(10),CHAR(13),OrdemProd.Lote) as OP," & vbCrLf &
"CONCAT(Estoque.idLocale,' - ',Locales.locale) as LocaleArm" & vbCrLf &
"from ((((Estoque inner join Producao on Producao.Etiqueta = Estoque.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
"inner join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) inner join Produtos on Estoque.idProduto = Produtos.idProduto" & vbCrLf &
"where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf1 & xFiltroOP1 & xFiltroLote
        Else
            ' With left joins, an item lacking an order has null OrdemProd columns. A lot or order
            ' filter in WHERE therefore still excludes it, and the left join keeps such items only
            ' when those two filters are empty.
            xSql = "select" & vbCrLf &
"Estoque.Quant," & vbCrLf &
"Estoque.DataHora," & vbCrLf &
"Pallet.RGPallet," & vbCrLf &
"Estoque.Etiqueta," & vbCrLf &
"CONCAT(Produtos.Codigo,' - ',Produtos.Descricao) as Produto," & vbCrLf &
"Estoque.Peso," & vbCrLf &
"concat(OrdemProd.NumeroOP,CHAR(10 using utf8),CHAR(13 using utf8),OrdemProd.Lote) as OP," & vbCrLf &
"CONCAT(Estoque.idLocale,' - ',Locales.locale) as LocaleArm from" & vbCrLf &
"((((Estoque inner join ProducaoArc on ProducaoArc.Etiqueta = Estoque.Etiqueta) left join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
"left join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) inner join Produtos on Estoque.idProduto = Produtos.idProduto " & vbCrLf &
"where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf & xFiltroOP & xFiltroLote & vbCrLf &
"UNION" & vbCrLf &
"select" & vbCrLf &
"Estoque.Quant," & vbCrLf &
"Estoque.DataHora," & vbCrLf &
"Pallet.RGPallet," & vbCrLf &
"Estoque.Etiqueta," & vbCrLf &
"CONCAT(Produtos.Codigo,' - ',Produtos.Descricao) as Produto," & vbCrLf &
"Estoque.Peso," & vbCrLf &
"concat(OrdemProd.NumeroOP,CHAR(10 using utf8),CHAR(13 using utf8),OrdemProd.Lote) as OP," & vbCrLf &
"CONCAT(Estoque.idLocale,' - ',Locales.locale) as LocaleArm" & vbCrLf &
"from ((((Estoque inner join Producao on Producao.Etiqueta = Estoque.Etiqueta) left join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
"left join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) inner join Produtos on Estoque.idProduto = Produtos.idProduto" & vbCrLf &
"where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf1 & xFiltroOP1 & xFiltroLote

        End If

        Me.Cursor = Cursors.WaitCursor
        Rs = New ADODB.Recordset
        Rs.Open(xSql, Db, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        ' DsEstoque is emptied and then replaced by what ConvertRecordsetToDataset returns for
        ' table "Estoque", cast back to DataSetEstoque. Button5 later prints Tables(0) of this
        ' object, so the printed detail report shows the rows of the last detail load.
        DsEstoque.Clear()
        DsEstoque = CType(ConvertRecordsetToDataset(Rs, "Estoque", DsEstoque), DataSetEstoque)

        ' Compute returns DBNull when the table has no rows or every value is null, and IIf turns
        ' that into 0. For example, rows with Peso 12.5, null and 7.25 give 19.75, and Quant
        ' values of 6 and 5 give a vConta of 11.
        ssPeso = IIf(IsDBNull(DsEstoque.Tables(0).Compute("SUM(Peso)", "")), 0, DsEstoque.Tables(0).Compute("SUM(Peso)", ""))
        vConta = IIf(IsDBNull(DsEstoque.Tables(0).Compute("SUM(Quant)", "")), 0, DsEstoque.Tables(0).Compute("SUM(Quant)", ""))
        ' The grid takes its rows and columns from the bound table, replacing whatever the
        ' previous load showed.
        C1F1.DataSource = DsEstoque.Tables(0)

        P1.Value = 0
        Db.Close()
        Db = Nothing

        ' Sorts by grid column 2 after binding and before EndUpdate repaints.
        C1F1.Sort(SortFlags.Ascending, 2)

        C1F1.EndUpdate()
        Me.Cursor = Cursors.Default
        ' With a vConta of 11 and an ssPeso of 19.75, the label reads "Total: 11 (Peso Total:
        ' 19.75 Kg)", with separators following the current culture.
        LblTotale.Text = "Total: " & Format(vConta, "N0") & " (Peso Total: " & Format(ssPeso, "N2") & " Kg)"
    End Sub

    ''' <summary>
    ''' Fills C1F1 cell by cell instead of binding it, from two queries run one after the other:
    ''' archived production, then current production restricted to Estoque.Conferido = 1. Unlike
    ''' Carrega, it filters on Estoque.DataHora and Estoque.Conferido, writes nothing to DsEstoque,
    ''' and counts rows instead of summing Quant. Column 4 of each row holds Etiqueta, the column
    ''' that C1F1_MouseClick reads when reprinting.
    ''' </summary>
    Private Sub CarregaNew()
        Dim xSql As String
        Dim Rs As ADODB.Recordset

        Dim xFiltroCod As String
        Dim xFiltroRg As String
        Dim xFiltroLocale As String
        Dim xFiltroOP As String
        Dim xFiltroOP1 As String
        Dim xConf As String
        Dim xFiltroLote As String
        Dim vConta As Long = 0
        Dim ssPeso As Double = 0.0

        C1F1.BeginUpdate()
        C1F1.Clear()
        ' Rows.Count = 1 keeps only the header row, so the loops below can append with Rows.Add
        ' and address each new row as Rows.Count - 1.
        C1F1.Rows.Count = 1
        C1F1.Rows(0).Height = 55

        Dim Db As ADODB.Connection = ConectarDB()

        If CbLocale.SelectedIndex <= 0 Then
            xFiltroLocale = ""
        Else
            xFiltroLocale = " and Estoque.idLocale = " & " " & DirectCast(CbLocale.SelectedItem, CaricaCombo).Valor & " "

        End If
        If CbProduto.SelectedIndex <= 0 Then
            xFiltroCod = ""
        Else
            xFiltroCod = " and Estoque.idProduto = " & " " & DirectCast(CbProduto.SelectedItem, CaricaCombo).Valor & " "

        End If
        If CbOrdemProd.SelectedIndex <= 0 Then
            xFiltroOP = ""
            xFiltroOP1 = ""
        Else
            xFiltroOP = " and OrdemProd.IdOrdemProd = " & DirectCast(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
            xFiltroOP1 = " and OrdemProd.IdOrdemProd = " & DirectCast(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "

        End If
        If TxLote.Text.Trim = "" Then
            xFiltroLote = ""
        Else
            xFiltroLote = " and OrdemProd.Lote = '" & DoubleApice(TxLote.Text) & "' "
        End If
        If TxtRGPallet.Text.Trim <> "" Then
            xFiltroRg = " and Pallet.RGPallet = '" & DoubleApice(TxtRGPallet.Text) & "' "
        Else
            xFiltroRg = ""
        End If
        ' Here the checked status is tested on Estoque itself, the same column for both queries,
        ' so one xConf serves both.
        If RbConferido.Checked Then
            xConf = " and Estoque.Conferido = 1 "
        ElseIf RbNaoConferido.Checked Then
            xConf = " and Estoque.Conferido = 0 "
        ElseIf RbTodos.Checked Then
            xConf = " "
        Else
            xConf = ""
        End If
        P1.Value = 0
        Dim vConta1 As Long = 0
        xSql = "select Estoque.*,Produtos.Codigo,Produtos.Descricao,OrdemProd.Lote,OrdemProd.NumeroOP,OrdemProd.Lote,Pallet.RGPallet,Locales.locale from " & vbCrLf &
"((((Estoque inner join ProducaoArc on ProducaoArc.Etiqueta = Estoque.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
"inner join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) inner join Produtos on Estoque.idProduto = Produtos.idProduto " & vbCrLf &
"where Estoque.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Estoque.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf & xFiltroOP & xFiltroLote
        Me.Cursor = Cursors.WaitCursor
        Rs = New ADODB.Recordset
        Rs.Open(xSql, Db, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        If Rs.RecordCount > 0 Then
            P1.Maximum = Rs.RecordCount + 1
            Do Until Rs.EOF
                C1F1.Rows.Add()
                ' Column layout: 2 date, 3 pallet RG, 4 Etiqueta, 5 "code - description", 6
                ' weight, 7 order number and lot on two lines, 8 "id - location". Column 0 gets
                ' Button1's image, the cell that C1F1_MouseClick reacts to. Null dates stay empty
                ' and null weights become 0.
                C1F1.Item(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(Rs.Fields("DataHora").Value), Nothing, Rs.Fields("DataHora").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(Rs.Fields("RGPallet").Value), "", Rs.Fields("RGPallet").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 4) = IIf(IsDBNull(Rs.Fields("Etiqueta").Value), "", Rs.Fields("Etiqueta").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 5) = IIf(IsDBNull(Rs.Fields("Codigo").Value), "", Rs.Fields("Codigo").Value) & " - " & IIf(IsDBNull(Rs.Fields("Descricao").Value), "", Rs.Fields("Descricao").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 6) = IIf(IsDBNull(Rs.Fields("Peso").Value), 0, Rs.Fields("Peso").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 7) = IIf(IsDBNull(Rs.Fields("NumeroOP").Value), "", Rs.Fields("NumeroOP").Value) & vbCrLf & IIf(IsDBNull(Rs.Fields("Lote").Value), "", Rs.Fields("Lote").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 8) = IIf(IsDBNull(Rs.Fields("idLocale").Value), "", Rs.Fields("idLocale").Value) & " - " & IIf(IsDBNull(Rs.Fields("Locale").Value), "", Rs.Fields("Locale").Value)
                C1F1.SetCellImage(C1F1.Rows.Count - 1, 0, Button1.Image)
                ' Data rows are 45 high, which leaves room for the two-line order column.
                C1F1.Rows(C1F1.Rows.Count - 1).Height = 45
                ' vConta counts the rows of this query only. vConta1 keeps the running count
                ' across both queries and is what the total label shows.
                vConta = vConta + 1
                P1.Value = vConta
                ssPeso = ssPeso + IIf(IsDBNull(Rs.Fields("Peso").Value), 0, Rs.Fields("Peso").Value)
                vConta1 = vConta1 + 1

                Rs.MoveNext()
            Loop
        End If
        Rs.Close()
        Rs = Nothing

        ' Repeats the first query over Producao, with Estoque.Conferido = 1 required on top of
        ' whatever xConf adds.
        xSql = "select Estoque.*,Produtos.Codigo,Produtos.Descricao,OrdemProd.Lote,OrdemProd.NumeroOP,OrdemProd.Lote,Pallet.RGPallet,Locales.locale from " & vbCrLf &
"((((Estoque inner join Producao on Producao.Etiqueta = Estoque.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
"inner join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) inner join Produtos on Estoque.idProduto = Produtos.idProduto " & vbCrLf &
"where Estoque.Conferido = 1 and Estoque.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Estoque.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf & xFiltroOP1 & xFiltroLote
        Rs = New ADODB.Recordset
        Rs.Open(xSql, Db, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        P1.Value = 0
        If Rs.RecordCount > 0 Then
            P1.Maximum = Rs.RecordCount + 1
            ' vConta restarts for this query, while ssPeso and vConta1 keep accumulating from the
            ' first.
            vConta = 0
            Do Until Rs.EOF
                C1F1.Rows.Add()
                C1F1.Item(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(Rs.Fields("DataHora").Value), Nothing, Rs.Fields("DataHora").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(Rs.Fields("RGPallet").Value), "", Rs.Fields("RGPallet").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 4) = IIf(IsDBNull(Rs.Fields("Etiqueta").Value), "", Rs.Fields("Etiqueta").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 5) = IIf(IsDBNull(Rs.Fields("Codigo").Value), "", Rs.Fields("Codigo").Value) & " - " & IIf(IsDBNull(Rs.Fields("Descricao").Value), "", Rs.Fields("Descricao").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 6) = IIf(IsDBNull(Rs.Fields("Peso").Value), 0, Rs.Fields("Peso").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 7) = IIf(IsDBNull(Rs.Fields("NumeroOP").Value), "", Rs.Fields("NumeroOP").Value) & vbCrLf & IIf(IsDBNull(Rs.Fields("Lote").Value), "", Rs.Fields("Lote").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 8) = IIf(IsDBNull(Rs.Fields("idLocale").Value), "", Rs.Fields("idLocale").Value) & " - " & IIf(IsDBNull(Rs.Fields("Locale").Value), "", Rs.Fields("Locale").Value)
                C1F1.SetCellImage(C1F1.Rows.Count - 1, 0, Button1.Image)
                C1F1.Rows(C1F1.Rows.Count - 1).Height = 45
                vConta = vConta + 1
                P1.Value = vConta
                ssPeso = ssPeso + IIf(IsDBNull(Rs.Fields("Peso").Value), 0, Rs.Fields("Peso").Value)
                vConta1 = vConta1 + 1

                Rs.MoveNext()

            Loop
        End If
        Rs.Close()
        Rs = Nothing
        P1.Value = 0
        Db.Close()
        Db = Nothing

        C1F1.EndUpdate()
        Me.Cursor = Cursors.Default
        ' For example, 30 archived rows and 12 current ones give "Total: 42", with ssPeso the sum
        ' of all 42 weights.
        LblTotale.Text = "Total: " & Format(vConta1, "N0") & " (Peso Total: " & Format(ssPeso, "N2") & " Kg)"
    End Sub
    ''' <summary>
    ''' Builds the summary report with one statement per grouping (Lote, Pallet or neither) and per
    ''' database type, each the UNION ALL of a grouped query over ProducaoArc and one over Producao.
    ''' Each result row goes both into a new C1F2 row and into a new row of DsEstoqueS.Tables(0),
    ''' with the same text and totals, so Button5 prints what the grid shows. Filters are built as
    ''' in Carrega, and every join except the one to the production table is a left join.
    ''' </summary>
    Private Sub CarregaSimples()
        Dim xSql As String
        Dim Rs As ADODB.Recordset

        Dim xFiltroCod As String
        Dim xFiltroRg As String
        Dim xFiltroLocale As String
        Dim xFiltroOP As String
        Dim xFiltroOP1 As String
        Dim xConf As String
        Dim xConf1 As String
        Dim xFiltroLote As String
        Dim vConta As Long = 0
        Dim ssPeso As Double = 0.0

        C1F2.BeginUpdate()
        C1F2.Clear()
        ' Truncating to the header row before appending lets the loop address each new row as
        ' Rows.Count - 1.
        C1F2.Rows.Count = 1
        C1F2.Rows(0).Height = 55

        Dim Db As ADODB.Connection = ConectarDB()
        ' DsEstoqueS is emptied before the query so that its rows come only from this load.
        DsEstoqueS.Clear()

        If CbLocale.SelectedIndex <= 0 Then
            xFiltroLocale = ""
        Else
            xFiltroLocale = " and Estoque.idLocale = " & " " & DirectCast(CbLocale.SelectedItem, CaricaCombo).Valor & " "

        End If
        If CbProduto.SelectedIndex <= 0 Then
            xFiltroCod = ""
        Else
            xFiltroCod = " and Estoque.idProduto = " & " " & DirectCast(CbProduto.SelectedItem, CaricaCombo).Valor & " "

        End If
        If CbOrdemProd.SelectedIndex <= 0 Then
            xFiltroOP1 = ""
            xFiltroOP = ""
        Else
            xFiltroOP1 = " and OrdemProd.IdOrdemProd = " & DirectCast(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
            xFiltroOP = " and OrdemProd.IdOrdemProd = " & DirectCast(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "

        End If
        If TxLote.Text.Trim = "" Then
            xFiltroLote = ""
        Else
            xFiltroLote = " and OrdemProd.Lote = '" & DoubleApice(TxLote.Text) & "' "
        End If
        If TxtRGPallet.Text.Trim <> "" Then
            xFiltroRg = " and Pallet.RGPallet = '" & DoubleApice(TxtRGPallet.Text) & "' "
        Else
            xFiltroRg = ""
        End If
        ' RbTodos gives " " for the archive half and "" for the current one; neither adds a
        ' condition.
        If RbConferido.Checked Then
            xConf = " and ProducaoArc.Conferido = 1 "
            xConf1 = " and Producao.Conferido = 1 "
        ElseIf RbNaoConferido.Checked Then
            xConf = " and ProducaoArc.Conferido = 0 "
            xConf1 = " and Producao.Conferido = 0 "
        ElseIf RbTodos.Checked Then
            xConf = " "
            xConf1 = ""
        Else
            xConf = ""
            xConf1 = ""
        End If
        P1.Value = 0
        Dim vConta1 As Long = 0
        ' Each half is grouped on its own, and UNION ALL keeps every row of both halves. A
        ' group split across ProducaoArc and Producao therefore shows as two rows. For example, 10
        ' archived units and 4 current ones give rows of 10 and 4 rather than 14, while the total
        ' label still adds both to 14. An empty CbAgrupa text means grouping by product and
        ' location only.
        If CbAgrupa.Text = "Lote" Then
            ' MySQL and any type other than SQLServer get distinctrow, while SQLServer gets
            ' distinct. The MySQL and fallback statements are otherwise identical.
            If vDataBaseTipo = "MySQL" Then
                ' Groups by lot, product code, description and location name. Because location is
                ' grouped by its name, two locations sharing a name add up in one row. The second
                ' half also uses xFiltroOP, which holds the same text as xFiltroOP1.
                xSql = "select distinctrow OrdemProd.Lote,Produtos.Codigo,Produtos.Descricao,Locales.Locale,sum(Peso) as PesoTot,Sum(Estoque.Quant) as QuantTot from" & vbCrLf &
                "((((Estoque inner join ProducaoArc on ProducaoArc.Etiqueta = Estoque.Etiqueta) left join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                "left join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) left join Produtos on Estoque.idProduto = Produtos.idProduto " & vbCrLf &
                "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf & xFiltroOP & xFiltroLote & " " & vbCrLf &
                "group by OrdemProd.Lote,Produtos.Codigo,Produtos.Descricao,Locales.Locale" & vbCrLf &
                "UNION ALL" & vbCrLf &
                " select distinctrow OrdemProd.Lote,Produtos.Codigo,Produtos.Descricao,Locales.Locale,sum(Peso) as PesoTot,Sum(Estoque.Quant) as QuantTot from" & vbCrLf &
                "((((Estoque inner join Producao on Producao.Etiqueta = Estoque.Etiqueta) left join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                "left join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) left join Produtos on Estoque.idProduto = Produtos.idProduto " & vbCrLf &
                "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf1 & xFiltroOP & xFiltroLote & " " & vbCrLf &
                "group by OrdemProd.Lote,Produtos.Codigo,Produtos.Descricao,Locales.Locale"
            ElseIf vDataBaseTipo = "SQLServer" Then
                xSql = "select distinct OrdemProd.Lote,Produtos.Codigo,Produtos.Descricao,Locales.Locale,sum(Peso) as PesoTot,Sum(Estoque.Quant) as QuantTot from" & vbCrLf &
                "((((Estoque inner join ProducaoArc on ProducaoArc.Etiqueta = Estoque.Etiqueta) left join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                "left join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) left join Produtos on Estoque.idProduto = Produtos.idProduto " & vbCrLf &
                "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf & xFiltroOP & xFiltroLote & " " & vbCrLf &
                "group by OrdemProd.Lote,Produtos.Codigo,Produtos.Descricao,Locales.Locale" & vbCrLf &
                "UNION ALL" & vbCrLf &
                " select distinct OrdemProd.Lote,Produtos.Codigo,Produtos.Descricao,Locales.Locale,sum(Peso) as PesoTot,Sum(Estoque.Quant) as QuantTot from" & vbCrLf &
                "((((Estoque inner join Producao on Producao.Etiqueta = Estoque.Etiqueta) left join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                "left join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) left join Produtos on Estoque.idProduto = Produtos.idProduto " & vbCrLf &
                "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf1 & xFiltroOP & xFiltroLote & " " & vbCrLf &
                "group by OrdemProd.Lote,Produtos.Codigo,Produtos.Descricao,Locales.Locale"
            Else
                xSql = "select distinctrow OrdemProd.Lote,Produtos.Codigo,Produtos.Descricao,Locales.Locale,sum(Peso) as PesoTot,Sum(Estoque.Quant) as QuantTot from" & vbCrLf &
                "((((Estoque inner join ProducaoArc on ProducaoArc.Etiqueta = Estoque.Etiqueta) left join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                "left join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) left join Produtos on Estoque.idProduto = Produtos.idProduto " & vbCrLf &
                "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf & xFiltroOP & xFiltroLote & " " & vbCrLf &
                "group by OrdemProd.Lote,Produtos.Codigo,Produtos.Descricao,Locales.Locale" & vbCrLf &
                "UNION ALL" & vbCrLf &
                " select distinctrow OrdemProd.Lote,Produtos.Codigo,Produtos.Descricao,Locales.Locale,sum(Peso) as PesoTot,Sum(Estoque.Quant) as QuantTot from" & vbCrLf &
                "((((Estoque inner join Producao on Producao.Etiqueta = Estoque.Etiqueta) left join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                "left join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) left join Produtos on Estoque.idProduto = Produtos.idProduto " & vbCrLf &
                "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf1 & xFiltroOP & xFiltroLote & " " & vbCrLf &
                "group by OrdemProd.Lote,Produtos.Codigo,Produtos.Descricao,Locales.Locale"
            End If
        ElseIf CbAgrupa.Text = "Pallet" Then
            ' Same as the Lote grouping but keyed on Pallet.RGPallet. Items with no pallet fall
            ' into one null-RGPallet group per product and location, shown later with an empty RG.
            If vDataBaseTipo = "MySQL" Then
                xSql = "select distinctrow Pallet.RGPallet,Produtos.Codigo,Produtos.Descricao,Locales.Locale,sum(Peso) as PesoTot,Sum(Estoque.Quant) as QuantTot from" & vbCrLf &
                "((((Estoque inner join ProducaoArc on ProducaoArc.Etiqueta = Estoque.Etiqueta) left join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                "left join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) left join Produtos on Estoque.idProduto = Produtos.idProduto " & vbCrLf &
                "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf & xFiltroOP & xFiltroLote & " " & vbCrLf &
                "group by  Pallet.RGPallet,Produtos.Codigo,Produtos.Descricao,Locales.Locale" & vbCrLf &
                "UNION ALL" & vbCrLf &
                " select distinctrow  Pallet.RGPallet,Produtos.Codigo,Produtos.Descricao,Locales.Locale,sum(Peso) as PesoTot,Sum(Estoque.Quant) as QuantTot from" & vbCrLf &
                "((((Estoque inner join Producao on Producao.Etiqueta = Estoque.Etiqueta) left join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                "left join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) left join Produtos on Estoque.idProduto = Produtos.idProduto " & vbCrLf &
                "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf1 & xFiltroOP & xFiltroLote & " " & vbCrLf &
                "group by  Pallet.RGPallet,Produtos.Codigo,Produtos.Descricao,Locales.Locale"
            ElseIf vDataBaseTipo = "SQLServer" Then
                xSql = "select distinct Pallet.RGPallet,Produtos.Codigo,Produtos.Descricao,Locales.Locale,sum(Peso) as PesoTot,Sum(Estoque.Quant) as QuantTot from" & vbCrLf &
                "((((Estoque inner join ProducaoArc on ProducaoArc.Etiqueta = Estoque.Etiqueta) left join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                "left join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) left join Produtos on Estoque.idProduto = Produtos.idProduto " & vbCrLf &
                "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf & xFiltroOP & xFiltroLote & " " & vbCrLf &
                "group by  Pallet.RGPallet,Produtos.Codigo,Produtos.Descricao,Locales.Locale" & vbCrLf &
                "UNION ALL" & vbCrLf &
                " select distinct  Pallet.RGPallet,Produtos.Codigo,Produtos.Descricao,Locales.Locale,sum(Peso) as PesoTot,Sum(Estoque.Quant) as QuantTot from" & vbCrLf &
                "((((Estoque inner join Producao on Producao.Etiqueta = Estoque.Etiqueta) left join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                "left join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) left join Produtos on Estoque.idProduto = Produtos.idProduto " & vbCrLf &
                "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf1 & xFiltroOP & xFiltroLote & " " & vbCrLf &
                "group by  Pallet.RGPallet,Produtos.Codigo,Produtos.Descricao,Locales.Locale"
            Else
                xSql = "select distinctrow Pallet.RGPallet,Produtos.Codigo,Produtos.Descricao,Locales.Locale,sum(Peso) as PesoTot,Sum(Estoque.Quant) as QuantTot from" & vbCrLf &
                "((((Estoque inner join ProducaoArc on ProducaoArc.Etiqueta = Estoque.Etiqueta) left join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                "left join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) left join Produtos on Estoque.idProduto = Produtos.idProduto " & vbCrLf &
                "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf & xFiltroOP & xFiltroLote & " " & vbCrLf &
                "group by  Pallet.RGPallet,Produtos.Codigo,Produtos.Descricao,Locales.Locale" & vbCrLf &
                "UNION ALL" & vbCrLf &
                " select distinctrow  Pallet.RGPallet,Produtos.Codigo,Produtos.Descricao,Locales.Locale,sum(Peso) as PesoTot,Sum(Estoque.Quant) as QuantTot from" & vbCrLf &
                "((((Estoque inner join Producao on Producao.Etiqueta = Estoque.Etiqueta) left join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                "left join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) left join Produtos on Estoque.idProduto = Produtos.idProduto " & vbCrLf &
                "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf1 & xFiltroOP & xFiltroLote & " " & vbCrLf &
                "group by  Pallet.RGPallet,Produtos.Codigo,Produtos.Descricao,Locales.Locale"
            End If

        Else
            ' With no grouping chosen, totals are per product and location name only.
            If vDataBaseTipo = "MySQL" Then
                xSql = "select distinctrow Produtos.Codigo,Produtos.Descricao,Locales.Locale,sum(Peso) as PesoTot,Sum(Estoque.Quant) as QuantTot from" & vbCrLf &
                "((((Estoque inner join ProducaoArc on ProducaoArc.Etiqueta = Estoque.Etiqueta) left join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                "left join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) left join Produtos on Estoque.idProduto = Produtos.idProduto " & vbCrLf &
                "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf & xFiltroOP & xFiltroLote & " " & vbCrLf &
                "group by Produtos.Codigo,Produtos.Descricao,Locales.Locale" & vbCrLf &
                "UNION ALL" & vbCrLf &
                " select distinctrow Produtos.Codigo,Produtos.Descricao,Locales.Locale,sum(Peso) as PesoTot,Sum(Estoque.Quant) as QuantTot from" & vbCrLf &
                "((((Estoque inner join Producao on Producao.Etiqueta = Estoque.Etiqueta) left join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                "left join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) left join Produtos on Estoque.idProduto = Produtos.idProduto " & vbCrLf &
                "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf1 & xFiltroOP & xFiltroLote & " " & vbCrLf &
                "group by Produtos.Codigo,Produtos.Descricao,Locales.Locale"
            ElseIf vDataBaseTipo = "SQLServer" Then
                xSql = "select distinct Produtos.Codigo,Produtos.Descricao,Locales.Locale,sum(Peso) as PesoTot,Sum(Estoque.Quant) as QuantTot from" & vbCrLf &
                "((((Estoque inner join ProducaoArc on ProducaoArc.Etiqueta = Estoque.Etiqueta) left join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                "left join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) left join Produtos on Estoque.idProduto = Produtos.idProduto " & vbCrLf &
                "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf & xFiltroOP & xFiltroLote & " " & vbCrLf &
                "group by Produtos.Codigo,Produtos.Descricao,Locales.Locale" & vbCrLf &
                "UNION ALL" & vbCrLf &
                " select distinct Produtos.Codigo,Produtos.Descricao,Locales.Locale,sum(Peso) as PesoTot,Sum(Estoque.Quant) as QuantTot from" & vbCrLf &
                "((((Estoque inner join Producao on Producao.Etiqueta = Estoque.Etiqueta) left join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                "left join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) left join Produtos on Estoque.idProduto = Produtos.idProduto " & vbCrLf &
                "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf1 & xFiltroOP & xFiltroLote & " " & vbCrLf &
                "group by Produtos.Codigo,Produtos.Descricao,Locales.Locale"
            Else
                xSql = "select distinctrow Produtos.Codigo,Produtos.Descricao,Locales.Locale,sum(Peso) as PesoTot,Sum(Estoque.Quant) as QuantTot from" & vbCrLf &
                "((((Estoque inner join ProducaoArc on ProducaoArc.Etiqueta = Estoque.Etiqueta) left join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                "left join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) left join Produtos on Estoque.idProduto = Produtos.idProduto " & vbCrLf &
                "where ProducaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  ProducaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf & xFiltroOP & xFiltroLote & " " & vbCrLf &
                "group by Produtos.Codigo,Produtos.Descricao,Locales.Locale" & vbCrLf &
                "UNION ALL" & vbCrLf &
                " select distinctrow Produtos.Codigo,Produtos.Descricao,Locales.Locale,sum(Peso) as PesoTot,Sum(Estoque.Quant) as QuantTot from" & vbCrLf &
                "((((Estoque inner join Producao on Producao.Etiqueta = Estoque.Etiqueta) left join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf &
                "left join Locales on Locales.idLocale = Estoque.idLocale) left join Pallet on Estoque.idPallet = Pallet.IdPallet) left join Produtos on Estoque.idProduto = Produtos.idProduto " & vbCrLf &
                "where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroLocale & xFiltroCod & xFiltroRg & xConf1 & xFiltroOP & xFiltroLote & " " & vbCrLf &
                "group by Produtos.Codigo,Produtos.Descricao,Locales.Locale"
            End If
        End If

        Me.Cursor = Cursors.WaitCursor
        Rs = New ADODB.Recordset
        Rs.Open(xSql, Db, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        If Rs.RecordCount > 0 Then
            P1.Maximum = Rs.RecordCount + 1
            Do Until Rs.EOF
                C1F2.Rows.Add()
                Dim Dr As DataRow = DsEstoqueS.Tables(0).NewRow()

                ' The header text of column 2 is rewritten on every row to match the grouping.
                ' With no result rows, it keeps whatever the previous load wrote.
                If CbAgrupa.Text = "Lote" Then
                    C1F2.Item(0, 2) = "Lote - Produto"
                    ' With Lote grouping, lot A7, code 1001 and description X give "A7 - 1001 -
                    ' X", and a null lot gives " - 1001 - X".
                    C1F2.Item(C1F2.Rows.Count - 1, 2) = IIf(IsDBNull(Rs.Fields("Lote").Value), "", Rs.Fields("Lote").Value) & " - " & IIf(IsDBNull(Rs.Fields("Codigo").Value), "", Rs.Fields("Codigo").Value) & " - " & IIf(IsDBNull(Rs.Fields("Descricao").Value), "", Rs.Fields("Descricao").Value)
                    Dr("Descricao") = IIf(IsDBNull(Rs.Fields("Lote").Value), "", Rs.Fields("Lote").Value) & " - " & IIf(IsDBNull(Rs.Fields("Codigo").Value), "", Rs.Fields("Codigo").Value) & " - " & IIf(IsDBNull(Rs.Fields("Descricao").Value), "", Rs.Fields("Descricao").Value)

                ElseIf CbAgrupa.Text = "Pallet" Then
                    C1F2.Item(0, 2) = "RG Pallet - Produto"
                    C1F2.Item(C1F2.Rows.Count - 1, 2) = IIf(IsDBNull(Rs.Fields("RGPallet").Value), "", Rs.Fields("RGPallet").Value) & " - " & IIf(IsDBNull(Rs.Fields("Codigo").Value), "", Rs.Fields("Codigo").Value) & " - " & IIf(IsDBNull(Rs.Fields("Descricao").Value), "", Rs.Fields("Descricao").Value)
                    Dr("Descricao") = IIf(IsDBNull(Rs.Fields("RGPallet").Value), "", Rs.Fields("RGPallet").Value) & " - " & IIf(IsDBNull(Rs.Fields("Codigo").Value), "", Rs.Fields("Codigo").Value) & " - " & IIf(IsDBNull(Rs.Fields("Descricao").Value), "", Rs.Fields("Descricao").Value)
                Else
                    C1F2.Item(0, 2) = "Produto"
                    C1F2.Item(C1F2.Rows.Count - 1, 2) = IIf(IsDBNull(Rs.Fields("Codigo").Value), "", Rs.Fields("Codigo").Value) & " - " & IIf(IsDBNull(Rs.Fields("Descricao").Value), "", Rs.Fields("Descricao").Value)
                    Dr("Descricao") = IIf(IsDBNull(Rs.Fields("Codigo").Value), "", Rs.Fields("Codigo").Value) & " - " & IIf(IsDBNull(Rs.Fields("Descricao").Value), "", Rs.Fields("Descricao").Value)
                End If

                ' Columns 3 to 5 hold the location name, summed weight and summed quantity, with
                ' nulls becoming empty or 0.
                C1F2.Item(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(Rs.Fields("Locale").Value), "", Rs.Fields("Locale").Value)
                C1F2.Item(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(Rs.Fields("PesoTot").Value), 0, Rs.Fields("PesoTot").Value)
                C1F2.Item(C1F2.Rows.Count - 1, 5) = IIf(IsDBNull(Rs.Fields("QuantTot").Value), 0, Rs.Fields("QuantTot").Value)


                ' The DataRow mirrors the grid cells in the columns Descricao, LocalArm, Peso and
                ' Quant of DsEstoqueS.Tables(0), the table Button5 passes to the report.
                Dr("LocalArm") = IIf(IsDBNull(Rs.Fields("Locale").Value), "", Rs.Fields("Locale").Value)
                Dr("Peso") = IIf(IsDBNull(Rs.Fields("PesoTot").Value), 0, Rs.Fields("PesoTot").Value)
                Dr("Quant") = IIf(IsDBNull(Rs.Fields("QuantTot").Value), 0, Rs.Fields("QuantTot").Value)
                DsEstoqueS.Tables(0).Rows.Add(Dr)
                C1F2.SetCellImage(C1F2.Rows.Count - 1, 0, Button1.Image)
                C1F2.Rows(C1F2.Rows.Count - 1).Height = 45
                vConta = vConta + 1
                P1.Value = vConta
                ' Totals add each group's sums: groups of 6 units / 12.5 kg and 5 units / 7.25 kg
                ' give a vConta1 of 11 and an ssPeso of 19.75. vConta counts result rows only.
                ssPeso = ssPeso + IIf(IsDBNull(Rs.Fields("PesoTot").Value), 0, Rs.Fields("PesoTot").Value)
                vConta1 = vConta1 + IIf(IsDBNull(Rs.Fields("QuantTot").Value), 0, Rs.Fields("QuantTot").Value)


                Rs.MoveNext()
            Loop
        End If
        Rs.Close()
        Rs = Nothing
        P1.Value = 0
        Db.Close()
        Db = Nothing

        ' Sorting on column 2, the descriptive text, puts rows with identical text next to each
        ' other, including a group's two UNION ALL rows.
        C1F2.Sort(SortFlags.Ascending, 2)

        C1F2.EndUpdate()
        Me.Cursor = Cursors.Default
        LblTotale.Text = "Total: " & Format(vConta1, "N0") & " (Peso Total: " & Format(ssPeso, "N2") & " Kg)"
    End Sub
    ''' <summary>
    ''' Exports whichever grid CkSimples selects to the chosen file under the sheet name "Report
    ''' Estoque", and IncludeFixedCells writes the header row too. Cancelling the dialog writes
    ''' nothing.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim saveFileDialog1 As New SaveFileDialog()

        saveFileDialog1.Filter = "Excel files (*.xls)|*.xls|All files (*.*)|*.*"
        saveFileDialog1.FilterIndex = 1
        saveFileDialog1.RestoreDirectory = True

        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            If CkSimples.Checked = True Then
                C1F2.SaveExcel(saveFileDialog1.FileName, "Report Estoque", FileFlags.IncludeFixedCells)
            Else
                C1F1.SaveExcel(saveFileDialog1.FileName, "Report Estoque", FileFlags.IncludeFixedCells)
            End If
        End If

    End Sub

    Private Sub C1F1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1F1.Click

    End Sub

    ''' <summary>
    ''' Copies a data cell's text to the clipboard, ignoring double-clicks on columns 0 and 1 and on
    ''' the header row. Clipboard.SetText throws on an empty string, so an empty cell ends in the
    ''' error message box.
    ''' </summary>
    Private Sub C1F1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1F1.DoubleClick
        If C1F1.Rows.Count <= 0 Then Exit Sub
        If C1F1.MouseCol <= 1 Then Exit Sub
        If C1F1.MouseRow <= 0 Then Exit Sub
        Try
            ' The copy uses the current Row and Col, while the guards above test the mouse
            ' position.
            Clipboard.SetText(C1F1.Item(C1F1.Row, C1F1.Col))
        Catch ecc As Exception
            MsgBox(ecc.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Editing the pallet filter only disables export and print; unlike the lot box, it does not
    ''' reload the order list.
    ''' </summary>
    Private Sub TxtRGPallet_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtRGPallet.TextChanged
        Button5.Enabled = False
        Button4.Enabled = False
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    ''' <summary>
    ''' Switches between the detail grid C1F1 and the summary grid C1F2, and shows the grouping
    ''' selector only in summary mode. Button2, Button4 and Button5 read the same checkbox, so the
    ''' mode at click time picks the query, the grid and the dataset.
    ''' </summary>
    Private Sub CkSimples_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CkSimples.CheckedChanged
        Button5.Enabled = False
        Button4.Enabled = False
        If CkSimples.Checked = True Then
            C1F2.Visible = True
            C1F1.Visible = False
            Label5.Visible = True
            CbAgrupa.Visible = True
        Else
            C1F2.Visible = False
            C1F1.Visible = True
            Label5.Visible = False
            CbAgrupa.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Builds a header text listing the period and each active filter, then opens FrmStampaReport
    ''' on the summary or detail dataset according to CkSimples. Lines appear in the order period,
    ''' lot, location, order, product, pallet, each ending in vbCrLf. With only a lot typed, the
    ''' text is the period line followed by "Lote: A7".
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim xStr As String
        Dim xStr1 As String
        Dim xStr2 As String
        Dim xStr3 As String
        Dim xStr4 As String
        If TxLote.Text = "" Then
            xStr2 = ""
        Else
            xStr2 = "Lote: " & TxLote.Text & vbCrLf

        End If
        ' Only index 0, the placeholder, leaves a combo out; an index of -1 still adds a line with
        ' the combo's text.
        If CbLocale.SelectedIndex = 0 Then
            xStr1 = ""
        Else
            xStr1 = "Local de Armazenagem: " & CbLocale.Text & vbCrLf
        End If
        If CbOrdemProd.SelectedIndex = 0 Then
            xStr4 = ""
        Else
            xStr4 = "Ordem Prod: " & CbOrdemProd.Text & vbCrLf

        End If
        If CbProduto.SelectedIndex = 0 Then
            xStr3 = ""
        Else
            xStr3 = "Produto: " & CbProduto.Text & vbCrLf

        End If
        If TxtRGPallet.Text = "" Then
            xStr = ""
        Else
            xStr = "Pallet: " & TxtRGPallet.Text & vbCrLf
        End If
        Dim xDadhos As String = "Periodo: " & DtDal.Text & " - " & DtAl.Text & vbCrLf & xStr2 & xStr1 & xStr4 & xStr3 & xStr
        Dim FrmReport As New FrmStampaReport()
        If CkSimples.Checked = True Then
            ' The heading follows CbAgrupa as in CarregaSimples, but the Pallet case reads "Pallet
            ' - Produto" where the grid header reads "RG Pallet - Produto".
            If CbAgrupa.Text = "Lote" Then
                FrmReport.C1rEstoqueS.Fields("LblDescriz").Text = "Lote - Produto"
            ElseIf CbAgrupa.Text = "Pallet" Then
                FrmReport.C1rEstoqueS.Fields("LblDescriz").Text = "Pallet - Produto"
            Else
                FrmReport.C1rEstoqueS.Fields("LblDescriz").Text = "Produto"
            End If

            ' xRelatorio names which of the two report objects FrmStampaReport uses. Its data
            ' source gets DsEstoqueS.Tables(0), filled row by row by CarregaSimples.
            FrmReport.xRelatorio = "C1rEstoqueS"
            FrmReport.C1rEstoqueS.DataSource.Recordset = DsEstoqueS.Tables(0)
            FrmReport.C1rEstoqueS.Fields("LblDados").Text = xDadhos
            FrmReport.ShowDialog()
        Else
            ' Detail mode hands over DsEstoque.Tables(0), the table Carrega bound to C1F1.
            FrmReport.xRelatorio = "C1rEstoque"
            FrmReport.C1rEstoque.DataSource.Recordset = DsEstoque.Tables(0)
            FrmReport.C1rEstoque.Fields("LblDados").Text = xDadhos
            FrmReport.ShowDialog()
        End If


    End Sub

    Private Sub C1F2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1F2.Click

    End Sub

    ''' <summary>
    ''' Same copy behaviour as C1F1_DoubleClick, applied to the summary grid; its column 0 image has
    ''' no click handler acting on it.
    ''' </summary>
    Private Sub C1F2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1F2.DoubleClick
        If C1F2.Rows.Count <= 0 Then Exit Sub
        If C1F2.MouseCol <= 1 Then Exit Sub
        If C1F2.MouseRow <= 0 Then Exit Sub
        Try
            Clipboard.SetText(C1F2.Item(C1F2.Row, C1F2.Col))
        Catch ecc As Exception
            MsgBox(ecc.Message, MsgBoxStyle.Critical)
        End Try

    End Sub
    ''' <summary>
    ''' Reprints the label of the clicked detail row, but only for clicks on column 0 of a data row
    ''' and only for users whose vNivel is 4 or more. The Etiqueta is read from column 4 of the
    ''' current row. The stored CodZPL is looked up first through producao joined to producaotempzpl
    ''' and, when that yields no Etiqueta, in producaoZPL.
    ''' </summary>
    Private Sub C1F1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1F1.MouseClick
        If C1F1.MouseCol <> 0 Then Exit Sub
        If C1F1.MouseRow <= 0 Then Exit Sub

        If vNivel < 4 Then
            MsgBox("Usuario nao habilitado", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim xEtiq As String
        Dim xEtiq1 As String
        Dim xCodzpl As String

        xEtiq = C1F1.Item(C1F1.Row, 4)
        Dim DbT As ADODB.Connection = ConectarDB()
        Dim RsTemp As New ADODB.Recordset
        ' Quotes are doubled with Replace before going into the literal, so A'1 becomes A''1.
        Dim sql As String = "select producaotempzpl.CodZPL,producao.Etiqueta from producao inner join producaotempzpl on producao.idproducao = producaotempzpl.idproducao where etiqueta = '" & Replace(xEtiq, "'", "''") & "'"
        RsTemp.Open(sql, DbT, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        If RsTemp.RecordCount > 0 Then
            xCodzpl = IIf(IsDBNull(RsTemp.Fields("CodZPL").Value), "", RsTemp.Fields("CodZPL").Value)
            xEtiq1 = IIf(IsDBNull(RsTemp.Fields("Etiqueta").Value), "", RsTemp.Fields("Etiqueta").Value)
        Else
            xCodzpl = ""
            xEtiq1 = ""
        End If
        RsTemp.Close()
        RsTemp = Nothing
        ' An empty xEtiq1 means the first lookup found no row, or found a null Etiqueta, which
        ' sends the search to the second table.
        If xEtiq1 = "" Then
            RsTemp = New ADODB.Recordset
            sql = "select CodZPL,Etiqueta from producaoZPL where etiqueta = '" & Replace(xEtiq, "'", "''") & "'"
            RsTemp.Open(sql, DbT, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
            If RsTemp.RecordCount > 0 Then
                xCodzpl = IIf(IsDBNull(RsTemp.Fields("CodZPL").Value), "", RsTemp.Fields("CodZPL").Value)
                xEtiq1 = IIf(IsDBNull(RsTemp.Fields("Etiqueta").Value), "", RsTemp.Fields("Etiqueta").Value)
            Else
                xCodzpl = ""
                xEtiq1 = ""
            End If
            RsTemp.Close()
            RsTemp = Nothing
        End If
        DbT.Close()
        DbT = Nothing


        ' vTipoImpressoraSel is preset to "NO PRINT". If the dialog leaves that value, the method
        ' ends below without printing or logging. The dialog receives the port, IP and the printer
        ' name that Load read from the settings.
        Dim xFrm As New FrmImpressoras
        vTipoImpressoraSel = "NO PRINT"
        xFrm.xxPorta = vPortaZebra1
        xFrm.xxIP = vIpZebra1
        xFrm.xxPrinter = vPrinterZebra1
        xFrm.ShowDialog()

        If vTipoImpressoraSel = "NO PRINT" Then Exit Sub

        ' Only "WINDOWS" sends CodZPL to ImprimeZPL with vImpressoraSel. When neither lookup
        ' matched, CodZPL is an empty string.
        If vTipoImpressoraSel = "WINDOWS" Then
            ImprimeZPL(xCodzpl, vImpressoraSel)
        End If

        ' The log names the Etiqueta found by the lookup (xEtiq1) and the user in vUtente; xEtiq1
        ' is empty when neither table matched.
        RegistraLog("Impressao", "Reimpressao", "reimprimiu etiqueta de produto RG: " & xEtiq1, vUtente)
    End Sub

    ''' <summary>
    ''' Each text change rebuilds the order list for the typed lot, so typing a five-character lot
    ''' runs CarregaOP five times, each opening its own connection.
    ''' </summary>
    Private Sub TxLote_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxLote.TextChanged
        Button5.Enabled = False
        Button4.Enabled = False
        CarregaOP()
    End Sub

    ''' <summary>
    ''' Selection changes in the filter combos only disable export and print; the report itself
    ''' waits for Button2.
    ''' </summary>
    Private Sub CbLocale_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbLocale.SelectedIndexChanged
        Button5.Enabled = False
        Button4.Enabled = False
    End Sub

    ''' <summary>
    ''' Also fires when CarregaOP rebinds the list, so a date or lot change disables the buttons
    ''' through this path too.
    ''' </summary>
    Private Sub CbOrdemProd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbOrdemProd.SelectedIndexChanged
        Button5.Enabled = False
        Button4.Enabled = False
    End Sub

    Private Sub CbProduto_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbProduto.SelectedIndexChanged
        Button5.Enabled = False
        Button4.Enabled = False
    End Sub

    Private Sub CbAgrupa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbAgrupa.SelectedIndexChanged
        Button5.Enabled = False
        Button4.Enabled = False
    End Sub

    ''' <summary>
    ''' Switching option raises CheckedChanged on both the newly checked and the unchecked button,
    ''' so the buttons are disabled twice per switch.
    ''' </summary>
    Private Sub RbConferido_CheckedChanged(sender As Object, e As EventArgs) Handles RbConferido.CheckedChanged
        Button5.Enabled = False
        Button4.Enabled = False
    End Sub

    Private Sub RbNaoConferido_CheckedChanged(sender As Object, e As EventArgs) Handles RbNaoConferido.CheckedChanged
        Button5.Enabled = False
        Button4.Enabled = False
    End Sub

    Private Sub RbTodos_CheckedChanged(sender As Object, e As EventArgs) Handles RbTodos.CheckedChanged
        Button5.Enabled = False
        Button4.Enabled = False
    End Sub
End Class
