Imports ADODB
''' <summary>
''' Level values 1 to 4 are stored as CaricaCombo items: the combo shows Descrizione through
''' ToString, and the insert reads Valor.
''' </summary>
Public Class FrmAddUser
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The levels of FrmUsuarios, Operação first.
    ''' </summary>
    Private Sub FrmAddUser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CbNivel.Items.Add(New CaricaCombo(1, "Operação"))
        CbNivel.Items.Add(New CaricaCombo(2, "Manutenção"))
        CbNivel.Items.Add(New CaricaCombo(3, "Configuração"))
        CbNivel.Items.Add(New CaricaCombo(4, "Administração"))
        ' Starting on index 0 means an item is always selected, so the cast of SelectedItem in the
        ' insert does not meet Nothing.
        CbNivel.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Adds the user with its password encrypted as FrmLoginN checks it; an empty or existing
    ''' name is refused, and so is a confirmation that differs from the password.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The name is trimmed here and in both queries, so " ana " is checked and stored as "ana".
        If TxtUsuario.Text.Trim = "" Then
            MsgBox("Digitar Usuário", MsgBoxStyle.Critical)
            TxtUsuario.Focus()
            Exit Sub
        End If
        ' The passwords are compared untrimmed, so an empty password with an empty confirmation is
        ' accepted.
        If TxtSenha.Text <> TxtConfirma.Text Then
            MsgBox("Senha e confirmação diferentes", MsgBoxStyle.Critical)
            TxtConfirma.Focus()
            Exit Sub
        End If

        Dim conn As Connection = ConectarDB()
        Dim Cmd As New Command
        Dim R As New Recordset
        Cmd.ActiveConnection = conn
        Cmd.CommandText = "select idUsuario from usuarios where Usuario = ?"
        Cmd.Parameters.Append(Cmd.CreateParameter("Usuario", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 50, TxtUsuario.Text.Trim))
        ' A keyset cursor is used so RecordCount gives the real row count instead of -1.
        R.Open(Cmd, , CursorTypeEnum.adOpenKeyset)
        ' The connection and recordset are closed before leaving, since ConectarDB's caller owns
        ' the connection.
        If R.RecordCount > 0 Then
            R.Close()
            conn.Close()
            MsgBox("Usuário ja existente", MsgBoxStyle.Critical)
            TxtUsuario.Focus()
            Exit Sub
        End If
        R.Close()

        Dim crypt64 As New Encryption64
        ' A new Command is needed because the old one still holds the Usuario value. Parameters
        ' bind to the ? markers by position, so reusing it would send four values for three
        ' markers.
        Cmd = New Command
        Cmd.ActiveConnection = conn
        Cmd.CommandText = "insert into usuarios (Usuario, nivel, Senha) values (?, ?, ?)"
        Cmd.Parameters.Append(Cmd.CreateParameter("Usuario", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 50, TxtUsuario.Text.Trim))
        Cmd.Parameters.Append(Cmd.CreateParameter("nivel", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, CInt(CType(CbNivel.SelectedItem, CaricaCombo).Valor)))
        ' It is encrypted with the same key that FrmLoginN uses, because login compares the
        ' encrypted texts.
        Cmd.Parameters.Append(Cmd.CreateParameter("Senha", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 100, crypt64.Encrypt(TxtSenha.Text, "ENCRYPTION_KEY_PLACEHOLDER")))
        Cmd.Execute()
        conn.Close()

        Me.Close()
    End Sub
End Class
