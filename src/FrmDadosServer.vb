' Editor for the database connection settings under the "Conexoes" section. On load, each setting
' is read with LeggeStr; a missing one gets a default written back with ScriveStr, and the value
' is shown in its field. The test button builds an ADODB connection string from the fields for the
' engine named in vDataBaseTipo and opens it; only a successful test enables the save button.
' Editing any field disables saving again, so the intended order is edit, test, then save. Saving
' writes every field back with SalvaImp and closes the form.
Imports ADODB
Imports System.Windows.Forms.Form
Public Class FrmDadosServer

    Private Sub FrmDadosServer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A read of "?!?" is treated as a missing setting, so the default is stored at once and
        ' the next load takes the Else branch. Filling the fields below can raise their change
        ' handlers, which leave the save button disabled until a test passes.
        If LeggeStr("Conexoes", "IpServidor") = "?!?" Then
            ScriveStr("Conexoes", "IpServidor", "localhost", "System.String")
            xIpServidor = "localhost"
        Else
            xIpServidor = LeggeStr("Conexoes", "IpServidor")
        End If
        TxtServer.Text = xIpServidor
        If LeggeStr("Conexoes", "UserServidor") = "?!?" Then
            ScriveStr("Conexoes", "UserServidor", "root", "System.String")
            xUserServidor = "root"
        Else
            xUserServidor = LeggeStr("Conexoes", "UserServidor")
        End If
        TxtUser.Text = xUserServidor
        If LeggeStr("Conexoes", "BancoDeDados") = "?!?" Then
            ScriveStr("Conexoes", "BancoDeDados", "Dalnovio_Aplicador", "System.String")
            xBancoDeDados = "Dalnovio_Aplicador"
        Else
            xBancoDeDados = LeggeStr("Conexoes", "BancoDeDados")
        End If
        TxtBcoDados.Text = xBancoDeDados
        If LeggeStr("Conexoes", "PortaMySQL") = "?!?" Then
            ScriveStr("Conexoes", "PortaMySQL", "3306", "System.String")
            xPortaMySQL = "3306"
        Else
            xPortaMySQL = LeggeStr("Conexoes", "PortaMySQL")
        End If
        ' CDec fails if the stored port text is not numeric, for example "abc".
        NumPorta.Value = CDec(xPortaMySQL)

        If LeggeStr("Conexoes", "DriverMySQL") = "?!?" Then
            ScriveStr("Conexoes", "DriverMySQL", "{mysql odbc 5.1 driver}", "System.String")
            xDriverMySQL = "{mysql odbc 5.1 driver}"
        Else
            xDriverMySQL = LeggeStr("Conexoes", "DriverMySQL")
        End If
        ' Braces are stripped for display, so "{mysql odbc 5.1 driver}" shows as "mysql odbc 5.1
        ' driver"; saving puts them back for the MySQL and fallback engines.
        CbDriver.Text = xDriverMySQL.Replace("}", "").Replace("{", "")
        Dim cript As String
        Dim crypt64 As New Encryption64
        ' The password is kept encrypted with Encryption64 under a fixed key; load decrypts it
        ' with the same key, so both calls must use matching keys.
        If LeggeStr("Conexoes", "PasswordMySQL") = "?!?" Then
            ScriveStr("Conexoes", "PasswordMySQL", crypt64.Encrypt("DB_PASSWORD_PLACEHOLDER", "ENCRYPTION_KEY_PLACEHOLDER"), "System.String")
            xPasswordMySQL = "DB_PASSWORD_PLACEHOLDER"
        Else
            cript = LeggeStr("Conexoes", "PasswordMySQL")
            xPasswordMySQL = crypt64.Decrypt(cript, "ENCRYPTION_KEY_PLACEHOLDER")
        End If
        TxtPassword.Text = xPasswordMySQL

    End Sub


    ''' <summary>
    ''' Reached only after a passing test enables BtSalva. Values are taken straight from the
    ''' fields, and the port is passed as the numeric Value.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalva.Click
        Dim banco As New ADODB.Connection

        Dim cript As String

        Dim crypt64 As New Encryption64
        cript = crypt64.Encrypt(TxtPassword.Text, "ENCRYPTION_KEY_PLACEHOLDER")

        SalvaImp("Conexoes", "IpServidor", TxtServer.Text)
        SalvaImp("Conexoes", "UserServidor", TxtUser.Text)
        SalvaImp("Conexoes", "BancoDeDados", TxtBcoDados.Text)
        SalvaImp("Conexoes", "PortaMySQL", NumPorta.Value)

        ' Only the SQLServer case stores the text without braces, because it is later used as an
        ' OLE DB Provider name rather than an ODBC driver.
        If vDataBaseTipo = "MySQL" Then
            SalvaImp("Conexoes", "DriverMySQL", "{" & CbDriver.Text & "}")
        ElseIf vDataBaseTipo = "SQLServer" Then
            SalvaImp("Conexoes", "DriverMySQL", CbDriver.Text)
        Else
            SalvaImp("Conexoes", "DriverMySQL", "{" & CbDriver.Text & "}")
        End If
        ' The password is encrypted again here with the key that load decrypts with.
        SalvaImp("Conexoes", "PasswordMySQL", crypt64.Encrypt(TxtPassword.Text, "ENCRYPTION_KEY_PLACEHOLDER"))

        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
    End Sub

    ''' <summary>
    ''' The mask is cleared only while the mouse button is held, and MouseUp restores "*".
    ''' </summary>
    Private Sub Button4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button4.MouseDown
        TxtPassword.PasswordChar = ""
    End Sub

    Private Sub Button4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button4.MouseUp
        TxtPassword.PasswordChar = "*"
    End Sub


    ''' <summary>
    ''' Each branch builds a connection string for the engine in vDataBaseTipo, opens it with a
    ''' client-side cursor, and enables BtSalva only on success.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim banco As New ADODB.Connection
        Dim str, str2 As String

        Dim crypt64 As New Encryption64
        str2 = crypt64.Encrypt(TxtPassword.Text, "ENCRYPTION_KEY_PLACEHOLDER")

        ' For MySQL the string names no database, so the first Try checks only the driver, server,
        ' port and credentials. It exits early on failure so the database check does not run on a
        ' closed connection.
        If vDataBaseTipo = "MySQL" Then
            Try
                str = "Driver=" & CbDriver.Text _
            & ";port=" & NumPorta.Value _
            & ";server=" & TxtServer.Text _
            & ";uid=" & TxtUser.Text _
            & ";password=" & TxtPassword.Text & ";"

                With banco
                    .ConnectionString = str
                    .CursorLocation = CursorLocationEnum.adUseClient
                    .Open()
                End With
            Catch ex As Exception
                MsgBox("Erro>>> " & ex.Message)
                Exit Sub
            End Try

            ' Setting DefaultDatabase on the open connection is what checks that the database name
            ' exists; a bad name fails here, not at Open.
            Try
                banco.DefaultDatabase = TxtBcoDados.Text
                banco.Close()
                banco = Nothing

                MsgBox("Teste OK", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                BtSalva.Enabled = True
            Catch ex As Exception
                ' The connection is closed only if it is still open, because the failure may come
                ' after Close has already run.
                If banco IsNot Nothing AndAlso (banco.State And ObjectStateEnum.adStateOpen) <> 0 Then banco.Close()
                MsgBox("Erro>>> " & ex.Message)
            End Try
        ElseIf vDataBaseTipo = "SQLServer" Then
            ' The SQL Server string puts the database in Initial Catalog and has no port, so a
            ' single Open checks server, credentials and database together.
            Try
                str = "Provider=" & CbDriver.Text _
            & ";Data Source=" & TxtServer.Text _
            & ";Initial Catalog=" & TxtBcoDados.Text _
            & ";User Id=" & TxtUser.Text _
            & ";Password=" & TxtPassword.Text & ";"

                With banco
                    .ConnectionString = str
                    .CursorLocation = CursorLocationEnum.adUseClient
                    .Open()
                    .Close()
                    banco = Nothing
                    MsgBox("Teste OK", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    BtSalva.Enabled = True
                End With
            Catch ex As Exception
                MsgBox("Erro>>> " & ex.Message)
            End Try
        Else
            ' Any other engine value uses the same two-step ODBC test as MySQL.
            Try
                str = "Driver=" & CbDriver.Text _
            & ";port=" & NumPorta.Value _
            & ";server=" & TxtServer.Text _
            & ";uid=" & TxtUser.Text _
            & ";password=" & TxtPassword.Text & ";"

                With banco
                    .ConnectionString = str
                    .CursorLocation = CursorLocationEnum.adUseClient
                    .Open()
                End With
            Catch ex As Exception
                MsgBox("Erro>>> " & ex.Message)
                Exit Sub
            End Try

            Try
                banco.DefaultDatabase = TxtBcoDados.Text
                banco.Close()
                banco = Nothing

                MsgBox("Teste OK", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                BtSalva.Enabled = True
            Catch ex As Exception
                If banco IsNot Nothing AndAlso (banco.State And ObjectStateEnum.adStateOpen) <> 0 Then banco.Close()
                MsgBox("Erro>>> " & ex.Message)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' This and the handlers below disable saving after any edit, so a successful test always
    ''' reflects the values that will be saved.
    ''' </summary>
    Private Sub TxtServer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtServer.TextChanged
        BtSalva.Enabled = False
    End Sub

    Private Sub TxtUser_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtUser.TextChanged
        BtSalva.Enabled = False
    End Sub

    Private Sub NumPorta_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumPorta.ValueChanged
        BtSalva.Enabled = False
    End Sub

    Private Sub TxtBcoDados_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtBcoDados.TextChanged
        BtSalva.Enabled = False
    End Sub


    Private Sub CbDriver_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbDriver.SelectedIndexChanged
        BtSalva.Enabled = False
    End Sub

    Private Sub TxtPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPassword.TextChanged
        BtSalva.Enabled = False
    End Sub
End Class
