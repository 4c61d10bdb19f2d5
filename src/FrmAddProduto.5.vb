' Switches the product form between view and edit mode, and in save mode writes the edited product
' and its extra attributes to the database. BtEditar_Click uses the button caption as its mode
' flag: "Editar" unlocks Panel1 and the C1F3 grid, and "Salvar" checks the inputs, updates the
' produtos row for xIdProduto, then inserts or updates one produtosDadosAdd row per grid line.
' Text values go through ExecutarComTextos, which binds them in order to the ? placeholders.
' Numeric values and combo ids are written straight into the SQL text. Editing must be entered
' first, since only then are the panel and grid editable.
Imports ADODB
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input


Partial Public Class FrmAddProduto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The caption is the only mode state, so any code that changes BtEditar.Text also changes what
    ''' the next click does.
    ''' </summary>
    Private Sub BtEditar_Click(sender As Object, e As EventArgs) Handles BtEditar.Click
        Dim cn As ADODB.Connection
        Dim strsql As String
        Dim i As Integer


        If BtEditar.Text = "Editar" Then
            ' A positive xIdProduto means a product is loaded. Add, delete and search stay
            ' disabled until the save branch below turns them back on.
            If xIdProduto <= 0 Then
                MsgBox("Selecionar um produto", vbCritical)
                Exit Sub
            End If
            BtAdicionar.Enabled = False
            BtExcluir.Enabled = False
            BtPesquisar.Enabled = False
            BtEditar.Text = "Salvar"

            Panel1.Enabled = True
            C1F3.AllowEditing = True

        Else

            ' Each of these inputs is rejected only when negative, so zero passes. For example,
            ' C1Peso = 0 is accepted and C1Peso = -0.5 shows the message and stays in edit mode.
            If C1Peso.Value < 0 Then
                MsgBox("Digitar um valor valido", vbCritical)
                Exit Sub
            End If
            If C1Altura.Value < 0 Then
                MsgBox("Digitar um valor valido", vbCritical)
                Exit Sub
            End If
            If C1Largura.Value < 0 Then
                MsgBox("Digitar um valor valido", vbCritical)
                Exit Sub
            End If
            If C1Comprimento.Value < 0 Then
                MsgBox("Digitar um valor valido", vbCritical)
                Exit Sub
            End If
            If C1Custo.Value < 0 Then
                MsgBox("Digitar um valor valido", vbCritical)
                Exit Sub
            End If
            If C1Venda.Value < 0 Then
                MsgBox("Digitar um valor valido", vbCritical)
                Exit Sub
            End If
            If C1TolMax.Value < 0 Then
                MsgBox("Digitar um valor valido", vbCritical)
                Exit Sub
            End If
            If C1TolMin.Value < 0 Then
                MsgBox("Digitar um valor valido", vbCritical)
                Exit Sub
            End If
            If C1QtEmbalagem.Value < 0 Then
                MsgBox("Digitar um valor valido", vbCritical)
                Exit Sub
            End If
            If C1QtPallet.Value < 0 Then
                MsgBox("Digitar um valor valido", vbCritical)
                Exit Sub
            End If
            If C1Validade.Value < 0 Then
                MsgBox("Digitar um valor valido", vbCritical)
                Exit Sub
            End If
            ' The GS1 prefix is optional. When filled, it needs at least 7 characters and
            ' IsNumeric must accept it. For example, "789123" (6 chars) is refused and "7891234"
            ' passes.
            If TxtPrefixoGS1.Text.Length > 0 Then
                If TxtPrefixoGS1.Text.Length < 7 Then
                    MsgBox("Prefixo GS1 - Obrigatorio maior de 7 chars")
                    TxtPrefixoGS1.SelectAll()
                    TxtPrefixoGS1.Focus()
                    Exit Sub
                End If
                If Not IsNumeric(TxtPrefixoGS1.Text) Then
                    MsgBox("Prefixo GS1 - Obrigatorio dados numericos")
                    TxtPrefixoGS1.SelectAll()
                    TxtPrefixoGS1.Focus()
                    Exit Sub
                End If
            End If
            ' With no product selected, nothing is written, but the form still drops back to view
            ' mode below.
            If xIdProduto > 0 Then

                cn = ConectarDB
                ' The Finally closes the connection whether the update and grid loop succeed or
                ' throw.
                Try

                ' This mixes 17 ? placeholders with values built into the SQL text. Str writes
                ' numbers with a period decimal separator and a leading space for non-negative
                ' values, so Str(2.5) gives " 2.5". Each of the three combos must have a selected
                ' item. If one has none, CType gives Nothing, reading .Valor throws, and the
                ' Finally still closes the connection.
                strsql = "update produtos set CodigoCaixa = ?,TEXTO_EXTRA_1 = ?,Processor_ZPL = ?" &
                    ",FormatoBalanca = ?,PrefixoGS1 = ?" &
                    ",TaraCaixa = " & Str(C1TaraCaixa.Value) &
                    ", TaraEmbalagem = " & Str(C1TaraEmbalagem.Value) &
                    ",TaraStrech = " & Str(C1TaraStrech.Value) &
                    ",TaraCantoneira = " & Str(C1TaraCantoneira.Value) &
                    ",TaraPallet = " & Str(C1TaraPallet.Value) &
                    ",TaraRack = " & Str(C1TaraRack.Value) &
                    ",TaraOutras = " & Str(C1TaraOutras.Value) &
                    ",descricao2 = ?,descricao3 = ?,unidade = ?" &
                    ",idEtiquetas = " & CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor &
                    ",QtPallet = " & Str(C1QtPallet.Value) &
                    ",QRCodeRast = ?,CodigoERP = ?" &
                    ",QtEmbalagem = " & Str(C1QtEmbalagem.Value) &
                    ",LinhaProd = ?" &
                    ", PesoTolMin = " & Str(C1TolMin.Value) &
                    ", PesoTolMax = " & Str(C1TolMax.Value) &
                    ",Codigo = ?" &
                    ",descricao = ?" &
                    ",IdEmbalagem = " & CType(CbEmbalagem.SelectedItem, CaricaCombo).Valor &
                    ",IdCategoria = " & CType(CbCategoria.SelectedItem, CaricaCombo).Valor &
                    ",Imagem = ?" &
                    ",Barcode = ?" &
                    ",QrCode = ?" &
                    ",PesoLiquido = " & Str(C1Peso.Value) &
                    ",Altura = " & Str(C1Altura.Value) &
                    ",Largura = " & Str(C1Largura.Value) &
                    ",Comprimento  =" & Str(C1Comprimento.Value) &
                    ",ValorCusto = " & Str(C1Custo.Value) &
                    ",ValorVenda = " & Str(C1Venda.Value) &
                    ",SaldoEstoque = " & Str(C1Saldo.Value) &
                    ",Validade = " & Str(C1Validade.Value) &
                    ",TipoValidade = ? where idProduto = " & Str(xIdProduto)


                ' The arguments are matched to the placeholders by position only. TxtGtin fills
                ' TEXTO_EXTRA_1, TxtRefer fills Codigo, vFoto fills Imagem, TxtBarcode1 and
                ' TxtBarcode2 fill Barcode and QrCode, and CbValidade.Text fills TipoValidade.
                ' Reordering either list silently shifts columns.
                ExecutarComTextos(cn, strsql, TxtCodCaixa.Text, TxtGtin.Text, TxtProcessorZPL.Text, TxtFormatoBalanca.Text, TxtPrefixoGS1.Text,
                    TxtDescriz2.Text, TxtDescriz3.Text, TxtUnidade.Text, TxtQrCodeRast.Text, TxtCodigoERP.Text, TxtLinhaProd.Text,
                    TxtRefer.Text, TxtDescriz.Text, vFoto, TxtBarcode1.Text, TxtBarcode2.Text, CbValidade.Text)

                ' Row 0 is the grid header. Each later row holds one attribute: column 1 is
                ' idDadosAdd, column 3 is the entered value, and column 4 is the type name that
                ' picks the target value column.
                If C1F3.Rows.Count > 1 Then

                    Dim iddados As Long
                    Dim rsdados As ADODB.Recordset
                    Dim vtipo As String

                    For i = 1 To C1F3.Rows.Count - 1

                        iddados = C1F3(i, 1)
                        vtipo = C1F3(i, 4)

                        rsdados = New ADODB.Recordset
                        strsql = "select idProdutosDadosAdd from ProdutosDadosAdd where idDadosAdd = " & Str(iddados) &
                            " and idProduto = " & Str(xIdProduto)

                        ' A keyset cursor makes RecordCount report the real number of rows, which
                        ' forward-only ADO cursors report as -1. The count decides between update
                        ' and insert.
                        rsdados.Open(strsql, cn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)

                        If rsdados.RecordCount > 0 Then
                            ' Se registro Exite ? Editar 
                            If vtipo = "String" Then
                                ' A non-empty text is bound as a parameter. An empty cell is
                                ' written as the literal '' so the stored value is cleared instead
                                ' of left unchanged.
                                If C1F3(i, 3) <> "" Then
                                    strsql = "update produtosDadosAdd set idProduto = " & Str(xIdProduto) &
                                            ", ValorText = ?  where idDadosAdd = " & Str(iddados) &
                                            " and idProduto = " & Str(xIdProduto)
                                    ExecutarComTextos(cn, strsql, C1F3(i, 3).ToString)
                                Else
                                    strsql = "update produtosDadosAdd set idProduto = " & Str(xIdProduto) &
                                            ", ValorText = ''  where idDadosAdd = " & Str(iddados) &
                                            " and idProduto = " & Str(xIdProduto)
                                    cn.Execute(strsql)
                                End If
                            ElseIf vtipo = "Int32" Then
                                ' A non-numeric Int32 or Double cell is skipped, so the existing
                                ' stored value stays as it was.
                                If IsNumeric(C1F3(i, 3)) Then
                                    strsql = "update produtosDadosAdd set idProduto = " & Str(xIdProduto) &
                                            ", ValorInt = " & Str((C1F3(i, 3)).ToString) &
                                            "  where idDadosAdd = " & Str(iddados) &
                                            " and idProduto = " & Str(xIdProduto)
                                    cn.Execute(strsql)
                                End If
                            ElseIf vtipo = "Double" Then
                                If IsNumeric(C1F3(i, 3)) Then
                                    strsql = "update produtosDadosAdd set idProduto = " & Str(xIdProduto) &
                                            ", ValorDouble = " & Str(C1F3(i, 3)) &
                                            "  where idDadosAdd = " & Str(iddados) &
                                            " and idProduto = " & Str(xIdProduto)
                                    cn.Execute(strsql)
                                End If

                            ElseIf vtipo = "DateTime" Then
                                ' Dates are written as a quoted yyyy-MM-dd HH:mm:ss string. A cell
                                ' that IsDate rejects leaves the stored value untouched.
                                If IsDate(C1F3(i, 3)) Then
                                    strsql = "update produtosDadosAdd set idProduto = " & Str(xIdProduto) &
                                            ", ValorData = '" & Format(C1F3(i, 3), "yyyy-MM-dd HH:mm:ss") & "'  where idDadosAdd = " & Str(iddados) &
                                            " and idProduto = " & Str(xIdProduto)
                                    cn.Execute(strsql)
                                End If
                            ElseIf vtipo = "LongText" Then
                                ' LongText follows the String rules but targets ValorLongText.
                                ' ExecutarComTextos switches to a long parameter type when the
                                ' text passes 4000 characters.
                                If C1F3(i, 3) <> "" Then
                                    strsql = "update produtosDadosAdd set idProduto = " & Str(xIdProduto) &
                                            ", ValorLongText = ?  where idDadosAdd = " & Str(iddados) &
                                            " and idProduto = " & Str(xIdProduto)
                                    ExecutarComTextos(cn, strsql, C1F3(i, 3).ToString)
                                Else
                                    strsql = "update produtosDadosAdd set idProduto = " & Str(xIdProduto) &
                                            ", ValorLongText = ''  where idDadosAdd = " & Str(iddados) &
                                            " and idProduto = " & Str(xIdProduto)
                                    cn.Execute(strsql)
                                End If
                            End If
                        Else
                            ' Se Registro Nao Exite ? Criar
                            If vtipo = "String" Then
                                ' The insert branch mirrors the update branch. An empty String or
                                ' LongText still creates a row holding '', but an invalid number
                                ' or date creates no row at all.
                                If C1F3(i, 3) <> "" Then
                                    strsql = "insert into produtosDadosAdd (idProduto,ValorText,IdDadosAdd) values (" & Str(xIdProduto) & ",?," & Str(iddados) & ")"
                                    ExecutarComTextos(cn, strsql, C1F3(i, 3).ToString)
                                Else
                                    strsql = "insert into produtosDadosAdd (idProduto,ValorText,IdDadosAdd) values (" & Str(xIdProduto) & ",''," & Str(iddados) & ")"
                                    cn.Execute(strsql)
                                End If
                            ElseIf vtipo = "Int32" Then
                                If IsNumeric(C1F3(i, 3)) Then
                                    strsql = "insert into produtosDadosAdd (idProduto,ValorInt,IdDadosAdd) values (" & Str(xIdProduto) & "," & Str((C1F3(i, 3)).ToString) & "," & Str(iddados) & ")"
                                    cn.Execute(strsql)
                                End If
                            ElseIf vtipo = "Double" Then
                                If IsNumeric(C1F3(i, 3)) Then
                                    strsql = "insert into produtosDadosAdd (idProduto,ValorDouble,IdDadosAdd) values (" & Str(xIdProduto) & "," & Str((C1F3(i, 3)).ToString) & "," & Str(iddados) & ")"
                                    cn.Execute(strsql)
                                End If
                            ElseIf vtipo = "DateTime" Then
                                If IsDate(C1F3(i, 3)) Then
                                    strsql = "insert into produtosDadosAdd (idProduto,ValorData,IdDadosAdd) values (" & Str(xIdProduto) & ",'" & Format(C1F3(i, 3), "yyyy-MM-dd HH:mm:ss") & "'," & Str(iddados) & ")"
                                    cn.Execute(strsql)
                                End If
                            ElseIf vtipo = "LongText" Then
                                If C1F3(i, 3) <> "" Then
                                    strsql = "insert into produtosDadosAdd (idProduto,ValorLongText,IdDadosAdd) values (" & Str(xIdProduto) & ",?," & Str(iddados) & ")"
                                    ExecutarComTextos(cn, strsql, (C1F3(i, 3)).ToString)
                                Else
                                    strsql = "insert into produtosDadosAdd (idProduto,ValorLongText,IdDadosAdd) values (" & Str(xIdProduto) & ",''," & Str(iddados) & ")"
                                    cn.Execute(strsql)
                                End If
                            End If
                        End If
                        ' A new recordset is opened for each grid row, so it is closed here before
                        ' the next iteration.
                        rsdados.Close()
                    Next

                End If

                Finally
                ' Setting cn to Nothing after Close means the connection cannot be reused once
                ' saving ends.
                cn.Close()
                cn = Nothing
                End Try

            End If

            ' This runs after a successful save or when no product is selected. If the save
            ' throws, it is skipped and the form stays in edit mode with the caption "Salvar".
            BtEditar.Text = "Editar"
            Panel1.Enabled = False
            C1F3.AllowEditing = False
            BtAdicionar.Enabled = True
            BtExcluir.Enabled = True
            BtPesquisar.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' This builds an ADO text command and appends one input parameter per string, in argument
    ''' order, so the Nth string fills the Nth ? in sql. Nothing becomes "". Strings longer than
    ''' 4000 characters use adLongVarWChar, otherwise adVarWChar. The size is the length but at
    ''' least 1, so "" is sent as adVarWChar with size 1, and a 5000-character text as
    ''' adLongVarWChar with size 5000.
    ''' </summary>
    Private Sub ExecutarComTextos(cn As ADODB.Connection, sql As String, ParamArray textos() As String)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cn
        cmd.CommandText = sql
        cmd.CommandType = CommandTypeEnum.adCmdText
        For Each texto As String In textos
            Dim valor As String = If(texto, "")
            Dim tipo As DataTypeEnum = If(valor.Length > 4000, DataTypeEnum.adLongVarWChar, DataTypeEnum.adVarWChar)
            cmd.Parameters.Append(cmd.CreateParameter("", tipo, ParameterDirectionEnum.adParamInput, Math.Max(1, valor.Length), valor))
        Next
        ' The command runs once with every parameter bound. No affected-row count is read, so an
        ' update that matches no row passes without notice.
        cmd.Execute()
    End Sub


End Class
