''' <summary>Shared steps of the production and shipping tests.</summary>
Friend Module ProducaoComum

    ''' <summary>Inserts an O.P. of today with the given status (plus ", column = value" pairs) and returns its id.</summary>
    Public Function NovaOP(ByVal eptStatus As Integer, Optional ByVal eptMais As String = "") As Long
        ' The "insert ... set" form lets eptMais be appended as raw text, so it must start with a
        ' comma. For example, NovaOP(1, ", idLinhaProd = 7") ends the statement with "idStatusOP =
        ' 1, idLinhaProd = 7". The OP number is OPT plus Now.Ticks, and the returned id comes from
        ' Insere.
        Return Insere("insert into ordemprod set NumeroOP = 'OPT" & Now.Ticks & "', Descricao = 'OP teste', DataOP = now(), idStatusOP = " & eptStatus & eptMais)
    End Function

    ''' <summary>Loads an O.P. into FrmOrdemProd through its Pesquisar button and FrmOrdensProd.</summary>
    Public Sub CarregaOP(ByVal eptForm As FrmOrdemProd, ByVal eptId As Long)
        ' The OP number is typed as the search filter in FrmOrdensProd, so the grid lists this
        ' order among its rows.
        Dim vNumero As String = Valor("select NumeroOP from ordemprod where idOrdemProd = " & eptId)
        ComDialogo(Sub() eptForm.BtPesquisar.PerformClick(),
                   Sub(d)
                       Dim o As FrmOrdensProd = d
                       o.TxtDescriz.Text = vNumero
                       ' Row 0 is the header, and column 2 holds the OP id, compared as text
                       ' because the cell is an Object. The click on column 3 of the matching row
                       ' selects it before Button1 confirms. If no row matches, nothing is
                       ' selected, but Button1 is still pressed.
                       For i As Integer = 1 To o.C1F1.Rows.Count - 1
                           If o.C1F1(i, 2).ToString = eptId.ToString Then ClicaCelula(o.C1F1, i, 3)
                       Next
                       o.Button1.PerformClick()
                   End Sub)
    End Sub

    Public Function Motivo() As Long
        ' The code is Now.Ticks Mod 100000, so it stays between 0 and 99999, while the description
        ' carries the full tick count.
        Return Insere("insert into motivosbloqueio (CodBloqueio, Descricao) values (" & (Now.Ticks Mod 100000) & ", 'Motivo " & Now.Ticks & "')")
    End Function
End Module

Public Class OrdemProdTests

    <Fact>
    Public Sub AdicionarESalvarGravaAOP()
        Prepara()
        Dim idLinha As Long = Insere("insert into linhaprod (Linha) values ('Linha OP " & Now.Ticks & "')")
        Dim f As New FrmOrdemProd
        f.Show()
        f.BtAdicionar.PerformClick()
        ' The first Adicionar click already creates the row, which is why the id, status 1 and
        ' vUnidadeLog can be read from the database before anything is saved.
        Dim id As Long = CLng(f.TxtCodigo.Text)
        ' Worked case: an id of 42 formats to OP00000042, the same value later stored as NumeroOP.
        Assert.Equal("OP" & Format(id, "00000000"), f.TxtNumeroOP.Text)
        Assert.Equal(1, CInt(Valor("select idStatusOP from ordemprod where idOrdemProd = " & id)))
        Assert.Equal(vUnidadeLog, CInt(Valor("select UnidadeLog from ordemprod where idOrdemProd = " & id)))

        f.TxtDescriz.Text = "Ordem nova"
        Seleciona(f.CbLinhaProd, idLinha)
        ' The second click saves and puts the button caption back to Adicionar.
        f.BtAdicionar.PerformClick()
        Assert.Equal("Adicionar", f.BtAdicionar.Text)
        Assert.Equal("OP" & Format(id, "00000000"), Valor("select NumeroOP from ordemprod where idOrdemProd = " & id))
        Assert.Equal("Ordem nova", Valor("select Descricao from ordemprod where idOrdemProd = " & id))
        Assert.Equal(idLinha, CLng(Valor("select idLinhaProd from ordemprod where idOrdemProd = " & id)))

        ' Editar keeps the order on screen, whatever an earlier Pesquisar left in vOrdemSel.
        vOrdemSel = NovaOP(1)
        f.BtEditar.PerformClick()
        Assert.Equal("Ordem nova", f.TxtDescriz.Text)
        ComMsgBox(Sub() f.BtEditar.PerformClick(), "OK")
        f.Close()
    End Sub

    <Fact>
    Public Sub EditarEExcluirRespeitamStatusNivelEProducao()
        Prepara()
        Dim id As Long = NovaOP(3)
        ' The production row makes the deletion refuse. The block row shows at the end that a
        ' successful deletion also removes the order's bloqueios.
        Executa("insert into producao (DataHora, Etiqueta, IdOrdemProd) values (now(), 'OPX" & id & "', " & id & ")")
        Executa("insert into bloqueios (DataHora, IdOrdemProd, StatusBloqueio) values (now(), " & id & ", 1)")
        Dim o As New FrmOrdensProd
        o.Show()
        ' Searching FrmOrdensProd by the label RG must list this order, with its id in column 2 of
        ' the first row.
        o.TxtRG.Text = "OPX" & id
        o.Button2.PerformClick()
        Assert.Equal(id.ToString, o.C1F1(1, 2).ToString)
        o.Close()
        Dim f As New FrmOrdemProd
        f.Show()
        CarregaOP(f, id)
        ' Status 3, set by NovaOP(3), is answered here with the OP finalizada message, and the
        ' edit does not start.
        Assert.Contains("OP finalizada. impossível alterar os dados", ComMsgBox(Sub() f.BtEditar.PerformClick(), "OK"))
        Assert.Equal("Editar", f.BtEditar.Text)

        ' Level 2 is refused before anything else is checked. Level 3 passes that check and is
        ' then stopped by the active production row.
        vNivel = 2
        Assert.Contains("Usuario nao habilitado", ComMsgBox(Sub() f.BtExcluir.PerformClick(), "Yes", "OK"))
        vNivel = 3
        Assert.Contains("Existe producao ativa, impossivel cancelar", ComMsgBox(Sub() f.BtExcluir.PerformClick(), "Yes", "OK"))
        Assert.NotNull(Valor("select idOrdemProd from ordemprod where idOrdemProd = " & id))

        ' With the production gone, the same level-3 deletion succeeds.
        Executa("delete from producao where IdOrdemProd = " & id)
        Assert.Contains("Excluido", ComMsgBox(Sub() f.BtExcluir.PerformClick(), "Yes", "OK"))
        Assert.Null(Valor("select idOrdemProd from ordemprod where idOrdemProd = " & id))
        Assert.Null(Valor("select idBloqueio from bloqueios where IdOrdemProd = " & id))
        vNivel = 4
        f.Close()
    End Sub
End Class

Public Class FinalizarOPTests

    <Fact>
    Public Sub FinalizarPoeStatus3ERegistraNoLog()
        Prepara()
        Dim id As Long = NovaOP(1)
        ' Counting before and after makes the +1 check independent of any matching log lines
        ' already present.
        Dim vSql As String = "select count(*) from logsoftware where Descricao = 'Finalizou ordem de producao: " & id & "' and usuario = 'admin'"
        Dim vAntes As Integer = CInt(Valor(vSql))
        Dim f As New FrmOrdemProd
        f.Show()
        CarregaOP(f, id)
        ComMsgBox(Sub() f.BtFinalizar.PerformClick(), "Yes", "OK")
        Assert.Equal(3, CInt(Valor("select idStatusOP from ordemprod where idOrdemProd = " & id)))
        ' The status combo is refreshed too, read through the CaricaCombo item's Valor.
        Assert.Equal(3, CInt(CType(f.CbStatus.SelectedItem, CaricaCombo).Valor))
        Assert.Equal(vAntes + 1, CInt(Valor(vSql)))
        f.Close()
    End Sub
End Class

Public Class DadosAdicionaisOPTests

    <Fact>
    Public Sub CampoNovoDaOPGravaEmOrdemProdDadosAdd()
        Prepara()
        Dim vDesc As String = "Safra " & Now.Ticks
        Dim idLinha As Long = Insere("insert into linhaprod (Linha) values ('Linha dados')")
        Dim id As Long = NovaOP(1, ", idLinhaProd = " & idLinha)
        Dim f As New FrmOrdemProd
        f.Show()
        f.TabControl1.SelectedIndex = 1
        vNivel = 3
        ' A click on the grid's header cell, row 0 column 0, asks for a new field. Level 3 gets
        ' the refusal, and the handler closes whatever dialog opens so the call cannot block.
        Assert.Contains("Usuario nao habilitado", ComDialogo(Sub() ClicaCelula(f.C1F3, 0, 0), Sub(d) d.Close(), "OK"))
        vNivel = 4
        ComDialogo(Sub() ClicaCelula(f.C1F3, 0, 0),
                   Sub(d)
                       Dim a As FrmAddDadoAdicional = d
                       a.TxtCampo.Text = "safra"
                       a.TxtDescricao.Text = vDesc
                       Seleciona(a.CbTipoDados, "String")
                       a.Button3.PerformClick()
                   End Sub)
        ' The field is registered with Tabella = 'Producao' and looked up by its unique
        ' description.
        Dim idDado As Long = Valor("select idDadosAdd from dadosadd where Tabella = 'Producao' and Descricao = '" & vDesc & "'")

        CarregaOP(f, id)
        f.BtEditar.PerformClick()
        ' The row is found by the field id in column 1, and column 3 takes the value. The second
        ' BtEditar click saves it into ordemproddadosadd.
        Dim r As Integer = Enumerable.Range(1, f.C1F3.Rows.Count - 1).First(Function(i) CLng(f.C1F3(i, 1)) = idDado)
        f.C1F3(r, 3) = "2024/25"
        f.BtEditar.PerformClick()
        Assert.Equal("Editar", f.BtEditar.Text)
        Assert.Equal("2024/25", Valor("select ValorText from ordemproddadosadd where idOrdemProd = " & id & " and idDadosAdd = " & idDado))
        ' The field definition is removed at the end so it does not stay in dadosadd after this
        ' test.
        Executa("delete from dadosadd where idDadosAdd = " & idDado)
        f.Close()
    End Sub
End Class

Public Class BloqueiosTests

    <Fact>
    Public Sub NovoBloqueioGravaUmaLinhaPorMotivoMarcado()
        Prepara()
        Dim id As Long = NovaOP(1)
        ' Three motives exist but only idA and idB get checked, so the counts of 2 below show that
        ' unchecked motives write nothing.
        Dim idA As Long = Motivo(), idB As Long = Motivo(), idC As Long = Motivo()
        Dim f As New FrmOrdemProd
        f.Show()
        CarregaOP(f, id)
        f.TabControl1.SelectedIndex = 4
        vNivel = 3
        Assert.Contains("Usuario nao habilitado", ComDialogo(Sub() ClicaCelula(f.C1F4, 0, 0), Sub(d) d.Close(), "OK"))
        vNivel = 4
        ComDialogo(Sub() ClicaCelula(f.C1F4, 0, 0),
                   Sub(d)
                       Dim b As FrmBloqueio = d
                       For i As Integer = 1 To b.C1F1.Rows.Count - 1
                           ' Column 1 holds the motive id and column 0 the check box; rows start
                           ' at 1, after the header.
                           If CLng(b.C1F1(i, 1)) = idA OrElse CLng(b.C1F1(i, 1)) = idB Then b.C1F1.SetCellCheck(i, 0, C1.Win.C1FlexGrid.CheckEnum.Checked)
                       Next
                       b.TxtNotes.Text = "Lote suspeito"
                       b.Button1.PerformClick()
                   End Sub)
        Assert.Equal(2, CInt(Valor("select count(*) from bloqueios where IdOrdemProd = " & id & " and StatusBloqueio = 1 and Usuario = 'admin' and Notes = 'Lote suspeito' and IdMotivoBloqueio in (" & idA & "," & idB & ")")))
        Assert.Equal(2, CInt(Valor("select count(*) from bloqueios where IdOrdemProd = " & id)))
        ' Three grid rows are the header plus the two new blocks, and column 7 shows BLOQUEADO for
        ' status 1.
        Assert.Equal(3, f.C1F4.Rows.Count)
        Assert.Equal("BLOQUEADO", f.C1F4(1, 7))
        f.Close()
    End Sub

    <Fact>
    Public Sub AbrirBloqueioAlteraDesbloqueiaEExcluiSoSemPallet()
        Prepara()
        Dim id As Long = NovaOP(1)
        ' A bloqueiopallet row tied to the block is what makes the deletion below refuse until it
        ' is removed.
        Dim idBloq As Long = Insere("insert into bloqueios (DataHora, IdOrdemProd, IdMotivoBloqueio, Usuario, Notes, StatusBloqueio) values (now(), " & id & ", " & Motivo() & ", 'admin', 'antes', 1)")
        Executa("insert into bloqueiopallet (idBloqueio, DataHora, NumeroPallet) values (" & idBloq & ", now(), '000000000000000001')")
        Dim f As New FrmOrdemProd
        f.Show()
        CarregaOP(f, id)
        f.TabControl1.SelectedIndex = 4

        ' Alterar opens FrmBloqueio, whose notes replace the stored Notes and column 5 of the
        ' grid.
        Abre(f, Sub(c) c.RbAlterar.Checked = True, "depois")
        Assert.Equal("depois", Valor("select Notes from bloqueios where idBloqueio = " & idBloq))
        Assert.Equal("depois", f.C1F4(1, 5))

        vNivel = 3
        ' Level 3 is refused; at level 4 the pallet row still blocks the deletion and the block
        ' stays.
        Assert.Contains("Usuario nao habilitado", Abre(f, Sub(c) c.RbExcluir.Checked = True))
        vNivel = 4
        Assert.Contains("Impossivel cancelar", Abre(f, Sub(c) c.RbExcluir.Checked = True))
        Assert.NotNull(Valor("select idBloqueio from bloqueios where idBloqueio = " & idBloq))

        ' Desbloquear sets StatusBloqueio to 0, records the release notes and user, and the grid
        ' shows DESBLOQUEADO.
        Abre(f, Sub(c) c.RbDesbloquear.Checked = True, "liberado")
        Assert.Equal(0, CInt(Valor("select StatusBloqueio from bloqueios where idBloqueio = " & idBloq)))
        Assert.Equal("liberado", Valor("select NotesDesbloqueio from bloqueios where idBloqueio = " & idBloq))
        Assert.Equal("admin", Valor("select UsuarioDesbloqueio from bloqueios where idBloqueio = " & idBloq))
        Assert.Equal("DESBLOQUEADO", f.C1F4(1, 7))

        Executa("delete from bloqueiopallet where idBloqueio = " & idBloq)
        ' With the pallet row gone, deletion works and only the header row remains.
        Assert.Contains("Excluido", Abre(f, Sub(c) c.RbExcluir.Checked = True))
        Assert.Null(Valor("select idBloqueio from bloqueios where idBloqueio = " & idBloq))
        Assert.Equal(1, f.C1F4.Rows.Count)
        f.Close()
    End Sub

    ''' <summary>Clicks the first block row, picks an action in FrmChangeBloqueio and, when FrmBloqueio
    ''' opens, types the notes and confirms; returns the message boxes' texts. OK is posted so that the
    ''' dialogs it opens are answered outside the timer's tick.</summary>
    Private Function Abre(ByVal f As FrmOrdemProd, ByVal eptEscolha As Action(Of FrmChangeBloqueio), Optional ByVal eptNotas As String = "") As List(Of String)
        ' The handler can run twice per call: first for FrmChangeBloqueio, then for FrmBloqueio
        ' when the chosen action opens it. The Excluir calls pass no notes, so eptNotas defaults
        ' to an empty string.
        Return ComDialogo(Sub() ClicaCelula(f.C1F4, 1, 0),
                          Sub(d)
                              If TypeOf d Is FrmChangeBloqueio Then
                                  Dim c As FrmChangeBloqueio = d
                                  eptEscolha(c)
                                  c.BeginInvoke(Sub()
                                                    c.BtOk.PerformClick()
                                                    ' If OK was refused and the dialog is still showing,
                                                    ' BtSair closes it, so ComDialogo is not left
                                                    ' waiting on an open form.
                                                    If c.Visible Then c.BtSair.PerformClick()
                                                End Sub)
                              Else
                                  Dim b As FrmBloqueio = d
                                  b.TxtNotes.Text = eptNotas
                                  b.Button1.PerformClick()
                              End If
                          End Sub, "Yes", "OK")
    End Function

    <Fact>
    Public Sub DesbloqueioEmMassaLiberaSoOsMarcados()
        Prepara()
        Dim id As Long = NovaOP(1)
        Dim idM As Long = Motivo()
        ' b(2) declares three elements, 0 to 2. Block b(i) is stamped 3 - i minutes ago (b(0) 3,
        ' b(1) 2, b(2) 1), so the grid lists b(0) first, as the checks on rows 2 and 3 confirm.
        Dim b(2) As Long
        For i As Integer = 0 To 2
            b(i) = Insere("insert into bloqueios (DataHora, IdOrdemProd, IdMotivoBloqueio, StatusBloqueio) values (now() - interval " & (3 - i) & " minute, " & id & ", " & idM & ", 1)")
        Next
        Dim f As New FrmOrdemProd
        f.Show()
        CarregaOP(f, id)
        f.TabControl1.SelectedIndex = 4
        ' Column 8 is the selection cell; rows 1 and 2 mark b(0) and b(1), leaving b(2).
        ClicaCelula(f.C1F4, 1, 8)
        ClicaCelula(f.C1F4, 2, 8)
        ComDialogo(Sub() f.BtDesbloqueio.PerformClick(),
                   Sub(d)
                       Dim m As FrmDesbloqueioM = d
                       m.TxtNotes.Text = "liberados"
                       m.Button1.PerformClick()
                   End Sub)
        Assert.Equal(0, CInt(Valor("select StatusBloqueio from bloqueios where idBloqueio = " & b(0))))
        Assert.Equal("liberados", Valor("select NotesDesbloqueio from bloqueios where idBloqueio = " & b(1)))
        Assert.Equal(0, CInt(Valor("select StatusBloqueio from bloqueios where idBloqueio = " & b(1))))
        Assert.Equal(1, CInt(Valor("select StatusBloqueio from bloqueios where idBloqueio = " & b(2))))
        Assert.Equal("DESBLOQUEADO", f.C1F4(2, 7))
        Assert.Equal("BLOQUEADO", f.C1F4(3, 7))

        ' Row 1 is already released, so mixing it with the still-blocked row 3 is refused and b(2)
        ' keeps status 1.
        ClicaCelula(f.C1F4, 1, 8)
        ClicaCelula(f.C1F4, 3, 8)
        Assert.Contains("Selecionar somente os bloqueados", ComDialogo(Sub() f.BtDesbloqueio.PerformClick(), Sub(d) d.Close(), "OK"))
        Assert.Equal(1, CInt(Valor("select StatusBloqueio from bloqueios where idBloqueio = " & b(2))))
        f.Close()
    End Sub
End Class

Public Class LinhasProducaoTests

    <Fact>
    Public Sub LinhaEntraSemRepetirESaiSemOPAberta()
        Prepara()
        Dim vNome As String = "Linha " & Now.Ticks
        Dim f As New FrmOrdemProd
        f.Show()
        f.BtAdicionar.PerformClick()
        vNivel = 3
        ' Responde receives vNome for the dialog. Level 3 is refused and level 4 adds the line. A
        ' third attempt with the same name is refused with Ja existente, leaving one row.
        Assert.Contains("Usuario nao habilitado", ComDialogo(Sub() f.Button1.PerformClick(), Sub(d) Responde(d, vNome), "OK"))
        vNivel = 4
        ComDialogo(Sub() f.Button1.PerformClick(), Sub(d) Responde(d, vNome))
        Dim idL As Long = Valor("select idLinhaProd from linhaprod where Linha = '" & vNome & "'")
        Assert.Contains(f.CbLinhaProd.Items.Cast(Of CaricaCombo), Function(c) c.Valor.ToString = idL.ToString)
        Assert.Contains("Ja existente", ComDialogo(Sub() f.Button1.PerformClick(), Sub(d) Responde(d, vNome), "OK"))
        Assert.Equal(1, CInt(Valor("select count(*) from linhaprod where Linha = '" & vNome & "'")))

        ' An order with status 1 on the line blocks its deletion; once that order is set to status
        ' 3, the line can be deleted.
        Dim idOP As Long = NovaOP(1, ", idLinhaProd = " & idL)
        Seleciona(f.CbLinhaProd, idL)
        Assert.Contains("Impossivel cancelar", ComMsgBox(Sub() f.Button3.PerformClick(), "OK"))
        Assert.NotNull(Valor("select idLinhaProd from linhaprod where idLinhaProd = " & idL))

        Executa("update ordemprod set idStatusOP = 3 where idOrdemProd = " & idOP)
        Seleciona(f.CbLinhaProd, idL)
        ComMsgBox(Sub() f.Button3.PerformClick(), "OK")
        Assert.Null(Valor("select idLinhaProd from linhaprod where idLinhaProd = " & idL))
        f.Button2.PerformClick()
    End Sub
End Class

Public Class ProducaoDaOPTests

    <Fact>
    Public Sub AbasMostramEtiquetasEMateriaPrima()
        Prepara()
        Dim idP As Long = Insere("insert into produtos (Codigo, Descricao, QtEmbalagem) values ('TMP', 'Produto MP', 12)")
        Dim idM1 As Long = Insere("insert into materiaprima (Codigo, Descricao, UnidadeMis, ValorCusto) values ('MP1', 'Farinha', 'kg', 2)")
        Dim idM2 As Long = Insere("insert into materiaprima (Codigo, Descricao, UnidadeMis, ValorCusto) values ('MP2', 'Caixa', 'un', 1.5)")
        Executa("insert into produtocomposto (idProduto, idMateriaPrima, Quant) values (" & idP & "," & idM1 & ",0.5), (" & idP & "," & idM2 & ",1)")
        Dim id As Long = NovaOP(1, ", idProduto = " & idP & ", QtPrevista = 100, EmbalagemProd = 1")
        Dim idPal As Long = Insere("insert into pallet (RGPallet) values ('PLT" & id & "')")
        ' PRA is a minute older and has a pallet, while PRB has IdPallet 0. The labels tab
        ' therefore lists PRA first, with PLT in column 4, and PRB with an empty pallet cell.
        Executa("insert into producao (DataHora, Etiqueta, IdOrdemProd, IdPallet) values (now() - interval 1 minute, 'PRA" & id & "', " & id & ", " & idPal & "), (now(), 'PRB" & id & "', " & id & ", 0)")
        Dim f As New FrmOrdemProd
        f.Show()
        CarregaOP(f, id)

        f.TabControl1.SelectedIndex = 2
        Assert.Equal(3, f.C1F1.Rows.Count)
        Assert.Equal("PRA" & id, f.C1F1(1, 3))
        Assert.Equal("PLT" & id, f.C1F1(1, 4))
        Assert.Equal("PRB" & id, f.C1F1(2, 3))
        Assert.Equal("", f.C1F1(2, 4))

        f.TabControl1.SelectedIndex = 3
        Assert.Equal(3, f.C1F2.Rows.Count)
        Assert.Equal("MP1", f.C1F2(1, 2))
        ' Worked case: the figures match 100 planned times QtEmbalagem 12 = 1200 units. Farinha at
        ' 0.5 each needs 600, costing 600 × 2 = 1200. Caixa at 1 each needs 1200, costing 1200 ×
        ' 1.5 = 1800. The total is 3000.
        Assert.Equal(600.0, CDbl(f.C1F2(1, 5)))
        Assert.Equal(1200.0, CDbl(f.C1F2(1, 6)))
        Assert.Equal(1200.0, CDbl(f.C1F2(2, 5)))
        Assert.Equal(1800.0, CDbl(f.C1F2(2, 6)))
        ' Format with C2 uses the current culture, so the expected text follows the same currency
        ' format as the screen.
        Assert.Equal(Format(3000.0, "C2"), f.LblCustoTot.Text)
        f.Close()
    End Sub
End Class

Public Class RomaneioTests

    <Fact>
    Public Sub AdicionarPedeClienteECodigoERPUnico()
        Prepara()
        Dim vTicks As String = Now.Ticks.ToString
        ' A romaneio already holding CodigoERP DUP plus the ticks is what the duplicate check must
        ' find.
        Executa("insert into expedicao (NumeroRomaneio, CodigoERP, DataHora) values ('ROMDUP', 'DUP" & vTicks & "', now())")
        Dim idCli As Long = Insere("insert into clientes (CodigoERP, RazaoSocial, IsCliente) values ('C1', 'Cliente " & vTicks & "', 1)")
        Dim f As New FrmExpedicao
        ComMsgBox(Sub() f.Show(), "OK")
        f.BtAdicionar.PerformClick()
        ' The first Adicionar creates the row at once: its number is ROM plus the id in eight
        ' digits, and its status is 1.
        Dim idExp As Long = CLng(f.TxtCodigo.Text)
        Assert.Equal("ROM" & Format(idExp, "00000000"), f.TxtNumeroRom.Text)
        Assert.Equal(1, CInt(Valor("select idStatusExpedicao from expedicao where idExpedicao = " & idExp)))

        f.TxtCodERP.Text = "DUP" & vTicks
        ' Without a client the save is refused first, so the client check comes before the ERP
        ' code check.
        Assert.Contains("Selecionar Cliente", ComMsgBox(Sub() f.BtAdicionar.PerformClick(), "OK"))
        ComDialogo(Sub() f.BtPesquisar.PerformClick(),
                   Sub(d)
                       Dim c As FrmClientes = d
                       c.TxtDescriz.Text = "Cliente " & vTicks
                       ClicaCelula(c.C1F1, 1, 3)
                       c.Button1.PerformClick()
                   End Sub)
        Assert.Equal("C1 - Cliente " & vTicks, f.LblCliente.Text)
        ' With a client chosen, the duplicate code is refused and the button stays on Salvar,
        ' still in edit mode.
        Assert.Contains("Codigo ERP ja existente", ComMsgBox(Sub() f.BtAdicionar.PerformClick(), "OK"))
        Assert.Equal("Salvar", f.BtAdicionar.Text)

        Dim idTr As Long = Insere("insert into clientes (CodigoERP, RazaoSocial, IsTransportador) values ('T1', 'Transp " & vTicks & "', 1)")
        ComDialogo(Sub() f.BtCercaTrasnp.PerformClick(),
                   Sub(d)
                       Dim c As FrmClientes = d
                       c.TxtDescriz.Text = "Transp " & vTicks
                       ClicaCelula(c.C1F1, 1, 3)
                       c.Button1.PerformClick()
                   End Sub)
        f.TxtCodERP.Text = "ERP" & vTicks
        ' A fresh code saves the client, the transporter and the code, and the generated number is
        ' kept.
        ComMsgBox(Sub() f.BtAdicionar.PerformClick(), "OK")
        Assert.Equal("Adicionar", f.BtAdicionar.Text)
        Assert.Equal("ERP" & vTicks, Valor("select CodigoERP from expedicao where idExpedicao = " & idExp))
        Assert.Equal(idCli, CLng(Valor("select idClientes from expedicao where idExpedicao = " & idExp)))
        Assert.Equal(idTr, CLng(Valor("select idTransportador from expedicao where idExpedicao = " & idExp)))
        Assert.Equal("ROM" & Format(idExp, "00000000"), Valor("select NumeroRomaneio from expedicao where idExpedicao = " & idExp))
        ComMsgBox(Sub() f.Close(), "OK")
    End Sub

    <Fact>
    Public Sub EditarFinalizadoPedeNivel4EFicaNoLog()
        Prepara()
        Dim vNum As String = "ROMFIN" & Now.Ticks Mod 100000000
        Dim idExp As Long = Insere("insert into expedicao (NumeroRomaneio, idStatusExpedicao, DataHora) values ('" & vNum & "', 4, now())")
        Dim vLog As String = "select Descricao from logsoftware where Descricao = 'Alteracao de Ordem de expedicao ja finalizada: " & vNum & "' and usuario = 'admin'"
        Dim f As New FrmExpedicao
        ComMsgBox(Sub() f.Show(), "OK")
        CarregaRomaneio(f, idExp)
        vNivel = 3
        ' At level 3 the edit stays off and nothing is logged. At level 4 the status-4 warning is
        ' answered Yes, the screen enters edit mode and the log records the change.
        Assert.Contains("Usuario nao habilitado", ComMsgBox(Sub() f.BtEditar.PerformClick(), "Yes", "OK"))
        Assert.Equal("Editar", f.BtEditar.Text)
        Assert.Null(Valor(vLog))
        vNivel = 4
        Dim vMsg = ComMsgBox(Sub() f.BtEditar.PerformClick(), "Yes", "OK")
        Assert.Contains("Expedicao finalizada, Tem certeza que quer modificar?", vMsg)
        Assert.Equal("Salvar", f.BtEditar.Text)
        Assert.True(f.GroupBox1.Enabled)
        Assert.NotNull(Valor(vLog))
        ComMsgBox(Sub() f.Close(), "OK")
    End Sub
End Class


Public Class EstornoTests

    <Fact>
    Public Sub EstornoDevolveAEtiquetaAoEstoque()
        Prepara()
        Dim vRG As String = "EST" & Now.Ticks
        Dim vNum As String = "ROMEST" & Now.Ticks Mod 100000000
        Dim idP As Long = Insere("insert into produtos (Codigo, Descricao, SaldoEstoque) values ('TEST', 'Estorno', 5)")
        ' The label starts sold (Vendido 1) to a nonzero client, and the product's balance is 5.
        Executa("insert into producao (DataHora, Etiqueta, idProduto, Vendido, IdClientes) values (now(), '" & vRG & "', " & idP & ", 1, 7)")
        Dim idExp As Long = Insere("insert into expedicao (NumeroRomaneio, idStatusExpedicao, DataHora) values ('" & vNum & "', 1, now())")
        Dim idMov As Long = Insere("insert into expedicaomov (idExpedicao, DataHora, Etiqueta) values (" & idExp & ", now(), '" & vRG & "')")
        Dim f As New FrmExpedicao
        ComMsgBox(Sub() f.Show(), "OK")
        CarregaRomaneio(f, idExp)
        Assert.Equal(2, f.C1F1.Rows.Count)

        vNivel = 3
        ' Clicking the label's row asks for the reversal; level 3 is refused and the movement
        ' stays.
        Assert.Contains("Usuario nao habilitado", ComMsgBox(Sub() ClicaCelula(f.C1F1, 1, 0), "Yes", "OK"))
        Assert.NotNull(Valor("select idExpedicaoMov from expedicaomov where idExpedicaoMov = " & idMov))
        vNivel = 4
        ' At level 4 the reversal deletes the movement, clears Vendido and IdClientes, raises
        ' SaldoEstoque from 5 to 6 and logs the romaneio number.
        ComMsgBox(Sub() ClicaCelula(f.C1F1, 1, 0), "Yes", "OK")
        Assert.Null(Valor("select idExpedicaoMov from expedicaomov where idExpedicaoMov = " & idMov))
        Assert.Equal(0, CInt(Valor("select Vendido from producao where Etiqueta = '" & vRG & "'")))
        Assert.Equal(0, CInt(Valor("select IdClientes from producao where Etiqueta = '" & vRG & "'")))
        Assert.Equal(6.0, CDbl(Valor("select SaldoEstoque from produtos where idProduto = " & idP)))
        Assert.Equal(1, f.C1F1.Rows.Count)
        Assert.NotNull(Valor("select Descricao from logsoftware where Descricao = 'Estorno de expedicao do RG " & vRG & " - Numero Romaneio: " & vNum & "' and ValorA = 'Estorno'"))
        ComMsgBox(Sub() f.Close(), "OK")
    End Sub
End Class

Public Class ProdutosPrevistosTests

    <Fact>
    Public Sub ProdutoPorCodigoEntraESaiConformeStatusENivel()
        Prepara()
        Dim vCod As String = "PRV" & Now.Ticks Mod 1000000
        Dim vNum As String = "ROMPRV" & Now.Ticks Mod 100000000
        Dim idP As Long = Insere("insert into produtos (Codigo, Descricao, Unidade) values ('" & vCod & "', 'Previsto', 'cx')")
        Dim idExp As Long = Insere("insert into expedicao (NumeroRomaneio, idStatusExpedicao, DataHora) values ('" & vNum & "', 1, now())")
        Dim f As New FrmExpedicao
        ComMsgBox(Sub() f.Show(), "OK")
        CarregaRomaneio(f, idExp)
        f.TxtCodProd.Text = vCod
        ' Enter in TxtCodProd looks the product up and shows its code and description in
        ' LblCodProd.
        Tecla(f.TxtCodProd, Chr(13))
        Assert.Equal(vCod & " - Previsto", f.LblCodProd.Text)
        f.C1Quant.Value = 5
        ' Adding with quantity 5 writes one expedicaoproduto row and shows it in row 1 of C1F2.
        f.BtAddProduto.PerformClick()
        Assert.Equal(5.0, CDbl(Valor("select Quant from expedicaoproduto where idExpedicao = " & idExp & " and idProduto = " & idP)))
        Assert.Equal(2, f.C1F2.Rows.Count)
        Assert.Equal(vCod & " - Previsto", f.C1F2(1, 2))

        ' With status 4 loaded, removing the product is refused as finished. The status is then
        ' set back to 1 and the screen reloaded, so the level check can be reached.
        Executa("update expedicao set idStatusExpedicao = 4 where idExpedicao = " & idExp)
        CarregaRomaneio(f, idExp)
        Assert.Contains("Expedicao ja finalizada", ComMsgBox(Sub() ClicaCelula(f.C1F2, 1, 0), "Yes", "OK"))
        Executa("update expedicao set idStatusExpedicao = 1 where idExpedicao = " & idExp)
        CarregaRomaneio(f, idExp)
        vNivel = 3
        Assert.Contains("Usuario nao habilitado", ComMsgBox(Sub() ClicaCelula(f.C1F2, 1, 0), "Yes", "OK"))
        vNivel = 4
        Assert.NotNull(Valor("select idExpedicaoProduto from expedicaoproduto where idExpedicao = " & idExp))

        ' At level 4 the product leaves the romaneio, the grid keeps only its header and the log
        ' names the romaneio.
        ComMsgBox(Sub() ClicaCelula(f.C1F2, 1, 0), "Yes", "OK")
        Assert.Null(Valor("select idExpedicaoProduto from expedicaoproduto where idExpedicao = " & idExp))
        Assert.Equal(1, f.C1F2.Rows.Count)
        Assert.NotNull(Valor("select Descricao from logsoftware where Descricao = 'Estorno de produto na expedicao do Numero Romaneio: " & vNum & "'"))
        ComMsgBox(Sub() f.Close(), "OK")
    End Sub
End Class
