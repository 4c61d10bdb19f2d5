' Stand-in for the loading line's devices that FrmExpedicao talks to:
'   Placa <tty> <log>          the I/O board on a serial port: records each signal that it gets
'                              ("A"/"a" line start/stop, "B"/"b" reject on/off) as a line of <log>
'                              and answers with its status string: "2", its six outputs (line,
'                              reject, four unused), ten "0" and "9", then CR LF.
'   Placa leitor <tty> <fifo>  the serial barcode reader: sends each line written to <fifo> as a
'                              scan ending in CR.
'   Placa rede <port> <fifo>   the network barcode reader: listens on 127.0.0.1:<port> and sends
'                              each line written to <fifo>, ending in CR LF, to the program that
'                              connected last (with none, the scan is lost).
' A <tty> is one end of a socat pseudo-terminal pair; the program opens the other end.
Module Placa
    Private vCliente As IO.Stream = IO.Stream.Null

    Sub Main(ByVal args() As String)
        If args(0) = "leitor" Then
            Dim vFifo As IO.StreamReader = Fifo(args(2))
            Dim vTty As New IO.FileStream(args(1), IO.FileMode.Open, IO.FileAccess.Write)
            Do
                Envia(vTty, vFifo.ReadLine() & vbCr)
            Loop
        ElseIf args(0) = "rede" Then
            Dim vFifo As IO.StreamReader = Fifo(args(2))
            Dim vOuvinte As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, CInt(args(1)))
            vOuvinte.Start()
            Dim vAceita As New Threading.Thread(Sub()
                                                     Do
                                                         vCliente = vOuvinte.AcceptTcpClient().GetStream()
                                                     Loop
                                                 End Sub)
            vAceita.Start()
            Do
                Dim vLeitura As String = vFifo.ReadLine() & vbCrLf
                Try
                    Envia(vCliente, vLeitura)
                Catch ex As IO.IOException
                End Try
            Loop
        Else
            ' Read and written through two streams: with one, Mono sends the bytes read back with
            ' each write.
            Dim vTty As New IO.FileStream(args(0), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Write)
            Dim vResposta As New IO.FileStream(args(0), IO.FileMode.Open, IO.FileAccess.Write, IO.FileShare.Read)
            Dim vSaidas As Char() = "000000".ToCharArray()
            Do
                Dim i As Integer = "AaBb".IndexOf(ChrW(vTty.ReadByte()))
                If i >= 0 Then
                    IO.File.AppendAllText(args(1), "AaBb"(i) & vbLf)
                    vSaidas(i \ 2) = If(i Mod 2 = 0, "1"c, "0"c)
                    Envia(vResposta, "2" & New String(vSaidas) & "0000000000" & "9" & vbCrLf)
                End If
            Loop
        End If
    End Sub

    ''' <summary>The fifo, opened for writing too, so that it never ends and writers never wait.</summary>
    Private Function Fifo(ByVal eptNome As String) As IO.StreamReader
        Return New IO.StreamReader(New IO.FileStream(eptNome, IO.FileMode.Open, IO.FileAccess.ReadWrite))
    End Function

    Private Sub Envia(ByVal eptSaida As IO.Stream, ByVal eptTexto As String)
        Dim vBytes As Byte() = Text.Encoding.ASCII.GetBytes(eptTexto)
        eptSaida.Write(vBytes, 0, vBytes.Length)
        eptSaida.Flush()
    End Sub
End Module
