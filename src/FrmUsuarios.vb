' Lists the user accounts stored in the usuarios table in the C1F1 grid and lets the operator add
' or delete them. On load, and again after each add or delete, Carregausers rebuilds the grid from
' the database. Column 0 of the header row acts as the add button, and column 0 of each data row
' acts as that row's delete button. Deleting an Administração row is refused when at most one
' level-4 user exists. Conectar and Desconectar open and close an ODBC MySQL connection, while the
' listing and delete paths get their connections from ConectarDB.
Option Explicit On

Imports ADODB
Imports System.Data.SqlClient
Public Class FrmUsuarios

    Private Sub FrmUsuarios_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub FrmUsuarios_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Carregausers()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid with row 0 as the header, and columns 1 to 3 holding each user's id, name
    ''' and level label.
    ''' </summary>
    Private Sub Carregausers()
        Dim RS As Recordset = Nothing
        Dim xSql As String = ""
        Dim conexao As Connection = New Connection
        C1F1.BeginUpdate()
        ' Cutting back to the header row drops every data row, so repeated reloads do not
        ' duplicate users.
        C1F1.Rows.Count = 1
        C1F1.Clear(C1.Win.C1FlexGrid.ClearFlags.UserData)
        ' This image marks the header cell that C1F1_Click treats as the add button.
        C1F1.SetCellImage(0, 0, My.Resources.add2)
        Try
            conexao = ConectarDB()
            RS = New Recordset
            xSql = "select * from usuarios order by usuario"
            RS.Open(xSql, conexao, CursorTypeEnum.adOpenKeyset)
            If RS.RecordCount > 0 Then
                Do While (Not RS.EOF)
                    C1F1.Rows.Add()
                    C1F1.Item(C1F1.Rows.Count - 1, 1) = IIf(IsDBNull(RS.Fields("idUsuario").Value), 0, RS.Fields("idUsuario").Value)
                    C1F1.Item(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RS.Fields("Usuario").Value), "", RS.Fields("Usuario").Value)
                    ' Maps nivel 1 to Operação, 2 to Manutenção, 3 to Configuração and 4 to
                    ' Administração. A null nivel reads as 0, and any unmapped value leaves column
                    ' 3 empty; for example, nivel 3 shows Configuração.
                    If IIf(IsDBNull(RS.Fields("nivel").Value), 0, RS.Fields("nivel").Value) = 1 Then
                        C1F1.Item(C1F1.Rows.Count - 1, 3) = "Operação"
                    ElseIf IIf(IsDBNull(RS.Fields("nivel").Value), 0, RS.Fields("nivel").Value) = 2 Then
                        C1F1.Item(C1F1.Rows.Count - 1, 3) = "Manutenção"
                    ElseIf IIf(IsDBNull(RS.Fields("nivel").Value), 0, RS.Fields("nivel").Value) = 3 Then
                        C1F1.Item(C1F1.Rows.Count - 1, 3) = "Configuração"
                    ElseIf IIf(IsDBNull(RS.Fields("nivel").Value), 0, RS.Fields("nivel").Value) = 4 Then
                        C1F1.Item(C1F1.Rows.Count - 1, 3) = "Administração"
                    End If
                    C1F1.SetCellImage(C1F1.Rows.Count - 1, 0, My.Resources.delete2)
                    RS.MoveNext()
                Loop
            End If
            RS.Close()
            RS = Nothing
            conexao.Close()
            conexao = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' If an exception stops the loop early, this closes whatever is still open, and
            ' EndUpdate runs in every case so the grid repaints.
            If RS IsNot Nothing AndAlso RS.State = ObjectStateEnum.adStateOpen Then RS.Close()
            If conexao IsNot Nothing AndAlso conexao.State = ObjectStateEnum.adStateOpen Then conexao.Close()
            C1F1.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Only clicks in column 0 do anything: row 0 adds a user, and any other row deletes that row's
    ''' user.
    ''' </summary>
    Private Sub C1F1_Click(sender As Object, e As System.EventArgs) Handles C1F1.Click
        If C1F1.MouseCol = 0 Then
            If C1F1.MouseRow = 0 Then
                Dim f1 As New FrmAddUser
                f1.ShowDialog()
                Carregausers()
            ElseIf C1F1.MouseRow >= 1 Then
                Dim conexao As Connection = New Connection
                Dim sValor As String
                Dim valordel As Long
                Dim xSql As String
                ' The label and id come from the grid's current row, C1F1.Row.
                sValor = C1F1.Item(C1F1.Row, 3)
                valordel = C1F1.Item(C1F1.Row, 1)
                ' The last-administrator guard matches the label text, so it relies on the exact
                ' string that Carregausers writes.
                If sValor = "Administração" Then
                    If IsNumeric(C1F1.Item(C1F1.Row, 1)) Then
                        conexao = ConectarDB()
                        Dim RS As Recordset = New Recordset
                        xSql = "select * from usuarios where nivel = 4"
                        RS.Open(xSql, conexao, CursorTypeEnum.adOpenKeyset)
                        ' When the query returns one level-4 user or none, the delete stops before
                        ' the confirmation prompt.
                        If RS.RecordCount <= 1 Then
                            RS.Close()
                            RS = Nothing
                            conexao.Close()
                            conexao = Nothing
                            MsgBox("Impossivel cancelar o único administrador", MsgBoxStyle.Critical)
                            Exit Sub
                        End If
                        RS.Close()
                        RS = Nothing
                        conexao.Close()
                        conexao = Nothing
                    End If
                End If
                Dim p2 As Integer = MsgBox("Tem certeza?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical)
                If p2 = MsgBoxResult.Yes Then
                    conexao = ConectarDB()
                    ' Str adds a leading space to positive numbers, so id 7 becomes " 7", which
                    ' the SQL still reads as 7.
                    xSql = "delete from usuarios where idusuario = " & Str(valordel)
                    conexao.Execute(xSql)
                    conexao.Close()
                    conexao = Nothing
                    Carregausers()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the connection string from xIpServidor and xUserServidor and sets a client-side
    ''' cursor before Open. It returns False if opening fails or if selecting xBancoDeDados as the
    ''' default database fails.
    ''' </summary>
    Private Function Conectar(ByVal eptDb As Connection) As Boolean

        ' Estabeleça conexão com o banco de dados que contem a tabela de

        ' auditoria, definido como um banco de dados do Servidor SQL Server 

        Try
            Dim strConexao As String

            strConexao = "Driver={mysql odbc 5.1 driver};" & _
                            "port=3306;" & _
                            "server=" & xIpServidor & ";" & _
                         "uid=" & xUserServidor & ";" & _
                    "password=YOUR_PASSWORD;"
            'eptDb    variavel de conexao.
            eptDb.ConnectionString = strConexao

            ' Utilize a propriedade CursorLocation antes de estabelecer a 

            ' conexão com o banco de dados 

            eptDb.CursorLocation = CursorLocationEnum.adUseClient


            ' Abre o banco de dados especificado como uma 

            ' mensagem de erro caso o bd não esteja disponível 

            eptDb.Open()
        Catch e As Exception
            Return False
        End Try

        Try
            eptDb.DefaultDatabase = xBancoDeDados
            Return True
        Catch e As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Closes the connection if a reference was passed. Setting the ByVal parameter to Nothing
    ''' clears only the local reference. Returns False if Close throws.
    ''' </summary>
    Private Function Desconectar(ByVal eptDb As Connection) As Boolean


        Try
            If Not IsNothing(eptDb) Then
                eptDb.Close()
                eptDb = Nothing

            End If
            Return True
        Catch e As Exception
            Return False
        End Try

    End Function

End Class
