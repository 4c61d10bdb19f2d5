' Backs a production order form: deleting an order, keeping the grid of additional fields for
' production records, filling the product and packaging combos, and listing the labels already
' produced for the order. Every routine opens its own connection through ConectarDB, runs text SQL
' built by concatenation, and closes the connection before it returns or exits. The current order
' is read from the shared field xIdOrdemProd, and the user level vNivel gates the destructive
' actions. Flags such as xLoad and xAdd switch off or on reactions to control events while the
' form is being filled or edited.
Imports ADODB
Imports C1.Win.C1FlexGrid

Partial Public Class FrmOrdemProd
    Inherits System.Windows.Forms.Form


    Private Sub BtExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtExcluir.Click
        ' A value of zero or less means no order is loaded, so the click does nothing.
        If xIdOrdemProd > 0 Then

            ' Deleting an order needs user level 3 or higher, while editing the additional fields
            ' below needs level 4.
            If vNivel < 3 Then
                MsgBox("Usuario nao habilitado", MsgBoxStyle.Critical)
                Return
            End If

            Dim vResp As Integer = MsgBox("Tem certeza?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo)
            If vResp <> MsgBoxResult.Yes Then
                Exit Sub
            End If


            Dim cn As Connection = ConectarDB()
            Dim rs As New Recordset
            Dim sql As String

            ' Any database type other than SQL Server gets the LIMIT syntax, so the MySQL and the
            ' fallback branches build the same query. Str puts a leading space before a positive
            ' number, so id 12 becomes "... idOrdemProd =  12".
            If vDataBaseTipo = "MySQL" Then
                sql = "select etiqueta from producao where idOrdemProd = " & Str(xIdOrdemProd) & " limit 1"
            ElseIf vDataBaseTipo = "SQLServer" Then
                sql = "select top 1 etiqueta from producao where idOrdemProd = " & Str(xIdOrdemProd)
            Else
                sql = "select etiqueta from producao where idOrdemProd = " & Str(xIdOrdemProd) & " limit 1"
            End If


            ' A keyset cursor is used so that RecordCount gives a real count; one matching row is
            ' enough to block the deletion.
            rs.Open(sql, cn, CursorTypeEnum.adOpenKeyset)
            If rs.RecordCount > 0 Then
                rs.Close()
                rs = Nothing
                cn.Close()
                cn = Nothing
                MsgBox("Existe producao ativa, impossivel cancelar", MsgBoxStyle.Critical)
                Exit Sub
            End If
            rs.Close()
            rs = Nothing

            ' The same check is repeated on producaoarc, so an order with archived production is
            ' refused just like one with live production.
            rs = New Recordset
            If vDataBaseTipo = "MySQL" Then
                sql = "select etiqueta from producaoarc where idOrdemProd = " & Str(xIdOrdemProd) & " limit 1"
            ElseIf vDataBaseTipo = "SQLServer" Then
                sql = "select top 1 etiqueta from producaoarc where idOrdemProd = " & Str(xIdOrdemProd) & " "
            Else
                sql = "select etiqueta from producaoarc where idOrdemProd = " & Str(xIdOrdemProd) & " limit 1"
            End If
            rs.Open(sql, cn, CursorTypeEnum.adOpenKeyset)
            If rs.RecordCount > 0 Then
                rs.Close()
                rs = Nothing
                cn.Close()
                cn = Nothing
                MsgBox("Existe producao ativa, impossivel cancelar", MsgBoxStyle.Critical)
                Exit Sub
            End If
            rs.Close()
            rs = Nothing


            ' The deletes run only after both checks find no rows. The order row goes first, then
            ' its Bloqueios rows, with no transaction around the two statements.
            sql = "delete from OrdemProd where idOrdemProd = " & Str(xIdOrdemProd)
            cn.Execute(sql)

            sql = "delete from Bloqueios where idOrdemProd = " & Str(xIdOrdemProd)
            cn.Execute(sql)


            cn.Close()
            cn = Nothing
            MsgBox("Excluido", MsgBoxStyle.Information)

            ' Limpar runs only after a successful delete, never on a refusal or a "No" answer.
            Limpar()
        End If

    End Sub

    Private Sub C1F3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1F3.Click
        ' Only clicks in column 0 do anything. On the header row that column shows the add image,
        ' and on data rows it shows the delete image set by AtualizarCamposAdd.
        If C1F3.MouseCol = 0 Then
            If C1F3.MouseRow = 0 Then
                If vNivel < 4 Then
                    MsgBox("Usuario nao habilitado", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                ' While the add button reads "Salvar" an edit is in progress, so defining a new
                ' field is not allowed.
                If BtAdicionar.Text = "Salvar" Then
                    Exit Sub
                End If
                Dim vForm As New FrmAddDadoAdicional
                vForm.vTabella = "Producao"
                vForm.ShowDialog()
                ' After the dialog closes the grid is rebuilt and the loaded order is read again,
                ' so the new field's value cell shows up without a manual refresh.
                AtualizarCamposAdd("Producao")
                If xIdOrdemProd > 0 Then
                    CarregaDadosOrdemProd(xIdOrdemProd)
                End If
            ElseIf C1F3.MouseRow > 0 Then
                If vNivel < 4 Then
                    MsgBox("Usuario nao habilitado", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                Dim vId As String
                ' The id comes from column 1 of the grid's current row, not from MouseRow.
                vId = C1F3(C1F3.Row, 1)
                DeletaCamposAdd(CLng(vId))
                AtualizarCamposAdd("Producao")
                If xIdOrdemProd > 0 Then
                    CarregaDadosOrdemProd(xIdOrdemProd)
                End If
            End If
        End If
    End Sub
    Private Sub AtualizarCamposAdd(eptTAbella As String)
        Dim cn As Connection = ConectarDB()
        ' Setting the row count to 1 keeps only the header row. The add image is put back at (0,0)
        ' on every rebuild.
        C1F3.Clear(ClearFlags.UserData)
        C1F3.BeginUpdate()
        C1F3.Rows.Count = 1
        C1F3.SetCellImage(0, 0, My.Resources.add2)
        Dim rs As New Recordset
        Dim sql As String
        sql = "select * from dadosAdd where Tabella = '" & DoubleApice(eptTAbella) & "' order by descricao"
        rs.Open(sql, cn, CursorTypeEnum.adOpenKeyset)
        If rs.RecordCount > 0 Then
            Do While rs.EOF = False
                C1F3.Rows.Add()
                ' Grid columns are: 0 the delete image, 1 the dadosAdd id, 2 the description, 3
                ' the value cell, and 4 the raw TipoCampo text.
                C1F3(C1F3.Rows.Count - 1, 1) = IIf(IsDBNull(rs("idDadosAdd").Value), 0, rs("idDadosAdd").Value)
                C1F3(C1F3.Rows.Count - 1, 2) = IIf(IsDBNull(rs("Descricao").Value), "", rs("Descricao").Value)
                Dim vTipo As String = IIf(IsDBNull(rs("TipoCampo").Value), "", rs("TipoCampo").Value)
                Dim vFormato As String = IIf(IsDBNull(rs("Formato").Value), "", rs("Formato").Value)
                C1F3(C1F3.Rows.Count - 1, 4) = vTipo
                ' Styles are named after the type and format, so fields of the same type and
                ' format share one style.
                ' LongText and any unknown type are handled as left-aligned strings.
                Dim vNomeStyle As String = vTipo & "|" & vFormato
                ' For example, TipoCampo "Double" with Formato "N2" gives a style named
                ' "Double|N2" with DataType Double and Format "N2". Only column 3 of that row gets
                ' the style.
                Dim s As CellStyle = C1F3.Styles.Add(vNomeStyle)
                If vTipo = "String" Then
                    s.DataType = System.Type.GetType("System.String")
                    s.TextAlign = TextAlignEnum.LeftCenter
                ElseIf vTipo = "Int32" Then
                    s.DataType = System.Type.GetType("System.Int32")
                    s.TextAlign = TextAlignEnum.LeftCenter
                ElseIf vTipo = "Double" Then
                    s.DataType = System.Type.GetType("System.Double")
                    s.TextAlign = TextAlignEnum.LeftCenter
                ElseIf vTipo = "DateTime" Then
                    s.DataType = System.Type.GetType("System.DateTime")
                    s.TextAlign = TextAlignEnum.LeftCenter
                ElseIf vTipo = "LongText" Then
                    s.DataType = System.Type.GetType("System.String")
                    s.TextAlign = TextAlignEnum.LeftCenter
                Else
                    s.DataType = System.Type.GetType("System.String")
                    s.TextAlign = TextAlignEnum.LeftCenter
                End If
                ' An empty Formato leaves the style's Format untouched, so the cell shows the
                ' type's default text.
                If vFormato <> "" Then
                    s.Format = vFormato
                End If
                C1F3.SetCellStyle(C1F3.Rows.Count - 1, 3, C1F3.Styles(vNomeStyle))
                C1F3.SetCellImage(C1F3.Rows.Count - 1, 0, My.Resources.delete2)
                rs.MoveNext()
            Loop
        End If
        rs.Close()
        rs = Nothing
        C1F3.EndUpdate()
        cn.Close()
        cn = Nothing
    End Sub


    Private Sub TxtRefer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtNumeroOP.TextChanged
        ' The change counts as an edit only while xAdd is set. Text changes made outside that
        ' mode, such as loading an order, do not mark the form as changed.
        If xAdd Then
            xAlterou = True
        End If
    End Sub
    Private Sub DeletaCamposAdd(eptId As Long)
        Dim cn As Connection = ConectarDB()
        Dim rs As Recordset
        Dim sql As String
        Dim vCampo As String = ""
        Dim vTAbella As String = ""


        rs = New Recordset
        sql = "select NomeCampo,Tabella from dadosadd where iddadosadd = " & Str(eptId)
        rs.Open(sql, cn, CursorTypeEnum.adOpenKeyset)
        ' If the id has no row, both values stay "", and the EtiquetasMov check below then looks
        ' for Origem = '' and CampoInterno = ''.
        If rs.RecordCount > 0 Then
            vCampo = IIf(IsDBNull(rs("NomeCampo").Value), "", rs("NomeCampo").Value)
            vTAbella = IIf(IsDBNull(rs("Tabella").Value), "", rs("Tabella").Value)
        End If
        rs.Close()
        rs = Nothing


        rs = New Recordset
        sql = "Select idEtiquetasMov from EtiquetasMov where Origem = '" & DoubleApice(vTAbella) & "' and CampoInterno = '" & DoubleApice(vCampo) & "'"
        rs.Open(sql, cn, CursorTypeEnum.adOpenKeyset)
        ' A field that any label layout row refers to through Origem and CampoInterno cannot be
        ' removed. The refusal is shown here, and the caller still rebuilds the grid afterwards.
        If rs.RecordCount > 0 Then
            rs.Close()
            rs = Nothing
            cn.Close()
            cn = Nothing
            MsgBox("Impossivel cancelar campo relacionado com layout de etiquetas", MsgBoxStyle.Critical)
            Exit Sub
        End If
        rs.Close()
        rs = Nothing

        ' Only the field definition row is deleted; no other table is changed here.
        sql = "delete from dadosadd where iddadosadd = " & Str(eptId)
        cn.Execute(sql)
        cn.Close()
        cn = Nothing

    End Sub

    Private Sub CarregaProdutos()
        Dim cn As Connection = ConectarDB()
        Dim sql As String

        Dim xDt As New ArrayList
        ' Entry 0 is a placeholder with value 0, so the list always has at least one item even
        ' when Produtos is empty.
        xDt.Add(New CaricaCombo(0, "SELECIONAR PRODUTO"))
        Dim rs As New Recordset
        sql = "select idProduto,Descricao,Descricao2,Descricao3,Codigo from Produtos order by CODIGO"
        rs.Open(sql, cn, CursorTypeEnum.adOpenKeyset)
        If rs.RecordCount > 0 Then
            While rs.EOF = False
                ' The entry text is Codigo and Descricao3 joined by " - ", for example "A10 -
                ' CAIXA 12UN"; a null part becomes "".
                xDt.Add(New CaricaCombo(IIf(IsDBNull(rs("idproduto").Value), 0, rs("idproduto").Value), _
                                        IIf(IsDBNull(rs("Codigo").Value), "", rs("Codigo").Value) & " - " _
                                        & IIf(IsDBNull(rs("Descricao3").Value), "", rs("Descricao3").Value)))
                rs.MoveNext()
            End While
        End If
        rs.Close()
        rs = Nothing
        cn.Close()
        cn = Nothing

        ' DisplayMember and ValueMember are set before DataSource so that the binding picks up the
        ' CaricaCombo properties Descrizione and Valor.
        CbProduto.DisplayMember = "Descrizione"
        CbProduto.ValueMember = "Valor"
        CbProduto.DataSource = xDt

    End Sub

    Private Sub CbProduto_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbProduto.SelectedIndexChanged
        ' While xLoad is set the product's defaults are not applied, so loading a saved order
        ' keeps its own pallet quantity and label.
        If xLoad Then
            Exit Sub
        End If
        Dim cn As Connection = ConectarDB()
        Dim rs As Recordset
        Dim sql As String
        rs = New Recordset
        sql = "select QtPallet,IdEtiquetas from produtos where idProduto = " & CType(CbProduto.SelectedItem, CaricaCombo).Valor
        rs.Open(sql, cn, CursorTypeEnum.adOpenKeyset)
        Dim vIdEtiqueta As Long
        If rs.RecordCount > 0 Then
            ' A null QtPallet or idEtiquetas is read as 0, and a missing product row gives the
            ' same result.
            C1QtPallet.Value = IIf(IsDBNull(rs("QtPallet").Value), 0, rs("QtPallet").Value)
            vIdEtiqueta = IIf(IsDBNull(rs("idEtiquetas").Value), 0, rs("idEtiquetas").Value)
        Else
            C1QtPallet.Value = 0
            vIdEtiqueta = 0
        End If
        rs.Close()
        rs = Nothing
        cn.Close()
        cn = Nothing

        ' With no label linked to the product, CbEtiqueta keeps its current choice.
        If vIdEtiqueta > 0 Then
            ' The loop moves the selection to each item in turn and stops on the first whose Valor
            ' matches. If none matches, each pass resets to index 0, so the combo ends on its
            ' first item.
            For i As Integer = 0 To CbEtiqueta.Items.Count - 1
                CbEtiqueta.SelectedIndex = i
                If CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor = vIdEtiqueta Then
                    Exit For
                End If
                CbEtiqueta.SelectedIndex = 0
            Next
        End If
    End Sub
    Private Sub CaricaEmabalagem()
        Dim Dt As New ArrayList
        ' Packaging has one fixed option, "CAIXAS" with value 1, which is selected right away.
        Dt.Add(New CaricaCombo(1, "CAIXAS"))
        CbEmbalagem.DisplayMember = "Descrizione"
        CbEmbalagem.ValueMember = "Valor"
        CbEmbalagem.DataSource = Dt
        CbEmbalagem.SelectedIndex = 0
    End Sub
    Private Sub CarregaProducao()
        Dim cn As Connection = ConectarDB()
        C1F1.BeginUpdate()
        C1F1.Rows.Count = 1
        C1F1.Clear(ClearFlags.UserData)
        Dim rs As New Recordset
        Dim sql As String
        ' The left join keeps production rows that have no pallet, and their RGPallet column shows
        ' "". Rows come oldest first by DataHora.
        sql = "select producao.DataHora,producao.Etiqueta,Pallet.RGPallet from producao " _
        & "left join pallet on producao.idPallet = pallet.idPallet " _
        & "where Producao.IdOrdemProd = " & Str(xIdOrdemProd) _
        & " order by Producao.DataHora"
        rs.Open(sql, cn, CursorTypeEnum.adOpenKeyset)
        If rs.RecordCount > 0 Then
            While rs.EOF = False
                C1F1.Rows.Add()
                ' A null DataHora leaves column 2 empty instead of holding a date.
                C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(rs("DataHora").Value), Nothing, rs("DataHora").Value)
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(rs("Etiqueta").Value), "", rs("Etiqueta").Value)
                C1F1(C1F1.Rows.Count - 1, 4) = IIf(IsDBNull(rs("RGPallet").Value), "", rs("RGPallet").Value)
                rs.MoveNext()
            End While
        End If
        rs.Close()
        rs = Nothing


        cn.Close()
        cn = Nothing

        C1F1.EndUpdate()

    End Sub
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The lists are read again from the database every time tab 2 or 3 is selected. Selecting
        ' any other tab loads nothing.
        If TabControl1.SelectedIndex = 2 Then
            CarregaProducao()
        ElseIf TabControl1.SelectedIndex = 3 Then
            CarregaComposto()
        End If
    End Sub


End Class
