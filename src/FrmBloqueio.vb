' Creates, annotates, releases or displays blocks on a production order in the bloqueios table,
' using a grid of block reasons from MotivosBloqueio. The caller sets the mode flags and ids
' before showing the form, and leaving every flag False means insert mode. On load,
' CaricaBloqueios fills the grid, then CarregaBloqueio loads the existing record in the other
' modes. Button1 writes according to the mode through ExecutarComando, which binds user and notes
' text as parameters while ids and the timestamp are concatenated into the SQL.
Imports ADODB
Imports C1.Win.C1FlexGrid
Public Class FrmBloqueio
    ''' <summary>
    ''' Id of the existing block record, used when loading, updating notes and releasing;
    ''' yIdOrdemProd is used only when inserting.
    ''' </summary>
    Public vIdBloqueio As Long
    Public vAtualizar As Boolean = False
    Public yIdOrdemProd As Long
    Public vDesbloquear As Boolean = False
    Public vVisualiza As Boolean = False
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cn As ADODB.Connection = ConectarDB()
        Try
        Dim strsql As String
        Dim vIdMotivoBloqueio As Long = 0
        Dim x As Integer
        Dim rs As ADODB.Recordset
        rs = New ADODB.Recordset
        ' View mode writes nothing, so the button just closes the form.
        If vVisualiza = True Then

        ElseIf vDesbloquear = True Then
            ' Releasing sets StatusBloqueio to 0 and stores the releasing user, notes and the
            ' picker time, formatted as text in the SQL.
            strsql = "update bloqueios set usuarioDesbloqueio = ?,notesDesbloqueio = ?,DataHoraDesbloqueio = '" + Format(C1DataHora.Value, "yyyy-MM-dd HH:mm:ss") + "',StatusBloqueio = 0 where idBloqueio = " + Str(vIdBloqueio)
            ExecutarComando(cn, strsql, vUtente, TxtNotes.Text)
        Else
            If vAtualizar = True Then
                strsql = "update bloqueios set notes = ? where idBloqueio = " + Str(vIdBloqueio)
                ExecutarComando(cn, strsql, TxtNotes.Text)

            Else
                ' Row 0 is the header, so data rows start at 1. Each checked reason gets its own
                ' insert with the same time, order and notes, so three checked rows make three
                ' records. If no row is checked, nothing is inserted and the form still closes.
                For x = 1 To C1F1.Rows.Count - 1
                    If C1F1.GetCellCheck(x, 0) = CheckEnum.Checked Then
                        ' Column 1 holds the reason id placed there by CaricaBloqueios.
                        vIdMotivoBloqueio = C1F1.Item(x, 1)
                        strsql = "insert into bloqueios (DataHora,IdOrdemProd,Usuario,IdMotivoBloqueio,Notes,StatusBloqueio) values ('" + Format(C1DataHora.Value, "yyyy-MM-dd HH:mm:ss") + "'," + Str(yIdOrdemProd) + ",?," + Str(vIdMotivoBloqueio) + ",?,1)"
                        ExecutarComando(cn, strsql, vUtente, TxtNotes.Text)
                    End If
                Next
            End If
        End If

        Finally
        ' The connection closes even when a command throws, but the exception then skips Me.Close
        ' and the form stays open.
        cn.Close()

        cn = Nothing
        End Try
        Me.Close()
    End Sub

    ''' <summary>
    ''' Binds each value, in order, to the next ? placeholder as a wide-string input parameter.
    ''' Nothing becomes an empty string, and the size is at least 1, so "ab" gets size 2 and "" gets
    ''' size 1.
    ''' </summary>
    Private Sub ExecutarComando(ByVal cn As ADODB.Connection, ByVal sql As String, ByVal ParamArray valores() As String)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cn
        cmd.CommandText = sql
        cmd.CommandType = CommandTypeEnum.adCmdText
        For Each v As String In valores
            Dim s As String = If(v, "")
            cmd.Parameters.Append(cmd.CreateParameter("", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(1, s.Length), s))
        Next
        cmd.Execute()
    End Sub

    Private Sub FrmBloqueio_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Default for insert and release; CarregaBloqueio overwrites it in update and view modes.
        C1DataHora.Value = Now
        CaricaBloqueios()
        ' In every existing-record mode the reason checkboxes are locked. Release mode alone keeps
        ' the date editable so the release time can be chosen.
        If vAtualizar = True Then
            C1F1.Cols(0).AllowEditing = False
            C1DataHora.Enabled = False
            CarregaBloqueio()
        ElseIf vDesbloquear = True Then
            C1F1.Cols(0).AllowEditing = False
            CarregaBloqueio()
        ElseIf vVisualiza = True Then
            C1F1.Cols(0).AllowEditing = False
            C1DataHora.Enabled = False
            TxtNotes.ReadOnly = True
            CarregaBloqueio()
        End If

    End Sub
    Private Sub CaricaBloqueios()
        Dim cn As ADODB.Connection
        Dim strsql As String
        Dim rs As ADODB.Recordset
        cn = ConectarDB()
        C1F1.BeginUpdate()

        ' Keeps only the header row so a reload starts from an empty grid.
        C1F1.Rows.Count = 1
        strsql = "select idMotivosBloqueio,Descricao,CodBloqueio from MotivosBloqueio order by Descricao"
        rs = New ADODB.Recordset
        rs.Open(strsql, cn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            Do While rs.EOF = False

                C1F1.Rows.Add()
                ' Columns 1 to 3 hold id, code and description, with nulls turned into 0 or an
                ' empty string.
                C1F1(C1F1.Rows.Count - 1, 1) = IIf(IsDBNull(rs.Fields("idMotivosBloqueio").Value) = True, 0, rs.Fields("idMotivosBloqueio").Value)
                C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(rs.Fields("CodBloqueio").Value) = True, "", rs.Fields("CodBloqueio").Value)
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(rs.Fields("Descricao").Value) = True, "", rs.Fields("Descricao").Value)
                rs.MoveNext()
            Loop
        End If
        rs.Close()

        rs = Nothing
        cn.Close()

        cn = Nothing
        C1F1.EndUpdate()
    End Sub
    Private Sub CarregaBloqueio()
        Dim cn As ADODB.Connection
        Dim strsql As String
        Dim rs As ADODB.Recordset
        Dim x As Integer
        Dim IdMotivoBloqueio As Long
        cn = ConectarDB()
        rs = New ADODB.Recordset
        strsql = "select * from Bloqueios where idBloqueio = " + Str(vIdBloqueio)
        rs.Open(strsql, cn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            IdMotivoBloqueio = IIf(IsDBNull(rs.Fields("IdMotivoBloqueio").Value) = True, 0, rs.Fields("IdMotivoBloqueio").Value)
            ' In release mode the form shows the current user as the releaser and leaves the notes
            ' and date for the release entry.
            If vDesbloquear = False Then
                TxtNotes.Text = IIf(IsDBNull(rs.Fields("Notes").Value) = True, "", rs.Fields("Notes").Value)
                LblUser.Text = IIf(IsDBNull(rs.Fields("usuario").Value) = True, "", rs.Fields("usuario").Value)
                C1DataHora.Value = IIf(IsDBNull(rs.Fields("datahora").Value) = True, Nothing, rs.Fields("datahora").Value)
            Else
                LblUser.Text = vUtente
            End If
            ' View mode replaces the fields with the release data, so it shows who released the
            ' block, with which notes and when.
            If vVisualiza = True Then
                TxtNotes.Text = IIf(IsDBNull(rs.Fields("NotesDesbloqueio").Value) = True, "", rs.Fields("NotesDesbloqueio").Value)
                LblUser.Text = IIf(IsDBNull(rs.Fields("usuarioDesbloqueio").Value) = True, "", rs.Fields("usuarioDesbloqueio").Value)
                C1DataHora.Value = IIf(IsDBNull(rs.Fields("datahoraDesbloqueio").Value) = True, Nothing, rs.Fields("datahoraDesbloqueio").Value)
            End If

            ' Checks the first row whose id matches the stored reason and scrolls it into view.
            For x = 1 To C1F1.Rows.Count - 1
                If C1F1.Item(x, 1) = IdMotivoBloqueio Then
                    C1F1.SetCellCheck(x, 0, CheckEnum.Checked)
                    C1F1.ShowCell(x, 1)
                    Exit For
                End If
            Next


        End If
        rs.Close()
        rs = Nothing
        cn.Close()
        cn = Nothing
    End Sub
End Class
