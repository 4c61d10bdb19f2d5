Imports ADODB

''' <summary>
''' The globals that the forms share, loaded at start from Configuracao.xml, and the functions that
''' they all call: the database connection, quoting, the log, and small helpers.
''' </summary>
Public Module ModuloSupervisorio

    ' Connection (FrmDadosServer keys)
    Public vDataBaseTipo As String = "MySQL"
    Public xIpServidor As String
    Public xUserServidor As String
    Public xBancoDeDados As String
    Public xPortaMySQL As String
    Public xDriverMySQL As String
    Public xPasswordMySQL As String
    ' The developer server of FrmUtility's table fields
    Public xIpServidorDev As String
    Public xPortaServidorDev As String

    ' Session
    Public vUtente As String = ""
    Public vNivel As Integer = 0
    Public UserOK As Boolean = False

    ' Folders and label designer
    Public vPastaEtiquetas As String
    Public PastaImagens As String
    Public vIsConvertZPL As Integer
    Public vTipoProgramaLayout As String
    Public vProgramaLayout As String
    Public vFilePrinterZPL As String
    Public vIsSelvoto As Boolean
    Public vIsChrysler As Integer

    ' Printers
    Public vPrinterZebra1 As String
    Public vPortaZebra1 As String
    Public vIpZebra1 As String
    Public vPrinterZebraPallet As String
    Public vPrinterDireta As Integer
    Public vTipoImpressoraSel As String
    Public vImpressoraSel As String
    Public vIpImpressoraSel As String
    Public vPortaImpressoraSel As Integer
    Public vIsConvertTo203DPI As Boolean

    ' Shipping devices
    Public vAtrasoStop As Integer
    Public vAtrasoRejeito As Integer
    Public vTempoRejeito As Integer
    Public vIpLeitor As String
    Public vPortaLeitor As Integer
    Public vPortaSerialBarcode As String
    Public vSpeedSerialBarcode As Integer
    Public vPortaSerialPlaca As String
    Public vSpeedSerialPlaca As Integer
    Public vIsPortaSerialPlaca As Integer

    ' Production order
    Public vISPaletizar As Integer
    Public vISEstoque As Integer
    Public vStringaLider As String
    Public vStringaIniLote As String
    Public vTipoLote As String
    Public vUnidadeLog As Integer

    ' Picker results
    Public vClienteSel As Long
    Public vProdutoSel As Long
    Public vMateriaPrimaSel As Long
    Public vOrdemSel As Long
    Public vLoteSel As String
    Public vidExpedicaoSel As Long
    Public xTextoTeclado As String

    ''' <summary>
    ''' Reads one key of table "Conexoes"; a missing key is written with its default, as
    ''' FrmDadosServer_Load does, and the default is used.
    ''' </summary>
    Private Function LeggeConfig(ByVal eptChiave As String, ByVal eptDefault As Object) As Object
        If LeggeStr("Conexoes", eptChiave) = "?!?" Then
            ScriveStr("Conexoes", eptChiave, eptDefault, eptDefault.GetType.FullName)
            Return eptDefault
        End If
        Return LeggeStr("Conexoes", eptChiave)
    End Function

    ''' <summary>
    ''' Loads every global that the forms read from Configuracao.xml, with the keys and defaults of
    ''' FrmDadosServer for the connection.
    ''' </summary>
    Public Sub CarregaConfiguracao()
        xIpServidor = LeggeConfig("IpServidor", "localhost")
        xUserServidor = LeggeConfig("UserServidor", "root")
        xBancoDeDados = LeggeConfig("BancoDeDados", "Dalnovio_Aplicador")
        xPortaMySQL = LeggeConfig("PortaMySQL", "3306")
        xDriverMySQL = LeggeConfig("DriverMySQL", "{mysql odbc 5.1 driver}")
        Dim crypt64 As New Encryption64
        xPasswordMySQL = crypt64.Decrypt(LeggeConfig("PasswordMySQL", crypt64.Encrypt("DB_PASSWORD_PLACEHOLDER", "ENCRYPTION_KEY_PLACEHOLDER")), "ENCRYPTION_KEY_PLACEHOLDER")
        vDataBaseTipo = LeggeConfig("DataBaseTipo", "MySQL")
        vServidor = xIpServidor
        xIpServidorDev = LeggeConfig("IpServidorDev", "devpc.example")
        xPortaServidorDev = LeggeConfig("PortaServidorDev", "3307")

        vPastaEtiquetas = LeggeConfig("PastaEtiquetas", Application.StartupPath & "\Etiquetas")
        PastaImagens = LeggeConfig("PastaImagens", Application.StartupPath & "\Imagens")
        System.IO.Directory.CreateDirectory(vPastaEtiquetas)
        System.IO.Directory.CreateDirectory(PastaImagens)
        vIsConvertZPL = LeggeConfig("IsConvertZPL", 0)
        vTipoProgramaLayout = LeggeConfig("TipoProgramaLayout", "Zebra Designer")
        vIsSelvoto = LeggeConfig("IsSelvoto", False)

        vPrinterZebra1 = LeggeConfig("PrinterZebra1", "Zebra1")
        vPortaZebra1 = LeggeConfig("PortaZebra1", "9100")
        vIpZebra1 = LeggeConfig("IpZebra1", "127.0.0.1")
        vPrinterZebraPallet = LeggeConfig("PrinterZebraPallet", "Zebra1")
        vPrinterDireta = LeggeConfig("PrinterDireta", 1)

        vAtrasoStop = LeggeConfig("AtrasoStop", 200)
        vAtrasoRejeito = LeggeConfig("AtrasoRejeito", 50)
        vTempoRejeito = LeggeConfig("TempoRejeito", 300)
        vIpLeitor = LeggeConfig("IpLeitor", "127.0.0.1")
        vPortaLeitor = LeggeConfig("PortaLeitor", 9004)
        vPortaSerialBarcode = LeggeConfig("PortaSerialBarcode", "COM2")
        vSpeedSerialBarcode = LeggeConfig("SpeedSerialBarcode", 9600)

        vISPaletizar = LeggeConfig("ISPaletizar", 1)
        vISEstoque = LeggeConfig("ISEstoque", 1)
        vStringaLider = LeggeConfig("StringaLider", "Lider")
        vStringaIniLote = LeggeConfig("StringaIniLote", "L")
        vTipoLote = LeggeConfig("TipoLote", "1")
        vUnidadeLog = LeggeConfig("UnidadeLog", 1)
    End Sub

    ''' <summary>
    ''' Returns an open connection built from the globals as FrmDadosServer's test builds it; the
    ''' caller closes it.
    ''' </summary>
    Public Function ConectarDB() As ADODB.Connection
        Dim cn As New ADODB.Connection
        If vDataBaseTipo = "SQLServer" Then
            cn.ConnectionString = "Provider=" & xDriverMySQL & ";Data Source=" & xIpServidor & ";Initial Catalog=" & xBancoDeDados & ";User Id=" & xUserServidor & ";Password=" & xPasswordMySQL & ";"
            cn.CursorLocation = CursorLocationEnum.adUseClient
            cn.Open()
        Else
            cn.ConnectionString = "Driver=" & xDriverMySQL & ";port=" & xPortaMySQL & ";server=" & xIpServidor & ";uid=" & xUserServidor & ";password=" & xPasswordMySQL & ";"
            cn.CursorLocation = CursorLocationEnum.adUseClient
            cn.Open()
            cn.DefaultDatabase = xBancoDeDados
        End If
        Return cn
    End Function

    ''' <summary>
    ''' Doubles the single quotes of a value put between quotes in SQL; Nothing gives "".
    ''' </summary>
    Public Function DoubleApice(ByVal eptStringa As Object) As String
        Return CStr(eptStringa & "").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Writes a row to LogSoftware on its own connection, so that it stays when the caller's
    ''' transaction is rolled back.
    ''' </summary>
    Public Sub RegistraLog(ByVal eptAcao As String, ByVal eptModulo As String, ByVal eptDescricao As String, ByVal eptUsuario As String)
        Dim Db As ADODB.Connection = ConectarDB()
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = Db
        cmd.CommandText = "insert into LogSoftware (DataHora, usuario, ValorM, Descricao, ValorA) values (?, ?, ?, ?, ?)"
        cmd.Parameters.Append(cmd.CreateParameter("DataHora", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , Now))
        cmd.Parameters.Append(cmd.CreateParameter("usuario", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, eptUsuario & ""))
        cmd.Parameters.Append(cmd.CreateParameter("ValorM", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, eptModulo & ""))
        cmd.Parameters.Append(cmd.CreateParameter("Descricao", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 255, eptDescricao & ""))
        cmd.Parameters.Append(cmd.CreateParameter("ValorA", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, eptAcao & ""))
        cmd.Execute()
        Db.Close()
    End Sub

    ''' <summary>
    ''' The MAC addresses of this machine's adapters, joined by "-", in a stable order.
    ''' </summary>
    Public Function GetMACAddress() As String
        Dim vMacs As New List(Of String)
        For Each nic As System.Net.NetworkInformation.NetworkInterface In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            Dim vMac As String = nic.GetPhysicalAddress().ToString()
            If vMac <> "" AndAlso vMac.Trim("0"c) <> "" Then vMacs.Add(vMac)
        Next
        vMacs.Sort()
        Return String.Join("-", vMacs)
    End Function

    ''' <summary>
    ''' The day of the year of the date, 1 for the 1st of January.
    ''' </summary>
    Public Function GetDiasNoAno(ByVal eptData As Date, ByVal eptIntervalo As String) As Integer
        Return DateDiff(eptIntervalo, New Date(eptData.Year, 1, 1), eptData) + 1
    End Function

    ''' <summary>
    ''' The id of the product with that code, or 0 when there is none.
    ''' </summary>
    Public Function CercaProduto(ByVal eptCodigo As String) As Long
        Dim Db As ADODB.Connection = ConectarDB()
        Dim cmd As New ADODB.Command
        Dim Rs As New ADODB.Recordset
        cmd.ActiveConnection = Db
        cmd.CommandText = "select idProduto from produtos where Codigo = ?"
        cmd.Parameters.Append(cmd.CreateParameter("Codigo", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, eptCodigo & ""))
        Rs.Open(cmd)
        CercaProduto = 0
        If Rs.RecordCount > 0 Then CercaProduto = Rs.Fields("idProduto").Value
        Rs.Close()
        Db.Close()
    End Function

    ''' <summary>
    ''' Fills table eptTabella of the dataset passed in with the recordset's rows, by column name,
    ''' and returns that same dataset.
    ''' </summary>
    Public Function ConvertRecordsetToDataset(ByVal eptRs As ADODB.Recordset, ByVal eptTabella As String, ByVal eptDs As DataSet) As DataSet
        Dim vTabella As DataTable = eptDs.Tables(eptTabella)
        If vTabella Is Nothing Then vTabella = eptDs.Tables.Add(eptTabella)
        If eptRs.RecordCount > 0 Then eptRs.MoveFirst()
        While Not eptRs.EOF
            Dim vRiga As DataRow = vTabella.NewRow()
            For i As Integer = 0 To eptRs.Fields.Count - 1
                Dim vNome As String = eptRs.Fields(i).Name
                If Not vTabella.Columns.Contains(vNome) Then vTabella.Columns.Add(vNome)
                vRiga(vNome) = eptRs.Fields(i).Value
            Next
            vTabella.Rows.Add(vRiga)
            eptRs.MoveNext()
        End While
        Return eptDs
    End Function

    ''' <summary>
    ''' The text between the first eptInizio and the next eptFine after it.
    ''' </summary>
    Public Function GetEntrePalavras(ByVal eptTesto As String, ByVal eptInizio As String, ByVal eptFine As String) As String
        Dim vIni As Integer = eptTesto.IndexOf(eptInizio) + eptInizio.Length
        Return eptTesto.Substring(vIni, eptTesto.IndexOf(eptFine, vIni) - vIni)
    End Function

End Module
