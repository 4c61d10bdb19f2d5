' Stand-in for the Zebra label printer on the network (its raw port, 9100): listens on 127.0.0.1
' at the port given and appends to the file given, as it came, each label that a connection sends
' (FrmLayout's test print, or the CUPS queue Zebra1 through its socket backend). It sends nothing
' back: the program's reader thread only shows what the printer sends.
Module Zebra
    Sub Main(ByVal args() As String)
        Dim vOuvinte As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, CInt(args(0)))
        vOuvinte.Start()
        Do
            Using vCliente As Net.Sockets.TcpClient = vOuvinte.AcceptTcpClient(), vArquivo As New IO.FileStream(args(1), IO.FileMode.Append)
                vCliente.GetStream().CopyTo(vArquivo)
            End Using
        Loop
    End Sub
End Module
