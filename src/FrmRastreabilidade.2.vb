' Fills the traceability form's selectors from the database and tracks the client picked for it.
' On load it reads or creates the Zebra printer setting, sets the date range to today so far, and
' fills the archive-table and product combos. The production-order list is rebuilt by CarregaOP
' from the lot text box and that date range. The client is chosen in a modal FrmClientes dialog,
' which hands back its choice through the shared vClienteSel; the result is kept in xIdCliente and
' shown in LblCliente.
Imports ADODB
Imports C1.Win.C1FlexGrid

Partial Public Class FrmRastreabilidade
    Inherits System.Windows.Forms.Form

    Private Sub FrmRastreabilidade_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' When the stored value reads back as "?!?", the default name Zebra1 is saved and used;
        ' otherwise the stored name is used.
        If LeggeStr("Conexoes", "PrinterZebra1") = "?!?" Then
            ScriveStr("Conexoes", "PrinterZebra1", "Zebra1", "System.String")
            vPrinterZebra1 = "Zebra1"
        Else
            vPrinterZebra1 = LeggeStr("Conexoes", "PrinterZebra1")
        End If

        ' Subtracts the current hour, minute and second from now, so 14:35:20.5 becomes 00:00:00.5
        ' today; the fraction of a second is kept.
        DtDal.Value = Now.AddHours(Now.Hour * -1).AddMinutes(Now.Minute * -1).AddSeconds(Now.Second * -1)
        DtAl.Value = Now

        CarregaTabelas()

        CarregaLocale()

        CarregaProdutos()

    End Sub

    Private Sub CarregaTabelas()
        Dim cn As Connection
        Dim sSql As String
        Dim CbDt As New ArrayList
        Dim rs As Recordset
        cn = ConectarDB()
        rs = New Recordset
        ' Lists only tables in the connected schema whose names start with ProducaoArc, in name
        ' order; each name is both the text and the value.
        sSql = "SELECT table_name FROM information_schema.tables where TABLE_SCHEMA = '" & DoubleApice(xBancoDeDados) & "' and table_name Like 'ProducaoArc%' order by table_name"

        ' Opened as a keyset cursor so RecordCount gives the row count before the loop runs.
        rs.Open(sSql, cn, CursorTypeEnum.adOpenKeyset)
        If rs.RecordCount > 0 Then
            Do While Not rs.EOF
                CbDt.Add(New CaricaCombo(IIf(IsDBNull(rs("table_name").Value), "", rs("table_name").Value), IIf(IsDBNull(rs("table_name").Value), "", rs("table_name").Value)))
                rs.MoveNext()
            Loop
        End If
        rs.Close()
        rs = Nothing
        cn.Close()
        cn = Nothing

        CbTabella.DisplayMember = "Descrizione"
        CbTabella.ValueMember = "Valor"
        CbTabella.DataSource = CbDt

    End Sub
    Private Sub CarregaProdutos()
        Dim cn As Connection
        Dim sSql As String
        Dim CbDt As New ArrayList
        Dim rs As Recordset
        cn = ConectarDB()
        ' The first entry has value 0 and stands for no product chosen; real products follow in
        ' description order, with a null id read as 0.
        CbDt.Add(New CaricaCombo(0, "SELECIONAR PRODUTO"))
        rs = New Recordset
        sSql = "select idProduto,Descricao from Produtos order by descricao"
        rs.Open(sSql, cn, CursorTypeEnum.adOpenKeyset)
        If rs.RecordCount > 0 Then
            Do While Not rs.EOF
                CbDt.Add(New CaricaCombo(IIf(IsDBNull(rs("idproduto").Value), 0, rs("idproduto").Value), IIf(IsDBNull(rs("descricao").Value), "", rs("descricao").Value)))
                rs.MoveNext()
            Loop
        End If
        rs.Close()
        rs = Nothing
        cn.Close()
        cn = Nothing

        CbProduto.DisplayMember = "Descrizione"
        CbProduto.ValueMember = "Valor"
        CbProduto.DataSource = CbDt

    End Sub
    Private Sub CarregaOP()
        Dim cn As Connection
        Dim sSql As String
        Dim CbDt As New ArrayList
        Dim rs As Recordset
        cn = ConectarDB()
        ' The leading blank entry has value 0, so the combo can show no order chosen.
        CbDt.Add(New CaricaCombo(0, ""))
        rs = New Recordset
        ' With a lot typed, only orders with that exact lot are listed; either way dataOp must
        ' fall between the two pickers, both ends included, compared as yyyy-MM-dd HH:mm:ss text.
        If TxtOP.Text <> "" Then
            sSql = "select idOrdemProd,NumeroOP,Lote,liderProd from OrdemProd where lote = '" & DoubleApice(TxtOP.Text) & "' and dataOp >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and dataOp <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' order by descricao"
        Else
            sSql = "select idOrdemProd,NumeroOP,Lote,liderProd from OrdemProd where dataOp >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and dataOp <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' order by descricao"
        End If
        rs.Open(sSql, cn, CursorTypeEnum.adOpenKeyset)
        If rs.RecordCount > 0 Then
            Do While Not rs.EOF
                ' Each entry reads like "O.P: 123 Lote: L7 - Lider: Ana", with null fields shown
                ' empty.
                CbDt.Add(New CaricaCombo(IIf(IsDBNull(rs("idOrdemProd").Value), 0, rs("idOrdemProd").Value), "O.P: " & IIf(IsDBNull(rs("NumeroOP").Value), "", rs("NumeroOP").Value) & " Lote: " & IIf(IsDBNull(rs("Lote").Value), "", rs("Lote").Value) & " - Lider: " & IIf(IsDBNull(rs("LiderProd").Value), "", rs("LiderProd").Value)))
                rs.MoveNext()
            Loop
        End If
        rs.Close()
        rs = Nothing
        cn.Close()
        cn = Nothing

        CbOrdemProd.DisplayMember = "Descrizione"
        CbOrdemProd.ValueMember = "Valor"
        CbOrdemProd.DataSource = CbDt

    End Sub

    Private Sub BtPesquisar_Click(sender As Object, e As System.EventArgs) Handles BtPesquisar.Click
        ' The dialog reports its choice through vClienteSel, so it is reset first and an earlier
        ' pick cannot be taken as a new one; a result of 0 or less clears the client.
        vClienteSel = 0
        Dim ClienteSel As Long = 0
        Dim xForm As New FrmClientes
        xForm.ShowDialog()
        If vClienteSel > 0 Then
            xIdCliente = vClienteSel
            CarregaDadosCliente(xIdCliente)
        Else
            xIdCliente = 0
            LblCliente.Text = "Nao Selecionado"
        End If
    End Sub
    Private Sub CarregaDadosCliente(ByVal eptIdCliente As Integer)

        Dim sSql As String
        Dim cn As New Connection
        cn = ConectarDB()
        Dim rs As New Recordset

        ' Str puts a leading space before a positive number (5 gives " 5"), which the SQL accepts.
        sSql = "select * from clientes where idClientes = " & Str(eptIdCliente)

        rs.Open(sSql, cn, CursorTypeEnum.adOpenKeyset)
        If rs.RecordCount > 0 Then
            ' Shows CodigoERP and RazaoSocial joined by " - ", with nulls shown as empty text.
            LblCliente.Text = IIf(IsDBNull(rs("CodigoERP").Value), "", rs("CodigoERP").Value) & " - " & IIf(IsDBNull(rs("RazaoSocial").Value), "", rs("RazaoSocial").Value)
        Else
            LblCliente.Text = "Nao Encontrado"
        End If
        rs.Close()
        rs = Nothing
        cn.Close()
        cn = Nothing

    End Sub


End Class
