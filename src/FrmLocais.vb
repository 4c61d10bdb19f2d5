' Edits one row of table Locales: the caller sets xIdLocale before showing the form, Load fills
' TxtLocale from that row when it isn't 0, and saving writes the trimmed name with a parameterized
' insert or update, then closes.
Imports ADODB
Public Class FrmLocais
    ' 0 adds a new location; any other value is the idLocale to edit.
    Public xIdLocale As Long

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub FrmLocais_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A new location has no row to read, so the box starts empty.
        If xIdLocale = 0 Then Exit Sub
        Dim conn As Connection = ConectarDB()
        Dim Cmd As New Command
        Dim R As New Recordset
        Cmd.ActiveConnection = conn
        Cmd.CommandText = "select Locale from Locales where idLocale = ?"
        Cmd.Parameters.Append(Cmd.CreateParameter("idLocale", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, CInt(xIdLocale)))
        R.Open(Cmd, , CursorTypeEnum.adOpenKeyset)
        ' A NULL Locale becomes an empty string through & "", and with no matching row the box
        ' stays empty.
        If R.RecordCount > 0 Then TxtLocale.Text = R.Fields("Locale").Value & ""
        R.Close()
        conn.Close()
    End Sub

    ''' <summary>
    ''' Inserts the location when xIdLocale is 0, else renames that one; an empty name is refused.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TxtLocale.Text.Trim = "" Then
            MsgBox("Digitar Local", MsgBoxStyle.Critical)
            TxtLocale.Focus()
            Exit Sub
        End If
        Dim conn As Connection = ConectarDB()
        Dim Cmd As New Command
        Cmd.ActiveConnection = conn
        If xIdLocale = 0 Then
            Cmd.CommandText = "insert into Locales (Locale) values (?)"
        Else
            Cmd.CommandText = "update Locales set Locale = ? where idLocale = ?"
        End If
        ' The name is appended first because its ? comes first in both statements; parameters bind
        ' to the markers by position, so the id must follow it.
        Cmd.Parameters.Append(Cmd.CreateParameter("Locale", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 100, TxtLocale.Text.Trim))
        If xIdLocale <> 0 Then Cmd.Parameters.Append(Cmd.CreateParameter("idLocale", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 0, CInt(xIdLocale)))
        Cmd.Execute()
        conn.Close()

        Me.Close()
    End Sub
End Class
