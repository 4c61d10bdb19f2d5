' Lets the user search the MateriaPrima table by category and by text, show the matches in the
' C1F1 grid and store the chosen row's id in vMateriaPrimaSel before closing. Load fills the
' category combo, then runs the search only if vBuscar was set beforehand. Typing, changing
' category or clicking Button2 rebuilds the grid through Carrega, which opens and closes its own
' connection each time. Button1 or Enter in the grid reads the selected row's column 2.
Imports ADODB
Imports C1.Win.C1FlexGrid
Public Class FrmMateriaPrima
    ''' <summary>
    ''' Must be set before the form loads; when False the grid stays empty until the user types or
    ''' picks a category.
    ''' </summary>
    Public vBuscar As Boolean = False
    ''' <summary>
    ''' True only while loading, so the SelectedIndexChanged raised by binding the combo does not
    ''' run Carrega early.
    ''' </summary>
    Dim xLoad As Boolean
    Private Sub FrmProdutos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub
    Private Sub FrmProdutos_Load(sender As Object, e As EventArgs) Handles Me.Load
        xLoad = True
        CaricaCategorias()
        If vBuscar Then Carrega()
        xLoad = False
    End Sub
    Private Sub CaricaCategorias()
        Dim MyCBLinhasTipos As New ArrayList
        Dim xDesc As String
        Dim MyConn As ADODB.Connection = ConectarDB()
        Dim MyCmd As String = "select idCategoria,descricao from Categoria order by descricao"
        Dim MyR As Recordset
        MyR = New Recordset
        MyR.Open(MyCmd, MyConn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)

        ' Entry 0 is a blank item with value 0; Carrega reads SelectedIndex 0 as "no category
        ' filter".
        MyCBLinhasTipos.Add(New CaricaCombo(0, ""))
        If MyR.RecordCount > 0 Then
            While Not MyR.EOF
                xDesc = IIf(IsDBNull(MyR.Fields("Descricao").Value),
                              "",
                              MyR.Fields("Descricao").Value)
                MyCBLinhasTipos.Add(New CaricaCombo(MyR.Fields("idCategoria").Value, xDesc))
                MyR.MoveNext()
            End While
        End If
        MyR.Close()
        MyR = Nothing
        MyConn.Close()
        MyConn = Nothing
        ' These strings must match the property names on CaricaCombo, or the combo shows and
        ' returns the wrong values.
        CbCategoria.DisplayMember = "Descrizione"
        CbCategoria.ValueMember = "Valor"

        CbCategoria.DataSource = MyCBLinhasTipos
        CbCategoria.SelectedIndex = 0
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Row 0 is the header, so a count above 1 means at least one data row and RowSel > 0 means
        ' a data row is selected; otherwise 0 is stored to mean nothing was chosen.
        If C1F1.Rows.Count > 1 Then
            If C1F1.RowSel > 0 Then
                vMateriaPrimaSel = C1F1(C1F1.RowSel, 2)
            Else
                vMateriaPrimaSel = 0
            End If
        Else
            vMateriaPrimaSel = 0
        End If
        Close()
    End Sub
    ''' <summary>
    ''' Resets the grid to its header row, builds the WHERE clause from the combo and text box, then
    ''' adds one 45-pixel row per record. For example, category value 7 and text "ab" produce "...
    ''' idMateriaPrima &gt; 0 and MateriaPrima.idCategoria = 7 and (MateriaPrima.Descricao like
    ''' '%ab%' or MateriaPrima.Codigo like '%ab%') order by MateriaPrima.descricao".
    ''' </summary>
    Private Sub Carrega()
        Dim xsql As String
        Dim xsql1 As String
        Dim xsql2 As String
        Dim MyConn As ADODB.Connection = Nothing
        Dim MyR As Recordset = Nothing
        C1F1.BeginUpdate()
        Try
        C1F1.Clear(ClearFlags.UserData)
        C1F1.Rows.Count = 1

        C1F1.SetCellImage(0, 0, My.Resources.add2)
        C1F1.Rows(0).Height = 55

        MyConn = ConectarDB()
        MyR = New Recordset


        If Me.CbCategoria.SelectedIndex = 0 Then
            xsql1 = ""
        Else
            xsql1 = " and MateriaPrima.idCategoria = " &
                CType(CbCategoria.SelectedItem, CaricaCombo).Valor & " "
        End If
        If Trim(Me.TxtDescriz.Text) = "" Then
            xsql2 = ""
        Else
            xsql2 = " and (MateriaPrima.Descricao like '%" + DoubleApice(TxtDescriz.Text) +
                    "%' or MateriaPrima.Codigo like '%" + DoubleApice(TxtDescriz.Text) +
                    "%') "
        End If
        xsql = "select MateriaPrima.codigo,MateriaPrima.IdMateriaPrima,MateriaPrima.descricao,MateriaPrima.UnidadeMis from MateriaPrima where MateriaPrima.idMateriaPrima > 0 " +
               xsql1 + xsql2 + " order by MateriaPrima.descricao"


        MyR.Open(xsql, MyConn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)

        If MyR.RecordCount > 0 Then
            While Not MyR.EOF
                ' PERCORRO TABELAS E CARREGO ELEMENTOS
                C1F1.Rows.Add()
                ' Column 2 holds the id that Button1_Click returns; a null id becomes 0, which
                ' reads the same as no selection.
                C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(MyR.Fields("IdMateriaPrima").Value), 0, MyR.Fields("IdMateriaPrima").Value)
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(MyR.Fields("Codigo").Value),
                                        "", MyR.Fields("Codigo").Value)
                C1F1(C1F1.Rows.Count - 1, 4) = IIf(IsDBNull(MyR.Fields("Descricao").Value),
                                                    "",
                                                    MyR.Fields("Descricao").Value)
                C1F1(C1F1.Rows.Count - 1, 5) = IIf(IsDBNull(MyR.Fields("UnidadeMis").Value),
                                                    "",
                                                    MyR.Fields("UnidadeMis").Value)
                C1F1.Rows(C1F1.Rows.Count - 1).Height = 45
                MyR.MoveNext()
            End While
        End If
        MyR.Close()
        MyR = Nothing
        MyConn.Close()
        MyConn = Nothing
        Finally
            ' The normal path has already closed both objects and set them to Nothing, so these
            ' checks only act when an exception skipped that path; EndUpdate always runs, so the
            ' grid repaints even if the query fails.
            If MyR IsNot Nothing AndAlso MyR.State <> ObjectStateEnum.adStateClosed Then MyR.Close()
            If MyConn IsNot Nothing AndAlso MyConn.State <> ObjectStateEnum.adStateClosed Then MyConn.Close()
            C1F1.EndUpdate()
        End Try
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs)
        Carrega()
    End Sub

    Private Sub TxtDescriz_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtDescriz.KeyDown
        If e.KeyCode = Keys.Down Then
            C1F1.Focus()
        End If
    End Sub

    Private Sub TxtDescriz_MouseDown(sender As Object, e As MouseEventArgs) Handles TxtDescriz.MouseDown

    End Sub

    Private Sub TxtDescriz_TextChanged(sender As Object, e As EventArgs) Handles TxtDescriz.TextChanged
        ' The query is rerun on every keystroke, including when the text is cleared, which lists
        ' all rows again.
        Carrega()

    End Sub

    Private Sub C1F1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles C1F1.KeyPress
        ' Enter in the grid selects and closes, the same as Button1.
        If e.KeyChar = ChrW(Keys.Return) Then
            Button1_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub CbCategoria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbCategoria.SelectedIndexChanged
        If Not xLoad Then Carrega()
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        Carrega()
    End Sub
End Class
