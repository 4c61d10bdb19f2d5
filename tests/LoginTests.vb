''' <summary>
''' Checks FrmLoginN on its own and as the approval step of a romaneio, driving each form by setting
''' its controls and clicking its buttons with PerformClick. Both classes read and overwrite the
''' shared session globals vUtente and vNivel. Each test sets them back to admin and 4 at its end,
''' because later tests expect that session; their log checks look for usuario = 'admin'.
''' AprovacaoTests shows that a login given to approve changes the romaneio but not the operator's
''' session.
''' </summary>
Public Class LoginTests

    <Fact>
    Public Sub LoginNAceitaASenhaCertaERecusaAErrada()
        Prepara()
        Dim f As New FrmLoginN
        f.Show()
        f.TxtUsuario.Text = "admin"
        f.TxtSenha.Text = "admin"
        f.BtEntrar.PerformClick()
        Assert.True(UserOK)
        Assert.Equal("admin", vUtente)
        Assert.Equal(4, vNivel)

        ' These values differ from admin and 4, so the checks below show that a failed login
        ' leaves vUtente and vNivel untouched.
        vUtente = "outro"
        vNivel = 1
        f = New FrmLoginN
        f.Show()
        f.TxtUsuario.Text = "admin"
        f.TxtSenha.Text = "ADMIN"
        f.BtEntrar.PerformClick()
        Assert.False(UserOK)
        Assert.Equal("outro", vUtente)
        Assert.Equal(1, vNivel)
        Assert.True(f.Visible)
        f.Close()
        vUtente = "admin"
        vNivel = 4
    End Sub
End Class

Public Class AprovacaoTests

    <Fact>
    Public Sub AutorizarPedeLoginNDeNivel4EVoltaAoOperador()
        Prepara()
        ' Mod binds tighter than &, so the name is aprov followed by at most the last five digits
        ' of the ticks, such as aprov12345.
        Dim vOper As String = "aprov" & Now.Ticks Mod 100000
        Dim crypt64 As New Encryption64
        Executa("insert into usuarios (Usuario, nivel, Senha) values ('" & vOper & "', 2, '" & crypt64.Encrypt("op", "ENCRYPTION_KEY_PLACEHOLDER") & "')")
        Dim idExp As Long = Insere("insert into expedicao (NumeroRomaneio, idStatusExpedicao, DataHora) values ('ROMAPR', 1, now())")
        vUtente = vOper
        vNivel = 2
        Dim f As New FrmExpedicao
        ComMsgBox(Sub() f.Show(), "OK")
        CarregaRomaneio(f, idExp)

        Dim vMsg = ComDialogo(Sub() f.BtAutorizar.PerformClick(), Sub(d) Entra(d, vOper, "op"), "OK")
        Assert.Contains("Usuario nao habilitado", vMsg)
        Assert.Equal(0, CInt(Valor("select Aprovado from expedicao where idExpedicao = " & idExp)))

        ComDialogo(Sub() f.BtAutorizar.PerformClick(), Sub(d) Entra(d, "admin", "admin"), "OK")
        Assert.Equal(2, CInt(Valor("select idStatusExpedicao from expedicao where idExpedicao = " & idExp)))
        Assert.Equal("admin", Valor("select UtenteAprovacao from expedicao where idExpedicao = " & idExp))
        ' Approving as admin records admin on the romaneio, yet the session stays the operator's.
        Assert.Equal(vOper, vUtente)
        Assert.Equal(2, vNivel)

        ComDialogo(Sub() f.BtAutorizar.PerformClick(), Sub(d) CType(d, FrmLoginN).BtSair.PerformClick(), "OK")
        Assert.Equal(1, CInt(Valor("select Aprovado from expedicao where idExpedicao = " & idExp)))
        ComMsgBox(Sub() f.Close(), "OK")
        vUtente = "admin"
        vNivel = 4
    End Sub

    Private Sub Entra(ByVal eptForm As Form, ByVal eptUsuario As String, ByVal eptSenha As String)
        Dim l As FrmLoginN = eptForm
        l.TxtUsuario.Text = eptUsuario
        l.TxtSenha.Text = eptSenha
        l.BtEntrar.PerformClick()
    End Sub
End Class
