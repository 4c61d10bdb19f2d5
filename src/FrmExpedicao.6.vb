' Code for the shipment (expedicao) form. Grid C1F1 lists labels already shipped, and clicking its
' icon column reverses one label. BtAutorizar switches the shipment between approved and
' disapproved after a fresh login. TxtCodProd, C1Quant and grid C1F2 add and remove the planned
' product lines. Three background workers send timed single-character commands on serialPort3. The
' form-level ids xIdExpedicao, xIdProduto and xIdTransportador are shared between handlers, and
' pickers and logins hand their results back through ModuloSupervisorio globals. Every database
' action opens its own connection with ConectarDB and closes it before the grids are reloaded.
Imports ADODB
Imports System.Threading

Partial Public Class FrmExpedicao
    Inherits System.Windows.Forms.Form

    Public Delegate Sub myDelegate()
    ''' <summary>
    ''' CarregaPlaca uses this value twice: as the exact length the input string must have, and as
    ''' the position of the last character it tests.
    ''' </summary>
    Private Const OPT_LOGO = 18

    ''' <summary>
    ''' Acts only when the string is exactly 18 characters long, starts with "2" and ends with "9"
    ''' or "8". Characters 2 to 7 then set Ck01 to Ck06, where "1" checks a box and any other
    ''' character clears it. Mid is 1-based, so for an 18-character string starting "2101100" and
    ''' ending "9", Ck01, Ck03 and Ck04 are checked and Ck02, Ck05 and Ck06 are cleared. If any test
    ''' fails, all six boxes keep their previous state.
    ''' </summary>
    Private Sub CarregaPlaca(eptStr As String)
        If eptStr.Length = OPT_LOGO Then
            If Mid(eptStr, 1, 1) = "2" Then
                If Mid(eptStr, OPT_LOGO, 1) = "9" Or Mid(eptStr, OPT_LOGO, 1) = "8" Then
                    If Mid(eptStr, 2, 1) = "1" Then
                        Ck01.Checked = True
                    ElseIf Mid(eptStr, 2, 1) = "0" Then
                        Ck01.Checked = False
                    Else
                        Ck01.Checked = False
                    End If

                    If Mid(eptStr, 3, 1) = "1" Then
                        Ck02.Checked = True
                    ElseIf Mid(eptStr, 3, 1) = "0" Then
                        Ck02.Checked = False
                    Else
                        Ck02.Checked = False
                    End If

                    If Mid(eptStr, 4, 1) = "1" Then
                        Ck03.Checked = True
                    ElseIf Mid(eptStr, 4, 1) = "0" Then
                        Ck03.Checked = False
                    Else
                        Ck03.Checked = False
                    End If

                    If Mid(eptStr, 5, 1) = "1" Then
                        Ck04.Checked = True
                    ElseIf Mid(eptStr, 5, 1) = "0" Then
                        Ck04.Checked = False
                    Else
                        Ck04.Checked = False
                    End If

                    If Mid(eptStr, 6, 1) = "1" Then
                        Ck05.Checked = True
                    ElseIf Mid(eptStr, 6, 1) = "0" Then
                        Ck05.Checked = False
                    Else
                        Ck05.Checked = False
                    End If

                    If Mid(eptStr, 7, 1) = "1" Then
                        Ck06.Checked = True
                    ElseIf Mid(eptStr, 7, 1) = "0" Then
                        Ck06.Checked = False
                    Else
                        Ck06.Checked = False
                    End If
                End If


            End If
        End If
    End Sub

    Private Sub C1F1_Click(sender As Object, e As EventArgs) Handles C1F1.Click
    End Sub
    ''' <summary>
    ''' Clicking column 0 (the delete icon) of a data row reverses a shipped label; row 0 is the
    ''' header. Users below level 4 are refused before the confirmation prompt appears.
    ''' </summary>
    Private Sub C1F1_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles C1F1.MouseClick
        If C1F1.MouseCol = 0 Then
            If C1F1.MouseRow > 0 Then
                If ModuloSupervisorio.vNivel < 4 Then
                    MsgBox("Usuario nao habilitado", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                Dim vMensagem As Integer
                vMensagem = MsgBox("Tem certeza?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical)
                If vMensagem = MsgBoxResult.Yes Then
                    Dim vBarcode As String
                    Dim eptIdMov As Long
                    ' Both values come from the grid's current row: column 3 holds the label and
                    ' column 1 holds the expedicaoMov id.
                    vBarcode = C1F1.Item(C1F1.Row, 3)
                    eptIdMov = C1F1.Item(C1F1.Row, 1)
                    ' An id of 0 stops here, before any table is touched.
                    If eptIdMov = 0 Then Exit Sub
                    Dim cn As ADODB.Connection
                    cn = ModuloSupervisorio.ConectarDB
                    Dim strSQL As String
                    ' The label is first detached from the customer and marked unsold, then its
                    ' movement row is deleted. The label is passed through
                    ' ModuloSupervisorio.DoubleApice before it goes inside the quoted SQL literal.
                    strSQL = "update producao set idClientes = 0,Vendido = 0 where Etiqueta = '" & ModuloSupervisorio.DoubleApice(vBarcode) & "'"
                    cn.Execute(strSQL)
                    strSQL = "delete from expedicaoMov where idExpedicaoMov = " & Str(eptIdMov)
                    cn.Execute(strSQL)
                    Dim rs As ADODB.Recordset
                    Dim eptIdProduto As Long
                    rs = New ADODB.Recordset
                    ' The product id is looked up in producao first. A null value is treated as 0,
                    ' just like a missing row.
                    strSQL = "select idProduto from producao where Etiqueta = '" & ModuloSupervisorio.DoubleApice(vBarcode) & "'"
                    rs.Open(strSQL, cn, CursorTypeEnum.adOpenKeyset)
                    If rs.RecordCount > 0 Then
                        eptIdProduto = IIf(IsDBNull(rs("idProduto").Value), 0, rs("idProduto").Value)
                    Else
                        eptIdProduto = 0
                    End If
                    rs.Close()
                    rs = Nothing
                    ' When producao gives no product, the archive table producaoArc is tried with
                    ' the same label. If neither table has one, eptIdProduto stays 0 and the stock
                    ' update below runs with idProduto = 0.
                    If eptIdProduto = 0 Then
                        rs = New ADODB.Recordset
                        strSQL = "select idProduto from producaoArc where Etiqueta = '" & ModuloSupervisorio.DoubleApice(vBarcode) & "'"
                        rs.Open(strSQL, cn, CursorTypeEnum.adOpenKeyset)
                        If rs.RecordCount > 0 Then
                            eptIdProduto = IIf(IsDBNull(rs("idProduto").Value), 0, rs("idProduto").Value)
                        Else
                            eptIdProduto = 0
                        End If
                        rs.Close()
                        rs = Nothing
                    End If
                    ' Puts one unit back into stock for each reversed label. Str adds a leading
                    ' space for positive numbers (15 becomes " 15"), which the SQL accepts.
                    strSQL = "update produtos Set saldoEstoque = SaldoEstoque + 1 where idProduto = " & Str(eptIdProduto)
                    cn.Execute(strSQL)
                    cn.Close()
                    cn = Nothing

                    ' The grid is reloaded only after the connection is closed. The log entry
                    ' records the label, the romaneio number and the session user.
                    CarregaMovime(xIdExpedicao)
                    ModuloSupervisorio.RegistraLog("Estorno", "Estorno", "Estorno de expedicao do RG " & vBarcode & " - Numero Romaneio: " & TxtNumeroRom.Text, ModuloSupervisorio.vUtente)
                End If
            End If
        End If

    End Sub

    Private Sub TxtSerialBarcode_TabIndexChanged(sender As Object, e As EventArgs) Handles TxtSerialBarcode.TabIndexChanged
    End Sub

    ''' <summary>
    ''' Runs on a worker thread so the sleeps do not freeze the form. It sends "B" after
    ''' vAtrasoRejeito + xAtrasoStop milliseconds and "b" after a further vTempoRejeito. For
    ''' example, 500 + 200 and 300 give "B" at 700 ms and "b" at 1000 ms. Each write checks IsOpen
    ''' separately, so a closed port skips that write but the waits still happen.
    ''' </summary>
    Private Sub BackRejeito_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackRejeito.DoWork
        Thread.Sleep(ModuloSupervisorio.vAtrasoRejeito + xAtrasoStop)
        If serialPort3.IsOpen Then
            serialPort3.Write("B")
        End If
        Thread.Sleep(ModuloSupervisorio.vTempoRejeito)
        If serialPort3.IsOpen Then
            serialPort3.Write("b")
        End If
    End Sub

    ''' <summary>
    ''' Sends "A" once xAtrasoStart milliseconds have passed, but only if the port is open at that
    ''' moment.
    ''' </summary>
    Private Sub BackStart_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackStart.DoWork
        Thread.Sleep(xAtrasoStart)
        If serialPort3.IsOpen Then
            serialPort3.Write("A")
        End If
    End Sub

    ''' <summary>
    ''' Sends "a" once xAtrasoStop milliseconds have passed; this same delay is also added to the
    ''' first wait in BackRejeito.
    ''' </summary>
    Private Sub BackStop_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackStop.DoWork
        Thread.Sleep(xAtrasoStop)
        If serialPort3.IsOpen Then
            serialPort3.Write("a")
        End If
    End Sub

    ''' <summary>
    ''' vClienteSel is reset to 0 before the picker opens, so closing FrmClientes without choosing
    ''' leaves the carrier unchanged. vTipoCliente = 3 is handed to the picker before it is shown.
    ''' </summary>
    Private Sub BtCercaTrasnp_Click(sender As Object, e As EventArgs) Handles BtCercaTrasnp.Click
        ModuloSupervisorio.vClienteSel = 0
        Dim eptCodigoCli As Long
        eptCodigoCli = 0
        Dim vFormCliente As FrmClientes
        vFormCliente = New FrmClientes
        vFormCliente.vTipoCliente = 3
        vFormCliente.ShowDialog()
        If ModuloSupervisorio.vClienteSel > 0 Then
            xIdTransportador = ModuloSupervisorio.vClienteSel
            Call CarregaDadosTransportadora(xIdTransportador)
        End If
    End Sub

    ''' <summary>
    ''' Switches approval according to CkAprovado, and both directions require a new login through
    ''' FrmLoginN. That login replaces the global vUtente and vNivel, so the session values are
    ''' saved first and written back once the approver has been used.
    ''' </summary>
    Private Sub BtAutorizar_Click(sender As Object, e As EventArgs) Handles BtAutorizar.Click
        If xIdExpedicao <= 0 Then
            MsgBox("Selecionar uma expedicao", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim eptUserAntes As String
        Dim eptNivelAntes As Integer
        eptUserAntes = ModuloSupervisorio.vUtente
        eptNivelAntes = ModuloSupervisorio.vNivel

        ' Approving sets idStatusExpedicao 2 and Aprovado 1. Disapproving, in the Else branch,
        ' sets status 1 and Aprovado 0. Both store the approver's name in UtenteAprovacao.
        If CkAprovado.Checked = False Then
            Dim eptFormLog As FrmLoginN
            eptFormLog = New FrmLoginN
            eptFormLog.ShowDialog()
            If ModuloSupervisorio.UserOK = True Then
                If ModuloSupervisorio.vNivel < 4 Then
                    MsgBox("Usuario nao habilitado", MsgBoxStyle.Critical)
                    ModuloSupervisorio.vUtente = eptUserAntes
                    ModuloSupervisorio.vNivel = eptNivelAntes
                    Exit Sub
                End If
                Dim cn As ADODB.Connection
                cn = ModuloSupervisorio.ConectarDB
                Dim strSQL As String
                strSQL = "update expedicao set idStatusExpedicao = 2,Aprovado = 1,UtenteAprovacao = '" & ModuloSupervisorio.DoubleApice(ModuloSupervisorio.vUtente) & "' where idExpedicao = " & Str(xIdExpedicao)
                cn.Execute(strSQL)
                cn.Close()
                cn = Nothing
                ' The label is filled before the session user is restored, so it shows the
                ' approver rather than the logged-in operator.
                LblAutorizado.Text = ModuloSupervisorio.vUtente
                LblAprovado.Text = "APROVADO POR"
                BtAutorizar.Text = "DESAPROVAR"
                ' Setting Checked raises CkAprovado_CheckedChanged, which writes the same caption
                ' to LblAprovado.
                CkAprovado.Checked = True
                ModuloSupervisorio.vUtente = eptUserAntes
                ModuloSupervisorio.vNivel = eptNivelAntes

                ' Reloads the shipment from the database, so the form shows the stored status
                ' rather than the values set above.
                Call CarregaDadosExpedicao(xIdExpedicao)

            End If
        Else
            ' Valor is read late-bound from the selected combo item. A value of 4 marks a finished
            ' shipment, and it blocks disapproval before any login is asked for.
            If CbStatus.SelectedItem.Valor = 4 Then
                MsgBox("Expedicao ja finalizada", MsgBoxStyle.Critical)
                Exit Sub
            End If
            Dim eptFormLog As FrmLoginN
            eptFormLog = New FrmLoginN
            eptFormLog.ShowDialog()
            If ModuloSupervisorio.UserOK = True Then
                If ModuloSupervisorio.vNivel < 4 Then
                    MsgBox("Usuario nao habilitado", MsgBoxStyle.Critical)
                    ModuloSupervisorio.vUtente = eptUserAntes
                    ModuloSupervisorio.vNivel = eptNivelAntes
                    Exit Sub
                End If
                Dim cn As ADODB.Connection
                cn = ModuloSupervisorio.ConectarDB
                Dim strSQL As String
                strSQL = "update expedicao set idStatusExpedicao = 1,Aprovado = 0,UtenteAprovacao = '" & ModuloSupervisorio.DoubleApice(ModuloSupervisorio.vUtente) & "' where idExpedicao = " & Str(xIdExpedicao)
                cn.Execute(strSQL)
                cn.Close()
                cn = Nothing
                LblAutorizado.Text = ModuloSupervisorio.vUtente
                LblAprovado.Text = "DESAPROVADO POR"
                BtAutorizar.Text = "AUTORIZAR"
                CkAprovado.Checked = False
                ModuloSupervisorio.vUtente = eptUserAntes
                ModuloSupervisorio.vNivel = eptNivelAntes

                Call CarregaDadosExpedicao(xIdExpedicao)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the caption in step with the checkbox whenever Checked changes, not only when
    ''' BtAutorizar changes it.
    ''' </summary>
    Private Sub CkAprovado_CheckedChanged(sender As Object, e As EventArgs) Handles CkAprovado.CheckedChanged
        If CkAprovado.Checked = True Then
            LblAprovado.Text = "APROVADO POR"
        Else
            LblAprovado.Text = "DESAPROVADO POR"
        End If
    End Sub

    ''' <summary>
    ''' Shows "Codigo - Descricao" for the given product, with null fields turned into empty
    ''' strings. "Nao Encontrado" is shown when no row matches.
    ''' </summary>
    Private Sub CarregaDadosProduto(eptIdProduto As Integer)
        Dim strSQL As String
        Dim rs As Recordset
        Dim cn As New ADODB.Connection
        cn = ModuloSupervisorio.ConectarDB
        rs = New ADODB.Recordset
        strSQL = "select descricao,codigo from produtos where idProduto = " & Str(eptIdProduto)
        rs.Open(strSQL, cn, CursorTypeEnum.adOpenKeyset)
        If rs.RecordCount > 0 Then
            LblCodProd.Text = IIf(IsDBNull(rs("Codigo").Value), "", rs("Codigo").Value) & " - " & IIf(IsDBNull(rs("Descricao").Value), "", rs("Descricao").Value)
        Else
            LblCodProd.Text = "Nao Encontrado"
        End If
        rs.Close()
        rs = Nothing
        cn.Close()
        cn = Nothing
    End Sub


    ''' <summary>
    ''' Same reset-then-pick pattern as the carrier picker. The chosen id stays in xIdProduto until
    ''' BtAddProduto uses or clears it.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ModuloSupervisorio.vProdutoSel = 0
        Dim eptCodigoCli As Long
        eptCodigoCli = 0
        Dim vFormCliente As FrmProdutos
        vFormCliente = New FrmProdutos
        vFormCliente.ShowDialog()
        If ModuloSupervisorio.vProdutoSel > 0 Then
            xIdProduto = ModuloSupervisorio.vProdutoSel
            Call CarregaDadosProduto(xIdProduto)
        End If
    End Sub

    ''' <summary>
    ''' Requires a selected product and a quantity above zero. A product already on this shipment is
    ''' rejected instead of being added a second time.
    ''' </summary>
    Private Sub BtAddProduto_Click(sender As Object, e As EventArgs) Handles BtAddProduto.Click
        If xIdProduto <= 0 Then
            MsgBox("Selecionar um produto", MsgBoxStyle.Critical)
            TxtCodProd.SelectAll()
            TxtCodProd.Focus()
            Exit Sub
        End If
        If C1Quant.Value <= 0 Then
            MsgBox("Digitar quantidade valida", MsgBoxStyle.Critical)
            C1Quant.SelectAll()
            C1Quant.Focus()
            Exit Sub
        End If
        Dim rs As ADODB.Recordset
        Dim cn As ADODB.Connection
        Dim strSQL As String
        cn = ModuloSupervisorio.ConectarDB
        rs = New ADODB.Recordset
        strSQL = "select idProduto from expedicaoproduto where idExpedicao = " & Str(xIdExpedicao) & " and idProduto = " & Str(xIdProduto)
        rs.Open(strSQL, cn, ADODB.CursorTypeEnum.adOpenKeyset)
        If rs.RecordCount > 0 Then
            rs.Close()
            rs = Nothing
            cn.Close()
            cn = Nothing
            MsgBox("Produto ja existente", MsgBoxStyle.Critical)
            ' Both outcomes clear the product selection and return focus to TxtCodProd, so each
            ' line needs a new product choice.
            xIdProduto = 0
            LblCodProd.Text = ""
            TxtCodProd.Text = ""
            TxtCodProd.Focus()
        Else
            rs.Close()
            rs = Nothing
            ' Str always uses "." as the decimal separator, so a quantity of 2.5 goes into the SQL
            ' as " 2.5" whatever the machine's locale.
            strSQL = "insert into expedicaoProduto (idExpedicao,IdProduto,Quant) values (" & Str(xIdExpedicao) & "," & Str(xIdProduto) & "," & Str(C1Quant.Value) & ")"
            cn.Execute(strSQL)
            cn.Close()
            cn = Nothing
            xIdProduto = 0
            LblCodProd.Text = ""
            TxtCodProd.Text = ""
            TxtCodProd.Focus()
            CarregaMovimeProdutos(xIdExpedicao)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds C1F2 from expedicaoProduto, keeping only the header row and adding one row per line
    ''' in id order. Column 1 holds the line id that C1F2_Click deletes by, and column 0 gets the
    ''' delete icon. The inner join drops any line whose product is missing from produtos.
    ''' </summary>
    Private Sub CarregaMovimeProdutos(eptIdExpedicao As Integer)
        Dim strSQL As String
        Dim rs As Recordset
        Dim cn As New ADODB.Connection
        cn = ModuloSupervisorio.ConectarDB
        'Carrega C1Flex
        C1F2.BeginUpdate()
        C1F2.Clear(C1.Win.C1FlexGrid.ClearFlags.UserData)
        C1F2.Rows.Count = 1
        Dim eptIdMov As Long
        Dim eptProd As Double
        eptIdMov = 0
        eptProd = 0
        rs = New ADODB.Recordset
        strSQL = "select expedicaoProduto.*,Produtos.Codigo,Produtos.Descricao,Produtos.Unidade from expedicaoProduto inner join produtos on expedicaoproduto.idProduto = Produtos.IdProduto where expedicaoProduto.IdExpedicao = " & Str(eptIdExpedicao) & " order by expedicaoProduto.idexpedicaoProduto"
        rs.Open(strSQL, cn, CursorTypeEnum.adOpenKeyset)
        If rs.RecordCount > 0 Then
            While Not rs.EOF
                C1F2.Rows.Add()
                C1F2.Item(C1F2.Rows.Count - 1, 1) = IIf(IsDBNull(rs("IdExpedicaoProduto").Value), 0, rs("IdExpedicaoProduto").Value)
                C1F2.Item(C1F2.Rows.Count - 1, 2) = IIf(IsDBNull(rs("Codigo").Value), "", rs("Codigo").Value) & " - " & IIf(IsDBNull(rs("Descricao").Value), "", rs("Descricao").Value)
                C1F2.Item(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(rs("Unidade").Value), "", rs("Unidade").Value)
                C1F2.Item(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(rs("quant").Value), "", rs("quant").Value)
                C1F2.SetCellImage(C1F2.Rows.Count - 1, 0, My.Resources.delete21)
                rs.MoveNext()
            End While


        End If

        rs.Close()
        rs = Nothing
        cn.Close()
        cn = Nothing
        C1F2.EndUpdate()
    End Sub

    Private Sub TxtCodProd_TextChanged(sender As Object, e As EventArgs) Handles TxtCodProd.TextChanged

    End Sub

    ''' <summary>
    ''' Pressing Enter looks the typed code up with CercaProduto, where a result above 0 means
    ''' found. On success, focus moves to the quantity box, so the keyboard path is: code, Enter,
    ''' quantity, Enter.
    ''' </summary>
    Private Sub TxtCodProd_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtCodProd.KeyPress
        If e.KeyChar = Chr(13) Then
            Dim eptIdProduto As Long
            eptIdProduto = 0
            eptIdProduto = CercaProduto(TxtCodProd.Text)
            If eptIdProduto > 0 Then
                xIdProduto = eptIdProduto
                Call CarregaDadosProduto(xIdProduto)
                TxtCodProd.Text = ""
                C1Quant.SelectAll()
                C1Quant.Focus()
            Else
                MsgBox("Produto inexistente", MsgBoxStyle.Critical)
                TxtCodProd.SelectAll()
                TxtCodProd.Focus()
                Exit Sub
            End If
        End If

    End Sub

    Private Sub C1Quant_ValueChanged(sender As Object, e As EventArgs) Handles C1Quant.ValueChanged

    End Sub

    ''' <summary>
    ''' Enter in the quantity box runs the add handler directly. Passing Nothing works because
    ''' BtAddProduto_Click does not use sender or e.
    ''' </summary>
    Private Sub C1Quant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles C1Quant.KeyPress
        If e.KeyChar = Chr(13) Then
            Call BtAddProduto_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

    End Sub

    ''' <summary>
    ''' Clicking the icon column of a data row deletes that product line. It is blocked for finished
    ''' shipments (status 4) and for users below level 4, and it asks for confirmation first.
    ''' </summary>
    Private Sub C1F2_Click(sender As Object, e As EventArgs) Handles C1F2.Click
        If C1F2.MouseCol = 0 Then
            If C1F2.MouseRow > 0 Then
                If CbStatus.SelectedItem.Valor = 4 Then
                    MsgBox("Expedicao ja finalizada", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                If ModuloSupervisorio.vNivel < 4 Then
                    MsgBox("Usuario nao habilitado", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                Dim vMensagem As Integer
                vMensagem = MsgBox("Tem certeza?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical)
                If vMensagem = MsgBoxResult.Yes Then
                    Dim eptIdMov As Long
                    ' The id comes from column 1 of the current row, as filled by
                    ' CarregaMovimeProdutos. Only the expedicaoproduto row is deleted, and stock
                    ' is not changed.
                    eptIdMov = C1F2.Item(C1F2.Row, 1)
                    If eptIdMov = 0 Then Exit Sub
                    Dim cn As ADODB.Connection
                    cn = ModuloSupervisorio.ConectarDB
                    Dim strSQL As String
                    strSQL = "delete from expedicaoproduto where idexpedicaoproduto = " & Str(eptIdMov)
                    cn.Execute(strSQL)
                    cn.Close()
                    cn = Nothing

                    CarregaMovimeProdutos(xIdExpedicao)
                    ModuloSupervisorio.RegistraLog("Estorno", "Estorno", "Estorno de produto na expedicao do Numero Romaneio: " & TxtNumeroRom.Text, ModuloSupervisorio.vUtente)
                End If
            End If
        End If

    End Sub

End Class
