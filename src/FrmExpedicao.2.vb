' Takes readings from three sources and feeds two of them into one barcode path. The board serial
' port only echoes its text into TxtSerial. Text from the barcode serial port builds up in
' TxtSerialBarcode until a carriage return arrives, and then it goes to LeituraLeitor. A TCP
' reader connection runs RunClient on a background thread. GetDispData strips telnet negotiation
' from each received chunk and answers it on the shared serverStream, and ShowText adds the rest
' to TxtDisplay, whose complete lines are copied into TxtSerialBarcode. FrmExpedicao_Load fills
' the combos, reads the port settings, and then opens the ports and the TCP connection in that
' order.
Imports ADODB
Imports System.Threading
Imports System.Net.Sockets
Imports System.IO.Ports

Partial Public Class FrmExpedicao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the UI thread through the Invoke in DataReceived; ReadExisting drains whatever the
    ''' port has buffered so far, decoded with the ASCII encoding set in AprePortaCom3.
    ''' </summary>
    Public Sub updateTextBox()
        With TxtSerial
            .AppendText(serialPort3.ReadExisting)
            ' Automatic move to the end to see last received text 
            .ScrollToCaret()
        End With
    End Sub
    ''' <summary>
    ''' SerialPort raises DataReceived on a worker thread, so the text box is only touched through
    ''' Invoke, which waits until the UI thread has appended the text.
    ''' </summary>
    Private Sub DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs) Handles serialPort3.DataReceived
        TxtSerial.Invoke(New myDelegate(AddressOf updateTextBox))
    End Sub

    ''' <summary>
    ''' Closing first lets a second call reopen the port with the current settings; any failure,
    ''' such as a missing or busy port, ends up as the exception text in the status label instead of
    ''' propagating.
    ''' </summary>
    Private Sub AprePortaCom3()
        If serialPort3.IsOpen = True Then serialPort3.Close()
        Try
            With serialPort3
                .PortName = vPortaSerialPlaca
                .BaudRate = vSpeedSerialPlaca
                .Parity = Parity.None
                .DataBits = 8
                .StopBits = StopBits.One
                .Encoding = System.Text.Encoding.ASCII
            End With
            serialPort3.Open()
            LblStatusSerialPlaca.Text = "Porta " & vPortaSerialPlaca & " Aberta"
        Catch ex As Exception
            LblStatusSerialPlaca.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as updateTextBox, but the text stays in TxtSerialBarcode until
    ''' TxtSerialBarcode_TextChanged sees a carriage return.
    ''' </summary>
    Public Sub updateTextBoxBarcode()
        With TxtSerialBarcode
            .AppendText(serialPortBarcode.ReadExisting)
            ' Automatic move to the end to see last received text 
            .ScrollToCaret()
        End With
    End Sub
    Private Sub DataReceivedBarcode(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs) Handles serialPortBarcode.DataReceived
        TxtSerialBarcode.Invoke(New myDelegate(AddressOf updateTextBoxBarcode))
    End Sub

    ''' <summary>
    ''' Parity, data bits and stop bits come from My.Settings rather than fixed values; an exception
    ''' leaves the port closed and shows no message anywhere.
    ''' </summary>
    Private Sub AprePortaComBarcode()
        If serialPortBarcode.IsOpen = True Then serialPortBarcode.Close()

        Try
            With serialPortBarcode
                .PortName = vPortaSerialBarcode
                .BaudRate = vSpeedSerialBarcode
                .Parity = My.Settings.SerialParityBarcode
                .DataBits = My.Settings.SerialDataBitsBarcode
                .StopBits = My.Settings.SerialStopBitsBarcode
                .Encoding = System.Text.Encoding.ASCII
            End With
            serialPortBarcode.Open()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only the board port depends on vIsPortaSerialPlaca being 1; the barcode port and the TCP
    ''' reader are attempted on every load.
    ''' </summary>
    Private Sub FrmExpedicao_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        CarregaStatus()
        CarregaLocale()

        ' When the stored value comes back as "?!?", the default is written back with ScriveStr
        ' and also used directly, so a first run ends with COM1 both saved and selected.
        If LeggeStr("Conexoes", "PortaSerialPlaca") = "?!?" Then
            ScriveStr("Conexoes", "PortaSerialPlaca", "COM1", "System.String")
            vPortaSerialPlaca = "COM1"
        Else
            vPortaSerialPlaca = LeggeStr("Conexoes", "PortaSerialPlaca")
        End If

        If LeggeStr("Conexoes", "SpeedPortaSerialPlaca") = "?!?" Then
            ' The speed is stored with a System.Double type tag; 9600 becomes both the saved value
            ' and the BaudRate used by AprePortaCom3.
            ScriveStr("Conexoes", "SpeedPortaSerialPlaca", 9600, "System.Double")
            vSpeedSerialPlaca = 9600
        Else
            vSpeedSerialPlaca = LeggeStr("Conexoes", "SpeedPortaSerialPlaca")
        End If

        If LeggeStr("Conexoes", "IsPortaSerialPlaca") = "?!?" Then
            ScriveStr("Conexoes", "IsPortaSerialPlaca", 1, "System.Double")
            vIsPortaSerialPlaca = 1
        Else
            vIsPortaSerialPlaca = LeggeStr("Conexoes", "IsPortaSerialPlaca")
        End If

        If vIsPortaSerialPlaca = 1 Then AprePortaCom3()
        AprePortaComBarcode()
        ConectarBalanca()

    End Sub
    ''' <summary>
    ''' The list starts with (0, "") so the combo offers a blank choice; each row is then shown as
    ''' "id - Locale", and a NULL Locale for id 5 displays as "5 - ".
    ''' </summary>
    Private Sub CarregaLocale()
        Dim xSQL As String
        Dim DbPrincipal As ADODB.Connection
        Dim rsTemp As Recordset
        Dim objListaCariche As New ArrayList

        DbPrincipal = ConectarDB()


        rsTemp = New Recordset
        xSQL = "select * from Locales order by Locale"
        objListaCariche.Add(New CaricaCombo(0, ""))
        rsTemp.Open(xSQL, DbPrincipal, 1)
        ' With cursor type 1 (keyset) ADO reports a real row count, so an empty table skips the
        ' loop and the combo holds only the blank entry.
        If rsTemp.RecordCount > 0 Then
            Do While rsTemp.EOF = False
                objListaCariche.Add(New CaricaCombo(rsTemp.Fields("idLocale").Value, rsTemp.Fields("idLocale").Value.ToString & " - " & IIf(IsDBNull(rsTemp.Fields("Locale").Value) = True, "", rsTemp.Fields("Locale").Value)))
                rsTemp.MoveNext()
            Loop
        End If
        rsTemp.Close()
        rsTemp = Nothing
        ' The connection can be closed before binding because the list holds only copied field
        ' values, not the recordset.
        DbPrincipal.Close()
        DbPrincipal = Nothing


        ' DisplayMember and ValueMember are set before DataSource so the binding uses them as soon
        ' as the list is attached.
        CbLocale.DisplayMember = "Descrizione"
        CbLocale.ValueMember = "Valor"
        CbLocale.DataSource = objListaCariche

    End Sub
    ''' <summary>
    ''' Same steps as CarregaLocale, but each item shows only the status text, with NULL shown as an
    ''' empty string.
    ''' </summary>
    Private Sub CarregaStatus()
        Dim xSQL As String
        Dim DbPrincipal As ADODB.Connection
        Dim rsTemp As Recordset
        Dim objListaCariche As New ArrayList

        DbPrincipal = New ADODB.Connection
        DbPrincipal = ConectarDB()


        rsTemp = New Recordset
        xSQL = "select * from StatusExpedicao order by StatusExpedicao"
        objListaCariche.Add(New CaricaCombo(0, ""))
        rsTemp.Open(xSQL, DbPrincipal, 1)
        If rsTemp.RecordCount > 0 Then
            Do While rsTemp.EOF = False
                objListaCariche.Add(New CaricaCombo(rsTemp.Fields("idStatusExpedicao").Value, IIf(IsDBNull(rsTemp.Fields("StatusExpedicao").Value) = True, "", rsTemp.Fields("StatusExpedicao").Value)))
                rsTemp.MoveNext()
            Loop
        End If
        rsTemp.Close()
        rsTemp = Nothing
        DbPrincipal.Close()
        DbPrincipal = Nothing


        CbStatus.DisplayMember = "Descrizione"
        CbStatus.ValueMember = "Valor"
        CbStatus.DataSource = objListaCariche

    End Sub

    ''' <summary>
    ''' Connect blocks the UI thread until it succeeds or fails; only on success is the RunClient
    ''' thread started, so a failed connection leaves no reader thread and just an error in
    ''' LblError.
    ''' </summary>
    Private Sub ConectarBalanca()
        Try
            clientSocket = New System.Net.Sockets.TcpClient()
            clientSocket.Connect(vIpLeitor, vPortaLeitor)
            serverStream = clientSocket.GetStream()
            LblError.Text = "Leitor Conectado"
            telnetThread = New Thread(AddressOf RunClient)
            telnetThread.Start()
        Catch ex As Exception
            LblError.Text = "Erro no leitor" & vbCrLf & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Called from the RunClient thread, it re-enters itself on the UI thread; because Invoke is
    ''' synchronous, RunClient cannot overwrite readData before this copy has been shown.
    ''' </summary>
    Private Sub ShowText()
        If (Me.InvokeRequired) Then
            Me.Invoke(New MethodInvoker(AddressOf ShowText))
        Else
            ' Appending here raises TxtDisplay_TextChanged, which passes complete lines on to the
            ' barcode path.
            TxtDisplay.Text = TxtDisplay.Text & readData
            TxtDisplay.SelectionStart = TxtDisplay.TextLength
            TxtDisplay.ScrollToCaret()
        End If
    End Sub
    Private Sub RunClient()


        ' The thread ends once the socket reports it is no longer connected, or on any exception,
        ' which is how it stops when FrmExpedicao_FormClosing closes the socket under the Read.
        Try
            Do While clientSocket.Connected = True
                Dim buffer() As Byte
                serverStream = clientSocket.GetStream()
                ' Every pass gets a fresh zero-filled buffer; the unread tail stays zero, and
                ' GetDispData skips zero bytes, so the padding never reaches the display.
                ReDim buffer(clientSocket.ReceiveBufferSize)
                'FLUSH THE STRING OF IT'S OLD DATA
                Call serverStream.Read(buffer, 0, clientSocket.ReceiveBufferSize)
                ' Besides filling DispData, this may write telnet replies back on serverStream
                ' from this thread.
                Call GetDispData(buffer) 'CONVERT TELNET COMMANDS AND BINARY NUMBERS IN TO ASCII
                readData = DispData 'TRANSFER DATA FROM STRING TO DISPLAY VARIABLE
                ' GetDispData appends to DispData instead of assigning it, so clearing it here
                ' keeps the next chunk from repeating this one.
                DispData = ""
                Call ShowText()
            Loop
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' A byte-by-byte state machine: state 0 copies display bytes, 1 reads the command verb, 2 to 5
    ''' answer one option byte, and 6 and 7 handle subnegotiation. Replies are collected as a
    ''' comma-separated string of decimal values and sent as bytes in one Write at the end. The
    ''' return value is the number of display bytes kept.
    ''' </summary>
    Function GetDispData(ByRef RecvData() As Byte) As Long
        Dim Temp As String
        Dim response As String
        Dim send() As Byte
        Dim t1, t2, index As Long
        Dim ch As Byte
        Dim state As Integer
        Dim cmdarray As Object
        Dim cmd As String
        Dim nVR As Byte

        cmd = ""
        response = ""
        state = 0

        ' DispBuf is sized to the whole input because output is never longer than the bytes
        ' received.
        t2 = UBound(RecvData)

        ReDim DispBuf(t2)
        index = 0

        For t1 = 0 To t2

            ch = RecvData(t1)
            ' Zero bytes are ignored in every state, which also discards the unused tail of the
            ' receive buffer.
            If ch <> &H0 Then

                Select Case state
                    'STATE 0 IS THE NORMAL INPUT STATE
                    Case 0

                        If ch = CMD_IAC Then

                            state = 1
                        Else

                            DispBuf(index) = RecvData(t1)
                            index = index + 1

                        End If

                        'STATE 1 IS THE FIRST STATE OF A TELNET COMMAND
                    Case 1

                        ' Any other verb leaves the state at 1, so the next byte is read again as
                        ' a verb.
                        Select Case ch
                            Case &HFE '0xFE=DONT
                                state = 2

                            Case &HFD '0xFD=DO

                                state = 3

                            Case &HFC '0xFC=WONT
                                state = 4

                            Case &HFB '0xFB=WILL
                                state = 5

                            Case &HFA '0xFA=SB

                                state = 6

                        End Select

                        'STATE 3 ANSWERS A DO REQUEST
                    Case 3

                        ' For example, DO 24 gets a reply of IAC, WILL, 24, while an unlisted
                        ' option such as 5 gets IAC, WONT, 5.
                        Select Case RecvData(t1)

                            'These are the options that will be implemented

                            Case 0 'Transmit in Binary

                                response = CMD_IAC & "," & CMD_WILL & "," & RecvData(t1)

                            Case 3 'Suppress Go Ahead

                                response = CMD_IAC & "," & CMD_WILL & "," & RecvData(t1)

                            Case 24 'Terminal Type

                                response = CMD_IAC & "," & CMD_WILL & "," & RecvData(t1)

                            Case 31 'Negotiate About Window Size'

                                ' Agreeing to option 31 also sends an immediate subnegotiation
                                ' carrying four fixed values between SB and SE.
                                response = CMD_IAC & "," & CMD_WILL & "," & RecvData(t1) & _
                                    "," & CMD_IAC & "," & CMD_SB & "," & OPT_NAWS & "," & _
                                    0 & "," & 132 & "," & 0 & "," & 0 & "," & CMD_IAC & "," & CMD_SE

                            Case Else

                                response = CMD_IAC & "," & CMD_WONT & "," & RecvData(t1)

                        End Select

                        ' Each answer uses exactly one option byte, so parsing goes back to normal
                        ' input after it.
                        state = 0

                        'STATE 5 ANSWERS A WILL OFFER

                    Case 5
                        Select Case RecvData(t1)

                            'These are the TELNET options that will be implemented

                            Case 0 'Transmit in Binary

                                response = CMD_IAC & "," & CMD_DO & "," & RecvData(t1)

                            Case 1

                                response = CMD_IAC & "," & CMD_DO & "," & RecvData(t1)

                            Case 3

                                response = CMD_IAC & "," & CMD_DO & "," & RecvData(t1)

                            Case Else
                                response = CMD_IAC & "," & CMD_DONT & "," & RecvData(t1)

                        End Select

                        state = 0

                        'STATE 4 ANSWERS A WONT NOTICE

                    Case 4

                        ' Only options 1 and 3 get a reply; a WONT for any other option is
                        ' accepted silently.
                        Select Case RecvData(t1)
                            'These WON'T options are tacitly denied

                            Case 1

                                response = CMD_IAC & "," & CMD_DONT & "," & RecvData(t1)

                            Case 3

                                response = CMD_IAC & "," & CMD_DONT & "," & RecvData(t1)

                        End Select

                        state = 0

                        'STATE 2 ANSWERS A DONT REQUEST

                    Case 2

                        Select Case RecvData(t1)
                            'These DON'T options are tacitly denied

                            Case 1
                                response = CMD_IAC & "," & CMD_WONT & "," & RecvData(t1)

                            Case 31

                                response = CMD_IAC & "," & CMD_WONT & "," & RecvData(t1)

                        End Select

                        state = 0

                        'STATE 6 IS THIRD STATE OF A TELNET SUBNEGOTIATION COMMAND

                    Case 6

                        ' The option is remembered in nVR so that state 7 knows what to answer
                        ' when SE arrives.
                        Select Case RecvData(t1)

                            'This sequence responds to server's request for ENV VARS

                            Case 39

                                nVR = OPT_NENVIR
                                state = 7

                            Case 24

                                nVR = OPT_TERM
                                state = 7

                                'Unknown Command

                            Case Else
                                state = 0

                        End Select

                        'STATE 7 IS THE FOURTH AND LAST STATE OF THE SUBNEGOTIATION COMMAND

                    Case 7
                        ' Bytes before SE are skipped; only the terminal-type option gets an
                        ' answer, and option 39 reaches SE with no reply.
                        If RecvData(t1) = CMD_SE Then
                            Select Case nVR

                                'Terminal type

                                Case OPT_TERM
                                    ' Sends a fixed sequence of five values after the option
                                    ' header, closed by IAC SE.
                                    response = CMD_IAC & "," & CMD_SB & "," & OPT_TERM & _
                                        "," & 0 & "," & 86 & "," & 84 & "," & 49 & "," & 48 & "," & 48 & "," & CMD_IAC & "," & CMD_SE
                            End Select

                            state = 0
                        End If

                End Select

                ' Replies from one chunk are joined with commas, so DO 3 followed by WILL 1 gives
                ' "IAC,WILL,3,IAC,DO,1" and goes out as a single write.
                If response <> "" Then
                    If cmd = "" Then
                        Temp = ""
                    Else
                        Temp = ","
                    End If
                    cmd = cmd & Temp & response
                    response = ""
                End If

            End If

        Next

        'RE-DIMENSION THE ARRAY TO REMOVE THE TELNET STUFF

        If index > 0 Then

            ' Trims the buffer to the bytes actually kept, so Chr turns exactly the display bytes
            ' into DispData.
            ReDim Preserve DispBuf(index - 1)

            For Each ch In DispBuf

                DispData = DispData & Chr(ch)

            Next

            'CONVERT LF to CRLF if necessary
            Dim Temp1 As String
            ' Normalises line endings in three steps: "A\r\nB\nC\r" becomes "A\nB\nC\r", then
            ' "A\nB\nC", then "A\r\nB\r\nC". This ensures the CRLF that TxtDisplay_TextChanged
            ' looks for.
            Temp1 = Replace(DispData, vbNewLine, vbLf)
            Temp1 = Replace(Temp1, vbCr, "")
            Temp1 = Replace(Temp1, vbLf, vbNewLine)
            DispData = Temp1

        Else
            DispData = ""
        End If

        GetDispData = index

        'SEND THE ANSWER
        If cmd <> "" Then

            ' Val turns each decimal token back into a byte, so the comma string becomes the raw
            ' reply bytes.
            cmdarray = Split(cmd, ",")
            ReDim send(UBound(cmdarray))

            For t1 = 0 To UBound(cmdarray)

                send(t1) = Val(cmdarray(t1))

            Next

            serverStream.Write(send, 0, send.Length)

        End If

    End Function

    ''' <summary>
    ''' Triggered both by the serial port and by the copy from TxtDisplay; once a carriage return is
    ''' present, all line-ending characters are removed, so "ABC123\r\n" reaches LeituraLeitor as
    ''' "ABC123". Clearing the box raises this event again, but empty text does nothing.
    ''' </summary>
    Private Sub TxtSerialBarcode_TextChanged(sender As Object, e As EventArgs) Handles TxtSerialBarcode.TextChanged
        If TxtSerialBarcode.Text.Contains(vbCr) Then
            Dim InputStr As String = TxtSerialBarcode.Text.Replace(vbCr, "").Replace(vbCrLf, "").Replace(vbLf, "")
            LeituraLeitor(InputStr)
            TxtSerialBarcode.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' A full CRLF line is copied into TxtSerialBarcode, whose handler then runs, because the text
    ''' contains a carriage return. Clearing raises this event again with empty text, which does
    ''' nothing.
    ''' </summary>
    Private Sub TxtDisplay_TextChanged(sender As Object, e As EventArgs) Handles TxtDisplay.TextChanged
        If TxtDisplay.Text.Contains(vbCrLf) Then
            TxtSerialBarcode.Text = TxtDisplay.Text
            TxtDisplay.Clear()
        End If
    End Sub

    ''' <summary>
    ''' vClienteSel is reset before the dialog so that closing it without a choice leaves 0 and
    ''' nothing is loaded; a positive value afterwards is taken as the chosen client.
    ''' </summary>
    Private Sub BtPesquisar_Click(sender As Object, e As EventArgs) Handles BtPesquisar.Click
        vClienteSel = 0
        Dim IdEsp As Long = 0

        Dim objPesq As New FrmClientes
        objPesq.vTipoCliente = 1
        objPesq.ShowDialog()
        If vClienteSel > 0 Then
            xIdCliente = vClienteSel
            CarregaDadosCliente(xIdCliente)
        End If
    End Sub

End Class
