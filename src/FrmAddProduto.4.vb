' Handles the product form's picture selection, combo filling, creation and saving of product
' rows, clearing of inputs and lookup through a search dialog. Adding takes two clicks on one
' button. The first click inserts an empty product row, reads its generated id into xIdProduto,
' loads it and changes the caption to "Salvar". The second click validates the inputs, writes
' every field to that row with one update and restores the "Adicionar" state. The picture's name
' and path live in vFoto and vFileFoto, which the picture buttons, the save and Limpar all share.
Partial Public Class FrmAddProduto
    Inherits System.Windows.Forms.Form

    Private Sub C1Imagem_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub C1Imagem_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        'abre a foto
        Dim vFile As New OpenFileDialog
    End Sub

    ''' <summary>
    ''' Lets the user pick a picture, copies it into PastaImagens under its bare file name and shows
    ''' it. vFoto keeps only the file name, which the save writes to the Imagem column, and
    ''' vFileFoto keeps the full source path. For example, picking x\a.jpg copies it to
    ''' PastaImagens\a.jpg only if no a.jpg exists there yet; an existing file of that name is left
    ''' unchanged.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim vFile As New OpenFileDialog
        Try
            vFile.Filter = "Image files (*.jpg)|*.jpg;*.bmp|All files (*.*)|*.*"
            vFile.FilterIndex = 1
            vFile.RestoreDirectory = True
            If vFile.ShowDialog = DialogResult.OK Then
                ' Both variables are set before the copy and the load, so they keep the new values
                ' even if a later step throws.
                vFoto = vFile.SafeFileName
                vFileFoto = vFile.FileName
                If (Not System.IO.File.Exists(PastaImagens & "\" & vFoto)) Then
                    System.IO.File.Copy(vFile.FileName, PastaImagens & "\" & vFoto)
                    Application.DoEvents()
                End If
                ' The current image is held so it can be disposed once the new one is displayed,
                ' which releases its memory and the file it was loaded from.
                Dim vImagemAnterior As System.Drawing.Image = Me.C1Imagem.Image
                ' The picture is loaded from the original path rather than from the copy in
                ' PastaImagens.
                Me.C1Imagem.Image = System.Drawing.Image.FromFile(vFileFoto)
                If vImagemAnterior IsNot Nothing Then vImagemAnterior.Dispose()
                Me.C1Imagem.Refresh()
            End If

        Catch ex As System.Exception
            MsgBox("Erro: " & ex.Message)
        End Try
        If Err.Number <> 0 Then
        End If
    End Sub

    ''' <summary>
    ''' Removes the picture. With vFoto cleared, the next save writes an empty Imagem. The image is
    ''' detached from the control before it is disposed, so the control never holds a disposed
    ''' image.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        vFoto = ""
        vFileFoto = ""
        Dim vImagemAnterior As System.Drawing.Image = Me.C1Imagem.Image
        Me.C1Imagem.Image = Nothing
        If vImagemAnterior IsNot Nothing Then vImagemAnterior.Dispose()
    End Sub


    ''' <summary>
    ''' Fills CbEmbalagem from the Embalagem table, sorted by description. The list starts with an
    ''' entry of value 0 and empty text, so index 0 means no packaging and Limpar can always select
    ''' it. Items are CaricaCombo objects bound through their Descrizione and Valor members, and the
    ''' save reads Valor of the selected item as IdEmbalagem.
    ''' </summary>
    Private Sub CaricaEmbalagens()
        Dim xLista As New ArrayList
        Dim vDescrizione As String
        Dim Conn As ADODB.Connection
        Conn = ConectarDB()

        Dim sSQL As String = "select IdEmbalagem,descricao from Embalagem order by descricao"
        Dim rs As New ADODB.Recordset
        rs.Open(sSQL, Conn, ADODB.CursorTypeEnum.adOpenKeyset)
        xLista.Add(New CaricaCombo(0, ""))
        ' With no rows, only the blank entry is bound.
        If rs.RecordCount > 0 Then
            Do While Not rs.EOF
                ' A null description is shown as empty text.
                vDescrizione = IIf(IsDBNull(rs.Fields("Descricao").Value), "", rs.Fields("Descricao").Value)
                xLista.Add(New CaricaCombo(rs.Fields("IdEmbalagem").Value, vDescrizione))
                rs.MoveNext()
            Loop
        End If
        ' All rows are copied into the list before the connection closes, so the binding below
        ' does not depend on the database.
        Conn.Close()
        Conn = Nothing

        Me.CbEmbalagem.DisplayMember = "Descrizione"
        Me.CbEmbalagem.ValueMember = "Valor"
        Me.CbEmbalagem.DataSource = xLista
        Me.CbEmbalagem.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Works like CaricaEmbalagens for categories, except that the display text starts with the id.
    ''' A row with id 12 and description "Frutas" shows as "12 Frutas", while its Valor stays 12.
    ''' </summary>
    Private Sub CaricaCategorias()
        Dim xLista As New ArrayList
        Dim vDescrizione As String
        Dim Conn As ADODB.Connection
        Conn = ConectarDB()

        Dim sSQL As String = "select idCategoria,descricao from Categoria order by descricao"
        Dim rs As New ADODB.Recordset
        rs.Open(sSQL, Conn, ADODB.CursorTypeEnum.adOpenKeyset)
        xLista.Add(New CaricaCombo(0, ""))
        If rs.RecordCount > 0 Then
            Do While Not rs.EOF
                vDescrizione = rs.Fields("idCategoria").Value.ToString + " " & IIf(IsDBNull(rs.Fields("Descricao").Value), "", rs.Fields("Descricao").Value)
                xLista.Add(New CaricaCombo(rs.Fields("idCategoria").Value, vDescrizione))
                rs.MoveNext()
            Loop
        End If
        Conn.Close()
        Conn = Nothing

        Me.CbCategoria.DisplayMember = "Descrizione"
        Me.CbCategoria.ValueMember = "Valor"
        Me.CbCategoria.DataSource = xLista
        Me.CbCategoria.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The button's caption selects what a click does: "Adicionar" creates a new row, and any other
    ''' caption saves the row that xIdProduto points to.
    ''' </summary>
    Private Sub BtAdicionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAdicionar.Click
        Dim Sql As String

        If Me.BtAdicionar.Text = "Adicionar" Then

            'adicionar novo item
            Panel1.Enabled = True
            ' Limpar resets xIdProduto to 0, so only the id read back below can make a later save
            ' proceed.
            Limpar()
            Dim vConect As ADODB.Connection
            vConect = ConectarDB()
            Me.BtEditar.Enabled = False
            Me.BtExcluir.Enabled = False
            Dim sSQL As String
            ' The product row is created blank right away. Its id is then read back as the one this
            ' connection's insert generated, and "Salvar" later fills that row with an update.
            sSQL = "insert into Produtos (descricao) values ('')"
            vConect.Execute(sSQL, , -1)
            Dim rs As ADODB.Recordset
            rs = New ADODB.Recordset
            ' Any database type other than SQLServer uses LAST_INSERT_ID(), the same as MySQL.
            If vDataBaseTipo = "MySQL" Then
                sSQL = "select LAST_INSERT_ID() as idProduto"
            ElseIf vDataBaseTipo = "SQLServer" Then
                sSQL = "select @@IDENTITY as idProduto"
            Else
                sSQL = "select LAST_INSERT_ID() as idProduto"
            End If

            ' The id query runs on the same connection as the insert, because both
            ' LAST_INSERT_ID() and @@IDENTITY report the value generated on the current
            ' connection. Closing the connection first would lose that value.
            rs.Open(sSQL, vConect, ADODB.CursorTypeEnum.adOpenKeyset)
            If rs.RecordCount > 0 Then
                xIdProduto = rs.Fields("IdProduto").Value
            Else
                ' If no id comes back, xIdProduto stays 0 and the save branch then does nothing.
                xIdProduto = 0
            End If
            rs.Close()
            rs = Nothing
            vConect.Close()
            vConect = Nothing
            'carrega dados
            CarregaDadosProduto(xIdProduto)
            TxtRefer.SelectAll()
            TxtRefer.Focus()
            Me.BtAdicionar.Text = "Salvar"
            ' xAdd marks that a freshly inserted row is being filled; xAlterou starts false for
            ' the new record.
            xAlterou = False
            xAdd = True

        Else
            ' When no product id is held, the click neither saves nor reports anything, and the
            ' button keeps its "Salvar" caption.
            If xIdProduto > 0 Then
                If TxtRefer.Text.Trim = "" Then
                    MsgBox("Digitar codigo", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                If TxtDescriz.Text.Trim = "" Then
                    MsgBox("Digitar descricao", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                ' Each numeric check rejects only negative values, so zero passes. The first
                ' failing check shows its message and leaves the form in save mode with nothing
                ' written.
                If C1Peso.Value < 0 Then
                    MsgBox("Digitar um valor valido", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                If C1Altura.Value < 0 Then
                    MsgBox("Digitar um valor valido", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                If C1Largura.Value < 0 Then
                    MsgBox("Digitar um valor valido", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                If C1Comprimento.Value < 0 Then
                    MsgBox("Digitar um valor valido", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                If C1Custo.Value < 0 Then
                    MsgBox("Digitar um valor valido", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                If C1Venda.Value < 0 Then
                    MsgBox("Digitar um valor valido", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                If C1TolMax.Value < 0 Then
                    MsgBox("Digitar um valor valido", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                If C1TolMin.Value < 0 Then
                    MsgBox("Digitar um valor valido", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                If C1QtEmbalagem.Value < 0 Then
                    MsgBox("Digitar um valor valido", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                If C1QtPallet.Value < 0 Then
                    MsgBox("Digitar um valor valido", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                If C1Validade.Value < 0 Then
                    MsgBox("Digitar um valor valido", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                ' The GS1 prefix is optional, but when it is filled it needs at least 7 characters
                ' and must pass IsNumeric. For example, "7891234" passes, "78912" fails on length
                ' and "789123A" fails the numeric test.
                If Me.TxtPrefixoGS1.Text.Length > 0 Then
                    If Me.TxtPrefixoGS1.Text.Length < 7 Then
                        MsgBox("Prefixo GS1 - Obrigatorio maior de 7 chars")
                        Me.TxtPrefixoGS1.SelectAll()
                        Me.TxtPrefixoGS1.Focus()
                        Exit Sub
                    End If
                    If (Not IsNumeric(Me.TxtPrefixoGS1.Text)) Then
                        MsgBox("Prefixo GS1 - Obrigatorio dados numericos")
                        Me.TxtPrefixoGS1.SelectAll()
                        Me.TxtPrefixoGS1.Focus()
                        Exit Sub
                    End If
                End If

                'salva dados dos produtos
                Dim vConect As ADODB.Connection
                vConect = ConectarDB()
                ' Text values go through DoubleApice before being quoted, and numbers through Str,
                ' which always writes a period as the decimal separator. For example, 1.5 becomes
                ' " 1.5" whatever the machine's locale. Combo ids come from Valor of each combo's
                ' selected CaricaCombo.
                Sql = "update produtos set CodigoCaixa = '" & DoubleApice(Me.TxtCodCaixa.Text) & "',TEXTO_EXTRA_1 = '" & DoubleApice(TxtGtin.Text) & "',Processor_ZPL = '" & DoubleApice(Me.TxtProcessorZPL.Text) & "',FormatoBalanca = '" & DoubleApice(Me.TxtFormatoBalanca.Text) & "',PrefixoGS1 = '" & DoubleApice(Me.TxtPrefixoGS1.Text) & "',TaraCaixa = " & Str(Me.C1TaraCaixa.Value) & ",TaraEmbalagem = " & Str(Me.C1TaraEmbalagem.Value) & ",TaraStrech = " & Str(Me.C1TaraStrech.Value) & ",TaraCantoneira = " & Str(Me.C1TaraCantoneira.Value) & ",TaraPallet = " & Str(Me.C1TaraPallet.Value) & ",TaraRack = " & Str(Me.C1TaraRack.Value) & ",TaraOutras = " & Str(Me.C1TaraOutras.Value) & ",descricao2 = '" & DoubleApice(Me.TxtDescriz2.Text) & "',descricao3 = '" & DoubleApice(Me.TxtDescriz3.Text) & "',unidade = '" & DoubleApice(Me.TxtUnidade.Text) & "',idEtiquetas = " & CType(Me.CbEtiqueta.SelectedItem, CaricaCombo).Valor & ",QtPallet = " & Str(Me.C1QtPallet.Value) & ",QRCodeRast = '" & DoubleApice(Me.TxtQrCodeRast.Text) & "',CodigoERP = '" & DoubleApice(Me.TxtCodigoERP.Text) & "',QtEmbalagem = " & Str(Me.C1QtEmbalagem.Value) & ",LinhaProd = '" & DoubleApice(Me.TxtLinhaProd.Text) & "',PesoTolMin = " & Str(Me.C1TolMin.Value) & ", PesoTolMax = " & Str(Me.C1TolMax.Value) & ",Codigo = '" & DoubleApice(Me.TxtRefer.Text) & "',descricao = '" & DoubleApice(Me.TxtDescriz.Text) & "',IdEmbalagem = " & CType(Me.CbEmbalagem.SelectedItem, CaricaCombo).Valor & ",IdCategoria = " & CType(Me.CbCategoria.SelectedItem, CaricaCombo).Valor & ",Imagem = '" & DoubleApice(vFoto) & "',Barcode = '" & DoubleApice(Me.TxtBarcode1.Text) & "',QrCode = '" & DoubleApice(Me.TxtBarcode2.Text) & "',PesoLiquido = " & Str(C1Peso.Value) & ",Altura = " & Str(C1Altura.Value) & ",Largura = " & Str(Me.C1Largura.Value) & ",Comprimento  =" & Str(Me.C1Comprimento.Value) & ",ValorCusto = " & Str(Me.C1Custo.Value) & ",ValorVenda = " & Str(Me.C1Venda.Value) & ",SaldoEstoque = " & Str(Me.C1Saldo.Value) & ",Validade = " & Str(Me.C1Validade.Value) & ",TipoValidade = '" & DoubleApice(Me.CbValidade.Text) & "' where idProduto = " & Str(xIdProduto)

                Try
                    vConect.Execute(Sql, , -1)
                Catch ex As System.Exception
                    MsgBox("Erro: " & ex.Message)
                    ' After a failed update, Finally still closes the connection, and the form
                    ' stays in save mode so the user can correct the input and retry.
                    Exit Sub
                Finally
                    vConect.Close()
                    vConect = Nothing
                End Try
                ' Only a successful update resets the flags, re-enables the buttons, restores the
                ' caption and locks the input panel.
                xAdd = False
                xAlterou = False
                Me.BtEditar.Enabled = True
                Me.BtAdicionar.Enabled = True
                Me.BtExcluir.Enabled = True
                Me.BtAdicionar.Text = "Adicionar"
                Me.Panel1.Enabled = False

            End If

        End If

    End Sub

    ''' <summary>
    ''' Resets every input to empty or zero, selects the blank first entry of each combo, and clears
    ''' xIdProduto together with the picture state. Because it sets SelectedIndex to 0, the combos
    ''' must already hold items when it runs.
    ''' </summary>
    Private Sub Limpar()
        TxtCodigo.Text = ""
        xIdProduto = 0
        TxtDescriz.Text = ""
        TxtDescriz2.Text = ""
        TxtDescriz3.Text = ""
        TxtRefer.Text = ""
        CbEmbalagem.SelectedIndex = 0
        CbCategoria.SelectedIndex = 0
        C1Imagem.Image = Nothing
        C1Peso.Value = 0
        C1Altura.Value = 0
        C1Comprimento.Value = 0
        C1Largura.Value = 0
        C1Custo.Value = 0
        C1Venda.Value = 0
        C1Saldo.Value = 0
        vFileFoto = ""
        vFoto = ""
        C1Validade.Value = 0
        C1TolMax.Value = 0
        C1TolMin.Value = 0
        TxtLinhaProd.Text = ""
        TxtBarcode1.Text = ""
        TxtBarcode2.Text = ""
        TxtQrCodeRast.Text = ""
        TxtCodigoERP.Text = ""
        TxtUnidade.Text = ""
        Me.C1TaraCaixa.Value = 0
        Me.C1TaraCantoneira.Value = 0
        Me.C1TaraEmbalagem.Value = 0
        Me.C1TaraOutras.Value = 0
        Me.C1TaraPallet.Value = 0
        Me.C1TaraRack.Value = 0
        Me.C1TaraStrech.Value = 0
        Me.C1QtEmbalagem.Value = 0
        Me.TxtPrefixoGS1.Text = ""
        Me.TxtProcessorZPL.Text = ""
        Me.TxtFormatoBalanca.Text = ""
        Me.TxtGtin.Text = ""
        Me.CbEtiqueta.SelectedIndex = 0
        C1QtPallet.Value = 0
        C1F3.Clear(C1.Win.C1FlexGrid.ClearFlags.Content)
        ' Clearing content keeps the rows, so Rows.Count is then set to 1 to drop every row after
        ' the first in each of the three grids.
        C1F3.Rows.Count = 1
        C1F2.Clear(C1.Win.C1FlexGrid.ClearFlags.Content)
        C1F2.Rows.Count = 1
        C1F1.Clear(C1.Win.C1FlexGrid.ClearFlags.Content)
        C1F1.Rows.Count = 1
        AtualizarCamposAdd("Produtos")
    End Sub

    ''' <summary>
    ''' Opens FrmProdutos modally and loads the product it leaves in vProdutoSel. vProdutoSel is
    ''' reset to 0 first, so a dialog closed without a choice does not reload an earlier selection.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtPesquisar.Click
        vProdutoSel = 0
        Dim vProduto As Long
        vProduto = 0
        Dim vFrm As New FrmProdutos
        vFrm.ShowDialog()
        If vProdutoSel > 0 Then
            xIdProduto = vProdutoSel
            CarregaDadosProduto(xIdProduto)
        End If

    End Sub


End Class
