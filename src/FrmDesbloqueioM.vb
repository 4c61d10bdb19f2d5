Imports ADODB


Public Class FrmDesbloqueioM

    ''' <summary>
    ''' Pre-fills the unlock time with the current moment and shows the logged-in user from vUtente,
    ''' so both are ready before Button1 writes them.
    ''' </summary>
    Private Sub FrmDesbloqueioM_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        C1DataHora.Value = Now
        LblUser.Text = vUtente
    End Sub

    ''' <summary>
    ''' Marks every listed block as unlocked, stamping each row with the same user, notes and
    ''' date-time taken from the form.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim cnx2 As ADODB.Connection
        Dim Consulta As String
        Dim Campo As Long = 0

        cnx2 = ConectarDB()
        Try

        ' Row 0 is the header; column 1 holds each idBloqueio. An empty grid updates nothing.
        For lin As Integer = 1 To C1F1.Rows.Count - 1
            Campo = C1F1.Item(lin, 1)

            Consulta = "update bloqueios set usuarioDesbloqueio = ?,notesDesbloqueio = ?," & _
            "DataHoraDesbloqueio = ?,StatusBloqueio = 0 where idBloqueio = ?"
            ' A fresh Command per row keeps the parameter list at exactly four; reusing one would
            ' keep appending parameters.
            Dim Cmd As New ADODB.Command
            Cmd.ActiveConnection = cnx2
            Cmd.CommandText = Consulta
            ' ADO rejects variable-length parameters of size 0, so an empty user or note still
            ' gets size 1.
            Cmd.Parameters.Append(Cmd.CreateParameter("usuario", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(1, Len(vUtente & "")), vUtente & ""))
            Cmd.Parameters.Append(Cmd.CreateParameter("notes", DataTypeEnum.adLongVarChar, ParameterDirectionEnum.adParamInput, Math.Max(1, Len(TxtNotes.Text)), TxtNotes.Text))
            ' The format always yields 19 characters: 14 digits plus 5 separators.
            Cmd.Parameters.Append(Cmd.CreateParameter("datahora", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 19, Format(C1DataHora.Value, "yyyy-MM-dd HH:mm:ss")))
            Cmd.Parameters.Append(Cmd.CreateParameter("id", DataTypeEnum.adBigInt, ParameterDirectionEnum.adParamInput, , Campo))
            Cmd.Execute()
        Next

        Finally
        ' Runs even when an update throws; the exception then propagates and skips Me.Close,
        ' leaving the form open.
        cnx2.Close()
        cnx2 = Nothing
        End Try

        Me.Close()

    End Sub

    ''' <summary>
    ''' Closes without touching the database.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
