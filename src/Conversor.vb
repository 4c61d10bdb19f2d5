''' <summary>
''' Turns bytes into text, each byte as its eight binary digits joined by a separator, and back.
''' </summary>
Public Class Conversor
    Public Shared Function ArrayToBinary(ByVal eptBytes As Byte(), ByVal eptSeparatore As String) As String
        Dim vParti As New List(Of String)
        For Each b As Byte In eptBytes
            vParti.Add(Convert.ToString(b, 2).PadLeft(8, "0"c))
        Next
        Return String.Join(eptSeparatore, vParti)
    End Function

    Public Shared Function BinaryToArray(ByVal eptTesto As String) As Byte()
        Dim vBytes As New List(Of Byte)
        For Each vParte As String In (eptTesto & "").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            vBytes.Add(Convert.ToByte(vParte, 2))
        Next
        Return vBytes.ToArray()
    End Function
End Class
