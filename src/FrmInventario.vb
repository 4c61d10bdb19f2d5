' Windows form for moving one product's stock rows between the estoque and inventario tables, with
' a grid that shows what is currently in inventario. On load it fills the locale and product
' combos from the database. Carrega reads inventario joined to produtos, locales and pallet into
' grid C1F1. The start button moves estoque rows of the chosen locale and product into inventario,
' Button2 moves the product's inventario rows back, and Button3 deletes them. Each handler opens
' and closes its own ConectarDB connection, then reloads the grid.
Imports ADODB

Public Class FrmInventario

    ''' <summary>
    ''' Set True only while the Load handler fills the two combos, then reset to False.
    ''' </summary>
    Dim xload As Boolean
    Private Sub FrmInventario_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        xload = True
        CarregaLocale()
        CaricaProdutos()
        xload = False
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Builds one CaricaCombo per Locales row, with Valor set to idLocale and the text set to the
    ''' id, a dash and the name. For example, id 3 with a null name shows "3 - ".
    ''' </summary>
    Private Sub CarregaLocale()
        Dim xSQL As String
        Dim Parametro As New ArrayList
        Dim cn As Connection
        Dim rs As Recordset
        cn = ConectarDB()
        rs = New ADODB.Recordset
        xSQL = "select * from Locales order by Locale"
        rs.Open(xSQL, cn, CursorTypeEnum.adOpenKeyset)
        ' A keyset cursor gives a usable RecordCount, which this test and the similar ones below
        ' depend on.
        If rs.RecordCount > 0 Then
            Do While Not rs.EOF()
                Parametro.Add(New CaricaCombo(rs.Fields("idLocale").Value, rs.Fields("idLocale").Value.ToString & " - " & IIf(IsDBNull(rs.Fields("Locale").Value), "", rs.Fields("Locale").Value)))
                rs.MoveNext()
            Loop
        Else
            ' With no locales, a single entry with value 0 keeps CbLocale.SelectedItem non-null,
            ' so the casts in Carrega and BtIniciar_Click still succeed.
            Parametro.Add(New CaricaCombo(0, ""))
        End If
        rs.Close()
        rs = Nothing
        cn.Close()
        cn = Nothing
        ' DisplayMember and ValueMember are set before DataSource, so the binding uses the
        ' CaricaCombo properties from the start.
        CbLocale.DisplayMember = "Descrizione"
        CbLocale.ValueMember = "Valor"
        CbLocale.DataSource = Parametro
    End Sub

    ''' <summary>
    ''' Fills CbProduto with products sorted by description. It is headed by a placeholder at index
    ''' 0 with value 0, which the other handlers treat as "no product chosen".
    ''' </summary>
    Private Sub CaricaProdutos()

        Dim Parametro As New ArrayList
        Dim xdescrizione As String

        Dim cn As Connection
        Dim xsql As String
        Dim rs As Recordset
        cn = ConectarDB()
        xsql = "select IdProduto,Codigo,descricao from produtos order by descricao"
        rs = New ADODB.Recordset
        rs.Open(xsql, cn, CursorTypeEnum.adOpenKeyset)

        Parametro.Add(New CaricaCombo(0, "Selecionar produto"))
        If rs.RecordCount > 0 Then
            Do While Not rs.EOF()
                ' A null Codigo or Descricao becomes empty. A null code with description "X" gives
                ' " - X".
                xdescrizione = IIf(IsDBNull(rs.Fields("Codigo").Value), "", rs.Fields("Codigo").Value) & " - " & IIf(IsDBNull(rs.Fields("Descricao").Value), "", rs.Fields("Descricao").Value)
                Parametro.Add(New CaricaCombo(rs.Fields("IdProduto").Value, xdescrizione))
                rs.MoveNext()
            Loop
        End If
        rs.Close()
        rs = Nothing
        cn.Close()
        cn = Nothing

        CbProduto.DisplayMember = "Descrizione"
        CbProduto.ValueMember = "Valor"
        CbProduto.DataSource = Parametro
        CbProduto.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Reloads the grid for the selected locale. Rows.Count = 1 keeps only the header row, then one
    ''' row is appended per record, filling columns 1 to 5.
    ''' </summary>
    Private Sub Carrega()
        Dim xSQL As String
        Dim Controle As Long = 0
        Dim xanexw As String
        C1F1.BeginUpdate()
        C1F1.Clear(C1.Win.C1FlexGrid.ClearFlags.Content)
        C1F1.Rows.Count = 1
        Dim cn As Connection
        Dim rs As Recordset
        cn = ConectarDB()
        rs = New ADODB.Recordset

        ' The placeholder adds no product filter, so every product in the locale is listed.
        If CbProduto.SelectedIndex = 0 Then
            xanexw = ""
        Else
            xanexw = " and Inventario.IdProduto = " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
        End If
        Me.Cursor = Cursors.WaitCursor
        P1.Value = 0
        xSQL = "SELECT inventario.etiqueta,inventario.datahora,locales.locale,produtos.codigo,produtos.descricao,pallet.RGPallet" & vbCrLf & _
                "FROM inventario " & vbCrLf & _
                "inner join produtos on inventario.idproduto = produtos.idproduto" & vbCrLf & _
                "inner join locales on inventario.idlocale = locales.idlocale " & vbCrLf & _
                "left join pallet on inventario.idpallet = pallet.idPallet where inventario.idLocale = " & CType(CbLocale.SelectedItem, CaricaCombo).Valor & xanexw & " order by inventario.etiqueta"
        rs.Open(xSQL, cn, CursorTypeEnum.adOpenKeyset)

        ' The progress bar's Maximum is the record count. It advances once per row and is reset to
        ' 0 after the loop.
        If rs.RecordCount > 0 Then
            P1.Maximum = rs.RecordCount
            Do While Not rs.EOF()
                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 1) = IIf(IsDBNull(rs.Fields("etiqueta").Value), "", rs.Fields("etiqueta").Value)
                C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(rs.Fields("RGPallet").Value), "", rs.Fields("RGPallet").Value)
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(rs.Fields("Codigo").Value), "", rs.Fields("Codigo").Value) & " - " & IIf(IsDBNull(rs.Fields("Descricao").Value), "", rs.Fields("Descricao").Value)
                ' Null date and locale become Nothing rather than an empty string, unlike the text
                ' columns.
                C1F1(C1F1.Rows.Count - 1, 4) = IIf(IsDBNull(rs.Fields("datahora").Value), Nothing, rs.Fields("datahora").Value)
                C1F1(C1F1.Rows.Count - 1, 5) = IIf(IsDBNull(rs.Fields("locale").Value), Nothing, rs.Fields("locale").Value)
                Controle += 1
                P1.Value = Controle
                rs.MoveNext()
            Loop
        End If
        rs.Close()
        rs = Nothing
        cn.Close()
        cn = Nothing
        P1.Value = 0
        Me.Cursor = Cursors.Default
        C1F1.EndUpdate()
        ' Shows the number of rows loaded, which is 0 when the query returns nothing.
        LblQT.Text = Format(Controle, "##0")
    End Sub
    Private Sub CbProduto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbProduto.SelectedIndexChanged


    End Sub

    Private Sub BtSair_Click(sender As Object, e As EventArgs) Handles BtSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts an inventory by moving stock into inventario. The user confirms before the product
    ''' check runs, so an unselected product is reported only after "Yes".
    ''' </summary>
    Private Sub BtIniciar_Click(sender As Object, e As EventArgs) Handles BtIniciar.Click
        ''confirmar operacao
        Dim xconf As Integer
        xconf = MsgBox("Tem certeza?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical)
        If xconf <> MsgBoxResult.Yes Then Exit Sub
        If CbProduto.SelectedIndex <= 0 Then MsgBox("Selecionar um produto", MsgBoxStyle.Critical) : Exit Sub

        Dim xSQL As String
        Dim cn As Connection
        Dim rs As Recordset
        cn = ConectarDB()
        rs = New ADODB.Recordset

        ' vDataBaseTipo picks TOP 1 or LIMIT 1 syntax. Either query only tests whether any
        ' inventario row exists for the product, in any locale.
        If vDataBaseTipo = "SQLServer" Then
            xSQL = "SELECT top 1 inventario.etiqueta FROM inventario inner join produtos on inventario.idproduto = produtos.idproduto" & vbCrLf & _
                    "inner join locales on inventario.idlocale = locales.idlocale where Inventario.IdProduto = " & CType(CbProduto.SelectedItem, CaricaCombo).Valor
        Else
            xSQL = "SELECT inventario.etiqueta FROM inventario inner join produtos on inventario.idproduto = produtos.idproduto" & vbCrLf & _
                    "inner join locales on inventario.idlocale = locales.idlocale where Inventario.IdProduto = " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " limit 1"
        End If

        rs.Open(xSQL, cn, CursorTypeEnum.adOpenKeyset)
        ' A single existing row aborts the start, so a product can be in only one open inventory
        ' across all locales.
        If rs.RecordCount > 0 Then
            rs.Close()
            rs = Nothing
            cn.Close()
            cn = Nothing
            MsgBox("Inventario em processo, Finalizar a operacao de inventario antes de prosseguir", MsgBoxStyle.Critical)
            Exit Sub
        End If
        rs.Close()
        rs = Nothing
        ' The insert and delete share one transaction, so rows are neither duplicated nor lost if
        ' one statement fails. INSERT ... SELECT * needs estoque and inventario to have the same
        ' column order.
        Try
            cn.BeginTrans()
            'Transfere o estoque para inventario
            xSQL = "insert into inventario select * from estoque where idlocale = " & CType(CbLocale.SelectedItem, CaricaCombo).Valor & " and idproduto = " & CType(CbProduto.SelectedItem, CaricaCombo).Valor
            cn.Execute(xSQL)

            xSQL = "delete from estoque where idlocale = " & CType(CbLocale.SelectedItem, CaricaCombo).Valor & " and idproduto = " & CType(CbProduto.SelectedItem, CaricaCombo).Valor
            cn.Execute(xSQL)
            cn.CommitTrans()
        Catch ex As Exception
            ' On error the transaction is rolled back, the message is shown and the grid is not
            ' reloaded.
            cn.RollbackTrans()
            cn.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        cn.Close()
        cn = Nothing

        Carrega()

    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Carrega()
    End Sub

    ''' <summary>
    ''' Ends the inventory by copying every inventario row of the product back to estoque and
    ''' deleting it, inside one transaction. This ignores the selected locale.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ''confirmar operacao
        Dim xconf As Integer
        xconf = MsgBox("Tem certeza?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical)
        If xconf <> MsgBoxResult.Yes Then Exit Sub
        If CbProduto.SelectedIndex <= 0 Then MsgBox("Selecionar um produto", MsgBoxStyle.Critical) : Exit Sub
        Dim xSQL As String
        Dim cn As Connection
        Dim rs As Recordset
        cn = ConectarDB()
        rs = New ADODB.Recordset
        Try
            cn.BeginTrans()
            'Transfere a inventario para estoque
            xSQL = "insert into estoque select * from inventario  where idproduto = " & CType(CbProduto.SelectedItem, CaricaCombo).Valor
            cn.Execute(xSQL)

            xSQL = "delete from inventario where idproduto = " & CType(CbProduto.SelectedItem, CaricaCombo).Valor
            cn.Execute(xSQL)
            cn.CommitTrans()
        Catch ex As Exception
            cn.RollbackTrans()
            cn.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        cn.Close()
        cn = Nothing

        Carrega()
    End Sub

    ''' <summary>
    ''' Discards the product's inventario rows without returning them to estoque.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim xconf As Integer
        Dim xSQl As String
        xconf = MsgBox("Tem certeza?" & vbCrLf & "Essa operacao exclui definitivamente estoque em inventario", MsgBoxStyle.YesNo + MsgBoxStyle.Critical)
        If xconf <> MsgBoxResult.Yes Then Exit Sub
        If CbProduto.SelectedIndex <= 0 Then MsgBox("Selecionar um produto", MsgBoxStyle.Critical) : Exit Sub

        ' The log entry is written before the delete and uses the combo's display text, so it is
        ' recorded even if the delete later fails.
        RegistraLog("", "", "Exclusao de Inventario produto: " & CbProduto.Text, vUtente)

        Dim cn As Connection
        cn = ConectarDB()
        ' This runs without a transaction and is not filtered by locale.
        xSQl = "delete from inventario where idproduto = " & CType(CbProduto.SelectedItem, CaricaCombo).Valor
        cn.Execute(xSQl)
        cn.Close()
        cn = Nothing
        Carrega()
    End Sub

    Private Sub C1F1_Click(sender As Object, e As EventArgs) Handles C1F1.Click

    End Sub

    ''' <summary>
    ''' Row 0 is the header, so only data rows copy their label (column 1) and pallet code (column
    ''' 2) into the text boxes.
    ''' </summary>
    Private Sub C1F1_RowColChange(sender As Object, e As EventArgs) Handles C1F1.RowColChange
        If C1F1.Row > 0 Then
            TxtRGProduto.Text = C1F1(C1F1.Row, 1)
            TxtRgPallet.Text = C1F1(C1F1.Row, 2)
        End If
    End Sub
End Class
