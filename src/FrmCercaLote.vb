' Lets the user pick a production lot: each load and each keystroke in TxtLote re-queries
' OrdemProd for the distinct Lote values containing the typed text and refills grid C1F1. When
' xIsCercaData is True, the query also limits DataOP to the xDataInicial–xDataFinal range. The
' choice is returned through vLoteSel, which ends up empty when Button1 closes the form.
Imports ADODB
Public Class FrmCercaLote

    ''' <summary>
    ''' Read only when xIsCercaData is True; the caller must set all three before showing the form,
    ''' because Load queries at once.
    ''' </summary>
    Public xDataInicial As DateTime
    Public xDataFinal As DateTime
    Public xIsCercaData As Boolean

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        vLoteSel = ""
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Row 0 is the header, so a count above 1 means at least one lot is listed.
        If C1F1.Rows.Count > 1 Then
            vLoteSel = C1F1(C1F1.Row, 1)
            Me.Close()
        End If
    End Sub

    Private Sub carregaLotes()

        Dim Cn As Connection = ConectarDB()
        Dim Sql As String
        Dim RdOp As New Recordset

        C1F1.BeginUpdate()
        C1F1.Clear(C1.Win.C1FlexGrid.ClearFlags.UserData)
        ' Keeps only the header row before refilling.
        C1F1.Rows.Count = 1
        If xIsCercaData = True Then
            ' Both bounds are inclusive and compared to the second, e.g. 2024-03-01 00:00:00
            ' through 2024-03-31 23:59:59.
            Sql = "select distinct Lote from  OrdemProd where lote like '%" & DoubleApice(TxtLote.Text) & "%' and DataOP >= '" & Format(xDataInicial, "yyyy-MM-dd HH:mm:ss") & "' and DataOP <= '" & Format(xDataFinal, "yyyy-MM-dd HH:mm:ss") & "'  order by lote"
        Else
            Sql = "select distinct Lote from  OrdemProd where lote like '%" & DoubleApice(TxtLote.Text) & "%'  order by lote"
        End If
        ' Cursor type 1 is a keyset cursor, so RecordCount gives the real row count.
        RdOp.Open(Sql, Cn, 1, -1)

        If RdOp.RecordCount > 0 Then
            Do While Not RdOp.EOF
                C1F1.Rows.Add()
                ' A null lot is listed as an empty string.
                C1F1(C1F1.Rows.Count - 1, 1) = IIf(IsDBNull(RdOp.Fields("Lote").Value) = True, "", RdOp.Fields("Lote").Value)
                RdOp.MoveNext()
            Loop
        End If
        RdOp.Close()
        RdOp = Nothing
        C1F1.EndUpdate()
        Cn.Close()
        Cn = Nothing
    End Sub

    Private Sub FrmCercaLote_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        carregaLotes()
    End Sub

    Private Sub txtLote_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtLote.TextChanged
        carregaLotes()
    End Sub
End Class
