' Drives a sales report form: on load it reads or seeds the Zebra printer setting, sets the date
' range from midnight today to now, and fills the product list. Changing either date reloads the
' production-order list for that range, optionally narrowed by lot, and disables Button4 and
' Button5. Button2 runs the simple or full load, re-enables those buttons and shows the elapsed
' time.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports ADODB

Partial Public Class ReportVendas_DataExp
    Inherits System.Windows.Forms.Form

    Private Sub ReportVendas_DataExp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When the stored setting reads as the "?!?" marker, the default Zebra1 is written back
        ' and used; otherwise the stored name is used.
        If LeggeStr("Conexoes", "PrinterZebra1") = "?!?" Then
            ScriveStr("Conexoes", "PrinterZebra1", "Zebra1", "System.String")
            vPrinterZebra1 = "Zebra1"
        Else
            vPrinterZebra1 = LeggeStr("Conexoes", "PrinterZebra1")
        End If
 
        ' Subtracts the current hour, minute and second to get midnight today; milliseconds stay,
        ' so 14:35:20.250 gives 00:00:00.250.
        DtDal.Value = Now.AddHours(Now.Hour * -1).AddMinutes(Now.Minute * -1).AddSeconds(Now.Second * -1)
        DtAl.Value = Now
       
        Call CarregaProdutos()
    End Sub

    Private Sub CarregaProdutos()
        Dim NewConn As Connection = ConectarDB()
        Dim sSQL As String
        Dim elenco_DisTurni As New ArrayList
        ' Value 0 is the "select product" placeholder at the top of the list.
        elenco_DisTurni.Add(New CaricaCombo(0, "SELECIONAR PRODUTO"))

        Dim NewRs As New Recordset
        sSQL = "select idProduto,Descricao from Produtos order by descricao"
        ' Cursor type 1 is an ADO keyset cursor, so RecordCount holds a real count rather than -1.
        NewRs.Open(sSQL, NewConn, 1, -1)

        If NewRs.RecordCount > 0 Then
            Do While NewRs.EOF = False

                ' A null id becomes 0 and a null description becomes empty text.
                elenco_DisTurni.Add(New CaricaCombo(IIf(IsDBNull(NewRs.Fields("idproduto").Value), 0, NewRs.Fields("idproduto").Value), IIf(IsDBNull(NewRs.Fields("descricao").Value), "", NewRs.Fields("descricao").Value)))
                NewRs.MoveNext()
            Loop
        End If
        NewRs.Close()
        NewRs = Nothing
        NewConn.Close()
        NewConn = Nothing

        ' The combo reads the Descrizione and Valor members of each CaricaCombo entry; DataSource
        ' is assigned after these are set.
        CbProduto.DisplayMember = "Descrizione"
        CbProduto.ValueMember = "Valor"
        CbProduto.DataSource = elenco_DisTurni

    End Sub

    Private Sub DtDal_ValueChanged(sender As Object, e As EventArgs) Handles DtDal.ValueChanged
        ' Results no longer match the new range, so these stay off until Button2 reloads the data.
        Button5.Enabled = False
        Button4.Enabled = False
        CarregaOP()
    End Sub

    Private Sub CarregaOP()
        Dim NewConn As Connection = ConectarDB()
        Dim sSQL As String
        Dim elenco_DisTurni As New ArrayList
        elenco_DisTurni.Add(New CaricaCombo(0, ""))

        Dim NewRs As New Recordset
        ' With a lot typed, only orders for that lot are listed; both date bounds are inclusive.
        If TxLote.Text <> "" Then
            sSQL = "select idOrdemProd,NumeroOP,Lote,LiderProd from OrdemProd where lote = '" + DoubleApice(TxLote.Text) + "' and dataOp >= '" + Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") + "' and dataOp <= '" + Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") + "' order by descricao"
        Else
            sSQL = "select idOrdemProd,NumeroOP,Lote,LiderProd from OrdemProd where dataOp >= '" + Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") + "' and dataOp <= '" + Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") + "' order by descricao"
        End If
        NewRs.Open(sSQL, NewConn, 1, -1)

        If NewRs.RecordCount > 0 Then
            Do While NewRs.EOF = False
                ' Display text reads like "O.P: 12 Lote: A3 - Lider: name", with nulls shown as
                ' empty.
                elenco_DisTurni.Add(New CaricaCombo(IIf(IsDBNull(NewRs.Fields("idOrdemProd").Value), 0, NewRs.Fields("idOrdemProd").Value), "O.P: " & IIf(IsDBNull(NewRs.Fields("NumeroOP").Value), "", NewRs.Fields("NumeroOP").Value) & " Lote: " & IIf(IsDBNull(NewRs.Fields("Lote").Value), "", NewRs.Fields("Lote").Value) & " - Lider: " & IIf(IsDBNull(NewRs.Fields("LiderProd").Value), "", NewRs.Fields("LiderProd").Value)))
                NewRs.MoveNext()
            Loop
        End If
        NewRs.Close()
        NewRs = Nothing
        NewConn.Close()
        NewConn = Nothing

        CbOrdemProd.DisplayMember = "Descrizione"
        CbOrdemProd.ValueMember = "Valor"
        CbOrdemProd.DataSource = elenco_DisTurni
    End Sub

    Private Sub DtAl_ValueChanged(sender As Object, e As EventArgs) Handles DtAl.ValueChanged
        Button5.Enabled = False
        Button4.Enabled = False
        CarregaOP()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim D1 As DateTime
        D1 = Now
        If CkSimples.Checked = True Then
            Call CarregaSimples()
        Else
            Call CarregaNew()
        End If

        Dim D2 As DateTime
        D2 = Now

        Button5.Enabled = True
        Button4.Enabled = True

        Dim sp As TimeSpan = D2.Subtract(D1)
        Dim Diff As Double = sp.TotalMilliseconds
        ' The format rounds to whole milliseconds, so 1234.6 shows as "1235 ms".
        LblTimer.Text = Diff.ToString("#####0") + " ms"
    End Sub

End Class
