''' <summary>
''' The jobs that end at a device or an outside program, through the screens' own code, against the
''' stand-ins that run.sh starts (their output and inputs in /tmp/norvino).
''' </summary>
Public Class DispositivosTests

    ''' <summary>
    ''' Folder shared with the device programs. Paths are built by plain concatenation, so the
    ''' trailing slash is required: Dev &amp; "zebra.zpl" gives /tmp/norvino/zebra.zpl.
    ''' </summary>
    Private Const Dev As String = "/tmp/norvino/"

    ''' <summary>Waits up to ten seconds, running the screens' messages, for the condition.</summary>
    Private Function Espera(ByVal eptCondicao As Func(Of Boolean)) As Boolean
        ' Polls at most 100 times with 100 ms sleeps, so about ten seconds plus the time the
        ' checks take. DoEvents runs on the test thread, letting the screens' timers and posted
        ' calls progress between checks. A condition still false after the last pass yields False,
        ' which callers turn into a failed Assert.True.
        For i As Integer = 1 To 100
            If eptCondicao() Then Return True
            Application.DoEvents()
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

    Private Function Zebra() As String
        ' A missing file reads as an empty string, so Contains stays false and Length is 0 before
        ' the first print, instead of throwing.
        Return If(IO.File.Exists(Dev & "zebra.zpl"), IO.File.ReadAllText(Dev & "zebra.zpl"), "")
    End Function

    ''' <summary>
    ''' Makes layout eptNome in FrmAddLayout, new from the template with designer row 1: the designer
    ''' stand-in opens the copy and prints it to eptNome.prn. Returns the message boxes' texts.
    ''' </summary>
    Private Function NovoLayout(ByVal eptNome As String) As List(Of String)
        ' Removing the row and every file named eptNome.* first lets FrmAddLayout create the
        ' layout afresh, so the later checks see this run's copy and not one left by an earlier
        ' run.
        Executa("delete from etiquetas where Nome = '" & eptNome & "'")
        For Each vArquivo As String In IO.Directory.GetFiles(vPastaEtiquetas, eptNome & ".*")
            IO.File.Delete(vArquivo)
        Next
        Dim f As New FrmAddLayout
        f.Show()
        Seleciona(f.CbSoftware, 1)
        f.TxtNome.Text = eptNome
        f.TxtArquivoZebra.Text = eptNome
        ' The three clicks run inside ComMsgBox in this order. Callers assert on the returned
        ' list, where an empty list means none of the steps raised a message box.
        Return ComMsgBox(Sub()
                             f.RadioButton1.Checked = True
                             f.Button2.PerformClick()
                             f.Button3.PerformClick()
                         End Sub, "OK")
    End Function

    <Fact>
    Public Sub ImpressaoDeTesteDoLayoutChegaAZebraPelaFilaEPorTcp()
        Prepara()
        ' zebra.zpl keeps every earlier print, so a time stamp to the millisecond makes this run's
        ' text unique and Contains cannot match an old job.
        Dim vMarca As String = Now.ToString("HHmmssfff")
        Executa("delete from etiquetas where Nome = 'TZebra'")
        Dim vId As Long = Insere("insert into etiquetas (Nome, CodZPL) values ('TZebra', '^XA^FDFila " & vMarca & "^FS^XZ')")
        ' vPrinterDireta is a global that picks the route. It is saved here and restored in
        ' Finally so later tests see the value they started with.
        Dim vDireta As Integer = vPrinterDireta
        Dim f As New FrmLayout
        f.Show()
        Seleciona(f.CbEtiqueta, vId)
        Try
            ' Not 1: through ImprimeZPL to the CUPS queue Zebra1, whose device is the stand-in.
            vPrinterDireta = 0
            f.Button21.PerformClick()
            Assert.True(Espera(Function() Zebra().Contains("^XA^FDFila " & vMarca & "^FS^XZ")))

            ' 1: ping, then TCP to the address and port typed on the screen.
            vPrinterDireta = 1
            ' After the label is selected, TextBox3 holds its stored ZPL. Typing a different text
            ' here proves the TCP job carries what is on the screen, not the queued print.
            f.TextBox3.Text = "^XA^FDTcp " & vMarca & "^FS^XZ"
            f.txtIP.Text = "127.0.0.1"
            f.TxtPorta.Text = "9100"
            f.Button21.PerformClick()
            Assert.True(Espera(Function() Zebra().Contains("^XA^FDTcp " & vMarca & "^FS^XZ")))
        Finally
            vPrinterDireta = vDireta
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ReimpressaoDoEstoqueChegaAZebraPelaFila()
        Prepara()
        ' RIM plus a 15-digit time stamp and a trailing 0 gives a label that no earlier run has
        ' inserted.
        Dim vEtiqueta As String = "RIM" & Now.ToString("yyMMddHHmmssfff") & "0"
        Dim vZpl As String = "^XA^FDReimpressao " & vEtiqueta & "^FS^XZ"
        Dim idP As Long = Insere("insert into produtos (Codigo, Descricao) values ('TRIMP', 'Reimpresso')")
        Insere("insert into producao (DataHora, Etiqueta, idProduto, Conferido) values (now(), '" & vEtiqueta & "', " & idP & ", 1)")
        Executa("insert into estoque (Etiqueta, IdProduto, DataHora) values ('" & vEtiqueta & "', " & idP & ", now())")
        Executa("insert into producaozpl (Etiqueta, CodZPL) values ('" & vEtiqueta & "', '" & vZpl & "')")
        Dim f As New FrmReportEstoque
        f.Show()
        Seleciona(f.CbProduto, idP)
        f.Button2.PerformClick()
        ' Clicking row 1, column 0 of the stock grid opens FrmImpressoras, whose first printer
        ' must already be Zebra1; BtProducaoManual then sends the job.
        ComDialogo(Sub() ClicaCelula(f.C1F1, 1, 0),
                   Sub(d)
                       Dim i As FrmImpressoras = d
                       Assert.Equal("Zebra1", i.CbPrinter1.Text)
                       i.RbPrinterW.Checked = True
                       i.BtProducaoManual.PerformClick()
                   End Sub)
        Assert.True(Espera(Function() Zebra().Contains(vZpl)))
        Assert.NotNull(Valor("select idLogSoftware from logsoftware where Descricao = 'reimprimiu etiqueta de produto RG: " & vEtiqueta & "'"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ReimpressaoRefeitaPeloLayoutDaOPLevaODoProduto()
        Prepara()
        Dim vEtiqueta As String = "RLY" & Now.ToString("yyMMddHHmmssfff") & "0"
        Dim idP As Long = Insere("insert into produtos (Codigo, Descricao) values ('TRLY', 'Queijo " & vEtiqueta & "')")
        ' No producaozpl row is inserted for this label, so the reprint can only come from the
        ' OP's layout with its @rg@ and @produto@ fields.
        Dim idE As Long = Insere("insert into etiquetas (Nome, CodZPL) values ('TRLY', '^XA^FD@rg@ @produto@^FS^XZ')")
        Dim idOp As Long = Insere("insert into ordemprod (NumeroOP, Descricao, DataOP, idProduto, IdEtiquetas) values ('OPRLY', 'OP queijo', now(), " & idP & ", " & idE & ")")
        Executa("insert into producaoarc (DataHora, Etiqueta, idProduto, IdOrdemProd, Conferido) values (now(), '" & vEtiqueta & "', " & idP & ", " & idOp & ", 1)")
        Dim f As New FrmRastreabilidade
        f.Show()
        ' Set a minute ahead of now, so the row stamped with now() above is not left out of the
        ' search.
        f.DtAl.Value = Now.AddMinutes(1)
        Seleciona(f.CbProduto, idP)
        Seleciona(f.CbTabella, "producaoarc")
        f.Button2.PerformClick()
        ComDialogo(Sub() ClicaCelula(f.C1F1, 1, 0),
                   Sub(d)
                       CType(d, FrmImpressoras).RbPrinterW.Checked = True
                       CType(d, FrmImpressoras).BtProducaoManual.PerformClick()
                   End Sub)
        ' @produto@ is replaced by the product's description alone, without its code TRLY. A label
        ' RLY…0 whose product is Queijo RLY…0 must print as ^XA^FD<label> Queijo <label>^FS^XZ.
        Assert.True(Espera(Function() Zebra().Contains("^XA^FD" & vEtiqueta & " Queijo " & vEtiqueta & "^FS^XZ")))
        f.Close()
    End Sub

    <Fact>
    Public Sub ImprimirReportGeraUmPdfNaFilaPadrao()
        Prepara()
        ' Success is judged only by the file count in Personal/PDF rising above the count taken
        ' before printing, so files left by earlier runs do not matter.
        Dim vPasta As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PDF")
        IO.Directory.CreateDirectory(vPasta)
        Dim vAntes As Integer = IO.Directory.GetFiles(vPasta).Length
        Dim r As New FrmCreateReport
        r.Show()
        r.CbTabella.SelectedItem = "statusop"
        ComDialogo(Sub() r.Button1.PerformClick(),
                   Sub(d)
                       ' The preview's Imprimir, then the print dialog's OK, print to the default queue.
                       Dim vBarra As ToolStrip = CType(d, FrmStampaReport).ppv.Controls.OfType(Of ToolStrip).First()
                       ' The toolbar button is found by its text, so the test depends on the
                       ' preview toolbar keeping the caption Imprimir.
                       vBarra.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = "Imprimir").PerformClick()
                       d.Close()
                   End Sub)
        Assert.True(Espera(Function() IO.Directory.GetFiles(vPasta).Length > vAntes))
        r.Close()
    End Sub

    <Fact>
    Public Sub NovoLayoutGuardaOZplQueODesignerImprime()
        Prepara()
        Assert.Empty(NovoLayout("TDesigner"))
        ' A new layout's stored ZPL must equal the template file next to the program, and its
        ' LocalArquivo is the name plus .lbl.
        Dim vModelo As String = IO.File.ReadAllText(Application.StartupPath & "/Label_Padrao.lbl")
        Assert.Equal(vModelo, Valor("select CodZPL from etiquetas where Nome = 'TDesigner'"))
        Assert.Equal("TDesigner.lbl", Valor("select LocalArquivo from etiquetas where Nome = 'TDesigner'"))

        ' A file name with a space reaches the designer whole, from here and from FrmLayout's edit.
        Assert.Empty(NovoLayout("T Designer"))
        Assert.Equal(vModelo, Valor("select CodZPL from etiquetas where Nome = 'T Designer'"))
        ' The file is overwritten before Button20, so the CodZPL checked below can only come from
        ' reading that file, whose name contains a space.
        IO.File.WriteAllText(vPastaEtiquetas & "/T Designer.lbl", "^XA^FDEditado^FS^XZ")
        Dim f As New FrmLayout
        f.Show()
        Seleciona(f.CbEtiqueta, Valor("select idEtiquetas from etiquetas where Nome = 'T Designer'"))
        Assert.Empty(ComMsgBox(Sub() f.Button20.PerformClick(), "OK"))
        Assert.Equal("^XA^FDEditado^FS^XZ", Valor("select CodZPL from etiquetas where Nome = 'T Designer'"))
        f.Close()
    End Sub

    <Fact>
    Public Sub LayoutConvertidoGuardaOsBytesEImprimeOZplOriginal()
        Prepara()
        Dim vModelo As String = IO.File.ReadAllText(Application.StartupPath & "/Label_Padrao.lbl")
        Dim vDireta As Integer = vPrinterDireta
        ' vIsConvertZPL is a global read by the layout code. It and vPrinterDireta go back to 0
        ' and to the saved value in Finally, even if an assertion fails.
        vIsConvertZPL = 1
        Try
            NovoLayout("TConvert")
            ' Stored as each byte's binary digits: "^X" is 0x5E 0x58.
            Dim vGuardado As String = Valor("select CodZPL from etiquetas where Nome = 'TConvert'")
            Assert.StartsWith("01011110 01011000 ", vGuardado)

            Dim f As New FrmLayout
            f.Show()
            Seleciona(f.CbEtiqueta, Valor("select idEtiquetas from etiquetas where Nome = 'TConvert'"))
            Assert.Equal(vGuardado, f.TextBox3.Text)
            ' zebra.zpl only grows, so the length before printing marks where this job starts. The
            ' wait is for at least the template's length to be appended. The slice from that
            ' offset must then equal the template, which shows the binary text was turned back
            ' into the original ZPL before sending.
            Dim vAntes As Integer = Zebra().Length
            vPrinterDireta = 0
            f.Button21.PerformClick()
            Assert.True(Espera(Function() Zebra().Length >= vAntes + vModelo.Length))
            Assert.Equal(vModelo, Zebra().Substring(vAntes, vModelo.Length))
            f.Close()
        Finally
            vIsConvertZPL = 0
            vPrinterDireta = vDireta
        End Try
    End Sub

    <Fact>
    Public Sub CarregamentoRegistraALeituraDoLeitorDeRede()
        Prepara()
        ' Movements are deleted first, through the join on the romaneio number; once the expedicao
        ' row is gone, that join could no longer find them.
        Executa("delete expedicaomov from expedicaomov join expedicao using (idExpedicao) where NumeroRomaneio = 'TLEITOR'")
        Executa("delete from expedicao where NumeroRomaneio = 'TLEITOR'")
        Dim vId As Long = Insere("insert into expedicao (DataHora, NumeroRomaneio, idStatusExpedicao) values (now(), 'TLEITOR', 1)")
        Dim vCodigo As String = "TR" & Now.ToString("yyMMddHHmmssfff") & "01"
        Dim f As New FrmExpedicao
        f.Show()
        CarregaRomaneio(f, vId)
        f.BtStart.PerformClick()
        Try
            ' FileMode.Open needs the reader input to exist already and fails otherwise. WriteLine
            ' ends the code with a newline, and disposing the writer flushes it.
            Using vLeitor As New IO.StreamWriter(New IO.FileStream(Dev & "leitor-rede", IO.FileMode.Open, IO.FileAccess.Write))
                vLeitor.WriteLine(vCodigo)
            End Using
            Assert.True(Espera(Function() Valor("select idExpedicao from expedicaomov where Etiqueta = '" & vCodigo & "'") IsNot Nothing))
            Assert.Equal(CInt(vId), CInt(Valor("select idExpedicao from expedicaomov where Etiqueta = '" & vCodigo & "'")))
        Finally
            f.BtStart.PerformClick()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CarregamentoPelaPlacaEPeloLeitorSerial()
        Prepara()
        Executa("delete expedicaomov from expedicaomov join expedicao using (idExpedicao) where NumeroRomaneio = 'TSERIAL'")
        Executa("delete from expedicao where NumeroRomaneio = 'TSERIAL'")
        Dim vId As Long = Insere("insert into expedicao (DataHora, NumeroRomaneio, idStatusExpedicao) values (now(), 'TSERIAL', 1)")
        Dim vCodigo As String = "TS" & Now.ToString("yyMMddHHmmssfff") & "01"
        ' The board's log length is taken before starting, so Substring(vLog) below reads only
        ' what this test caused; a missing log counts as 0.
        Dim vLog As Integer = If(IO.File.Exists(Dev & "placa.log"), IO.File.ReadAllText(Dev & "placa.log").Length, 0)
        Dim f As New FrmExpedicao
        f.Show()
        CarregaRomaneio(f, vId)
        f.BtStart.PerformClick()
        Try
            ' The board records the start signal and answers its status: output 1 (line) on.
            Assert.True(Espera(Function() f.Ck01.Checked))
            ' The scan box, the board's checks, the shipped labels and the total show.
            Assert.True(f.TxtRG.Visible AndAlso f.Ck01.Visible AndAlso f.C1F1.Visible AndAlso f.LblTotale.Visible)
            ' The new tail must be exactly one line, A, so starting produced one write to the
            ' board and nothing else.
            Assert.Equal("A" & vbLf, IO.File.ReadAllText(Dev & "placa.log").Substring(vLog))
            Using vLeitor As New IO.StreamWriter(New IO.FileStream(Dev & "leitor", IO.FileMode.Open, IO.FileAccess.Write))
                vLeitor.WriteLine(vCodigo)
            End Using
            Assert.True(Espera(Function() Valor("select idExpedicao from expedicaomov where Etiqueta = '" & vCodigo & "'") IsNot Nothing))
        Finally
            f.BtStart.PerformClick()
            f.Close()
        End Try
    End Sub
End Class
