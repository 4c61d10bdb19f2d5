' Partial half of the FrmExpedicao Windows Form that holds its designer-declared controls, its
' Dispose override and its constructor, plus state for network and serial devices. Three
' TcpClient/NetworkStream pairs, each with its own read string and display buffer, sit beside
' Telnet option, command and parsing-mode constants and two SerialPort objects. The constructor
' builds the controls through InitializeComponent before any of this state is touched.
Imports System.Data.Odbc
Imports System.Data.Sql
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports C1.Win.C1FlexGrid
Imports System.Runtime.InteropServices

Imports System.Threading
Imports System.IO.Ports
Imports System.Security.Cryptography
Imports System.Net.Sockets
Imports C1.Win.C1Input
Imports System.IO.Compression

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmExpedicao
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form release its handle even if disposing the component
        ' container throws.
        Try
            ' components is Nothing when no non-visual components were added, so the check
            ' prevents a NullReferenceException.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets the form's handlers attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents LblJBS As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CkAprovado As System.Windows.Forms.CheckBox
    Friend WithEvents BtAutorizar As System.Windows.Forms.Button
    Friend WithEvents LblAprovado As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtNumeroOrc As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents DtPrevista As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LblCodProd As System.Windows.Forms.Label
    Friend WithEvents TxtCodProd As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents BtAddProduto As System.Windows.Forms.Button
    Friend WithEvents C1Quant As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents C1PesoTotal As C1.Win.C1Input.C1NumericEdit

    ''' <summary>
    ''' Each TcpClient is constructed with the form but not connected, so its stream cannot be used
    ''' until a connection is made.
    ''' </summary>
    Dim clientSocket As New System.Net.Sockets.TcpClient()
    Dim clientSocket2 As New System.Net.Sockets.TcpClient()
    Dim clientSocketPlaca As New System.Net.Sockets.TcpClient()
    Dim serverStream As NetworkStream
    Dim serverStream2 As NetworkStream
    Dim serverStreamPlaca As NetworkStream
    Dim readData As String
    Dim readData2 As String
    Dim readDataPlaca As String
    Dim infiniteCounter As Integer

    ''' <summary>
    ''' The byte buffer and its text counterpart for each connection follow the same numbering as
    ''' the sockets and streams.
    ''' </summary>
    Dim DispBuf() As Byte
    Dim DispData As String

    Dim DispBuf2() As Byte
    Dim DispData2 As String

    Dim DispBufPlaca() As Byte
    Dim DispDataPlaca As String

    ''' <summary>
    ''' Holds a reference to the background thread, so that thread can be reached after it starts.
    ''' </summary>
    Dim telnetThread As Thread
    ''' <summary>
    ''' Standard Telnet option codes, sent as the byte that follows WILL, WONT, DO or DONT in a
    ''' negotiation.
    ''' </summary>
    Const OPT_BIN = 0
    Const OPT_ECHO = 1
    Const OPT_RECN = 2
    Const OPT_SUPP = 3
    Const OPT_APRX = 4
    Const OPT_STAT = 5
    Const OPT_TIM = 6
    Const OPT_REM = 7
    Const OPT_OLW = 8
    Const OPT_OPS = 9
    Const OPT_OCRD = 10
    Const OPT_OHT = 11
    Const OPT_OHTD = 12
    Const OPT_OFD = 13
    Const OPT_OVT = 14
    Const OPT_OVTD = 15
    Const OPT_OLD = 16
    Const OPT_EXT = 17
    Const OPT_DATA = 20
    Const OPT_SUP = 21
    Const OPT_SUPO = 22
    Const OPT_SNDL = 23
    Const OPT_TERM = 24
    Const OPT_EOR = 25
    Const OPT_TACACS = 26
    Const OPT_OM = 27
    Const OPT_TLN = 28
    Const OPT_3270 = 29
    Const OPT_X3 = 30
    Const OPT_NAWS = 31
    Const OPT_TS = 32
    Const OPT_RFC = 33
    Const OPT_LINE = 34
    Const OPT_XDL = 35
    Const OPT_ENVIR = 36
    Const OPT_AUTH = 37
    Const OPT_NENVIR = 39

    ' TELNET commands
    Const CMD_SE = 240
    ''' <summary>
    ''' Standard Telnet command bytes, each valid only after IAC (255); two IAC bytes in a row stand
    ''' for one literal 255 data byte.
    ''' </summary>
    Const CMD_NOP = 241
    Const CMD_DM = 242
    Const CMD_BRK = 243
    Const CMD_IP = 244
    Const CMD_AO = 245
    Const CMD_AYT = 246
    Const CMD_EC = 247
    Const CMD_EL = 248
    Const CMD_GA = 249
    Const CMD_SB = 250
    Const CMD_WILL = 251
    Const CMD_WONT = 252
    Const CMD_DO = 253
    Const CMD_DONT = 254
    Const CMD_IAC = 255

    ' Parsing Modes
    Const MOD_INIT = 0
    ''' <summary>
    ''' States of the Telnet byte parser: an IAC byte moves it to MOD_IAC_START, and a verb selects
    ''' the mode that reads the next option byte.
    ''' </summary>
    Const MOD_IAC_START = 1
    Const MOD_DONT = 2
    Const MOD_DO = 3
    Const MOD_WONT = 4
    Const MOD_WILL = 5
    Const MOD_SB = 6
    Const MOD_WAITFOR_SE = 7


    ''' <summary>
    ''' These Long IDs start at 0 until they are assigned.
    ''' </summary>
    Dim xIdCliente, xIdExpedicao, xIdTransportador, xIdProduto As Long
    ''' <summary>
    ''' Both ports are created with default SerialPort settings and stay closed until they are
    ''' configured and opened.
    ''' </summary>
    Private WithEvents serialPort3 As SerialPort = New SerialPort()
    Private WithEvents serialPortBarcode As SerialPort = New SerialPort()
    Dim xCodEditar As String
    Dim xAtrasoStart, xAtrasoStop As Integer

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
