' Lets the user search products and pick one: the three filter combos are filled from the database
' on load, then Carrega builds a filtered query and fills the C1F1 grid, one row per product. The
' combos must be filled before Carrega runs, because it reads their selected entries. Ticking the
' column 8 checkbox writes ProdutoSel back to the database at once. Confirming with Button1 or
' Enter stores the chosen product id in vProdutoSel, closes the form and asks FrmAddProduto to
' load that product.
Imports C1.Win.C1FlexGrid

Public Class FrmProdutos
    ''' <summary>
    ''' When set to True before the form loads, the grid is filled right away instead of waiting for
    ''' the first search or typed text.
    ''' </summary>
    Public vBuscar As Boolean = False
    Private Sub FrmProdutos_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub FrmProdutos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CaricaEmbalagens()
        CaricaCategorias()
        CaricaCodigoCaixas()

        If vBuscar = True Then
            Carrega()
        End If
    End Sub

    ''' <summary>
    ''' Fills CbCodigoCaixa with each distinct codigoCaixa, using the same text as both value and
    ''' display; a null codigoCaixa becomes an entry with empty text.
    ''' </summary>
    Private Sub CaricaCodigoCaixas()
        Dim vLista As New ArrayList
        Dim vCampo As String
        Dim vRs As ADODB.Recordset
        Dim vDb As ADODB.Connection
        Dim vSql As String

        vDb = ConectarDB()

        vSql = "select distinct codigoCaixa from produtos order by codigoCaixa"

        vRs = New ADODB.Recordset
        ' Cursor type 1 is a keyset cursor in ADO, which is what lets RecordCount report a real
        ' count here rather than -1.
        vRs.Open(vSql, vDb, 1)

        ' Index 0 is a blank entry; Carrega treats SelectedIndex 0 as "no filter on this field".
        vLista.Add(New CaricaCombo("", ""))

        If vRs.RecordCount > 0 Then
            vRs.MoveFirst()
            Do While vRs.EOF = False
                vCampo = IIf(IsDBNull(vRs.Fields("codigoCaixa").Value), "", vRs.Fields("codigoCaixa").Value)
                vLista.Add(New CaricaCombo(vCampo, vCampo))
                vRs.MoveNext()
            Loop
        End If
        vRs.Close()
        vRs = Nothing

        vDb.Close()
        vDb = Nothing

        ' The names given here must match the CaricaCombo properties that hold the display text
        ' and the value.
        CbCodigoCaixa.DisplayMember = "Descrizione"
        CbCodigoCaixa.ValueMember = "Valor"

        CbCodigoCaixa.DataSource = vLista
        CbCodigoCaixa.SelectedIndex = 0
    End Sub
    Private Sub CaricaEmbalagens()
        Dim vLista As New ArrayList
        Dim vCampo As String
        Dim vRs As ADODB.Recordset
        Dim vDb As ADODB.Connection
        Dim vSql As String

        vDb = ConectarDB()

        vSql = "select IdEmbalagem,descricao from Embalagem order by descricao"

        vRs = New ADODB.Recordset
        vRs.Open(vSql, vDb, 1)

        ' The blank first entry carries value 0, so index 0 means "any packaging".
        vLista.Add(New CaricaCombo(0, ""))

        If vRs.RecordCount > 0 Then
            vRs.MoveFirst()
            Do While vRs.EOF = False
                vCampo = IIf(IsDBNull(vRs.Fields("Descricao").Value), "", vRs.Fields("Descricao").Value)
                vLista.Add(New CaricaCombo(vRs.Fields("IdEmbalagem").Value, vCampo))
                vRs.MoveNext()
            Loop
        End If
        vRs.Close()
        vRs = Nothing

        vDb.Close()
        vDb = Nothing

        CbEmbalagem.DisplayMember = "Descrizione"
        CbEmbalagem.ValueMember = "Valor"

        CbEmbalagem.DataSource = vLista
        CbEmbalagem.SelectedIndex = 0
    End Sub

    Private Sub CaricaCategorias()
        Dim vLista As New ArrayList
        Dim vCampo As String
        Dim vRs As ADODB.Recordset
        Dim vDb As ADODB.Connection
        Dim vSql As String

        vDb = ConectarDB()

        vSql = "select idCategoria,descricao from Categoria order by descricao"

        vRs = New ADODB.Recordset
        vRs.Open(vSql, vDb, 1)

        ' As with the other combos, index 0 is a blank entry with value 0, meaning "any category".
        vLista.Add(New CaricaCombo(0, ""))

        If vRs.RecordCount > 0 Then
            vRs.MoveFirst()
            Do While vRs.EOF = False
                vCampo = IIf(IsDBNull(vRs.Fields("Descricao").Value), "", vRs.Fields("Descricao").Value)
                vLista.Add(New CaricaCombo(vRs.Fields("idCategoria").Value, vCampo))
                vRs.MoveNext()
            Loop
        End If
        vRs.Close()
        vRs = Nothing

        vDb.Close()
        vDb = Nothing

        CbCategoria.DisplayMember = "Descrizione"
        CbCategoria.ValueMember = "Valor"

        CbCategoria.DataSource = vLista
        CbCategoria.SelectedIndex = 0
    End Sub


    ''' <summary>
    ''' Column 2 of the grid holds idProduto; row 0 is the header, so a real selection needs more
    ''' than one row and RowSel above 0, otherwise the id sent on is 0.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If C1F1.Rows.Count > 1 Then
            If C1F1.RowSel > 0 Then
                vProdutoSel = C1F1(C1F1.RowSel, 2)
            Else
                VProdutoSel = 0
            End If
        Else
            VProdutoSel = 0
        End If
        ' The form closes before FrmAddProduto is told to load the chosen product.
        Me.Close()

        FrmAddProduto.CarregaDadosProduto(VProdutoSel)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch: it clears the content, keeps only the header row, then
    ''' appends one row for each product that matches every active filter.
    ''' </summary>
    Private Sub Carrega()
        C1F1.BeginUpdate()
        C1F1.Clear(ClearFlags.Content)
        C1F1.Rows.Count = 1

        C1F1.SetCellImage(0, 0, My.Resources.add2)
        C1F1.Rows(0).Height = 55

        Dim vDb As ADODB.Connection
        Dim vSql As String
        Dim vRs As ADODB.Recordset
        Dim vCategoria As String
        Dim vEmbalagem As String
        Dim vFiltro As String
        Dim vCodigoCaixa As String

        vDb = ConectarDB()

        vRs = New ADODB.Recordset

        If CbCategoria.SelectedIndex = 0 Then
            vCategoria = ""
        Else
            ' Example: picking a category whose value is 3 adds " and Produtos.idCategoria = 3 "
            ' to the WHERE clause.
            vCategoria = " and Produtos.idCategoria = " & CType(CbCategoria.SelectedItem, CaricaCombo).Valor & " "
        End If

        If CbEmbalagem.SelectedIndex = 0 Then
            vEmbalagem = ""
        Else
            vEmbalagem = " and Produtos.idEmbalagem = " & CType(CbEmbalagem.SelectedItem, CaricaCombo).Valor & " "
        End If

        If Trim(TxtDescriz.Text) = "" Then
            vFiltro = ""
        Else
            ' Text "ab" matches any product whose Descricao, Descricao2 or Codigo contains "ab",
            ' each test wrapped in one parenthesised OR group so it combines with the other
            ' filters by AND.
            vFiltro = " and (" & "Produtos.Descricao like '%" & DoubleApice(TxtDescriz.Text) & "%' or " & _
            "Produtos.Descricao2 like '%" & DoubleApice(TxtDescriz.Text) & "%' or " & _
            "Produtos.Codigo like '%" & DoubleApice(TxtDescriz.Text) & "%') "
        End If
        ' This filter uses the combo's displayed text, which for this combo is the same as its
        ' value.
        If CbCodigoCaixa.SelectedIndex > 0 Then
            vCodigoCaixa = " and produtos.CodigoCaixa = '" & DoubleApice(CbCodigoCaixa.Text) & "' "
        Else
            vCodigoCaixa = ""
        End If
        ' The fixed condition idproduto > 0 lets every optional filter begin with " and ". The
        ' left join keeps products that have no packaging, with Unidade null and shown as an empty
        ' cell.
        vSql = "select produtos.codigo,produtos.IdProduto,Produtos.descricao," & _
            "Produtos.Descricao2,Produtos.Descricao3,Produtos.CodigoCaixa,Embalagem.Descricao as Unidade,Produtos.ProdutoSel" & _
           " from produtos " & _
           "left join Embalagem on Produtos.idEmbalagem = Embalagem.idEmbalagem " & _
           "where produtos.idproduto > 0 " & vCategoria & vEmbalagem & vFiltro & vCodigoCaixa & " order by Produtos.descricao"

        vRs.Open(vSql, vDb, 1)

        If vRs.RecordCount > 0 Then
            vRs.MoveFirst()
            Do While vRs.EOF = False

                ' Columns filled: 2 id, 3 code, 4 Descricao3, 5 unit, 8 checkbox, 9 box code; null
                ' fields become 0 or empty text.
                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(vRs.Fields("idProduto").Value), 0, vRs.Fields("idProduto").Value)
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(vRs.Fields("Codigo").Value), "", vRs.Fields("Codigo").Value)
                C1F1(C1F1.Rows.Count - 1, 4) = IIf(IsDBNull(vRs.Fields("Descricao3").Value), "", vRs.Fields("Descricao3").Value)
                C1F1(C1F1.Rows.Count - 1, 5) = IIf(IsDBNull(vRs.Fields("Unidade").Value), "", vRs.Fields("Unidade").Value)
                C1F1(C1F1.Rows.Count - 1, 9) = IIf(IsDBNull(vRs.Fields("CodigoCaixa").Value), "", vRs.Fields("CodigoCaixa").Value)
                ' Only a ProdutoSel of 1 shows as checked; null and any other value show
                ' unchecked.
                If IIf(IsDBNull(vRs.Fields("ProdutoSel").Value), 0, vRs.Fields("ProdutoSel").Value) = 1 Then
                    C1F1.SetCellCheck(C1F1.Rows.Count - 1, 8, CheckEnum.Checked)
                Else
                    C1F1.SetCellCheck(C1F1.Rows.Count - 1, 8, CheckEnum.Unchecked)
                End If
                C1F1.Rows(C1F1.Rows.Count - 1).Height = 45
                vRs.MoveNext()
            Loop
        End If
        vRs.Close()
        vRs = Nothing

        vDb.Close()
        vDb = Nothing

        ' Pairs with BeginUpdate above so the grid redraws once, after all rows are added.
        C1F1.EndUpdate()
    End Sub

    Private Sub C1F1_AfterEdit(sender As Object, e As RowColEventArgs) Handles C1F1.AfterEdit
        ' Only edits in the checkbox column are stored; the product id is read from column 2 of
        ' the same row.
        If e.Col = 8 Then
            Dim vProduto As Long = C1F1(e.Row, 2)
            Dim vSelezionato As CheckEnum

            vSelezionato = C1F1.GetCellCheck(e.Row, 8)
            If vSelezionato = CheckEnum.Checked Then
                CambiaEstado(vProduto, True)
            Else
                CambiaEstado(vProduto, False)
            End If
        End If
    End Sub
    Private Sub CambiaEstado(ByVal eptId As Long, ByVal eptEstado As Boolean)
        Dim vDb As ADODB.Connection
        Dim vSql As String

        vDb = ConectarDB()

        ' Writes 1 or 0 into ProdutoSel for the product, so the saved state shows again the next
        ' time Carrega loads the grid.
        vSql = "update Produtos set ProdutoSel = " & IIf(eptEstado, "1", "0") & " where idProduto = " & Str(eptId)
        vDb.Execute(vSql)
        vDb.Close()
        vDb = Nothing
    End Sub
    Private Sub C1F1_Click(sender As Object, e As EventArgs) Handles C1F1.Click

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Carrega()
    End Sub
    Private Sub TxtDescriz_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtDescriz.KeyDown
        ' The Down arrow moves focus from the search box into the grid so a result can be picked
        ' by keyboard.
        If e.KeyCode = Keys.Down Then
            Me.C1F1.Focus()
        End If
    End Sub

    Private Sub TxtDescriz_MouseDown(sender As Object, e As MouseEventArgs) Handles TxtDescriz.MouseDown

    End Sub

    Private Sub TxtDescriz_TextChanged(sender As Object, e As EventArgs) Handles TxtDescriz.TextChanged
        ' Each change of the text, including every keystroke, runs a fresh database query and
        ' rebuilds the grid.
        Carrega()
    End Sub

    Private Sub C1F1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles C1F1.KeyPress
        ' Enter in the grid confirms the current row exactly as Button1 does; that handler does
        ' not use its arguments, so Nothing is passed.
        If e.KeyChar = Chr(Keys.Enter) Then
            Me.Button1_Click(Nothing, Nothing)
        End If
    End Sub

End Class
