''' <summary>
''' Collects four text values, checks them and inserts them as one row into the softdesigner table,
''' then closes the form. Button22 fills the executable path from a file picker, and Button1 closes
''' the form without saving. BtConcluir checks the fields in a fixed order, stops at the first blank
''' one and focuses it, and requires the executable to exist. It then runs a parameterized insert
''' over the connection from ModuloSupervisorio.ConectarDB and closes that connection in Finally.
''' </summary>
Public Class FrmAddSoftDesigner

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        Dim OpenFileDialog1 As New OpenFileDialog

        OpenFileDialog1.Filter = "exe files (*.exe)|*.exe|All files (*.*)|*.*"
        ' FilterIndex is 1-based, so the exe filter is preselected.
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            TxtExecutavel.Text = OpenFileDialog1.FileName

        End If

    End Sub

    Private Sub BtConcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtConcluir.Click

        If TxtLabelPadrao.Text.Trim = "" Then
            MsgBox("Digitar dados", MsgBoxStyle.Critical)
            TxtLabelPadrao.SelectAll()
            TxtLabelPadrao.Focus()
            Exit Sub
        End If

        If TxtNomeSoft.Text.Trim = "" Then
            MsgBox("Digitar dados", MsgBoxStyle.Critical)
            TxtNomeSoft.SelectAll()
            TxtNomeSoft.Focus()
            Exit Sub
        End If

        If TxtArquivoPrinter.Text.Trim = "" Then
            MsgBox("Digitar dados", MsgBoxStyle.Critical)
            TxtArquivoPrinter.SelectAll()
            TxtArquivoPrinter.Focus()
            Exit Sub
        End If

        If TxtExecutavel.Text.Trim = "" Then
            MsgBox("Digitar dados", MsgBoxStyle.Critical)
            TxtExecutavel.SelectAll()
            TxtExecutavel.Focus()
            Exit Sub
        End If

        ' File.Exists also returns False for a malformed path or a directory path.
        If System.IO.File.Exists(TxtExecutavel.Text) = False Then
            MsgBox("File Inexistente", MsgBoxStyle.Critical)
            TxtExecutavel.SelectAll()
            TxtExecutavel.Focus()
            Exit Sub
        End If

        ' The connection is obtained before Try, so if ConectarDB throws, the Finally block never
        ' runs.
        Dim Conn As ADODB.Connection = ModuloSupervisorio.ConectarDB
        Try

        Dim Cmd As New ADODB.Command
        Cmd.ActiveConnection = Conn
        Cmd.CommandText = "insert into softdesigner (descricao,Software,NomeFileZpl,LAbelPadrao) values (?,?,?,?)"
        ' ADO binds the ? placeholders by position, so the order of these Append calls must match
        ' the column list.
        Cmd.Parameters.Append(Cmd.CreateParameter("descricao", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, TxtNomeSoft.Text))
        Cmd.Parameters.Append(Cmd.CreateParameter("Software", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, TxtExecutavel.Text))
        Cmd.Parameters.Append(Cmd.CreateParameter("NomeFileZpl", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 20, TxtArquivoPrinter.Text))
        Cmd.Parameters.Append(Cmd.CreateParameter("LAbelPadrao", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 20, TxtLabelPadrao.Text))
        Cmd.Execute()

        Finally
        ' Runs even if Execute throws; that exception still propagates and skips Me.Close, leaving
        ' the form open.
        Conn.Close()
        Conn = Nothing
        End Try

        Me.Close()

    End Sub

End Class
