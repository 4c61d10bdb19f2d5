Imports ADODB

Partial Public Class FrmOrdemProd
    Inherits System.Windows.Forms.Form

    Private Sub CaricaLinhaProd()
        Dim vRec As Recordset
        Dim vSQL As String
        Dim vConn As ADODB.Connection
        Dim vAreaNome As String
        Dim vArrayList As ArrayList = New ArrayList

        vConn = ConectarDB()
        vSQL = "select idLinhaProd,Linha from LinhaProd order by Linha"
        vRec = New ADODB.Recordset
        vRec.Open(vSQL, vConn, CursorTypeEnum.adOpenKeyset)
        ' Placeholder at index 0 with value 0. Validation on save depends on it staying first.
        vArrayList.Add(New CaricaCombo(0, "SELECIONAR LINHA"))
        ' A keyset cursor is opened so that RecordCount reports the real row count.
        If vRec.RecordCount > 0 Then
            While Not vRec.EOF
                vAreaNome = IIf(IsDBNull(vRec.Fields("Linha").Value), "", vRec.Fields("Linha").Value)
                ' A null Linha shows as an empty entry, but its id is still listed.
                vArrayList.Add(New CaricaCombo(vRec.Fields("idLinhaProd").Value, vAreaNome))
                vRec.MoveNext()
            End While
        End If
        vConn.Close()
        vConn = Nothing
        Me.CbLinhaProd.DisplayMember = "Descrizione"
        Me.CbLinhaProd.ValueMember = "Valor"
        Me.CbLinhaProd.DataSource = vArrayList
        CbLinhaProd.SelectedIndex = 0
    End Sub
    Private Sub CaricaStatus()
        Dim vRec As Recordset
        Dim vSQL As String
        Dim vConn As ADODB.Connection
        Dim vAreaNome As String
        Dim vArrayList As ArrayList = New ArrayList

        vConn = ConectarDB()
        vSQL = "select idStatusOP,Status from StatusOP order by Status"
        vRec = New ADODB.Recordset
        vRec.Open(vSQL, vConn, CursorTypeEnum.adOpenKeyset)
        vArrayList.Add(New CaricaCombo(0, "SELECIONAR STATUS"))
        If vRec.RecordCount > 0 Then
            While Not vRec.EOF
                vAreaNome = IIf(IsDBNull(vRec.Fields("Status").Value), "", vRec.Fields("Status").Value)
                vArrayList.Add(New CaricaCombo(vRec.Fields("idStatusOP").Value, vAreaNome))
                vRec.MoveNext()
            End While
        End If
        vConn.Close()
        vConn = Nothing
        Me.CbStatus.DisplayMember = "Descrizione"
        Me.CbStatus.ValueMember = "Valor"
        Me.CbStatus.DataSource = vArrayList
        CbStatus.SelectedIndex = 0
    End Sub
    Private Sub BtAdicionar_Click(sender As Object, e As EventArgs) Handles BtAdicionar.Click
        ' The button caption doubles as the mode flag. "Adicionar" creates a row, and any other
        ' caption saves.
        If BtAdicionar.Text = "Adicionar" Then
            Panel1.Enabled = True
            ' Limpar also resets xIdOrdemProd to 0, so the id is valid only once it has been read
            ' back below.
            Limpar()
            Dim vRec As Recordset
            Dim vSQL As String
            Dim vConn As ADODB.Connection
            vConn = ConectarDB()
            BtEditar.Enabled = False
            BtExcluir.Enabled = False
            BtFinalizar.Enabled = False
            ' Adding writes a placeholder row at once, with an empty description and status 1.
            ' Saving later runs an UPDATE on that row, so a new order exists in the table before
            ' any field is filled.
            Dim Insert As String = "insert into OrdemProd (descricao,DataOP,Utente,idStatusOP,UnidadeLog) values ('','" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "','" & DoubleApice(vUtente) & "',1," & Str(vUnidadeLog) & ")"
            vConn.Execute(Insert)
            vRec = New ADODB.Recordset
            If vDataBaseTipo = "MySQL" Then
                ' The highest id is read back as the order just inserted.
                vSQL = "select idOrdemProd from OrdemProd order by idOrdemProd desc limit 1"
            ElseIf vDataBaseTipo = "SQLServer" Then
                vSQL = "select top 1 idOrdemProd from OrdemProd order by idOrdemProd desc"
            Else
                ' Any vDataBaseTipo other than "MySQL" or "SQLServer" falls back to the MySQL
                ' LIMIT syntax.
                vSQL = "select idOrdemProd from OrdemProd order by idOrdemProd desc limit 1"
            End If
            vRec.Open(vSQL, vConn, CursorTypeEnum.adOpenKeyset)
            If vRec.RecordCount > 0 Then
                xIdOrdemProd = vRec.Fields("idOrdemProd").Value
            Else
                xIdOrdemProd = 0
            End If
            vRec.Close()
            vRec = Nothing
            vConn.Close()
            vConn = Nothing
            CarregaDadosOrdemProd(xIdOrdemProd)
            ' The display number is the id padded to eight digits, e.g. id 42 gives "OP00000042".
            ' It is set after the load so that this generated value is what shows.
            TxtNumeroOP.Text = "OP" & Format(xIdOrdemProd, "00000000")
            TxtNumeroOP.SelectAll()
            TxtNumeroOP.Focus()
            BtAdicionar.Text = "Salvar"
            xAlterou = False
            xAdd = True
        Else
            ' Saving needs a positive id. If the read-back found no row (id 0), the click does
            ' nothing and the form stays in edit mode.
            If xIdOrdemProd > 0 Then
                If TxtNumeroOP.Text.Trim = "" Then
                    MsgBox("Digitar codigo", MsgBoxStyle.Critical)
                    TxtNumeroOP.SelectAll()
                    TxtNumeroOP.Focus()
                    Exit Sub
                End If
                If TxtDescriz.Text.Trim = "" Then
                    MsgBox("Digitar descricao", MsgBoxStyle.Critical)
                    TxtDescriz.SelectAll()
                    TxtDescriz.Focus()
                    Exit Sub
                End If
                ' Index 0 is always the "SELECIONAR ..." placeholder with value 0, so checking the
                ' index means checking that nothing was chosen.
                If CbStatus.SelectedIndex = 0 Then
                    MsgBox("Selecionar Status", MsgBoxStyle.Critical)
                    CbStatus.Focus()
                    Exit Sub
                End If
                ' A pallet label is required only when palletizing. A zero box count is accepted
                ' after the user confirms it.
                If CkPaletizar.Checked Then
                    If CbEtiquetasPallet.SelectedIndex = 0 Then
                        MsgBox("Obrigatorio selecionar uma etiqueta de pallet", MsgBoxStyle.Critical)
                        Exit Sub
                    End If
                    If C1QtPallet.Value <= 0 Then
                        Dim vbQ As Integer = MsgBox("Certeza que a quantidade total de caixas no pallet é zero? Quer Continuar? ", vbYesNo + vbCritical)
                        If Not vbQ = vbYes Then
                            C1QtPallet.SelectAll()
                            C1QtPallet.Focus()
                            Exit Sub
                        End If
                    End If
                End If
                ' Negative quantities are rejected whether or not palletizing is on. Zero passes.
                If C1QtPallet.Value < 0 Then
                    MsgBox("Digitar valor valido", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                If C1QtPrevista.Value < 0 Then
                    MsgBox("Digitar valor valido", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                If Not CbLinhaProd.SelectedIndex > 0 Then
                    MsgBox("Selecionar uma linha de producao", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                Dim vConn As ADODB.Connection
                vConn = ConectarDB()
                Dim Update As String
                ' Combos not checked above, such as product, carton label and packaging, are saved
                ' with value 0 when left on the placeholder. Text goes through DoubleApice, and
                ' numbers go through Str, which always writes a dot as the decimal separator.
                Update = "update OrdemProd set QuantExata = " & IIf(RbExata.Checked, "1", "0") & ",liderProd = '" & DoubleApice(TxtLider.Text) & "',QuantPallet = " & Str(C1QtPallet.Value) & ",idLocale = " & CType(CbLocale.SelectedItem, CaricaCombo).Valor & ",IsPaletizar = " & IIf(CkPaletizar.Checked, "1", "0") & ", IsMovEstoque = " & IIf(CkMovEstoque.Checked, "1", "0") & ",EmbalagemProd = " & CType(CbEmbalagem.SelectedItem, CaricaCombo).Valor & ",descricao = '" & DoubleApice(TxtDescriz.Text) & "', DataOp = '" & Format(DtDataOp.Value, "yyyy-MM-dd HH:mm:ss") & "',idEtiquetas = " & CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor & ",idEtiquetasPallet = " & CType(CbEtiquetasPallet.SelectedItem, CaricaCombo).Valor & ",idProduto = " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & ",NumeroOP = '" & DoubleApice(TxtNumeroOP.Text) & "',Lote = '" & DoubleApice(TxtLote.Text) & "',idStatusOP = " & CType(CbStatus.SelectedItem, CaricaCombo).Valor & ",QtPrevista = " & Str(C1QtPrevista.Value) & ",idLinhaProd = " & CType(CbLinhaProd.SelectedItem, CaricaCombo).Valor & " where idOrdemProd =" & Str(xIdOrdemProd)
                vConn.Execute(Update)
                vConn.Close()
                vConn = Nothing
                ' After a successful save the form returns to read-only view mode, and the caption
                ' goes back to "Adicionar".
                xAdd = False
                xAlterou = False
                BtEditar.Enabled = True
                BtAdicionar.Enabled = True
                BtExcluir.Enabled = True
                BtFinalizar.Enabled = True
                BtAdicionar.Text = "Adicionar"
                Panel1.Enabled = False
            End If
        End If
    End Sub
    Private Sub CarregaEtiquetas()
        Dim vConn As ADODB.Connection
        vConn = ConectarDB()
        Dim vSQL As String
        Dim vArrayList As ArrayList = New ArrayList
        vArrayList.Add(New CaricaCombo(0, "SELECIONAR LAYOUT"))
        Dim vRec As Recordset
        vRec = New Recordset
        ' TipoEtiqueta 0 fills the carton label list. CarregaEtiquetasPallet uses 1 for the pallet
        ' list.
        vSQL = "select nome,idEtiquetas from etiquetas where TipoEtiqueta = 0 order by nome"
        vRec.Open(vSQL, vConn, CursorTypeEnum.adOpenKeyset)
        If vRec.RecordCount > 0 Then
            Do While Not vRec.EOF
                ' A null idEtiquetas becomes 0, the same value as the placeholder, so such a row
                ' saves as "no label".
                vArrayList.Add(New CaricaCombo(IIf(IsDBNull(vRec.Fields("idEtiquetas").Value), 0, vRec.Fields("idEtiquetas").Value), IIf(IsDBNull(vRec.Fields("nome").Value), "", vRec.Fields("nome").Value)))
                vRec.MoveNext()
            Loop
        End If
        vRec.Close()
        vRec = Nothing
        vConn.Close()
        vConn = Nothing
        Me.CbEtiqueta.DisplayMember = "Descrizione"
        Me.CbEtiqueta.ValueMember = "Valor"
        ' Binding a non-empty list selects its first item, which here is the placeholder.
        Me.CbEtiqueta.DataSource = vArrayList
    End Sub
    Private Sub CarregaEtiquetasPallet()
        Dim vConn As ADODB.Connection
        vConn = ConectarDB()
        Dim vSQL As String
        Dim vArrayList As ArrayList = New ArrayList
        vArrayList.Add(New CaricaCombo(0, "SELECIONAR LAYOUT"))
        Dim vRec As Recordset
        vRec = New Recordset
        vSQL = "select nome,idEtiquetas from etiquetas where TipoEtiqueta = 1 order by nome"
        vRec.Open(vSQL, vConn, CursorTypeEnum.adOpenKeyset)
        If vRec.RecordCount > 0 Then
            Do While Not vRec.EOF
                vArrayList.Add(New CaricaCombo(IIf(IsDBNull(vRec.Fields("idEtiquetas").Value), 0, vRec.Fields("idEtiquetas").Value), IIf(IsDBNull(vRec.Fields("nome").Value), "", vRec.Fields("nome").Value)))
                vRec.MoveNext()
            Loop
        End If
        vRec.Close()
        vRec = Nothing
        vConn.Close()
        vConn = Nothing
        Me.CbEtiquetasPallet.DisplayMember = "Descrizione"
        Me.CbEtiquetasPallet.ValueMember = "Valor"
        Me.CbEtiquetasPallet.DataSource = vArrayList
    End Sub
    Private Sub Limpar()
        TxtCodigo.Text = ""
        xIdOrdemProd = 0
        TxtCodERP.Text = ""
        TxtDescriz.Text = ""
        TxtNumeroOP.Text = ""
        CbStatus.SelectedIndex = 0
        CbLinhaProd.SelectedIndex = 0
        CbEtiqueta.SelectedIndex = 0
        CbProduto.SelectedIndex = 0
        DtDataOp.Value = Now
        C1QtPrevista.Value = 0
        TxtLote.Text = ""
        LblFinProd.Text = ""
        LblIniProd.Text = ""
        LblUsuario.Text = ""
        LblVencimento.Text = ""
        CkPaletizar.Checked = False
        CkMovEstoque.Checked = False
        CbEmbalagem.SelectedIndex = 0
        TxtLider.Text = ""
        TxtProcessor_ZPL.Text = ""
        Me.C1F3.Clear(C1.Win.C1FlexGrid.ClearFlags.UserData)
        ' Only the fixed header row is kept.
        Me.C1F3.Rows.Count = 1
        AtualizarCamposAdd("Producao")
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles BtPesquisar.Click
        ' vOrdemSel is reset before the dialog, so an order is loaded only when it comes back
        ' positive.
        vOrdemSel = 0
        Dim vOrdemAtual As Long
        vOrdemAtual = 0
        Dim frm As FrmOrdensProd
        frm = New FrmOrdensProd
        frm.ShowDialog()
        If vOrdemSel > 0 Then
            xIdOrdemProd = vOrdemSel
            CarregaDadosOrdemProd(xIdOrdemProd)
        End If
    End Sub
End Class
