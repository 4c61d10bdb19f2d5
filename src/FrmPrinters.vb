' A Windows Forms dialog for keeping the rows of the printers table. CaricaPrinters fills ListBox1
' with the stored printers. Choosing an entry sets xIdPrinter, and CaricaDadosBalanca then loads
' that row into the fields. BtSalvar switches between edit mode and saving according to its
' caption. Adding, saving and deleting all write to the database and then reload the list. The
' xLoad flag is set around these reloads so that the selection handler does not load records
' partway through a rebind.
Imports System.Drawing.Printing

Public Class FrmPrinters

    ''' <summary>
    ''' While this is True, ListBox1_SelectedIndexChanged returns at once, so the selection changes
    ''' raised by rebinding the list do not load records.
    ''' </summary>
    Private xLoad As Boolean = False
    ''' <summary>
    ''' Id of the selected printer row, used by save, delete and the edit check; the placeholder
    ''' entry gives 0.
    ''' </summary>
    Private xIdPrinter As Integer

    Private Sub FrmBalancas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        xLoad = True
        ' The empty first item lets a record with no Windows printer show blank, and index 0
        ' selects it by default.
        CbPrinter1.Items.Add("")
        For n As Integer = 0 To PrinterSettings.InstalledPrinters.Count - 1
            Dim Printer_Name As String = PrinterSettings.InstalledPrinters.Item(n)
            CbPrinter1.Items.Add(Printer_Name)
        Next
        CbPrinter1.SelectedIndex = 0

        CaricaPrinters()

        xLoad = False

        ' CaricaPrinters has already selected index 0 while xLoad was set, so this may raise no
        ' change; the id is therefore read and the details loaded directly.
        ListBox1.SelectedIndex = 0
        xIdPrinter = CType(ListBox1.SelectedItem, CaricaCombo).Valor

        CaricaDadosBalanca(xIdPrinter)
    End Sub

    ''' <summary>
    ''' Both radio handlers test RbBalancaSerial, so whichever one fires, the serial group takes the
    ''' IP group's position when Serial is checked, and the IP group shows otherwise.
    ''' </summary>
    Private Sub RbBalancaSerial_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbBalancaSerial.CheckedChanged
        If RbBalancaSerial.Checked = True Then
            GroupSerial.Left = GroupIP.Left
            GroupSerial.Top = GroupIP.Top
            GroupSerial.Visible = True
            GroupIP.Visible = False
        Else
            GroupSerial.Visible = False
            GroupIP.Visible = True
        End If
    End Sub

    Private Sub RbBalancaIP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbBalancaIP.CheckedChanged
        If RbBalancaSerial.Checked = True Then
            GroupSerial.Left = GroupIP.Left
            GroupSerial.Top = GroupIP.Top
            GroupSerial.Visible = True
            GroupIP.Visible = False
        Else
            GroupSerial.Visible = False
            GroupIP.Visible = True
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds one CaricaCombo per row, with the id as value and "id - name" as text; for example,
    ''' id 3 and name Kitchen give "3 - Kitchen". A null id becomes 0 and a null name becomes empty.
    ''' With no rows, a single entry with value 0 is added, so index 0 is always valid.
    ''' </summary>
    Private Sub CaricaPrinters()
        Dim RsTemp As ADODB.Recordset
        Dim xSql As String

        Dim ListDestinatari As New ArrayList()

        Dim MyConn As ADODB.Connection
        MyConn = ConectarDB()
        RsTemp = New ADODB.Recordset

        xSql = "select idPrinter,Nome from printers order by idprinter"

        RsTemp.Open(xSql, MyConn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
        If RsTemp.RecordCount > 0 Then
            Do While Not RsTemp.EOF
                ListDestinatari.Add(New CaricaCombo(IIf(IsDBNull(RsTemp.Fields("idprinter").Value), 0, RsTemp.Fields("idprinter").Value),
                                               IIf(IsDBNull(RsTemp.Fields("idprinter").Value), 0, RsTemp.Fields("idprinter").Value) & " - " & IIf(IsDBNull(RsTemp.Fields("nome").Value), "", RsTemp.Fields("nome").Value)))

                RsTemp.MoveNext() 'Avanza il record
            Loop
        Else
            ListDestinatari.Add(New CaricaCombo(0, "Adicionar uma impressora"))
        End If
        RsTemp.Close()
        RsTemp = Nothing
        MyConn.Close()
        MyConn = Nothing

        ' The display and value members are set before DataSource so the binding uses them from
        ' the start; the list is a plain ArrayList filled after the connection closed.
        Me.ListBox1.DisplayMember = "Descrizione"
        Me.ListBox1.ValueMember = "Valor"
        Me.ListBox1.DataSource = ListDestinatari

        Me.ListBox1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Inserts a row holding only tipoPrinter 'Rede' and lets the database assign the id. The list
    ''' is then reloaded and its last entry, the highest id because of the ordering, is selected.
    ''' </summary>
    Private Sub AddBalanca()
        Dim MyConn As ADODB.Connection
        Dim xSql As String

        MyConn = ConectarDB()
        xSql = "insert into printers (tipoPrinter) values ('Rede')"
        MyConn.Execute(xSql)
        MyConn.Close()
        MyConn = Nothing

        xLoad = True
        CaricaPrinters()
        xLoad = False
        ' xLoad is already cleared here, so this selection change runs the handler, which loads
        ' the new row's fields.
        Me.ListBox1.SelectedIndex = Me.ListBox1.Items.Count - 1
        xIdPrinter = CType(ListBox1.SelectedItem, CaricaCombo).Valor
    End Sub

    ''' <summary>
    ''' The caption drives the behaviour: "Editar" unlocks the panel and locks the list, while any
    ''' other caption validates the fields and writes the row.
    ''' </summary>
    Private Sub BtSalvar_Click(sender As Object, e As EventArgs) Handles BtSalvar.Click
        Dim xIndex As Integer
        Dim MyConn As ADODB.Connection
        Dim xSql As String

        If BtSalvar.Text = "Editar" Then
            If xIdPrinter = 0 Then
                MsgBox("Selecionar uma impressora", vbCritical)
                Exit Sub
            Else
                Me.Panel1.Enabled = True
                TxtNotas.Enabled = True
                Me.ListBox1.Enabled = False
                Me.BtSalvar.Text = "Salvar"

                TxtNome.SelectAll()
                TxtNome.Focus()
            End If
        Else
            If TxtNome.Text = "" Then
                MsgBox("Digitar um nome para a impressora", vbCritical)
                TxtNome.Focus()
                Exit Sub
            End If

            ' IP and port are required only for the network type; a Windows printer skips these
            ' checks.
            If RbBalancaIP.Checked = True Then
                If TxtIpBalanca.Text = "" Then
                    MsgBox("Digitar um IP", vbCritical)
                    TxtIpBalanca.Focus()
                    Exit Sub
                End If
                If TxtPortaBalanca.Text = "" Then
                    MsgBox("Digitar uma porta", vbCritical)
                    TxtPortaBalanca.Focus()
                    Exit Sub
                End If
                If Not IsNumeric(TxtPortaBalanca.Text) Then
                    MsgBox("Digitar somente numeros", vbCritical)
                    Exit Sub
                End If
            End If

            ' The index is kept because the reload resets the selection to the first entry.
            xIndex = Me.ListBox1.SelectedIndex

            MyConn = ConectarDB()

            ' Porta is written unquoted as a number. Str(Val("9100")) gives " 9100" with a leading
            ' space, and an empty box gives 0. TipoPrinter is "Rede" or "Windows", the value
            ' CaricaDadosBalanca tests when reading the row back.
            xSql = "update printers set nome = '" + DoubleApice(TxtNome.Text) + "',Tipo = '" + DoubleApice(CbTipoBalanca.Text) + "',Notas = '" + DoubleApice(TxtNotas.Text) + "',TipoPrinter = '" & IIf(RbBalancaIP.Checked, "Rede", "Windows") & "',IP = '" & DoubleApice(TxtIpBalanca.Text) & "',Porta = " & IIf(TxtPortaBalanca.Text = "", "0", Str(Val(TxtPortaBalanca.Text))) & ",PrinterWindows = '" & DoubleApice(CbPrinter1.Text) & "' where idPrinter = " & Str(xIdPrinter)
            MyConn.Execute(xSql)
            MyConn.Close()
            MyConn = Nothing

            Me.Panel1.Enabled = False
            TxtNotas.Enabled = False
            Me.ListBox1.Enabled = True
            Me.BtSalvar.Text = "Editar"

            xLoad = True
            CaricaPrinters()
            xLoad = False
            ' Restores the earlier selection; when the index actually changes, the handler reloads
            ' that record's fields.
            Me.ListBox1.SelectedIndex = xIndex
        End If
    End Sub

    ''' <summary>
    ''' Copies the row's columns into the controls, with nulls shown as empty. Any tipoPrinter other
    ''' than "Rede", null included, checks the Serial radio. When no row matches, such as the
    ''' placeholder id 0, every field is cleared and the network type is checked.
    ''' </summary>
    Private Sub CaricaDadosBalanca(ByVal eptprinter As Integer)
        Dim RsTemp As ADODB.Recordset
        Dim xSql As String
        Dim MyConn As ADODB.Connection
        MyConn = ConectarDB()

        RsTemp = New ADODB.Recordset

        xSql = "select * from printers where idprinter = " + Str(eptprinter)

        RsTemp.Open(xSql, MyConn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)

        If RsTemp.RecordCount > 0 Then
            TxtNome.Text = IIf(IsDBNull(RsTemp.Fields("nome").Value), "", RsTemp.Fields("nome").Value)

            CbTipoBalanca.Text = IIf(IsDBNull(RsTemp.Fields("tipo").Value), "", RsTemp.Fields("tipo").Value)
            If IIf(IsDBNull(RsTemp.Fields("tipoPrinter").Value), "", RsTemp.Fields("tipoPrinter").Value) = "Rede" Then
                RbBalancaIP.Checked = True
                RbBalancaSerial.Checked = False
            Else
                RbBalancaIP.Checked = False
                RbBalancaSerial.Checked = True
            End If

            TxtIpBalanca.Text = IIf(IsDBNull(RsTemp.Fields("ip").Value), "", RsTemp.Fields("ip").Value)
            TxtPortaBalanca.Text = IIf(IsDBNull(RsTemp.Fields("porta").Value), "", RsTemp.Fields("porta").Value)

            TxtNotas.Text = IIf(IsDBNull(RsTemp.Fields("notas").Value), "", RsTemp.Fields("notas").Value)
            CbPrinter1.Text = IIf(IsDBNull(RsTemp.Fields("PrinterWindows").Value), "", RsTemp.Fields("PrinterWindows").Value)

        Else
            TxtNome.Text = ""
            CbTipoBalanca.Text = ""
            RbBalancaIP.Checked = True
            RbBalancaSerial.Checked = False
            TxtIpBalanca.Text = ""
            TxtPortaBalanca.Text = ""
            TxtNotas.Text = ""
            CbPrinter1.Text = ""
        End If

        RsTemp.Close()
        RsTemp = Nothing
        MyConn.Close()
        MyConn = Nothing
    End Sub
    Private Sub C1F1_RegionChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' After the insert, BtSalvar_Click is called directly; when the caption is "Editar", the new
    ''' printer opens straight into edit mode.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        AddBalanca()
        BtSalvar_Click(Nothing, Nothing)
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        If xLoad Then
            Exit Sub
        End If

        xIdPrinter = CType(ListBox1.SelectedItem, CaricaCombo).Valor

        CaricaDadosBalanca(xIdPrinter)
    End Sub

    ''' <summary>
    ''' Refuses ids of 0 or below, then looks in OpcoesForm for a row whose idPrinter1 or idPrinter2
    ''' points at this printer; for example, id 5 tests idPrinter1 = 5 OR idPrinter2 = 5. SQL Server
    ''' limits the query with TOP 1, and the other database types use LIMIT 1.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim MyConn As ADODB.Connection
        Dim RsTemp As ADODB.Recordset
        Dim xSql As String

        If xIdPrinter <= 0 Then
            MsgBox("Selecionar uma impressora", vbCritical)
            Exit Sub
        End If
        MyConn = ConectarDB()

        RsTemp = New ADODB.Recordset

        If vDataBaseTipo = "MySQL" Then
            xSql = "select idOpcoesForm from OpcoesForm where idPrinter1 = " + Str(xIdPrinter) + " OR  idPrinter2 = " + Str(xIdPrinter) + " limit 1"
        Else
            If vDataBaseTipo = "SQLServer" Then
                xSql = "select top 1 idOpcoesForm from OpcoesForm where idPrinter1 = " + Str(xIdPrinter) + " OR  idPrinter2 = " + Str(xIdPrinter) + " "
            Else
                xSql = "select idOpcoesForm from OpcoesForm where idPrinter1  = " + Str(xIdPrinter) + " OR  idPrinter2 = " + Str(xIdPrinter) + " limit 1"
            End If

        End If

        RsTemp.Open(xSql, MyConn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)

        ' When the printer is referenced, the recordset and connection are closed and nothing is
        ' deleted.
        If RsTemp.RecordCount > 0 Then
            RsTemp.Close()
            RsTemp = Nothing
            MyConn.Close()
            MyConn = Nothing
            MsgBox("Impossivel excluir impressora em uso na linha", vbCritical)
            Exit Sub
        End If

        RsTemp.Close()
        RsTemp = Nothing

        xSql = "delete from printers where idPrinter = " + Str(xIdPrinter)

        MyConn.Execute(xSql)
        MyConn.Close()
        MyConn = Nothing

        ' The reload runs without xLoad, so the selection change made inside CaricaPrinters can
        ' reach the handler and load the first entry.
        CaricaPrinters()

    End Sub
End Class
