' Adds a blocking reason to the motivosbloqueio table through ADO. Saving requires a non-blank
' description. A positive NumId is stored as CodBloqueio, but only after checking that no row
' already uses it; otherwise only the description is inserted. The connection from ConectarDB is
' closed both when a duplicate code stops the save and after the insert, and the form closes once
' the save succeeds.
Imports ADODB
Public Class FrmAddMotivo
    ''' <summary>
    ''' Closes the form without writing anything.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub FrmAddMotivo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Trim is used only for this check; the untrimmed text is what gets stored.
        If TxtDescricao.Text.Trim = "" Then
            MsgBox("Digitar Descricao", MsgBoxStyle.Critical)
            TxtDescricao.Focus()
            Exit Sub
        End If
        'Grava os Dados
        Dim R As New Recordset
        Dim SQL As String

        Dim conn As Connection = ConectarDB()
        If NumId.Value > 0 Then
            SQL = "select idMotivosBloqueio from motivosbloqueio where CodBloqueio = " & Str(NumId.Value)
            ' A keyset cursor makes RecordCount return the real row count, which a forward-only
            ' cursor would report as -1.
            R.Open(SQL, conn, CursorTypeEnum.adOpenKeyset)
            If R.RecordCount > 0 Then
                R.Close()
                R = Nothing
                conn.Close()
                conn = Nothing
                MsgBox("Codigo Bloqueio ja existente", MsgBoxStyle.Critical)
                Exit Sub
            End If
            R.Close()
            R = Nothing
            SQL = "insert into motivosbloqueio (CodBloqueio,Descricao) values (?,?)"
            Dim Cmd As New Command
            Cmd.ActiveConnection = conn
            Cmd.CommandText = SQL
            Cmd.Parameters.Append(Cmd.CreateParameter("CodBloqueio", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, CInt(NumId.Value)))
            Cmd.Parameters.Append(Cmd.CreateParameter("Descricao", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Len(TxtDescricao.Text), TxtDescricao.Text))
            Cmd.Execute()
        Else
            ' With NumId at zero, CodBloqueio is left out of the insert.
            SQL = "insert into motivosbloqueio (Descricao) values (?)"
            Dim Cmd As New Command
            Cmd.ActiveConnection = conn
            Cmd.CommandText = SQL
            Cmd.Parameters.Append(Cmd.CreateParameter("Descricao", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Len(TxtDescricao.Text), TxtDescricao.Text))
            Cmd.Execute()

        End If
        conn.Close()
        conn = Nothing


        Me.Close()
    End Sub


End Class
