''' <summary>
''' Keeps settings in Configuracao.xml beside the executable, treating each DataSet table as one
''' record whose columns are keys and whose first row holds the values. Every function reloads the
''' whole file into a new DataSet and, when writing, saves all of it back, so nothing is kept
''' between calls. LeggeStr and LeggeTabella create an empty file first when none exists. ScriveStr
''' calls LeggeTabella to choose between adding a new one-row table and adding a key column to an
''' existing table, while SalvaImp only changes keys already present.
''' </summary>
Module ModuloXML
    Public Function ScriveStr(ByVal eptTabella As String, ByVal eptChiave As String, ByVal eptValore As Object, Optional ByVal eptType As String = "System.String") As Boolean
        Dim MyDataSet As New DataSet
        Try
            MyDataSet.ReadXml(Application.StartupPath & "\Configuracao.xml")
            MyDataSet.DataSetName = "Configuracao"
            If LeggeTabella(eptTabella) = False Then
                MyDataSet.Tables.Add(eptTabella)
                ' The default value means any row added to this table later also starts with this
                ' value; the type name defaults to System.String.
                MyDataSet.Tables(eptTabella).Columns.Add(eptChiave, Type.GetType(eptType)).DefaultValue = eptValore
                MyDataSet.Tables(eptTabella).Rows.Add(eptValore)
                MyDataSet.WriteXml(Application.StartupPath & "\Configuracao.xml")
                MyDataSet.Clear()
                MyDataSet = Nothing
                ScriveStr = True
                Exit Function
            End If
            ' A key already present in the table makes this column add fail, so the call returns
            ' False; SalvaImp is the path for changing an existing key.
            MyDataSet.Tables(eptTabella).Columns.Add(eptChiave, Type.GetType(eptType)).DefaultValue = eptValore
            MyDataSet.Tables(eptTabella).Rows(0).Item(eptChiave) = eptValore
            MyDataSet.WriteXml(Application.StartupPath & "\Configuracao.xml")
            MyDataSet.Clear()
            MyDataSet = Nothing
            ScriveStr = True
        Catch ex As Exception
            ScriveStr = False
        End Try
    End Function

    Public Function LeggeStr(ByVal eptTabella As String, ByVal eptchiave As String)
        Dim MyDataSet As New DataSet("Configuracao")
        On Error GoTo ErrorHandler
        If (System.IO.File.Exists(Application.StartupPath & "\Configuracao.xml")) = False Then
            CreateFile()
        End If
        MyDataSet.ReadXml(Application.StartupPath & "\Configuracao.xml")
        ' A missing table, key or first row raises an error, which the handler turns into the
        ' "?!?" result.
        LeggeStr = MyDataSet.Tables(eptTabella).Rows(0).Item(eptchiave)
        MyDataSet.Clear()

        MyDataSet = Nothing
' The success path also falls through to this label, but Err.Number is zero then, so the value
' just read is kept.
ErrorHandler:
        If Err.Number <> 0 Then
            LeggeStr = "?!?"
        End If
    End Function
    Public Function SalvaImp(ByVal eptTabella As String, ByVal eptChiave As String, ByVal eptValore As Object) As Boolean
        Dim MyDataSet As New DataSet
        On Error GoTo ErrorHandler
        MyDataSet.ReadXml(Application.StartupPath & "\Configuracao.xml")
        MyDataSet.DataSetName = "Configuracao"
        MyDataSet.Tables(eptTabella).Rows(0).Item(eptChiave) = eptValore
        MyDataSet.WriteXml(Application.StartupPath & "\Configuracao.xml")
        MyDataSet.Clear()
        MyDataSet = Nothing
        SalvaImp = True
ErrorHandler:
        If Err.Number <> 0 Then
            SalvaImp = False
        End If
    End Function
    Public Function CreateFile() As Boolean
        Try
            Dim MyDataSet As New DataSet
            ' Writing an empty DataSet gives later ReadXml calls a file they can read.
            MyDataSet.WriteXml(Application.StartupPath & "\Configuracao.xml")
            CreateFile = True
        Catch ex As Exception
            CreateFile = False
        End Try
    End Function
    Public Function LeggeTabella(ByVal eptTabella As String) As Boolean
        Dim MyDataSet As New DataSet
        Dim TableName As String

        On Error GoTo ErrorHandler
        If (System.IO.File.Exists(Application.StartupPath & "\Configuracao.xml")) = False Then
            CreateFile()
        End If
        MyDataSet.ReadXml(Application.StartupPath & "\Configuracao.xml")
        MyDataSet.DataSetName = "Configuracao"
        ' Tables returns Nothing for an unknown name, so reading TableName raises an error and the
        ' handler returns False; the name itself is never used.
        TableName = MyDataSet.Tables(eptTabella).TableName
        LeggeTabella = True
        Exit Function
ErrorHandler:
        If Err.Number <> 0 Then
            LeggeTabella = False
        End If
    End Function

End Module
