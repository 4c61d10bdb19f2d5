''' <summary>
''' Drives the production order, user, shipping, product, report, utility, traceability, category
''' and label screens end to end. Each test calls Prepara, fills controls, fires buttons or grid
''' clicks, and checks both what the screen shows and what Valor reads back from the database.
''' Dialogs that a click opens are handled by the lambda given to ComDialogo. The texts of message
''' boxes come back from ComMsgBox, so tests can assert on refusal messages as well as on rows.
''' Names built from Now.Ticks keep inserted rows apart from those of earlier runs.
''' </summary>
Public Class PecasTests

    <Fact>
    Public Sub BtAutoMontaOLoteComODiaDoAno()
        Prepara()
        Dim idLinha As Long = Insere("insert into linhaprod (Linha) values ('Linha lote')")
        Dim f As New FrmOrdemProd
        f.Show()
        f.BtAdicionar.PerformClick()
        Seleciona(f.CbLinhaProd, idLinha)
        f.DtDataOp.Value = New Date(2024, 2, 5)
        f.BtAuto.PerformClick()
        ' Worked case: 5 February 2024 is day 36 of the year, so the lote ends in 036 followed by
        ' the year 24, after vStringaIniLote and the line id.
        Assert.Equal(vStringaIniLote & idLinha & "03624", f.TxtLote.Text)
        ' Closing answers Yes and then OK to the message boxes raised while the order is still
        ' being added.
        ComMsgBox(Sub() f.Close(), "Yes", "OK")
    End Sub

    <Fact>
    Public Sub LocaisGravaUmNovoLocalDaOrdemProd()
        Prepara()
        Dim vNome As String = "Local " & Now.Ticks
        Dim f As New FrmOrdemProd
        f.Show()
        ComDialogo(Sub() f.Button7.PerformClick(),
                   Sub(d)
                       CType(d, FrmLocais).TxtLocale.Text = vNome
                       CType(d, FrmLocais).Button1.PerformClick()
                   End Sub, "OK")
        Dim idLocal As Long = Valor("select idLocale from locales where Locale = '" & vNome & "'")
        ' The new local must appear in the order's combo at once; ids are matched by comparing
        ' them as text.
        Assert.Contains(f.CbLocale.Items.Cast(Of CaricaCombo), Function(c) c.Valor.ToString = idLocal.ToString)
        ComMsgBox(Sub() f.Close(), "Yes", "OK")
    End Sub

    <Fact>
    Public Sub UsuarioNovoEntraPeloLoginN()
        Prepara()
        Dim vNome As String = "oper" & Now.Ticks Mod 100000
        Dim f As New FrmUsuarios
        f.Show()
        ComDialogo(Sub() ClicaCelula(f.C1F1, 0, 0),
                   Sub(d)
                       Dim u As FrmAddUser = d
                       u.TxtUsuario.Text = vNome
                       u.TxtSenha.Text = "s3nh@"
                       u.TxtConfirma.Text = "s3nh@"
                       ' Index 1 in CbNivel must map to level 2, as the login below asserts.
                       u.CbNivel.SelectedIndex = 1
                       u.Button1.PerformClick()
                   End Sub, "OK")
        ' Row 0 is the header; column 2 holds the user name.
        Assert.Contains(Enumerable.Range(1, f.C1F1.Rows.Count - 1), Function(r) f.C1F1(r, 2) = vNome)
        f.Close()

        Dim l As New FrmLoginN
        l.Show()
        l.TxtUsuario.Text = vNome
        l.TxtSenha.Text = "s3nh@"
        l.BtEntrar.PerformClick()
        Assert.True(UserOK)
        Assert.Equal(vNome, vUtente)
        Assert.Equal(2, vNivel)
        vUtente = "admin"
        vNivel = 4
    End Sub

    <Fact>
    Public Sub ExcluirRomaneioDesfeitoMantemOLog()
        Prepara()
        ' The same label in both estoque and estoquevendido makes the deletion fail with a
        ' Duplicate message. The checks then show that the romaneio is kept and that the
        ' deletion's log line is written anyway.
        Executa("delete from estoque where Etiqueta = 'EXPDUP000000000001'")
        Executa("delete from estoquevendido where Etiqueta = 'EXPDUP000000000001'")
        Dim idExp As Long = Insere("insert into expedicao (NumeroRomaneio, idStatusExpedicao, DataHora) values ('ROMDUP', 1, now())")
        Executa("insert into estoquevendido (Etiqueta, idExpedicao) values ('EXPDUP000000000001', " & idExp & ")")
        Executa("insert into estoque (Etiqueta) values ('EXPDUP000000000001')")

        Dim f As New FrmExpedicao
        ComMsgBox(Sub() f.Show(), "OK")
        CarregaRomaneio(f, idExp)
        Dim vMsg = ComMsgBox(Sub() f.BtExcluir.PerformClick(), "Yes", "OK")
        Assert.Contains(vMsg, Function(m) m.Contains("Duplicate"))
        Assert.NotNull(Valor("select idExpedicao from expedicao where idExpedicao = " & idExp))
        Assert.NotNull(Valor("select Descricao from logsoftware where Descricao = 'Excluiu Numero Romaneio: " & f.TxtNumeroRom.Text & "' and ValorA = 'Excluir'"))
        ComMsgBox(Sub() f.Close(), "OK")
    End Sub
End Class

Public Class PecasTelasTests

    <Fact>
    Public Sub CodigoComEnterCarregaOProdutoOuAvisa()
        Prepara()
        Dim vCodigo As String = "ENT" & Now.Ticks Mod 1000000
        Foto(vCodigo & ".png")
        ' The imagem column names the file passed to Foto, so the lookup can load a picture into
        ' C1Imagem.
        Dim idP As Long = Insere("insert into produtos (Codigo, Descricao, imagem) values ('" & vCodigo & "', 'Produto por codigo', '" & vCodigo & ".png')")
        Dim f As New FrmAddProduto
        f.Show()
        f.TxtCodProd.Text = vCodigo
        ' Chr(13) is the Enter key, which triggers the lookup by code.
        Tecla(f.TxtCodProd, Chr(13))
        Assert.Equal(idP.ToString, f.TxtCodigo.Text)
        Assert.Equal("Produto por codigo", f.TxtDescriz.Text)
        Assert.NotNull(f.C1Imagem.Image)

        f.TxtCodProd.Text = "NAOEXISTE"
        ' An unknown code warns and leaves the earlier product on screen, as TxtCodigo shows.
        Dim vMsg = ComMsgBox(Sub() Tecla(f.TxtCodProd, Chr(13)), "OK")
        Assert.Contains("Produto inexistente", vMsg)
        Assert.Equal(idP.ToString, f.TxtCodigo.Text)
        ComMsgBox(Sub() f.Close(), "Yes", "OK")
    End Sub

    <Fact>
    Public Sub CreateReportMostraATabelaEscolhida()
        Prepara()
        Dim u As New FrmUtility
        u.Show()
        u.Button5.PerformClick()
        ' Button5 opens the report screen itself, so the test fetches it from
        ' Application.OpenForms by name.
        Dim r As FrmCreateReport = Application.OpenForms("FrmCreateReport")
        r.CbTabella.SelectedItem = "statusop"
        Dim vTexto As String = ""
        ComDialogo(Sub() r.Button1.PerformClick(),
                   Sub(d)
                       Dim s As FrmStampaReport = d
                       vTexto = s.C1r.Fields("LblDados").Text
                       ' The report's data table must hold every row of statusop.
                       Assert.Equal(CInt(Valor("select count(*) from statusop")), CType(s.C1r.DataSource.Recordset, DataTable).Rows.Count)
                       s.Close()
                   End Sub)
        Assert.Equal("Tabela: statusop", vTexto)
        r.Close()
        u.Close()
    End Sub

    <Fact>
    Public Sub Converte300Para203PeloUtility()
        Prepara()
        Dim u As New FrmUtility
        u.Show()
        u.TxtTabella.Text = "statusop"
        u.Button2.PerformClick()
        ' Button2 lists the table's columns, each followed by a comma.
        Assert.Equal("idStatusOP,Status,", u.TxtFields.Text)
        u.TxtFields.Text = "^XA" & vbCrLf & "^FT300,600^A0B,42,42^FH\^FDTeste^FS" & vbCrLf & "^XZ"
        u.Button10.PerformClick()
        ' Worked case: each coordinate and font size scales by 203/300, so 300 becomes 203, 600
        ' becomes 406, and 42 becomes 28.42, kept as 28.
        Assert.Contains("^FT203,406^A0B,28,28^FH", u.TextBox1.Text)
        u.Close()
    End Sub

    <Fact>
    Public Sub LoginTecnicoRecusaSenhaErrada()
        Prepara()
        Dim f As New FrmLogin
        f.xTipoLogin = 2
        f.Show()
        f.TextBox1.Text = "Euro000000"
        f.Button1.PerformClick()
        ' A wrong technical password answers DialogResult.No and keeps GroupBox1 hidden.
        Assert.Equal(DialogResult.No, f.DialogResult)
        Assert.False(f.GroupBox1.Visible)
    End Sub
End Class

Public Class RastreabilidadeTests

    <Fact>
    Public Sub ConcluirPreencheODataSetETotaliza()
        Prepara()
        Dim idP As Long = Insere("insert into produtos (Codigo, Descricao) values ('TRAST', 'Rastreado')")
        ' Two labels weigh 2.5 and 3; only the first has Conferido 1, which the grid shows as Sim.
        Executa("insert into producao (DataHora, Etiqueta, idProduto, PesoBalanca, Quant, Conferido) values (now(), 'RST" & idP & "A', " & idP & ", 2.5, 1, 1), (now(), 'RST" & idP & "B', " & idP & ", 3, 1, 0)")
        Dim f As New FrmRastreabilidade
        f.Show()
        f.DtAl.Value = Now.AddMinutes(1)
        Seleciona(f.CbProduto, idP)
        f.Button2.PerformClick()
        Assert.Equal(3, f.C1F1.Rows.Count)
        Assert.Equal("RST" & idP & "A", f.C1F1(1, "RG"))
        Assert.Equal("Sim", f.C1F1(1, "Leitura"))
        Assert.Equal("TRAST Rastreado", f.C1F1(2, "Produto"))
        ' Worked case: the header plus 2 rows makes 3 grid rows; the total counts both labels,
        ' read or not, and sums 2.5 + 3 = 5.5 kg, formatted with N2.
        Assert.Equal("Total: 2 (Peso Total: " & Format(5.5, "N2") & " Kg)", f.LblTotale.Text)
        f.Close()
    End Sub
End Class

Public Class CategoriaTests

    <Fact>
    Public Sub CategoriaEntraEExcluiSoSemProdutos()
        Prepara()
        Dim vNome As String = "Cat" & Now.Ticks Mod 1000000
        Dim f As New FrmAddProduto
        f.Show()
        f.BtAdicionar.PerformClick()
        ComDialogo(Sub() f.Button5.PerformClick(), Sub(d) Responde(d, vNome))
        Dim idCat As Long = Valor("select idCategoria from categoria where descricao = '" & vNome & "'")
        ' A product still using the category makes the deletion refuse and keeps the row.
        Executa("insert into produtos (Codigo, idCategoria) values ('TCAT', " & idCat & ")")
        Seleciona(f.CbCategoria, idCat)
        Dim vMsg = ComMsgBox(Sub() f.Button1.PerformClick(), "Yes", "OK")
        Assert.Contains("Categoria usada por produtos", vMsg)
        Assert.NotNull(Valor("select idCategoria from categoria where idCategoria = " & idCat))

        ' Moving the products to 0 frees the category, which then leaves both the table and the
        ' combo.
        Executa("update produtos set idCategoria = 0 where idCategoria = " & idCat)
        Seleciona(f.CbCategoria, idCat)
        ComMsgBox(Sub() f.Button1.PerformClick(), "Yes", "OK")
        Assert.Null(Valor("select idCategoria from categoria where idCategoria = " & idCat))
        Assert.DoesNotContain(f.CbCategoria.Items.Cast(Of CaricaCombo), Function(c) c.Valor.ToString = idCat.ToString)
        ComMsgBox(Sub() f.Close(), "Yes", "OK")
    End Sub
End Class

Public Class EtiquetaProdutoTests

    <Fact>
    Public Sub ProdutoGuardaOLayoutEscolhidoEOLayoutSai()
        Prepara()
        Dim vCodigo As String = "ETQ" & Now.Ticks Mod 1000000
        Dim idP As Long = Insere("insert into produtos (Codigo, Descricao) values ('" & vCodigo & "', 'Produto etiqueta')")
        ' LocalArquivo has a space in its name, which the Button20 check below depends on.
        Dim idE As Long = Insere("insert into etiquetas (Nome, TipoEtiqueta, CodZPL, LocalArquivo, idSoftDesigner) values ('L" & vCodigo & "', 2, '^XA^XZ', 'L" & vCodigo & " p.lbl', 1)")
        Dim f As New FrmAddProduto
        f.Show()
        f.TxtCodProd.Text = vCodigo
        Tecla(f.TxtCodProd, Chr(13))
        ' The first BtEditar opens editing, the layout is chosen, and the second click saves
        ' idEtiquetas on the product.
        f.BtEditar.PerformClick()
        Seleciona(f.CbEtiqueta, idE)
        ComMsgBox(Sub() f.BtEditar.PerformClick(), "OK")
        Assert.Equal(CInt(idE), CInt(Valor("select idEtiquetas from produtos where idProduto = " & idP)))

        f.BtEditar.PerformClick()
        ' Button20: the designer prints the label's own file, whose name has a space, and that ZPL
        ' is stored whole.
        IO.File.WriteAllText(vPastaEtiquetas & "/L" & vCodigo & " p.lbl", "^XA^FH\^FDProduto^FS^XZ")
        Assert.Empty(ComMsgBox(Sub() f.Button20.PerformClick(), "OK"))
        Assert.Equal("^XA^FH\^FDProduto^FS^XZ", Valor("select CodZPL from etiquetas where idEtiquetas = " & idE))
        ' Button23 deletes the layout after a Yes, removing it from etiquetas and from the combo.
        ComMsgBox(Sub() f.Button23.PerformClick(), "Yes", "OK")
        Assert.Null(Valor("select idEtiquetas from etiquetas where idEtiquetas = " & idE))
        Assert.DoesNotContain(f.CbEtiqueta.Items.Cast(Of CaricaCombo), Function(c) c.Valor.ToString = idE.ToString)
        ComMsgBox(Sub() f.Close(), "Yes", "OK")
    End Sub
End Class
