' Builds a report form over EstoqueVendido rows joined to their production record, shipping order,
' client, product and pallet, filtered by a date range and optional criteria, then shows, prints,
' exports or copies them. CarregaNew turns the filter controls into a UNION query, loads the
' result into DsVendas, binds it to the C1F1 grid and writes row and weight totals into LblTotale.
' CkSimples switches between C1F1 and the C1F2 grid, and both the Excel export and the print
' handler pick their grid or dataset from that same checkbox (C1F2 with DsVendasS when checked).
' The chosen client lives in the shared xIdCliente, set through FrmClientes, and feeds the query
' filter. Changing the client, the Lote text or the grid mode disables Button4 and Button5, and
' nothing in this code turns them back on.
Imports C1.Win.C1FlexGrid

Partial Public Class FrmReportVendas
    Inherits System.Windows.Forms.Form

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exports whichever grid CkSimples currently shows to an .xls file under the sheet name given,
    ''' including the fixed header cells; nothing is written when the dialog is cancelled.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim FilePath As String
        Dim dialog As New SaveFileDialog

        ' FilterIndex is one-based, so 1 preselects the *.xls entry; RestoreDirectory puts the
        ' working directory back after the dialog closes.
        dialog.Filter = "Excel files (*.xls)|*.xls|All files (*.*)|*.*"
        dialog.FilterIndex = 1
        dialog.RestoreDirectory = True


        If dialog.ShowDialog() = DialogResult.OK Then
            ' Same test CkSimples_CheckedChanged uses to show C1F2, so the saved file matches the
            ' grid on screen.
            If CkSimples.Checked Then
                C1F2.SaveExcel(dialog.FileName, "Report Expedicao", FileFlags.IncludeFixedCells)
            Else
                C1F1.SaveExcel(dialog.FileName, "Report Expedicao", FileFlags.IncludeFixedCells)
            End If

        End If

    End Sub

    ''' <summary>
    ''' vClienteSel is reset before the modal FrmClientes dialog so that a cancelled or empty pick
    ''' reads back as 0 and clears the client filter that CarregaNew applies.
    ''' </summary>
    Private Sub BtPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtPesquisar.Click
        Button5.Enabled = False
        Button4.Enabled = False
        vClienteSel = 0
        Dim xselClie As Long = 0

        Dim FormCliente As New FrmClientes
        FormCliente.ShowDialog()

        ' Only a positive id counts as a selection; anything else leaves xIdCliente at 0, which
        ' CarregaNew treats as no client filter.
        If vClienteSel > 0 Then
            xIdCliente = vClienteSel
            CarregaDadosCliente(xIdCliente)
        Else
            xIdCliente = 0
            LblCliente.Text = "Nao Selecionado"

        End If

    End Sub

    ''' <summary>
    ''' Fills LblCliente with the client's CodigoERP and RazaoSocial joined by ' - ', a null column
    ''' showing as empty, e.g. '123 - ' when RazaoSocial is null. Str() puts a leading space before
    ''' a non-negative number, which the SQL ignores.
    ''' </summary>
    Private Sub CarregaDadosCliente(eptIdCliente As Integer)
        Dim xSQL As String
        Dim AdoDb As New ADODB.Connection
        Dim AdoPro As ADODB.Recordset
        AdoDb = ConectarDB()
        AdoPro = New ADODB.Recordset
        xSQL = "select * from clientes where idClientes = " & Str(eptIdCliente)
        AdoPro.Open(xSQL, AdoDb, 1, -1)
        If AdoPro.RecordCount > 0 Then
            LblCliente.Text = IIf(IsDBNull(AdoPro.Fields("CodigoERP").Value), "", AdoPro.Fields("CodigoERP").Value) & " - " & _
                               IIf(IsDBNull(AdoPro.Fields("RazaoSocial").Value), "", AdoPro.Fields("RazaoSocial").Value)

        Else
            LblCliente.Text = "Nao Encontrado"

        End If
        ' Recordset and connection are both closed here, so each call opens its own connection
        ' through ConectarDB.
        AdoPro.Close()
        AdoPro = Nothing
        AdoDb.Close()
        AdoDb = Nothing
    End Sub

    Private Sub C1F1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1F1.Click

    End Sub

    Private Sub C1F1_AfterFilter(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1F1.AfterFilter
    End Sub

    ''' <summary>
    ''' Recomputes LblTotale from the C1F1 grid, starting at row 1 to skip the header row and
    ''' summing column 7. With 4 grid rows, rows 1 to 3 are added and the label reads 'Total: 3
    ''' (Peso Total: ... Kg)'. The N0 and N2 formats follow the current culture's separators.
    ''' </summary>
    Private Sub CalculaPeso()
        Dim xRows As Long, i As Integer
        Dim xPeso As Double

        xPeso = 0
        For i = 1 To C1F1.Rows.Count - 1
            ' The cell comes back as Object and is added to the Double total through late-bound
            ' conversion.
            xPeso = xPeso + C1F1.GetData(i, 7)
            xRows = xRows + 1
        Next

        LblTotale.Text = "Total: " & Format(xRows, "N0") & " (Peso Total: " & Format(xPeso, "N2") & " Kg)"


    End Sub

    ''' <summary>
    ''' Copies the current cell's text to the clipboard on double-click. The guards test the mouse
    ''' position (column above 1, row above 0, so the header row and first two columns are ignored),
    ''' while the copied value comes from the cursor cell Row and Col.
    ''' </summary>
    Private Sub C1F1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1F1.DoubleClick

        If C1F1.Rows.Count > 0 Then
            If C1F1.MouseCol > 1 Then
                If C1F1.MouseRow > 0 Then
                    Dim xTexto As String = Convert.ToString(C1F1(C1F1.Row, C1F1.Col))
                    ' Clipboard.SetText throws on an empty string, and Convert.ToString turns
                    ' Nothing into an empty string, so empty cells are skipped.
                    If xTexto <> "" Then Clipboard.SetText(xTexto)
                End If
            End If

        End If

    End Sub



    ''' <summary>
    ''' C1F2 and its grouping controls Label6 and CbAgrupa show only in simple mode, C1F1 otherwise.
    ''' Both branches disable Button4 and Button5, since export and print choose their grid and
    ''' dataset from this checkbox.
    ''' </summary>
    Private Sub CkSimples_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CkSimples.CheckedChanged
        If CkSimples.Checked = True Then
            C1F2.Visible = True
            C1F1.Visible = False
            Label6.Visible = True
            CbAgrupa.Visible = True
            Button5.Enabled = False
            Button4.Enabled = False
        Else
            C1F2.Visible = False
            C1F1.Visible = True
            Label6.Visible = False
            CbAgrupa.Visible = False
            Button5.Enabled = False
            Button4.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Builds the header text xDados from the current filters and opens FrmStampaReport with either
    ''' C1rVendasS over DsVendasS in simple mode or C1rVendas over DsVendas. Each optional filter
    ''' adds its own line only when set, and combo index 0 counts as no filter, matching the
    ''' SelectedIndex &gt; 0 tests in CarregaNew.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim xDados, xLote, xOE, xClie, xOp, xProd, xpallet As String

        If TxLote.Text = "" Then
            xLote = ""
        Else
            xLote = "Lote: " & TxLote.Text & vbNewLine

        End If

        If TxtOE.Text = "" Then
            xOE = ""
        Else
            xOE = "Ordem de Expedicao por data de producao: " & TxtOE.Text & vbNewLine

        End If

        If CbOrdemProd.SelectedIndex = 0 Then
            xOp = ""
        Else
            xOp = "Ordem Prod: " & CbOrdemProd.Text & vbNewLine

        End If

        If CbProduto.SelectedIndex = 0 Then
            xProd = ""
        Else
            xProd = "Produto: " & CbProduto.Text & vbNewLine

        End If

        If TxtRGPallet.Text = "" Then
            xpallet = ""
        Else
            xpallet = "Pallet: " & TxtRGPallet.Text & vbNewLine

        End If

        If LblCliente.Text = "Cliente" OrElse LblCliente.Text = "Nao Selecionado" Then
            xClie = "TODOS"
        Else
            xClie = "Cliente: " & LblCliente.Text & vbNewLine

        End If

        xDados = _
         "Periodo: " & DtDal.Text & " - " & DtAl.Text & vbNewLine & _
        xLote & xOE & xOp & xProd & xpallet & xClie

        Dim FrmStampa As New FrmStampaReport

        ' The CbAgrupa text picks the heading of the description column; any text other than the
        ' four listed, including an empty one, clears LblDescriz and labels LblOE as 'O.E.'.
        If CkSimples.Checked Then
            If CbAgrupa.Text = "Lote" Then
                FrmStampa.C1rVendasS.Fields("LblDescriz").Text = "Lote - Produto"
                FrmStampa.C1rVendasS.Fields("LblOE").Text = ""
            ElseIf CbAgrupa.Text = "Lote e Data" Then
                FrmStampa.C1rVendasS.Fields("LblDescriz").Text = "Data e Lote - Produto"
                FrmStampa.C1rVendasS.Fields("LblOE").Text = ""
            ElseIf CbAgrupa.Text = "Pallet" Then
                FrmStampa.C1rVendasS.Fields("LblDescriz").Text = "RG Pallet"
                FrmStampa.C1rVendasS.Fields("LblOE").Text = ""
            ElseIf CbAgrupa.Text = "Cliente" Then
                FrmStampa.C1rVendasS.Fields("LblDescriz").Text = "Cliente"
                FrmStampa.C1rVendasS.Fields("LblOE").Text = ""

            Else
                FrmStampa.C1rVendasS.Fields("LblDescriz").Text = ""
                FrmStampa.C1rVendasS.Fields("LblOE").Text = "O.E."
            End If

            ' xRelatorio carries the name of the report whose fields were just filled. DataSource
            ' takes Tables(0), so the matching dataset must already hold a table when printing.
            FrmStampa.xRelatorio = "C1rVendasS"
            FrmStampa.C1rVendasS.DataSource.Recordset = DsVendasS.Tables(0)
            FrmStampa.C1rVendasS.Fields("LblDados").Text = xDados
            FrmStampa.ShowDialog()
        Else


            FrmStampa.xRelatorio = "C1rVendas"
            FrmStampa.C1rVendas.DataSource.Recordset = DsVendas.Tables(0)
            FrmStampa.C1rVendas.Fields("LblDados").Text = xDados
            FrmStampa.ShowDialog()
        End If
    End Sub

    Private Sub C1F2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1F2.Click

    End Sub

    ''' <summary>
    ''' Same copy-to-clipboard behaviour as C1F1_DoubleClick, applied to the simple grid C1F2.
    ''' </summary>
    Private Sub C1F2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1F2.DoubleClick

        If C1F2.Rows.Count > 0 Then
            If C1F2.MouseCol > 1 Then
                If C1F2.MouseRow > 0 Then
                    Dim xTexto As String = Convert.ToString(C1F2(C1F2.Row, C1F2.Col))
                    If xTexto <> "" Then Clipboard.SetText(xTexto)
                End If
            End If
        End If

    End Sub

    Private Sub C1FlexGrid1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' TextChanged fires on every edit, so each keystroke in TxLote disables export and print and
    ''' calls CarregaOP.
    ''' </summary>
    Private Sub TxLote_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxLote.TextChanged
        Button5.Enabled = False
        Button4.Enabled = False
        CarregaOP()
    End Sub

    ''' <summary>
    ''' Runs the detail query for C1F1, filling DsVendas, the grid and LblTotale. Each optional
    ''' filter becomes a SQL fragment that starts with ' and ' or is empty, so the fragments can be
    ''' appended after the fixed conditions in any combination.
    ''' </summary>
    Private Sub CarregaNew()
        Dim xSQL, xSQLP1, xSQLP2, xSQLO1, xSQLO2, xSQLC, xSQLLOTE, xSQLPallet, xvElemento As String
        Dim AdoDb As ADODB.Connection
        Dim AdoPro As ADODB.Recordset
        Dim NCount As Long
        Dim NContaEl As Long
        Dim xPeso As Double

        NContaEl = 0
        xPeso = 0

        ' BeginUpdate suspends grid redrawing while it is cleared and rebound.
        C1F1.BeginUpdate()
        C1F1.Clear(C1.Win.C1FlexGrid.ClearFlags.UserData)
        C1F1.Rows(0).Height = 55

        AdoDb = ConectarDB()

        ' Text filters go through DoubleApice and are wrapped in single quotes; numeric filters
        ' come from CaricaCombo.Valor and xIdCliente without quotes.
        If TxtOE.Text.Trim = "" Then
            xSQLC = ""
        Else
            xSQLC = " and Expedicao.CodigoERP = '" & DoubleApice(TxtOE.Text) & "' "
        End If

        ' Two fragments per filter because the first half of the UNION reads ProducaoArc and the
        ' second half Producao: xSQLP2 and xSQLLOTE go into the ProducaoArc half, xSQLP1 and
        ' xSQLO2 into the Producao half.
        If CbProduto.SelectedIndex > 0 Then
            xSQLP1 = " and producao.idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
            xSQLP2 = " and producaoArc.idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
        Else
            xSQLP1 = ""
            xSQLP2 = ""
        End If

        If xIdCliente > 0 Then
            xSQLO1 = " and Expedicao.idClientes = " & Str(xIdCliente) & " "
        Else
            xSQLO1 = ""
        End If

        If CbOrdemProd.SelectedIndex > 0 Then
            xSQLO2 = " and producao.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
            xSQLLOTE = " and producaoArc.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
        Else
            xSQLO2 = ""
            xSQLLOTE = ""
        End If

        ' xSQLPallet holds the Lote condition and xvElemento the RGPallet condition; both, like
        ' xSQLC and xSQLO1, are appended to both halves of the UNION.
        If TxLote.Text.Trim = "" Then
            xSQLPallet = ""
        Else
            xSQLPallet = " and OrdemProd.Lote = '" & DoubleApice(TxLote.Text) & "' "
        End If

        If TxtRGPallet.Text.Trim <> "" Then
            xvElemento = " and Pallet.RGPallet = '" & DoubleApice(TxtRGPallet.Text) & "' "
        Else
            xvElemento = ""
        End If

        P1.Value = 0
        NCount = 0

        ' The three branches differ only in how the OP column's separators are written: CHAR(n
        ' using utf8) for MySQL and the fallback, plain CHAR(n) for SQLServer. OP joins NumeroOP
        ' and Lote with line-feed and carriage-return characters so the cell shows two lines.
        If vDataBaseTipo = "MySQL" Then

            ' Both halves select the same ten columns in the same order so the UNION lines up.
            ' Inner joins drop EstoqueVendido rows lacking a production record, OrdemProd,
            ' Expedicao or Produtos; left joins keep rows with no client or pallet, leaving nulls
            ' there. The date range is inclusive at both ends, formatted yyyy-MM-dd HH:mm:ss, and
            ' only Conferido = 1 rows pass. UNION, unlike UNION ALL, drops duplicate rows.
            xSQL = "select EstoqueVendido.DataHora," & vbNewLine & _
            "ProducaoArc.DataHora as DataHoraProd," & vbNewLine & _
            "Expedicao.CodigoERP as  NumeroOE," & vbNewLine & _
            "EstoqueVendido.Etiqueta," & vbNewLine & _
            "CONCAT(Produtos.Codigo,' - ',Produtos.Descricao) as Produto," & vbNewLine & _
            "EstoqueVendido.Peso," & vbNewLine & _
            "CONCAT(OrdemProd.NumeroOP,CHAR(10 using utf8),CHAR(13 using utf8),OrdemProd.Lote) AS OP ," & vbNewLine & _
            "CONCAT(Clientes.CodigoERP,' - ', Clientes.RazaoSocial) AS Cliente," & vbNewLine & _
            "Pallet.RGPallet," & vbNewLine & _
            "ProducaoArc.Quant" & vbNewLine & _
            "from" & vbNewLine & _
            "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine & _
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine & _
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet" & vbNewLine & _
            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and ProducaoArc.Conferido = 1 " & xSQLC & xSQLP2 & xSQLO1 & xSQLLOTE & xSQLPallet & xvElemento & "  " & vbNewLine & _
            "UNION" & vbNewLine & _
            "select EstoqueVendido.DataHora," & vbNewLine & _
            "Producao.DataHora as DataHoraProd," & vbNewLine & _
            "Expedicao.CodigoERP as  NumeroOE," & vbNewLine & _
            "EstoqueVendido.Etiqueta," & vbNewLine & _
            "CONCAT(Produtos.Codigo,' - ',Produtos.Descricao) as Produto," & vbNewLine & _
            "EstoqueVendido.Peso," & vbNewLine & _
            "CONCAT(OrdemProd.NumeroOP,CHAR(10 using utf8),CHAR(13 using utf8),OrdemProd.Lote) AS OP ," & vbNewLine & _
            "CONCAT(Clientes.CodigoERP,' - ', Clientes.RazaoSocial) AS Cliente," & vbNewLine & _
            "Pallet.RGPallet," & vbNewLine & _
            "Producao.Quant" & vbNewLine & _
            "from" & vbNewLine & _
            "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine & _
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine & _
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet" & vbNewLine & _
            "where  producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & xSQLC & xSQLP1 & xSQLO1 & xSQLO2 & xSQLPallet & xvElemento

        ElseIf vDataBaseTipo = "SQLServer" Then

            ' Same query text as the MySQL branch apart from the CHAR calls in the OP column.
            xSQL = "select EstoqueVendido.DataHora," & vbNewLine & _
            "ProducaoArc.DataHora as DataHoraProd," & vbNewLine & _
            "Expedicao.CodigoERP as  NumeroOE," & vbNewLine & _
            "EstoqueVendido.Etiqueta," & vbNewLine & _
            "CONCAT(Produtos.Codigo,' - ',Produtos.Descricao) as Produto," & vbNewLine & _
            "EstoqueVendido.Peso," & vbNewLine & _
            "CONCAT(OrdemProd.NumeroOP,CHAR(10),CHAR(13),OrdemProd.Lote) AS OP ," & vbNewLine & _
            "CONCAT(Clientes.CodigoERP,' - ', Clientes.RazaoSocial) AS Cliente," & vbNewLine & _
            "Pallet.RGPallet," & vbNewLine & _
            "ProducaoArc.Quant" & vbNewLine & _
            "from" & vbNewLine & _
            "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine & _
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine & _
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet" & vbNewLine & _
            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and ProducaoArc.Conferido = 1 " & xSQLC & xSQLP2 & xSQLO1 & xSQLLOTE & xSQLPallet & xvElemento & "  " & vbNewLine & _
            "UNION" & vbNewLine & _
            "select EstoqueVendido.DataHora," & vbNewLine & _
            "Producao.DataHora as DataHoraProd," & vbNewLine & _
            "Expedicao.CodigoERP as  NumeroOE," & vbNewLine & _
            "EstoqueVendido.Etiqueta," & vbNewLine & _
            "CONCAT(Produtos.Codigo,' - ',Produtos.Descricao) as Produto," & vbNewLine & _
            "EstoqueVendido.Peso," & vbNewLine & _
            "CONCAT(OrdemProd.NumeroOP,CHAR(10),CHAR(13),OrdemProd.Lote) AS OP ," & vbNewLine & _
            "CONCAT(Clientes.CodigoERP,' - ', Clientes.RazaoSocial) AS Cliente," & vbNewLine & _
            "Pallet.RGPallet," & vbNewLine & _
            "Producao.Quant" & vbNewLine & _
            "from" & vbNewLine & _
            "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine & _
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine & _
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet" & vbNewLine & _
            "where  producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & xSQLC & xSQLP1 & xSQLO1 & xSQLO2 & xSQLPallet & xvElemento

        Else
            xSQL = "select EstoqueVendido.DataHora," & vbNewLine & _
            "ProducaoArc.DataHora as DataHoraProd," & vbNewLine & _
            "Expedicao.CodigoERP as  NumeroOE," & vbNewLine & _
            "EstoqueVendido.Etiqueta," & vbNewLine & _
            "CONCAT(Produtos.Codigo,' - ',Produtos.Descricao) as Produto," & vbNewLine & _
            "EstoqueVendido.Peso," & vbNewLine & _
            "CONCAT(OrdemProd.NumeroOP,CHAR(10 using utf8),CHAR(13 using utf8),OrdemProd.Lote) AS OP ," & vbNewLine & _
            "CONCAT(Clientes.CodigoERP,' - ', Clientes.RazaoSocial) AS Cliente," & vbNewLine & _
            "Pallet.RGPallet," & vbNewLine & _
            "ProducaoArc.Quant" & vbNewLine & _
            "from" & vbNewLine & _
            "(((((EstoqueVendido inner join ProducaoArc on ProducaoArc.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on ProducaoArc.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine & _
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine & _
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet" & vbNewLine & _
            "where producaoArc.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  producaoArc.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and ProducaoArc.Conferido = 1 " & xSQLC & xSQLP2 & xSQLO1 & xSQLLOTE & xSQLPallet & xvElemento & "  " & vbNewLine & _
            "UNION" & vbNewLine & _
            "select EstoqueVendido.DataHora," & vbNewLine & _
            "Producao.DataHora as DataHoraProd," & vbNewLine & _
            "Expedicao.CodigoERP as  NumeroOE," & vbNewLine & _
            "EstoqueVendido.Etiqueta," & vbNewLine & _
            "CONCAT(Produtos.Codigo,' - ',Produtos.Descricao) as Produto," & vbNewLine & _
            "EstoqueVendido.Peso," & vbNewLine & _
            "CONCAT(OrdemProd.NumeroOP,CHAR(10 using utf8),CHAR(13 using utf8),OrdemProd.Lote) AS OP ," & vbNewLine & _
            "CONCAT(Clientes.CodigoERP,' - ', Clientes.RazaoSocial) AS Cliente," & vbNewLine & _
            "Pallet.RGPallet," & vbNewLine & _
            "Producao.Quant" & vbNewLine & _
            "from" & vbNewLine & _
            "(((((EstoqueVendido inner join Producao on Producao.Etiqueta = EstoqueVendido.Etiqueta) inner join OrdemProd on Producao.IdOrdemProd = OrdemProd.idOrdemProd)" & vbNewLine & _
            "inner join Expedicao on Expedicao.idExpedicao = EstoqueVendido.idExpedicao) left join Clientes on Expedicao.idClientes = Clientes.IdClientes)" & vbNewLine & _
            "inner join Produtos on EstoqueVendido.idProduto = Produtos.idProduto) left join Pallet on EstoqueVendido.idPallet = Pallet.idPallet" & vbNewLine & _
            "where  producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and  producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.Conferido = 1 " & xSQLC & xSQLP1 & xSQLO1 & xSQLO2 & xSQLPallet & xvElemento
        End If

        ' The wait cursor covers the query, the dataset conversion and the rebinding, and is reset
        ' near the end of the method.
        Cursor = Cursors.WaitCursor
        AdoPro = New ADODB.Recordset
        AdoPro.Open(xSQL, AdoDb, 1, -1)

        ' DsVendas is cleared, then replaced by the dataset ConvertRecordsetToDataset returns;
        ' Button5_Click later prints its Tables(0).
        DsVendas.Clear()
        DsVendas = ConvertRecordsetToDataset(AdoPro, "Vendas", DsVendas)
        ' Compute returns DBNull when there are no rows, so an empty result gives 0 rather than a
        ' conversion error.
        xPeso = IIf(IsDBNull(DsVendas.Tables(0).Compute("SUM(Peso)", "")), 0, DsVendas.Tables(0).Compute("SUM(Peso)", ""))
        NContaEl = IIf(IsDBNull(DsVendas.Tables(0).Compute("SUM(Quant)", "")), 0, DsVendas.Tables(0).Compute("SUM(Quant)", ""))

        C1F1.DataSource = DsVendas.Tables(0)
        ' This replaces the Quant sum above: the displayed total is the grid row count minus the
        ' header row, e.g. 26 grid rows give 25.
        NContaEl = C1F1.Rows.Count - 1

        ' AutoSizeRows grows rows to fit the two-line OP cells before drawing resumes.
        C1F1.AutoSizeRows()
        C1F1.EndUpdate()
        AdoDb.Close()
        AdoDb = Nothing
        C1F1.EndUpdate()

        Cursor = Cursors.Default

        ' Unlike CalculaPeso, the weight here comes from the dataset's Peso sum rather than from a
        ' grid column.
        LblTotale.Text = "Total: " & Format(NContaEl, "N0") & " (Peso Total: " & Format(xPeso, "N2") & " Kg)"
    End Sub

End Class
