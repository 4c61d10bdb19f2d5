' Shows entries from the LogSoftware table in the C1F3 grid for a chosen date range, optionally
' filtered by text in the description. Clicking Button15 runs CarregaReportRejeito, which builds a
' SQL string from the pickers and TxtDesc, opens an ADODB recordset on a connection from
' ModuloSupervisorio.ConectarDB, and copies each row into the grid. On load both pickers are set
' to the current time, so the first search covers only today.
Imports ADODB
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.OleDb
Public Class FrmLog
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        CarregaReportRejeito()
    End Sub
    Private Sub CarregaReportRejeito()
        Dim Sql As String = ""
        Dim ConLoc As ADODB.Connection = ModuloSupervisorio.ConectarDB
        Try
            ' DataI starts as the start date but is overwritten for each row read below.
            Dim DataI As Date = DtDalR.Value.Date

            Me.Cursor = Cursors.WaitCursor

            ' Grid redraw stays suspended while rows are added, and both the normal path and the
            ' Catch call EndUpdate.
            Me.C1F3.BeginUpdate()
            Me.C1F3.Clear(C1.Win.C1FlexGrid.ClearFlags.Content)
            ' Only the header row is kept, so each search replaces the previous results.
            Me.C1F3.Rows.Count = 1

            Dim Rs As ADODB.Recordset = New ADODB.Recordset
            If TxtDesc.Text.Trim = "" Then
                ' The range runs from 00:00:00 of the start day to 23:59:59 of the end day; a
                ' start on the 2nd and an end on the 3rd gives two full days.
                Sql = "SELECT * FROM LogSoftware where datahora >= '" + Format$(DtDalR.Value, "yyyy-MM-dd") + " 00:00:00' and datahora <= '" + Format$(DtAlR.Value, "yyyy-MM-dd") + " 23:59:59' " & _
                " order by DataHora"
            Else
                Sql = "SELECT * FROM LogSoftware where descricao like '%" + ModuloSupervisorio.DoubleApice(TxtDesc.Text) + "%' and datahora >= '" + Format$(DtDalR.Value, "yyyy-MM-dd") + " 00:00:00' and datahora <= '" + Format$(DtAlR.Value, "yyyy-MM-dd") + " 23:59:59' " & _
                " order by DataHora"
            End If


            ' A keyset cursor reports a real RecordCount, which the next check relies on.
            Rs.Open(Sql, ConLoc, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
            If Rs.RecordCount > 0 Then

                While Rs.EOF = False
                    Me.C1F3.Rows.Add()

                    DataI = IIf(IsDBNull(Rs.Fields.Item("DataHora").Value) = True, Nothing, Rs.Fields("DataHora").Value)
                    ' Rows.Count - 1 addresses the row just added.
                    Me.C1F3(Me.C1F3.Rows.Count - 1, "DataHora") = DataI
                    Me.C1F3(Me.C1F3.Rows.Count - 1, "usuario") = IIf(IsDBNull(Rs.Fields.Item("usuario").Value) = True, "", Rs.Fields.Item("usuario").Value)
                    Me.C1F3(Me.C1F3.Rows.Count - 1, "ValorM") = IIf(IsDBNull(Rs.Fields.Item("ValorM").Value) = True, "", Rs.Fields.Item("VAlorM").Value)
                    Me.C1F3(Me.C1F3.Rows.Count - 1, "Descricao") = IIf(IsDBNull(Rs.Fields.Item("Descricao").Value) = True, "", Rs.Fields.Item("Descricao").Value)
                    Me.C1F3(Me.C1F3.Rows.Count - 1, "ValorA") = IIf(IsDBNull(Rs.Fields.Item("ValorA").Value) = True, "", Rs.Fields.Item("VAlorA").Value)
                    Me.C1F3.AutoSizeRow(Me.C1F3.Rows.Count - 1)
                    Rs.MoveNext()
                End While
            End If

            Rs.Close()
            Rs = Nothing

            ConLoc.Close()
            ConLoc = Nothing

            Me.C1F3.EndUpdate()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.C1F3.EndUpdate()
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            ' The connection is closed even when the error came from the query.
            If IsNothing(ConLoc) = False Then
                ConLoc.Close()
                ConLoc = Nothing
            End If
        End Try
    End Sub

    Private Sub FrmLog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DtDalR.Value = Now
        DtAlR.Value = Now
    End Sub

    Private Sub C1F3_Click(sender As Object, e As EventArgs) Handles C1F3.Click

    End Sub
End Class
