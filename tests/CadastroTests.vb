''' <summary>
''' Seven test classes drive the product, raw material, label layout and label software screens
''' through their buttons, grid cells and dialogs, then check the stored rows with Comum's query
''' helpers. Grid clicks go through ClicaCelula and keys through Tecla. ComDialogo runs each action
''' that opens a modal window, hands the window to a callback that fills it, and answers the message
''' boxes with the listed button texts. Names and codes take a suffix from Now.Ticks, so that runs
''' on the same database don't reuse the same keys. Two tests drop vNivel to 3 to see a refusal and
''' then set it back to 4, as Prepara leaves it.
''' </summary>
Public Class DadosAdicionaisProdutoTests

    ''' <summary>
    ''' Follows one extra product field from its creation to its removal: refused at level 3, added
    ''' through FrmAddDadoAdicional, given a value, reloaded, blocked while a label field uses it,
    ''' then deleted.
    ''' </summary>
    <Fact>
    Public Sub CampoAdicionalGuardaValorESoSaiSeNenhumaEtiquetaUsa()
        Prepara()
        ' Mod 10000000 keeps up to seven digits, e.g. cp4821973, which serves both as the product
        ' code and as the field name.
        Dim vNome As String = "cp" & Now.Ticks Mod 10000000
        Dim idP As Long = Insere("insert into produtos (Codigo, Descricao) values ('" & vNome & "', 'Produto campos')")
        ' This field belongs to table Producao, so the product's grid must not list it.
        Dim idOP As Long = Insere("insert into dadosadd (Tabella, NomeCampo, Descricao) values ('Producao', 'op" & vNome & "', 'Campo da O.P.')")
        Dim f As New FrmAddProduto
        f.Show()
        f.TxtCodProd.Text = vNome
        ' Chr(13) is Enter; pressing it in the code box loads the product with that code.
        Tecla(f.TxtCodProd, Chr(13))
        f.TabControl1.SelectedTab = f.TabPage3

        vNivel = 3
        ' Row 0, column 0 is the header's first cell, whose click adds a field; the user at level
        ' 3 gets a refusal instead.
        Dim vMsg = ComMsgBox(Sub() ClicaCelula(f.C1F3, 0, 0), "OK")
        vNivel = 4
        Assert.Contains("Usuario nao habilitado", vMsg)

        ComDialogo(Sub() ClicaCelula(f.C1F3, 0, 0),
                   Sub(d)
                       Dim a As FrmAddDadoAdicional = d
                       a.TxtCampo.Text = vNome
                       a.TxtDescricao.Text = "Lote " & vNome
                       Seleciona(a.CbTipoDados, "String")
                       a.Button3.PerformClick()
                   End Sub)
        ' The dialog stores the field under Tabella 'Produtos'; its id is needed to find its row
        ' in the grid.
        Dim idD As Long = Valor("select idDadosAdd from dadosadd where Tabella = 'Produtos' and NomeCampo = '" & vNome & "'")
        ' The first press opens the grid for editing and the second stores it, as the check on
        ' produtosdadosadd shows.
        f.BtEditar.PerformClick()
        f.C1F3(Linha(f.C1F3, idD), 3) = "L-123"
        f.BtEditar.PerformClick()
        Assert.Equal("L-123", Valor("select ValorText from produtosdadosadd where idProduto = " & idP & " and idDadosAdd = " & idD))

        ' Loading the product again proves that the value is read back from the table.
        f.TxtCodProd.Text = vNome
        Tecla(f.TxtCodProd, Chr(13))
        Assert.Equal("L-123", f.C1F3(Linha(f.C1F3, idD), 3))
        Assert.Equal(-1, Linha(f.C1F3, idOP))
        Executa("delete from dadosadd where idDadosAdd = " & idOP)

        ' A label field whose CampoInterno is this field's name counts as a use of it.
        Executa("insert into etiquetasmov (Origem, CampoInterno) values ('produtos', '" & vNome & "')")
        vMsg = ComMsgBox(Sub() ClicaCelula(f.C1F3, Linha(f.C1F3, idD), 0), "OK")
        Assert.Contains("Impossivel cancelar campo relacionado com layout de etiquetas", vMsg)
        Assert.NotNull(Valor("select idDadosAdd from dadosadd where idDadosAdd = " & idD))

        Executa("delete from etiquetasmov where CampoInterno = '" & vNome & "'")
        ' With that reference gone, the same click on column 0 deletes the field without a
        ' message.
        ClicaCelula(f.C1F3, Linha(f.C1F3, idD), 0)
        Assert.Null(Valor("select idDadosAdd from dadosadd where idDadosAdd = " & idD))
        Assert.Equal(-1, Linha(f.C1F3, idD))
        ' Closing asks a question, answered Yes, and then shows a box, answered OK.
        ComMsgBox(Sub() f.Close(), "Yes", "OK")
    End Sub

    ''' <summary>The grid row whose column 1 holds eptId, or -1.</summary>
    Private Function Linha(ByVal eptGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal eptId As Long) As Integer
        ' Row 0 is the header, so the search starts at row 1.
        For i As Integer = 1 To eptGrid.Rows.Count - 1
            If CLng(eptGrid(i, 1)) = eptId Then Return i
        Next
        Return -1
    End Function
End Class

Public Class ComposicaoCustoTests

    ''' <summary>
    ''' Covers a product's bill of materials: refused at level 3, a material added through the
    ''' FrmMateriaPrima picker, its quantity changed in the grid and another material removed, with
    ''' the cost total checked after each step.
    ''' </summary>
    <Fact>
    Public Sub ComposicaoAdicionaAlteraExcluiETotaliza()
        Prepara()
        ' The A and B suffixes give the two materials their own codes under the same run prefix.
        Dim vCod As String = "MP" & Now.Ticks Mod 10000000
        Dim idA As Long = Insere("insert into materiaprima (Codigo, Descricao, UnidadeMis, ValorCusto) values ('" & vCod & "A', 'Acucar " & vCod & "', 'kg', 2.5)")
        Dim idB As Long = Insere("insert into materiaprima (Codigo, Descricao, UnidadeMis, ValorCusto) values ('" & vCod & "B', 'Caixa " & vCod & "', 'un', 4)")
        Dim idP As Long = Insere("insert into produtos (Codigo, Descricao) values ('" & vCod & "', 'Produto composto')")
        ' Material B starts in the composition, so the total opens at 1 × 4 = 4.
        Executa("insert into produtocomposto (idProduto, idMateriaPrima, Quant) values (" & idP & ", " & idB & ", 1)")
        Dim f As New FrmAddProduto
        f.Show()
        f.TxtCodProd.Text = vCod
        Tecla(f.TxtCodProd, Chr(13))
        f.TabControl1.SelectedTab = f.TabPage4
        ' Format with "C2" yields the currency text of the current culture, as the label shows it.
        Assert.Equal(Format(4, "C2"), f.LblCustoTot.Text)

        vNivel = 3
        Dim vMsg = ComMsgBox(Sub() ClicaCelula(f.C1F1, 0, 0), "OK")
        vNivel = 4
        Assert.Contains("Usuario nao habilitado", vMsg)

        ComDialogo(Sub() ClicaCelula(f.C1F1, 0, 0),
                   Sub(d)
                       ' The typed description leaves material A in row 1 of the picker, which is
                       ' clicked and confirmed with Button1.
                       Dim m As FrmMateriaPrima = d
                       m.TxtDescriz.Text = "Acucar " & vCod
                       ClicaCelula(m.C1F1, 1, 3)
                       m.Button1.PerformClick()
                   End Sub)
        ' A picker closed without a choice adds nothing.
        ComDialogo(Sub() ClicaCelula(f.C1F1, 0, 0), Sub(d) d.Close())
        ' A material added from the picker starts with quantity 1.
        Assert.Equal(1.0, CDbl(Valor("select Quant from produtocomposto where idProduto = " & idP & " and idMateriaPrima = " & idA)))
        Assert.Equal(3, f.C1F1.Rows.Count)
        Assert.Equal(vCod & "A", f.C1F1(2, 2))
        ' Header plus two rows, and the total is 4 + 1 × 2.5 = 6.5.
        Assert.Equal(Format(6.5, "C2"), f.LblCustoTot.Text)

        ' Types 3 in the quantity cell; the click on another cell ends the edit.
        ClicaCelula(f.C1F1, 2, 5)
        Tecla(f.C1F1, "3"c)
        ClicaCelula(f.C1F1, 2, 2)
        Assert.Equal(3.0, CDbl(Valor("select Quant from produtocomposto where idProduto = " & idP & " and idMateriaPrima = " & idA)))
        ' Column 6 holds the row cost, 3 × 2.5 = 7.5, and the total becomes 4 + 7.5 = 11.5.
        Assert.Equal(7.5, CDbl(f.C1F1(2, 6)))
        Assert.Equal(Format(11.5, "C2"), f.LblCustoTot.Text)

        ' Column 0 of row 1, material B, deletes it after Yes, leaving only A's 7.5.
        ComMsgBox(Sub() ClicaCelula(f.C1F1, 1, 0), "Yes")
        Assert.Null(Valor("select idProdutoComposto from produtocomposto where idProduto = " & idP & " and idMateriaPrima = " & idB))
        Assert.Equal(2, f.C1F1.Rows.Count)
        Assert.Equal(Format(7.5, "C2"), f.LblCustoTot.Text)
        ComMsgBox(Sub() f.Close(), "Yes", "OK")
    End Sub
End Class

Public Class MateriaPrimaTests

    <Fact>
    Public Sub MateriaPrimaEntraPesquisaAlteraESai()
        Prepara()
        Dim vCod As String = "MPC" & Now.Ticks Mod 10000000
        Dim idF As Long = Insere("insert into fornecedor (Fornecedor) values ('Fornecedor " & vCod & "')")
        Dim f As New FrmAddMateriaPrima
        f.Show()
        ' The first press inserts a row at once and shows its id, which the later queries use; the
        ' next press is the save.
        f.BtAdicionar.PerformClick()
        Dim idM As Long = CLng(f.TxtCodigo.Text)
        f.TxtRefer.Text = vCod
        ' A save without a description is refused with a message.
        Dim vMsg = ComMsgBox(Sub() f.BtAdicionar.PerformClick(), "OK")
        Assert.Contains("Digitar descricao", vMsg)
        f.TxtDescriz.Text = "Farinha " & vCod
        f.TxtUnidade.Text = "kg"
        f.C1Custo.Value = 3.25
        Seleciona(f.CbFornecedor, idF)
        f.BtAdicionar.PerformClick()
        Assert.Equal("Farinha " & vCod, Valor("select Descricao from materiaprima where idMateriaPrima = " & idM))
        Assert.Equal(3.25, CDbl(Valor("select ValorCusto from materiaprima where idMateriaPrima = " & idM)))
        Assert.Equal(idF, CLng(Valor("select IdFornecedor from materiaprima where idMateriaPrima = " & idM)))
        f.Close()

        f = New FrmAddMateriaPrima
        f.Show()
        ' A pick made elsewhere (a product's bill of materials) leaves vMateriaPrimaSel set; a search
        ' closed without a choice keeps the empty screen.
        vMateriaPrimaSel = idM
        ComDialogo(Sub() f.BtPesquisar.PerformClick(), Sub(d) d.Close())
        Assert.Equal("", f.TxtCodigo.Text)
        ' A 2 × 2 PNG named after the code, linked to the row next, so that loading the material
        ' fills C1Imagem.
        Foto(vCod & ".png")
        Executa("update materiaprima set imagem = '" & vCod & ".png' where idMateriaPrima = " & idM)
        Dim vLinhas As Integer
        ComDialogo(Sub() f.BtPesquisar.PerformClick(),
                   Sub(d)
                       Dim m As FrmMateriaPrima = d
                       ' "inha " is a part of "Farinha ", so the search matches inside the
                       ' description; two rows are the header and this material.
                       m.TxtDescriz.Text = "inha " & vCod
                       vLinhas = m.C1F1.Rows.Count
                       ClicaCelula(m.C1F1, 1, 3)
                       m.Button1.PerformClick()
                   End Sub)
        Assert.Equal(2, vLinhas)
        Assert.Equal(vCod, f.TxtRefer.Text)
        ' The supplier combo is set back from the stored IdFornecedor.
        Assert.Equal(idF, CLng(CType(f.CbFornecedor.SelectedItem, CaricaCombo).Valor))
        Assert.NotNull(f.C1Imagem.Image)

        f.BtEditar.PerformClick()
        f.TxtDescriz.Text = "Farinha fina " & vCod
        f.BtEditar.PerformClick()
        Assert.Equal("Farinha fina " & vCod, Valor("select Descricao from materiaprima where idMateriaPrima = " & idM))

        ' Yes confirms the deletion and OK closes the Excluido box; the screen is then cleared.
        vMsg = ComMsgBox(Sub() f.BtExcluir.PerformClick(), "Yes", "OK")
        Assert.Contains("Excluido", vMsg)
        Assert.Null(Valor("select idMateriaPrima from materiaprima where idMateriaPrima = " & idM))
        Assert.Equal("", f.TxtCodigo.Text)

        ' Adicionar then Sair without typing removes the blank row again.
        f.BtAdicionar.PerformClick()
        Dim idVazio As Long = CLng(f.TxtCodigo.Text)
        ' Button2 is Sair.
        f.Button2.PerformClick()
        Assert.Null(Valor("select idMateriaPrima from materiaprima where idMateriaPrima = " & idVazio))
    End Sub
End Class

Public Class CamposEtiquetaTests

    <Fact>
    Public Sub CamposEntramMudamSaemECopiamDeOutroLayout()
        Prepara()
        Dim vNome As String = "Lay" & Now.Ticks Mod 10000000
        Dim idA As Long = Insere("insert into etiquetas (Nome, TipoEtiqueta, CodZPL) values ('" & vNome & "A', 0, '^XA^XZ')")
        Dim idB As Long = Insere("insert into etiquetas (Nome, TipoEtiqueta, CodZPL) values ('" & vNome & "B', 0, '^XA^XZ')")
        ' Type 1 here, unlike the two type 0 layouts, so the copy picker must leave it out.
        Dim idPallet As Long = Insere("insert into etiquetas (Nome, TipoEtiqueta) values ('" & vNome & "P', 1)")
        ' Layout A gets two fields, Peso and RG, which the copy brings to B later.
        Executa("insert into etiquetasmov (idEtiquetas, Campo, CampoZPL, Origem, CampoInterno) values (" & idA & ", 'Peso', '@peso@', 'balanca', 'pesobalanca'), (" & idA & ", 'RG', '@rg@', 'producao', 'rgproduto')")
        Dim f As New FrmLayout
        f.Show()
        Seleciona(f.CbEtiqueta, idB)

        ' Fills a new field's dialog; run a second time with the same values, it must meet the
        ' duplicate refusal.
        Dim vCampo = Sub(d As Form)
                         Dim m As FrmEtiquetasMov = d
                         m.TxtCampo.Text = "Descricao"
                         m.TxtCampoZPL.Text = "@desc@"
                         Seleciona(m.CbOrigem, "produtos")
                         Seleciona(m.CbOrigemInterna, "descricao")
                         Seleciona(m.CbTipoDados, "String")
                         ' Later, so that the message boxes the click shows are answered.
                         m.BeginInvoke(Sub()
                                           m.Button3.PerformClick()
                                           If m.Visible Then m.Close()
                                       End Sub)
                     End Sub
        ComDialogo(Sub() ClicaCelula(f.C1F2, 0, 0), vCampo)
        Assert.Equal("descricao", Valor("select CampoInterno from etiquetasmov where idEtiquetas = " & idB & " and Campo = 'Descricao' and Origem = 'produtos' and CampoZPL = '@desc@'"))
        ' Header plus the one new field.
        Assert.Equal(2, f.C1F2.Rows.Count)
        Assert.Equal("@desc@", f.C1F2(1, "campozpl"))

        Dim vMsg = ComDialogo(Sub() ClicaCelula(f.C1F2, 0, 0), vCampo, "OK")
        Assert.Contains("Campo já existente", vMsg)
        ' The refused duplicate leaves B with one field.
        Assert.Equal(1, CInt(Valor("select count(*) from etiquetasmov where idEtiquetas = " & idB)))

        Dim vInterno As String = ""
        ComDialogo(Sub() ClicaCelula(f.C1F2, 1, 0),
                   Sub(d)
                       Dim m As FrmEtiquetasMov = d
                       vInterno = CType(m.CbOrigemInterna.SelectedItem, CaricaCombo).Valor
                       m.TxtCampoZPL.Text = "@descricao@"
                       m.Button3.PerformClick()
                   End Sub)
        ' Opening the existing field preselects its internal origin, descricao.
        Assert.Equal("descricao", vInterno)
        Assert.Equal("@descricao@", Valor("select CampoZPL from etiquetasmov where idEtiquetas = " & idB & " and Campo = 'Descricao'"))

        ' BtExcluir goes through BeginInvoke, so the timer can answer its confirmation with Yes.
        ComDialogo(Sub() ClicaCelula(f.C1F2, 1, 0), Sub(d) d.BeginInvoke(Sub() CType(d, FrmEtiquetasMov).BtExcluir.PerformClick()), "Yes")
        Assert.Equal(0, CInt(Valor("select count(*) from etiquetasmov where idEtiquetas = " & idB)))
        Assert.Equal(1, f.C1F2.Rows.Count)

        Dim vOferecidos As New List(Of Long)
        ComDialogo(Sub() f.Button3.PerformClick(),
                   Sub(d)
                       Dim c As FrmMovimeCopia = d
                       vOferecidos.AddRange(c.CbEtiqueta.Items.Cast(Of CaricaCombo).Select(Function(i) CLng(i.Valor)))
                       Seleciona(c.CbEtiqueta, idA)
                       ' Button5 runs the copy from the chosen layout; its confirmation is
                       ' answered Yes.
                       c.BeginInvoke(Sub() c.Button5.PerformClick())
                   End Sub, "Yes")
        Assert.Contains(idA, vOferecidos)
        Assert.DoesNotContain(idPallet, vOferecidos)
        ' group_concat in id order shows that B now holds A's two fields in A's order.
        Assert.Equal("@peso@,@rg@", Valor("select group_concat(CampoZPL order by idEtiquetasMov) from etiquetasmov where idEtiquetas = " & idB))
        Assert.Equal(3, f.C1F2.Rows.Count)
        Assert.Equal("RG", f.C1F2(2, 2))

        ComDialogo(Sub() ClicaCelula(f.C1F2, 0, 0),
                   Sub(d)
                       Dim m As FrmEtiquetasMov = d
                       ' Only name and ZPL text are given; no origin is chosen.
                       m.TxtCampo.Text = "Fixo"
                       m.TxtCampoZPL.Text = "@fixo@"
                       m.BeginInvoke(Sub()
                                         m.Button3.PerformClick()
                                         If m.Visible Then m.Close()
                                     End Sub)
                   End Sub)
        ' A field saved with no origin chosen gets Origem 'sistema'.
        Assert.Equal("sistema", Valor("select Origem from etiquetasmov where idEtiquetas = " & idB & " and Campo = 'Fixo'"))
        f.Close()
    End Sub
End Class

Public Class LayoutXmlTests

    <Fact>
    Public Sub LayoutExportadoVoltaComoNovoLayoutComOsCampos()
        Prepara()
        Dim vNome As String = "Xml" & Now.Ticks Mod 10000000
        ' Inside a MySQL string literal '\\' is one backslash, so CodZPL holds
        ' ^XA^FH\^FD@lote@^FS^XZ.
        Dim idE As Long = Insere("insert into etiquetas (Nome, CodZPL, PesoMin, PesoMax, LocalArquivo, IsChrysler, TipoEtiqueta) values ('" & vNome & "', '^XA^FH\\^FD@lote@^FS^XZ', 1.5, 30, '" & vNome & ".lbl', 1, 2)")
        Executa("insert into etiquetasmov (idEtiquetas, Campo, CampoTipo, Formato, CampoZPL, Origem, CampoInterno) values (" & idE & ", 'Lote', 'String', 'x5', '@lote@', 'producao', 'oplote')")
        Dim f As New FrmLayout
        f.Show()
        Seleciona(f.CbEtiqueta, idE)
        ' The file name that ComDialogo types into the save and open dialogs.
        ArquivoDialogo = IO.Path.Combine(IO.Path.GetTempPath(), vNome & ".xml")
        ComMsgBox(Sub() f.Button1.PerformClick())
        Assert.Contains("@lote@", IO.File.ReadAllText(ArquivoDialogo))

        ' Importing a layout whose name exists asks whether to go on; Yes creates the copy.
        Dim vMsg = ComMsgBox(Sub() f.Button2.PerformClick(), "Yes")
        Assert.Contains("Existe ja uma etiqueta com o nome: " & vNome & ", Quer continuar?", vMsg)
        ' The highest id with that name is the imported copy.
        Dim idNovo As Long = Valor("select max(idEtiquetas) from etiquetas where Nome = '" & vNome & "'")
        Assert.NotEqual(idE, idNovo)
        ' concat_ws joins the header values with '|'; all of them must match the exported layout.
        Assert.Equal("^XA^FH\^FD@lote@^FS^XZ|1.5|30|" & vNome & ".lbl|1|2", Valor("select concat_ws('|', CodZPL, PesoMin, PesoMax, LocalArquivo, IsChrysler, TipoEtiqueta) from etiquetas where idEtiquetas = " & idNovo))
        Assert.Equal("Lote|String|x5|@lote@|producao|oplote", Valor("select concat_ws('|', Campo, CampoTipo, Formato, CampoZPL, Origem, CampoInterno) from etiquetasmov where idEtiquetas = " & idNovo))
        Assert.Equal(idNovo, CLng(CType(f.CbEtiqueta.SelectedItem, CaricaCombo).Valor))
        Assert.Equal(2, f.C1F2.Rows.Count)
        ' TextBox3 shows the ZPL of the selected, newly imported layout.
        Assert.Equal("^XA^FH\^FD@lote@^FS^XZ", f.TextBox3.Text)
        f.Close()
        IO.File.Delete(ArquivoDialogo)
    End Sub
End Class

Public Class SoftDesignerTests

    <Fact>
    Public Sub SoftwareDesignerEntraSaiEVoltaOPadraoComTabelaVazia()
        Prepara()
        ' Row 1 is the designer stand-in that run.sh registers; it comes back at the end.
        Dim vDesigner As Object = Valor("select Software from softdesigner where IdSoftDesigner = 1")
        Executa("delete from softdesigner")
        Try
            SoftwareDesignerNaTabelaVazia()
        Finally
            Executa("delete from softdesigner")
            If vDesigner IsNot Nothing Then Executa("insert into softdesigner (IdSoftDesigner, Descricao, Software, NomeFileZPL, LabelPadrao) values (1, 'Zebra Designer', '" & vDesigner & "', 'Teste.zpl', 'Label_Padrao.lbl')")
        End Try
    End Sub

    Private Sub SoftwareDesignerNaTabelaVazia()
        Dim f As New FrmAddLayout
        f.Show()
        ' With the table empty, opening FrmAddLayout inserts this default row.
        Assert.Equal("Zebra Designer|C:\Program Files (x86)\Zebra Technologies\ZebraDesigner 2\bin\Design.exe|Teste.zpl|Label_Padrao.lbl",
                     Valor("select concat_ws('|', Descricao, Software, NomeFileZPL, LabelPadrao) from softdesigner"))
        Assert.Equal(2, f.CbSoftware.Items.Count)

        Dim vNome As String = "Soft" & Now.Ticks Mod 10000000
        ' The test assembly's own path is a file that exists.
        Dim vExe As String = GetType(SoftDesignerTests).Assembly.Location
        Dim vPreenche = Sub(s As FrmAddSoftDesigner, eptExe As String)
                            s.TxtNomeSoft.Text = vNome
                            s.TxtExecutavel.Text = eptExe
                            s.TxtArquivoPrinter.Text = "saida.prn"
                            s.TxtLabelPadrao.Text = "Modelo.btw"
                        End Sub
        Dim vMsg = ComDialogo(Sub() f.Button22.PerformClick(),
                              Sub(d)
                                  ' The ".nao" suffix names a missing file; the click is refused
                                  ' and the dialog is closed by hand.
                                  vPreenche(d, vExe & ".nao")
                                  d.BeginInvoke(Sub()
                                                    CType(d, FrmAddSoftDesigner).BtConcluir.PerformClick()
                                                    d.Close()
                                                End Sub)
                              End Sub, "OK")
        Assert.Contains("File Inexistente", vMsg)
        ' Nothing is stored for the refused file.
        Assert.Equal(0, CInt(Valor("select count(*) from softdesigner where Descricao = '" & vNome & "'")))

        ComDialogo(Sub() f.Button22.PerformClick(),
                   Sub(d)
                       vPreenche(d, vExe)
                       CType(d, FrmAddSoftDesigner).BtConcluir.PerformClick()
                   End Sub)
        Dim idS As Long = Valor("select IdSoftDesigner from softdesigner where Descricao = '" & vNome & "'")
        Assert.Equal(vExe & "|saida.prn|Modelo.btw", Valor("select concat_ws('|', Software, NomeFileZPL, LabelPadrao) from softdesigner where IdSoftDesigner = " & idS))
        Assert.Contains(f.CbSoftware.Items.Cast(Of CaricaCombo), Function(c) CLng(c.Valor) = idS)

        Seleciona(f.CbSoftware, idS)
        ' Button23 deletes the selected software after Yes.
        ComMsgBox(Sub() f.Button23.PerformClick(), "Yes")
        Assert.Null(Valor("select IdSoftDesigner from softdesigner where IdSoftDesigner = " & idS))
        Assert.DoesNotContain(f.CbSoftware.Items.Cast(Of CaricaCombo), Function(c) CLng(c.Valor) = idS)
        f.Close()
    End Sub
End Class

Public Class LayoutTests

    <Fact>
    Public Sub LayoutGuardaOZplEditadoESaiComCamposEArquivos()
        Prepara()
        Dim vNome As String = "TLay" & Now.Ticks Mod 1000000
        Dim vId As Long = Insere("insert into etiquetas (Nome, CodZPL) values ('" & vNome & "', '^XA^XZ')")
        Executa("insert into etiquetasmov (idEtiquetas, Campo) values (" & vId & ", 'lote')")
        ' The two files in vPastaEtiquetas must go with the layout.
        IO.File.WriteAllText(vPastaEtiquetas & "/" & vNome & ".lbl", "^XA^XZ")
        IO.File.WriteAllText(vPastaEtiquetas & "/" & vNome & ".zpl", "^XA^XZ")
        Dim f As New FrmLayout
        f.Show()
        Seleciona(f.CbEtiqueta, vId)
        ' Single quotes in the ZPL must be stored exactly as typed.
        f.TextBox3.Text = "^XA^FH\^FD'novo'^FS^XZ"
        f.BtSalvar.PerformClick()
        Assert.Equal("^XA^FH\^FD'novo'^FS^XZ", Valor("select CodZPL from etiquetas where idEtiquetas = " & vId))
        ' After a save BtSalvar is hidden.
        Assert.False(f.BtSalvar.Visible)

        ComMsgBox(Sub() f.Button23.PerformClick(), "Yes", "OK")
        Assert.Null(Valor("select idEtiquetas from etiquetas where idEtiquetas = " & vId))
        Assert.Null(Valor("select idEtiquetas from etiquetasmov where idEtiquetas = " & vId))
        Assert.False(IO.File.Exists(vPastaEtiquetas & "/" & vNome & ".lbl"))
        Assert.False(IO.File.Exists(vPastaEtiquetas & "/" & vNome & ".zpl"))
        ' Values are compared as strings, since the combo's Valor need not be a Long.
        Assert.DoesNotContain(f.CbEtiqueta.Items.Cast(Of CaricaCombo), Function(c) c.Valor.ToString = vId.ToString)
        f.Close()
    End Sub
End Class
