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
