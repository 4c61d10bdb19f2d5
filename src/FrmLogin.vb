Imports System.IO


''' <summary>
''' Checks a password built from the current date and time and, in one mode, opens a panel for
''' writing and checking license files. The caller sets xTipoLogin before showing the form and then
''' reads DialogResult: OK on a match, No on a mismatch, Cancel from Button5. The panel first stores
''' the license folder, encrypted, in LicSystem.ept. Button4 reads that file back to find the
''' license and compare its MAC address.
''' </summary>
Public Class FrmLogin

    ''' <summary>
    ''' Chooses the check in Button1_Click. 1 and 2 expect the password plus a fixed suffix; 1
    ''' closes with OK, and 2 opens the license panel instead. Any other value, including the
    ''' default 0, expects the password alone.
    ''' </summary>
    Public xTipoLogin As Integer = 0

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If xTipoLogin = 1 Then
            ' The expected text is "Euro", then the month times 2, the day times 3, the hour and
            ' the minute, each padded to two digits. At 14:07 on 15 March that gives Euro06451407
            ' before the suffix. It is rebuilt from Now at click time, so text typed for one
            ' minute fails once the clock moves on.
            If TextBox1.Text <> "Euro" & Format(Now.Month * 2, "00") & Format(Now.Day * 3, "00") & Format(Now.Hour, "00") & Format(Now.Minute, "00") & "<CHAVE_SECRETA>" Then
                DialogResult = Windows.Forms.DialogResult.No
                Me.Close()
                Exit Sub
            Else
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
                Exit Sub
            End If
        ElseIf xTipoLogin = 2 Then
            If TextBox1.Text <> "Euro" & Format(Now.Month * 2, "00") & Format(Now.Day * 3, "00") & Format(Now.Hour, "00") & Format(Now.Minute, "00") & "<CHAVE_SECRETA>" Then
                DialogResult = Windows.Forms.DialogResult.No
                Me.Close()
                Exit Sub
            Else
                ' On a match the form stays open and grows to show GroupBox1. DialogResult is left
                ' unset.
                Me.Width = 800
                Me.Height = 430
                GroupBox1.Visible = True
            End If
        Else

            ' Same date-time string, without the suffix.
            If TextBox1.Text <> "Euro" & Format(Now.Month * 2, "00") & Format(Now.Day * 3, "00") & Format(Now.Hour, "00") & Format(Now.Minute, "00") Then
                DialogResult = Windows.Forms.DialogResult.No
                Me.Close()
                Exit Sub
            Else
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Enter submits by calling the click handler directly; it never reads its arguments, so
        ' Nothing is accepted.
        If e.KeyChar = ChrW(13) Then Button1_Click(Nothing, Nothing) : Exit Sub
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub FrmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = ""
        TextBox1.Focus()
    End Sub

    Private Sub BTLic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTLic.Click
        Try
            'Ler pasta My.application.
            Dim xVersao As String = My.Application.Info.Version.ToString
            Dim xPastaAp As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
            Dim xPastaFinal As String = xPastaAp.Replace("\" & xVersao, "")

            Dim xC64 As Encryption64 = New Encryption64

            ' Either way the file ends up holding only the encrypted folder path, which Button4
            ' decrypts with the same key.
            If IO.File.Exists(xPastaFinal & "\LicSystem.ept") = False Then
                Dim objWrite As New System.IO.StreamWriter(xPastaFinal & "\LicSystem.ept")
                objWrite.Write(xC64.Encrypt(TxtPercorso.Text, "<CHAVE_SECRETA>"))
                objWrite.Close()
                objWrite.Dispose()
                objWrite = Nothing
            Else
                IO.File.Delete(xPastaFinal & "\LicSystem.ept")
                Dim objWrite As New System.IO.StreamWriter(xPastaFinal & "\LicSystem.ept")
                objWrite.Write(xC64.Encrypt(TxtPercorso.Text, "<CHAVE_SECRETA>"))
                objWrite.Close()
                objWrite.Dispose()
                objWrite = Nothing
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim Pasta As FolderBrowserDialog = New FolderBrowserDialog
        If Pasta.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        TxtPercorso.Text = Pasta.SelectedPath
    End Sub

    Private Sub TxtPercorso_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPercorso.DoubleClick

        Dim xVersao As String = My.Application.Info.Version.ToString
        Dim xPastaAp As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
        ' Same derivation as in BTLic_Click, filled in as a default folder.
        Dim xPastaFinal As String = xPastaAp.Replace("\" & xVersao, "")

        TxtPercorso.Text = xPastaFinal

    End Sub

    Private Sub TxtPercorso_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPercorso.TextChanged

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim xC64 As Encryption64 = New Encryption64
            Dim DsLic As New DataSetLic
            Dim xRw As DataRow
            Dim objWrite As System.IO.StreamWriter

            ' The file is left read-only, hidden and system by the previous run, so its attributes
            ' are reset before deleting it.
            If System.IO.File.Exists(TxtPercorso.Text & "\Apli_ALLARIA_Lic.sys") = True Then
                Dim fa = IO.FileAttributes.Normal
                IO.File.SetAttributes(TxtPercorso.Text & "\Apli_ALLARIA_Lic.sys", fa)
                System.IO.File.Delete(TxtPercorso.Text & "\Apli_ALLARIA_Lic.sys")
            End If

            objWrite = New System.IO.StreamWriter(TxtPercorso.Text & "\Apli_ALLARIA_Lic.sys")

            ' The license is one row in the first table; Button4 reads Rows(0), so it must be
            ' first.
            xRw = DsLic.Tables(0).NewRow
            xRw("NumeroLic") = NumLic.Value
            xRw("DataLicenca") = DtLic.Value
            xRw("Unidade") = TxtUnidade.Text
            xRw("MacAddress") = TxtMac.Text
            DsLic.Tables(0).Rows.Add(xRw)


            Dim xXml As String = DsLic.GetXml()
            ' The whole dataset XML is encrypted as a single string.
            objWrite.WriteLine(xC64.Encrypt(xXml, "<CHAVE_SECRETA>"))



            objWrite.Close()
            objWrite.Dispose()

            Dim attributes As FileAttributes
            ' Applied only after the writer is closed.
            attributes = System.IO.FileAttributes.ReadOnly Or System.IO.FileAttributes.Hidden Or System.IO.FileAttributes.System
            'setting attributes to file 
            File.SetAttributes(TxtPercorso.Text & "\Apli_ALLARIA_Lic.sys", attributes)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub TxtMac_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtMac.DoubleClick
        TxtMac.Text = GetMACAddress()
    End Sub

    Private Sub TxtMac_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtMac.TextChanged

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            Dim xC64 As Encryption64 = New Encryption64

            'Ler pasta My.application.
            Dim xVersao As String = My.Application.Info.Version.ToString
            Dim xPastaAp As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
            Dim xPastaFinal As String = xPastaAp.Replace("\" & xVersao, "")

            ' Throws if LicSystem.ept was never written; the Catch shows the message.
            Dim objReader As New System.IO.StreamReader(xPastaFinal & "\LicSystem.ept")
            Dim xConte As String = objReader.ReadToEnd
            objReader.Close()
            xConte = xC64.Decrypt(xConte, "<CHAVE_SECRETA>")

            Dim DsLic As New DataSetLic

            ' The decrypted text serves as the folder holding the file from Button2_Click.
            If System.IO.File.Exists(xConte & "\Apli_ALLARIA_Lic.sys") = True Then

                Dim objReader2 As New System.IO.StreamReader(xConte & "\Apli_ALLARIA_Lic.sys")
                Dim Moeda As String
                Moeda = objReader2.ReadToEnd
                objReader2.Close()
                Moeda = xC64.Decrypt(Moeda, "<CHAVE_SECRETA>")

                Dim xsr = New System.IO.StringReader(Moeda)

                DsLic.ReadXml(xsr)
                Dim xMac As String = GetMACAddress()

                ' Throws when the file has no rows, and the Catch reports it.
                Dim xRw As DataRow = DsLic.Tables(0).Rows(0)


                ' A missing MAC becomes an empty string, and Contains("") is True for any string.
                ' A mismatch shows nothing.
                Dim xMacLic As String = IIf(IsDBNull(xRw("MacAddress")) = True, "", xRw("MacAddress"))
                If xMac.Contains(xMacLic) Then
                    MsgBox("Ok", MsgBoxStyle.Information)
                End If
            Else
                MsgBox("Licenca sem arquivo")
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Cancel lets the caller tell a dismissal apart from a wrong password.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
        Exit Sub
    End Sub
End Class
