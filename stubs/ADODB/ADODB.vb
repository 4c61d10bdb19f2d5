' Stands in for Microsoft ActiveX Data Objects (ADO, COM), which can't be had on this machine.
' The work is done through MySqlConnector against MariaDB/MySQL; a SQL Server connection string
' (Provider=...) goes to System.Data.SqlClient. Only the members that the program calls are here.
' A Recordset is a client-side snapshot: Open reads every row into memory, so RecordCount is exact
' and the connection is free for other statements while the rows are walked.
Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenKeyset = 1
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
    End Enum

    Public Enum CursorLocationEnum
        adUseClient = 3
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Enum CommandTypeEnum
        adCmdText = 1
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Enum DataTypeEnum
        adInteger = 3
        adDate = 7
        adBigInt = 20
        adVarChar = 200
        adLongVarChar = 201
        adVarWChar = 202
        adLongVarWChar = 203
    End Enum

    Public Class Connection
        Public Property ConnectionString As String = ""
        ' Accepted and ignored: every Recordset here is client-side.
        Public Property CursorLocation As CursorLocationEnum
        Private Db As DbConnection
        Private Tx As DbTransaction

        ''' <summary>
        ''' The ODBC form "Driver={...};port=;server=;uid=;password=;" (and an optional database=)
        ''' opens MySqlConnector; a string with Provider= is taken as SQL Server.
        ''' </summary>
        Public Sub Open()
            Dim keys As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each part As String In ConnectionString.Split(";"c)
                Dim i As Integer = part.IndexOf("="c)
                If i > 0 Then keys(part.Substring(0, i).Trim()) = part.Substring(i + 1).Trim()
            Next
            Dim v As String = Nothing
            If keys.Remove("Provider") Then
                Dim sb As New SqlConnectionStringBuilder()
                For Each k In keys
                    sb(k.Key) = k.Value
                Next
                Db = New SqlConnection(sb.ConnectionString)
            Else
                ' Tiny integers stay numbers and CHAR(36) stays text, as through the ODBC driver.
                Dim sb As New MySqlConnectionStringBuilder With {.AllowUserVariables = True, .ConvertZeroDateTime = True,
                    .CharacterSet = "utf8mb4", .TreatTinyAsBoolean = False, .GuidFormat = MySqlGuidFormat.None}
                If keys.TryGetValue("server", v) Then sb.Server = v
                If keys.TryGetValue("port", v) Then sb.Port = CUInt(v)
                If keys.TryGetValue("uid", v) Then sb.UserID = v
                If keys.TryGetValue("password", v) Then sb.Password = v
                If keys.TryGetValue("database", v) Then sb.Database = v
                Db = New MySqlConnection(sb.ConnectionString)
            End If
            Db.Open()
        End Sub

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(Db IsNot Nothing AndAlso Db.State = ConnectionState.Open, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        ''' <summary>Setting it after Open switches the connection to that database.</summary>
        Public Property DefaultDatabase As String
            Get
                Return Db.Database
            End Get
            Set(value As String)
                Db.ChangeDatabase(value)
            End Set
        End Property

        ''' <summary>Runs one statement; rows it returns come back as a Recordset.</summary>
        Public Function Execute(CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional Options As Integer = -1) As Recordset
            Dim rs As New Recordset
            RecordsAffected = rs.Load(NewCommand(CommandText))
            Return rs
        End Function

        Public Sub BeginTrans()
            Tx = Db.BeginTransaction()
        End Sub

        Public Sub CommitTrans()
            Tx.Commit()
            Tx = Nothing
        End Sub

        Public Sub RollbackTrans()
            Tx.Rollback()
            Tx = Nothing
        End Sub

        Public Sub Close()
            If Db IsNot Nothing Then Db.Dispose()
            Db = Nothing
            Tx = Nothing
        End Sub

        ' Every statement joins the open transaction, if any.
        Friend Function NewCommand(sql As String) As DbCommand
            If Db Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            Dim cmd As DbCommand = Db.CreateCommand()
            cmd.CommandText = sql
            cmd.Transaction = Tx
            Return cmd
        End Function
    End Class

    ''' <summary>The coclass name of the interop assembly: New ConnectionClass is a Connection.</summary>
    Public Class ConnectionClass
        Inherits Connection
    End Class

    Public Class Recordset
        Private ReadOnly Names As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        Friend ColumnNames() As String = {}
        Private ReadOnly Rows As New List(Of Object())
        Private Position As Integer

        ''' <summary>Open once its rows are read, closed again by Close.</summary>
        Public Property State As ObjectStateEnum

        Public ReadOnly Property Fields As Fields

        Public Sub New()
            Fields = New Fields(Me)
        End Sub

        ''' <summary>
        ''' Source is SQL text run on ActiveConnection, or a Command with its own connection. The
        ''' cursor and lock types are accepted and ignored: the rows are always a static copy.
        ''' </summary>
        Public Sub Open(Source As Object, Optional ActiveConnection As Object = Nothing, Optional CursorType As CursorTypeEnum = -1, Optional LockType As LockTypeEnum = -1)
            If TypeOf Source Is Command Then
                Load(DirectCast(Source, Command).NewCommand())
            Else
                Load(DirectCast(ActiveConnection, Connection).NewCommand(CStr(Source)))
            End If
        End Sub

        ' Reads all rows (NULL as DBNull.Value) and returns the number of rows changed.
        Friend Function Load(cmd As DbCommand) As Integer
            Using cmd
                Using r As DbDataReader = cmd.ExecuteReader()
                    ReDim ColumnNames(r.FieldCount - 1)
                    For i As Integer = 0 To r.FieldCount - 1
                        ColumnNames(i) = r.GetName(i)
                        ' With repeated names the first column wins, as in ADO.
                        If Not Names.ContainsKey(ColumnNames(i)) Then Names.Add(ColumnNames(i), i)
                    Next
                    Do While r.Read()
                        Dim row(r.FieldCount - 1) As Object
                        r.GetValues(row)
                        Rows.Add(row)
                    Loop
                    r.Close()
                    State = ObjectStateEnum.adStateOpen
                    Return r.RecordsAffected
                End Using
            End Using
        End Function

        Public ReadOnly Property RecordCount As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return Position >= Rows.Count
            End Get
        End Property

        Public Sub MoveNext()
            Position += 1
        End Sub

        Public Sub MoveFirst()
            Position = 0
        End Sub

        Public Sub Close()
            Rows.Clear()
            Position = 0
            State = ObjectStateEnum.adStateClosed
        End Sub

        ''' <summary>rs("name") is rs.Fields("name").</summary>
        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Return Fields(Index)
            End Get
        End Property

        ' A name (any case) or a 0-based ordinal.
        Friend Function ColumnIndex(Index As Object) As Integer
            Dim i As Integer
            If TypeOf Index Is String Then
                If Names.TryGetValue(CStr(Index), i) Then Return i
            ElseIf CInt(Index) >= 0 AndAlso CInt(Index) < ColumnNames.Length Then
                Return CInt(Index)
            End If
            Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal: " & CStr(Index))
        End Function

        Friend Function CurrentValue(col As Integer) As Object
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            Return Rows(Position)(col)
        End Function
    End Class

    ''' <summary>
    ''' The columns of a Recordset. Count, ordinals and Field.Name are there for the program's
    ''' ConvertRecordsetToDataset, which copies a Recordset into a DataSet table.
    ''' </summary>
    Public Class Fields
        Private ReadOnly Rs As Recordset

        Friend Sub New(rs As Recordset)
            Me.Rs = rs
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Return New Field(Rs, Rs.ColumnIndex(Index))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Rs.ColumnNames.Length
            End Get
        End Property
    End Class

    ''' <summary>One column; Value is read from the Recordset's current row.</summary>
    Public Class Field
        Private ReadOnly Rs As Recordset
        Private ReadOnly Col As Integer

        Friend Sub New(rs As Recordset, col As Integer)
            Me.Rs = rs
            Me.Col = col
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Rs.ColumnNames(Col)
            End Get
        End Property

        Public ReadOnly Property Value As Object
            Get
                Return Rs.CurrentValue(Col)
            End Get
        End Property
    End Class

    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String = ""
        Public Property CommandType As CommandTypeEnum = CommandTypeEnum.adCmdText
        Public ReadOnly Property Parameters As New Parameters

        ''' <summary>Only the value is kept: parameters bind to the ? markers by position.</summary>
        Public Function CreateParameter(Optional Name As String = "", Optional Type As DataTypeEnum = 0, Optional Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput,
                                        Optional Size As Integer = 0, Optional Value As Object = Nothing) As Parameter
            Return New Parameter With {.Value = Value}
        End Function

        Public Function Execute() As Recordset
            Dim rs As New Recordset
            rs.Load(NewCommand())
            Return rs
        End Function

        ' MySqlConnector binds unnamed parameters, in order, to each ? outside quotes and comments.
        Friend Function NewCommand() As DbCommand
            Dim cmd As DbCommand = ActiveConnection.NewCommand(CommandText)
            For Each p As Parameter In Parameters.List
                Dim dp As DbParameter = cmd.CreateParameter()
                dp.Value = If(p.Value, DBNull.Value)
                cmd.Parameters.Add(dp)
            Next
            Return cmd
        End Function
    End Class

    Public Class Parameters
        Friend ReadOnly List As New List(Of Parameter)

        Public Sub Append(p As Parameter)
            List.Add(p)
        End Sub
    End Class

    Public Class Parameter
        Friend Value As Object
    End Class

End Namespace
