' Manages the Edit/Save button of the production-order form. The button's caption holds the mode.
' In "Editar" mode a click reloads the selected order, applies status locks, disables the other
' buttons and opens the panel and grid for editing. In "Salvar" mode a click validates the inputs,
' updates the OrdemProd row, then updates or inserts one OrdemProdDadosAdd row per grid line
' according to its declared type. Free-text values are bound as parameters through ExecutarSql,
' while numbers, dates and ids are concatenated into the SQL text.
Imports System.Data.OleDb
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid

Partial Public Class FrmOrdemProd
    Inherits System.Windows.Forms.Form

#Region "Botao Editar"
    ''' <summary>
    ''' The same handler enters edit mode or saves, depending on the current caption. Both paths end
    ''' by setting the caption that selects the other path on the next click.
    ''' </summary>
    Private Sub BtEditar_Click(sender As Object, e As EventArgs) Handles BtEditar.Click
        Dim myRs As ADODB.Recordset
        Dim I As Integer
        If BtEditar.Text = "Editar" Then
            ' An order is only editable when xIdOrdemProd is positive; zero or a negative value
            ' shows the selection message and leaves the form unchanged.
            If xIdOrdemProd > 0 Then
                ' The order on screen is reloaded before the status checks so that they see its
                ' stored values.
                CarregaDadosOrdemProd(xIdOrdemProd)
                ' Status locks apply only while the status combo is disabled. Status 3 stops with
                ' the finalized message before any button is touched. Status 2 locks pallet
                ' quantity and lot. Any other status unlocks them.
                If CbStatus.Enabled = False Then
                    If CType(CbStatus.SelectedItem, CaricaCombo).Valor = 3 Then
                        MsgBox("OP finalizada. impossível alterar os dados", MsgBoxStyle.Critical)
                        Exit Sub
                    ElseIf CType(CbStatus.SelectedItem, CaricaCombo).Valor = 2 Then
                        C1QtPallet.Enabled = False
                        TxtLote.Enabled = False
                    Else
                        C1QtPallet.Enabled = True
                        TxtLote.Enabled = True
                    End If
                End If
                ' Add, delete, search and finish stay disabled until the save path restores them,
                ' so the selected order cannot change under the open edit.
                BtAdicionar.Enabled = False
                BtExcluir.Enabled = False
                BtPesquisar.Enabled = False
                BtFinalizar.Enabled = False
                BtEditar.Text = "Salvar"
                Panel1.Enabled = True
                C1F3.AllowEditing = True
            Else
                MsgBox("Selecionar uma OP", MsgBoxStyle.Critical)
            End If
        Else
            ' Checks run in order and stop at the first failure, moving focus to the offending
            ' control. Index 0 of the status combo counts as no status chosen.
            If TxtNumeroOP.Text.Trim = "" Then
                MsgBox("Digitar codigo", MsgBoxStyle.Critical)
                TxtNumeroOP.SelectAll()
                TxtNumeroOP.Focus()
            ElseIf TxtDescriz.Text.Trim = "" Then
                MsgBox("Digitar descricao", MsgBoxStyle.Critical)
                TxtDescriz.SelectAll()
                TxtDescriz.Focus()
            ElseIf CbStatus.SelectedIndex = 0 Then
                MsgBox("Selecionar Status", MsgBoxStyle.Critical)
                CbStatus.Focus()
            Else
                Dim myCn As ADODB.Connection
                Dim mySql As String

                ' With palletizing on, a pallet label is mandatory. A zero or negative pallet
                ' quantity only needs confirmation, and answering No returns focus to the
                ' quantity.
                If CkPaletizar.Checked Then
                    If CbEtiquetasPallet.SelectedIndex = 0 Then
                        MsgBox("Obrigatorio selecionar uma etiqueta de pallet", MsgBoxStyle.Critical)
                        Exit Sub
                    ElseIf C1QtPallet.Value <= 0 Then
                        Dim Resp As Integer
                        Resp = MsgBox("Certeza que a quantidade total de caixas no pallet é zero? Quer Continuar? ", MsgBoxStyle.Critical + MsgBoxStyle.YesNo)
                        If Resp <> MsgBoxResult.Yes Then
                            C1QtPallet.SelectAll()
                            C1QtPallet.Focus()
                            Exit Sub
                        End If
                    End If
                End If
                ' Negative quantities are rejected even after the pallet confirmation above. The
                ' production line check uses <= 0, so both index 0 and no selection (-1) fail.
                If C1QtPallet.Value < 0 Then
                    MsgBox("Digitar valor valido", MsgBoxStyle.Critical)
                ElseIf C1QtPrevista.Value < 0 Then
                    MsgBox("Digitar valor valido", MsgBoxStyle.Critical)
                ElseIf CbLinhaProd.SelectedIndex <= 0 Then
                    MsgBox("Selecionar uma linha de producao", MsgBoxStyle.Critical)
                Else
                    ' When no order id is set, nothing is written, but the button and panel reset
                    ' below still runs.
                    If xIdOrdemProd > 0 Then
                        myCn = ConectarDB()
                        Try
                        ' The five ? placeholders are bound positionally: Processor_ZPL,
                        ' liderProd, descricao, NumeroOP, Lote. The argument order on the next
                        ' line must follow them. Checkboxes become 1 or 0. Str gives
                        ' culture-independent numbers with a leading space for non-negatives, e.g.
                        ' Str(12.5) gives " 12.5".
                        mySql = "update OrdemProd set QuantExata = " & IIf(RbExata.Checked, "1", "0") & ",UnidadeLog = " & Str(vUnidadeLog) & ",Processor_ZPL = ?,liderProd = ?,QuantPallet = " & Str(C1QtPallet.Value) & ",idLocale = " & CType(CbLocale.SelectedItem, CaricaCombo).Valor & ", IsPaletizar = " & IIf(CkPaletizar.Checked, "1", "0") & ", IsMovEstoque = " & IIf(CkMovEstoque.Checked, "1", "0") & ",EmbalagemProd = " & CType(CbEmbalagem.SelectedItem, CaricaCombo).Valor & ",descricao = ?, DataOp = '" & Format(DtDataOp.Value, "yyyy-MM-dd HH:mm:ss") & "',idEtiquetas = " & CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor & ",idEtiquetasPallet = " & CType(CbEtiquetasPallet.SelectedItem, CaricaCombo).Valor & ",idProduto = " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & ",NumeroOP = ?,Lote = ?,idStatusOP = " & CType(CbStatus.SelectedItem, CaricaCombo).Valor & ",QtPrevista = " & Str(C1QtPrevista.Value) & ",idLinhaProd = " & CType(CbLinhaProd.SelectedItem, CaricaCombo).Valor & " where idOrdemProd =" & Str(xIdOrdemProd)
                        ExecutarSql(myCn, mySql, TxtProcessor_ZPL.Text, TxtLider.Text, TxtDescriz.Text, TxtNumeroOP.Text, TxtLote.Text)

                        ' Grid row 0 is the header, so data starts at row 1. Column 1 holds the
                        ' extra-field id, column 3 the value and column 4 the type name that picks
                        ' the target value column.
                        If C1F3.Rows.Count > 1 Then
                            For I = 1 To C1F3.Rows.Count - 1
                                Dim myRec1 As Long
                                myRec1 = C1F3.Item(I, 1)
                                Dim TipoCampoComp As String
                                TipoCampoComp = C1F3.Item(I, 4)
                                ' The query only tests whether this order already has a row for
                                ' the field. A keyset cursor makes RecordCount reliable, so more
                                ' than zero means update and zero means insert.
                                myRs = New ADODB.Recordset
                                mySql = "select idOrdemProdDadosAdd from OrdemProdDadosAdd where idDadosAdd = " & Str(myRec1) & " and idOrdemProd = " & Str(xIdOrdemProd)
                                myRs.Open(mySql, myCn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
                                If myRs.RecordCount > 0 Then
                                    ' Empty String and LongText values are written as a literal
                                    ' empty string, with no parameter. Non-empty ones go through
                                    ' ExecutarSql as a single bound value.
                                    If TipoCampoComp = "String" Then
                                        If C1F3.Item(I, 3) <> "" Then
                                            mySql = "update OrdemProdDadosAdd set idOrdemProd = " & Str(xIdOrdemProd) & ", ValorText = ?  where idDadosAdd = " & Str(myRec1) & " and idOrdemProd = " & Str(xIdOrdemProd)
                                            ExecutarSql(myCn, mySql, C1F3.Item(I, 3).ToString)
                                        Else
                                            mySql = "update OrdemProdDadosAdd set idOrdemProd = " & Str(xIdOrdemProd) & ", ValorText = ''  where idDadosAdd = " & Str(myRec1) & " and idOrdemProd = " & Str(xIdOrdemProd)
                                            myCn.Execute(mySql)
                                        End If
                                    ElseIf TipoCampoComp = "Int32" Then
                                        ' Int32, Double and DateTime values are written only when
                                        ' they parse. Otherwise the stored value is left as it
                                        ' was, or no row is inserted. A type name matching none of
                                        ' the five branches writes nothing.
                                        If IsNumeric(C1F3.Item(I, 3)) Then
                                            ' Str on the cell text converts it to a number and
                                            ' back, e.g. "42" becomes " 42", which the SQL accepts
                                            ' as a literal.
                                            mySql = "update OrdemProdDadosAdd set idOrdemProd = " & Str(xIdOrdemProd) & ", ValorInt = " & Str(C1F3.Item(I, 3).ToString) & "  where idDadosAdd = " & Str(myRec1) & " and idOrdemProd = " & Str(xIdOrdemProd)
                                            myCn.Execute(mySql)
                                        End If
                                    ElseIf TipoCampoComp = "Double" Then
                                        If IsNumeric(C1F3.Item(I, 3)) Then
                                            mySql = "update OrdemProdDadosAdd set idOrdemProd = " & Str(xIdOrdemProd) & ", ValorDouble = " & Str(C1F3.Item(I, 3).ToString) & "  where idDadosAdd = " & Str(myRec1) & " and idOrdemProd = " & Str(xIdOrdemProd)
                                            myCn.Execute(mySql)
                                        End If
                                    ElseIf TipoCampoComp = "DateTime" Then
                                        If IsDate((C1F3.Item(I, 3))) Then
                                            ' Dates use the same yyyy-MM-dd HH:mm:ss text as the
                                            ' header's DataOp.
                                            mySql = "update OrdemProdDadosAdd set idOrdemProd = " & Str(xIdOrdemProd) & ", ValorData = '" & Format((C1F3.Item(I, 3)), "yyyy-MM-dd HH:mm:ss") & "'  where idDadosAdd = " & Str(myRec1) & " and idOrdemProd = " & Str(xIdOrdemProd)
                                            myCn.Execute(mySql)
                                        End If
                                    ElseIf TipoCampoComp = "LongText" Then
                                        If C1F3.Item(I, 3) <> "" Then
                                            mySql = "update OrdemProdDadosAdd set idOrdemProd = " & Str(xIdOrdemProd) & ", ValorLongText = ?  where idDadosAdd = " & Str(myRec1) & " and idOrdemProd = " & Str(xIdOrdemProd)
                                            ExecutarSql(myCn, mySql, CStr(C1F3.Item(I, 3)))
                                        Else
                                            mySql = "update OrdemProdDadosAdd set idOrdemProd = " & Str(xIdOrdemProd) & ", ValorLongText = ''  where idDadosAdd = " & Str(myRec1) & " and idOrdemProd = " & Str(xIdOrdemProd)
                                            myCn.Execute(mySql)
                                        End If
                                    End If
                                Else
                                    ' Mirrors the update branch, creating the row with the order
                                    ' id, the field id and the single typed value.
                                    If TipoCampoComp = "String" Then
                                        If C1F3.Item(I, 3) <> "" Then
                                            mySql = "insert into OrdemProdDadosAdd (idOrdemProd,ValorText,IdDadosAdd) values (" & Str(xIdOrdemProd) & ",?," & Str(myRec1) & ")"
                                            ExecutarSql(myCn, mySql, C1F3.Item(I, 3).ToString)
                                        Else
                                            mySql = "insert into OrdemProdDadosAdd (idOrdemProd,ValorText,IdDadosAdd) values (" & Str(xIdOrdemProd) & ",''," & Str(myRec1) & ")"
                                            myCn.Execute(mySql)
                                        End If
                                    ElseIf TipoCampoComp = "Int32" Then
                                        If IsNumeric(C1F3.Item(I, 3)) Then
                                            mySql = "insert into OrdemProdDadosAdd (idOrdemProd,ValorInt,IdDadosAdd) values (" & Str(xIdOrdemProd) & "," & Str(C1F3.Item(I, 3).ToString) & "," & Str(myRec1) & ")"
                                            myCn.Execute(mySql)
                                        End If
                                    ElseIf TipoCampoComp = "Double" Then
                                        If IsNumeric(C1F3.Item(I, 3)) Then
                                            mySql = "insert into OrdemProdDadosAdd (idOrdemProd,ValorDouble,IdDadosAdd) values (" & Str(xIdOrdemProd) & "," & Str(C1F3.Item(I, 3).ToString) & "," & Str(myRec1) & ")"
                                            myCn.Execute(mySql)
                                        End If
                                    ElseIf TipoCampoComp = "DateTime" Then
                                        If IsDate((C1F3.Item(I, 3))) Then
                                            mySql = "insert into OrdemProdDadosAdd (idOrdemProd,ValorData,IdDadosAdd) values (" & Str(xIdOrdemProd) & ",'" & Format((C1F3.Item(I, 3)), "yyyy-MM-dd HH:mm:ss") & "'," & Str(myRec1) & ")"
                                            myCn.Execute(mySql)
                                        End If
                                    ElseIf TipoCampoComp = "LongText" Then
                                        If C1F3.Item(I, 3) <> "" Then
                                            mySql = "insert into OrdemProdDadosAdd (idOrdemProd,ValorLongText,IdDadosAdd) values (" & Str(xIdOrdemProd) & ",?," & Str(myRec1) & ")"
                                            ExecutarSql(myCn, mySql, C1F3.Item(I, 3).ToString)
                                        Else
                                            mySql = "insert into OrdemProdDadosAdd (idOrdemProd,ValorLongText,IdDadosAdd) values (" & Str(xIdOrdemProd) & ",''," & Str(myRec1) & ")"
                                            myCn.Execute(mySql)
                                        End If
                                    End If
                                End If
                                ' The recordset is closed on each pass because a new one is opened
                                ' for every grid row.
                                myRs.Close()
                            Next
                        End If

                        Finally
                        ' The connection opened above is closed after the header and all
                        ' extra fields are written, or when a write fails. These statements do not run inside a
                        ' transaction, so a failure partway leaves the earlier writes in place.
                        myCn.Close()
                        myCn = Nothing
                        End Try
                    End If

                    ' Restores view mode after a save or a skipped save. If a write throws, the
                    ' Finally block still closes the connection, but these lines are skipped and
                    ' the form stays in edit mode.
                    BtEditar.Text = "Editar"
                    Panel1.Enabled = False
                    C1F3.AllowEditing = False
                    BtAdicionar.Enabled = True
                    BtExcluir.Enabled = True
                    BtPesquisar.Enabled = True
                    BtFinalizar.Enabled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a text command whose parameters are appended in argument order, matching the ?
    ''' placeholders left to right. It executes once on the caller's connection and leaves closing
    ''' that connection to the caller.
    ''' </summary>
    Private Sub ExecutarSql(myCn As ADODB.Connection, mySql As String, ParamArray valores() As String)
        Dim myCmd As New ADODB.Command
        myCmd.ActiveConnection = myCn
        myCmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        myCmd.CommandText = mySql
        For Each valor As String In valores
            ' A Nothing argument is bound as an empty string, so every placeholder always receives
            ' a value.
            Dim texto As String = If(valor, "")
            ' Text longer than 4000 characters switches to the long Unicode type, e.g. 5000
            ' characters bind as adLongVarWChar with size 5000.
            Dim tipo As ADODB.DataTypeEnum = If(texto.Length > 4000, ADODB.DataTypeEnum.adLongVarWChar, ADODB.DataTypeEnum.adVarWChar)
            ' Size is at least 1, so an empty string still gets a valid declared size, e.g. ""
            ' binds as adVarWChar of size 1.
            myCmd.Parameters.Append(myCmd.CreateParameter("", tipo, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, texto.Length), texto))
        Next
        myCmd.Execute()
    End Sub
#End Region

End Class
