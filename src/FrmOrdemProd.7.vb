' Event handlers and a loader for a production-order form, all working against the database
' through ADODB. CarregaComposto fills grid C1F2 with the selected product's raw materials and
' shows their total cost. That quantity is scaled by the planned quantity, and also by the
' packaging quantity when a packaging is chosen. The other handlers open dialogs for storage
' locations, blocks and unblocking, create or delete production lines, build a lot code and finish
' an order, then reload the affected combo or order data. Each database handler opens its own
' connection through ConectarDB and closes it itself, and deletes run only after a query finds no
' order still referencing the row.
Imports ADODB
Partial Public Class FrmOrdemProd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs two queries on one connection: first the product's QtEmbalagem, then its composition
    ''' rows joined to MateriaPrima in idProdutoComposto order, writing one grid row per material
    ''' and summing cost into xVTot.
    ''' </summary>
    Private Sub CarregaComposto()
        Dim vNomeTabela As String
        Dim xcn1 As ADODB.Connection
        xcn1 = ConectarDB()
        ' BeginUpdate holds redraw until EndUpdate after the loop; clearing content and setting
        ' Rows.Count to 1 leaves only the header row, so repeated calls never append to old data.
        C1F2.BeginUpdate()
        C1F2.Clear(C1.Win.C1FlexGrid.ClearFlags.Content)
        C1F2.Rows.Count = 1

        Dim xEmb As Double

        Dim xRec As ADODB.Recordset
        xRec = New ADODB.Recordset

        vNomeTabela = "select QtEmbalagem from produtos where idProduto = " & CType(CbProduto.SelectedItem, CaricaCombo).Valor

        xRec.Open(vNomeTabela, xcn1, CursorTypeEnum.adOpenKeyset)

        ' A missing product row or a null QtEmbalagem gives xEmb = 0, so when a packaging is
        ' selected every quantity and cost below comes out 0.
        If xRec.RecordCount > 0 Then
            xEmb = IIf(IsDBNull(xRec.Fields("QtEmbalagem").Value) = True, 0, xRec.Fields("QtEmbalagem").Value)
        Else
            xEmb = 0
        End If
        xRec.Close()

        xRec = Nothing

        Dim xVTot As Double = 0

        xRec = New ADODB.Recordset
        vNomeTabela = "select produtocomposto.idprodutocomposto,produtocomposto.Quant," &
                      "MateriaPrima.Codigo,MateriaPrima.Descricao,MateriaPrima.UnidadeMis,MateriaPrima.ValorCusto " &
                      "from produtocomposto inner join MateriaPrima on produtocomposto.idMateriaPrima = MateriaPrima.idMateriaPrima " &
                      "where idProduto = " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " order by idProdutoComposto"
        xRec.Open(vNomeTabela, xcn1, CursorTypeEnum.adOpenKeyset)

        If xRec.RecordCount > 0 Then
            Do While xRec.EOF = False
                C1F2.Rows.Add()
                ' Columns 1 to 4 hold idProdutoComposto, Codigo, Descricao and UnidadeMis, with
                ' nulls mapped to 0 or an empty string.
                C1F2(C1F2.Rows.Count - 1, 1) = IIf(IsDBNull(xRec.Fields("idProdutoComposto").Value) = True, 0, xRec.Fields("idProdutoComposto").Value)
                C1F2(C1F2.Rows.Count - 1, 2) = IIf(IsDBNull(xRec.Fields("Codigo").Value) = True, "", xRec.Fields("Codigo").Value)
                C1F2(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(xRec.Fields("Descricao").Value) = True, "", xRec.Fields("Descricao").Value)
                C1F2(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(xRec.Fields("UnidadeMis").Value) = True, "", xRec.Fields("UnidadeMis").Value)
                ' A packaging value of 0 scales by units only. Example: Quant 0.5 and C1QtPrevista
                ' 100 give 50 in column 5; with ValorCusto 2.00, column 6 and the amount added to
                ' xVTot are 100.
                If CType(CbEmbalagem.SelectedItem, CaricaCombo).Valor = 0 Then
                    C1F2(C1F2.Rows.Count - 1, 5) = IIf(IsDBNull(xRec.Fields("Quant").Value) = True, 0, xRec.Fields("Quant").Value) * C1QtPrevista.Value
                    C1F2(C1F2.Rows.Count - 1, 6) = IIf(IsDBNull(xRec.Fields("Quant").Value) = True, 0, xRec.Fields("Quant").Value) * C1QtPrevista.Value * IIf(IsDBNull(xRec.Fields("ValorCusto").Value) = True, 0, xRec.Fields("ValorCusto").Value)
                    xVTot = xVTot + (IIf(IsDBNull(xRec.Fields("Quant").Value) = True, 0, xRec.Fields("Quant").Value) * C1QtPrevista.Value * IIf(IsDBNull(xRec.Fields("ValorCusto").Value) = True, 0, xRec.Fields("ValorCusto").Value))
                Else
                    ' With a packaging chosen, xEmb multiplies in too. With the same numbers and
                    ' QtEmbalagem 12, the quantity is 600 and the cost is 1200.
                    C1F2(C1F2.Rows.Count - 1, 5) = IIf(IsDBNull(xRec.Fields("Quant").Value) = True, 0, xRec.Fields("Quant").Value) * C1QtPrevista.Value * xEmb
                    C1F2(C1F2.Rows.Count - 1, 6) = IIf(IsDBNull(xRec.Fields("Quant").Value) = True, 0, xRec.Fields("Quant").Value) * xEmb * C1QtPrevista.Value * IIf(IsDBNull(xRec.Fields("ValorCusto").Value) = True, 0, xRec.Fields("ValorCusto").Value)
                    xVTot = xVTot + (IIf(IsDBNull(xRec.Fields("Quant").Value) = True, 0, xRec.Fields("Quant").Value) * xEmb * C1QtPrevista.Value * IIf(IsDBNull(xRec.Fields("ValorCusto").Value) = True, 0, xRec.Fields("ValorCusto").Value))
                End If
                xRec.MoveNext()
            Loop
        End If
        xRec.Close()
        xRec = Nothing
        C1F2.EndUpdate()
        ' The total is written as currency with two decimals after the grid is redrawn.
        LblCustoTot.Text = Format(xVTot, "C2")
        xcn1.Close()
        xcn1 = Nothing
    End Sub

    ''' <summary>
    ''' Opens FrmLocais modally with xIdLocale 0 rather than a selected id, then reloads the locale
    ''' combo so any change made in the dialog shows up.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim frm1 As New FrmLocais
        frm1.xIdLocale = 0
        frm1.ShowDialog()
        CarregaLocale()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Index 0 is rejected just like -1, so the first combo entry counts as no selection.
        If CbLocale.SelectedIndex > 0 = False Then
            MsgBox("Selecionar um local de estocagem", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim frm1 As New FrmLocais
        ' Passes the selected locale's id, so the dialog works on that existing locale.
        frm1.xIdLocale = CType(CbLocale.SelectedItem, CaricaCombo).Valor
        frm1.ShowDialog()
        CarregaLocale()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim vNomeTabela As String
        If CbLocale.SelectedIndex > 0 = False Then
            MsgBox("Selecionar um local", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim vRetorno As Integer

        vRetorno = MsgBox("Tem certeza?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo)

        If vRetorno <> vbYes Then
            Exit Sub
        End If

        Dim xcn1 As ADODB.Connection
        xcn1 = ConectarDB()
        Dim xrec As ADODB.Recordset
        xrec = New ADODB.Recordset

        ' Only existence matters, so one row is enough. SQL Server needs TOP 1, while MySQL and
        ' any other database type use LIMIT 1.
        If vDataBaseTipo = "MySQL" Then
            vNomeTabela = "select idOrdemProd from ordemprod where idLocale = " & CType(CbLocale.SelectedItem, CaricaCombo).Valor & " limit 1"
        ElseIf vDataBaseTipo = "SQLServer" Then
            vNomeTabela = "select top 1 idOrdemProd from ordemprod where idLocale = " & CType(CbLocale.SelectedItem, CaricaCombo).Valor & " "
        Else
            vNomeTabela = "select idOrdemProd from ordemprod where idLocale = " & CType(CbLocale.SelectedItem, CaricaCombo).Valor & " limit 1"
        End If

        xrec.Open(vNomeTabela, xcn1, CursorTypeEnum.adOpenKeyset)

        ' A production order that still uses this locale blocks the delete; the recordset and
        ' connection are released before exiting.
        If xrec.RecordCount > 0 Then
            MsgBox("Impossivel cancelar", MsgBoxStyle.Critical)
            xrec.Close()
            xrec = Nothing
            xcn1.Close()
            xcn1 = Nothing
            Exit Sub
        End If
        xrec.Close()
        xrec = Nothing

        vNomeTabela = "delete from Locales where idLocale = " & CType(CbLocale.SelectedItem, CaricaCombo).Valor
        xcn1.Execute(vNomeTabela)
        xcn1.Close()
        xcn1 = Nothing
        CarregaLocale()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Users with vNivel below 4 cannot add lines.
        If vNivel < 4 Then
            MsgBox("Usuario nao habilitado", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim vResp As String
        Dim vNomeTabela As String

        vResp = InputBox("Digitar nome nova linha", "Nova linha")

        ' An empty reply, which is also what InputBox returns on Cancel, ends the handler without
        ' touching the database.
        If vResp = "" Then
            Exit Sub
        End If

        ' The 50-character cap matches the size of the adVarWChar parameters used in both the
        ' duplicate check and the insert.
        If vResp.Length > 50 Then
            MsgBox("Digitar menos dados", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim xcn1 As ADODB.Connection
        xcn1 = ConectarDB()
        Dim xrec As ADODB.Recordset
        xrec = New ADODB.Recordset

        ' The name goes in through a ? parameter, and a matching row means the line already
        ' exists, so nothing is inserted.
        vNomeTabela = "select idlinhaProd from LinhaPRod  where linha = ?"

        Dim xCmd As ADODB.Command
        xCmd = New ADODB.Command
        xCmd.ActiveConnection = xcn1
        xCmd.CommandText = vNomeTabela
        xCmd.Parameters.Append(xCmd.CreateParameter("linha", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 50, vResp))

        ' The recordset takes its connection from the command's ActiveConnection, so no connection
        ' argument is given.
        xrec.Open(xCmd, , CursorTypeEnum.adOpenKeyset)

        If xrec.RecordCount > 0 Then
            xrec.Close()
            xrec = Nothing
            xCmd = Nothing
            xcn1.Close()
            xcn1 = Nothing
            MsgBox("Ja existente", MsgBoxStyle.Critical)
            Exit Sub
        End If
        xrec.Close()
        xrec = Nothing

        vNomeTabela = "insert into LinhaProd (Linha) values (?)"
        ' A fresh Command is built for the insert on the same still-open connection, which is
        ' closed only afterwards.
        xCmd = New ADODB.Command
        xCmd.ActiveConnection = xcn1
        xCmd.CommandText = vNomeTabela
        xCmd.Parameters.Append(xCmd.CreateParameter("linha", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 50, vResp))
        xCmd.Execute()
        xCmd = Nothing

        xcn1.Close()
        xcn1 = Nothing

        ' Reloads the line combo so the new line can be picked at once.
        CaricaLinhaProd()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If vNivel < 4 Then
            MsgBox("Usuario nao habilitado", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim vNomeTabela As String
        Dim xcn1 As ADODB.Connection
        xcn1 = ConectarDB()
        Dim xRec As ADODB.Recordset
        xRec = New ADODB.Recordset

        ' Only orders with idStatusOP = 1 on this line block its deletion. Orders in other
        ' statuses do not stop the delete.
        If vDataBaseTipo = "MySQL" Then
            vNomeTabela = "select idOrdemPRod from OrdemProd  where IdlinhaProd = " & CType(CbLinhaProd.SelectedItem, CaricaCombo).Valor & " and idStatusOP = 1 limit 1"
        ElseIf vDataBaseTipo = "SQLServer" Then
            vNomeTabela = "select top 1 idOrdemPRod from OrdemProd  where IdlinhaProd = " & CType(CbLinhaProd.SelectedItem, CaricaCombo).Valor & " and idStatusOP = 1 "
        Else
            vNomeTabela = "select idOrdemPRod from OrdemProd  where IdlinhaProd = " & CType(CbLinhaProd.SelectedItem, CaricaCombo).Valor & " and idStatusOP = 1 limit 1"
        End If

        xRec.Open(vNomeTabela, xcn1, CursorTypeEnum.adOpenKeyset)

        If xRec.RecordCount > 0 Then
            xRec.Close()
            xRec = Nothing
            xcn1.Close()
            xcn1 = Nothing
            MsgBox("Impossivel cancelar", MsgBoxStyle.Critical)
            Exit Sub
        End If
        xRec.Close()
        xRec = Nothing

        vNomeTabela = "delete from LinhaProd where idLinhaProd = " & CType(CbLinhaProd.SelectedItem, CaricaCombo).Valor
        xcn1.Execute(vNomeTabela)

        xcn1.Close()
        xcn1 = Nothing

        CaricaLinhaProd()
    End Sub

    Private Sub C1F4_Click(sender As Object, e As EventArgs) Handles C1F4.Click
        ' Only clicks in column 0 act. The header cell adds a block to the current order through
        ' FrmBloqueio and needs level 4 and a loaded order. A data row opens FrmChangeBloqueio.
        ' Either way the order data is reloaded afterwards.
        If C1F4.MouseCol = 0 Then
            If C1F4.MouseRow = 0 Then
                If vNivel < 4 Then
                    MsgBox("Usuario nao habilitado", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                If xIdOrdemProd > 0 = False Then
                    MsgBox("Selecionar uma OP", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                Dim frm1 As New FrmBloqueio
                frm1.vAtualizar = False
                frm1.yIdOrdemProd = xIdOrdemProd
                frm1.ShowDialog()
                CarregaDadosOrdemProd(xIdOrdemProd)
            ElseIf C1F4.MouseRow > 0 Then
                Dim vIdBloqueio As Long = 0
                ' The block id comes from column 1 of the grid's current row.
                vIdBloqueio = C1F4(C1F4.Row, 1)
                Dim frm1 As New FrmChangeBloqueio
                frm1.yIdBloqueio = vIdBloqueio
                frm1.ShowDialog()
                CarregaDadosOrdemProd(xIdOrdemProd)
            End If
        End If
    End Sub

    Private Sub BtAuto_Click(sender As Object, e As EventArgs) Handles BtAuto.Click
        Dim vRet As String
        If vTipoLote = "1" Then
            If CbLinhaProd.SelectedIndex > 0 = False Then
                MsgBox("Selecionar uma linha de producao", MsgBoxStyle.Critical)
                Exit Sub
            End If
            vRet = vStringaIniLote & CType(CbLinhaProd.SelectedItem, CaricaCombo).Valor.ToString & Format(GetDiasNoAno(DtDataOp.Value, "d"), "000") & Format(DtDataOp.Value, "yy")
        ElseIf vTipoLote = "2" Then
            ' Type "2" leaves out the line, so no line selection is required; it separates the
            ' three-digit number from the four-digit year with a slash.
            vRet = vStringaIniLote & Format(GetDiasNoAno(DtDataOp.Value, "d"), "000") & "/" & Format(DtDataOp.Value, "yyyy")
        Else
            vRet = vStringaIniLote & CType(CbLinhaProd.SelectedItem, CaricaCombo).Valor.ToString & Format(GetDiasNoAno(DtDataOp.Value, "d"), "000") & Format(DtDataOp.Value, "yy")
        End If
        TxtLote.Text = vRet
    End Sub

    Private Sub CkPaletizar_CheckedChanged(sender As Object, e As EventArgs) Handles CkPaletizar.CheckedChanged
        ' The pallet label combo and its caption are visible only while palletizing is checked.
        If CkPaletizar.Checked = True Then
            Label12.Visible = True
            CbEtiquetasPallet.Visible = True
        Else
            Label12.Visible = False
            CbEtiquetasPallet.Visible = False
        End If
    End Sub

    Private Sub BtDesbloqueio_Click(sender As Object, e As EventArgs) Handles BtDesbloqueio.Click
        Dim vTemBloqueio As Boolean = False
        Dim vTemSel As Boolean = False
        ' The first pass only validates. Column 8 holds the selection checkbox and column 7 the
        ' status, so any checked row already "DESBLOQUEADO" aborts, and at least one checked row
        ' is required.
        For i As Integer = 1 To C1F4.Rows.Count - 1
            If C1F4.GetCellCheck(i, 8) = C1.Win.C1FlexGrid.CheckEnum.Checked Then
                vTemSel = True
                If C1F4(i, 7) = "DESBLOQUEADO" Then
                    vTemBloqueio = True
                    Exit For
                End If
            End If
        Next
        If vTemBloqueio = True Then
            MsgBox("Selecionar somente os bloqueados", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If vTemSel = False Then
            MsgBox("Selecionar um ou mais bloqueios", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim xIdBloqueio As Long
        Dim frm1 As New FrmDesbloqueioM
        frm1.C1F1.Clear(C1.Win.C1FlexGrid.ClearFlags.Content)
        frm1.C1F1.Rows.Count = 1
        ' The second pass copies the block id from column 1 and column 3 of each checked row into
        ' FrmDesbloqueioM's emptied grid before showing it.
        For i As Integer = 1 To C1F4.Rows.Count - 1
            If C1F4.GetCellCheck(i, 8) = C1.Win.C1FlexGrid.CheckEnum.Checked Then
                xIdBloqueio = C1F4(i, 1)
                frm1.C1F1.Rows.Add()
                frm1.C1F1(frm1.C1F1.Rows.Count - 1, 1) = xIdBloqueio
                frm1.C1F1(frm1.C1F1.Rows.Count - 1, 2) = C1F4(i, 3)
            End If
        Next
        frm1.ShowDialog()
        ' Reloads the order so the grid shows the new block states.
        CarregaDadosOrdemProd(xIdOrdemProd)
    End Sub

    Private Sub BtFinalizar_Click(sender As Object, e As EventArgs) Handles BtFinalizar.Click
        Dim vRetorno As Integer

        ' Confirmation is asked before the check that an order is loaded.
        vRetorno = MsgBox("Tem certeza? ", MsgBoxStyle.Critical + MsgBoxStyle.YesNo)

        If vRetorno <> vbYes Then
            Exit Sub
        End If
        If xIdOrdemProd > 0 = False Then
            MsgBox("Selecionar uma OP", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim xcn1 As ADODB.Connection
        Dim vNomeTabela As String
        xcn1 = ConectarDB()

        ' Status 3 is written directly. Str puts a leading space before positive numbers, which
        ' the SQL statement tolerates.
        vNomeTabela = "update OrdemProd set idStatusOp = 3 where idOrdemProd = " & Str(xIdOrdemProd)
        xcn1.Execute(vNomeTabela)

        xcn1.Close()
        xcn1 = Nothing

        ' Logs the action with the order id and vUtente, then reloads the order so the new status
        ' is shown.
        RegistraLog("", "", "Finalizou ordem de producao: " & xIdOrdemProd, vUtente)

        CarregaDadosOrdemProd(xIdOrdemProd)
    End Sub
End Class
