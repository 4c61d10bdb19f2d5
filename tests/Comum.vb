''' <summary>
''' What the tests share: the program's globals loaded as at start, a query for checks, and an
''' answer to the message boxes that the screens' own code shows.
''' </summary>
Public Module Comum

    Private vPronto As Boolean

    ''' <summary>The file name that ComMsgBox gives to a file dialog (Mono's DialogForm).</summary>
    Public ArquivoDialogo As String

    ''' <summary>Loads the globals from Configuracao.xml as the program's start does.</summary>
    Public Sub Prepara()
        If vPronto Then Exit Sub
        ' Mono's file dialog opens on the desktop folder and refuses to save while it is missing.
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        CarregaConfiguracao()
        vUtente = "admin"
        vNivel = 4
        vPronto = True
    End Sub

    ''' <summary>The first column of the first row of a query, or Nothing.</summary>
    Public Function Valor(ByVal eptSql As String) As Object
        Dim cn As ADODB.Connection = ConectarDB()
        Dim rs As New ADODB.Recordset
        rs.Open(eptSql, cn, 1, -1)
        Valor = Nothing
        If rs.RecordCount > 0 Then Valor = rs.Fields(0).Value
        rs.Close()
        cn.Close()
    End Function

    ''' <summary>Selects the combo item whose CaricaCombo value is eptValor.</summary>
    Public Sub Seleciona(ByVal eptCombo As ComboBox, ByVal eptValor As Object)
        For i As Integer = 0 To eptCombo.Items.Count - 1
            If CType(eptCombo.Items(i), CaricaCombo).Valor.ToString = eptValor.ToString Then eptCombo.SelectedIndex = i
        Next
    End Sub

    ''' <summary>Inserts a row and returns its new id.</summary>
    Public Function Insere(ByVal eptSql As String) As Long
        Dim cn As ADODB.Connection = ConectarDB()
        cn.Execute(eptSql)
        Dim rs As ADODB.Recordset = cn.Execute("select last_insert_id()")
        Insere = rs.Fields(0).Value
        cn.Close()
    End Function

    ''' <summary>Writes a small PNG picture eptNome into the images folder, as the screens store it.</summary>
    Public Sub Foto(ByVal eptNome As String)
        Using vBmp As New Drawing.Bitmap(2, 2), vPng As New IO.MemoryStream
            vBmp.Save(vPng, Drawing.Imaging.ImageFormat.Png)
            IO.File.WriteAllBytes(PastaImagens & "\" & eptNome, vPng.ToArray)
        End Using
    End Sub

    Public Sub Executa(ByVal eptSql As String)
        Dim cn As ADODB.Connection = ConectarDB()
        cn.Execute(eptSql)
        cn.Close()
    End Sub

    Public Function ComMsgBox(ByVal eptAcao As Action, ParamArray eptBotoes() As String) As List(Of String)
        Return ComDialogo(eptAcao, Nothing, eptBotoes)
    End Function

    ''' <summary>
    ''' Runs the action and clicks the button whose text is one of eptBotoes on every message box
    ''' that it shows (Mono's MessageBoxForm), gives ArquivoDialogo to a file dialog, accepts any other
    ''' common dialog (e.g. the print dialog), and hands each
    ''' other dialog that opens to eptAoAbrir once; returns the texts of the message boxes.
    ''' </summary>
    Public Function ComDialogo(ByVal eptAcao As Action, ByVal eptAoAbrir As Action(Of Form), ParamArray eptBotoes() As String) As List(Of String)
        Dim vTextos As New List(Of String)
        Dim vVistos As New List(Of Form)
        Dim vTimer As New Timer With {.Interval = 50}
        ' The newest form first, so a message box over a dialog is answered before the dialog; the
        ' dialogs are handled through BeginInvoke, so that this tick returns and the next ones
        ' answer what they open in turn.
        AddHandler vTimer.Tick, Sub()
                                    For i As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                                        Dim f As Form = Application.OpenForms(i)
                                        If f.GetType.Name = "MessageBoxForm" Then
                                            vTextos.Add(Campo(f, "msgbox_text"))
                                            Dim vBotao As Button = Botao(f, eptBotoes)
                                            If vBotao IsNot Nothing Then vBotao.PerformClick() Else f.Close()
                                            Exit For
                                        ElseIf vVistos.Contains(f) Then
                                            Exit For
                                        ElseIf f.GetType.Name = "DialogForm" Then
                                            Dim vDialogo As Object = Campo(f, "owner")
                                            If TypeOf vDialogo Is FileDialog Then
                                                Campo(vDialogo, "fileNameComboBox").Text = ArquivoDialogo
                                                Campo(vDialogo, "openSaveButton").PerformClick()
                                            Else
                                                f.AcceptButton.PerformClick()
                                            End If
                                            Exit For
                                        ElseIf f.Modal AndAlso eptAoAbrir IsNot Nothing Then
                                            vVistos.Add(f)
                                            f.BeginInvoke(Sub() eptAoAbrir(f))
                                            Exit For
                                        End If
                                    Next
                                End Sub
        vTimer.Start()
        Try
            eptAcao()
        Finally
            vTimer.Stop()
        End Try
        Return vTextos
    End Function

    ''' <summary>Types a text into an InputBox and presses OK.</summary>
    Public Sub Responde(ByVal eptDialogo As Form, ByVal eptTexto As String)
        For Each c As Control In eptDialogo.Controls
            If TypeOf c Is TextBox Then c.Text = eptTexto
        Next
        For Each c As Control In eptDialogo.Controls
            If TypeOf c Is Button AndAlso c.Text = "OK" Then CType(c, Button).PerformClick()
        Next
    End Sub

    ''' <summary>Loads a manifest into FrmExpedicao through its Pesquisar button and FrmRomaneios.</summary>
    Public Sub CarregaRomaneio(ByVal eptForm As FrmExpedicao, ByVal eptId As Long)
        ComDialogo(Sub() eptForm.Button1.PerformClick(),
                   Sub(d)
                       Dim r As FrmRomaneios = d
                       r.Button2.PerformClick()
                       For i As Integer = 1 To r.C1F1.Rows.Count - 1
                           If r.C1F1(i, 1).ToString = eptId.ToString Then ClicaCelula(r.C1F1, i, 2)
                       Next
                       r.Button1.PerformClick()
                   End Sub)
    End Sub

    ''' <summary>Clicks a grid cell as the mouse does: the pointer moves there, then button down, Click,
    ''' MouseClick and button up.</summary>
    Public Sub ClicaCelula(ByVal eptGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal eptRiga As Integer, ByVal eptCol As Integer)
        Dim vX As Integer = Chama(eptGrid, "ColLeft", eptCol) + 2
        Dim vY As Integer = Chama(eptGrid, "RowTop", eptRiga) + 2
        Dim vMouse As New MouseEventArgs(MouseButtons.Left, 1, vX, vY, 0)
        Chama(eptGrid, "OnMouseMove", vMouse)
        Chama(eptGrid, "OnMouseDown", vMouse)
        Chama(eptGrid, "OnClick", EventArgs.Empty)
        Chama(eptGrid, "OnMouseClick", vMouse)
        Chama(eptGrid, "OnMouseUp", vMouse)
    End Sub

    ''' <summary>Presses a key on a control as the keyboard does (KeyPress).</summary>
    Public Sub Tecla(ByVal eptControl As Control, ByVal eptTecla As Char)
        Chama(eptControl, "OnKeyPress", New KeyPressEventArgs(eptTecla))
    End Sub

    Private Function Chama(ByVal eptObjeto As Object, ByVal eptNome As String, ByVal eptArg As Object) As Object
        Dim vTipo As Type = eptObjeto.GetType
        Do Until vTipo.GetMethod(eptNome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) IsNot Nothing
            vTipo = vTipo.BaseType
        Loop
        Return vTipo.GetMethod(eptNome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(eptObjeto, New Object() {eptArg})
    End Function

    Private Function Campo(ByVal eptObjeto As Object, ByVal eptNome As String) As Object
        Dim vTipo As Type = eptObjeto.GetType
        Do Until vTipo.GetField(eptNome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) IsNot Nothing
            vTipo = vTipo.BaseType
        Loop
        Return vTipo.GetField(eptNome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(eptObjeto)
    End Function

    Private Function Botao(ByVal eptControl As Control, ByVal eptBotoes() As String) As Button
        For Each c As Control In eptControl.Controls
            If TypeOf c Is Button AndAlso Array.IndexOf(eptBotoes, c.Text.Replace("&", "")) >= 0 Then Return c
            Dim vInterno As Button = Botao(c, eptBotoes)
            If vInterno IsNot Nothing Then Return vInterno
        Next
        Return Nothing
    End Function
End Module
