Imports ADODB
Public Class FrmCreateReport
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lists the tables of the database in use; the list is read-only, so a report can only be
    ''' made from a name that the server gave.
    ''' </summary>
    Private Sub FrmCreateReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim conn As Connection = ConectarDB()
        Dim Cmd As New Command
        Dim R As New Recordset
        Cmd.ActiveConnection = conn
        Cmd.CommandText = "select table_name as Tabela from information_schema.tables where table_schema = ? order by table_name"
        Cmd.Parameters.Append(Cmd.CreateParameter("table_schema", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 64, xBancoDeDados))
        ' A keyset cursor is used so RecordCount gives the real row count instead of -1.
        R.Open(Cmd, , CursorTypeEnum.adOpenKeyset)
        If R.RecordCount > 0 Then
            Do Until R.EOF
                CbTabella.Items.Add(R.Fields("Tabela").Value & "")
                R.MoveNext()
            Loop
        End If
        R.Close()
        conn.Close()
    End Sub

    ''' <summary>
    ''' Shows every row of the chosen table in FrmStampaReport's report C1r, with the table's name
    ''' in its header.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If CbTabella.SelectedIndex < 0 Then
            MsgBox("Selecionar uma tabela", MsgBoxStyle.Critical)
            CbTabella.Focus()
            Exit Sub
        End If
        Dim xTabela As String = CbTabella.SelectedItem
        Dim conn As Connection = ConectarDB()
        Dim R As New Recordset
        ' A table name can't be a parameter: it comes from the server's list, between backticks.
        R.Open("select * from `" & xTabela.Replace("`", "``") & "`", conn, CursorTypeEnum.adOpenKeyset)
        Dim Ds As DataSet = ConvertRecordsetToDataset(R, xTabela, New DataSet)
        R.Close()
        conn.Close()

        Dim FrmStampa As New FrmStampaReport
        FrmStampa.xRelatorio = "C1r"
        FrmStampa.C1r.DataSource.Recordset = Ds.Tables(0)
        FrmStampa.C1r.Fields("LblDados").Text = "Tabela: " & xTabela
        FrmStampa.ShowDialog()
    End Sub
End Class
