''' <summary>
''' Drives the application's forms from xUnit tests and checks them against the database through
''' Valor, Executa and Insere. Every test calls Prepara first, opens a form, then clicks its menu
''' items, buttons or grid cells. Message boxes raised by a click are answered through ComMsgBox
''' with the given button labels. The checks compare grid cells, open forms or an exported file with
''' SQL results.
''' </summary>
Public Class TelasTests

    <Fact>
    Public Sub MenuAbreCadaTela()
        Prepara()
        Dim f As New FrmPrincipal
        f.Show()
        For Each vMenu As ToolStripMenuItem In f.MenuStrip1.Items
            For Each vItem As ToolStripMenuItem In vMenu.DropDownItems
                If vItem.Name = "MnuFrmLogin" OrElse vItem.Name = "MnuFrmKeyboard" Then Continue For
                ' Any message box raised while the form opens is answered with OK, so the click
                ' can return.
                ComMsgBox(Sub() vItem.PerformClick(), "OK")
                ' The form is looked up by the item name minus its first three characters; for
                ' example, MnuFrmUsuarios gives FrmUsuarios.
                Dim vNome As String = vItem.Name.Substring(3)
                Dim vTela As Form = Application.OpenForms(vNome)
                Assert.True(vTela IsNot Nothing AndAlso vTela.Visible, vNome)
                vTela.Close()
            Next
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub UsuariosCarregaUmaLinhaPorUsuario()
        Prepara()
        Dim f As New FrmUsuarios
        f.Show()
        Dim vTotal As Integer = CInt(Valor("select count(*) from usuarios"))
        ' Row 0 is the header, so the grid has one more row than the table. The grid is sorted by
        ' user name, with the name in column 2 and the id in column 1.
        Assert.Equal(vTotal + 1, f.C1F1.Rows.Count)
        Assert.Equal("Usuário", f.C1F1(0, 2))
        Assert.Equal(Valor("select Usuario from usuarios order by usuario"), f.C1F1(1, 2))
        Assert.Equal(Valor("select idUsuario from usuarios order by usuario"), f.C1F1(1, 1))
        f.Close()
    End Sub

    <Fact>
    Public Sub ReportEstoqueExportaAsLinhasParaExcel()
        Prepara()
        ' Removing earlier rows with this label first lets the test run again on the same
        ' database.
        Executa("delete from estoque where Etiqueta = 'XLS0000000000000001'")
        Executa("delete from producao where Etiqueta = 'XLS0000000000000001'")
        Dim idP As Long = Insere("insert into produtos (Codigo, Descricao) values ('TXLS', 'Produto planilha')")
        Insere("insert into producao (DataHora, Etiqueta, idProduto, Conferido) values (now(), 'XLS0000000000000001', " & idP & ", 1)")
        Executa("insert into estoque (Etiqueta, IdProduto, DataHora, Peso) values ('XLS0000000000000001', " & idP & ", now(), 12.5)")

        Dim f As New FrmReportEstoque
        f.Show()
        Seleciona(f.CbProduto, idP)
        f.Button2.PerformClick()
        ' Filtering on the new product should leave only the header and the single stock row.
        Assert.Equal(2, f.C1F1.Rows.Count)
        Assert.Equal("XLS0000000000000001", f.C1F1(1, "Etiqueta"))

        ' ArquivoDialogo is set before the export click, and the file is deleted so the assertions
        ' read only this export.
        ArquivoDialogo = IO.Path.Combine(IO.Path.GetTempPath(), "estoque_teste.xls")
        IO.File.Delete(ArquivoDialogo)
        ComMsgBox(Sub() f.Button4.PerformClick())
        Dim vTexto As String = IO.File.ReadAllText(ArquivoDialogo)
        Assert.Contains("Etiqueta", vTexto)
        Assert.Contains("XLS0000000000000001", vTexto)
        ' The product column is written as code and description joined by " - ".
        Assert.Contains("TXLS - Produto planilha", vTexto)
        f.Close()
    End Sub
End Class

Public Class UsuariosExcluirTests

    <Fact>
    Public Sub ExcluiUsuarioMasNuncaOUltimoAdministrador()
        Prepara()
        ' Only admin stays at level 4, and the users that other tests leave are dropped.
        Executa("delete from usuarios where Usuario <> 'admin'")
        Dim f As New FrmUsuarios
        f.Show()
        ' A click on column 0 of the sole admin row must show the refusal message and leave the
        ' user in the table.
        Dim vMsg = ComMsgBox(Sub() ClicaCelula(f.C1F1, Linha(f, "admin"), 0), "No", "OK")
        Assert.Contains("Impossivel cancelar o único administrador", vMsg)
        Assert.NotNull(Valor("select idUsuario from usuarios where Usuario = 'admin'"))

        Executa("insert into usuarios (Usuario, nivel) values ('adm2', 4)")
        f.Close()
        ' The form is opened again so that its grid includes adm2.
        f = New FrmUsuarios
        f.Show()
        ComMsgBox(Sub() ClicaCelula(f.C1F1, Linha(f, "adm2"), 0), "Yes")
        Assert.Null(Valor("select idUsuario from usuarios where Usuario = 'adm2'"))
        ' Only the header and admin remain.
        Assert.Equal(2, f.C1F1.Rows.Count)
        f.Close()
    End Sub

    Private Function Linha(ByVal eptForm As FrmUsuarios, ByVal eptUsuario As String) As Integer
        ' The search skips header row 0, and First throws if no row holds that user.
        Return Enumerable.Range(1, eptForm.C1F1.Rows.Count - 1).First(Function(r) eptForm.C1F1(r, 2) = eptUsuario)
    End Function
End Class
