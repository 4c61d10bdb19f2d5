' A Windows Forms editor for one MateriaPrima row. It fills the supplier and category combos from
' the database, loads the chosen row into the controls, and writes the controls back with UPDATE
' statements built from their values. To add a row, it first inserts an empty row, reads back the
' generated id, and then switches BtAdicionar into a save mode. Closing through Button2 before
' TxtRefer is edited deletes that placeholder row. Each database step opens its own connection
' from ModuloSupervisorio.ConectarDB and closes it before returning, and the photo is stored as a
' file name resolved against PastaImagens.
Imports C1.Win.C1FlexGrid
Imports System
Imports System.Collections
Imports System.Drawing
Imports System.Windows.Forms
Imports System.IO.File
Imports System.IO
Imports ADODB

Public Class FrmAddMateriaPrima
    ''' <summary>
    ''' Id of the row shown in the form, where 0 means none. Being public, a caller can set it
    ''' before the form loads so that Load fills the controls from that row.
    ''' </summary>
    Public xidMateriaPrima As Long = 0
    Dim xBarcodeVec As String = ""
    Dim xReferVec As String = ""
    ''' <summary>
    ''' File name only, as written to the Imagem column; an empty string means no photo.
    ''' </summary>
    Dim vFoto As String
    ''' <summary>
    ''' Full path used only to load the preview image; it is never saved.
    ''' </summary>
    Dim vFileFoto As String
    Public xCodeType As Integer
    Public xTextBarcode As String
    Dim VAmbiente As String
    ''' <summary>
    ''' Set only by TxtRefer_TextChanged while xAdd is True, so edits to other fields during an add
    ''' do not count as a change.
    ''' </summary>
    Dim xAlterou As Boolean = False
    ''' <summary>
    ''' True from the moment the placeholder row is inserted until it is saved; Button2 uses it to
    ''' decide whether that row must be removed.
    ''' </summary>
    Dim xAdd As Boolean = False

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' During an add, an untouched placeholder row is deleted so that closing does not leave an
        ' empty MateriaPrima record behind. If TxtRefer was changed, the form stays open until the
        ' row is saved.
        If xAdd = True Then
            If xAlterou = False Then
                Dim Conec As Connection = ModuloSupervisorio.ConectarDB()
                Dim tSQL As String = "delete from MateriaPrima where idMateriaPrima = " & Str(xidMateriaPrima)
                Conec.Execute(tSQL)
                Conec.Close()
                Conec = Nothing
            Else
                MsgBox("Salvar os dados", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If
        Me.Close()
    End Sub

    Private Sub FrmAddMateriaPrima_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both combos must be filled before the row is loaded, because CarregaDadosProduto selects
        ' their entries by scanning the loaded items.
        Call CaricaCategorias()
        Call CaricaFornecedor()
        If (xidMateriaPrima > 0) Then
            Call CarregaDadosProduto(xidMateriaPrima)
        End If
    End Sub

    Private Sub CarregaDadosProduto(ByVal eptIdProduto As Integer)

        Dim vsql As String
        Dim vrs As Recordset
        Dim Conec As Connection
        Dim xIdCategoria As Integer
        Dim xIdFornecedor As Integer
        Dim t As Integer
        Conec = ModuloSupervisorio.ConectarDB()
        vrs = New Recordset


        ' Str gives a leading space for non-negative numbers and always uses a period as the
        ' decimal mark, so the id is inserted into the SQL text as, for example, " 42".
        vsql = "select * from MateriaPrima where idMateriaPrima = " & Str(eptIdProduto)
        vrs.Open(vsql, Conec, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)

        ' If no row matches, the controls keep whatever they showed before. Null columns become ""
        ' or 0.
        If vrs.RecordCount > 0 Then
            TxtRefer.Text = IIf(IsDBNull(vrs.Fields("Codigo").Value) = True, "", vrs.Fields("Codigo").Value)
            TxtCodigo.Text = IIf(IsDBNull(vrs.Fields("idMateriaPrima").Value) = True, 0, vrs.Fields("idMateriaPrima").Value)
            TxtDescriz.Text = IIf(IsDBNull(vrs.Fields("descricao").Value) = True, "", vrs.Fields("descricao").Value)
            xIdCategoria = IIf(IsDBNull(vrs.Fields("idCategoria").Value) = True, 0, vrs.Fields("idCategoria").Value)
            xIdFornecedor = IIf(IsDBNull(vrs.Fields("idFornecedor").Value) = True, 0, vrs.Fields("idFornecedor").Value)
            TxtBarcode1.Text = IIf(IsDBNull(vrs.Fields("Barcode").Value) = True, "", vrs.Fields("Barcode").Value)
            TxtBarcode2.Text = IIf(IsDBNull(vrs.Fields("Barcode2").Value) = True, "", vrs.Fields("Barcode2").Value)

            TxtUnidade.Text = IIf(IsDBNull(vrs.Fields("UnidadeMis").Value) = True, "", vrs.Fields("UnidadeMis").Value)

            vFoto = IIf(IsDBNull(vrs.Fields("imagem").Value) = True, "", vrs.Fields("imagem").Value)
            ' With vFoto "a.jpg" this gives PastaImagens\a.jpg. With an empty vFoto the path names
            ' the folder itself, File.Exists returns False for a directory, and the preview is
            ' cleared.
            vFileFoto = PastaImagens & "\" & vFoto
            C1Custo.Value = IIf(IsDBNull(vrs.Fields("ValorCusto").Value) = True, 0, vrs.Fields("ValorCusto").Value)
            C1Saldo.Value = IIf(IsDBNull(vrs.Fields("SaldoEstoque").Value) = True, 0, vrs.Fields("SaldoEstoque").Value)
            C1SaldoReserva.Value = IIf(IsDBNull(vrs.Fields("SaldoReserva").Value) = True, 0, vrs.Fields("SaldoReserva").Value)


            If System.IO.File.Exists(vFileFoto) Then
                Me.C1Imagem.Image = System.Drawing.Image.FromFile(vFileFoto.Replace("\", IO.Path.DirectorySeparatorChar))
            Else
                Me.C1Imagem.Image = Nothing
            End If


            ' Each index is tried in turn, and a mismatch resets the index to 0 before the next
            ' try. For items with Valor 0, 5 and 9 and an id of 9, the loop stops at index 2. An
            ' id of 7 matches nothing and ends on index 0, the blank entry, which is also where a
            ' null id of 0 lands at once.
            Dim numItemsInCombo As Integer = (CbCategoria.Items.Count - 1)
            For t = 0 To numItemsInCombo
                CbCategoria.SelectedIndex = t
                If CType(CbCategoria.SelectedItem, CaricaCombo).Valor = xIdCategoria Then
                    Exit For
                Else
                    CbCategoria.SelectedIndex = 0
                End If
            Next

            ' Same scan as above, for the supplier combo.
            numItemsInCombo = (CbFornecedor.Items.Count - 1)
            For t = 0 To numItemsInCombo
                CbFornecedor.SelectedIndex = t
                If CType(CbFornecedor.SelectedItem, CaricaCombo).Valor = xIdFornecedor Then
                    Exit For
                Else
                    CbFornecedor.SelectedIndex = 0
                End If
            Next

        End If
        vrs.Close()
        vrs = Nothing
        Conec.Close()
        Conec = Nothing

    End Sub

    Private Sub C1Imagem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub C1Imagem_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim fd As New OpenFileDialog
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim dialog As New OpenFileDialog
        Try
            dialog.Filter = "Image files (*.jpg)|*.jpg;*.bmp|All files (*.*)|*.*"
            dialog.FilterIndex = 1
            dialog.RestoreDirectory = True

            If dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                ' Only the bare file name is kept for saving. The file is copied into PastaImagens
                ' unless a file with that name is already there, in which case the existing copy
                ' is kept and the preview still comes from the chosen path.
                vFoto = dialog.SafeFileName
                vFileFoto = dialog.FileName
                If Not System.IO.File.Exists(PastaImagens & "\" & vFoto) Then
                    System.IO.File.Copy(dialog.FileName, PastaImagens & "\" & vFoto)
                    System.Windows.Forms.Application.DoEvents()
                End If
                Me.C1Imagem.Image = System.Drawing.Image.FromFile(vFileFoto)
                Me.C1Imagem.Refresh()

            End If

        Catch ex As Exception
            MsgBox("Erro: " + ex.Message)
            Exit Sub
        End Try

        If Err.Number <> 0 Then

        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Clearing the name means the next save writes Imagem = ''. The file in PastaImagens is
        ' left in place.
        vFoto = ""
        vFileFoto = ""
        Me.C1Imagem.Image = Nothing

    End Sub

    Private Sub CaricaFornecedor()

        Dim xAppo As ArrayList = New ArrayList
        Dim Valore As String
        Dim rs As Recordset
        Dim qSQL As String
        Dim Conec As Connection
        Conec = ModuloSupervisorio.ConectarDB()
        qSQL = "select idFornecedor,Fornecedor from Fornecedor order by Fornecedor"
        rs = New Recordset
        rs.Open(qSQL, Conec, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        ' Index 0 is a blank entry with Valor 0. Selecting it saves IdFornecedor = 0, and
        ' CarregaDadosProduto falls back to it when an id is not found.
        xAppo.Add(New CaricaCombo(0, ""))
        If rs.RecordCount > 0 Then
            While Not rs.EOF()
                Valore = IIf(IsDBNull(rs.Fields("Fornecedor").Value) = True, "", rs.Fields("Fornecedor").Value)
                xAppo.Add(New CaricaCombo(rs.Fields("idFornecedor").Value, Valore))
                rs.MoveNext()
            End While
        End If
        Conec.Close()
        Conec = Nothing
        ' Binding uses the CaricaCombo property names, and SelectedItem is later cast back to
        ' CaricaCombo to read Valor.
        CbFornecedor.DisplayMember = "Descrizione"
        CbFornecedor.ValueMember = "Valor"
        CbFornecedor.DataSource = xAppo
        CbFornecedor.SelectedIndex = 0
    End Sub

    Private Sub CaricaCategorias()

        Dim xAppo As ArrayList = New ArrayList
        Dim Valore As String
        Dim rs As Recordset
        Dim qSQL As String
        Dim Conec As Connection
        Conec = ModuloSupervisorio.ConectarDB()
        qSQL = "select idCategoria,descricao from Categoria order by descricao"
        rs = New Recordset
        rs.Open(qSQL, Conec, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        ' The same blank entry with Valor 0 heads the category list, with the same meaning as for
        ' suppliers.
        xAppo.Add(New CaricaCombo(0, ""))
        If rs.RecordCount > 0 Then
            While Not rs.EOF()
                Valore = IIf(IsDBNull(rs.Fields("Descricao").Value) = True, "", rs.Fields("Descricao").Value)
                xAppo.Add(New CaricaCombo(rs.Fields("idCategoria").Value, Valore))
                rs.MoveNext()
            End While
        End If
        Conec.Close()
        Conec = Nothing
        CbCategoria.DisplayMember = "Descrizione"
        CbCategoria.ValueMember = "Valor"
        CbCategoria.DataSource = xAppo
        CbCategoria.SelectedIndex = 0
    End Sub

    Private Sub BtAdicionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAdicionar.Click
        Dim Conec As Connection
        Dim rs As Recordset
        Dim tSQL As String
        ' The button caption holds the mode: "Adicionar" starts an add and "Salvar" commits it.
        If BtAdicionar.Text = "Adicionar" Then
            Panel1.Enabled = True
            Call Limpar()
            Conec = ModuloSupervisorio.ConectarDB()
            BtEditar.Enabled = False
            BtExcluir.Enabled = False
            ' The new id is read back as the one this connection's insert generated: @@IDENTITY on
            ' SQL Server, LAST_INSERT_ID() on MySQL and any other database type.
            tSQL = "insert into MateriaPrima (descricao) values ('')"
            Conec.Execute(tSQL)
            rs = New Recordset
            If vDataBaseTipo = "MySQL" Then
                tSQL = "select LAST_INSERT_ID() as idMateriaPrima"
            Else
                If vDataBaseTipo = "SQLServer" Then
                    tSQL = "select @@IDENTITY as idMateriaPrima"
                Else
                    tSQL = "select LAST_INSERT_ID() as idMateriaPrima"
                End If
            End If
            rs.Open(tSQL, Conec, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
            If rs.RecordCount > 0 Then
                xidMateriaPrima = rs.Fields("idMateriaPrima").Value
            Else
                xidMateriaPrima = 0
            End If
            rs.Close()
            rs = Nothing
            Conec.Close()
            Conec = Nothing
            ' Reloading the new row fills TxtCodigo with the generated id and sets every other
            ' field from the row's nulls. The TxtRefer change this causes does not mark the row as
            ' changed, because xAdd is only set to True afterwards.
            Call CarregaDadosProduto(xidMateriaPrima)

            TxtRefer.SelectAll()
            TxtRefer.Focus()
            BtAdicionar.Text = "Salvar"
            xAlterou = False
            xAdd = True
        Else
            ' If no id was obtained, Salvar does nothing and the form stays in save mode.
            If xidMateriaPrima > 0 Then
                ' The save checks that the code and description are not blank and that the two
                ' stock balances and the cost are not negative.
                If TxtRefer.Text.Trim = "" Then
                    MsgBox("Digitar codigo", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                If TxtDescriz.Text.Trim = "" Then
                    MsgBox("Digitar descricao", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                If C1Saldo.Value < 0 Then
                    MsgBox("Digitar valor valido", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                If C1SaldoReserva.Value < 0 Then
                    MsgBox("Digitar valor valido", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                If C1Custo.Value < 0 Then
                    MsgBox("Digitar valor valido", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                Conec = ModuloSupervisorio.ConectarDB
                ' Every editable column is written from the controls, with the text values passed
                ' through DoubleApice and the numbers through Str.
                tSQL = "update MateriaPrima set UnidadeMis = '" & DoubleApice(TxtUnidade.Text) & "',Codigo = '" & DoubleApice(TxtRefer.Text) & "',descricao = '" & DoubleApice(TxtDescriz.Text) & "'," & _
                        "IdFornecedor = " & CType(CbFornecedor.SelectedItem, CaricaCombo).Valor & ",IdCategoria = " & CType(CbCategoria.SelectedItem, CaricaCombo).Valor & ",Imagem = '" & DoubleApice(vFoto) & "',Barcode = '" & DoubleApice(TxtBarcode1.Text) & "',Barcode2 = '" & DoubleApice(TxtBarcode2.Text) & "',ValorCusto = " & Str(C1Custo.Value) & ",SaldoEstoque = " & Str(C1Saldo.Value) & ",SaldoReserva = " & Str(C1SaldoReserva.Value) & "  where idMateriaPrima = " & Str(xidMateriaPrima)
                Conec.Execute(tSQL)
                Conec.Close()
                Conec = Nothing
                ' Clearing xAdd here means closing with Button2 no longer deletes the saved row.
                xAdd = False
                xAlterou = False
                BtEditar.Enabled = True
                BtAdicionar.Enabled = True
                BtExcluir.Enabled = True
                BtAdicionar.Text = "Adicionar"
                Panel1.Enabled = False
            End If
        End If
    End Sub

    Private Sub Limpar()
        TxtCodigo.Text = ""
        ' Also drops the current id, so BtEditar and BtExcluir refuse to act until another row is
        ' loaded.
        xidMateriaPrima = 0
        TxtDescriz.Text = ""
        TxtRefer.Text = ""
        CbFornecedor.SelectedIndex = 0
        CbCategoria.SelectedIndex = 0
        Me.C1Imagem.Image = Nothing
        C1Custo.Value = 0
        C1Saldo.Value = 0
        vFileFoto = ""
        vFoto = ""
        TxtBarcode1.Text = ""
        TxtBarcode2.Text = ""
        TxtUnidade.Text = ""

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtPesquisar.Click
        ' vMateriaPrimaSel is shared with FrmMateriaPrima. It is reset before the modal dialog
        ' opens, so a positive value after it closes can only come from a pick made in that
        ' dialog.
        vMateriaPrimaSel = 0
        Dim xSG1 As Long = 0
        Dim f As New FrmMateriaPrima
        f.ShowDialog()
        If vMateriaPrimaSel > 0 Then
            xidMateriaPrima = vMateriaPrimaSel
            Call CarregaDadosProduto(xidMateriaPrima)
        End If

    End Sub

    Private Sub BtEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEditar.Click
        Dim Conec As Connection
        Dim tSQL As String
        ' As with BtAdicionar, the caption drives the mode. "Editar" unlocks Panel1 and disables
        ' the other actions, and "Salvar" validates, writes, and restores the normal state.
        If BtEditar.Text = "Editar" Then
            If xidMateriaPrima <= 0 Then
                MsgBox("Selecionar um produto", MsgBoxStyle.Critical)
                Exit Sub
            Else
                BtAdicionar.Enabled = False
                BtExcluir.Enabled = False
                BtPesquisar.Enabled = False
                BtEditar.Text = "Salvar"
                Panel1.Enabled = True
            End If

        Else
            If (TxtRefer.Text.Trim = "") Then
                MsgBox("Digitar codigo", MsgBoxStyle.Critical)
                Exit Sub
            End If
            If (TxtDescriz.Text.Trim = "") Then
                MsgBox("Digitar descricao", MsgBoxStyle.Critical)
                Exit Sub
            End If
            If C1Saldo.Value < 0 Then
                MsgBox("Digitar valor valido", MsgBoxStyle.Critical)
                Exit Sub
            End If
            If C1SaldoReserva.Value < 0 Then
                MsgBox("Digitar valor valido", MsgBoxStyle.Critical)
                Exit Sub
            End If
            If C1Custo.Value < 0 Then
                MsgBox("Digitar valor valido", MsgBoxStyle.Critical)
                Exit Sub
            End If
            ' The row is written only when an id is set. The buttons are restored either way.
            If xidMateriaPrima > 0 Then
                Conec = ModuloSupervisorio.ConectarDB
                tSQL = "update MateriaPrima set UnidadeMis = '" & DoubleApice(TxtUnidade.Text) & "',Codigo = '" & DoubleApice(TxtRefer.Text) & "',descricao = '" & DoubleApice(TxtDescriz.Text) & "'," & _
                        "IdFornecedor = " & CType(CbFornecedor.SelectedItem, CaricaCombo).Valor & ",IdCategoria = " & CType(CbCategoria.SelectedItem, CaricaCombo).Valor & ",Imagem = '" & DoubleApice(vFoto) & "',Barcode = '" & DoubleApice(TxtBarcode1.Text) & "',Barcode2 = '" & DoubleApice(TxtBarcode2.Text) & "',ValorCusto = " & Str(C1Custo.Value) & ",SaldoEstoque = " & Str(C1Saldo.Value) & ",SaldoReserva = " & Str(C1SaldoReserva.Value) & "  where idMateriaPrima = " & Str(xidMateriaPrima)
                Conec.Execute(tSQL)
                Conec.Close()
                Conec = Nothing
            End If
            BtEditar.Text = "Editar"
            Panel1.Enabled = False
            BtAdicionar.Enabled = True
            BtExcluir.Enabled = True
            BtPesquisar.Enabled = True
        End If

    End Sub

    Private Sub BtExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtExcluir.Click
        Dim result As Integer
        ' With no row loaded, the click is ignored without a message.
        If xidMateriaPrima > 0 Then
            result = MsgBox("Tem certeza?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo)
            ' MsgBox returns a MsgBoxResult, and any answer other than Yes cancels the delete.
            If result <> vbYes Then
                Exit Sub
            End If
            Dim Conec As Connection = ModuloSupervisorio.ConectarDB()
            Dim tSQL As String = "delete from MateriaPrima where idMateriaPrima = " & Str(xidMateriaPrima)
            Conec.Execute(tSQL)
            Conec.Close()
            Conec = Nothing
            MsgBox("Excluido", MsgBoxStyle.Information)
            Call Limpar()
        End If

    End Sub

    Private Sub TxtRefer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtRefer.TextChanged
        ' Outside an add, typing in TxtRefer is not tracked.
        If xAdd = True Then
            xAlterou = True
        End If
    End Sub

End Class
