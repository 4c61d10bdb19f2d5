' Fills the product edit form from the database for one product id. The main query maps each
' `produtos` column into text boxes and numeric controls, using a blank or 0 when the column is
' null. Stock totals are then summed from `Estoque`. The image is loaded from the images folder,
' and the category, packaging and label combos are positioned on the stored ids. Next, the
' extra-field values are written into the grid `C1F3`, and the composition grid `C1F1` is rebuilt
' with a running cost total. One connection from `ConectarDB` serves every query and is closed
' only at the very end.
#Region "Imports"

Imports System.IO
Imports ADODB
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Ribbon

#End Region

Partial Public Class FrmAddProduto
    Inherits System.Windows.Forms.Form

    Sub CarregaDadosProduto(ByVal eptIdProduto As Integer)
        Dim ssql As String
        Dim db As ADODB.Connection = ModuloSupervisorio.ConectarDB
        Dim rs As New ADODB.Recordset
        Dim i As Integer
        Dim vIdCategoria As Integer = 0
        Dim vIdEmbalagem As Integer = 0
        Dim vIdEtiqueta As Integer = 0

        ' `Str` puts a leading space before a non-negative number, so id 42 produces `idProduto =
        ' 42`, which the SQL still accepts.
        ssql = "select * from produtos where idProduto = " & Str(eptIdProduto)
        rs.Open(ssql, db, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        ' When no row matches, every control keeps its previous contents, but the extra-field and
        ' composition sections below still run.
        If rs.RecordCount > 0 Then
            Me.TxtRefer.Text = IIf(IsDBNull(rs("Codigo").Value), "", rs("Codigo").Value)
            Me.TxtCodigo.Text = IIf(IsDBNull(rs("idProduto").Value), 0, rs("IdProduto").Value)
            Me.TxtDescriz.Text = IIf(IsDBNull(rs("descricao").Value), "", rs("descricao").Value)
            Me.TxtDescriz2.Text = IIf(IsDBNull(rs("descricao2").Value), "", rs("descricao2").Value)
            Me.TxtDescriz3.Text = IIf(IsDBNull(rs("descricao3").Value), "", rs("descricao3").Value)
            vIdCategoria = IIf(IsDBNull(rs("idCategoria").Value), 0, rs("idCategoria").Value)
            vIdEmbalagem = IIf(IsDBNull(rs("idEmbalagem").Value), 0, rs("idEmbalagem").Value)
            vIdEtiqueta = IIf(IsDBNull(rs("idEtiquetas").Value), 0, rs("idEtiquetas").Value)
            Me.TxtBarcode2.Text = IIf(IsDBNull(rs("QrCode").Value), "", rs("QrCode").Value)
            Me.TxtBarcode1.Text = IIf(IsDBNull(rs("Barcode").Value), "", rs("Barcode").Value)
            ' An empty `imagem` makes `vFileFoto` just the folder path plus a backslash, which is
            ' not a file, so the image box is cleared below.
            Me.vFoto = IIf(IsDBNull(rs("imagem").Value), "", rs("imagem").Value)
            Me.vFileFoto = ModuloSupervisorio.PastaImagens & "\" & Me.vFoto

            C1Altura.Value = IIf(IsDBNull(rs("Altura").Value), 0, rs("Altura").Value)
            C1Largura.Value = IIf(IsDBNull(rs("Largura").Value), 0, rs("Largura").Value)
            C1Comprimento.Value = IIf(IsDBNull(rs("Comprimento").Value), 0, rs("Comprimento").Value)
            C1Peso.Value = IIf(IsDBNull(rs("PesoLiquido").Value), 0, rs("PesoLiquido").Value)
            C1Custo.Value = IIf(IsDBNull(rs("ValorCusto").Value), 0, rs("ValorCusto").Value)
            C1Venda.Value = IIf(IsDBNull(rs("ValorVenda").Value), 0, rs("ValorVenda").Value)
            ' This value is only provisional: the sum from `Estoque` below overwrites `C1Saldo`.
            C1Saldo.Value = IIf(IsDBNull(rs("SaldoEstoque").Value), 0, rs("SaldoEstoque").Value)
            C1Validade.Value = IIf(IsDBNull(rs("validade").Value), 0, rs("validade").Value)
            ' A null validity type falls back to the text `meses` rather than to an empty string.
            Me.CbValidade.Text = IIf(IsDBNull(rs("TipoValidade").Value), "meses", rs("TipoValidade").Value)
            C1TolMax.Value = IIf(IsDBNull(rs("PesoTolMax").Value), 0, rs("PesoTolMax").Value)
            C1TolMin.Value = IIf(IsDBNull(rs("PesoTolMin").Value), 0, rs("PesoTolMin").Value)
            Me.TxtLinhaProd.Text = IIf(IsDBNull(rs("LinhaProd").Value), "", rs("LinhaProd").Value)
            Me.TxtQrCodeRast.Text = IIf(IsDBNull(rs("QRCodeRast").Value), "", rs("QRCodeRast").Value)
            Me.TxtCodigoERP.Text = IIf(IsDBNull(rs("CodigoERP").Value), "", rs("CodigoERP").Value)
            C1QtEmbalagem.Value = IIf(IsDBNull(rs("QTEmbalagem").Value), 0, rs("QTEmbalagem").Value)
            C1QtPallet.Value = IIf(IsDBNull(rs("QtPallet").Value), 0, rs("QtPallet").Value)
            Me.TxtUnidade.Text = IIf(IsDBNull(rs("unidade").Value), "", rs("unidade").Value)
            Me.TxtPrefixoGS1.Text = IIf(IsDBNull(rs("PrefixoGS1").Value), "", rs("PrefixoGS1").Value)
            Me.TxtProcessorZPL.Text = IIf(IsDBNull(rs("Processor_ZPL").Value), "", rs("Processor_ZPL").Value)
            Me.TxtFormatoBalanca.Text = IIf(IsDBNull(rs("FormatoBalanca").Value), "", rs("FormatoBalanca").Value)
            Me.TxtGtin.Text = IIf(IsDBNull(rs("TEXTO_EXTRA_1").Value), "", rs("TEXTO_EXTRA_1").Value)
            Me.TxtCodCaixa.Text = IIf(IsDBNull(rs("CodigoCaixa").Value), "", rs("CodigoCaixa").Value)
            C1TaraEmbalagem.Value = IIf(IsDBNull(rs("TaraEmbalagem").Value), 0, rs("TaraEmbalagem").Value)
            C1TaraStrech.Value = IIf(IsDBNull(rs("TaraStrech").Value), 0, rs("TaraStrech").Value)
            C1TaraCantoneira.Value = IIf(IsDBNull(rs("TaraCantoneira").Value), 0, rs("TaraCantoneira").Value)
            C1TaraPallet.Value = IIf(IsDBNull(rs("TaraPallet").Value), 0, rs("TaraPallet").Value)
            C1TaraRack.Value = IIf(IsDBNull(rs("TaraRack").Value), 0, rs("TaraRack").Value)
            C1TaraOutras.Value = IIf(IsDBNull(rs("TaraOutras").Value), 0, rs("TaraOutras").Value)
            C1TaraCaixa.Value = IIf(IsDBNull(rs("TaraCaixa").Value), 0, rs("TaraCaixa").Value)

            Dim rsSaldo As New ADODB.Recordset
            ' The aggregate query always returns one row. `SUM` over no matching rows gives null,
            ' which the `IsDBNull` checks turn into 0.
            ssql = "select sum(quant) as Tot,sum(Peso) as TotPeso from Estoque where idProduto = " & Str(eptIdProduto)
            rsSaldo.Open(ssql, db, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
            Me.C1Saldo.Value = IIf(IsDBNull(rsSaldo("Tot").Value), 0, rsSaldo("Tot").Value)
            Me.C1SaldoPeso.Value = IIf(IsDBNull(rsSaldo("TotPeso").Value), 0, rsSaldo("TotPeso").Value)
            rsSaldo.Close()
            rsSaldo = Nothing

            If File.Exists(vFileFoto) Then
                ' On Windows the separator is already a backslash, so the `Replace` changes
                ' nothing there.
                C1Imagem.Image = System.Drawing.Image.FromFile(vFileFoto.Replace("\", IO.Path.DirectorySeparatorChar))
            Else
                C1Imagem.Image = Nothing
            End If

            ' Each pass selects item `i` and keeps it on a match. Otherwise it resets to index 0,
            ' so when no item's `Valor` equals the stored id the combo ends on the first item.
            ' Changing `SelectedIndex` repeatedly can raise `SelectedIndexChanged` for the items
            ' passed over.
            For i = 0 To Me.CbEmbalagem.Items.Count - 1
                CbEmbalagem.SelectedIndex = i
                If CType(CbEmbalagem.SelectedItem, CaricaCombo).Valor = vIdEmbalagem Then Exit For
                CbEmbalagem.SelectedIndex = 0
            Next

            ' Same scan-and-reset rule as the packaging combo: no match leaves item 0 selected.
            For i = 0 To Me.CbCategoria.Items.Count - 1
                CbCategoria.SelectedIndex = i
                If CType(CbCategoria.SelectedItem, CaricaCombo).Valor = vIdCategoria Then Exit For
                CbCategoria.SelectedIndex = 0
            Next

            ' Same rule again for the label combo, matched against `idEtiquetas`.
            For i = 0 To Me.CbEtiqueta.Items.Count - 1
                CbEtiqueta.SelectedIndex = i
                If CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor = vIdEtiqueta Then Exit For
                CbEtiqueta.SelectedIndex = 0
            Next
        End If
        rs.Close()
        rs = Nothing

        ' The loop below only writes into rows already present in `C1F3`, matched by column 1, so
        ' the grid must be populated before it runs.
        AtualizarCamposAdd("Produtos")

#Region "Campi aggiuntivi"

        Dim idField As Long
        Dim valueField As Long
        Dim valueVariant As String
        rs = New Recordset
        ' Each row pairs a stored value with its field type from `dadosadd`. The type decides
        ' which `Valor*` column is read.
        ssql = "select produtosdadosAdd.*,dadosAdd.TipoCampo from produtosdadosAdd inner join dadosadd on produtosdadosadd.iddadosadd = dadosadd.iddadosadd where produtosdadosadd.idProduto = " & Str(eptIdProduto) & " order by produtosdadosadd.iddadosadd"
        rs.Open(ssql, db, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            Do While Not rs.EOF
                valueVariant = IIf(IsDBNull(rs("TipoCampo").Value), "", rs("TipoCampo").Value)
                valueField = IIf(IsDBNull(rs("idDadosAdd").Value), 0, rs("idDadosAdd").Value)
                ' Row 0 is the header, so the search starts at row 1. Column 1 holds the field id
                ' and column 3 receives the value. The first matching row wins and the search
                ' stops there.
                For lRow As Integer = 1 To Me.C1F3.Rows.Count - 1
                    idField = Me.C1F3(lRow, 1)
                    If idField = valueField Then
                        If valueVariant = "String" Then
                            Me.C1F3(lRow, 3) = IIf(IsDBNull(rs("ValorText").Value), "", rs("ValorText").Value)
                        ElseIf valueVariant = "Int32" Then
                            Me.C1F3(lRow, 3) = IIf(IsDBNull(rs("ValorInt").Value), 0, rs("ValorInt").Value)
                        ElseIf valueVariant = "Double" Then
                            Me.C1F3(lRow, 3) = IIf(IsDBNull(rs("ValorDouble").Value), 0, rs("ValorDouble").Value)
                        ElseIf valueVariant = "DateTime" Then
                            ' Null dates leave the cell as `Nothing` instead of a zero value.
                            Me.C1F3(lRow, 3) = IIf(IsDBNull(rs("ValorData").Value), Nothing, rs("ValorData").Value)
                        ElseIf valueVariant = "LongText" Then
                            Me.C1F3(lRow, 3) = IIf(IsDBNull(rs("ValorLongText").Value), 0, rs("ValorLongText").Value)
                        End If
                        Exit For
                    End If
                Next
                rs.MoveNext()
            Loop
        End If
        rs.Close()
        rs = Nothing

#End Region

#Region "Carrega Componenti"
        Me.C1F1.BeginUpdate()
        ' Clearing content and setting `Rows.Count` to 1 keeps only the header row, whose cell
        ' (0,0) carries the add icon.
        Me.C1F1.Clear(ClearFlags.Content)
        Me.C1F1.SetCellImage(0, 0, My.Resources.add2)
        Me.C1F1.Rows.Count = 1
        Dim vTot As Double = 0
        rs = New Recordset
        ' This query filters on the form's `xIdProduto` field, not on the `eptIdProduto` argument.
        ssql = "select produtocomposto.idprodutocomposto,produtocomposto.Quant,MateriaPrima.Codigo,MateriaPrima.Descricao,MateriaPrima.UnidadeMis,MateriaPrima.ValorCusto from produtocomposto inner join MateriaPrima on produtocomposto.idMateriaPrima = MateriaPrima.idMateriaPrima where idProduto = " & Str(xIdProduto) & " order by idProdutoComposto"
        rs.Open(ssql, db, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            Do While Not rs.EOF
                Me.C1F1.Rows.Add()
                Me.C1F1(Me.C1F1.Rows.Count - 1, 1) = IIf(IsDBNull(rs("idProdutoComposto").Value), 0, rs("idProdutoComposto").Value)
                Me.C1F1(Me.C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(rs("Codigo").Value), "", rs("Codigo").Value)
                Me.C1F1(Me.C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(rs("Descricao").Value), "", rs("Descricao").Value)
                Me.C1F1(Me.C1F1.Rows.Count - 1, 4) = IIf(IsDBNull(rs("UnidadeMis").Value), "", rs("UnidadeMis").Value)
                ' The quantity cell gets an empty string when the quantity is null. The cost math
                ' on the next lines uses 0 instead.
                Me.C1F1(Me.C1F1.Rows.Count - 1, 5) = IIf(IsDBNull(rs("Quant").Value), "", rs("Quant").Value)
                ' Line cost is quantity times material unit cost. For example, `Quant` 2.5 with
                ' `ValorCusto` 4 gives 10, which is also added to `vTot`.
                Me.C1F1(Me.C1F1.Rows.Count - 1, 6) = IIf(IsDBNull(rs("Quant").Value), 0, rs("Quant").Value) * IIf(IsDBNull(rs("ValorCusto").Value), 0, rs("ValorCusto").Value)
                vTot += (IIf(IsDBNull(rs("Quant").Value), 0, rs("Quant").Value) * IIf(IsDBNull(rs("ValorCusto").Value), 0, rs("ValorCusto").Value))
                rs.MoveNext()
            Loop
        End If
        rs.Close()
        rs = Nothing
        Me.C1F1.EndUpdate()
        ' `C2` formats the total as currency with two decimals, following the current culture.
        Me.LblCustoTot.Text = Format(vTot, "C2")
#End Region

        ' The connection is closed only here, after all sections have finished with it.
        db.Close()
        db = Nothing

    End Sub

End Class
