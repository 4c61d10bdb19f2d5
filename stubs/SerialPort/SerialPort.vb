' Stand-in for Mono's serial port driver (System.IO.Ports.SerialPort), which cannot open a
' pseudo-terminal (it sets DTR, which a pty refuses) and never raises DataReceived. It is declared in
' the program's namespace, so FrmExpedicao's SerialPort fields take it: on Mono the port is opened as
' a file and a reader thread raises DataReceived; elsewhere the framework's class does the work.
Namespace NorviNo
    Public Class SerialPort
        Inherits System.IO.Ports.SerialPort

        Public Shadows Event DataReceived As System.IO.Ports.SerialDataReceivedEventHandler
        Private ReadOnly vMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
        Private vLe, vEscreve As FileStream
        Private ReadOnly vRecebido As New Text.StringBuilder

        Public Sub New()
            AddHandler MyBase.DataReceived, Sub(s, e) RaiseEvent DataReceived(Me, e)
        End Sub

        ' The screen never closes its ports, so the last instance that opens a port takes it over:
        ' what any instance reads from that port goes to it.
        Private Shared ReadOnly vAbertas As New Dictionary(Of String, SerialPort)

        Public Shadows Sub Open()
            If Not vMono Then MyBase.Open() : Return
            SyncLock vAbertas
                vAbertas(PortName) = Me
            End SyncLock
            ' Two streams: with one, Mono's buffer sends the bytes read back with each write.
            vLe = New FileStream(PortName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            vEscreve = New FileStream(PortName, FileMode.Open, FileAccess.Write, FileShare.ReadWrite)
            Dim vLeitor As New Threading.Thread(AddressOf Le) With {.IsBackground = True}
            vLeitor.Start()
        End Sub

        Private Sub Le()
            Dim vBuffer(1023) As Byte
            Try
                Do
                    Dim n As Integer = vLe.Read(vBuffer, 0, vBuffer.Length)
                    If n = 0 Then Exit Do
                    Dim vDono As SerialPort
                    SyncLock vAbertas
                        vDono = vAbertas(PortName)
                    End SyncLock
                    vDono.Recebe(Encoding.GetString(vBuffer, 0, n))
                Loop
            Catch ex As Exception
            End Try
        End Sub

        Private Sub Recebe(ByVal eptTexto As String)
            SyncLock vRecebido
                vRecebido.Append(eptTexto)
            End SyncLock
            RaiseEvent DataReceived(Me, Nothing)
        End Sub

        Public Shadows ReadOnly Property IsOpen As Boolean
            Get
                Return If(vMono, vLe IsNot Nothing, MyBase.IsOpen)
            End Get
        End Property

        Public Shadows Sub Write(ByVal eptTexto As String)
            If Not vMono Then MyBase.Write(eptTexto) : Return
            Dim vBytes As Byte() = Encoding.GetBytes(eptTexto)
            vEscreve.Write(vBytes, 0, vBytes.Length)
            vEscreve.Flush()
        End Sub

        Public Shadows Function ReadExisting() As String
            If Not vMono Then Return MyBase.ReadExisting()
            SyncLock vRecebido
                ReadExisting = vRecebido.ToString()
                vRecebido.Clear()
            End SyncLock
        End Function

        Public Shadows Sub Close()
            If Not vMono Then MyBase.Close() : Return
            If vLe Is Nothing Then Exit Sub
            vLe.Close()
            vEscreve.Close()
            vLe = Nothing
        End Sub
    End Class
End Namespace
