' Manages label layouts stored in the etiquetas table and their field rows in etiquetasMov.
' CarregaEtiquetas fills the combo; picking an entry loads the field grid through CarregaC1F2 and
' the stored ZPL text through CarregaCodZPL into TextBox3. The buttons add, delete, export to XML,
' import from XML, copy fields, save edited ZPL, or regenerate it by running the external designer
' program. A test print substitutes grid values into the ZPL placeholders and then either writes
' it to a TCP socket or passes it to a print routine. During a socket send, a reader thread
' (RunClient3) answers telnet negotiation through GetDispData3 and shows the printer's replies in
' TxtDisplay3 through ShowText3.
Imports System.Drawing.Printing
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Text

Public Class FrmLayout

    ''' <summary>
    ''' ZPL text of the selected label as last read by CarregaCodZPL; each caller copies it into
    ''' TextBox3 after the reload.
    ''' </summary>
    Dim xyCodigoZPL As String
    ''' <summary>
    ''' LocalArquivo of the selected label: the designer file name relative to vPastaEtiquetas,
    ''' checked for existence and passed to the designer program in Button20_Click.
    ''' </summary>
    Dim xyNomeFile As String
#Region "Delcarações de variaveis do conjunto telnet para transfencias dos dados da impressora"

    ''' <summary>
    ''' Replaced by a new TcpClient on every socket send, and read by the reader thread to decide
    ''' when to stop looping.
    ''' </summary>
    Dim clientSocket3 As New System.Net.Sockets.TcpClient()
    ''' <summary>
    ''' Stream of the current socket. The send writes the label on it and GetDispData3 writes
    ''' negotiation replies on it from the reader thread.
    ''' </summary>
    Dim serverStream3 As NetworkStream
    ''' <summary>
    ''' Hand-off from the reader thread to ShowText3. It is set just before each ShowText3 call.
    ''' </summary>
    Dim readData3 As String
    Dim infiniteCounter3 As Int32
    ''' <summary>
    ''' Holds the displayable bytes that GetDispData3 picks out of one received buffer; resized on
    ''' every call.
    ''' </summary>
    Dim DispBuf3() As Byte
    ''' <summary>
    ''' Text that GetDispData3 appends to, so RunClient3 clears it after taking each chunk.
    ''' </summary>
    Dim DispData3 As String
    Dim telnetThread3 As Thread
    ''' <summary>
    ''' Set from the clicked grid row's idDadosAdd (0 when empty) just before the field editor
    ''' opens; public so it is reachable from outside this form.
    ''' </summary>
    Public vidDadosAdd As Integer = 0
#End Region
    '############################################################
#Region "Declaração opções negociação telnet"
    ''' <summary>
    ''' Telnet option codes, compared with the byte that follows DO, WILL, WONT, DONT or SB in
    ''' GetDispData3. Only a few of them get a specific answer; any other option falls to the
    ''' refusing branch or gets no reply. No constant is given for 38.
    ''' </summary>
    Const OPT_BIN = 0 ' Transmit Binary
    Const OPT_ECHO = 1 ' Echo characters back to sender
    Const OPT_RECN = 2 ' Reconnection
    Const OPT_SUPP = 3 ' Suppress Go-Ahead
    Const OPT_APRX = 4 ' Approx message size negotiation
    Const OPT_STAT = 5 ' Give status
    Const OPT_TIM = 6 ' Timing mark
    Const OPT_REM = 7 ' Remote controlled transmission and echo
    Const OPT_OLW = 8 ' Output line width
    Const OPT_OPS = 9 ' Output page size
    Const OPT_OCRD = 10 ' Output carriage-return disposition
    Const OPT_OHT = 11 ' Output horizontal tabstops
    Const OPT_OHTD = 12 ' Output horizontal tabstop disposition
    Const OPT_OFD = 13 ' Output formfeed disposition
    Const OPT_OVT = 14 ' Output vertical tabstops
    Const OPT_OVTD = 15 ' Output vertical tab disposition
    Const OPT_OLD = 16 ' Output linefeed disposition
    Const OPT_EXT = 17 ' Extended ASCII
    Const OPT_LOGO = 18 ' Logout
    Const OPT_BYTE = 19 ' Byte macro
    Const OPT_DATA = 20 ' Data enty terminal
    Const OPT_SUP = 21 ' SUPDUP
    Const OPT_SUPO = 22 ' SUPDUP Output
    Const OPT_SNDL = 23 ' Send location
    Const OPT_TERM = 24 ' Terminal type
    Const OPT_EOR = 25 ' End or record
    Const OPT_TACACS = 26 ' TACACS User Identification
    Const OPT_OM = 27 ' Output marking
    Const OPT_TLN = 28 ' Terminal location number
    Const OPT_3270 = 29 ' Telnet 3270 regime
    Const OPT_X3 = 30 ' X.3 PAD
    Const OPT_NAWS = 31 ' Negotiate about window size
    Const OPT_TS = 32 ' Terminal speed
    Const OPT_RFC = 33 ' Toggle flow control
    Const OPT_LINE = 34 ' Linemode
    Const OPT_XDL = 35 ' X Display Location
    Const OPT_ENVIR = 36 ' Environment
    Const OPT_AUTH = 37 ' Authentication
    Const OPT_NENVIR = 39 ' Enviroment Variable
#End Region
    '############################################################
#Region "Declaração comandos telnet"
    ''' <summary>
    ''' Telnet command bytes. IAC (255) opens every command sequence, and the four negotiation verbs
    ''' 251 to 254 select the next parser state.
    ''' </summary>
    Const CMD_SE = 240 ' End subnegotiation
    Const CMD_NOP = 241 ' No operation
    Const CMD_DM = 242 ' Data mark
    Const CMD_BRK = 243 ' Break
    Const CMD_IP = 244 ' Interrupt process
    Const CMD_AO = 245 ' Abort output
    Const CMD_AYT = 246 ' Are you there?
    Const CMD_EC = 247 ' Erase character
    Const CMD_EL = 248 ' Erase line
    Const CMD_GA = 249 ' Go ahead
    Const CMD_SB = 250 ' Subnegotiation
    Const CMD_WILL = 251 ' Will, accept
    Const CMD_WONT = 252 ' Won't, decline
    Const CMD_DO = 253 ' Do, please
    Const CMD_DONT = 254 ' Don't, please do
    Const CMD_IAC = 255 ' Interpret as command
#End Region
    '############################################################
#Region "Declaração dos estados de interpretação telnet"
    ''' <summary>
    ''' Parser states kept in Cntr by GetDispData3. MOD_DONT to MOD_WILL are the contiguous values 2
    ''' to 5, which the zero-byte test in the loop relies on.
    ''' </summary>
    Const MOD_INIT = 0
    Const MOD_IAC_START = 1
    Const MOD_DONT = 2
    Const MOD_DO = 3
    Const MOD_WONT = 4
    Const MOD_WILL = 5
    Const MOD_SB = 6
    Const MOD_WAITFOR_SE = 7
#End Region
    '############################################################

    Private xLoad As Boolean

    ''' <summary>
    ''' Restores the test printer IP that FrmLayout_FormClosing saved. xLoad is held True around
    ''' CarregaEtiquetas so that selection events raised while the combo is bound are ignored and no
    ''' label is loaded until the user picks one.
    ''' </summary>
    Private Sub FrmLayout_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        txtIP.Text = My.Settings.IPImpressoraTeste
        xLoad = True
        CarregaEtiquetas()
        xLoad = False
    End Sub
    ''' <summary>
    ''' Rebuilds the combo list with a placeholder of value 0 at index 0. Every handler treats Valor
    ''' &lt;= 0 or SelectedIndex &lt;= 0 as "nothing selected". A null id becomes 0 and a null name
    ''' becomes "". It runs on load and after an add, a delete or an import.
    ''' </summary>
    Private Sub CarregaEtiquetas()
        Dim c As ADODB.Connection
        Dim rs As ADODB.Recordset
        Dim vSql As String

        c = ModuloSupervisorio.ConectarDB()

        Dim vArrayCommands As New ArrayList()

        vArrayCommands.Add(New CaricaCombo(0, "SELECIONAR LAYOUT"))

        rs = New ADODB.Recordset
        ' Sorting by name keeps the combo alphabetical after the placeholder.
        vSql = "select nome,idEtiquetas from etiquetas order by nome"
        rs.Open(vSql, c, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
        ' With a keyset cursor RecordCount is a real count, so an empty table skips the loop and
        ' leaves only the placeholder.
        If rs.RecordCount > 0 Then
            Do While Not rs.EOF
                vArrayCommands.Add(New CaricaCombo(IIf(IsDBNull(rs.Fields("idEtiquetas").Value) = True, 0, rs.Fields("idEtiquetas").Value), IIf(IsDBNull(rs.Fields("nome").Value), "", rs.Fields("nome").Value)))
                rs.MoveNext()
            Loop
        End If
        rs.Close()
        rs = Nothing

        c.Close()
        c = Nothing

        ' These member names must match the CaricaCombo property names that the handlers read back
        ' (Valor). DataSource is assigned after both members are set.
        CbEtiqueta.DisplayMember = "Descrizione"
        CbEtiqueta.ValueMember = "Valor"
        CbEtiqueta.DataSource = vArrayCommands


    End Sub

    ''' <summary>
    ''' Reader loop started by the socket send. Each pass blocks in Read and hands the whole buffer
    ''' to GetDispData3, then shows the decoded text. The count returned by Read is not used; the
    ''' zero bytes left in the unfilled tail are dropped by the zero filter in GetDispData3. When
    ''' the socket closes or the thread is aborted, the exception lands in the empty Catch and the
    ''' loop ends.
    ''' </summary>
    Private Sub RunClient3()
        Try
            While (clientSocket3.Connected = True)
                serverStream3 = clientSocket3.GetStream
                ' A VB array bound is inclusive, so this buffer holds ReceiveBufferSize + 1 bytes;
                ' Read fills at most the first ReceiveBufferSize of them.
                Dim RecvData3(clientSocket3.ReceiveBufferSize) As Byte
                serverStream3.Read(RecvData3, 0, clientSocket3.ReceiveBufferSize)
                GetDispData3(RecvData3)
                ' DispData3 is cleared after the hand-off because GetDispData3 appends to it
                ' instead of replacing it.
                readData3 = DispData3
                DispData3 = ""
                ShowText3()
            End While
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Called from the reader thread. There InvokeRequired is True, so the method re-enters itself
    ''' on the UI thread before touching TxtDisplay3. Invoke waits for that call to finish, so
    ''' readData3 is not overwritten before it is appended. The caret is moved to the end so the box
    ''' scrolls to the newest text.
    ''' </summary>
    Private Sub ShowText3()
        If (Me.InvokeRequired) Then
            Me.Invoke(New MethodInvoker(AddressOf ShowText3))
        Else
            TxtDisplay3.Text = TxtDisplay3.Text + readData3
            TxtDisplay3.SelectionStart = TxtDisplay3.TextLength
            TxtDisplay3.ScrollToCaret()
        End If

    End Sub
    ''' <summary>
    ''' Byte-level telnet state machine. Plain bytes are copied to DispBuf3, and IAC sequences are
    ''' parsed and answered. For example, 255,253,24 moves Cntr from MOD_INIT to MOD_IAC_START, then
    ''' to MOD_DO; at 24 it builds the reply "255,251,24" and returns to MOD_INIT. Replies gathered
    ''' over the whole buffer are written back in one write. The result is the number of displayable
    ''' bytes, which RunClient3 ignores.
    ''' </summary>
    Public Function GetDispData3(ByRef RecvData3() As Byte) As Long
        Dim I As Long
        Dim RecvLen As Long
        Dim State As Byte
        Dim Ch As Byte
        Dim retStr As String
        Dim TmpBuf As String
        Dim TmpStr As String
        Dim Cntr As Integer

        TmpBuf = ""

        retStr = ""
        TmpStr = ""
        Cntr = 0

        ' RecvLen is the upper bound, not the length, so the loop visits every byte. DispBuf3 has
        ' the same bound, and at most one display byte is stored per input byte, so it cannot
        ' overflow.
        RecvLen = UBound(RecvData3)
        ReDim DispBuf3(RecvLen)
        Dim DispPtr As Long

        DispPtr = 0
        For I = 0 To RecvLen
            Ch = RecvData3(I)
            ' Zero bytes are padding and are skipped, except in states 2 to 5, where the byte is
            ' an option code and 0 (binary transmission) is a valid option.
            If (Ch = 0) AndAlso (Cntr < MOD_DONT OrElse Cntr > MOD_WILL) Then Continue For

            Select Case Cntr

                ' Outside a command, anything other than IAC is display data.
                Case MOD_INIT
                    If (Ch = CMD_IAC) Then
                        Cntr = MOD_IAC_START
                    Else
                        DispBuf3(DispPtr) = RecvData3(I)
                        DispPtr = DispPtr + 1
                    End If

                ' Only the four negotiation verbs and SB change state here.
                Case MOD_IAC_START
                    Select Case Ch
                        Case CMD_DONT   ' received "dont"
                            Cntr = MOD_DONT
                        Case CMD_DO   ' received "do"
                            Cntr = MOD_DO
                        Case CMD_WONT   ' received "wont"
                            Cntr = MOD_WONT
                        Case CMD_WILL   ' received "will"
                            Cntr = MOD_WILL
                        Case CMD_SB   ' received "subnegotiation"
                            Cntr = MOD_SB
                    End Select

                ' The peer asks us to enable an option. We agree (WILL) to binary,
                ' suppress-go-ahead, terminal type and window size, and refuse (WONT) anything
                ' else, so each DO gets exactly one answer.
                Case MOD_DO
                    ' he asks me to do something
                    Select Case RecvData3(I)
                        Case OPT_BIN ' TRANSMIT-BINARY
                            retStr = CMD_IAC & "," & CMD_WILL & "," & RecvData3(I)
                        Case OPT_SUPP ' SUPPRESS-GO-AHEAD
                            retStr = CMD_IAC & "," & CMD_WILL & "," & RecvData3(I)
                        Case OPT_TERM ' I will send the terminal type
                            retStr = CMD_IAC & "," & CMD_WILL & "," & RecvData3(I)
                        Case OPT_NAWS ' Negociations about window size
                            ' Agreeing to window-size negotiation also sends the subnegotiation
                            ' with fixed size bytes right away. For DO 31 the reply is
                            ' 255,251,31,255,250,31,0,132,0,0,255,240.
                            retStr = CMD_IAC & "," & CMD_WILL & "," & RecvData3(I) & "," & CMD_IAC & "," & CMD_SB & "," & OPT_NAWS & "," & 0 & "," & 132 & "," & 0 & "," & 0 & "," & CMD_IAC & "," & CMD_SE
                        Case Else
                            ' I won't handle any other commands
                            retStr = CMD_IAC & "," & CMD_WONT & "," & RecvData3(I)
                    End Select
                    Cntr = MOD_INIT
                ' The peer offers to enable an option. We accept (DO) binary, echo and
                ' suppress-go-ahead, and answer DONT to every other option.
                Case MOD_WILL
                    Select Case RecvData3(I)
                        Case OPT_BIN ' TRANSMIT-BINARY
                            retStr = CMD_IAC & "," & CMD_DO & "," & RecvData3(I)
                        Case OPT_ECHO ' ECHO
                            retStr = CMD_IAC & "," & CMD_DO & "," & RecvData3(I)
                        Case OPT_SUPP ' SUPPRESS-GO-AHEAD
                            retStr = CMD_IAC & "," & CMD_DO & "," & RecvData3(I)
                        Case Else
                            ' No, I won't do anything.
                            retStr = CMD_IAC & "," & CMD_DONT & "," & RecvData3(I)
                    End Select
                    Cntr = MOD_INIT

                ' Only echo and suppress-go-ahead get a DONT back. Other options send nothing, but
                ' the state still returns to MOD_INIT.
                Case MOD_WONT
                    ' He won't do something
                    ' The only acceptible response to a "wont" is a "dont"
                    Select Case RecvData3(I)
                        Case OPT_ECHO ' Client want to do ECHO
                            retStr = CMD_IAC & "," & CMD_DONT & "," & RecvData3(I)
                        Case OPT_SUPP ' Client wants to suppress Go-Ahead
                            retStr = CMD_IAC & "," & CMD_DONT & "," & RecvData3(I)
                    End Select
                    Cntr = MOD_INIT

                ' Only echo and window size get a WONT back. Any other option is acknowledged
                ' silently.
                Case MOD_DONT
                    ' He's telling me not to do something
                    ' The only acceptible response to a "dont" is a "wont"
                    Select Case RecvData3(I)
                        Case OPT_ECHO ' Do not use Echo
                            retStr = CMD_IAC & "," & CMD_WONT & "," & RecvData3(I)
                        Case OPT_NAWS ' Do not use NAWS
                            retStr = CMD_IAC & "," & CMD_WONT & "," & RecvData3(I)
                    End Select
                    Cntr = MOD_INIT

                ' Records in State which option is being subnegotiated. Only terminal type and
                ' new-environ wait for SE; any other option returns to MOD_INIT at once, so the
                ' bytes after it are handled as ordinary data.
                Case MOD_SB
                    Select Case Ch   ' Variavel append indica que sera necessario enviar parametros para o terminal
                        Case OPT_TERM ' Sub negociação sobre o tipo do terminal
                            State = OPT_TERM
                            Cntr = MOD_WAITFOR_SE
                        Case OPT_NENVIR ' Negociado novo enviroment
                            State = OPT_NENVIR
                            Cntr = MOD_WAITFOR_SE
                        Case Else
                            Cntr = MOD_INIT
                    End Select

                ' Bytes up to SE are dropped. At SE, only a terminal-type request is answered,
                ' with the fixed byte sequence below; new-environ gets no reply.
                Case MOD_WAITFOR_SE
                    If RecvData3(I) = CMD_SE Then
                        If State = OPT_TERM Then ' Solicitado tipo de temnal
                            retStr = CMD_IAC & "," & CMD_SB & "," & OPT_TERM & "," & 0 & "," & 86 & "," & 84 & "," & 49 & "," & 48 & "," & 48 & "," & CMD_IAC & "," & CMD_SE
                        End If
                        Cntr = MOD_INIT
                    End If

            End Select

            ' Replies are joined with commas so that several answers from one buffer go out
            ' together. For example, "255,251,24" and then "255,251,3" become
            ' "255,251,24,255,251,3".
            If retStr <> "" Then
                If TmpBuf = "" Then
                    TmpStr = ""
                Else
                    TmpStr = ","
                End If

                TmpBuf = TmpBuf & TmpStr & retStr
                retStr = ""
            End If
        Next

        ' Trims DispBuf3 to the filled count and appends each byte through Chr, which maps it
        ' using the ANSI code page.
        If DispPtr > 0 Then
            ReDim Preserve DispBuf3(DispPtr - 1)
            For Each chByte As Byte In DispBuf3
                DispData3 = DispData3 & Chr(chByte)
            Next
            Dim Res As String
            ' Normalises line endings: CRLF becomes LF, a lone CR is removed, then every LF
            ' becomes CRLF. For example, "a" CR LF "b" CR "c" LF ends as "a" CRLF "bc" CRLF.
            Res = Replace(DispData3, vbCrLf, vbLf)
            Res = Replace(Res, vbCr, "")
            Res = Replace(Res, vbLf, vbCrLf)
            DispData3 = Res
        Else
            DispData3 = ""
        End If

        GetDispData3 = DispPtr

        If TmpBuf <> "" Then

            Dim TmpVal As Object
            Dim TmpData3() As Byte
            ' Each comma-separated decimal is turned back into one byte. Every value built above
            ' is between 0 and 255, so it fits in a Byte.
            TmpVal = Split(TmpBuf, ",")
            ReDim TmpData3(UBound(TmpVal))

            For I = 0 To UBound(TmpVal)
                TmpData3(I) = Val(TmpVal(I))
            Next

            ' Runs on the reader thread, on the same stream the send writes the label to.
            serverStream3.Write(TmpData3, 0, TmpData3.Length)

        End If
    End Function

    ''' <summary>
    ''' Fills the field grid for one label. Row 0 is the header, and its column 0 carries the add
    ''' image that C1F2_Click reacts to. Each etiquetasMov row becomes one grid row, in id order,
    ''' with a check image in column 0. BeginUpdate and EndUpdate wrap the fill so the grid repaints
    ''' once. The label's flag column is also read into a variable declared outside this class, as 0
    ''' when it is null or the row is missing.
    ''' </summary>
    Private Sub CarregaC1F2(ByVal eptIdEtiqueta As Long)
        Dim c As ADODB.Connection
        Dim rs As ADODB.Recordset
        Dim vSql As String
        c = ModuloSupervisorio.ConectarDB()
        C1F2.BeginUpdate()
        C1F2.Clear(C1.Win.C1FlexGrid.ClearFlags.UserData)
        ' Setting the count to 1 drops every data row and keeps only the header.
        C1F2.Rows.Count = 1
        C1F2.SetCellImage(0, 0, My.Resources.Add2)

        Dim xTipo As String

        rs = New ADODB.Recordset
        vSql = "select IsChrysler from Etiquetas where idEtiquetas = " & Str(eptIdEtiqueta)
        rs.Open(vSql, c, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            vIsChrysler = IIf(IsDBNull(rs.Fields("IsChrysler").Value), 0, rs.Fields("IsChrysler").Value)
        Else
            vIsChrysler = 0
        End If
        rs.Close()
        rs = Nothing

        rs = New ADODB.Recordset
        vSql = "select * from etiquetasMov where idEtiquetas = " & Str(eptIdEtiqueta) & " order by idEtiquetasMov"
        rs.Open(vSql, c, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            Do While Not rs.EOF
                C1F2.Rows.Add()
                ' Column 1 holds idEtiquetasMov, which C1F2_Click reads back to open the existing
                ' field.
                C1F2(C1F2.Rows.Count - 1, 1) = IIf(IsDBNull(rs.Fields("idEtiquetasMov").Value), 0, rs.Fields("idEtiquetasMov").Value)
                C1F2(C1F2.Rows.Count - 1, 2) = IIf(IsDBNull(rs.Fields("campo").Value), "", rs.Fields("campo").Value)
                C1F2(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(rs.Fields("CampoInterno").Value), "", rs.Fields("CampoInterno").Value)
                xTipo = IIf(IsDBNull(rs.Fields("campoTipo").Value), "", rs.Fields("campoTipo").Value)

                ' Named columns keep the raw field attributes. CriaZPLFromC1f2 and Button21_Click
                ' read campozpl, formato, expressao and dados from them.
                C1F2(C1F2.Rows.Count - 1, "tipo") = IIf(IsDBNull(rs.Fields("campoTipo").Value), "", rs.Fields("campoTipo").Value)
                C1F2(C1F2.Rows.Count - 1, "formato") = IIf(IsDBNull(rs.Fields("formato").Value), "", rs.Fields("formato").Value)
                C1F2(C1F2.Rows.Count - 1, "origem") = IIf(IsDBNull(rs.Fields("origem").Value), "", rs.Fields("origem").Value)
                C1F2(C1F2.Rows.Count - 1, "campointerno") = IIf(IsDBNull(rs.Fields("campoInterno").Value), "", rs.Fields("campoInterno").Value)
                C1F2(C1F2.Rows.Count - 1, "campozpl") = IIf(IsDBNull(rs.Fields("campoZPL").Value), "", rs.Fields("campoZPL").Value)
                C1F2(C1F2.Rows.Count - 1, "expressao") = IIf(IsDBNull(rs.Fields("expressao").Value), "", rs.Fields("expressao").Value)
                C1F2(C1F2.Rows.Count - 1, "idDadosAdd") = IIf(IsDBNull(rs.Fields("idDadosAdd").Value), "", rs.Fields("idDadosAdd").Value)
                C1F2.SetCellImage(C1F2.Rows.Count - 1, 0, My.Resources.Check2)
                ' Column 3 gets a style chosen by the field's type text, matched case-sensitively
                ' against String, Int32, DateTime and double. Any other type keeps the default
                ' style. When formato is not empty, it becomes the style's display format.
                If xTipo = "String" Then
                    Dim xCellStyle As C1.Win.C1FlexGrid.CellStyle = C1F2.Styles.Add("String")
                    xCellStyle.DataType = Type.GetType("System.String")
                    C1F2.SetCellStyle(C1F2.Rows.Count - 1, 3, C1F2.Styles("String"))

                ElseIf xTipo = "Int32" Then
                    Dim xCellStyle As C1.Win.C1FlexGrid.CellStyle = C1F2.Styles.Add("Int32")
                    xCellStyle.DataType = Type.GetType("System.Int32")
                    If IIf(IsDBNull(rs.Fields("formato").Value), "", rs.Fields("formato").Value) <> "" Then xCellStyle.Format = IIf(IsDBNull(rs.Fields("formato").Value), "", rs.Fields("formato").Value).ToString()
                    C1F2.SetCellStyle(C1F2.Rows.Count - 1, 3, C1F2.Styles("Int32"))

                ElseIf xTipo = "DateTime" Then
                    Dim xCellStyle As C1.Win.C1FlexGrid.CellStyle = C1F2.Styles.Add("DateTime")
                    xCellStyle.DataType = Type.GetType("System.DateTime")
                    If IIf(IsDBNull(rs.Fields("formato").Value), "", rs.Fields("formato").Value) <> "" Then xCellStyle.Format = IIf(IsDBNull(rs.Fields("formato").Value), "", rs.Fields("formato").Value).ToString()
                    C1F2.SetCellStyle(C1F2.Rows.Count - 1, 3, C1F2.Styles("DateTime"))

                ElseIf xTipo = "double" Then

                    Dim xCellStyle As C1.Win.C1FlexGrid.CellStyle = C1F2.Styles.Add("double")
                    xCellStyle.DataType = Type.GetType("System.Double")
                    If IIf(IsDBNull(rs.Fields("formato").Value), "", rs.Fields("formato").Value) <> "" Then xCellStyle.Format = IIf(IsDBNull(rs.Fields("formato").Value), "", rs.Fields("formato").Value).ToString()
                    C1F2.SetCellStyle(C1F2.Rows.Count - 1, 3, C1F2.Styles("Double"))

                End If

                rs.MoveNext()
            Loop
        End If
        rs.Close()
        rs = Nothing

        C1F2.EndUpdate()
        c.Close()
        c = Nothing

    End Sub

    ''' <summary>
    ''' Ignored while xLoad is set. The placeholder hides the grid and clears the type label; a real
    ''' label reloads the grid and ZPL. BtSalvar is hidden last because writing TextBox3 fires
    ''' TextChanged, which makes it visible.
    ''' </summary>
    Private Sub CbEtiqueta_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CbEtiqueta.SelectedIndexChanged
        If xLoad = True Then Exit Sub

        Dim idEtq As Long
        idEtq = CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor
        If idEtq <= 0 Then
            C1F2.Visible = False
            LblTipo.Text = ""
        Else

            C1F2.Visible = True
            CarregaC1F2(idEtq)
            CarregaCodZPL(idEtq)
            TextBox3.Text = xyCodigoZPL
            BtSalvar.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Builds ZPL from a template by replacing each row's campozpl placeholder with its dados cell.
    ''' The value is formatted when formato is set and optionally cut by an expression "MID" +
    ''' 3-digit start + 3-digit length. For example, "MID002005" on "ABCDEFGHIJ" gives Mid(dados, 2,
    ''' 5) = "BCDEF". A malformed number is caught, and the value is then used uncut. The result
    ''' goes to TextBox3.
    ''' </summary>
    Private Sub CriaZPLFromC1f2(ByVal eptZPL As String)
        Dim I As Integer, xZPL As String
        Dim campozpl, formato, dados, expr As String
        Dim vDadosNovo As String
        vDadosNovo = eptZPL
        ' Row 0 is the header, so data starts at row 1.
        For I = 1 To C1F2.Rows.Count - 1
            campozpl = C1F2(I, "campozpl")
            formato = C1F2(I, "formato")
            expr = C1F2(I, "expressao")
            If formato <> "" Then
                dados = Format(C1F2(I, "dados"), formato)
            Else
                dados = C1F2(I, "dados")
            End If

            If expr <> "" Then
                Try
                    If expr.Length > 3 Then
                        If Mid(expr, 1, 3).ToUpper = "MID" Then
                            Dim p1 As Integer = Convert.ToInt32(Mid(expr, 4, 3))
                            Dim p2 As Integer = Convert.ToInt32(Mid(expr, 7, 3))
                            dados = Mid(dados, p1, p2)
                        End If
                    End If
                Catch ex As Exception

                End Try
            End If

            ' String.Replace throws on an empty search string, hence the guard. It replaces every
            ' occurrence, so a placeholder used twice in the template is filled twice.
            If campozpl <> "" Then vDadosNovo = vDadosNovo.Replace(campozpl, dados)
        Next

        TextBox3.Text = vDadosNovo

    End Sub

    ''' <summary>
    ''' Reads the ZPL text and designer file name into the shared fields and shows the label type.
    ''' TipoEtiqueta 0, 1 and 2 have texts; -1 (null or missing row) and any other value leave
    ''' LblTipo blank. TextBox3 is left to the caller.
    ''' </summary>
    Private Sub CarregaCodZPL(ByVal eptIdEtiquetas As Long)
        Dim c As ADODB.Connection
        Dim rs As New ADODB.Recordset
        Dim vSql As String
        Dim xTipo As Integer
        c = ModuloSupervisorio.ConectarDB()
        vSql = "SELECT CodZPL,LocalArquivo,TipoEtiqueta from etiquetas where idEtiquetas = " & Str(eptIdEtiquetas)
        rs.Open(vSql, c, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            xyCodigoZPL = IIf(IsDBNull(rs.Fields("CodZPL").Value), "", rs.Fields("CodZPL").Value)
            xyNomeFile = IIf(IsDBNull(rs.Fields("LocalArquivo").Value), "", rs.Fields("LocalArquivo").Value)
            xTipo = IIf(IsDBNull(rs.Fields("TipoEtiqueta").Value), -1, rs.Fields("TipoEtiqueta").Value)
        Else
            xyCodigoZPL = ""
            xyNomeFile = ""
            xTipo = -1
        End If

        rs.Close()
        rs = Nothing
        c.Close()
        c = Nothing

        If xTipo = -1 Then
            LblTipo.Text = ""
        ElseIf xTipo = 0 Then
            LblTipo.Text = "Etiqueta produto"
        ElseIf xTipo = 1 Then
            LblTipo.Text = "Etiqueta Pallet"
        ElseIf xTipo = 2 Then
            LblTipo.Text = "Etiqueta Produto Especifico"
        Else
            LblTipo.Text = ""

        End If
    End Sub


    ''' <summary>
    ''' The list is rebuilt only when the add dialog returns OK.
    ''' </summary>
    Private Sub Button22_Click(sender As System.Object, e As System.EventArgs) Handles Button22.Click

        Dim FormLayout As New FrmAddLayout
        If FormLayout.ShowDialog = Windows.Forms.DialogResult.OK Then
            CarregaEtiquetas()
        End If
    End Sub


    ''' <summary>
    ''' Regenerates the stored ZPL by running the designer program on the label's file. It first
    ''' records a timestamp of the output file, reads which program to run and what it outputs, and
    ''' waits for the program to exit. A .prn output named after the label is then turned into the
    ''' .zpl, and the file's bytes are saved into CodZPL when its time differs from the one recorded
    ''' earlier.
    ''' </summary>
    Private Sub Button20_Click(sender As System.Object, e As System.EventArgs) Handles Button20.Click
        Dim xArquivo As String = ""
        Dim xNomeFileImp As String = ""

        If CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor <= 0 Then
            MsgBox("Selecionar uma etiqueta", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If Not System.IO.File.Exists(ModuloSupervisorio.vPastaEtiquetas & "\" & xyNomeFile) Then
            MsgBox("O Aquivo de Etiquetas nao existe", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Try

            Dim xCreateTime As Date = Now
            Dim xModifyTime As Date = Now
            ' This check uses vFilePrinterZPL as it stands before the query below reloads it. Each
            ' assignment overwrites the last, so xCreateTime ends as the last-write UTC time of
            ' that file; it stays Now when the file is absent.
            If System.IO.File.Exists(ModuloSupervisorio.vPastaEtiquetas & "\" & vFilePrinterZPL) Then
                xCreateTime = System.IO.File.GetCreationTimeUtc(ModuloSupervisorio.vPastaEtiquetas & "\" & vFilePrinterZPL)
                xCreateTime = System.IO.File.GetCreationTime(ModuloSupervisorio.vPastaEtiquetas & "\" & vFilePrinterZPL)
                xCreateTime = System.IO.File.GetLastAccessTime(ModuloSupervisorio.vPastaEtiquetas & "\" & vFilePrinterZPL)
                xCreateTime = System.IO.File.GetLastAccessTimeUtc(ModuloSupervisorio.vPastaEtiquetas & "\" & vFilePrinterZPL)
                xCreateTime = System.IO.File.GetLastWriteTime(ModuloSupervisorio.vPastaEtiquetas & "\" & vFilePrinterZPL)
                xCreateTime = System.IO.File.GetLastWriteTimeUtc(ModuloSupervisorio.vPastaEtiquetas & "\" & vFilePrinterZPL)
            End If

            Dim c As New ADODB.Connection
            c = ModuloSupervisorio.ConectarDB()
            Dim rs As New ADODB.Recordset
            Dim vSql As String
            ' The join supplies both the program to start and the output file name configured for
            ' this label's designer.
            vSql = "select softdesigner.Software,NomeFileZPL from etiquetas inner join softdesigner on etiquetas.idsoftdesigner = softdesigner.idsoftdesigner where etiquetas.idetiquetas = " & CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor
            rs.Open(vSql, c, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
            If rs.RecordCount > 0 Then
                vProgramaLayout = IIf(IsDBNull(rs.Fields("Software").Value), "", rs.Fields("Software").Value)
                vFilePrinterZPL = IIf(IsDBNull(rs.Fields("NomeFileZPL").Value), "", rs.Fields("NomeFileZPL").Value)

            End If
            rs.Close()
            rs = Nothing

            Dim c2 As New ADODB.Connection
            c2 = ModuloSupervisorio.ConectarDB()
            rs = New ADODB.Recordset
            Dim xSql As String
            xSql = "select * from etiquetas where idEtiquetas = " & CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor
            rs.Open(xSql, c2, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
            If rs.RecordCount > 0 Then
                ' The label name plus ".zpl" is the output expected in vPastaEtiquetas; a null
                ' name gives "".
                xArquivo = IIf(IsDBNull(rs.Fields("Nome").Value), "", rs.Fields("Nome").Value & ".zpl")
                xNomeFileImp = IIf(IsDBNull(rs.Fields("Nome").Value), "", rs.Fields("Nome").Value)
            End If
            rs.Close()
            rs = Nothing
            c2.Close()
            c2 = Nothing

            ' The file path is quoted so spaces in it are passed as one argument. With
            ' UseShellExecute off, vProgramaLayout must name an executable.
            Dim pS As New System.Diagnostics.ProcessStartInfo(vProgramaLayout, """" & vPastaEtiquetas & "\" & xyNomeFile & """")
            pS.UseShellExecute = False
            pS.CreateNoWindow = True

            ' Declara uma variável do tipo Process
            Dim oProcess As New System.Diagnostics.Process()
            oProcess.StartInfo = pS
            oProcess.Start()
            ' The UI thread blocks here until the designer is closed, so the file read below sees
            ' its final output.
            oProcess.WaitForInputIdle()
            oProcess.WaitForExit()

            ' The existing .zpl is deleted first because RenameFile fails when the target exists.
            ' RenameFile takes only the new name and keeps the folder.
            If System.IO.File.Exists(ModuloSupervisorio.vPastaEtiquetas & "\" & xNomeFileImp & ".prn") Then
                If System.IO.File.Exists(ModuloSupervisorio.vPastaEtiquetas & "\" & xNomeFileImp & ".zpl") Then
                    System.IO.File.Delete(ModuloSupervisorio.vPastaEtiquetas & "\" & xNomeFileImp & ".zpl")
                End If
                My.Computer.FileSystem.RenameFile(ModuloSupervisorio.vPastaEtiquetas & "\" & xNomeFileImp & ".prn", xNomeFileImp & ".zpl")
            End If


            ' If the label-named .zpl is missing, the file named by vFilePrinterZPL is read
            ' instead. xModifyTime then keeps its Now default, so the comparison below almost
            ' always takes the update path.
            If System.IO.File.Exists(ModuloSupervisorio.vPastaEtiquetas & "\" & xArquivo) Then
                xModifyTime = System.IO.File.GetLastWriteTimeUtc(ModuloSupervisorio.vPastaEtiquetas & "\" & xArquivo)
            Else
                xArquivo = ModuloSupervisorio.vFilePrinterZPL
            End If

            If xCreateTime <> xModifyTime Then

                Dim vbyteZpl As Byte() = System.IO.File.ReadAllBytes(ModuloSupervisorio.vPastaEtiquetas & "\" & xArquivo)
                Dim y As String
                ' When vIsConvertZPL is 1, the bytes are stored through Conversor with a space
                ' separator; otherwise they are stored as ASCII text. Button21_Click reverses the
                ' same switch.
                If ModuloSupervisorio.vIsConvertZPL = 1 Then
                    y = Conversor.ArrayToBinary(vbyteZpl, " ")
                Else
                    y = System.Text.Encoding.ASCII.GetString(vbyteZpl)
                End If

                ' Uses the same backslash doubling and DoubleApice as BtSalvar_Click and the
                ' import. It runs on connection c, which was opened before the designer started
                ' and stays open until here.
                vSql = "update Etiquetas set CodZPL = '" & ModuloSupervisorio.DoubleApice(y.Replace("\", "\\")) & "'  where idEtiquetas = " & CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor
                c.Execute(vSql)
            End If
            c.Close()
            c = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the selected label after confirmation. Its .lbl and .zpl files are deleted only when
    ''' the .lbl exists. Then the label row and its field rows are deleted, and the list is rebuilt.
    ''' A null Nome gives "0" as the file name.
    ''' </summary>
    Private Sub Button23_Click(sender As System.Object, e As System.EventArgs) Handles Button23.Click
        Dim xNomeFile As String
        Dim vResp As Integer

        vResp = MsgBox("Tem Certeza?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical)
        If vResp <> MsgBoxResult.Yes Then Exit Sub
        If CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor <= 0 Then
            MsgBox("Selecionar uma etiqueta", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim vidEtq As Integer
        Dim c As ADODB.Connection
        Dim rs As ADODB.Recordset
        Dim vSql As String
        vidEtq = CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor

        c = ModuloSupervisorio.ConectarDB()

        rs = New ADODB.Recordset
        vSql = "select * from Etiquetas where idEtiquetas = " & Str(vidEtq)
        rs.Open(vSql, c, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            xNomeFile = IIf(IsDBNull(rs.Fields("Nome").Value), 0, rs.Fields("Nome").Value)
        End If
        rs.Close()
        rs = Nothing

        If System.IO.File.Exists(ModuloSupervisorio.vPastaEtiquetas & "\" & xNomeFile & ".lbl") Then
            System.IO.File.Delete(ModuloSupervisorio.vPastaEtiquetas & "\" & xNomeFile & ".lbl")
            ' File.Delete does not throw when the file is absent, so a missing .zpl is fine here.
            System.IO.File.Delete(ModuloSupervisorio.vPastaEtiquetas & "\" & xNomeFile & ".zpl")
        End If

        ' The parent row is deleted before its field rows; both run on the same connection.
        vSql = "delete from Etiquetas where idEtiquetas = " & Str(vidEtq)
        c.Execute(vSql)

        vSql = "delete from EtiquetasMov where idEtiquetas = " & Str(vidEtq)
        c.Execute(vSql)

        c.Close()
        c = Nothing

        CarregaEtiquetas()

    End Sub

    ''' <summary>
    ''' Acts only on column 0. The header cell opens the field editor to add a field to the selected
    ''' label; a data row opens it for the field whose id is in column 1. Whatever the dialog
    ''' result, the grid and ZPL are reloaded afterwards.
    ''' </summary>
    Private Sub C1F2_Click(sender As System.Object, e As System.EventArgs) Handles C1F2.Click
        If C1F2.MouseCol = 0 Then
            If C1F2.MouseRow = 0 Then
                If CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor <= 0 Then
                    MsgBox("Selecionar uma etiqueta", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                Dim FrmEtiqMov = New FrmEtiquetasMov
                FrmEtiqMov.vIdEtiqueta = CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor
                FrmEtiqMov.ShowDialog()

                Dim vidEtq As Long
                vidEtq = CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor
                If vidEtq <= 0 Then
                    C1F2.Visible = False
                Else
                    C1F2.Visible = True
                    CarregaC1F2(vidEtq)
                    CarregaCodZPL(vidEtq)
                    TextBox3.Text = xyCodigoZPL
                End If

            ElseIf C1F2.MouseRow > 0 Then
                If CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor <= 0 Then
                    MsgBox("Selecionar uma etiqueta", MsgBoxStyle.Critical)
                    Exit Sub
                End If

                Dim vidEtqMov As Long
                vidEtqMov = C1F2(C1F2.Row, 1)

                ' Concatenating "" turns Nothing or DBNull into "", so an empty cell gives 0.
                vidDadosAdd = IIf(C1F2(C1F2.Row, "idDadosAdd") & "" = "", 0, C1F2(C1F2.Row, "idDadosAdd"))

                Dim FrmEtiqMov = New FrmEtiquetasMov

                FrmEtiqMov.vIdEtiqueta = CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor
                FrmEtiqMov.vIdEtiquetaMov = vidEtqMov
                FrmEtiqMov.ShowDialog()
                Dim vidEtq As Long
                vidEtq = CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor
                If vidEtq <= 0 Then
                    C1F2.Visible = False
                Else
                    C1F2.Visible = True
                    CarregaC1F2(vidEtq)
                    CarregaCodZPL(vidEtq)
                    TextBox3.Text = xyCodigoZPL
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Test print. TextBox3 is decoded back from Conversor text when vIsConvertZPL is 1, and each
    ''' row's placeholder is replaced by its formatted dados. The result is optionally converted,
    ''' optionally passed through AlteraZPLAcentos, and sent either over TCP to the typed IP and
    ''' port (vPrinterDireta = 1) or through ImprimeZPL. The send's returned status is not checked.
    ''' Expressions are not applied here.
    ''' </summary>
    Private Sub Button21_Click(sender As System.Object, e As System.EventArgs) Handles Button21.Click
        Dim vDadosNovo As String
        Dim campozpl, formato, expr As String
        Dim dados As Object
        vDadosNovo = TextBox3.Text


        ' DECODIFICA O ZPL DO BYTE
        Dim textoZpl As New StringBuilder()
        Dim y As String
        Dim bytes() As Byte
        If ModuloSupervisorio.vIsConvertZPL = 1 Then
            Dim i As Integer
            bytes = Conversor.BinaryToArray(vDadosNovo)
            For i = 0 To bytes.Length - 1
                ' ChrW maps each decoded byte to the character with the same code, so byte values
                ' 0 to 255 come through unchanged.
                textoZpl.Append(ChrW(bytes(i)))
            Next
        Else
            textoZpl.Append(vDadosNovo)
        End If


        For I As Integer = 1 To C1F2.Rows.Count - 1
            campozpl = C1F2(I, "campozpl")
            formato = C1F2(I, "formato")
            dados = C1F2(I, "dados")

            ' With Option Strict off, Format receives the cell object; an empty formato leaves the
            ' value untouched.
            If formato <> "" Then
                dados = Format(dados, formato)
            End If

            ' A Nothing cell compares equal to "", so an empty dados leaves its placeholder in the
            ' output. StringBuilder.Replace also throws on an empty search string, hence the
            ' second test.
            If dados <> "" AndAlso campozpl <> "" Then
                textoZpl = textoZpl.Replace(campozpl, dados)
            End If
        Next

        Dim xzpl As String
        xzpl = textoZpl.ToString
        If CkConvert.Checked = True Then
            xzpl = ConvertZPL300To202(xzpl)
        End If
        If ModuloSupervisorio.vPrinterDireta = 1 Then
            If vIsAlteraZplAcentos = 1 Then
                ' CInt throws when TxtPorta is not numeric; nothing here catches it.
                EnviaZebra(AlteraZPLAcentos(xzpl), txtIP.Text, CInt(TxtPorta.Text))
            Else
                EnviaZebra(xzpl, txtIP.Text, CInt(TxtPorta.Text))
            End If
        Else
            If vIsAlteraZplAcentos = 1 Then
                ImprimeZPL(AlteraZPLAcentos(xzpl), vPrinterZebraPallet)
            Else
                ImprimeZPL(xzpl, vPrinterZebraPallet)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sends one ZPL string over TCP. The address is pinged first and the call returns xOk False on
    ''' failure. A new socket is connected and the reader thread is started so printer replies and
    ''' telnet negotiation are handled. The text is written as Encoding.Default (ANSI) bytes, and
    ''' the socket and thread are torn down before returning.
    ''' </summary>
    Private Function EnviaZebra(ByVal eptZPL As String, ByVal eptIP As String, eptPorta As Integer) As RetornoZebra
        Dim vRetorno As New RetornoZebra


        vRetorno.xErro = ""
        vRetorno.xOk = False

        If My.Computer.Network.Ping(eptIP) = False Then
            MsgBox("Impressora não conectada, controla o IP:  " & eptIP)
            Return vRetorno
        End If

        Try

            clientSocket3 = New TcpClient

            ' A SendTimeout of 0 means writes wait without limit.
            clientSocket3.SendTimeout = 0
            clientSocket3.Connect(eptIP, eptPorta)
            serverStream3 = clientSocket3.GetStream
            telnetThread3 = New Thread(AddressOf RunClient3)
            telnetThread3.Start()

        Catch ex As Exception
            vRetorno.xErro = ex.Message
            Return vRetorno
        End Try

        ' Connected is re-checked because the Try above also returns on a failed Connect; this
        ' branch covers a socket that reports itself disconnected.
        If clientSocket3.Connected Then
            Dim vScriptZpl As Byte()
            vScriptZpl = System.Text.Encoding.Default.GetBytes(eptZPL)
            Try
                serverStream3.Write(vScriptZpl, 0, vScriptZpl.Length)
            Catch ex As Exception
                vRetorno.xErro = ex.Message
            End Try
        Else
            vRetorno.xErro = "Desconectado"
            vRetorno.xOk = False
        End If

        Try

            If Not IsNothing(clientSocket3) Then

                ' Closing the socket makes the reader's blocking Read fail, which ends its loop;
                ' the thread is then aborted as well.
                clientSocket3.Close()

            End If

            If Not IsNothing(telnetThread3) Then

                telnetThread3.Abort()
                telnetThread3 = Nothing

            End If
            vRetorno.xOk = True
            vRetorno.xErro = ""
            Return vRetorno
        Catch ex As Exception
            vRetorno.xErro = ex.Message
            vRetorno.xOk = False
            Return vRetorno
        End Try
    End Function


    ''' <summary>
    ''' Saves the typed IP so FrmLayout_Load can restore it next time.
    ''' </summary>
    Private Sub FrmLayout_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Save IP in the local settings.
        My.Settings.IPImpressoraTeste = txtIP.Text
        My.Settings.Save()
    End Sub

    Private Sub Label28_Click(sender As System.Object, e As System.EventArgs) Handles Label28.Click

    End Sub

    ''' <summary>
    ''' Any change shows Save, including text set by code; the load paths hide it again right after
    ''' filling TextBox3.
    ''' </summary>
    Private Sub TextBox3_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox3.TextChanged
        BtSalvar.Visible = True
    End Sub

    ''' <summary>
    ''' Stores TextBox3 as CodZPL for the selected id, with the same escaping as the designer import
    ''' path, then hides the button until the next edit.
    ''' </summary>
    Private Sub BtSalvar_Click(sender As System.Object, e As System.EventArgs) Handles BtSalvar.Click
        Dim c As ADODB.Connection
        c = ModuloSupervisorio.ConectarDB()
        Dim vSql As String
        vSql = "update Etiquetas set CodZPL = '" & ModuloSupervisorio.DoubleApice(TextBox3.Text.Replace("\", "\\")) & "'  where idEtiquetas = " & CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor
        c.Execute(vSql)
        c.Close()
        c = Nothing
        BtSalvar.Visible = False

    End Sub

    ''' <summary>
    ''' Exports the selected label and all its field rows into a DataSetLayout and writes it as XML
    ''' with its schema, so Button2_Click can read it back. Null text becomes "" and null numbers
    ''' become 0. The label flag column is written under the name IsTalvedex, which the import reads
    ''' back.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim sSql As String
        Dim rs As New ADODB.Recordset
        Dim c As ADODB.Connection
        Dim ds As New DataSetLayout

        If CbEtiqueta.SelectedIndex <= 0 Then
            MsgBox("Selecionar um layout", MsgBoxStyle.Critical)
            Exit Sub
        End If
        c = ModuloSupervisorio.ConectarDB()
        sSql = "select * from etiquetas where idEtiquetas = " & CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor
        rs.Open(sSql, c, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            Dim r As DataRow = ds.Tables("Etiquetas").NewRow()
            r("Nome") = IIf(IsDBNull(rs.Fields("Nome").Value) = True, "", rs.Fields("Nome").Value)
            r("CodZPL") = IIf(IsDBNull(rs.Fields("CodZPL").Value) = True, "", rs.Fields("CodZPL").Value)
            r("PesoMin") = IIf(IsDBNull(rs.Fields("PesoMin").Value) = True, 0, rs.Fields("PesoMin").Value)
            r("PesoMax") = IIf(IsDBNull(rs.Fields("PesoMax").Value) = True, 0, rs.Fields("PesoMax").Value)
            r("LocalArquivo") = IIf(IsDBNull(rs.Fields("LocalArquivo").Value) = True, "", rs.Fields("LocalArquivo").Value)
            r("IsTalvedex") = IIf(IsDBNull(rs.Fields("IsChrysler").Value) = True, 0, rs.Fields("IsChrysler").Value)
            r("TipoEtiqueta") = IIf(IsDBNull(rs.Fields("TipoEtiqueta").Value) = True, 0, rs.Fields("TipoEtiqueta").Value)

            ds.Tables("Etiquetas").Rows.Add(r)
        End If
        rs.Close()
        rs = Nothing


        rs = New ADODB.Recordset

        sSql = "select * from etiquetasmov where idEtiquetas = " & CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor
        rs.Open(sSql, c, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            Do While Not rs.EOF
                Dim r As DataRow = ds.Tables("EtiquetasMov").NewRow()
                r("Campo") = IIf(IsDBNull(rs.Fields("Campo").Value) = True, "", rs.Fields("Campo").Value)
                r("Descrizione") = IIf(IsDBNull(rs.Fields("Descrizione").Value) = True, "", rs.Fields("Descrizione").Value)
                r("CampoTipo") = IIf(IsDBNull(rs.Fields("CampoTipo").Value) = True, "", rs.Fields("CampoTipo").Value)
                r("Tamanho") = IIf(IsDBNull(rs.Fields("Tamanho").Value) = True, 0, rs.Fields("Tamanho").Value)
                r("Formato") = IIf(IsDBNull(rs.Fields("Formato").Value) = True, "", rs.Fields("Formato").Value)
                r("Editavel") = IIf(IsDBNull(rs.Fields("Editavel").Value) = True, 0, rs.Fields("Editavel").Value)
                r("Fixo") = IIf(IsDBNull(rs.Fields("Fixo").Value) = True, 0, rs.Fields("Fixo").Value)
                r("Serial") = IIf(IsDBNull(rs.Fields("Serial").Value) = True, "", rs.Fields("Serial").Value)
                r("ControleChar") = IIf(IsDBNull(rs.Fields("ControleChar").Value) = True, "", rs.Fields("ControleChar").Value)
                r("EventoImpressao") = IIf(IsDBNull(rs.Fields("EventoImpressao").Value) = True, 0, rs.Fields("EventoImpressao").Value)
                r("ValorFixo") = IIf(IsDBNull(rs.Fields("ValorFixo").Value) = True, "", rs.Fields("ValorFixo").Value)
                r("Formula") = IIf(IsDBNull(rs.Fields("Formula").Value) = True, "", rs.Fields("Formula").Value)
                r("ValorMin") = IIf(IsDBNull(rs.Fields("ValorMin").Value) = True, 0, rs.Fields("ValorMin").Value)
                r("ValorMax") = IIf(IsDBNull(rs.Fields("ValorMax").Value) = True, 0, rs.Fields("ValorMax").Value)
                r("Origem") = IIf(IsDBNull(rs.Fields("Origem").Value) = True, "", rs.Fields("Origem").Value)
                r("CampoInterno") = IIf(IsDBNull(rs.Fields("CampoInterno").Value) = True, "", rs.Fields("CampoInterno").Value)
                r("CampoZPL") = IIf(IsDBNull(rs.Fields("CampoZPL").Value) = True, "", rs.Fields("CampoZPL").Value)
                r("Expressao") = IIf(IsDBNull(rs.Fields("Expressao").Value) = True, "", rs.Fields("Expressao").Value)

                ds.Tables("EtiquetasMov").Rows.Add(r)
                rs.MoveNext()
            Loop
        End If

        rs.Close()
        rs = Nothing

        c.Close()
        c = Nothing

        Dim saveFileDialog1 As New System.Windows.Forms.SaveFileDialog

        saveFileDialog1.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
        saveFileDialog1.FilterIndex = 1
        saveFileDialog1.RestoreDirectory = True
        ' The suggested file name is the label name shown in the combo.
        saveFileDialog1.FileName = CbEtiqueta.Text
        If saveFileDialog1.ShowDialog() = DialogResult.OK Then

            ds.WriteXml(saveFileDialog1.FileName, XmlWriteMode.WriteSchema)


        End If


    End Sub

    ''' <summary>
    ''' Imports a label from an exported XML file. Both tables must be present, and only the first
    ''' Etiquetas row is used. A name clash only asks for confirmation, so continuing creates a
    ''' second label with the same name. The label is inserted, its new id is read back, and every
    ''' EtiquetasMov row is inserted under that id. The list is then rebuilt and the new label
    ''' selected.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim ds As New System.Data.DataSet
        Dim openFileDialog1 As New System.Windows.Forms.OpenFileDialog
        Dim xIdEtq As Long = 0
        openFileDialog1.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = True
        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            ds.ReadXml(openFileDialog1.FileName, XmlReadMode.Auto)
            If ds.Tables.Contains("Etiquetas") Then
                Dim c As ADODB.Connection
                Dim rs As ADODB.Recordset
                Dim sSql As String
                Dim r As DataRow
                Dim xNomeEtiq, x1, x2, x3, x5, x8, x9 As String
                Dim x11, x12, x15, x16, x17, x18 As String
                Dim x6, x7, x10 As Integer
                Dim xPesoMin, xPesoMax, x13, x14 As Double
                Dim xNumber, x4_4 As Integer
                c = ModuloSupervisorio.ConectarDB()
                If ds.Tables.Contains("EtiquetasMov") Then
                    ' Rows(0) assumes the Etiquetas table has at least one row.
                    r = ds.Tables("Etiquetas").Rows(0)

                    xNomeEtiq = IIf(IsDBNull(r("nome")), "", r("nome"))

                    rs = New ADODB.Recordset
                    sSql = "select idEtiquetas from etiquetas where nome = '" & ModuloSupervisorio.DoubleApice(xNomeEtiq) & "'"
                    rs.Open(sSql, c, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
                    If rs.RecordCount > 0 Then
                        Dim xResp As Integer
                        xResp = MsgBox("Existe ja uma etiqueta com o nome: " & xNomeEtiq & ", Quer continuar?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo)
                        If xResp <> MsgBoxResult.Yes Then
                            rs.Close()
                            rs = Nothing
                            c.Close()
                            c = Nothing
                            Exit Sub
                        End If
                    End If
                    rs.Close()
                    rs = Nothing

                    x2 = IIf(IsDBNull(r("CodZPL")), "", r("CodZPL"))
                    xPesoMin = IIf(IsDBNull(r("PesoMin")), 0, r("PesoMin"))
                    xPesoMax = IIf(IsDBNull(r("PesoMax")), 0, r("PesoMax"))
                    x5 = IIf(IsDBNull(r("LocalArquivo")), "", r("LocalArquivo"))
                    x6 = IIf(IsDBNull(r("IsTalvedex")), 0, r("IsTalvedex"))
                    x7 = IIf(IsDBNull(r("TipoEtiqueta")), 0, r("TipoEtiqueta"))

                    sSql = "insert into Etiquetas (Nome,CodZPL,PesoMin,PesoMax,LocalArquivo,IsChrysler,TipoEtiqueta) values ('" & ModuloSupervisorio.DoubleApice(xNomeEtiq) & "','" & ModuloSupervisorio.DoubleApice(x2.Replace("\", "\\")) & "'," & Str(xPesoMin) & "," & Str(xPesoMax) & ",'" & ModuloSupervisorio.DoubleApice(x5) & "'," & Str(x6) & "," & Str(x7) & ")"
                    c.Execute(sSql)

                    rs = New ADODB.Recordset
                    ' The new id is the one this connection's insert generated: @@IDENTITY on SQL
                    ' Server, LAST_INSERT_ID() on MySQL and any other type.
                    If vDataBaseTipo = "MySQL" Then
                        sSql = "select LAST_INSERT_ID() as idEtiquetas"
                    ElseIf vDataBaseTipo = "SQLServer" Then
                        sSql = "select @@IDENTITY as idEtiquetas"
                    Else
                        sSql = "select LAST_INSERT_ID() as idEtiquetas"
                    End If

                    rs.Open(sSql, c, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
                    ' A null identity gives 0, and the field rows below are then inserted with
                    ' idEtiquetas 0.
                    xNumber = IIf(IsDBNull(rs.Fields("idEtiquetas").Value), 0, rs.Fields("idEtiquetas").Value)
                    rs.Close()
                    rs = Nothing

                    For I As Integer = 0 To ds.Tables("EtiquetasMov").Rows.Count - 1
                        r = ds.Tables("EtiquetasMov").Rows(I)
                        x1 = IIf(IsDBNull(r("Campo")) = True, "", r("Campo"))
                        x2 = IIf(IsDBNull(r("Descrizione")) = True, "", r("Descrizione"))
                        ' A null CampoTipo gives 0, which becomes "0" in the string and is stored
                        ' as that text.
                        x3 = IIf(IsDBNull(r("CampoTipo")) = True, 0, r("CampoTipo"))
                        x4_4 = IIf(IsDBNull(r("Tamanho")) = True, 0, r("Tamanho"))
                        x5 = IIf(IsDBNull(r("Formato")) = True, "", r("Formato"))
                        x6 = IIf(IsDBNull(r("Editavel")) = True, 0, r("Editavel"))
                        x7 = IIf(IsDBNull(r("Fixo")) = True, 0, r("Fixo"))
                        x8 = IIf(IsDBNull(r("Serial")) = True, "", r("Serial"))
                        x9 = IIf(IsDBNull(r("ControleChar")) = True, "", r("ControleChar"))
                        x10 = IIf(IsDBNull(r("EventoImpressao")) = True, 0, r("EventoImpressao"))
                        x11 = IIf(IsDBNull(r("ValorFixo")) = True, "", r("ValorFixo"))
                        x12 = IIf(IsDBNull(r("Formula")) = True, "", r("Formula"))
                        x13 = IIf(IsDBNull(r("ValorMin")) = True, 0, r("ValorMin"))
                        x14 = IIf(IsDBNull(r("ValorMax")) = True, 0, r("ValorMax"))
                        x15 = IIf(IsDBNull(r("Origem")) = True, "", r("Origem"))
                        x16 = IIf(IsDBNull(r("CampoInterno")) = True, "", r("CampoInterno"))
                        x17 = IIf(IsDBNull(r("CampoZPL")) = True, "", r("CampoZPL"))
                        x18 = IIf(IsDBNull(r("Expressao")) = True, "", r("Expressao"))
                        sSql = "insert into EtiquetasMov (idEtiquetas,Campo,Descrizione,CampoTipo,Tamanho,Formato,Editavel,Fixo,Serial,ControleChar,EventoImpressao,ValorFixo,Formula,ValorMin,ValorMax,Origem,CampoInterno,CampoZPL,Expressao) values (" & Str(xNumber) & ",'" & ModuloSupervisorio.DoubleApice(x1) & "','" & ModuloSupervisorio.DoubleApice(x2) & "','" & ModuloSupervisorio.DoubleApice(x3) & "'," & Str(x4_4) & ",'" & ModuloSupervisorio.DoubleApice(x5) & "'," & Str(x6) & "," & Str(x7) & ",'" & ModuloSupervisorio.DoubleApice(x8) & "','" & ModuloSupervisorio.DoubleApice(x9) & "'," & Str(x10) & ",'" & ModuloSupervisorio.DoubleApice(x11) & "','" & ModuloSupervisorio.DoubleApice(x12) & "'," & Str(x13) & "," & Str(x14) & ",'" & ModuloSupervisorio.DoubleApice(x15) & "','" & ModuloSupervisorio.DoubleApice(x16) & "','" & ModuloSupervisorio.DoubleApice(x17) & "','" & ModuloSupervisorio.DoubleApice(x18) & "')"
                        c.Execute(sSql)

                    Next

                    c.Close()
                    c = Nothing
                    ' xLoad stays True while the list is rebuilt and the loop moves SelectedIndex,
                    ' so those selection changes don't each reload the grid; the grid is loaded
                    ' once below.
                    xLoad = True
                    CarregaEtiquetas()
                    ' The loop stops on the new id. If the id isn't found, the last item stays
                    ' selected.
                    For I As Integer = 0 To CbEtiqueta.Items.Count - 1
                        CbEtiqueta.SelectedIndex = I
                        If CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor = xNumber Then Exit For
                    Next


                    Dim vidEtq As Int64
                    vidEtq = CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor
                    If vidEtq <= 0 Then
                        C1F2.Visible = False
                        LblTipo.Text = ""
                    Else
                        C1F2.Visible = True
                        CarregaC1F2(vidEtq)
                        CarregaCodZPL(vidEtq)
                        TextBox3.Text = xyCodigoZPL
                        BtSalvar.Visible = False
                    End If
                    xLoad = False

                End If

            End If

        End If


    End Sub

    ''' <summary>
    ''' Opens the copy dialog with the selected label as target, then reloads the grid and ZPL
    ''' whatever the dialog did.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        If CbEtiqueta.SelectedIndex <= 0 Then
            MsgBox("Selecionar uma etiqueta", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim FrmMovimeCopia As New FrmMovimeCopia
        FrmMovimeCopia.vIdLabelTo = CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor
        FrmMovimeCopia.ShowDialog()

        Dim vidEtq As Int64
        vidEtq = CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor
        If vidEtq <= 0 Then
            C1F2.Visible = False
            LblTipo.Text = ""
        Else
            C1F2.Visible = True
            CarregaC1F2(vidEtq)
            CarregaCodZPL(vidEtq)
            TextBox3.Text = xyCodigoZPL
            BtSalvar.Visible = False
        End If
    End Sub

    Private Sub TxtDisplay3_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtDisplay3.TextChanged

    End Sub

    ''' <summary>
    ''' Result of a socket send: xOk with an empty xErro on completion, or xOk False with the error
    ''' message.
    ''' </summary>
    Public Structure RetornoZebra
        Public xOk As Boolean
        Public xErro As String
    End Structure

End Class
