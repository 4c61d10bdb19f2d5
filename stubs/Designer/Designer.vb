' Stand-in for the label designer program that softdesigner.Software names (started by FrmAddLayout,
' FrmLayout and FrmAddProduto, which wait for it to end). Here a label file holds its ZPL as plain
' text, so the designer only "prints it to file": to <label>.prn beside it, which the callers rename
' to .zpl, and to the print file named first (softdesigner.NomeFileZPL) in the same folder.
Module Designer
    Sub Main(ByVal args() As String)
        ' The callers pass the label path quoted, as one argument, joined with "\": the file is
        ' found by its pieces.
        Dim vEtiqueta As String = Acha("/", args(1))
        Dim vZPL As Byte() = IO.File.ReadAllBytes(vEtiqueta)
        IO.File.WriteAllBytes(IO.Path.ChangeExtension(vEtiqueta, ".prn"), vZPL)
        IO.File.WriteAllBytes(IO.Path.Combine(IO.Path.GetDirectoryName(vEtiqueta), args(0)), vZPL)
    End Sub

    ''' <summary>The file under eptPasta whose path, less its separators, is eptResto.</summary>
    Private Function Acha(ByVal eptPasta As String, ByVal eptResto As String) As String
        eptResto = eptResto.TrimStart("/"c, "\"c)
        If eptResto = "" Then Return eptPasta
        For Each vItem As String In IO.Directory.GetFileSystemEntries(eptPasta)
            Dim vNome As String = IO.Path.GetFileName(vItem)
            If eptResto.StartsWith(vNome) AndAlso (eptResto = vNome OrElse IO.Directory.Exists(vItem)) Then
                Dim vAchado As String = Acha(vItem, eptResto.Substring(vNome.Length))
                If vAchado IsNot Nothing Then Return vAchado
            End If
        Next
        Return Nothing
    End Function
End Module
