' Lets the user browse client, supplier and transporter records and pick one, storing the chosen
' id in vClienteSel when the form closes (0 when no row is picked or the user cancels). The caller
' sets vTipoCliente and vBuscar before the form loads. Load then fills the category list, ticks
' the type boxes and, if vBuscar is set, runs the first search. Carrega rebuilds the grid from the
' category, text and type filters, and runs again on every search text change and on Button2. The
' grid keeps each record's id in column 2, which both the selection and the column 8 check handler
' read back.
Imports ADODB
Imports C1.Win.C1FlexGrid
Public Class FrmClientes
    Public vBuscar As Boolean = False
    Public vTipoCliente As Integer = 0


#Region "Controles - Form"
    Private Sub FrmProdutos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub
    Private Sub FrmProdutos_Load(sender As Object, e As EventArgs) Handles Me.Load


        CarregaCateg()


        ' vTipoCliente 1, 2 or 3 ticks only the client, supplier or transporter box. 0 and any
        ' other value tick all three, so the first search spans every type.
        If vTipoCliente = 0 Then
            CkClientes.Checked = True
            CkFornecedores.Checked = True
            CkTransportadores.Checked = True

        ElseIf vTipoCliente = 1 Then
            CkClientes.Checked = True
            CkFornecedores.Checked = False
            CkTransportadores.Checked = False

        ElseIf vTipoCliente = 2 Then
            CkClientes.Checked = False
            CkFornecedores.Checked = True
            CkTransportadores.Checked = False


        ElseIf vTipoCliente = 3 Then
            CkClientes.Checked = False
            CkFornecedores.Checked = False
            CkTransportadores.Checked = True

        Else
            CkClientes.Checked = True
            CkFornecedores.Checked = True
            CkTransportadores.Checked = True
        End If


        ' Without vBuscar the grid stays empty until the user types or presses Button2.
        If vBuscar = True Then
            Carrega()

        End If


    End Sub

    Private Sub CarregaCateg()
        Dim Sql As String
        Dim Rec As Recordset

        Dim cb As New ArrayList


        Dim Cn As Connection = ConectarDB()
        Rec = New Recordset
        Sql = "select * from CategoriaCliente order by Categoria"
        ' The blank entry at index 0, with value 0, stands for all categories. Carrega tests
        ' SelectedIndex = 0 to leave out the category filter.
        cb.Add(New CaricaCombo(0, ""))

        ' Cursor type 1 is a keyset cursor, under which RecordCount reports the real row count
        ' rather than -1.
        Rec.Open(Sql, Cn, 1)
        If Rec.RecordCount > 0 Then
            Do While Not Rec.EOF
                ' Each entry shows the id and the name, e.g. id 4 with Categoria "Varejo" gives "4
                ' - Varejo". A null name gives "4 - ".
                cb.Add(New CaricaCombo(Rec.Fields("idCategoriaCliente").Value, ((Rec.Fields("idCategoriaCliente").Value).ToString & " - " & IIf(IsDBNull(Rec.Fields("Categoria").Value), "", Rec.Fields("Categoria").Value))))

                Rec.MoveNext()
            Loop

        End If
        Rec.Close()
        Rec = Nothing

        Cn.Close()
        Cn = Nothing


        CbCategoria.DisplayMember = "Descrizione"
        CbCategoria.ValueMember = "Valor"
        CbCategoria.DataSource = cb


    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        If C1F1.Rows.Count > 1 Then
            If C1F1.RowSel > 0 Then

                ' Column 2 holds the idClientes value written by Carrega. RowSel 0 is the header
                ' row, so only a data row yields an id.
                vClienteSel = CLng(C1F1.GetData(C1F1.RowSel, 2))


            Else
                vClienteSel = 0


            End If

        Else
            vClienteSel = 0

        End If
        Me.Close()

    End Sub
    Private Sub Carrega()

        C1F1.BeginUpdate()
        ' Clearing user data and cutting back to one row leaves only the header, so each call
        ' rebuilds the list from scratch instead of appending.
        C1F1.Clear(ClearFlags.UserData)
        C1F1.Rows.Count = 1
        C1F1.Rows(0).Height = 55

        Dim Sql As String
        Dim Rec As Recordset
        Dim Cn As Connection = ConectarDB()
        Rec = New Recordset
        Dim Cmd As New ADODB.Command
        Dim Filtro, wBusca As String
        Dim wCliente As String
        Dim wForn As String
        Dim wTransp As String

        If CbCategoria.SelectedIndex = 0 Then
            Filtro = ""
        Else
            Filtro = " and Clientes.idCategoriaCliente = " & CType(CbCategoria.SelectedItem, CaricaCombo).Valor & " "

        End If


        ' Only the trimmed text decides whether to search, but the untrimmed text goes into the
        ' parameters, so " ab" is matched as "% ab%".
        If Trim(TxtDescriz.Text) = "" Then

            wBusca = ""
        Else

            wBusca = " and (Clientes.RazaoSocial like ? or Clientes.CodigoERP like ?   or Clientes.CNPJ like ?  or Clientes.NomeFantasia like ?  or Clientes.email like ?  or Clientes.telefone like ?) "

        End If

        ' When no type box is ticked, all three parts stay empty and the type group is left out of
        ' the query, so records of every type are listed.
        If CkClientes.Checked = True Then
            wCliente = " or clientes.IsCliente = 1 "
        Else
            wCliente = ""

        End If
        If CkFornecedores.Checked = True Then
            wForn = " or clientes.IsFornecedor = 1 "
        Else
            wForn = ""

        End If
        If CkTransportadores.Checked = True Then
            wTransp = " or clientes.IsTransportador = 1 "
        Else
            wTransp = ""

        End If
        ' The type filters are joined with OR in one group, so ticking several type boxes lists
        ' records flagged as any of those types. "idclientes > 0" lets each filter start with " and".
        Sql = "select clientes.codigoERP,clientes.idClientes,Clientes.RazaoSocial,Clientes.NomeFantasia from clientes where clientes.idclientes > 0 " & Filtro & wBusca & IIf(wCliente & wForn & wTransp = "", "", " and (0 = 1" & wCliente & wForn & wTransp & ") ") & " order by clientes.razaoSocial"
        Cmd.ActiveConnection = Cn
        Cmd.CommandText = Sql
        If wBusca <> "" Then
            ' There is one parameter per ? in wBusca, in the same order. Each wraps the text in %
            ' so any column containing it matches. The loop count must follow the number of
            ' placeholders.
            For i As Integer = 1 To 6
                Cmd.Parameters.Append(Cmd.CreateParameter("p" & i, DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 100, "%" & TxtDescriz.Text & "%"))
            Next
        End If
        Rec.Open(Cmd, , 1)
        If Rec.RecordCount > 0 Then
            Do While Not Rec.EOF
                C1F1.Rows.Add()

                C1F1.SetData(C1F1.Rows.Count - 1, 2, IIf(IsDBNull(Rec.Fields("idClientes").Value), 0, Rec.Fields("idClientes").Value))
                C1F1.SetData(C1F1.Rows.Count - 1, 3, IIf(IsDBNull(Rec.Fields("CodigoERP").Value), "", Rec.Fields("CodigoERP").Value))
                ' The legal name and the trade name share one cell on two lines, which is why data
                ' rows are made 50 tall.
                C1F1.SetData(C1F1.Rows.Count - 1, 4, IIf(IsDBNull(Rec.Fields("RazaoSocial").Value), "", Rec.Fields("RazaoSocial").Value) & vbCrLf & IIf(IsDBNull(Rec.Fields("NomeFantasia").Value), "", Rec.Fields("NomeFantasia").Value))

                C1F1.Rows(C1F1.Rows.Count - 1).Height = 50

                Rec.MoveNext()
            Loop

        End If
        Rec.Close()
        Rec = Nothing
        Cn.Close()
        Cn = Nothing
        C1F1.EndUpdate()


    End Sub

    Private Sub C1F1_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles C1F1.AfterEdit
        ' Only edits to the check cell in column 8 are acted on. The row's id from column 2 and
        ' the new check state go to CambiaEstado.
        If e.Col = 8 Then


            Dim wID As Long = CLng(C1F1.GetData(e.Row, 2))


            Dim ckselecao As CheckEnum = C1F1.GetCellCheck(e.Row, 8)


            If ckselecao = CheckEnum.Checked Then
                CambiaEstado(wID, True)
            Else
                CambiaEstado(wID, False)

            End If

        End If
    End Sub

    Private Sub CambiaEstado(eptId As Long, eptEstado As Boolean)
        Dim Cn As New Connection
        Cn = ConectarDB()

        ' The flag is written as 1 or 0, and Str formats the id with a leading space for
        ' non-negative numbers.
        Dim SQL As String = "update Produtos set ProdutoSel = " & IIf(eptEstado = True, "1", "0") & " where idProduto = " & Str(eptId)
        Cn.Execute(SQL)
        Cn.Close()
        Cn = Nothing


    End Sub

    Private Sub C1F1_Click(sender As Object, e As EventArgs) Handles C1F1.Click

    End Sub

#End Region

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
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
        ' Every keystroke re-runs the full query and rebuilds the grid.
        Carrega()

    End Sub

    Private Sub C1F1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles C1F1.KeyPress
        ' Enter (character 13) on the grid confirms the current row the same way Button1 does.
        ' Button1_Click never reads its arguments, so passing Nothing works.
        If e.KeyChar = Chr(13) Then
            Button1_Click(Nothing, Nothing)

        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Closing this way sets the selection to 0 whatever row is highlighted.
        vClienteSel = 0
        Me.Close()
    End Sub
End Class
