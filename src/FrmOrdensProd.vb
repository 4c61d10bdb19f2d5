' Lets the user find production orders and pick one. On load it sets both date pickers to today
' and fills the line, status and product combos, each with a neutral entry at index 0. If vBuscar
' was set before the form opened, it searches right away. Carrega finds orders by label code
' (TxtRG) or by date range plus filters, and rebuilds grid C1F1 from the result. Confirming writes
' the chosen order id from grid column 2 into vOrdemSel and closes the form, and ticking column 8
' writes the order's product flag straight to the database.
Imports C1.Win.C1FlexGrid
Imports Microsoft.Win32

Public Class FrmOrdensProd


    ''' <summary>
    ''' Set by the caller before Show, because Load reads it only once to decide whether to search
    ''' at startup.
    ''' </summary>
    Public vBuscar As Boolean = False

    Private Sub FrmProdutos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    Private Sub FrmProdutos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DtDal.Value = Now
        DtAl.Value = Now
        CaricaLinhaProd()
        CaricaStatus()
        CarregaProdutos()
        If vBuscar Then
            Carrega()
        End If
    End Sub

    ''' <summary>
    ''' Column 2 holds idOrdemProd, so that is the value handed back through vOrdemSel, and 0 means
    ''' nothing was chosen.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Row 0 is the header, so a count of 1 means no results and a RowSel of 0 means the header
        ' is selected.
        If C1F1.Rows.Count > 1 Then
            If C1F1.RowSel > 0 Then
                vOrdemSel = C1F1.Item(C1F1.RowSel, 2)
            Else
                vOrdemSel = 0
            End If
        Else
            vOrdemSel = 0
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Always starts from a cleared grid with only the header row, so an early exit leaves the grid
    ''' empty.
    ''' </summary>
    Private Sub Carrega()

        Dim Cn As ADODB.Connection
        Dim Rec As ADODB.Recordset
        Dim SSQL As String
        Dim SSQL1 As String
        Dim SSQL2 As String
        Dim SSQL3 As String
        Dim SSQL4 As String

        C1F1.BeginUpdate()
        C1F1.Clear(ClearFlags.Content)
        C1F1.Rows.Count = 1
        C1F1.Rows(0).Height = 55
        Cn = ConectarDB()
        ' Index 0 is the blank or placeholder entry with value 0, and it turns the filter off, so
        ' each clause is added only for a real selection.
        If CbProduto.SelectedIndex = 0 Then
            SSQL1 = ""
        Else
            SSQL1 = " and OrdemProd.idProduto = " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
        End If
        If CbLinhaProd.SelectedIndex = 0 Then
            SSQL2 = ""
        Else
            SSQL2 = " and OrdemProd.idLinhaProd = " & CType(CbLinhaProd.SelectedItem, CaricaCombo).Valor & " "
        End If
        If Trim(TxtDescriz.Text) = "" Then
            SSQL3 = ""
        Else
            SSQL3 = " and (OrdemProd.Descricao like '%" & DoubleApice(TxtDescriz.Text) & "%' or OrdemProd.NumeroOP like '%" & DoubleApice(TxtDescriz.Text) & "%' or OrdemProd.Lote like '%" & DoubleApice(TxtDescriz.Text) & "%')"
        End If
        If CbStatus.SelectedIndex = 0 Then
            SSQL4 = ""
        Else
            SSQL4 = " and OrdemProd.idStatusOP = " & CType(CbStatus.SelectedItem, CaricaCombo).Valor & " "
        End If
        ' A non-blank label code takes priority, and the date range and combo filters are then
        ' ignored.
        If Not TxtRG.Text.Trim = "" Then
            Rec = New ADODB.Recordset
            Dim Idd As Long
            SSQL = "select idOrdemProd from Producao where etiqueta = '" & DoubleApice(TxtRG.Text) & "'"
            ' Cursor type 1 is a keyset cursor, which makes RecordCount usable for the
            ' found/not-found test.
            Rec.Open(SSQL, Cn, 1, -1)
            If Rec.RecordCount > 0 Then
                ' A null order id becomes 0, so 0 always means "no usable order" in the tests
                ' below.
                Idd = IIf(IsDBNull(Rec.Fields("IdOrdemProd").Value), 0, Rec.Fields("IdOrdemProd").Value)
            Else
                Idd = 0
            End If
            Rec.Close()
            Rec = Nothing
            ' The ProducaoArc table is searched only when Producao gave no order for this label.
            If Idd = 0 Then
                Rec = New ADODB.Recordset
                Me.Cursor = Cursors.WaitCursor
                LblImg.Visible = True
                SSQL = "select idOrdemProd from ProducaoArc where etiqueta = '" & DoubleApice(TxtRG.Text) & "'"
                Rec.Open(SSQL, Cn, 1, -1)
                If Rec.RecordCount > 0 Then
                    Idd = IIf(IsDBNull(Rec.Fields("IdOrdemProd").Value), 0, Rec.Fields("IdOrdemProd").Value)
                Else
                    Idd = 0
                End If
                Rec.Close()
                Rec = Nothing
                Me.Cursor = Cursors.Default
                LblImg.Visible = False
            End If
            If Idd > 0 Then
                ' Fetches exactly one order by id, with the same joins as the date search, so the
                ' fill loop below works for either query.
                SSQL = "select OrdemProd.idOrdemProd, OrdemProd.DataOP,OrdemProd.IdProduto,OrdemProd.descricao,OrdemProd.Lote,OrdemProd.NumeroOP,Produtos.Codigo,Produtos.Descricao3,Produtos.Descricao as DescProd,LinhaProd.Linha from (OrdemProd left join Produtos on OrdemProd.idProduto = Produtos.idProduto) left join LinhaProd on OrdemProd.idLinhaprod = LinhaProd.IdLinhaprod where OrdemProd.idOrdemProd = " & Str(Idd)
            Else
                ' Before leaving early it closes the connection and calls EndUpdate to match
                ' BeginUpdate. It then selects the code so the user can type over it.
                MsgBox("RG nao encontrado ou nao associado", MsgBoxStyle.Critical)
                Cn.Close()
                Cn = Nothing
                C1F1.EndUpdate()
                TxtRG.SelectAll()
                TxtRG.Focus()
                Exit Sub
            End If
        Else
            ' The start date gets 00:00:00 and the end date 23:59:59, so orders on both whole days
            ' are included. With both pickers on the same day, for example, all of that day's
            ' orders are returned. Results are sorted by order number.
            SSQL = "select OrdemProd.idOrdemProd, OrdemProd.DataOP,OrdemProd.IdProduto,OrdemProd.descricao,OrdemProd.Lote,OrdemProd.NumeroOP,Produtos.Codigo,Produtos.Descricao3,Produtos.Descricao as Descprod,Produtos.Descricao2 as DescProd2,LinhaProd.Linha from (OrdemProd left join Produtos on OrdemProd.idProduto = Produtos.idProduto) left join LinhaProd on OrdemProd.idLinhaprod = LinhaProd.IdLinhaprod where OrdemProd.DataOP >= '" & Format(DtDal.Value, "yyyy-MM-dd") & " 00:00:00' and OrdemProd.DataOP <= '" & Format(DtAl.Value, "yyyy-MM-dd") & " 23:59:59'" & SSQL1 & SSQL2 & SSQL3 & SSQL4 & " order by OrdemProd.NumeroOP"
        End If
        Me.Cursor = Cursors.WaitCursor
        LblImg.Visible = True
        Rec = New ADODB.Recordset
        Rec.Open(SSQL, Cn, 1, -1)
        If Rec.RecordCount > 0 Then
            Do While Not Rec.EOF
                C1F1.Rows.Add()
                ' Only columns 1 to 5 and 10 are filled, and column 5 joins the product code and
                ' Descricao3 as "code - description". Column 8 is left for the user's check mark.
                C1F1.Item(C1F1.Rows.Count - 1, 1) = IIf(IsDBNull(Rec.Fields("DataOP").Value), "", Rec.Fields("DataOP").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(Rec.Fields("idOrdemProd").Value), 0, Rec.Fields("idOrdemProd").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(Rec.Fields("NumeroOP").Value), "", Rec.Fields("NumeroOP").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 4) = IIf(IsDBNull(Rec.Fields("Lote").Value), "", Rec.Fields("Lote").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 5) = IIf(IsDBNull(Rec.Fields("Codigo").Value), "", Rec.Fields("Codigo").Value) & " - " & IIf(IsDBNull(Rec.Fields("Descricao3").Value), "", Rec.Fields("Descricao3").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 10) = IIf(IsDBNull(Rec.Fields("Linha").Value), "", Rec.Fields("Linha").Value)
                C1F1.Rows(C1F1.Rows.Count - 1).Height = 45
                Rec.MoveNext()
            Loop
        End If
        Rec.Close()
        Rec = Nothing
        Cn.Close()
        Cn = Nothing
        C1F1.EndUpdate()
        Me.Cursor = Cursors.Default
        LblImg.Visible = False
    End Sub

    ''' <summary>
    ''' Only edits to column 8 are handled, and the row's order id in column 2 finds the product to
    ''' update.
    ''' </summary>
    Private Sub C1F1_AfterEdit(sender As Object, e As RowColEventArgs) Handles C1F1.AfterEdit
        If e.Col = 8 Then
            Dim Ide As Long
            Ide = C1F1.Item(e.Row, 2)
            ' Value 1 is the checked state, and any other state clears the flag.
            Select Case C1F1.GetCellCheck(e.Row, 8)
                Case 1
                    CambiaEstado(Ide, True)
                Case Else
                    CambiaEstado(Ide, False)
            End Select
        End If
    End Sub


    ''' <summary>
    ''' The subquery maps the order to its product, so the flag is set on the product and not on the
    ''' order. Every order of that product shares the one value.
    ''' </summary>
    Private Sub CambiaEstado(eptId As Long, eptEstado As Boolean)
        Dim CN As ADODB.Connection
        Dim SSQL As String
        CN = ConectarDB()
        SSQL = "update Produtos set ProdutoSel = " & IIf(eptEstado, "1", "0") & " where idProduto in (select idProduto from OrdemProd where idOrdemProd = " & Str(eptId) & ")"
        CN.Execute(SSQL)
        CN.Close()
        CN = Nothing
    End Sub

    Private Sub C1F1_Click(sender As Object, e As EventArgs) Handles C1F1.Click
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Carrega()
    End Sub

    ''' <summary>
    ''' Down arrow moves focus from the text filter into the result grid for keyboard navigation.
    ''' </summary>
    Private Sub TxtDescriz_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtDescriz.KeyDown
        If e.KeyCode = Keys.Down Then
            C1F1.Focus()
        End If
    End Sub

    Private Sub TxtDescriz_MouseDown(sender As Object, e As MouseEventArgs) Handles TxtDescriz.MouseDown

    End Sub

    ''' <summary>
    ''' Runs a full database search on every change to the text, including each typed character.
    ''' </summary>
    Private Sub TxtDescriz_TextChanged(sender As Object, e As EventArgs) Handles TxtDescriz.TextChanged
        Carrega()
    End Sub

    ''' <summary>
    ''' Enter on the grid confirms the selected row just like Button1, passing Nothing since the
    ''' handler ignores its arguments.
    ''' </summary>
    Private Sub C1F1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles C1F1.KeyPress
        If e.KeyChar = Chr(13) Then
            Button1_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The list starts with a value 0 entry with empty text, which Carrega reads as "any line". The
    ''' combo shows Descrizione and returns Valor.
    ''' </summary>
    Private Sub CaricaLinhaProd()
        Dim Valore As String
        Dim SSQL As String
        Dim Rec As ADODB.Recordset
        Dim Cn As ADODB.Connection
        Dim AL As New Collections.ArrayList
        Cn = ConectarDB()
        SSQL = "select idLinhaProd,Linha from LinhaProd order by Linha"
        Rec = New ADODB.Recordset
        Rec.Open(SSQL, Cn, 1, -1)
        AL.Add(New CaricaCombo(0, ""))
        If Rec.RecordCount > 0 Then
            Do While Not Rec.EOF
                Valore = IIf(IsDBNull(Rec.Fields("Linha").Value), "", Rec.Fields("Linha").Value)
                ' The id is used as it is, unlike in CarregaProdutos, where a null id is mapped to
                ' 0.
                AL.Add(New CaricaCombo(Rec.Fields("idLinhaProd").Value, Valore))
                Rec.MoveNext()
            Loop
        End If
        Cn.Close()
        Cn = Nothing
        CbLinhaProd.DisplayMember = "Descrizione"
        CbLinhaProd.ValueMember = "Valor"
        CbLinhaProd.DataSource = AL
        ' Selecting index 0 makes the search unfiltered by line until the user picks one.
        CbLinhaProd.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Built the same way as the line list, with a blank value 0 entry first, so status index 0
    ''' means "any status".
    ''' </summary>
    Private Sub CaricaStatus()
        Dim Valore As String
        Dim SSQL As String
        Dim Rec As ADODB.Recordset
        Dim Cn As ADODB.Connection
        Dim AL As New Collections.ArrayList
        Cn = ConectarDB()
        SSQL = "select idStatusOP,Status from StatusOP order by Status"
        Rec = New ADODB.Recordset
        Rec.Open(SSQL, Cn, 1, -1)
        AL.Add(New CaricaCombo(0, ""))
        If Rec.RecordCount > 0 Then
            Do While Not Rec.EOF
                Valore = IIf(IsDBNull(Rec.Fields("Status").Value), "", Rec.Fields("Status").Value)
                AL.Add(New CaricaCombo(Rec.Fields("idStatusOP").Value, Valore))
                Rec.MoveNext()
            Loop
        End If
        Cn.Close()
        Cn = Nothing
        CbStatus.DisplayMember = "Descrizione"
        CbStatus.ValueMember = "Valor"
        CbStatus.DataSource = AL
        CbStatus.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The placeholder entry has value 0 and sits at index 0, so Carrega adds no product filter
    ''' until a real product is chosen. Binding the list makes index 0 the current item.
    ''' </summary>
    Private Sub CarregaProdutos()
        Dim Cn As ADODB.Connection
        Dim CbD As Collections.ArrayList
        Dim SSQL3 As String
        Dim Recs As ADODB.Recordset
        Dim Valore As String
        Cn = ConectarDB()
        CbD = New Collections.ArrayList
        CbD.Add(New CaricaCombo(0, "SELECIONAR PRODUTO"))
        Recs = New ADODB.Recordset
        SSQL3 = "select idProduto,Descricao from Produtos order by descricao"
        Recs.Open(SSQL3, Cn, 1, -1)
        If Recs.RecordCount > 0 Then
            Do While Not Recs.EOF
                Valore = IIf(IsDBNull(Recs.Fields("descricao").Value), "", Recs.Fields("descricao").Value)
                ' A null product id becomes 0, so such an entry cannot be told apart from the
                ' placeholder by its value.
                CbD.Add(New CaricaCombo(IIf(IsDBNull(Recs.Fields("idproduto").Value), 0, Recs.Fields("idproduto").Value), Valore))
                Recs.MoveNext()
            Loop
        End If
        Recs.Close()
        Recs = Nothing
        Cn.Close()
        Cn = Nothing
        CbProduto.DisplayMember = "Descrizione"
        CbProduto.ValueMember = "Valor"
        CbProduto.DataSource = CbD
    End Sub

    ''' <summary>
    ''' Closes without touching vOrdemSel, so the caller keeps whatever value it had before.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub TxtRG_TextChanged(sender As Object, e As EventArgs) Handles TxtRG.TextChanged

    End Sub

    ''' <summary>
    ''' Only Enter starts a label search, and a blank code is ignored here so that Enter alone does
    ''' not run the date search.
    ''' </summary>
    Private Sub TxtRG_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtRG.KeyPress
        If e.KeyChar = Chr(13) Then
            If Not TxtRG.Text.Trim = "" Then
                Carrega()
            End If
        End If
    End Sub
End Class
