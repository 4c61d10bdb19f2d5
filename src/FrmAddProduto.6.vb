' Handles a product form's delete, additional-field, component, label and category actions. Each
' database routine opens its own connection through ConectarDB, runs its SQL, and closes that
' connection before returning. The C1F3 grid lists additional fields and the C1F1 grid lists the
' product's components. In both grids a click in column 0 acts as a button: row 0 adds an entry
' and a data row deletes it. The label-edit button starts the designer program, waits for it to
' exit, then copies the ZPL file it leaves into the Etiquetas table.
Imports System.IO.StreamReader
Imports System.Data.Odbc

Partial Public Class FrmAddProduto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the loaded product only if no row in producao or in producaoArc references it. If
    ''' either check finds a row, the routine stops before anything is deleted.
    ''' </summary>
    Private Sub BtExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtExcluir.Click
        If Me.xIdProduto > 0 Then
            Dim xResp As Integer
            xResp = MsgBox("Tem certeza?", vbYesNo + vbCritical)
            ' MsgBox returns 6 for Yes, so any other answer, including closing the box, cancels.
            If xResp <> 6 Then
                Exit Sub
            End If

            Dim BD As ADODB.Connection
            Dim rd As ADODB.Recordset
            Dim xSQL As String
            BD = ConectarDB()
            rd = New ADODB.Recordset

            ' Only SQL Server needs TOP 1, so every other database type falls back to the LIMIT
            ' form. One row is enough to prove the product is in use.
            If vDataBaseTipo = "MySQL" Then
                xSQL = "select Etiqueta from producao where idProduto = " & Str(Me.xIdProduto) & " limit 1"
            ElseIf vDataBaseTipo = "SQLServer" Then
                xSQL = "select top 1 Etiqueta from producao where idProduto = " & Str(Me.xIdProduto) & " "
            Else
                xSQL = "select Etiqueta from producao where idProduto = " & Str(Me.xIdProduto) & " limit 1"
            End If

            ' Cursor type 1 is a keyset cursor, which reports a real RecordCount. A forward-only
            ' cursor would report -1, and this check would then never block.
            rd.Open(xSQL, BD, 1)
            ' Each early exit closes the recordset and the connection first, so a refused delete
            ' does not leave the connection open.
            If rd.RecordCount > 0 Then
                rd.Close()
                rd = Nothing
                BD.Close()
                BD = Nothing
                MsgBox("Produto existente na producao, impossivel cancelar", vbCritical)
                Exit Sub
            End If
            rd.Close()
            rd = Nothing

            rd = New ADODB.Recordset
            ' The same existence test runs on the archive table, so products with only archived
            ' production are also protected.
            If vDataBaseTipo = "MySQL" Then
                xSQL = "select Etiqueta from producaoArc where idProduto = " & Str(Me.xIdProduto) & " limit 1"
            ElseIf vDataBaseTipo = "SQLServer" Then
                xSQL = "select top 1 Etiqueta from producaoArc where idProduto = " & Str(Me.xIdProduto) & " "
            Else
                xSQL = "select Etiqueta from producaoArc where idProduto = " & Str(Me.xIdProduto) & " limit 1"
            End If
            rd.Open(xSQL, BD, 1)
            If rd.RecordCount > 0 Then
                rd.Close()
                rd = Nothing
                BD.Close()
                BD = Nothing
                MsgBox("Produto existente na producao, impossivel cancelar", vbCritical)
                Exit Sub
            End If
            rd.Close()
            rd = Nothing
            ' Str turns the id into text with a leading space for positive numbers. For example,
            ' 42 becomes " 42", which is still valid SQL.
            xSQL = "delete from produtos where idproduto = " & Str(Me.xIdProduto)
            BD.Execute(xSQL)
            BD.Close()
            BD = Nothing
            MsgBox("Excluido", vbInformation)
            ' Limpar runs only after a successful delete and resets the form.
            Me.Limpar()
        End If
    End Sub
    ''' <summary>
    ''' Column 0 of C1F3 works as a button column. Row 0 carries the add icon and every data row
    ''' carries a delete icon, as set in AtualizarCamposAdd. Both actions need vNivel of at least 4.
    ''' </summary>
    Private Sub C1F3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1F3.Click
        If Me.C1F3.MouseCol = 0 Then
            If Me.C1F3.MouseRow = 0 Then
                'Nova celula
                If vNivel < 4 Then
                    MsgBox("Usuario nao habilitado", vbCritical)
                    Exit Sub
                End If
                ' A new field definition changes the grid's layout, so adding one is refused while
                ' the edit button or the add button shows "Salvar" and unsaved changes exist.
                If Me.BtEditar.Text = "Salvar" Then
                    MsgBox("Salva antes de prosseguir", vbCritical)
                    Exit Sub
                End If
                If Me.BtAdicionar.Text = "Salvar" Then
                    MsgBox("Salva antes de prosseguir", vbCritical)
                    Exit Sub
                End If
                Dim FrmDadosAdd As New FrmAddDadoAdicional
                FrmDadosAdd.vTabella = "Produtos"
                FrmDadosAdd.ShowDialog()
                ' After the dialog closes, the field list is rebuilt for the Produtos table. The
                ' product is then reloaded so its values line up with the new rows.
                Me.AtualizarCamposAdd("Produtos")
                If Me.xIdProduto > 0 Then
                    Me.CarregaDadosProduto(Me.xIdProduto)
                End If

            ElseIf Me.C1F3.MouseRow > 0 Then
                If vNivel < 4 Then
                    MsgBox("Usuario nao habilitado", vbCritical)
                    Exit Sub
                End If
                Dim xCod As String
                ' The id is read from the grid's current Row, not from MouseRow. Column 1 holds
                ' idDadosAdd, and the string is converted to Long when it is passed in.
                xCod = C1F3(Me.C1F3.Row, 1)
                Me.DeletaCamposAdd(xCod)
                Me.AtualizarCamposAdd("Produtos")
                If Me.xIdProduto > 0 Then
                    Me.CarregaDadosProduto(Me.xIdProduto)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds C1F3 from dadosAdd for the given table. Each row gets the field's id, description,
    ''' name and type, plus a per-type cell style on column 3.
    ''' </summary>
    Private Sub AtualizarCamposAdd(ByVal eptTAbella As String)
        Dim BD As ADODB.Connection
        Dim rdAdd As ADODB.Recordset
        Dim xSQL As String
        BD = ConectarDB()

        ' Setting Rows.Count to 1 drops every data row and keeps only the header. BeginUpdate
        ' stops the grid repainting until EndUpdate, after the loop.
        C1F3.Clear(C1.Win.C1FlexGrid.ClearFlags.UserData)
        C1F3.BeginUpdate()
        C1F3.Rows.Count = 1
        C1F3.SetCellImage(0, 0, My.Resources.add2)
        Dim xCodProd As String

        If TxtCodigo.Text <> "" Then
            xCodProd = TxtCodigo.Text
            ' When a code is typed, the table's rows whose idProduto is null or 0 are returned along
            ' with the rows matching that code.
            xSQL = "select * from dadosAdd where Tabella = '" & DoubleApice(eptTAbella) & "' AND (idProduto = '" & DoubleApice(xCodProd) & "' OR idproduto IS NULL OR idproduto = 0) order by descricao"
        Else
            xSQL = "select * from dadosAdd where Tabella = '" & DoubleApice(eptTAbella) & "' order by descricao"
        End If

        rdAdd = New ADODB.Recordset
        rdAdd.Open(xSQL, BD, 1)
        If rdAdd.RecordCount > 0 Then
            While rdAdd.EOF = False
                C1F3.Rows.Add()
                ' IIf evaluates both branches, but reading Value twice has no side effects. A
                ' DBNull id shows as 0 and DBNull text shows as "".
                C1F3(C1F3.Rows.Count - 1, 1) = IIf(IsDBNull(rdAdd.Fields("idDadosAdd").Value), 0, rdAdd.Fields("idDadosAdd").Value)
                C1F3(C1F3.Rows.Count - 1, 2) = IIf(IsDBNull(rdAdd.Fields("Descricao").Value), "", rdAdd.Fields("Descricao").Value)
                C1F3(C1F3.Rows.Count - 1, 3) = IIf(IsDBNull(rdAdd.Fields("NomeCampo").Value), "", rdAdd.Fields("NomeCampo").Value)
                Dim xTipoCampo As String = IIf(IsDBNull(rdAdd.Fields("TipoCampo").Value), "", rdAdd.Fields("TipoCampo").Value)
                Dim xFormato As String = IIf(IsDBNull(rdAdd.Fields("Formato").Value), "", rdAdd.Fields("Formato").Value)
                Me.C1F3(Me.C1F3.Rows.Count - 1, 4) = xTipoCampo
                Dim xStyle As C1.Win.C1FlexGrid.CellStyle
                ' There is one style per TipoCampo name and Formato, and unknown types fall back to
                ' String. Formato, when set, becomes the display format.
                Dim xNomeStyle As String = xTipoCampo & "|" & xFormato
                ' Example: TipoCampo "Double" with Formato "N2" gives the style name "Double|N2".
                ' That style has a Double data type and the N2 display format.
                xStyle = Me.C1F3.Styles.Add(xNomeStyle)
                If xTipoCampo = "String" Then
                    xStyle.DataType = System.Type.GetType("System.String")
                    xStyle.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                ElseIf xTipoCampo = "Int32" Then
                    xStyle.DataType = System.Type.GetType("System.Int32")
                    xStyle.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                ElseIf xTipoCampo = "Double" Then
                    xStyle.DataType = System.Type.GetType("System.Double")
                    xStyle.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                ElseIf xTipoCampo = "DateTime" Then
                    xStyle.DataType = System.Type.GetType("System.DateTime")
                    xStyle.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                ElseIf xTipoCampo = "LongText" Then
                    xStyle.DataType = System.Type.GetType("System.String")
                    xStyle.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                Else
                    xStyle.DataType = System.Type.GetType("System.String")
                    xStyle.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                End If
                If xFormato <> "" Then
                    xStyle.Format = xFormato
                End If
                ' Column 3 takes the style named after the field type and format, so its value is
                ' typed as String, Int32, Double or DateTime.
                C1F3.SetCellStyle(Me.C1F3.Rows.Count - 1, 3, C1F3.Styles(xNomeStyle))
                ' The delete icon in column 0 is what C1F3_Click treats as a delete request for
                ' this row.
                C1F3.SetCellImage(Me.C1F3.Rows.Count - 1, 0, My.Resources.delete2)
                rdAdd.MoveNext()
            End While
        End If
        rdAdd.Close()
        rdAdd = Nothing

        C1F3.EndUpdate()
        BD.Close()
        BD = Nothing
    End Sub
    ''' <summary>
    ''' One handler serves both text boxes. It marks the form as changed only while xAdd is True, so
    ''' text loaded into the boxes outside add mode does not set xAlterou.
    ''' </summary>
    Private Sub TxtRefer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRefer.TextChanged, TxtCodigoERP.TextChanged
        If xAdd = True Then xAlterou = True
    End Sub
    ''' <summary>
    ''' Deletes one dadosAdd definition by id. The delete is refused if a label layout in
    ''' EtiquetasMov uses that field, matched on the field's table as Origem and its name as
    ''' CampoInterno.
    ''' </summary>
    Private Sub DeletaCamposAdd(ByVal eptId As Long)
        Dim BD As ADODB.Connection
        Dim rdAdd As ADODB.Recordset
        Dim xSQL As String
        BD = ConectarDB()

        Dim xNomeCampo As String = ""
        Dim xTabella As String = ""
        rdAdd = New ADODB.Recordset
        ' The name and table are read first because EtiquetasMov refers to the field by name and
        ' table, not by idDadosAdd.
        xSQL = "select NomeCampo,Tabella from dadosadd where iddadosadd = " & Str(eptId)
        rdAdd.Open(xSQL, BD, 1)
        If rdAdd.RecordCount > 0 Then
            xNomeCampo = IIf(IsDBNull(rdAdd.Fields("NomeCampo").Value), "", rdAdd.Fields("NomeCampo").Value)
            xTabella = IIf(IsDBNull(rdAdd.Fields("Tabella").Value), "", rdAdd.Fields("Tabella").Value)
        End If
        rdAdd.Close()
        rdAdd = Nothing
        rdAdd = New ADODB.Recordset
        xSQL = "Select idEtiquetasMov from EtiquetasMov where Origem = '" & DoubleApice(xTabella) & "' and CampoInterno = '" & DoubleApice(xNomeCampo) & "'"
        rdAdd.Open(xSQL, BD, 1)
        ' A single matching layout row is enough to refuse the delete. The connection is closed on
        ' both branches.
        If rdAdd.RecordCount > 0 Then
            rdAdd.Close()
            rdAdd = Nothing
            BD.Close()
            BD = Nothing
            MsgBox("Impossivel cancelar campo relacionado com layout de etiquetas", vbCritical)
        Else
            rdAdd.Close()
            rdAdd = Nothing
            xSQL = "delete from dadosadd where iddadosadd = " & Str(eptId)
            BD.Execute(xSQL)
            BD.Close()
            BD = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Column 0 of C1F1 adds or removes component rows in produtocomposto. Both actions need a
    ''' loaded product and vNivel of at least 4.
    ''' </summary>
    Private Sub C1F1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1F1.Click
        If Me.C1F1.MouseCol = 0 Then
            If Me.C1F1.MouseRow = 0 Then
                'Nova celula
                If Me.xIdProduto = 0 Then
                    MsgBox("Selecionar produto", vbCritical)
                    Exit Sub
                End If
                If vNivel < 4 Then
                    MsgBox("Usuario nao habilitado", vbCritical)
                    Exit Sub
                End If
                Dim FrmMateriaP As New FrmMateriaPrima
                FrmMateriaP.vBuscar = True
                ' vMateriaPrimaSel is cleared before the picker opens. If the dialog closes
                ' without a choice, the value stays at 0 and nothing is inserted.
                vMateriaPrimaSel = 0
                FrmMateriaP.ShowDialog()
                If vMateriaPrimaSel > 0 Then
                    Me.AddMovComposto(vMateriaPrimaSel)
                End If
                If Me.xIdProduto > 0 Then
                    Me.CarregaDadosProduto(Me.xIdProduto)
                End If

            ElseIf Me.C1F1.MouseRow > 0 Then
                If Me.xIdProduto = 0 Then
                    MsgBox("Selecionar produto", vbCritical)
                    Exit Sub
                End If
                If vNivel < 4 Then
                    MsgBox("Usuario nao habilitado", vbCritical)
                    Exit Sub
                End If
                Dim xResp As Integer
                xResp = MsgBox("Tem Certeza?", vbCritical + vbYesNo)
                If xResp <> 6 Then
                    Exit Sub
                End If
                Dim xCod As String
                ' Column 1 holds idprodutocomposto, which DeletaMovComposto uses as the row key.
                xCod = C1F1(Me.C1F1.Row, 1)
                Me.DeletaMovComposto(xCod)
                If Me.xIdProduto > 0 Then
                    Me.CarregaDadosProduto(Me.xIdProduto)
                End If
            End If
        End If
    End Sub
    Private Sub DeletaMovComposto(ByVal eptId As Long)
        Dim BD As ADODB.Connection
        Dim xSQL As String
        BD = ConectarDB()
        xSQL = "delete from produtocomposto where idprodutocomposto = " & Str(eptId)
        BD.Execute(xSQL)
        BD.Close()
        BD = Nothing
    End Sub
    Private Sub AddMovComposto(ByVal eptIdMateriaPrima As Long)
        Dim BD As ADODB.Connection
        Dim xSQL As String
        BD = ConectarDB()
        ' A new component always starts with quantity 1. The user then edits the quantity in
        ' column 5, which C1F1_AfterEdit saves.
        xSQL = "insert into produtocomposto (idProduto,idMateriaPrima,Quant) values (" & Str(Me.xIdProduto) & "," & Str(eptIdMateriaPrima) & ",1)"
        BD.Execute(xSQL)
        BD.Close()
        BD = Nothing
    End Sub
    Private Sub UpdateMovComposto(ByVal eptId As Long, ByVal eptQuant As Double)
        Dim BD As ADODB.Connection
        Dim xSQL As String
        BD = ConectarDB()
        ' Str always writes a period as the decimal separator, whatever the culture. For example,
        ' 2.5 becomes " 2.5", so the SQL number parses correctly.
        xSQL = "update produtocomposto set Quant = " & Str(eptQuant) & " where idProdutocomposto = " & Str(eptId)
        BD.Execute(xSQL)
        BD.Close()
        BD = Nothing
    End Sub
    ''' <summary>
    ''' Any edit below the header saves column 5 as the quantity for the id in column 1. The product
    ''' is then reloaded so the grid shows the stored values.
    ''' </summary>
    Private Sub C1F1_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles C1F1.AfterEdit
        If e.Row > 0 Then
            Dim XQuant As Double
            Dim xId As Long
            XQuant = Me.C1F1(e.Row, 5)
            xId = Me.C1F1(e.Row, 1)
            Me.UpdateMovComposto(xId, XQuant)
            If Me.xIdProduto > 0 Then
                Me.CarregaDadosProduto(Me.xIdProduto)
            End If
        End If
    End Sub
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        Dim FrmEtiqueta As New FrmAddLayout
        ' vTipoE is set to 2 and the type combo is locked, so the layout dialog opens with its
        ' type fixed. The label list reloads only when the dialog returns OK.
        FrmEtiqueta.vTipoE = 2
        FrmEtiqueta.CbTipoEtiqueta.Enabled = False
        If FrmEtiqueta.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.CarregaEtiquetas()
        End If
    End Sub
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        ' A Valor of zero or less means no real label is selected.
        If CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor <= 0 Then
            MsgBox("Selecionar uma etiqueta", vbCritical)
            Exit Sub
        End If
        ' The selected label's design file and its designer program, as FrmLayout reads them.
        Dim cnE As ADODB.Connection = ConectarDB()
        Dim CmdE As New ADODB.Command
        Dim rsE As New ADODB.Recordset
        CmdE.ActiveConnection = cnE
        CmdE.CommandText = "select LocalArquivo, Software, NomeFileZPL from etiquetas left join softdesigner on etiquetas.idSoftDesigner = softdesigner.idSoftDesigner where idEtiquetas = ?"
        CmdE.Parameters.Append(CmdE.CreateParameter("idEtiquetas", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, CInt(CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor)))
        rsE.Open(CmdE)
        If rsE.RecordCount > 0 Then
            ' In VB, concatenating DBNull with "" gives "". Missing columns from the left join
            ' therefore become empty strings instead of raising an error.
            Me.xyNomeFile = rsE.Fields("LocalArquivo").Value & ""
            vProgramaLayout = rsE.Fields("Software").Value & ""
            vFilePrinterZPL = rsE.Fields("NomeFileZPL").Value & ""
        End If
        rsE.Close()
        cnE.Close()
        If System.IO.File.Exists(vPastaEtiquetas & "\" & Me.xyNomeFile) = False Then
            Dim xResp As Integer
            xResp = MsgBox("O Aquivo de Etiquetas nao existe", vbCritical)
            Exit Sub
        End If

        ' The file path is wrapped in quotes so a folder or file name with spaces reaches the
        ' designer as one argument.
        Dim xCommand As New ProcessStartInfo(vProgramaLayout, """" & vPastaEtiquetas & "\" & Me.xyNomeFile & """")
        xCommand.UseShellExecute = False
        xCommand.CreateNoWindow = True

        Dim Prc As New Process
        Prc.StartInfo = xCommand
        Prc.Start()
        ' WaitForExit blocks the form until the designer closes. This guarantees the ZPL file is
        ' read only after the designer has finished writing it.
        Prc.WaitForInputIdle()
        Prc.WaitForExit()

        ' The designer is expected to leave its ZPL output in vPastaEtiquetas under the name read
        ' from NomeFileZPL. The whole file is read as text.
        Dim vsr As New System.IO.StreamReader(vPastaEtiquetas & "\" & vFilePrinterZPL)
        xyCodigoZPL = vsr.ReadToEnd()
        vsr.Close()
        vsr.Dispose()
        vsr = Nothing

        Dim BD As ADODB.Connection
        Dim xSQL As String
        BD = ConectarDB()
        ' Each backslash is doubled before the text is embedded, and DoubleApice handles quotes.
        ' This keeps backslashes in ZPL literal when the text is stored in CodZPL.
        xSQL = "update Etiquetas set CodZPL = '" & DoubleApice(xyCodigoZPL.Replace("\", "\\")) & "' " & " where idEtiquetas = " & CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor
        BD.Execute(xSQL)
        BD.Close()
        BD = Nothing
    End Sub
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        Dim xresp As Integer
        ' Here the confirmation is asked before the selection check, so the user confirms even
        ' when no label is selected.
        xresp = MsgBox("Tem Certeza?", vbYesNo + vbCritical)
        If xresp <> 6 Then
            Exit Sub
        End If
        If CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor <= 0 Then
            MsgBox("Selecionar uma etiqueta", vbCritical)
            Exit Sub
        End If
        Dim xIdEti As Integer
        xIdEti = CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor
        Dim BD As ADODB.Connection
        Dim xSQL As String
        BD = ConectarDB()
        ' The label row and all of its EtiquetasMov layout rows are deleted. The combo is then
        ' reloaded so the removed label disappears.
        xSQL = "delete from Etiquetas where idEtiquetas = " & Str(xIdEti)
        BD.Execute(xSQL)
        xSQL = "delete from EtiquetasMov where idEtiquetas = " & Str(xIdEti)
        BD.Execute(xSQL)
        BD.Close()
        BD = Nothing
        Me.CarregaEtiquetas()
    End Sub
    Private Sub TxtCodProd_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCodProd.TextChanged

    End Sub
    ''' <summary>
    ''' Enter (character 13) looks up the typed code with CercaProduto. The local xIdProduto shadows
    ''' the field, which is only overwritten when the lookup returns an id above 0.
    ''' </summary>
    Private Sub TxtCodProd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCodProd.KeyPress
        If e.KeyChar = Chr(13) Then
            Dim xIdProduto As Long
            xIdProduto = CercaProduto(TxtCodProd.Text)
            If xIdProduto > 0 Then
                Me.xIdProduto = xIdProduto
                Me.CarregaDadosProduto(Me.xIdProduto)

                TxtCodProd.Text = ""
            Else
                MsgBox("Produto inexistente", vbCritical)
                ' On a failed lookup the text is selected and focused, so the user can retype the
                ' code straight away.
                TxtCodProd.SelectAll()
                TxtCodProd.Focus()
            End If
        End If
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Adds a category from an input box. An empty entry or a Cancel does nothing, and a
    ''' description that already exists is refused.
    ''' </summary>
    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim xCat As String
        xCat = InputBox("Digitar Categoria")
        If xCat = "" Then
            Exit Sub
        End If

        Dim BD As ADODB.Connection
        Dim xSQL As String
        BD = ConectarDB()

        Dim rdUM As ADODB.Recordset
        Dim rsUM As String

        rdUM = New ADODB.Recordset
        ' The duplicate test compares the exact description text, so matching depends on the
        ' database's string comparison.
        rsUM = "select descricao from categoria where descricao = '" & DoubleApice(xCat) & "'"
        rdUM.Open(rsUM, BD, 1)
        If rdUM.RecordCount > 0 Then
            rdUM.Close()
            rdUM = Nothing
            BD.Close()
            BD = Nothing
            MsgBox("Ja existente", vbCritical)
            Exit Sub
        End If

        rdUM.Close()
        rdUM = Nothing

        xSQL = "insert into categoria (descricao) values ('" & DoubleApice(xCat) & "')"
        BD.Execute(xSQL)
        BD.Close()
        BD = Nothing
        ' The category combo is reloaded so the new entry appears immediately.
        Me.CaricaCategorias()
    End Sub

    ''' <summary>
    ''' Deletes the category chosen in CbCategoria; a category that products use is refused.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' With no real category selected, the routine exits without showing any message.
        If CType(CbCategoria.SelectedItem, CaricaCombo).Valor <= 0 Then Exit Sub
        If MsgBox("Tem certeza?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical) <> MsgBoxResult.Yes Then Exit Sub
        Dim BD As ADODB.Connection = ConectarDB()
        Dim Cmd As New ADODB.Command
        Dim rdUM As New ADODB.Recordset
        Cmd.ActiveConnection = BD
        Cmd.CommandText = "select idProduto from produtos where idCategoria = ?"
        Cmd.Parameters.Append(Cmd.CreateParameter("idCategoria", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, CInt(CType(CbCategoria.SelectedItem, CaricaCombo).Valor)))
        rdUM.Open(Cmd)
        If rdUM.RecordCount > 0 Then
            rdUM.Close()
            BD.Close()
            MsgBox("Categoria usada por produtos", vbCritical)
            Exit Sub
        End If
        rdUM.Close()
        ' The Command keeps the idCategoria parameter appended above. The DELETE therefore binds
        ' the same category id to its single placeholder.
        Cmd.CommandText = "delete from categoria where idCategoria = ?"
        Cmd.Execute()
        BD.Close()
        Me.CaricaCategorias()
    End Sub
End Class
