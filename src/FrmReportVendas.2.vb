' Report form that, on load, makes sure a Zebra printer name setting exists, sets the date range
' from today's midnight to now, and fills the product combo. Changing either date disables Button4
' and Button5 and reloads the production-order combo for that range, narrowed by the lot in TxLote
' when one is typed. Button2 fills the grid through CarregaSimples or CarregaNew, depending on
' CkSimples, then re-enables the two buttons and shows how long the load took. Both combos are
' bound to ArrayLists of CaricaCombo whose first entry has id 0.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Preview
Imports C1.C1Report
Imports NorviNo.ModuloSupervisorio
Imports NorviNo.ModuloXML
Partial Public Class FrmReportVendas
    Inherits System.Windows.Forms.Form


    Private Sub FrmReportVendas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' When the stored value reads "?!?", the default "Zebra1" is written back so later loads
        ' find a saved name; otherwise the stored name is used.
        If LeggeStr("Conexoes", "PrinterZebra1") = "?!?" Then
            ScriveStr("Conexoes", "PrinterZebra1", "Zebra1", "System.String")
            vPrinterZebra1 = "Zebra1"
        Else
            vPrinterZebra1 = LeggeStr("Conexoes", "PrinterZebra1")
        End If

        Dim agora As DateTime = Now
        ' Subtracting the current hour, minute and second gives today's midnight with milliseconds
        ' kept, so 14:35:20.500 becomes 00:00:00.500. Setting the pickers raises their
        ' ValueChanged handlers when the value changes, which reload the order combo.
        DtDal.Value = agora.AddHours(agora.Hour * -1).AddMinutes(agora.Minute * -1).AddSeconds(agora.Second * -1)

        DtAl.Value = Now
        CarregaProdutos()


    End Sub

#Region "Produtos"
    Private Sub CarregaProdutos()
        Dim ConnGold As ADODB.Connection = ConectarDB()
        Dim StrSelect As String
        Dim ArrayDoc As New ArrayList
        Dim RsCadOP As ADODB.Recordset
        ' The first entry has id 0, so the combo opens with no product chosen.
        ArrayDoc.Add(New CaricaCombo(0, "SELECIONAR PRODUTO"))
        RsCadOP = New ADODB.Recordset
        StrSelect = "select idProduto,Descricao from Produtos order by descricao"
        Try
        RsCadOP.Open(StrSelect, ConnGold, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
        If RsCadOP.RecordCount > 0 Then
            While RsCadOP.EOF = False
                ' A null id becomes 0 and a null description becomes an empty string, so such a
                ' row still yields an entry.
                ArrayDoc.Add(New CaricaCombo(IIf(IsDBNull(RsCadOP.Fields("idproduto").Value), 0, RsCadOP.Fields("idproduto").Value), IIf(IsDBNull(RsCadOP.Fields("descricao").Value), "", RsCadOP.Fields("descricao").Value)))
                RsCadOP.MoveNext()
            End While
        End If

        RsCadOP.Close()
        RsCadOP = Nothing
        Finally
        ConnGold.Close()
        ConnGold = Nothing
        End Try

        CbProduto.DisplayMember = "Descrizione"
        CbProduto.ValueMember = "Valor"

        ' DataSource is assigned after the member names, so the binding uses them from the start.
        CbProduto.DataSource = ArrayDoc

    End Sub

#End Region

#Region "OP"
    ''' <summary>
    ''' The buttons stay disabled until Button2 reloads the grid for the new range.
    ''' </summary>
    Private Sub DtDal_ValueChanged(sender As Object, e As EventArgs) Handles DtDal.ValueChanged
        Button5.Enabled = False
        Button4.Enabled = False
        CarregaOP()

    End Sub

    Private Sub CarregaOP()
        Dim ConnGold As ADODB.Connection = ConectarDB()
        Dim StrSelect As String
        Dim ArrayDoc As New ArrayList
        Dim RsCadOP As ADODB.Recordset
        ArrayDoc.Add(New CaricaCombo(0, ""))
        RsCadOP = New ADODB.Recordset
        ' With a lot typed, the query also filters on it; both dates are sent as yyyy-MM-dd
        ' HH:mm:ss text and both bounds are inclusive.
        If TxLote.Text <> "" Then
            StrSelect = "select idOrdemProd,NumeroOP,Lote,LiderProd from OrdemProd where lote = '" & ModuloSupervisorio.DoubleApice(TxLote.Text) & "' and dataOp >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and dataOp <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' order by descricao"

        Else
            StrSelect = "select idOrdemProd,NumeroOP,Lote,LiderProd from OrdemProd where dataOp >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and dataOp <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' order by descricao"
        End If


        Try
        RsCadOP.Open(StrSelect, ConnGold, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
        If RsCadOP.RecordCount > 0 Then
            While RsCadOP.EOF = False
                ' Each entry reads like "O.P: 12 Lote: A3 - Lider: x", with null fields shown as
                ' blanks.
                ArrayDoc.Add(New CaricaCombo(IIf(IsDBNull(RsCadOP.Fields("idOrdemProd").Value), 0, RsCadOP.Fields("idOrdemProd").Value), "O.P: " & IIf(IsDBNull(RsCadOP.Fields("NumeroOP").Value), "", RsCadOP.Fields("NumeroOP").Value) & " Lote: " & IIf(IsDBNull(RsCadOP.Fields("Lote").Value), "", RsCadOP.Fields("Lote").Value) & " - Lider: " & IIf(IsDBNull(RsCadOP.Fields("LiderProd").Value), "", RsCadOP.Fields("LiderProd").Value)))
                RsCadOP.MoveNext()
            End While
        End If
        RsCadOP.Close()
        RsCadOP = Nothing
        Finally
        ConnGold.Close()
        ConnGold = Nothing
        End Try

        CbOrdemProd.DisplayMember = "Descrizione"
        CbOrdemProd.ValueMember = "Valor"

        CbOrdemProd.DataSource = ArrayDoc

    End Sub

    Private Sub DtAl_ValueChanged(sender As Object, e As EventArgs) Handles DtAl.ValueChanged
        Button5.Enabled = False
        Button4.Enabled = False
        CarregaOP()
    End Sub
#End Region

#Region "Carrega Grid"


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim inizio, fine As DateTime
        Dim differenza As TimeSpan

        Dim intero As Double

        inizio = Now

        If CkSimples.Checked Then
            CarregaSimples()
        Else
            CarregaNew()
        End If


        fine = Now

        ' If either loader throws, these lines are never reached and the buttons stay disabled.
        Button5.Enabled = True
        Button4.Enabled = True

        differenza = fine.Subtract(inizio)
        intero = differenza.TotalMilliseconds

        ' The #####0 format rounds to whole milliseconds, so 123.6 shows as "124 ms".
        LblTimer.Text = intero.ToString("#####0") & " ms"

    End Sub

#End Region

End Class
