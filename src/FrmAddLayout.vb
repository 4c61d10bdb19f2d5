' Registers a new label layout by preparing a layout file in the label folder, opening it in the
' configured design program, reading back the printer code that program writes, and saving a row
' in Etiquetas. The software combo drives the file steps: its SelectedIndexChanged handler loads
' the program path, the printer file name and the template name (xLabelPadrao), and every file
' step uses them. Button2 (new layout, three modes), Button1 (pick an existing file) and Button5
' (copy an existing layout) each fill xCodZPL, and Button3 then validates and inserts. When
' Button5 has run or the layout type is 2, Button3 also copies the field rows of the layout chosen
' in CbEtiqueta to the new id.
Imports System.IO
Public Class FrmAddLayout
    ''' <summary>
    ''' Full path of the file picked in Button1_Click. Button3 copies from it when the target in the
    ''' label folder does not exist yet, so it must be set on that path.
    ''' </summary>
    Private xFileZebra As String
    Private xDirectory As String
    ''' <summary>
    ''' Printer code captured after the design program closes, either passed through
    ''' Conversor.ArrayToBinary or decoded as ASCII. Load resets it to an empty string, and Button3
    ''' refuses to save without it unless the layout type is 2.
    ''' </summary>
    Private xCodZPL As String
    Public vIdEtiquetas As Long
    ''' <summary>
    ''' Index given to CbTipoEtiqueta on load. A caller must set it to 0..3 (the four entries of
    ''' CarregaTipo) before the form loads, or the assignment throws.
    ''' </summary>
    Public vTipoE As Integer = 0
    ''' <summary>
    ''' Set by Button5 after a copy and by Button3 for layout type 2. When True, saving also
    ''' duplicates the field rows of the CbEtiqueta selection. It is only ever assigned True, so
    ''' once set it stays set for the life of the form.
    ''' </summary>
    Private xIsCopia As Boolean = False
    ''' <summary>
    ''' True while Load binds the combos, so CbSoftware_SelectedIndexChanged skips its database read
    ''' during binding.
    ''' </summary>
    Private isLoad As Boolean
    ''' <summary>
    ''' Template file name from the softdesigner row, loaded by CaricaDadosSoft. Its last four
    ''' characters become the extension of every layout file this form creates, and Button2 copies
    ''' the template itself from the application folder.
    ''' </summary>
    Private xLabelPadrao As String
    ''' <summary>
    ''' Closes with Cancel so a caller using ShowDialog can tell that nothing was saved.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Saves the layout in this order: validate the inputs, reject an existing name, make sure the
    ''' layout file is in the label folder, insert the Etiquetas row and, for copies, duplicate its
    ''' field rows. Every check that fails shows a message and returns before anything is written.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim cn As ADODB.Connection
        Dim xSQL As String
        Dim rsConsult As ADODB.Recordset
        Dim xIdEtiquetas As Long
        Try
            If TxtNome.Text.Trim = "" Then
                MsgBox("Digitar nome Etiqueta valido", MsgBoxStyle.Critical)
                Exit Sub
            End If
            If TxtArquivoZebra.Text.Trim = "" Then
                MsgBox("Selecionar ou digitar nome arquivo Zebra Designer", MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' Layout type 2 is the third CbTipoLayout entry, and it is the only type that may be
            ' saved without captured printer code.
            If CType(CbTipoLayout.SelectedItem, CaricaCombo).Valor <> 2 Then
                If xCodZPL = "" Then
                    MsgBox("Etiqueta sem codigo de impressao, Abrir o arquivo ZEBRA para capturar o codigo", MsgBoxStyle.Critical)
                    Exit Sub
                End If
            End If

            ' This one connection stays open from the duplicate check through the insert and the
            ' id read-back below.
            cn = ConectarDB()
            rsConsult = New ADODB.Recordset
            ' Exact match on the entered name. Cursor type 1 (keyset) in Open lets RecordCount
            ' report the real number of rows.
            xSQL = "select nome from etiquetas where nome = '" & DoubleApice(TxtNome.Text) & "'"
            rsConsult.Open(xSQL, cn, 1, -1)
            ' A duplicate name closes the recordset and connection itself before returning,
            ' because this path never reaches the Catch.
            If rsConsult.RecordCount > 0 Then
                rsConsult.Close()
                rsConsult = Nothing
                cn.Close()
                cn = Nothing
                MsgBox("Etiqueta ja existente", MsgBoxStyle.Critical)
                Exit Sub
            Else
                rsConsult.Close()
                rsConsult = Nothing

            End If
            ' Mid is 1-based, so starting at Length - 3 keeps the last four characters. For
            ' Label_Padrao.lbl (16 characters) it starts at 13 and gives .lbl. xLabelPadrao needs
            ' at least four characters, or Mid throws.
            Dim xext As String = Mid(xLabelPadrao, xLabelPadrao.Length - 3)
            If CType(CbTipoLayout.SelectedItem, CaricaCombo).Valor <> 2 Then
                ' For types other than 2, the file is copied in only when the target name is free,
                ' so an existing file with that name is kept and reused.
                If Not File.Exists(vPastaEtiquetas & "\" & TxtArquivoZebra.Text & xext) Then
                    File.Copy(xFileZebra, vPastaEtiquetas & "\" & TxtArquivoZebra.Text & xext)
                End If
            End If


            ' LocalArquivo stores the file name with the extension; for example, Caixa plus .lbl
            ' gives Caixa.lbl, which Button5 later joins to vPastaEtiquetas to find the file.
            ' Backslashes in the printer code are doubled before DoubleApice so that a server
            ' reading backslash as an escape in string literals stores the original text. The
            ' three combo values are inserted unquoted, as numbers.
            xSQL = "insert into Etiquetas (nome,CodZPL,LocalArquivo,IsTalvedex,TipoEtiqueta,idSoftDesigner) values ('" & DoubleApice(TxtNome.Text) & "','" & DoubleApice(xCodZPL.Replace("\", "\\")) & "','" & DoubleApice(TxtArquivoZebra.Text) & xext & "'," & CType(CbTipoLayout.SelectedItem, CaricaCombo).Valor & "," & CType(CbTipoEtiqueta.SelectedItem, CaricaCombo).Valor & "," & CType(CbSoftware.SelectedItem, CaricaCombo).Valor & ")"
            cn.Execute(xSQL)
            ' Layout type 2 always counts as a copy, so its field rows come from the CbEtiqueta
            ' selection even when Button5 was never used.
            If CType(CbTipoLayout.SelectedItem, CaricaCombo).Valor = 2 Then
                xIsCopia = True
            End If
            ' Reads back the id that this connection's insert generated. MySQL and the fallback
            ' branch use LAST_INSERT_ID(), SQL Server @@IDENTITY.
            If xIsCopia = True Then
                rsConsult = New ADODB.Recordset
                If vDataBaseTipo = "MySQL" Then
                    xSQL = "select LAST_INSERT_ID() as idEtiquetas"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    xSQL = "select @@IDENTITY as idEtiquetas"
                Else
                    xSQL = "select LAST_INSERT_ID() as idEtiquetas"
                End If

                rsConsult.Open(xSQL, cn, 1, -1)
                If rsConsult.RecordCount > 0 Then
                    ' A NULL id becomes 0, and the field copy below then writes its rows under id
                    ' 0.
                    xIdEtiquetas = CType(IIf(IsDBNull(rsConsult.Fields("IdEtiquetas").Value), 0, rsConsult.Fields("IdEtiquetas").Value), Long)
                Else
                    xIdEtiquetas = 0
                End If
                rsConsult.Close()
                rsConsult = Nothing
                ' Copies every field row of the layout selected in CbEtiqueta at save time,
                ' putting the new id in place of the old one through the constant in the select
                ' list. If CbEtiqueta is still on its placeholder, the source id is 0.
                xSQL = "insert into EtiquetasMov (idEtiquetas,Campo,Descrizione,CampoTipo,Tamanho,Formato,Editavel,Fixo,Serial,ControleChar,EventoImpressao,ValorFixo,Formula,ValorMin,ValorMax,Origem,CampoInterno,CampoZPL,Expressao) " & _
                " select " & xIdEtiquetas.ToString & " as IdEtiquetas,Campo,Descrizione,CampoTipo,Tamanho,Formato,Editavel,Fixo,Serial,ControleChar,EventoImpressao,ValorFixo,Formula,ValorMin,ValorMax,Origem,CampoInterno,CampoZPL,Expressao from EtiquetasMov where idEtiquetas = " & CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor
                cn.Execute(xSQL)
            End If
            cn.Close()
            cn = Nothing
            ' OK is set only after all writes have run; any exception goes to the Catch and the
            ' form stays open.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception
            MsgBox("Erro: " & ex.Message)
            ' cn can still be Nothing if ConectarDB itself failed, which is why it is checked
            ' before closing.
            If cn IsNot Nothing AndAlso cn.State <> ADODB.ObjectStateEnum.adStateClosed Then
                cn.Close()
            End If
            cn = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' Uses an existing design file: the picked file is copied into the label folder and opened in
    ''' the design program, and after that program exits the printer file named by vFilePrinterZPL
    ''' is read into xCodZPL.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim openDlg As New OpenFileDialog

        'Select *.lbl file       
        If vTipoProgramaLayout = "Zebra Designer" Then
            openDlg.Filter = "Zebra  Designer Files (*.lbl)|*.lbl|All files (*.*)|*.*"
        ElseIf vTipoProgramaLayout = "Bar Tender" Then
            openDlg.Filter = "Bar Tender Files (*.btw)|*.btw|All files (*.*)|*.*"
        ElseIf vTipoProgramaLayout = "Nice Label" Then
            openDlg.Filter = "Nice Label Files (*.lbl)|*.lbl|All files (*.*)|*.*"
        Else
            openDlg.Filter = "Zebra  Designer Files (*.lbl)|*.lbl|All files (*.*)|*.*"
        End If
        openDlg.FilterIndex = 1
        openDlg.RestoreDirectory = True

        If openDlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            xFileZebra = openDlg.FileName
            ' SafeFileName includes the extension, so picking Caixa.lbl with a .lbl template gives
            ' the target name Caixa.lbl.lbl in the label folder.
            TxtArquivoZebra.Text = openDlg.SafeFileName
            xDirectory = openDlg.InitialDirectory
            Dim xext As String = Mid(xLabelPadrao, xLabelPadrao.Length - 3)
            If File.Exists(openDlg.FileName) Then
                If Not File.Exists(vPastaEtiquetas & "\" & TxtArquivoZebra.Text & xext) Then
                    File.Copy(openDlg.FileName, vPastaEtiquetas & "\" & TxtArquivoZebra.Text & xext)
                    System.Threading.Thread.Sleep(500)
                End If
            End If
            ' Here the target name gets the extension taken from LabelPadrao, as in the other
            ' paths.
            Dim objStartInfo As New System.Diagnostics.ProcessStartInfo(vProgramaLayout, """" & vPastaEtiquetas & "\" & TxtArquivoZebra.Text & xext & """")
            ' With UseShellExecute off, vProgramaLayout must be the path of an executable. The
            ' quotes around the argument keep a file path with spaces as one argument.
            objStartInfo.UseShellExecute = False
            objStartInfo.CreateNoWindow = True
            Dim objProcess As New System.Diagnostics.Process
            objProcess.StartInfo = objStartInfo
            objProcess.Start()
            ' WaitForInputIdle waits until the program's window is ready and throws if the process
            ' has no graphical interface. WaitForExit then blocks the form until the user closes
            ' the program, so the printer file is read only after that.
            objProcess.WaitForInputIdle()
            objProcess.WaitForExit()
            'LOAD PRINTER FILE TO LABEL OBJECT

            Dim textByteArray As Byte() = System.IO.File.ReadAllBytes(vPastaEtiquetas & "\" & vFilePrinterZPL)

            ' When vIsConvertZPL is 1, the raw bytes go to Conversor.ArrayToBinary with a space
            ' separator. Any other value decodes them as ASCII, where bytes above 127 become
            ' question marks.
            If vIsConvertZPL = 1 Then
                xCodZPL = Conversor.ArrayToBinary(textByteArray, " ")
            Else
                xCodZPL = System.Text.Encoding.ASCII.GetString(textByteArray)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Binds the four combos under the isLoad guard, then chooses the layout type from vIsSelvoto.
    ''' Setting CbSoftware to index 0 after the guard is cleared lands on the placeholder entry,
    ''' whose value is 0.
    ''' </summary>
    Private Sub FrmAddLayout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        isLoad = True
        Call CarregaSoftwares()
        Call CarregaEtiquetas()
        Call CarregaTipo()
        Call CaricaTipoLayout()
        xCodZPL = ""
        If vIsSelvoto Then
            ' Index 1 is "Etiqueta Serial Matrix 44 Chars" and index 0 is "Etiqueta Dalnovio
            ' Designer".
            CbTipoLayout.SelectedIndex = 1
        Else
            CbTipoLayout.SelectedIndex = 0
        End If
        isLoad = False
        CbSoftware.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Fills CbEtiqueta with a placeholder (value 0) followed by the stored layouts sorted by name,
    ''' leaving out TipoEtiqueta 1, which CarregaTipo lists as Pallet. Button5 treats index 0 as no
    ''' selection.
    ''' </summary>
    Private Sub CarregaEtiquetas()
        Dim cn As ADODB.Connection
        Dim xSQL As String
        Dim arLista As ArrayList
        Dim rsConsult As ADODB.Recordset
        Dim gr As CaricaCombo
        cn = ConectarDB()
        arLista = New ArrayList
        gr = New CaricaCombo(0, "SELECIONAR LAYOUT")
        arLista.Add(gr)
        rsConsult = New ADODB.Recordset
        xSQL = "select nome,idEtiquetas from etiquetas where TipoEtiqueta <> 1 order by nome"
        rsConsult.Open(xSQL, cn, 1, -1)
        If rsConsult.RecordCount > 0 Then
            While rsConsult.EOF = False
                ' A NULL id becomes 0 and a NULL name an empty string, so each row still produces
                ' an entry.
                gr = New CaricaCombo(IIf(IsDBNull(rsConsult.Fields("idEtiquetas").Value), 0, rsConsult.Fields("idEtiquetas").Value), CType(IIf(IsDBNull(rsConsult.Fields("nome").Value), "", rsConsult.Fields("nome").Value), String))
                arLista.Add(gr)
                rsConsult.MoveNext()
            End While
        End If
        rsConsult.Close()
        rsConsult = Nothing
        cn.Close()
        cn = Nothing

        Me.CbEtiqueta.DisplayMember = "Descrizione"
        Me.CbEtiqueta.ValueMember = "Valor"
        Me.CbEtiqueta.DataSource = arLista
    End Sub
    ''' <summary>
    ''' Fixed list of layout types. Button3 stores their values 0, 1 and 2 in the IsTalvedex column,
    ''' and value 2 switches off the printer-code and file-copy steps there.
    ''' </summary>
    Private Sub CaricaTipoLayout()
        Dim arLista As ArrayList
        arLista = New ArrayList
        arLista.Add(New CaricaCombo(0, "Etiqueta Dalnovio Designer"))
        arLista.Add(New CaricaCombo(1, "Etiqueta Serial Matrix 44 Chars"))
        arLista.Add(New CaricaCombo(2, "Etiqueta Bartender Automation"))

        Me.CbTipoLayout.DisplayMember = "Descrizione"
        Me.CbTipoLayout.ValueMember = "Valor"
        Me.CbTipoLayout.DataSource = arLista
    End Sub
    ''' <summary>
    ''' Fills CbSoftware with a placeholder plus every softdesigner row. If the table is empty, one
    ''' default row is inserted and the query runs again through the Inizio label, so a successful
    ''' insert leaves the list with at least one real entry.
    ''' </summary>
    Private Sub CarregaSoftwares()
        Dim cn As ADODB.Connection
        Dim xSQL As String
        Dim arLista As ArrayList
        Dim rsConsult As ADODB.Recordset
        Dim gr As CaricaCombo
        cn = ConectarDB()
        arLista = New ArrayList
        gr = New CaricaCombo(0, "SELECIONAR SOFTWARE")
        arLista.Add(gr)
Inizio:
        rsConsult = New ADODB.Recordset
        xSQL = "select Descricao,IdSoftDesigner from softdesigner order by Descricao"
        rsConsult.Open(xSQL, cn, 1, -1)
        If rsConsult.RecordCount > 0 Then
            While rsConsult.EOF = False
                gr = New CaricaCombo(IIf(IsDBNull(rsConsult.Fields("IdSoftDesigner").Value), 0, rsConsult.Fields("IdSoftDesigner").Value), CType(IIf(IsDBNull(rsConsult.Fields("Descricao").Value), "", rsConsult.Fields("Descricao").Value), String))
                arLista.Add(gr)
                rsConsult.MoveNext()
            End While
        Else
            ' The doubled backslashes in the program path are meant for a server that treats
            ' backslash as an escape character, so the stored path has single backslashes.
            xSQL = "insert into softdesigner (descricao,software,NomeFileZPL,LabelPadrao) values ('Zebra Designer','C:\\Program Files (x86)\\Zebra Technologies\\ZebraDesigner 2\\bin\\Design.exe','Teste.zpl','Label_Padrao.lbl')"
            cn.Execute(xSQL)
            rsConsult.Close()
            rsConsult = Nothing
            GoTo Inizio
        End If
        rsConsult.Close()
        rsConsult = Nothing
        cn.Close()
        cn = Nothing

        Me.CbSoftware.DisplayMember = "Descrizione"
        Me.CbSoftware.ValueMember = "Valor"
        Me.CbSoftware.DataSource = arLista
    End Sub
    ''' <summary>
    ''' Creates the layout file for the new label in one of three ways chosen by the radio buttons,
    ''' opens it in the design program and loads the resulting printer code. RadioButton1 starts
    ''' from the template in the application folder, RadioButton2 does the same but reads
    ''' vFilePrinterZPL, and RadioButton3 starts from a file the user picks. The Finally block
    ''' restores the cursor on every exit, including the early returns.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            If TxtNome.Text.Trim = "" Then
                MsgBox("Digitar nome Etiqueta", MsgBoxStyle.Critical)
                TxtNome.Focus()
                Exit Sub
            End If
            If TxtArquivoZebra.Text.Trim = "" Then
                MsgBox("Digitar nome arquivo de etiquetas", MsgBoxStyle.Critical)
                TxtArquivoZebra.Focus()
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            If RadioButton1.Checked Then
                Dim openDlg As New OpenFileDialog
                If vTipoProgramaLayout = "Zebra Designer" Then
                    openDlg.Filter = "Zebra  Designer Files (*.lbl)|*.lbl|All files (*.*)|*.*"
                ElseIf vTipoProgramaLayout = "Bar Tender" Then
                    openDlg.Filter = "Bar Tender Files (*.btw)|*.btw|All files (*.*)|*.*"
                ElseIf vTipoProgramaLayout = "Nice Label" Then
                    openDlg.Filter = "Nice Label Files (*.lbl)|*.lbl|All files (*.*)|*.*"
                Else
                    openDlg.Filter = "Zebra  Designer Files (*.lbl)|*.lbl|All files (*.*)|*.*"
                End If

                Dim xext As String = Mid(xLabelPadrao, xLabelPadrao.Length - 3)
                If Not File.Exists(vPastaEtiquetas & "\" & TxtArquivoZebra.Text & xext) Then
                    ' The template is copied here without an existence check, so a missing
                    ' template raises an exception that the Catch reports.
                    File.Copy(Application.StartupPath & "\" & xLabelPadrao, vPastaEtiquetas & "\" & TxtArquivoZebra.Text & xext)
                    System.Threading.Thread.Sleep(500)
                End If
                Me.Cursor = Cursors.Default

                Dim objStartInfo As New System.Diagnostics.ProcessStartInfo(vProgramaLayout, """" & vPastaEtiquetas & "\" & TxtArquivoZebra.Text & xext & """")
                objStartInfo.UseShellExecute = False
                objStartInfo.CreateNoWindow = True
                Dim objProcess As New System.Diagnostics.Process
                objProcess.StartInfo = objStartInfo
                objProcess.Start()
                objProcess.WaitForInputIdle()
                objProcess.WaitForExit()
                ' The design program is expected to leave <TxtNome>.prn in the label folder; for
                ' the name Caixa, Caixa.prn becomes Caixa.zpl. Any old .zpl is deleted first
                ' because RenameFile throws when the new name already exists. RenameFile takes
                ' only the new file name, so the file stays in the same folder.
                If File.Exists(vPastaEtiquetas & "\" & TxtNome.Text & ".prn") Then
                    If File.Exists(vPastaEtiquetas & "\" & TxtNome.Text & ".zpl") Then
                        File.Delete(vPastaEtiquetas & "\" & TxtNome.Text & ".zpl")
                    End If
                    My.Computer.FileSystem.RenameFile(vPastaEtiquetas & "\" & TxtNome.Text & ".prn", TxtNome.Text & ".zpl")
                End If

                'LOAD PRINTER FILE TO LABEL OBJECT
                Dim textByteArray As Byte() = System.IO.File.ReadAllBytes(vPastaEtiquetas & "\" & TxtNome.Text & ".zpl")
                ' Reads <TxtNome>.zpl. If neither the rename nor an earlier run produced that
                ' file, ReadAllBytes throws and the Catch shows the message.
                If vIsConvertZPL = 1 Then
                    xCodZPL = Conversor.ArrayToBinary(textByteArray, " ")
                Else
                    xCodZPL = System.Text.Encoding.ASCII.GetString(textByteArray)
                End If
            ElseIf RadioButton2.Checked Then
                Dim xext As String = Mid(xLabelPadrao, xLabelPadrao.Length - 3)
                ' Unlike the first mode, the copy is skipped when the template is missing, and the
                ' program is then started on whatever file already has the target name.
                If File.Exists(Application.StartupPath & "\" & xLabelPadrao) Then
                    If Not File.Exists(vPastaEtiquetas & "\" & TxtArquivoZebra.Text & xext) Then
                        File.Copy(Application.StartupPath & "\" & xLabelPadrao, vPastaEtiquetas & "\" & TxtArquivoZebra.Text & xext)
                        System.Threading.Thread.Sleep(500)
                    End If
                End If
                Me.Cursor = Cursors.Default

                Dim objStartInfo As New System.Diagnostics.ProcessStartInfo(vProgramaLayout, """" & vPastaEtiquetas & "\" & TxtArquivoZebra.Text & xext & """")
                objStartInfo.UseShellExecute = False
                objStartInfo.CreateNoWindow = True
                Dim objProcess As New System.Diagnostics.Process
                objProcess.StartInfo = objStartInfo
                objProcess.Start()
                objProcess.WaitForInputIdle()
                objProcess.WaitForExit()
                'LOAD PRINTER FILE TO LABEL OBJECT
                Dim textByteArray As Byte() = System.IO.File.ReadAllBytes(vPastaEtiquetas & "\" & vFilePrinterZPL)
                ' This mode reads the fixed printer file named in the softdesigner row instead of
                ' a file named after the label.
                If vIsConvertZPL = 1 Then
                    xCodZPL = Conversor.ArrayToBinary(textByteArray, " ")
                Else
                    xCodZPL = System.Text.Encoding.ASCII.GetString(textByteArray)
                End If
            ElseIf RadioButton3.Checked Then
                Dim openDlg As New OpenFileDialog
                If vTipoProgramaLayout = "Zebra Designer" Then
                    openDlg.Filter = "Zebra  Designer Files (*.lbl)|*.lbl|All files (*.*)|*.*"
                ElseIf vTipoProgramaLayout = "Bar Tender" Then
                    openDlg.Filter = "Bar Tender Files (*.btw)|*.btw|All files (*.*)|*.*"
                ElseIf vTipoProgramaLayout = "Nice Label" Then
                    openDlg.Filter = "Nice Label Files (*.lbl)|*.lbl|All files (*.*)|*.*"
                Else
                    openDlg.Filter = "Zebra  Designer Files (*.lbl)|*.lbl|All files (*.*)|*.*"
                End If
                Dim xext As String = Mid(xLabelPadrao, xLabelPadrao.Length - 3)
                openDlg.FilterIndex = 1
                openDlg.RestoreDirectory = True

                ' Cancelling the dialog starts nothing and leaves xCodZPL unchanged.
                If openDlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    If Not File.Exists(vPastaEtiquetas & "\" & TxtArquivoZebra.Text & xext) Then
                        File.Copy(openDlg.FileName, vPastaEtiquetas & "\" & TxtArquivoZebra.Text & xext)
                        System.Threading.Thread.Sleep(500)
                    End If
                    Me.Cursor = Cursors.Default

                    Dim objStartInfo As New System.Diagnostics.ProcessStartInfo(vProgramaLayout, """" & vPastaEtiquetas & "\" & TxtArquivoZebra.Text & xext & """")
                    objStartInfo.UseShellExecute = False
                    objStartInfo.CreateNoWindow = True
                    Dim objProcess As New System.Diagnostics.Process
                    objProcess.StartInfo = objStartInfo
                    objProcess.Start()
                    objProcess.WaitForInputIdle()
                    objProcess.WaitForExit()
                    ' Same .prn to .zpl rename as the first mode, keyed by TxtNome rather than by
                    ' the layout file name.
                    If File.Exists(vPastaEtiquetas & "\" & TxtNome.Text & ".prn") Then
                        If File.Exists(vPastaEtiquetas & "\" & TxtNome.Text & ".zpl") Then
                            File.Delete(vPastaEtiquetas & "\" & TxtNome.Text & ".zpl")
                        End If
                        My.Computer.FileSystem.RenameFile(vPastaEtiquetas & "\" & TxtNome.Text & ".prn", TxtNome.Text & ".zpl")
                    End If

                    'LOAD PRINTER FILE TO LABEL OBJECT
                    Dim textByteArray As Byte() = System.IO.File.ReadAllBytes(vPastaEtiquetas & "\" & TxtNome.Text & ".zpl")
                    If vIsConvertZPL = 1 Then
                        xCodZPL = Conversor.ArrayToBinary(textByteArray, " ")
                    Else
                        xCodZPL = System.Text.Encoding.ASCII.GetString(textByteArray)
                    End If
                End If

            End If
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Label kinds stored in TipoEtiqueta. The preselected entry comes from vTipoE.
    ''' </summary>
    Private Sub CarregaTipo()
        Dim arLista As ArrayList
        arLista = New ArrayList
        arLista.Add(New CaricaCombo(0, "Produto"))
        arLista.Add(New CaricaCombo(1, "Pallet"))
        arLista.Add(New CaricaCombo(2, "Produto Especifico"))
        arLista.Add(New CaricaCombo(3, "Etiqueta Erro"))

        Me.CbTipoEtiqueta.DisplayMember = "Descrizione"
        Me.CbTipoEtiqueta.ValueMember = "Valor"
        Me.CbTipoEtiqueta.DataSource = arLista
        Me.CbTipoEtiqueta.SelectedIndex = vTipoE
    End Sub


    ''' <summary>
    ''' Copies an existing layout: it finds the stored file and software, switches CbSoftware to
    ''' that software, copies the file under the new name and opens it for editing. It then loads
    ''' the printer code and marks the form so Button3 also copies the field rows.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim cn As ADODB.Connection
        Dim xSQL As String
        Dim rsConsult As ADODB.Recordset
        Dim xFilezpl As String
        Dim xSoft As Long
        Dim xTot As Integer
        Try
            If TxtNome.Text.Trim = "" Then
                MsgBox("Digitar nome Etiqueta", MsgBoxStyle.Critical)
                TxtNome.Focus()
                Exit Sub
            End If
            If CbEtiqueta.SelectedIndex <= 0 Then
                MsgBox("Selecionar um layout valido para copia")
                Exit Sub
            End If
            If TxtArquivoZebra.Text.Trim = "" Then
                MsgBox("Digitar nome arquivo ZEBRA", MsgBoxStyle.Critical)
                TxtArquivoZebra.Focus()
                Exit Sub
            End If
            cn = ConectarDB()
            rsConsult = New ADODB.Recordset
            ' LocalArquivo is a file name relative to vPastaEtiquetas, as Button3 writes it.
            xSQL = "select LocalArquivo,idSoftDesigner from Etiquetas where idEtiquetas = " & CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor
            rsConsult.Open(xSQL, cn, 1, -1)
            If rsConsult.RecordCount > 0 Then
                xFilezpl = CType(IIf(IsDBNull(rsConsult.Fields("LocalArquivo").Value), "", rsConsult.Fields("LocalArquivo").Value), String)
                xSoft = CType(IIf(IsDBNull(rsConsult.Fields("idSoftDesigner").Value), 0, rsConsult.Fields("idSoftDesigner").Value), Long)
            Else
                ' A missing row leaves xSoft at 0, but the empty xFilezpl makes the handler return
                ' before xSoft is used.
                xFilezpl = ""
            End If
            rsConsult.Close()
            rsConsult = Nothing
            cn.Close()
            cn = Nothing
            If xFilezpl = "" Then
                MsgBox("Selecionar um layout valido", MsgBoxStyle.Critical)

                Exit Sub
            End If
            ' Each SelectedIndex change runs CaricaDadosSoft through the SelectedIndexChanged
            ' handler, so the loop ends with the matching software's program and template loaded.
            ' With entries valued 0, 5 and 7 and xSoft 7: index 0 does not match; index 1 loads 5
            ' and is reset to 0; index 2 loads 7 and matches. With no match, the last reset leaves
            ' the placeholder selected.
            xTot = CbSoftware.Items.Count - 1
            For i As Integer = 0 To xTot
                CbSoftware.SelectedIndex = i
                If CType(CbSoftware.SelectedItem, CaricaCombo).Valor = xSoft Then
                    Exit For
                Else
                    CbSoftware.SelectedIndex = 0
                End If
            Next
            Dim xext As String = Mid(xLabelPadrao, xLabelPadrao.Length - 3)
            Me.Cursor = Cursors.WaitCursor
            ' When the source file is missing, nothing is copied and the program is started on the
            ' target name as it stands.
            If File.Exists(vPastaEtiquetas & "\" & xFilezpl) Then
                If Not File.Exists(vPastaEtiquetas & "\" & TxtArquivoZebra.Text & xext) Then
                    File.Copy(vPastaEtiquetas & "\" & xFilezpl, vPastaEtiquetas & "\" & TxtArquivoZebra.Text & xext)
                    System.Threading.Thread.Sleep(500)
                End If
            End If
            Me.Cursor = Cursors.Default

            Dim objStartInfo As New System.Diagnostics.ProcessStartInfo(vProgramaLayout, """" & vPastaEtiquetas & "\" & TxtArquivoZebra.Text & xext & """")
            objStartInfo.UseShellExecute = False
            objStartInfo.CreateNoWindow = True
            Dim objProcess As New System.Diagnostics.Process
            objProcess.StartInfo = objStartInfo
            objProcess.Start()
            objProcess.WaitForInputIdle()
            objProcess.WaitForExit()

            ' Same .prn to .zpl rename as in Button2, named after TxtNome.
            If File.Exists(vPastaEtiquetas & "\" & TxtNome.Text & ".prn") Then
                If File.Exists(vPastaEtiquetas & "\" & TxtNome.Text & ".zpl") Then
                    File.Delete(vPastaEtiquetas & "\" & TxtNome.Text & ".zpl")
                End If
                My.Computer.FileSystem.RenameFile(vPastaEtiquetas & "\" & TxtNome.Text & ".prn", TxtNome.Text & ".zpl")

            End If
            'LOAD PRINTER FILE TO LABEL OBJECT
            Dim textByteArray As Byte() = System.IO.File.ReadAllBytes(vPastaEtiquetas & "\" & TxtNome.Text & ".zpl")
            If vIsConvertZPL = 1 Then
                xCodZPL = Conversor.ArrayToBinary(textByteArray, " ")
            Else
                xCodZPL = System.Text.Encoding.ASCII.GetString(textByteArray)
            End If
            ' Marks the next save as a copy, so Button3 duplicates the field rows of whatever
            ' CbEtiqueta holds at that time.
            xIsCopia = True
        Catch ex As Exception
            MsgBox("Erro: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the software editor modally, then reloads CbSoftware so a new or changed entry
    ''' appears.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        Dim gr As FrmAddSoftDesigner
        gr = New FrmAddSoftDesigner
        Call gr.ShowDialog()
        Call CarregaSoftwares()
    End Sub

    ''' <summary>
    ''' Skipped while Load binds the combos. After that, every selection change reloads the program
    ''' settings, including changes made in code by Button5.
    ''' </summary>
    Private Sub CbSoftware_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbSoftware.SelectedIndexChanged
        If isLoad = False Then
            Call CaricaDadosSoft(CLng(CType(CbSoftware.SelectedItem, CaricaCombo).Valor))
        End If
    End Sub
    ''' <summary>
    ''' Loads the program path, printer file name and template name for one softdesigner id. When no
    ''' row matches, as for the placeholder 0, the previous values remain.
    ''' </summary>
    Private Sub CaricaDadosSoft(ByVal eptId As Long)
        Dim cn As ADODB.Connection
        Dim xSQL As String
        Dim rsConsult As ADODB.Recordset

        cn = ConectarDB()
        rsConsult = New ADODB.Recordset
        ' Str puts a leading space before non-negative numbers (Str(5) gives " 5"), which the SQL
        ' parser ignores.
        xSQL = "select * from softdesigner where IdSoftDesigner = " & Str(eptId)
        rsConsult.Open(xSQL, cn, 1, -1)
        If rsConsult.RecordCount > 0 Then
            ' NULL columns become empty strings, and an empty xLabelPadrao makes the Mid extension
            ' steps throw.
            vProgramaLayout = CType(IIf(IsDBNull(rsConsult.Fields("Software").Value), "", rsConsult.Fields("Software").Value), String)
            vFilePrinterZPL = CType(IIf(IsDBNull(rsConsult.Fields("NomeFileZPL").Value), "", rsConsult.Fields("NomeFileZPL").Value), String)
            xLabelPadrao = CType(IIf(IsDBNull(rsConsult.Fields("LabelPadrao").Value), "", rsConsult.Fields("LabelPadrao").Value), String)
        End If
        rsConsult.Close()
        rsConsult = Nothing
        cn.Close()
        cn = Nothing

    End Sub

    ''' <summary>
    ''' Panel1 is shown only in the second mode, where Button2 is hidden; the other two modes show
    ''' Button2 instead.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked Then
            Button2.Visible = True
            Panel1.Visible = False
        ElseIf RadioButton2.Checked Then
            Button2.Visible = False
            Panel1.Visible = True
        ElseIf RadioButton3.Checked Then
            Button2.Visible = True
            Panel1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same logic as RadioButton1_CheckedChanged. A radio change raises this event both on the
    ''' button being checked and on the one being cleared.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton1.Checked Then
            Button2.Visible = True
            Panel1.Visible = False
        ElseIf RadioButton2.Checked Then
            Button2.Visible = False
            Panel1.Visible = True
        ElseIf RadioButton3.Checked Then
            Button2.Visible = True
            Panel1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Also hides Button1 in every branch, so Button1 is hidden whenever RadioButton3 is checked or
    ''' cleared.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton1.Checked Then
            Button2.Visible = True
            Panel1.Visible = False
            Button1.Visible = False
        ElseIf RadioButton2.Checked Then
            Button2.Visible = False
            Panel1.Visible = True
            Button1.Visible = False
        ElseIf RadioButton3.Checked Then
            Button1.Visible = False
            Button2.Visible = True
            Panel1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' After a Yes answer, deletes the softdesigner row selected in CbSoftware and reloads the
    ''' list. With the placeholder selected, the delete targets id 0, and if the table ends up
    ''' empty, CarregaSoftwares inserts the default row again.
    ''' </summary>
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        Dim res As Integer
        Dim cn As ADODB.Connection
        Dim xSQL As String
        res = MsgBox("Tem certeza", MsgBoxStyle.Critical + MsgBoxStyle.YesNo)
        If res = MsgBoxResult.Yes Then
            cn = ConectarDB()
            xSQL = "delete from softdesigner where IdSoftDesigner = " & CType(CbSoftware.SelectedItem, CaricaCombo).Valor
            cn.Execute(xSQL)
            cn.Close()
            cn = Nothing
            Call CarregaSoftwares()
        End If
    End Sub

    ''' <summary>
    ''' Copies the label name into the file name box whenever the name field loses focus,
    ''' overwriting any file name typed before. The .prn to .zpl steps use TxtNome, not this box.
    ''' </summary>
    Private Sub TxtNome_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtNome.Leave
        TxtArquivoZebra.Text = TxtNome.Text
    End Sub

End Class
