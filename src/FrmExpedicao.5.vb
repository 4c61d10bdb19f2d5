Imports ADODB
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Threading
Imports System.Net.Sockets
Imports C1.Win.C1FlexGrid
Partial Public Class FrmExpedicao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the status selected in CbStatus, but only for a user whose vNivel is 4 or higher,
    ''' only after a Yes answer, and only when no expedicao row still points to that status.
    ''' CarregaStatus then reloads the status list, so the deleted entry leaves the combo.
    ''' </summary>
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        Dim xOpcao As Integer
        Dim cnn As Connection
        Dim Rst As Recordset
        Dim StrSql As String

        If vNivel < 4 Then
            MsgBox("Usuario nao habilitado", vbCritical + vbOKOnly)
            Exit Sub
        End If

        xOpcao = MsgBox("Tem certeza?", vbCritical + vbYesNo)
        ' MsgBox returns 6 for Yes, so any other answer, including closing the box, cancels
        ' without touching the database.
        If xOpcao <> 6 Then
            Exit Sub
        End If

        cnn = ConectarDB()

        ' The branches differ only in how the query is cut to one row. Any database type other
        ' than the two named gets the MySQL "limit 1" form.
        If vDataBaseTipo = "MySQL" Then
            StrSql = "select idExpedicao from Expedicao where idStatusExpedicao = " & CType(CbStatus.SelectedItem, CaricaCombo).Valor & " limit 1"
        ElseIf vDataBaseTipo = "SQLServer" Then
            StrSql = "select top 1 idExpedicao from Expedicao where idStatusExpedicao = " & CType(CbStatus.SelectedItem, CaricaCombo).Valor & " "
        Else
            StrSql = "select idExpedicao from Expedicao where idStatusExpedicao = " & CType(CbStatus.SelectedItem, CaricaCombo).Valor & " limit 1"
        End If

        Rst = New Recordset
        Rst.Open((StrSql), cnn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        ' One returned row is enough to prove that an expedicao uses this status. The recordset
        ' and connection are closed before the message, so nothing stays open when the handler
        ' exits.
        If Rst.RecordCount > 0 Then
            Rst.Close()
            Rst = Nothing
            cnn.Close()
            cnn = Nothing
            MsgBox("Impossivel cancelar - Status associado a expedicao existente", vbCritical + vbOKOnly)
            Exit Sub
        Else
            Rst.Close()
            Rst = Nothing
        End If
        'Cancela o Status
        StrSql = "delete from statusExpedicao where idstatusExpedicao = " & CType(CbStatus.SelectedItem, CaricaCombo).Valor
        cnn.Execute((StrSql))
        cnn.Close()
        cnn = Nothing

        CarregaStatus()

    End Sub

    ''' <summary>
    ''' The caption of BtStart holds the running state: "Start" means idle and "Stop" means reading
    ''' is active. LeituraLeitor, the add, edit, delete and search buttons, and FormClosing all test
    ''' this caption. The port gets "A" on start and "a" on stop, but only if serialPort3 is already
    ''' open.
    ''' </summary>
    Private Sub BtStart_Click(sender As System.Object, e As System.EventArgs) Handles BtStart.Click

        If BtStart.Text = "Start" Then
            'Verifica
            If xIdExpedicao = 0 Then
                MsgBox("Selecionar um romaneio", vbCritical + vbOKOnly)
                Exit Sub
            End If
            'Start
            BtStart.Text = "Stop"
            BtStart.BackColor = Color.Green
            RegistraLog("Log", "Cadastro", "Iniciou expedição Nro: " & TxtNumeroRom.Text, vUtente)
            If serialPort3.IsOpen Then serialPort3.Write("A")
            TxtRG.SelectAll()
            TxtRG.Focus()
        Else
            'Stop
            BtStart.Text = "Start"
            BtStart.BackColor = Color.Red
            RegistraLog("Log", "Producao", "Parou expedição Nro: " & TxtNumeroRom.Text, vUtente)
            If serialPort3.IsOpen Then serialPort3.Write("a")
            ' On stop, the movements of the current expedicao are reloaded from the database.
            CarregaMovime(xIdExpedicao)
        End If

    End Sub
    ''' <summary>
    ''' Resets the header fields and both grids. It clears xIdCliente and xIdTransportador but not
    ''' xIdExpedicao, so each caller sets that id itself.
    ''' </summary>
    Private Sub Limpar()

        TxtNumeroRom.Text = ""
        DtData.Value = Now
        CbStatus.SelectedIndex = 0
        CbLocale.SelectedIndex = 0
        LblCliente.Text = ""
        LblTrasportador.Text = ""
        TxtCodERP.Text = ""
        TxtNumeroOrc.Text = ""
        C1F2.Clear(ClearFlags.Content)
        ' Clearing content keeps the rows, so the row count is set back to 1 to leave only the
        ' header row.
        C1F2.Rows.Count = 1
        TxtMotorista.Text = ""
        TxtMunicipioPlaca.Text = ""
        TxtVeiculo.Text = ""
        TxtCarreta.Text = ""
        TxtNFe.Text = ""
        C1PesoTotal.Value = 0
        xIdCliente = 0
        xIdTransportador = 0
        ' BeginUpdate and EndUpdate bracket the clear so the grid redraws once.
        C1F1.BeginUpdate()
        C1F1.Clear(ClearFlags.Content) ' apaga dados do grid
        C1F1.Rows.Count = 1

        C1F1.EndUpdate()

    End Sub

    ''' <summary>
    ''' Works in two steps. On "Adicionar" it inserts a bare expedicao row at once, reads back the
    ''' new id, stores "ROM" plus the zero-padded id as its number, loads it and changes the caption
    ''' to "Salvar". The next click checks the input and writes every header column into that same
    ''' row.
    ''' </summary>
    Private Sub BtAdicionar_Click(sender As System.Object, e As System.EventArgs) Handles BtAdicionar.Click
        Dim cnn As Connection
        Dim Rst As Recordset
        Dim Strsql As String
        Dim xNroReserva As String

        If BtAdicionar.Text = "Adicionar" Then

            'Procura Romaneios nao finalizados
            If BtStart.Text = "Stop" Then
                MsgBox("Parar a conferencia antes de adicionar nova expedicao", vbCritical + vbOKOnly)
                Exit Sub
            End If

            GroupBox1.Enabled = True
            BtStart.Enabled = False

            Limpar()
            cnn = New ConnectionClass
            cnn = ConectarDB()
            BtEditar.Enabled = False
            BtExcluir.Enabled = False

            ' The row is created with status 1 and the current time and user before any details
            ' exist, so that an id can be read back and used for the number.
            Strsql = "insert into expedicao (DataHora,Utente,idStatusExpedicao) values ('" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "','" & DoubleApice(vUtente) & "',1)"
            cnn.Execute((Strsql))
            Rst = New Recordset
            'gera o numero do romaneio
            If vDataBaseTipo = "MySQL" Then
                ' The new manifest's id is read back as the one that the insert above generated on
                ' this connection.
                Strsql = "select LAST_INSERT_ID() as idexpedicao"
            ElseIf vDataBaseTipo = "SQLServer" Then
                Strsql = "select @@IDENTITY as idexpedicao"
            Else
                Strsql = "select LAST_INSERT_ID() as idexpedicao"
            End If

            Rst.Open((Strsql), cnn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
            If Rst.RecordCount > 0 Then
                xIdExpedicao = Rst.Fields("idexpedicao").Value
            Else
                ' If nothing comes back, xIdExpedicao becomes 0, and the later "Salvar" click
                ' exits at its first check.
                xIdExpedicao = 0
            End If
            Rst.Close()
            Rst = Nothing

            ' Example: id 42 gives "ROM00000042". The format pads to eight digits.
            xNroReserva = "ROM" & Format(xIdExpedicao, "00000000")

            ' Str puts a leading space before a non-negative number (42 becomes " 42"). SQL
            ' ignores that space in the where clause.
            Strsql = "update expedicao set NumeroRomaneio = '" & DoubleApice(xNroReserva) & "' where idExpedicao = " & Str(xIdExpedicao)
            cnn.Execute((Strsql))

            cnn.Close()
            cnn = Nothing
            CarregaDadosExpedicao(xIdExpedicao)
            BtAdicionar.Text = "Salvar"
        Else
            ' Save step. It needs an id from the "Adicionar" step, a typed number and a chosen
            ' client.
            If xIdExpedicao <= 0 Then Exit Sub

            If Me.TxtNumeroRom.Text.Trim = "" Then
                MsgBox("Digitar Numero Romaneio", vbCritical + vbOKOnly)
                Exit Sub
            End If

            If xIdCliente = 0 Then
                MsgBox("Selecionar Cliente", vbCritical + vbOKOnly)
                Exit Sub
            End If

            cnn = New ConnectionClass
            cnn = ConectarDB()
            Rst = New Recordset

            'pesquisa codigoERP ja utilizado
            Strsql = "select idExpedicao from expedicao where codigoERP = '" & DoubleApice(TxtCodERP.Text) & "'"
            Rst.Open((Strsql), cnn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
            If Rst.RecordCount > 0 Then
                Rst.Close()
                Rst = Nothing
                cnn.Close()
                cnn = Nothing
                MsgBox("Codigo ERP ja existente", vbCritical + vbOKOnly)
                TxtCodERP.SelectAll()
                TxtCodERP.Focus()
                Exit Sub
            Else
                Rst.Close()
                Rst = Nothing
            End If

            ' Writes the same column list as the save step of BtEditar. Dates use the yyyy-MM-dd
            ' HH:mm:ss text form for both database types.
            Strsql = "update expedicao set NumeroOrcamento = '" & DoubleApice(Me.TxtNumeroOrc.Text) & "',NumeroNFE = '" & DoubleApice(Me.TxtNFe.Text) & "',Cavalo = '" & DoubleApice(Me.TxtCavalo.Text) & "',Carreta = '" & DoubleApice(Me.TxtCarreta.Text) & "',Motorista = '" & DoubleApice(Me.TxtMotorista.Text) & "',Veiculo = '" & DoubleApice(Me.TxtVeiculo.Text) & "',MunicipioPlaca = '" & DoubleApice(Me.TxtMunicipioPlaca.Text) & "',DataPrevista = '" & Format(DtPrevista.Value, "yyyy-MM-dd HH:mm:ss") & "',CodigoERP = '" & DoubleApice(TxtCodERP.Text) & "',NumeroRomaneio = '" & DoubleApice(TxtNumeroRom.Text) & "',DataHora = '" & Format(DtData.Value, "yyyy-MM-dd HH:mm:ss") & "',idClientes =" & Str(xIdCliente) & ",idTransportador = " & Str(xIdTransportador) & ",idLocale = " & CType(CbLocale.SelectedItem, CaricaCombo).Valor & " where idExpedicao = " & Str(xIdExpedicao)
            cnn.Execute((Strsql))
            cnn.Close()
            cnn = Nothing

            BtEditar.Enabled = True
            BtAdicionar.Enabled = True
            BtExcluir.Enabled = True

            BtAdicionar.Text = "Adicionar"
            GroupBox1.Enabled = False
            BtStart.Enabled = True

        End If

    End Sub

    Private Sub TxtRG_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtRG.TextChanged

    End Sub

    Private Sub TxtRG_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtRG.KeyPress
        ' The reader ends each code with a carriage return (Chr 13), and only that key sends the
        ' text on.
        If e.KeyChar = Chr(13) Then LeituraLeitor(TxtRG.Text)
    End Sub

    ''' <summary>
    ''' Takes one scanned code. It needs a selected expedicao and the running state, and if
    ''' RegistraMov accepts the code it adds a row to C1F1.
    ''' </summary>
    Private Sub LeituraLeitor(ByVal eptBarcode As String)
        Dim Moving As Boolean
        If xIdExpedicao = 0 Then
            LblStatusEtiqueta.Text = "Selecionar um romaneio"
            TxtRG.SelectAll()
            TxtRG.Focus()
            Exit Sub
        End If
        If BtStart.Text = "Start" Then
            LblStatusEtiqueta.Text = "E necessario startar o sistema de romaneio"
            TxtRG.SelectAll()
            TxtRG.Focus()
            Exit Sub
        End If
        ' "NO READ" is the text received when a read fails. It stops the session the same way
        ' BtStart does and starts BackStop (with xAtrasoStop reset to 0) and BackRejeito, each
        ' only if that worker is not already busy. The block does not exit, so the same text still
        ' reaches RegistraMov below.
        If eptBarcode = "NO READ" Then
            If Not BackStop.IsBusy Then
                xAtrasoStop = 0
                BackStop.RunWorkerAsync()
            End If
            LblStatusEtiqueta.Text = "Codigo invalido"
            BtStart.Text = "Start"
            BtStart.BackColor = Color.Red
            RegistraLog("Log", "Producao", "Parou expedição Nro: " & TxtNumeroRom.Text & " Automatico No read", vUtente)
            If Not BackRejeito.IsBusy Then
                BackRejeito.RunWorkerAsync()
            End If

        End If

        ' RegistraMov decides whether the read counts, and only True adds a grid row. The row
        ' holds 0 in column 1, the time in column 2 and the code in column 3, and ShowCell scrolls
        ' it into view.
        Moving = RegistraMov(eptBarcode)
        If Moving = True Then
            C1F1.Rows.Add()
            C1F1(C1F1.Rows.Count - 1, 1) = 0
            C1F1(C1F1.Rows.Count - 1, 2) = Now
            C1F1(C1F1.Rows.Count - 1, 3) = eptBarcode
            C1F1.ShowCell(C1F1.Rows.Count - 1, 2)
        End If

        ' The box is emptied and focused so the next scan starts clean.
        TxtRG.Text = ""
        TxtRG.SelectAll()
        TxtRG.Focus()
    End Sub

    ''' <summary>
    ''' Deleting needs a selected expedicao, the stopped state, a vNivel of at least 4 and a Yes
    ''' answer. A refused attempt is still logged.
    ''' </summary>
    Private Sub BtExcluir_Click(sender As System.Object, e As System.EventArgs) Handles BtExcluir.Click

        Dim xOpcao As Integer
        Dim cnn As Connection
        Dim StrSql As String

        If xIdExpedicao <= 0 Then Exit Sub

        If BtStart.Text = "Stop" Then
            MsgBox("Parar a conferencia antes de excluir a expedicao", vbCritical + vbOKOnly)
            Exit Sub
        End If

        If vNivel < 4 Then
            RegistraLog("Excluir", "Cadastro", "Tentativa de exclusao de Romaneio: " & TxtNumeroRom.Text, vUtente)
            MsgBox("Usuario nao habilitado", vbCritical + vbOKOnly)
            Exit Sub
        End If
        xOpcao = MsgBox("Tem certeza?", vbCritical + vbYesNo)
        If xOpcao <> 6 Then
            Exit Sub
        End If
        RegistraLog("Excluir", "Cadastro", "Excluiu Numero Romaneio: " & TxtNumeroRom.Text, vUtente)
        cnn = New ConnectionClass
        cnn = ConectarDB()
        'Apaga
        Try
            ' The four statements run in one transaction, so any exception rolls all of them back.
            ' The sold items are first copied back to Estoque with Conferido set to 1 and then
            ' deleted from EstoqueVendido. Movements are removed before the expedicao row itself.
            cnn.BeginTrans()

            StrSql = "insert into Estoque (Etiqueta,IdLocale,IdProduto,DataHora,Peso,Conferido,IdPallet) select Etiqueta,IdLocale,IdProduto,DataHora,Peso,1 as Conferido,IdPallet from EstoqueVendido where idExpedicao = " & Str(xIdExpedicao)
            cnn.Execute((StrSql))

            StrSql = "delete from EstoqueVendido where idExpedicao = " & Str(xIdExpedicao)
            cnn.Execute((StrSql))

            StrSql = "delete from expedicaoMov where idExpedicao = " & Str(xIdExpedicao)
            cnn.Execute((StrSql))

            StrSql = "delete from expedicao where idExpedicao = " & Str(xIdExpedicao)
            cnn.Execute((StrSql))

            cnn.CommitTrans()

        Catch ex As Exception
            cnn.RollbackTrans()
            cnn.Close()
            cnn = Nothing
            MsgBox(ex.Message, vbCritical + vbOKOnly)
            Exit Sub
        End Try
        'fecha conexao
        cnn.Close()
        cnn = Nothing
        MsgBox("Excluido", vbInformation + vbOKOnly)
        Limpar()
        ' Limpar leaves the id untouched, so it is set to 0 here. Actions that need a selected
        ' expedicao then refuse to run.
        xIdExpedicao = 0

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If BtStart.Text = "Stop" Then
            MsgBox("Parar a conferencia antes de pesquisar outro romaneio", vbCritical + vbOKOnly)
            Exit Sub
        End If
        'Carrega a pesquisa
        vidExpedicaoSel = 0
        Dim Frm As New FrmRomaneios
        Frm.ShowDialog()
        If vidExpedicaoSel > 0 Then
            xIdExpedicao = vidExpedicaoSel
            CarregaDadosExpedicao(xIdExpedicao)
        End If

    End Sub

    ''' <summary>
    ''' Works in two steps like BtAdicionar. "Editar" unlocks GroupBox1 and saves the current ERP
    ''' code in xCodEditar, and "Salvar" checks the input and writes every column. A status Valor of
    ''' 4 counts as finalized: the user must confirm, must have vNivel 4 or higher, and the change
    ''' is logged.
    ''' </summary>
    Private Sub BtEditar_Click(sender As System.Object, e As System.EventArgs) Handles BtEditar.Click
        Dim cnn As Connection
        Dim Rst As Recordset
        Dim Strsql As String
        Dim xOpcao As Integer

        If BtEditar.Text = "Editar" Then
            If BtStart.Text = "Stop" Then
                MsgBox("Parar a conferencia antes de alterar a expedicao", vbCritical + vbOKOnly)
                Exit Sub
            End If
            If xIdExpedicao <= 0 Then
                MsgBox("Selecionar um romaneio", vbCritical + vbOKOnly)
                Exit Sub
            End If
            'Verifica se ja foi finalizada
            If CType(CbStatus.SelectedItem, CaricaCombo).Valor = 4 Then
                xOpcao = MsgBox("Expedicao finalizada, Tem certeza que quer modificar?", vbCritical + vbYesNo)
                If xOpcao <> 6 Then
                    Exit Sub
                End If
                If vNivel < 4 Then
                    MsgBox("Usuario nao habilitado", vbCritical + vbOKOnly)
                    Exit Sub
                End If
                RegistraLog("", "Expedicao", "Alteracao de Ordem de expedicao ja finalizada: " & Me.TxtNumeroRom.Text, vUtente)
            End If
            'Libera a Edição
            BtAdicionar.Enabled = False
            BtExcluir.Enabled = False
            GroupBox1.Enabled = True
            BtStart.Enabled = False
            xCodEditar = Me.TxtCodERP.Text

            BtEditar.Text = "Salvar"
        Else
            'Checa dados
            If Me.TxtNumeroRom.Text.Trim = "" Then
                MsgBox("Digitar Numero Romaneio", vbCritical + vbOKOnly)
                Exit Sub
            End If

            If xIdCliente = 0 Then
                MsgBox("Selecionar Cliente", vbCritical + vbOKOnly)
                Exit Sub
            End If

            cnn = New ConnectionClass
            Rst = New Recordset
            cnn = ConectarDB()

            'pesquisa codigoERP ja utilizado
            Strsql = "select idExpedicao from expedicao where CodigoERP = '" & DoubleApice(TxtCodERP.Text) & "' and CodigoERP <> '" & DoubleApice(Me.xCodEditar) & "'"
            Rst.Open((Strsql), cnn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
            If Rst.RecordCount > 0 Then
                Rst.Close()
                Rst = Nothing
                cnn.Close()
                cnn = Nothing
                MsgBox("Codigo ERP ja existente", vbCritical + vbOKOnly)
                TxtCodERP.SelectAll()
                TxtCodERP.Focus()
                Exit Sub
            Else
                Rst.Close()
                Rst = Nothing
            End If

            Strsql = "update expedicao set NumeroOrcamento = '" & DoubleApice(Me.TxtNumeroOrc.Text) & "',NumeroNFE = '" & DoubleApice(Me.TxtNFe.Text) & "',Cavalo = '" & DoubleApice(Me.TxtCavalo.Text) & "',Carreta = '" & DoubleApice(Me.TxtCarreta.Text) & "',Motorista = '" & DoubleApice(Me.TxtMotorista.Text) & "',Veiculo = '" & DoubleApice(Me.TxtVeiculo.Text) & "',MunicipioPlaca = '" & DoubleApice(Me.TxtMunicipioPlaca.Text) & "',DataPrevista = '" & Format(DtPrevista.Value, "yyyy-MM-dd HH:mm:ss") & "',CodigoERP = '" & DoubleApice(TxtCodERP.Text) & "',NumeroRomaneio = '" & DoubleApice(TxtNumeroRom.Text) & "',DataHora = '" & Format(DtData.Value, "yyyy-MM-dd HH:mm:ss") & "',idClientes =" & Str(xIdCliente) & ",idTransportador = " & Str(xIdTransportador) & ",idLocale = " & CType(CbLocale.SelectedItem, CaricaCombo).Valor & " where idExpedicao = " & Str(xIdExpedicao)
            cnn.Execute((Strsql))
            cnn.Close()
            cnn = Nothing

            BtEditar.Text = "Editar"

            BtAdicionar.Enabled = True
            BtExcluir.Enabled = True
            GroupBox1.Enabled = False
            BtStart.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Closing is refused while reading is active. Otherwise the socket is closed and the telnet
    ''' thread is aborted, each only if it exists.
    ''' </summary>
    Private Sub FrmExpedicao_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If BtStart.Text = "Stop" Then
            MsgBox("E necessario parar o servico para sair", vbCritical + vbOKOnly)
            e.Cancel = True
            Exit Sub
        End If

        If Not IsNothing(clientSocket) Then
            clientSocket.Close()
            clientSocket = Nothing
        End If

        If Not IsNothing(telnetThread) Then
            telnetThread.Abort()
            telnetThread = Nothing
        End If


    End Sub

    ''' <summary>
    ''' Characters build up in TxtSerial until a CRLF arrives. Then the carriage returns are removed
    ''' and Trim drops the remaining line feed, so "ABC1234" followed by CRLF becomes "ABC1234".
    ''' Clearing the box fires this handler again, but the empty text has no CRLF, so it returns at
    ''' once.
    ''' </summary>
    Private Sub TxtSerial_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtSerial.TextChanged
        Dim xBuscaPlaca As String
        Dim entrada As String = ""
        Dim s As String

        If TxtSerial.Text.Contains(vbCrLf) Then

            'Coleta o numero completo
            s = TxtSerial.Text.Replace(vbCr, "").Trim

            xBuscaPlaca = ""
            xBuscaPlaca = s
            TxtSerial.Text = ""
            CarregaPlaca(xBuscaPlaca)
        End If
    End Sub

End Class
