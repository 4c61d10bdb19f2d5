''' <summary>
''' Drives the program's screens against the configured MySQL database, and each test checks the
''' result with direct queries. Each test calls Prepara first, so the globals are loaded once and
''' the user is admin at level 4. Rows a test needs are deleted or inserted by SQL before the screen
''' opens. ComMsgBox answers the screens' message boxes and returns their texts for the asserts.
''' </summary>
Public Class BancoTests

    <Fact>
    Public Sub AddMotivoGravaPorCommandERecusaCodigoRepetido()
        Prepara()
        ' Removes code 901 left by an earlier run, so the first save does not hit the duplicate
        ' check.
        Executa("delete from motivosbloqueio where CodBloqueio = 901")
        Dim f As New FrmAddMotivo
        f.Show()
        f.NumId.Value = 901
        ' The apostrophes check that the text reaches the database unchanged.
        f.TxtDescricao.Text = "Teste 'aspas'"
        f.Button1.PerformClick()
        Assert.Equal("Teste 'aspas'", Valor("select Descricao from motivosbloqueio where CodBloqueio = 901"))

        f = New FrmAddMotivo
        f.Show()
        f.NumId.Value = 901
        f.TxtDescricao.Text = "Outro"
        ' Saving the same code a second time must show the message and insert nothing, so the
        ' count below stays 1.
        Dim vMsg = ComMsgBox(Sub() f.Button1.PerformClick(), "OK")
        Assert.Contains(vMsg, Function(m) m.Contains("Codigo Bloqueio ja existente"))
        Assert.Equal(1, CInt(Valor("select count(*) from motivosbloqueio where CodBloqueio = 901")))
        f.Close()
    End Sub
End Class

Public Class InventarioTests

    <Fact>
    Public Sub IniciarMoveEstoqueEDesfazQuandoFalha()
        Prepara()
        ' Each underscore matches one character, so this clears INVA1, INVB1 and INVB2 from
        ' earlier runs.
        Executa("delete from estoque where Etiqueta like 'INV__'")
        Executa("delete from inventario where Etiqueta like 'INV__'")
        Dim idA As Long = Insere("insert into produtos (Codigo, Descricao) values ('TINVA', 'Inventario A')")
        Dim idB As Long = Insere("insert into produtos (Codigo, Descricao) values ('TINVB', 'Inventario B')")
        Dim idL As Long = Insere("insert into locales (Locale) values ('Camara inventario')")
        Executa("insert into estoque (Etiqueta, IdLocale, IdProduto) values ('INVA1'," & idL & "," & idA & "),('INVB1'," & idL & "," & idB & "),('INVB2'," & idL & "," & idB & ")")
        ' This row makes the later copy of INVB2 into inventario fail.
        Executa("insert into inventario (Etiqueta, IdLocale, IdProduto) values ('INVB2', 0, 0)")

        Dim f As New FrmInventario
        f.Show()
        Seleciona(f.CbLocale, idL)
        Seleciona(f.CbProduto, idA)
        ' Yes confirms the start; the product's stock row then appears in inventario and is gone
        ' from estoque.
        ComMsgBox(Sub() f.BtIniciar.PerformClick(), "Yes")
        Assert.Equal(CLng(idA), CLng(Valor("select IdProduto from inventario where Etiqueta = 'INVA1'")))
        Assert.Null(Valor("select Etiqueta from estoque where Etiqueta = 'INVA1'"))

        ' INVB2 is already counted elsewhere: the copy fails and the transaction is rolled back.
        Seleciona(f.CbProduto, idB)
        ' Yes confirms, then OK closes the error box whose text holds the duplicate-key message.
        Dim vMsg = ComMsgBox(Sub() f.BtIniciar.PerformClick(), "Yes", "OK")
        Assert.Contains(vMsg, Function(m) m.Contains("Duplicate"))
        ' Both INVB rows are still in estoque and INVB1 is not in inventario, so nothing from the
        ' failed start remains.
        Assert.Equal(2, CInt(Valor("select count(*) from estoque where IdProduto = " & idB)))
        Assert.Null(Valor("select Etiqueta from inventario where Etiqueta = 'INVB1'"))
        f.Close()
    End Sub
End Class

Public Class DadosServerTests

    <Fact>
    Public Sub TesteHabilitaSalvarSoComConexaoValida()
        Prepara()
        Dim f As New FrmDadosServer
        f.Show()
        Dim vMsg = ComMsgBox(Sub() f.Button2.PerformClick(), "OK")
        Assert.Contains("Teste OK", vMsg)
        ' Save is enabled only after a successful connection test.
        Assert.True(f.BtSalva.Enabled)

        f.TxtPassword.Text = "errada"
        ' Changing a field disables save again until the next test succeeds.
        Assert.False(f.BtSalva.Enabled)
        vMsg = ComMsgBox(Sub() f.Button2.PerformClick(), "OK")
        Assert.Contains(vMsg, Function(m) m.StartsWith("Erro>>> ") AndAlso m.Contains("Access denied"))
        Assert.False(f.BtSalva.Enabled)

        f.TxtPassword.Text = xPasswordMySQL
        f.TxtBcoDados.Text = "BancoInexistente"
        vMsg = ComMsgBox(Sub() f.Button2.PerformClick(), "OK")
        Assert.Contains(vMsg, Function(m) m.StartsWith("Erro>>> ") AndAlso m.Contains("Unknown database"))
        Assert.False(f.BtSalva.Enabled)
        f.Close()
    End Sub
End Class

Public Class LogTests

    <Fact>
    Public Sub ExclusaoDeInventarioApareceNoLog()
        Prepara()
        ' Mod binds before &, so the code is LOG plus at most six digits and differs between runs.
        Dim vCodigo As String = "LOG" & Now.Ticks Mod 1000000
        Dim idP As Long = Insere("insert into produtos (Codigo, Descricao) values ('" & vCodigo & "', 'Produto log')")
        Executa("insert into inventario (Etiqueta, IdProduto) values ('" & vCodigo & "', " & idP & ")")
        Dim f As New FrmInventario
        f.Show()
        Seleciona(f.CbProduto, idP)
        ComMsgBox(Sub() f.Button3.PerformClick(), "Yes")
        Assert.Null(Valor("select Etiqueta from inventario where IdProduto = " & idP))
        f.Close()

        Dim l As New FrmLog
        l.Show()
        l.TxtDesc.Text = vCodigo
        l.Button15.PerformClick()
        Dim vGrid As C1.Win.C1FlexGrid.C1FlexGrid = l.Controls.Find("C1F3", True)(0)
        ' Row 0 plus the single matching entry in row 1.
        Assert.Equal(2, vGrid.Rows.Count)
        Assert.Equal("Exclusao de Inventario produto: " & vCodigo & " - Produto log", vGrid(1, "Descricao"))
        Assert.Equal("admin", vGrid(1, "usuario"))
        l.Close()
    End Sub
End Class
