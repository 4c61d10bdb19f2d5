' Lists block reasons from MotivosBloqueio in the C1F4 grid and lets the user add or delete them
' by clicking images in column 0. Row 0 carries the add image, and each loaded data row carries a
' delete image. After the add dialog closes or a delete runs, CaricaMotivos rebuilds the grid from
' the table. A delete is refused while any row in bloqueios still refers to the reason.
Imports ADODB

Public Class FrmMotivosBloqueio

    Private Sub FrmMotivosBloqueio_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        C1F4.SetCellImage(0, 0, My.Resources.add2)
        CaricaMotivos()
    End Sub

    Private Sub C1F4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1F4.Click
        ' Only clicks in column 0 act: row 0 is the header with the add image, and rows above 0
        ' are data rows with the delete image.
        If C1F4.MouseCol = 0 Then
            If C1F4.MouseRow = 0 Then
                ' Adding needs an access level vNivel of 4 or more, so levels up to 3 stop here.
                If vNivel < 4 Then
                    MsgBox("Usuario nao habilitado", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                Dim frm As New FrmAddMotivo
                frm.ShowDialog()
                CaricaMotivos()
            ElseIf C1F4.MouseRow > 0 Then
                Dim risp As Integer
                Dim vCt As Integer
                Dim vCd As Long
                Dim vSql As String
                Dim rs As Recordset
                Dim Conn As ADODB.Connection
                ' Column 1 holds the idMotivosBloqueio that CaricaMotivos wrote for the row.
                vCd = C1F4.Item(C1F4.Row, 1)
                risp = MsgBox("Tem Certeza?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo)
                If risp <> vbYes Then
                    Exit Sub
                End If
                Conn = ConectarDB
                rs = New Recordset
                vSql = "select idBloqueio from bloqueios where idMotivoBloqueio = " & Str(vCd)
                rs.Open(vSql, Conn, CursorTypeEnum.adOpenKeyset)
                ' A keyset cursor gives a real RecordCount, so one referencing block is enough to
                ' cancel the delete; the recordset and connection are closed before returning.
                If rs.RecordCount > 0 Then
                    rs.Close()
                    rs = Nothing
                    Conn.Close()
                    Conn = Nothing
                    MsgBox("Impossivel excluir motivos associados a um bloqueio", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                rs.Close()
                rs = Nothing
                vSql = "delete from motivosbloqueio where idmotivosbloqueio = " & Str(vCd)
                Conn.Execute(vSql)
                Conn.Close()
                Conn = Nothing
                CaricaMotivos()
            End If
        End If


    End Sub

    Private Sub CaricaMotivos()
        Dim rs As Recordset
        Dim Conn As Connection
        Conn = ConectarDB()
        C1F4.BeginUpdate()
        ' Cutting the count to 1 keeps only the header row, so a reload never duplicates earlier
        ' rows.
        C1F4.Rows.Count = 1
        rs = New Recordset

        Dim vSql As String
        vSql = "select * from MotivosBloqueio order by idMotivosBloqueio"
        rs.Open(vSql, Conn, CursorTypeEnum.adOpenKeyset)
        If rs.RecordCount > 0 Then
            Do Until rs.EOF
                C1F4.Rows.Add()
                ' Null columns become 0 or an empty string, so every cell gets a value.
                C1F4.Item(C1F4.Rows.Count - 1, 1) = IIf(IsDBNull(rs.Fields("idMotivosBloqueio").Value) = True, 0, rs.Fields("idMotivosBloqueio").Value)
                C1F4.Item(C1F4.Rows.Count - 1, 2) = IIf(IsDBNull(rs.Fields("CodBloqueio").Value) = True, 0, rs.Fields("CodBloqueio").Value)
                C1F4.Item(C1F4.Rows.Count - 1, 3) = IIf(IsDBNull(rs.Fields("descricao").Value) = True, "", rs.Fields("descricao").Value)
                C1F4.SetCellImage(C1F4.Rows.Count - 1, 0, My.Resources.delete2)
                rs.MoveNext()
            Loop
        End If
        rs.Close()
        rs = Nothing
        C1F4.EndUpdate()
        Conn.Close()
        Conn = Nothing
    End Sub
   
End Class
