''' <summary>
''' Exercises the traceability, sales, stock, printer, terminal, utility and on-screen keyboard
''' screens against a real database, driving them only through their controls. Every test starts
''' with Prepara, then seeds rows with Insere (which returns the new id) or Executa, using a
''' clock-derived suffix n in every code. It then shows the form, sets filters, clicks buttons with
''' PerformClick, and checks grids, labels or columns read back through Valor. A dialog opened by a
''' click is handled by a ComDialogo callback that receives the open dialog. A message box is
''' answered through ComMsgBox, which returns the message text. Each form is shown before its
''' controls are set, and the end of the date period is pushed one minute ahead so rows stamped with
''' now() fall inside it.
''' </summary>
Public Class RastreabilidadeRelatorioTests

    ''' <summary>
    ''' Seeds one product, order and pallet with two live labels (2 and 3 kg) and one archived label
    ''' (4 kg). It then runs the simple report once per grouping choice and expects the live labels
    ''' summed into one row while the archived label stays in a row of its own.
    ''' </summary>
    <Fact>
    Public Sub SimplesAgrupaPorLotePalletEProdutoComOArquivo()
        Prepara()
        ' n has at most eight digits and is appended to every code and label, so rows left by
        ' earlier runs do not match this test's filters.
        Dim n As Long = Now.Ticks Mod 100000000
        Dim idP As Long = Insere("insert into produtos (Codigo, Descricao) values ('S" & n & "', 'Simples')")
        Dim idOp As Long = Insere("insert into ordemprod (NumeroOP, Lote, DataOP) values ('OPS" & n & "', 'LS" & n & "', now())")
        Dim idPal As Long = Insere("insert into pallet (RGPallet) values ('PLS" & n & "')")
        Executa("insert into producao (DataHora, Etiqueta, idProduto, IdOrdemProd, IdPallet, PesoBalanca) values (now(), 'SA" & n & "', " & idP & ", " & idOp & ", " & idPal & ", 2), (now(), 'SB" & n & "', " & idP & ", " & idOp & ", " & idPal & ", 3)")
        Executa("insert into producaoarc (DataHora, Etiqueta, idProduto, IdOrdemProd, IdPallet, PesoBalanca) values (now(), 'SC" & n & "', " & idP & ", " & idOp & ", " & idPal & ", 4)")

        Dim f As New FrmRastreabilidade
        f.Show()
        ' DtAl is the period's end; one minute ahead keeps the rows inserted with now() above
        ' inside it.
        f.DtAl.Value = Now.AddMinutes(1)
        Seleciona(f.CbProduto, idP)
        ' The archive table has to be chosen before the click, or the 4 kg label in producaoarc
        ' would not join the report.
        Seleciona(f.CbTabella, "producaoarc")
        f.CkSimples.Checked = True
        ' Keys are CbAgrupa items and values the Descricao each grouping yields. Lot grouping
        ' prefixes the lot, pallet grouping shows only the pallet code, and the empty key groups
        ' by product alone.
        Dim vEsperado As New Dictionary(Of String, String) From {{"Lote", "LS" & n & " - S" & n & " - Simples"}, {"Pallet", "PLS" & n}, {"", "S" & n & " - Simples"}}
        For Each vAgrupa In vEsperado
            f.CbAgrupa.SelectedItem = vAgrupa.Key
            f.Button2.PerformClick()
            ' One row from producao (2 labels) and one from the archive (1 label), never merged.
            Assert.Equal(3, f.C1F2.Rows.Count)
            Assert.Equal(vAgrupa.Value, f.C1F2(1, "Descricao"))
            Assert.Equal(vAgrupa.Value, f.C1F2(2, "Descricao"))
            ' Row 1 is the live group (Quant 2, Peso 2+3 = 5) and row 2 the archived label (4 kg).
            ' The total adds both sources: 3 labels and 2+3+4 = 9 kg, formatted with N2 so the
            ' separators follow the current culture.
            Assert.Equal(2, CInt(f.C1F2(1, "Quant")))
            Assert.Equal(4, CDbl(f.C1F2(2, "Peso")))
            Assert.Equal("Total: 3 (Peso Total: " & Format(9, "N2") & " Kg)", f.LblTotale.Text)
        Next
        ' DsRastSimples keeps the two grouped rows of the last pass, one per source table.
        Assert.Equal(2, f.DsRastSimples.Tables(0).Rows.Count)
        f.Close()
    End Sub

    ''' <summary>
    ''' Checks that the archive table list follows the chosen product and that only the selected
    ''' archive table feeds the detailed report.
    ''' </summary>
    <Fact>
    Public Sub TabelaDeArquivoEscolhidaEntraNoDetalhado()
        Prepara()
        Dim n As Long = Now.Ticks Mod 100000000
        Dim idP As Long = Insere("insert into produtos (Codigo, Descricao) values ('A" & n & "', 'Arquivo')")
        ' Conferido = 1 is what the Leitura column later shows as "Sim".
        Executa("insert into producaoarc (DataHora, Etiqueta, idProduto, Conferido) values (now(), 'ARC" & n & "', " & idP & ", 1)")
        Executa("insert into producaoarct (DataHora, Etiqueta, idProduto) values (now(), 'ART" & n & "', " & idP & ")")

        Dim f As New FrmRastreabilidade
        f.Show()
        f.DtAl.Value = Now.AddMinutes(1)
        Seleciona(f.CbProduto, idP)
        ' Choosing the product alone is enough to preselect producaoarc in CbTabella.
        Assert.Equal("producaoarc", CType(f.CbTabella.SelectedItem, CaricaCombo).Valor)
        Dim vTabelas = f.CbTabella.Items.Cast(Of CaricaCombo).Select(Function(c) c.Valor.ToString).ToList
        Assert.Contains("producaoarc", vTabelas)
        Assert.Contains("producaoarct", vTabelas)

        Seleciona(f.CbTabella, "producaoarc")
        f.Button2.PerformClick()
        ' Two rows are the header plus the one label of the chosen table. The label in the other
        ' archive table must not appear.
        Assert.Equal(2, f.C1F1.Rows.Count)
        Assert.Equal("ARC" & n, f.C1F1(1, "RG"))
        Assert.Equal("Sim", f.C1F1(1, "Leitura"))

        Seleciona(f.CbTabella, "producaoarct")
        f.Button2.PerformClick()
        Assert.Equal(2, f.C1F1.Rows.Count)
        Assert.Equal("ART" & n, f.C1F1(1, "RG"))
        f.Close()
    End Sub

    ''' <summary>
    ''' Checks the lot lookup dialog: the chosen lot filters the report, and with the period option
    ''' on, an older lot is not offered.
    ''' </summary>
    <Fact>
    Public Sub CercaLoteEscolheOLoteQueFiltraORelatorio()
        Prepara()
        Dim n As Long = Now.Ticks Mod 100000000
        Dim idP As Long = Insere("insert into produtos (Codigo, Descricao) values ('L" & n & "', 'Por lote')")
        ' Two lots are dated today and one ten days back; only LA and LB get production labels.
        Dim idA As Long = Insere("insert into ordemprod (Lote, DataOP) values ('LA" & n & "', now())")
        Dim idB As Long = Insere("insert into ordemprod (Lote, DataOP) values ('LB" & n & "', now())")
        Insere("insert into ordemprod (Lote, DataOP) values ('LC" & n & "', now() - interval 10 day)")
        Executa("insert into producao (DataHora, Etiqueta, idProduto, IdOrdemProd) values (now(), 'LTA" & n & "', " & idP & ", " & idA & "), (now(), 'LTB" & n & "', " & idP & ", " & idB & ")")

        Dim f As New FrmRastreabilidade
        f.Show()
        f.DtAl.Value = Now.AddMinutes(1)
        Seleciona(f.CbProduto, idP)
        ' The first action opens FrmCercaLote through Button5, and the second receives the dialog.
        ' Typing the lot filters its grid, clicking row 1 picks it and Button2 confirms.
        ComDialogo(Sub() f.Button5.PerformClick(),
                   Sub(d)
                       Dim c As FrmCercaLote = d
                       c.TxtLote.Text = "LA" & n
                       ClicaCelula(c.C1F1, 1, 1)
                       c.Button2.PerformClick()
                   End Sub)
        ' The picked lot lands in TxtOP, which narrows the detailed report to the single LTA
        ' label.
        Assert.Equal("LA" & n, f.TxtOP.Text)
        f.Button2.PerformClick()
        Assert.Equal(2, f.C1F1.Rows.Count)
        Assert.Equal("LTA" & n, f.C1F1(1, "RG"))

        ' Limited to the period, the old lot is not offered; Cancelar keeps the chosen lot.
        f.CkDataSel.Checked = True
        Dim vLinhas As Integer
        ComDialogo(Sub() f.Button5.PerformClick(),
                   Sub(d)
                       Dim c As FrmCercaLote = d
                       c.TxtLote.Text = "LC" & n
                       ' The row count is read inside the callback, before Button1 closes the
                       ' dialog. A count of 1 is only the header, since LC is ten days old.
                       vLinhas = c.C1F1.Rows.Count
                       c.Button1.PerformClick()
                   End Sub)
        Assert.Equal(1, vLinhas)
        Assert.Equal("LA" & n, f.TxtOP.Text)
        f.Close()
    End Sub
End Class

''' <summary>
''' Tests for FrmRastreabilidadeRG's three tabs: single label lookup, blocks by O.P. and pallet
''' status from the mecalux table.
''' </summary>
Public Class RastreabilidadeRGTests

    ''' <summary>
    ''' Looks up one live label and checks its property rows, the pallet ZPL, the block list at the
    ''' end and the export file. It then looks up a label found only in the archive and one that
    ''' does not exist.
    ''' </summary>
    <Fact>
    Public Sub RGMostraProducaoOPPalletEBloqueiosEExporta()
        Prepara()
        Dim n As Long = Now.Ticks Mod 100000000
        Dim idP As Long = Insere("insert into produtos (Codigo, Descricao, Descricao2) values ('G" & n & "', 'Produto RG', ' 1kg')")
        Dim idMot As Long = Insere("insert into motivosbloqueio (CodBloqueio, Descricao) values (77, 'Umidade')")
        Dim idOp As Long = Insere("insert into ordemprod (NumeroOP, DataOP, Utente, LiderProd, idStatusOP, QuantPallet, idProduto) values ('OPG" & n & "', now(), 'planej', 'Ana', 2, 40, " & idP & ")")
        Dim idPal As Long = Insere("insert into pallet (RGPallet, ScriptZPL) values ('PLG" & n & "', '^XA^FDPL^XZ')")
        Executa("insert into producao (DataHora, Etiqueta, idProduto, IdOrdemProd, IdPallet, PesoBalanca, Conferido, LoteProd, VencProd, Utente) values (now(), 'RG" & n & "', " & idP & ", " & idOp & ", " & idPal & ", 12.345, 1, 'LG" & n & "', '31/12/2030', 'oper')")
        Executa("insert into producaoarc (DataHora, Etiqueta, idProduto, LoteProd) values (now(), 'RGA" & n & "', " & idP & ", 'LGA" & n & "')")
        Executa("insert into bloqueios (DataHora, IdOrdemProd, IdMotivoBloqueio, Usuario) values (now(), " & idOp & ", " & idMot & ", 'qualidade')")

        Dim f As New FrmRastreabilidadeRG
        f.Show()
        f.TxtRG.Text = "RG" & n
        ' Pressing Enter (Chr(13)) in TxtRG starts the lookup, as Button2 does further down.
        Tecla(f.TxtRG, Chr(13))
        ' Maps each data row, skipping header row 0, to its caption in column 1. vValor then reads
        ' column 2 by caption instead of by a fixed row number.
        Dim vLinhas = Enumerable.Range(1, f.C1F1.Rows.Count - 1).ToDictionary(Function(r) r, Function(r) CStr(f.C1F1(r, 1)))
        Dim vValor = Function(t As String) f.C1F1(vLinhas.First(Function(l) l.Value = t).Key, 2)
        Assert.Equal("RG" & n, vValor("RG Produto"))
        Assert.Equal("SIM", vValor("Conferido"))
        ' N3 keeps all three decimals of 12.345 and uses the current culture's separator.
        Assert.Equal(Format(12.345, "N3"), vValor("Peso Balanca"))
        Assert.Equal("31/12/2030", vValor("Vencimento"))
        Assert.Equal("LG" & n, vValor("Lote"))
        ' Descricao2 was stored with a leading space (' 1kg'), which supplies the single space
        ' before "1kg".
        Assert.Equal("G" & n & " - Produto RG 1kg", vValor("Produto"))
        Assert.Equal("OPG" & n, vValor("Numero O.P."))
        ' The test expects idStatusOP 2 to be shown as "2 - Em Producao".
        Assert.Equal("2 - Em Producao", vValor("Status OP."))
        Assert.Equal("PLG" & n, vValor("RG Pallet"))
        Dim rPallet As Integer = vLinhas.First(Function(l) l.Value = "RG Pallet").Key
        ' The pallet's ScriptZPL is expected in column 4 of the RG Pallet row.
        Assert.Equal("^XA^FDPL^XZ", f.C1F1(rPallet, 4))
        Dim rUltima As Integer = f.C1F1.Rows.Count - 1
        ' Blocks come last: a BLOQUEIOS heading row, then one row per block with code and reason
        ' in column 2 and user in column 3.
        Assert.Equal("BLOQUEIOS", f.C1F1(rUltima - 1, 1))
        Assert.Equal("77 Umidade", f.C1F1(rUltima, 2))
        Assert.Equal("qualidade", f.C1F1(rUltima, 3))

        ' ArquivoDialogo is the path the export writes to. Deleting it first (File.Delete does
        ' nothing if the file is absent) makes ReadAllText read only what this click wrote.
        ArquivoDialogo = IO.Path.Combine(IO.Path.GetTempPath(), "rg_teste.xls")
        IO.File.Delete(ArquivoDialogo)
        ' The export ends with a message box, answered through ComMsgBox.
        ComMsgBox(Sub() f.Button4.PerformClick())
        Dim vTexto As String = IO.File.ReadAllText(ArquivoDialogo)
        Assert.Contains("RG" & n, vTexto)
        Assert.Contains("PLG" & n, vTexto)
        Assert.Contains("77 Umidade", vTexto)

        ' A label only in the archive is found there; an unknown one is reported.
        f.TxtRG.Text = "RGA" & n
        f.Button2.PerformClick()
        Assert.Equal("RGA" & n, f.C1F1(1, 2))
        ' The archived lot LGA is searched in all of column 2, not at a fixed row.
        Assert.Contains(Enumerable.Range(1, f.C1F1.Rows.Count - 1), Function(r) CStr(f.C1F1(r, 2)) = "LGA" & n)
        f.TxtRG.Text = "RGX" & n
        f.Button2.PerformClick()
        ' An unknown label gives three rows, with NAO ENCONTRADO in column 2 of row 2.
        Assert.Equal(3, f.C1F1.Rows.Count)
        Assert.Equal("NAO ENCONTRADO", f.C1F1(2, 2))
        f.Close()
    End Sub

    ''' <summary>
    ''' Seeds an O.P. dated ten days ago with a block made today on one pallet, then checks both
    ''' date bases and both block types.
    ''' </summary>
    <Fact>
    Public Sub BloqueiosPorCaixasEPorPallets()
        Prepara()
        Dim n As Long = Now.Ticks Mod 100000000
        Dim idP As Long = Insere("insert into produtos (Codigo, Descricao, Descricao2) values ('B" & n & "', 'Bloqueado', 'cx')")
        Dim idMot As Long = Insere("insert into motivosbloqueio (CodBloqueio, Descricao) values (78, 'Peso baixo')")
        Dim idOp As Long = Insere("insert into ordemprod (NumeroOP, Lote, DataOP, idProduto) values ('OPB" & n & "', 'LB" & n & "', now() - interval 10 day, " & idP & ")")
        Dim idBlq As Long = Insere("insert into bloqueios (DataHora, IdOrdemProd, IdMotivoBloqueio, Usuario) values (now(), " & idOp & ", " & idMot & ", 'qualidade')")
        Executa("insert into bloqueiopallet (idBloqueio, DataHora, NumeroPallet) values (" & idBlq & ", now(), 'NP" & n & "')")

        Dim f As New FrmRastreabilidadeRG
        f.Show()
        ' Tab index 1 holds the block report; DtAl is its period end.
        f.TabControl1.SelectedIndex = 1
        f.DtAl.Value = Now.AddMinutes(1)
        f.TxtNumeroOP.Text = "OPB" & n
        Assert.Equal("Bloqueios por Caixas", f.CbTipo.Text)
        ' By O.P. date (the default) the 10-day-old order is outside today's period.
        f.Button1.PerformClick()
        Assert.Equal(1, f.C1F2.Rows.Count)

        ' Switching to block date finds today's block: the header plus one row. For blocks by
        ' boxes, column 2 stays empty, and the product text joins Codigo, Descricao and
        ' Descricao2.
        f.RbDataBloqueio.Checked = True
        f.Button1.PerformClick()
        Assert.Equal(2, f.C1F2.Rows.Count)
        Assert.Equal("B" & n & " - Bloqueado cx", f.C1F2(1, 3))
        Assert.Equal("78 - Peso baixo", f.C1F2(1, 4))
        Assert.Equal("OPB" & n, f.C1F2(1, 5))
        Assert.Equal("LB" & n, f.C1F2(1, 6))
        Assert.True(String.IsNullOrEmpty(CStr(f.C1F2(1, 2))))

        ' Index 1 lists blocks by pallet: column 2 now holds NumeroPallet, while the reason and
        ' lot columns keep their content.
        f.CbTipo.SelectedIndex = 1
        f.Button1.PerformClick()
        Assert.Equal(2, f.C1F2.Rows.Count)
        Assert.Equal("NP" & n, f.C1F2(1, 2))
        Assert.Equal("78 - Peso baixo", f.C1F2(1, 4))
        Assert.Equal("LB" & n, f.C1F2(1, 6))
        f.Close()
    End Sub

    ''' <summary>
    ''' Seeds three mecalux rows for one lot with different StaStatus and a block on one of them,
    ''' then checks status texts, block detail and each status filter.
    ''' </summary>
    <Fact>
    Public Sub MecaluxPorStatusComDetalheDoBloqueio()
        Prepara()
        Dim n As Long = Now.Ticks Mod 100000000
        Dim idP As Long = Insere("insert into produtos (Codigo, Descricao) values ('M" & n & "', 'Mecalux')")
        Dim idMot As Long = Insere("insert into motivosbloqueio (CodBloqueio, Descricao) values (79, 'Contaminado')")
        Dim idOp As Long = Insere("insert into ordemprod (NumeroOP, DataOP) values ('OPM" & n & "', now())")
        Dim idBlq As Long = Insere("insert into bloqueios (DataHora, IdOrdemProd, IdMotivoBloqueio, Usuario, StatusBloqueio) values (now(), " & idOp & ", " & idMot & ", 'qualidade', 1)")
        ' Same lot for all three rows: BLQ_QUALITY (30 CX) here, then an empty and a null
        ' StaStatus below.
        Dim idBlqM As Long = Insere("insert into mecalux (DataHora, Quant, UM, Lote, Codigo, StaStatus) values (now(), 30, 'CX', 'LM" & n & "', 'M" & n & "', 'BLQ_QUALITY')")
        Executa("insert into mecalux (DataHora, Quant, UM, Lote, Codigo, StaStatus) values (now(), 20, 'CX', 'LM" & n & "', 'M" & n & "', ''), (now(), 10, 'CX', 'LM" & n & "', 'M" & n & "', null)")
        ' LPAD pads the mecalux id to 18 zeros-filled digits, e.g. id 42 becomes
        ' "000000000000000042". PadLeft rebuilds that value below, and only this row shows the
        ' block detail in column 8.
        Executa("insert into bloqueiopallet (idBloqueio, DataHora, NumeroPallet) values (" & idBlq & ", now(), LPAD(" & idBlqM & ", 18, 0))")

        Dim f As New FrmRastreabilidadeRG
        f.Show()
        f.TabControl1.SelectedIndex = 2
        f.DtAlP.Value = Now.AddMinutes(1)
        f.TxtLoteP.Text = "LM" & n
        f.Button8.PerformClick()
        ' Header plus three rows, with the statuses in insertion order: Bloqueado, Liberado and
        ' Serial Inutilizado.
        Assert.Equal(4, f.C1F3.Rows.Count)
        Assert.Equal(idBlqM.ToString.PadLeft(18, "0"c), f.C1F3(1, 2))
        ' No Descricao2 was given here, which leaves the trailing space after the description.
        Assert.Equal("M" & n & " Mecalux ", f.C1F3(1, 3))
        Assert.Equal(New String() {"Bloqueado", "Liberado", "Serial Inutilizado"}, Enumerable.Range(1, 3).Select(Function(r) CStr(f.C1F3(r, 5))).ToArray)
        Dim vBloqueio As String = f.C1F3(1, 8)
        Assert.StartsWith("Status: BLOQUEADO" & vbNewLine, vBloqueio)
        Assert.Contains("Usuario Bloqueio: qualidade" & vbNewLine, vBloqueio)
        Assert.Contains("Bloqueio: 79 - Contaminado" & vbNewLine, vBloqueio)
        Assert.True(String.IsNullOrEmpty(CStr(f.C1F3(2, 8))))

        ' Each CbTipoPallet value leaves exactly one row. The item "null" picks the null StaStatus
        ' row, which is why the last pass shows Serial Inutilizado.
        For Each vStatus In {"BLQ_QUALITY", "", "null"}
            Seleciona(f.CbTipoPallet, vStatus)
            f.Button8.PerformClick()
            Assert.Equal(2, f.C1F3.Rows.Count)
        Next
        Assert.Equal("Serial Inutilizado", f.C1F3(1, 5))
        f.Close()
    End Sub
End Class

''' <summary>
''' Covers the sales report by production date and ReportVendas_DataExp by sale date, both filtered
''' by product and client.
''' </summary>
Public Class ReportVendasTests

    <Fact>
    Public Sub PorDataDeProducaoDetalhadoEAgrupadoPorCliente()
        Prepara()
        Dim n As Long = Now.Ticks Mod 100000000
        Dim idP As Long = Vendas(n, "now()")

        Dim f As New FrmReportVendas
        f.Show()
        f.DtAl.Value = Now.AddMinutes(1)
        Seleciona(f.CbProduto, idP)
        f.Button2.PerformClick()
        ' Header plus VA, VB and VC, before any client is chosen.
        Assert.Equal(4, f.C1F1.Rows.Count)

        ' Client A keeps VA (10 kg) and VC (5 kg): 2 labels and 15 kg. Grid order is not fixed, so
        ' the labels are sorted before comparing.
        EscolheCliente(f.BtPesquisar, "CA" & n)
        Assert.Equal("CA" & n & " - Cliente A", f.LblCliente.Text)
        f.Button2.PerformClick()
        Assert.Equal(3, f.C1F1.Rows.Count)
        Assert.Equal(New String() {"VA" & n, "VC" & n}, Enumerable.Range(1, 2).Select(Function(r) CStr(f.C1F1(r, "Etiqueta"))).OrderBy(Function(s) s).ToArray)
        Assert.Equal("CA" & n & " - Cliente A", f.C1F1(1, "Cliente"))
        Assert.Equal("OEA" & n, f.C1F1(1, "NumeroOE"))
        Assert.Equal("Total: 2 (Peso Total: " & Format(15, "N2") & " Kg)", f.LblTotale.Text)

        f.CkSimples.Checked = True
        f.Button2.PerformClick()
        ' One row per half of the UNION (archive and live production).
        Assert.Equal(3, f.C1F2.Rows.Count)
        For r As Integer = 1 To 2
            Assert.Equal("OEA" & n, f.C1F2(r, 2))
            Assert.Equal("CA" & n & " - Cliente A", f.C1F2(r, 3))
            Assert.Equal("V" & n & " - Vendido", f.C1F2(r, 4))
        Next
        ' The 15 kg are split between the live and archived rows, so only their sum is checked.
        Assert.Equal(15, CDbl(f.C1F2(1, 5)) + CDbl(f.C1F2(2, 5)))
        Assert.Equal("Total: 2 (Peso Total: " & Format(15, "N2") & " Kg)", f.LblTotale.Text)

        f.CbAgrupa.SelectedItem = "Lote"
        f.Button2.PerformClick()
        ' Grouping by lot renames the row 0 caption of column 3 to Lote.
        Assert.Equal("Lote", f.C1F2(0, 3))
        Assert.Equal("LV" & n, f.C1F2(1, 3))
        f.Close()
    End Sub

    <Fact>
    Public Sub PorDataDaVendaMostraDadosDoClienteEStatusDoRomaneio()
        Prepara()
        Dim n As Long = Now.Ticks Mod 100000000
        ' Production is ten days old while estoquevendido rows are stamped now(), which separates
        ' the two date bases.
        Dim idP As Long = Vendas(n, "now() - interval 10 day")

        ' Produced 10 days ago: outside today's period by production date.
        Dim p As New FrmReportVendas
        p.Show()
        p.DtAl.Value = Now.AddMinutes(1)
        Seleciona(p.CbProduto, idP)
        p.Button2.PerformClick()
        Assert.Equal(1, p.C1F1.Rows.Count)
        p.Close()

        ' This form filters by sale date, so the same labels are found today.
        Dim f As New ReportVendas_DataExp
        f.Show()
        f.DtAl.Value = Now.AddMinutes(1)
        Seleciona(f.CbProduto, idP)
        EscolheCliente(f.BtPesquisar, "CA" & n)
        f.Button2.PerformClick()
        Assert.Equal(3, f.C1F1.Rows.Count)
        Assert.Equal("Total: 2 (Peso Total: " & Format(15, "N2") & " Kg)", f.LblTotale.Text)

        f.CkSimples.Checked = True
        f.Button2.PerformClick()
        Assert.Equal(3, f.C1F2.Rows.Count)
        ' The client cell spans four lines: code and name, CNPJ and IE, Logradouro with Numero,
        ' then city and UF.
        Dim vCliente As String = "CA" & n & " - Cliente A" & vbNewLine & "CNPJ: 12345678000190  IE: 1122" & vbNewLine & "Endereço: Rua Um, 10" & vbNewLine & "Cidade: Campinas - UF: SP"
        For r As Integer = 1 To 2
            ' Expedition code, then its status text; the test expects status 2 to read "Aprovada".
            Assert.Equal("OEA" & n & vbNewLine & "Aprovada", f.C1F2(r, 2))
            Assert.Equal(vCliente, f.C1F2(r, 3))
        Next
        Assert.Equal("Total: 2 (Peso Total: " & Format(15, "N2") & " Kg)", f.LblTotale.Text)

        f.CbAgrupa.SelectedItem = "Cliente"
        f.Button2.PerformClick()
        ' Grouping by client drops the "code - " prefix. Substring skips ("CA" & n & " - ").Length
        ' characters, leaving "Cliente A" and the detail lines.
        Assert.Equal(vCliente.Substring(("CA" & n & " - ").Length), f.C1F2(1, 3))
        f.Close()
    End Sub

    ''' <summary>A product shipped as three labels: VA (live) and VC (archive) to client A, VB to client B.</summary>
    Private Function Vendas(ByVal n As Long, ByVal eptProducao As String) As Long
        ' eptProducao is spliced into the SQL as written, so it moves only production timestamps.
        ' The estoquevendido rows always get now().
        Dim idP As Long = Insere("insert into produtos (Codigo, Descricao) values ('V" & n & "', 'Vendido')")
        Dim idOp As Long = Insere("insert into ordemprod (NumeroOP, Lote, DataOP) values ('OPV" & n & "', 'LV" & n & "', now())")
        Dim idA As Long = Insere("insert into clientes (CodigoERP, RazaoSocial, CNPJ, IE, Logradouro, Numero, Cidade, UF, IsCliente) values ('CA" & n & "', 'Cliente A', '12345678000190', '1122', 'Rua Um', '10', 'Campinas', 'SP', 1)")
        Dim idB As Long = Insere("insert into clientes (CodigoERP, RazaoSocial, IsCliente) values ('CB" & n & "', 'Cliente B', 1)")
        ' OEA (status 2) and OEB (status 1) belong to different clients; only client A has
        ' document and address data.
        Dim idExpA As Long = Insere("insert into expedicao (CodigoERP, idClientes, idStatusExpedicao) values ('OEA" & n & "', " & idA & ", 2)")
        Dim idExpB As Long = Insere("insert into expedicao (CodigoERP, idClientes, idStatusExpedicao) values ('OEB" & n & "', " & idB & ", 1)")
        Executa("insert into producao (DataHora, Etiqueta, idProduto, IdOrdemProd, Conferido) values (" & eptProducao & ", 'VA" & n & "', " & idP & ", " & idOp & ", 1), (" & eptProducao & ", 'VB" & n & "', " & idP & ", " & idOp & ", 1)")
        Executa("insert into producaoarc (DataHora, Etiqueta, idProduto, IdOrdemProd, Conferido) values (" & eptProducao & ", 'VC" & n & "', " & idP & ", " & idOp & ", 1)")
        Executa("insert into estoquevendido (Etiqueta, idProduto, DataHora, Peso, IdExpedicao) values ('VA" & n & "', " & idP & ", now(), 10, " & idExpA & "), ('VC" & n & "', " & idP & ", now(), 5, " & idExpA & "), ('VB" & n & "', " & idP & ", now(), 7, " & idExpB & ")")
        Return idP
    End Function

    ''' <summary>Picks a client in FrmClientes (opened by the report's button) by its ERP code.</summary>
    Private Sub EscolheCliente(ByVal eptBotao As Button, ByVal eptCodigo As String)
        ' Typing the ERP code into TxtDescriz filters FrmClientes. Clicking cell (1, 3) selects
        ' the first match, and Button1 confirms it back to the report.
        ComDialogo(Sub() eptBotao.PerformClick(),
                   Sub(d)
                       Dim c As FrmClientes = d
                       c.TxtDescriz.Text = eptCodigo
                       ClicaCelula(c.C1F1, 1, 3)
                       c.Button1.PerformClick()
                   End Sub)
    End Sub
End Class

''' <summary>
''' Checks the simple stock report for each grouping, with live and archived labels kept in separate
''' rows.
''' </summary>
Public Class ReportEstoqueSimplesTests

    <Fact>
    Public Sub SimplesAgrupaPorLotePalletEProduto()
        Prepara()
        Dim n As Long = Now.Ticks Mod 100000000
        Dim idP As Long = Insere("insert into produtos (Codigo, Descricao) values ('E" & n & "', 'Estocado')")
        Dim idOp As Long = Insere("insert into ordemprod (NumeroOP, Lote, DataOP) values ('OPE" & n & "', 'LE" & n & "', now())")
        Dim idPal As Long = Insere("insert into pallet (RGPallet) values ('PLE" & n & "')")
        Dim idL As Long = Insere("insert into locales (Locale) values ('Camara " & n & "')")
        Executa("insert into producao (DataHora, Etiqueta, idProduto, IdOrdemProd, Conferido) values (now(), 'EA" & n & "', " & idP & ", " & idOp & ", 1), (now(), 'EB" & n & "', " & idP & ", " & idOp & ", 1)")
        Executa("insert into producaoarc (DataHora, Etiqueta, idProduto, IdOrdemProd, Conferido) values (now(), 'EC" & n & "', " & idP & ", " & idOp & ", 1)")
        ' EA 10 kg and EB 5 kg are live and EC 2 kg archived, all on one pallet and locale: 3
        ' labels, 15 + 2 = 17 kg.
        Executa("insert into estoque (Etiqueta, IdLocale, IdProduto, DataHora, Peso, IdPallet) values ('EA" & n & "', " & idL & ", " & idP & ", now(), 10, " & idPal & "), ('EB" & n & "', " & idL & ", " & idP & ", now(), 5, " & idPal & "), ('EC" & n & "', " & idL & ", " & idP & ", now(), 2, " & idPal & ")")

        Dim f As New FrmReportEstoque
        f.Show()
        f.DtAl.Value = Now.AddMinutes(1)
        Seleciona(f.CbProduto, idP)
        f.CkSimples.Checked = True
        ' Unlike the traceability report, pallet grouping here also appends code and description.
        Dim vEsperado As New Dictionary(Of String, String) From {{"Lote", "LE" & n & " - E" & n & " - Estocado"}, {"Pallet", "PLE" & n & " - E" & n & " - Estocado"}, {"", "E" & n & " - Estocado"}}
        For Each vAgrupa In vEsperado
            f.CbAgrupa.SelectedItem = vAgrupa.Key
            f.Button2.PerformClick()
            ' The live and the archived labels are grouped apart: rows of 15 kg (2) and 2 kg (1).
            Assert.Equal(3, f.C1F2.Rows.Count)
            Assert.Equal(vAgrupa.Value, f.C1F2(1, 2))
            Assert.Equal(vAgrupa.Value, f.C1F2(2, 2))
            Assert.Equal("Camara " & n, f.C1F2(1, 3))
            ' Row order is not fixed, so the two weights are sorted before comparing with 2 and
            ' 15.
            Assert.Equal(New Double() {2, 15}, {CDbl(f.C1F2(1, 4)), CDbl(f.C1F2(2, 4))}.OrderBy(Function(x) x).ToArray)
            Assert.Equal("Total: 3 (Peso Total: " & Format(17, "N2") & " Kg)", f.LblTotale.Text)
        Next
        Assert.Equal(2, f.DsEstoqueS.Tables(0).Rows.Count)
        f.Close()
    End Sub
End Class

''' <summary>
''' Creates, validates, edits and deletes a printer, and checks that a printer referenced by a
''' terminal cannot be deleted.
''' </summary>
Public Class ImpressorasTests

    <Fact>
    Public Sub AdicionarEditarEExcluirSoSemTerminal()
        Prepara()
        Dim f As New FrmPrinters
        f.Show()
        ' Button3 inserts a printer of type Rede and selects it in ListBox1. BtSalvar reads Salvar
        ' while the record is being edited.
        f.Button3.PerformClick()
        Dim idPr As Long = CType(f.ListBox1.SelectedItem, CaricaCombo).Valor
        Assert.Equal("Rede", Valor("select TipoPrinter from printers where idPrinter = " & idPr))
        Assert.Equal("Salvar", f.BtSalvar.Text)

        f.TxtNome.Text = "Zebra " & idPr
        f.TxtIpBalanca.Text = ""
        ' An empty IP stops the save: the message is answered with OK, and Nome stays null in the
        ' row.
        Dim vMsg = ComMsgBox(Sub() f.BtSalvar.PerformClick(), "OK")
        Assert.Contains("Digitar um IP", vMsg)
        Assert.True(IsDBNull(Valor("select Nome from printers where idPrinter = " & idPr)))

        f.TxtIpBalanca.Text = "10.0.0.9"
        f.TxtPortaBalanca.Text = "9100"
        ' The single quotes check that the notes reach the database unchanged.
        f.TxtNotas.Text = "Linha 'A'"
        f.BtSalvar.PerformClick()
        ' A successful save flips the button to Editar; the next click re-enables editing before
        ' the following save.
        Assert.Equal("Editar", f.BtSalvar.Text)
        Assert.Equal("Zebra " & idPr, Valor("select Nome from printers where idPrinter = " & idPr))
        Assert.Equal("10.0.0.9", Valor("select IP from printers where idPrinter = " & idPr))
        Assert.Equal(9100, CInt(Valor("select Porta from printers where idPrinter = " & idPr)))
        Assert.Equal("Linha 'A'", Valor("select Notas from printers where idPrinter = " & idPr))

        f.BtSalvar.PerformClick()
        ' The serial option stores TipoPrinter Windows, and an empty port is stored as 0.
        f.RbBalancaSerial.Checked = True
        f.TxtPortaBalanca.Text = ""
        f.BtSalvar.PerformClick()
        Assert.Equal("Windows", Valor("select TipoPrinter from printers where idPrinter = " & idPr))
        Assert.Equal(0, CInt(Valor("select Porta from printers where idPrinter = " & idPr)))

        ' An opcoesform row pointing at the printer through idPrinter2 makes Button4 refuse. Once
        ' it is removed, Button4 deletes with no prompt and no row is found.
        Dim idT As Long = Insere("insert into opcoesform (Nome, idPrinter2) values ('Usa impressora', " & idPr & ")")
        vMsg = ComMsgBox(Sub() f.Button4.PerformClick(), "OK")
        Assert.Contains("Impossivel excluir impressora em uso na linha", vMsg)
        Assert.NotNull(Valor("select idPrinter from printers where idPrinter = " & idPr))

        Executa("delete from opcoesform where idOpcoesForm = " & idT)
        f.Button4.PerformClick()
        Assert.Null(Valor("select idPrinter from printers where idPrinter = " & idPr))
        f.Close()
    End Sub
End Class

''' <summary>
''' Creates a terminal, validates the name, saves its settings, reloads them in a new form and
''' deletes it.
''' </summary>
Public Class TerminaisTests

    <Fact>
    Public Sub AdicionarSalvarRecarregarEExcluir()
        Prepara()
        ' A printer for CbPrinter1, deleted at the end of the test.
        Dim idPr As Long = Insere("insert into printers (Nome, TipoPrinter) values ('Impressora terminal', 'Rede')")
        Dim f As New FrmTerminais
        f.Show()
        ' Button3 inserts a terminal whose defaults include a ZPLForaPeso containing FORA PESO and
        ' TipoProducao Manual.
        f.Button3.PerformClick()
        Dim idT As Long = CType(f.ListBox1.SelectedItem, CaricaCombo).Valor
        Assert.Contains("FORA PESO", CStr(Valor("select ZPLForaPeso from opcoesform where idOpcoesForm = " & idT)))
        Assert.Equal("Manual", Valor("select TipoProducao from opcoesform where idOpcoesForm = " & idT))
        Assert.Equal("Salvar", f.BtSalvar.Text)

        f.TxtNome.Text = ""
        Dim vMsg = ComMsgBox(Sub() f.BtSalvar.PerformClick(), "OK")
        Assert.Contains("Digitar um nome para o terminal", vMsg)

        f.TxtNome.Text = "PC" & idT
        f.TxtDescricao.Text = "Linha " & idT
        ' Sensor Presença mode stores sensor 5 in SensorPresenca, the printer in idPrinter1,
        ' output C in SaidaAtiva and the checkbox as 1.
        f.CbTipoProducao.Text = "Sensor Presença"
        Seleciona(f.CbSensor, 5)
        Seleciona(f.CbPrinter1, idPr)
        Seleciona(f.CbSaidaStart, "C")
        f.CkConfereRG.Checked = True
        f.NumTempoRej.Value = 3
        f.BtSalvar.PerformClick()
        Assert.Equal("Editar", f.BtSalvar.Text)
        Assert.Equal("Sensor Presença", Valor("select TipoProducao from opcoesform where idOpcoesForm = " & idT))
        Assert.Equal(5, CInt(Valor("select SensorPresenca from opcoesform where idOpcoesForm = " & idT)))
        Assert.Equal(idPr, CLng(Valor("select idPrinter1 from opcoesform where idOpcoesForm = " & idT)))
        Assert.Equal("C", Valor("select SaidaAtiva from opcoesform where idOpcoesForm = " & idT))
        Assert.Equal(1, CInt(Valor("select IsConfereRG from opcoesform where idOpcoesForm = " & idT)))
        Assert.Equal(3, CInt(Valor("select TempoRejeito from opcoesform where idOpcoesForm = " & idT)))
        f.Close()

        ' A new screen shows the saved terminal again.
        f = New FrmTerminais
        f.Show()
        ' Selecting the list entry whose Valor is idT loads the record. CbSensor is visible
        ' because the mode is Sensor Presença.
        f.ListBox1.SelectedIndex = f.ListBox1.Items.Cast(Of CaricaCombo).ToList.FindIndex(Function(c) CLng(c.Valor) = idT)
        Assert.Equal("PC" & idT, f.TxtNome.Text)
        Assert.Equal("Sensor Presença", f.CbTipoProducao.Text)
        Assert.True(f.CbSensor.Visible)
        Assert.Equal(5, CInt(CType(f.CbSensor.SelectedItem, CaricaCombo).Valor))
        Assert.Equal(idPr, CLng(CType(f.CbPrinter1.SelectedItem, CaricaCombo).Valor))
        Assert.Equal("C", CType(f.CbSaidaStart.SelectedItem, CaricaCombo).Valor)
        Assert.True(f.CkConfereRG.Checked)

        ' Deletion asks for confirmation, answered Yes.
        ComMsgBox(Sub() f.Button4.PerformClick(), "Yes")
        Assert.Null(Valor("select idOpcoesForm from opcoesform where idOpcoesForm = " & idT))
        f.Close()
        Executa("delete from printers where idPrinter = " & idPr)
    End Sub
End Class

''' <summary>
''' Checks the maintenance buttons of FrmUtility after its password check.
''' </summary>
Public Class UtilityTests

    <Fact>
    Public Sub CorrigeEstoqueVendidoEApagaZPLEArquivoDeOPsFinalizadas()
        Prepara()
        Dim n As Long = Now.Ticks Mod 100000000
        Dim u As New FrmUtility
        u.Show()
        u.TxtSenha.Text = "errada"
        Assert.Contains("Senha errada", ComMsgBox(Sub() u.Button1.PerformClick(), "OK"))

        ' Button1: with its password it logs in as the configured user and takes the temperature
        ' from the rejected label whose first 8 characters are the serial.
        Dim vSerial As String = Format(n, "00000000")
        Dim idArc As Long = Insere("insert into producaoarc (Etiqueta, Temperatura) values ('XX" & vSerial & "YY', 2)")
        Executa("insert into rejeitadasarc (CodigoGrande) values ('" & vSerial & "ABCDE7')")
        u.TxtSenha.Text = "ADMIN_PASSWORD"
        u.Button1.PerformClick()
        ' Button1 changes the archived row's Temperatura from 2 to 7.
        Assert.Equal(7, CInt(Valor("select Temperatura from producaoarc where idProducaoArc = " & idArc)))

        ' Button4: the O.P. of a sold label comes from its archived production row.
        Dim idOp As Long = Insere("insert into ordemprod (NumeroOP, idStatusOP) values ('OPU" & n & "', 3)")
        Executa("insert into producaoarc (Etiqueta, IdOrdemProd) values ('UV" & n & "', " & idOp & ")")
        Executa("insert into estoquevendido (Etiqueta) values ('UV" & n & "'), ('UW" & n & "')")
        u.Button4.PerformClick()
        Assert.Equal(idOp, CLng(Valor("select idOrdemProd from estoquevendido where Etiqueta = 'UV" & n & "'")))
        ' UW has no archived production row, so its idOrdemProd reads 0.
        Assert.Equal(0, CLng(Valor("select idOrdemProd from estoquevendido where Etiqueta = 'UW" & n & "'")))

        ' Button8/Button9: labels of a finished O.P. on a closed pallet lose their ZPL and their
        ' producaoarct copy; those on an open pallet keep them.
        Dim idFechado As Long = Insere("insert into pallet (RGPallet, Fechado) values ('PLUF" & n & "', 1)")
        Dim idAberto As Long = Insere("insert into pallet (RGPallet, Fechado) values ('PLUA" & n & "', 0)")
        Dim idF As Long = Insere("insert into producao (Etiqueta, IdOrdemProd, IdPallet) values ('UF" & n & "', " & idOp & ", " & idFechado & ")")
        Dim idA As Long = Insere("insert into producao (Etiqueta, IdOrdemProd, IdPallet) values ('UA" & n & "', " & idOp & ", " & idAberto & ")")
        Executa("insert into producaotempzpl (idProducao, CodZPL) values (" & idF & ", '^XA^XZ'), (" & idA & ", '^XA^XZ')")
        Executa("insert into producaozpl (Etiqueta, CodZPL) values ('UF" & n & "', '^XA^XZ'), ('UA" & n & "', '^XA^XZ')")
        Executa("insert into producaoarct (Etiqueta) values ('UF" & n & "'), ('UA" & n & "')")
        u.Button8.PerformClick()
        Assert.Null(Valor("select Etiqueta from producaozpl where Etiqueta = 'UF" & n & "'"))
        Assert.NotNull(Valor("select Etiqueta from producaozpl where Etiqueta = 'UA" & n & "'"))
        ' Button8 clears only producaozpl; UF's producaoarct copy stays until Button9, so the two
        ' steps are checked apart.
        Assert.NotNull(Valor("select Etiqueta from producaoarct where Etiqueta = 'UF" & n & "'"))
        u.Button9.PerformClick()
        Assert.Null(Valor("select Etiqueta from producaoarct where Etiqueta = 'UF" & n & "'"))
        Assert.NotNull(Valor("select Etiqueta from producaoarct where Etiqueta = 'UA" & n & "'"))
        u.Close()
    End Sub
End Class

''' <summary>
''' Checks that FrmKeyboard's keys build the text, that OK returns it and that Sair returns nothing
''' new.
''' </summary>
Public Class TecladoTests

    <Fact>
    Public Sub TeclasMontamOTextoQueOKDevolve()
        Prepara()
        Dim f As New FrmKeyboard
        f.Show()
        ' Shift lasts one key; the tilde dead key combines with the next vowel; backspace drops "x".
        For Each vTecla As Button In {f.BtShift1, f.BtN, f.BtCiu, f.BtA, f.BtO, f.BtSpace, f.BtShift1, f.Bt07, f.BtX, f.C1Button1, f.Bt01}
            vTecla.PerformClick()
        Next
        f.BtOK.PerformClick()
        ' Only OK copies the typed text into xTextoTeclado.
        Assert.Equal("Não &1", xTextoTeclado)

        ' Sair leaves the returned text as it was.
        f = New FrmKeyboard
        f.Show()
        ' Z is typed, but Sair closes without copying it, so the earlier value stays.
        f.BtZ.PerformClick()
        f.btSair.PerformClick()
        Assert.Equal("Não &1", xTextoTeclado)
    End Sub
End Class
