''' <summary>
''' Sends text unchanged, one byte a character, to a printer queue of this machine's spooler (CUPS,
''' through lp as a raw job).
''' </summary>
Public Class PrintRaw
    Public Function Print(ByVal eptTesto As System.Text.StringBuilder, ByVal eptPrinter As String) As Boolean
        Dim vInfo As New ProcessStartInfo("lp", "-d """ & eptPrinter & """ -o raw")
        vInfo.UseShellExecute = False
        vInfo.RedirectStandardInput = True
        vInfo.RedirectStandardOutput = True
        Dim vLp As Process = Process.Start(vInfo)
        Dim vBytes As Byte() = System.Text.Encoding.GetEncoding(28591).GetBytes(eptTesto.ToString())
        vLp.StandardInput.BaseStream.Write(vBytes, 0, vBytes.Length)
        vLp.StandardInput.Close()
        vLp.WaitForExit()
        Return vLp.ExitCode = 0
    End Function
End Class
