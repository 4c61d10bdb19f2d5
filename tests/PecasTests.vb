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
        Assert.Equal(vStringaIniLote & idLinha & "03624", f.TxtLote.Text)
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
                       u.CbNivel.SelectedIndex = 1
                       u.Button1.PerformClick()
                   End Sub, "OK")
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
        Executa("delete from estoque where Etiqueta = 'EXPDUP000000000001'")
        Executa("delete from estoquevendido where Etiqueta = 'EXPDUP000000000001'")
        Dim idExp As Long = Insere("insert into expedicao (NumeroRomaneio, idStatusExpedicao, DataHora) values ('ROMDUP', 1, now())")
        Executa("insert into estoquevendido (Etiqueta, idExpedicao) values ('EXPDUP000000000001', " & idExp & ")")
        Executa("insert into estoque (Etiqueta) values ('EXPDUP000000000001')")

        Dim f As New FrmExpedicao
        ComMsgBox(Sub() f.Show(), "OK")
        ComDialogo(Sub() f.Button1.PerformClick(),
                   Sub(d)
                       Dim r As FrmRomaneios = d
                       r.Button2.PerformClick()
                       For i As Integer = 1 To r.C1F1.Rows.Count - 1
                           If r.C1F1(i, 1).ToString = idExp.ToString Then ClicaCelula(r.C1F1, i, 2)
                       Next
                       r.Button1.PerformClick()
                   End Sub)
        Dim vMsg = ComMsgBox(Sub() f.BtExcluir.PerformClick(), "Yes", "OK")
        Assert.Contains(vMsg, Function(m) m.Contains("Duplicate"))
        Assert.NotNull(Valor("select idExpedicao from expedicao where idExpedicao = " & idExp))
        Assert.NotNull(Valor("select Descricao from logsoftware where Descricao = 'Excluiu Numero Romaneio: " & f.TxtNumeroRom.Text & "' and ValorA = 'Excluir'"))
        ComMsgBox(Sub() f.Close(), "OK")
    End Sub
End Class
