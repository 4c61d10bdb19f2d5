' Edits the terminal configuration rows of the OpcoesForm table through ADO, and each database
' routine opens its own connection via ConectarDB and closes it before returning. On load the
' lookup combos are filled first, from LinhaProd, Leitores, Balancas, Printers and etiquetas plus
' fixed lists of outputs and sensors. Only then is the first terminal's row copied into the
' controls, because matching a stored id needs those combo lists in place. Selecting a terminal in
' ListBox1 reloads its row, and BtSalvar toggles between entering edit mode and writing every
' control back with one UPDATE. The xLoad flag stops list rebinding from triggering reloads, and
' xIdOpcoesForm carries the id that save and delete act on.
Imports ADODB

Public Class FrmTerminais
    ''' <summary>
    ''' True while ListBox1 is being rebound; ListBox1_SelectedIndexChanged returns early while it
    ''' is set, so binding the list does not run CaricaDadosTerminal for intermediate selections.
    ''' </summary>
    Private xLoad As Boolean
    ''' <summary>
    ''' Id of the terminal row currently shown, taken from the Valor of ListBox1's selected item.
    ''' BtSalvar_Click updates the row with this id and Button4_Click deletes it, while 0 (the
    ''' placeholder entry) blocks both.
    ''' </summary>
    Private xIdOpcoesForm As Int32

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    ''' <summary>
    ''' Order matters here: every lookup list is bound before CaricaDadosTerminal runs, because it
    ''' chooses combo entries by matching stored values against the bound items.
    ''' </summary>
    Private Sub FrmTerminais_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        xLoad = True
        CaricaTerminais()
        CaricaLinhaProd()
        CaricaLeitores()
        CaricaBalancas()
        CaricaPrinters()
        CaricaSensores()
        CaricaSaidas()
        CarregaEtiquetas()

        xLoad = False
        ' CaricaTerminais already set index 0 while xLoad was True, so setting 0 again need not
        ' raise SelectedIndexChanged. The id is therefore read and the details loaded explicitly.
        ' With an empty table the placeholder gives id 0, and when no row has that id the default
        ' branch fills the controls.
        Me.ListBox1.SelectedIndex = 0
        xIdOpcoesForm = CType(Me.ListBox1.SelectedItem, CaricaCombo).Valor
        CaricaDadosTerminal(xIdOpcoesForm)
    End Sub
    ''' <summary>
    ''' Copies one OpcoesForm row into the controls. Nulls become "" for text, 0 for numbers and
    ''' unchecked for flags. Stored numbers must lie within each NumericUpDown's Minimum and
    ''' Maximum, since setting Value outside that range throws. When no row matches, the Else branch
    ''' puts fixed defaults in place.
    ''' </summary>
    Private Sub CaricaDadosTerminal(ByVal eptTerminal As Integer)
        Dim ConnDB As Connection
        Dim xRec As Recordset
        Dim xSql As String
        Dim xI As Int32
        Dim xSaidaStart As String
        Dim xSaidaSinalizador As String

        ConnDB = ConectarDB()
        xRec = New Recordset

        xSql = "select * from opcoesForm where idOpcoesForm = " & Str(eptTerminal)
        ' A keyset cursor is used so RecordCount reports the real count; a forward-only cursor
        ' would report -1 and the test below would fall into the default branch.
        xRec.Open(xSql, ConnDB, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        If xRec.RecordCount > 0 Then
            Me.TxtNome.Text = IIf(IsDBNull(xRec.Fields("nome").Value), "", xRec.Fields("nome").Value)
            Me.TxtDescricao.Text = IIf(IsDBNull(xRec.Fields("Texto").Value), "", xRec.Fields("Texto").Value)
            Me.TxtTerminal.Text = IIf(IsDBNull(xRec.Fields("Terminal").Value), "", xRec.Fields("Terminal").Value)
            Me.CbTipoProducao.Text = IIf(IsDBNull(xRec.Fields("TipoProducao").Value), "", xRec.Fields("TipoProducao").Value)
            Me.CbTrigger.Text = IIf(IsDBNull(xRec.Fields("SinalTrigger").Value), "", xRec.Fields("SinalTrigger").Value)
            ' Flag columns count as set only when they equal 1; any other value, including null,
            ' leaves the box unchecked. ConfereRG and ControlaPeso below follow the same rule.
            If IIf(IsDBNull(xRec.Fields("IsBalancaIntermitente").Value), 0, xRec.Fields("IsBalancaIntermitente").Value) = 1 Then
                Me.CkIntermitente.Checked = True
            Else
                Me.CkIntermitente.Checked = False
            End If

            Me.NumMonitor.Value = IIf(IsDBNull(xRec.Fields("MonitorExterno").Value), 0, xRec.Fields("MonitorExterno").Value)
            Me.NumSaidaRej.Value = IIf(IsDBNull(xRec.Fields("SaidaRejeito").Value), 0, xRec.Fields("SaidaRejeito").Value)
            Me.NumAtrasoRej.Value = IIf(IsDBNull(xRec.Fields("AtrasoRejeito").Value), 0, xRec.Fields("AtrasoRejeito").Value)
            Me.NumTempoRej.Value = IIf(IsDBNull(xRec.Fields("TempoRejeito").Value), 0, xRec.Fields("TempoRejeito").Value)
            Me.NumTempoBigBag.Value = IIf(IsDBNull(xRec.Fields("TempoBigBag").Value), 0, xRec.Fields("TempoBigBag").Value)
            Me.NumDivisorBigBag.Value = IIf(IsDBNull(xRec.Fields("DivisorBag").Value), 0, xRec.Fields("DivisorBag").Value)
            Me.NumDivisor50Kg.Value = IIf(IsDBNull(xRec.Fields("DivisorBalanca50KG").Value), 0, xRec.Fields("DivisorBalanca50KG").Value)
            Me.NumAtrasoBigBag.Value = IIf(IsDBNull(xRec.Fields("AtrasoBigBag").Value), 0, xRec.Fields("AtrasoBigBag").Value)
            Me.NumAtrasoSinalizador.Value = IIf(IsDBNull(xRec.Fields("AtrasoSinalizador").Value), 0, xRec.Fields("AtrasoSinalizador").Value)
            Me.NumTempoSinalizador.Value = IIf(IsDBNull(xRec.Fields("TempoSinalizador").Value), 0, xRec.Fields("TempoSinalizador").Value)
            xSaidaStart = IIf(IsDBNull(xRec.Fields("SaidaAtiva").Value), "", xRec.Fields("SaidaAtiva").Value)
            ' A stored port of 0 or null is shown as 1 for an existing row; a missing row instead
            ' gets 55002 in the Else branch.
            If IIf(IsDBNull(xRec.Fields("PortaServerLeitores").Value), 0, xRec.Fields("PortaServerLeitores").Value) = 0 Then
                Me.NumPortaServerLEitores.Value = 1
            Else
                Me.NumPortaServerLEitores.Value = IIf(IsDBNull(xRec.Fields("PortaServerLeitores").Value), 0, xRec.Fields("PortaServerLeitores").Value)
            End If
            xSaidaSinalizador = IIf(IsDBNull(xRec.Fields("SaidaSinalizador").Value), "", xRec.Fields("SaidaSinalizador").Value)

            If IIf(IsDBNull(xRec.Fields("IsConfereRG").Value), 0, xRec.Fields("IsConfereRG").Value) = 1 Then
                Me.CkConfereRG.Checked = True
            Else
                Me.CkConfereRG.Checked = False
            End If

            If IIf(IsDBNull(xRec.Fields("IsControlaPeso").Value), 0, xRec.Fields("IsControlaPeso").Value) = 1 Then
                Me.CkControlaPeso.Checked = True
            Else
                Me.CkControlaPeso.Checked = False
            End If
            ' Each loop below selects the combo item whose Valor equals the stored value by
            ' stepping SelectedIndex through the list. A mismatch resets to 0 before the next
            ' index is tried, so an unmatched value leaves the first entry selected. Example:
            ' SaidaAtiva "C" is found at index 3 after indices 0, 1 and 2 fail.
            For xI = 0 To Me.CbSaidaStart.Items.Count - 1
                Me.CbSaidaStart.SelectedIndex = xI
                If CType(Me.CbSaidaStart.SelectedItem, CaricaCombo).Valor = xSaidaStart Then
                    Exit For
                Else
                    Me.CbSaidaStart.SelectedIndex = 0
                End If
            Next

            For xI = 0 To Me.CbSaidaSinalizador.Items.Count - 1
                Me.CbSaidaSinalizador.SelectedIndex = xI
                If CType(Me.CbSaidaSinalizador.SelectedItem, CaricaCombo).Valor = xSaidaSinalizador Then
                    Exit For
                Else
                    Me.CbSaidaSinalizador.SelectedIndex = 0
                End If
            Next
            For xI = 0 To Me.CbLinhaProd.Items.Count - 1
                Me.CbLinhaProd.SelectedIndex = xI
                ' A null id is compared as 0, which is the Valor of each lookup's placeholder
                ' entry, so a null id stops on the placeholder at index 0.
                If CType(Me.CbLinhaProd.SelectedItem, CaricaCombo).Valor = IIf(IsDBNull(xRec.Fields("idLinhaProd").Value), 0, xRec.Fields("idLinhaProd").Value) Then
                    Exit For
                Else
                    Me.CbLinhaProd.SelectedIndex = 0
                End If
            Next
            For xI = 0 To Me.CbSensor.Items.Count - 1
                Me.CbSensor.SelectedIndex = xI
                If CType(Me.CbSensor.SelectedItem, CaricaCombo).Valor = IIf(IsDBNull(xRec.Fields("SensorPresenca").Value), 0, xRec.Fields("SensorPresenca").Value) Then
                    Exit For
                Else
                    Me.CbSensor.SelectedIndex = 0
                End If
            Next
            For xI = 0 To Me.CbPrinter1.Items.Count - 1
                Me.CbPrinter1.SelectedIndex = xI
                If CType(Me.CbPrinter1.SelectedItem, CaricaCombo).Valor = IIf(IsDBNull(xRec.Fields("idPrinter1").Value), 0, xRec.Fields("idPrinter1").Value) Then
                    Exit For
                Else
                    Me.CbPrinter1.SelectedIndex = 0
                End If
            Next
            For xI = 0 To Me.CbPrinter2.Items.Count - 1
                Me.CbPrinter2.SelectedIndex = xI
                If CType(Me.CbPrinter2.SelectedItem, CaricaCombo).Valor = IIf(IsDBNull(xRec.Fields("idPrinter2").Value), 0, xRec.Fields("idPrinter2").Value) Then
                    Exit For
                Else
                    Me.CbPrinter2.SelectedIndex = 0
                End If
            Next
            For xI = 0 To Me.CbPrinterPallet.Items.Count - 1
                Me.CbPrinterPallet.SelectedIndex = xI
                If CType(Me.CbPrinterPallet.SelectedItem, CaricaCombo).Valor = IIf(IsDBNull(xRec.Fields("idPrinterPallet").Value), 0, xRec.Fields("idPrinterPallet").Value) Then
                    Exit For
                Else
                    Me.CbPrinterPallet.SelectedIndex = 0
                End If
            Next
            For xI = 0 To Me.CbBalanca.Items.Count - 1
                Me.CbBalanca.SelectedIndex = xI
                If CType(Me.CbBalanca.SelectedItem, CaricaCombo).Valor = IIf(IsDBNull(xRec.Fields("idBalanca").Value), 0, xRec.Fields("idBalanca").Value) Then
                    Exit For
                Else
                    Me.CbBalanca.SelectedIndex = 0
                End If
            Next
            For xI = 0 To Me.CbLeitor1.Items.Count - 1
                Me.CbLeitor1.SelectedIndex = xI
                If CType(Me.CbLeitor1.SelectedItem, CaricaCombo).Valor = IIf(IsDBNull(xRec.Fields("idLeitor1").Value), 0, xRec.Fields("idLeitor1").Value) Then
                    Exit For
                Else
                    Me.CbLeitor1.SelectedIndex = 0
                End If
            Next
            For xI = 0 To Me.CbLeitor2.Items.Count - 1
                Me.CbLeitor2.SelectedIndex = xI
                If CType(Me.CbLeitor2.SelectedItem, CaricaCombo).Valor = IIf(IsDBNull(xRec.Fields("idLeitor2").Value), 0, xRec.Fields("idLeitor2").Value) Then
                    Exit For
                Else
                    Me.CbLeitor2.SelectedIndex = 0
                End If
            Next

            For xI = 0 To Me.CbEtiqueta.Items.Count - 1
                Me.CbEtiqueta.SelectedIndex = xI
                If CType(Me.CbEtiqueta.SelectedItem, CaricaCombo).Valor = IIf(IsDBNull(xRec.Fields("idEtiquetaErro").Value), 0, xRec.Fields("idEtiquetaErro").Value) Then
                    Exit For
                Else
                    Me.CbEtiqueta.SelectedIndex = 0
                End If
            Next

        Else
            ' Defaults for an id with no row, for instance the placeholder id 0: blank texts,
            ' zeroed numbers, unchecked flags and combos on their first entry. CbSensor.Text "0"
            ' matches the description of its first item.
            Me.TxtNome.Text = ""
            Me.TxtDescricao.Text = ""
            Me.TxtTerminal.Text = ""
            Me.NumMonitor.Value = 0
            Me.NumSaidaRej.Value = 0
            Me.NumAtrasoRej.Value = 0
            Me.NumTempoRej.Value = 0
            Me.NumAtrasoBigBag.Value = 0
            Me.NumTempoBigBag.Value = 0
            Me.NumDivisorBigBag.Value = 0
            Me.NumDivisor50Kg.Value = 0
            Me.CkIntermitente.Checked = False
            Me.CbBalanca.SelectedIndex = 0
            Me.CbLeitor1.SelectedIndex = 0
            Me.CbLeitor2.SelectedIndex = 0
            Me.CbPrinter1.SelectedIndex = 0
            Me.CbPrinter2.SelectedIndex = 0
            Me.CbPrinterPallet.SelectedIndex = 0
            Me.CbTipoProducao.Text = ""
            Me.CbSensor.Text = "0"
            Me.CkConfereRG.Checked = False
            Me.CkControlaPeso.Checked = False
            Me.CbSaidaStart.SelectedIndex = 0
            Me.CbSaidaSinalizador.SelectedIndex = 0
            Me.CbEtiqueta.SelectedIndex = 0
            Me.NumPortaServerLEitores.Value = 55002
        End If
        xRec.Close()
        xRec = Nothing
        ConnDB.Close()
        ConnDB = Nothing

    End Sub

    ''' <summary>
    ''' Builds the two output lists. They hold "" for no output plus the letters "A" through "O" for
    ''' outputs 01 to 15, and the letter is the text stored in SaidaAtiva or SaidaSinalizador. Each
    ''' combo gets its own ArrayList because two controls bound to one list object share a single
    ''' position in the form's BindingContext, so choosing in one would move the other.
    ''' </summary>
    Private Sub CaricaSaidas()
        Dim xCol As ArrayList = New ArrayList
        Dim xCol1 As ArrayList = New ArrayList

        xCol.Add(New CaricaCombo("", "Sem Saida"))
        xCol.Add(New CaricaCombo("A", "Saida 01"))
        xCol.Add(New CaricaCombo("B", "Saida 02"))
        xCol.Add(New CaricaCombo("C", "Saida 03"))
        xCol.Add(New CaricaCombo("D", "Saida 04"))
        xCol.Add(New CaricaCombo("E", "Saida 05"))
        xCol.Add(New CaricaCombo("F", "Saida 06"))
        xCol.Add(New CaricaCombo("G", "Saida 07"))
        xCol.Add(New CaricaCombo("H", "Saida 08"))
        xCol.Add(New CaricaCombo("I", "Saida 09"))
        xCol.Add(New CaricaCombo("J", "Saida 10"))
        xCol.Add(New CaricaCombo("K", "Saida 11"))
        xCol.Add(New CaricaCombo("L", "Saida 12"))
        xCol.Add(New CaricaCombo("M", "Saida 13"))
        xCol.Add(New CaricaCombo("N", "Saida 14"))
        xCol.Add(New CaricaCombo("O", "Saida 15"))

        xCol1.Add(New CaricaCombo("", "Sem Saida"))
        xCol1.Add(New CaricaCombo("A", "Saida 01"))
        xCol1.Add(New CaricaCombo("B", "Saida 02"))
        xCol1.Add(New CaricaCombo("C", "Saida 03"))
        xCol1.Add(New CaricaCombo("D", "Saida 04"))
        xCol1.Add(New CaricaCombo("E", "Saida 05"))
        xCol1.Add(New CaricaCombo("F", "Saida 06"))
        xCol1.Add(New CaricaCombo("G", "Saida 07"))
        xCol1.Add(New CaricaCombo("H", "Saida 08"))
        xCol1.Add(New CaricaCombo("I", "Saida 09"))
        xCol1.Add(New CaricaCombo("J", "Saida 10"))
        xCol1.Add(New CaricaCombo("K", "Saida 11"))
        xCol1.Add(New CaricaCombo("L", "Saida 12"))
        xCol1.Add(New CaricaCombo("M", "Saida 13"))
        xCol1.Add(New CaricaCombo("N", "Saida 14"))
        xCol1.Add(New CaricaCombo("O", "Saida 15"))

        Me.CbSaidaStart.DisplayMember = "Descrizione"
        Me.CbSaidaStart.ValueMember = "Valor"
        Me.CbSaidaStart.DataSource = xCol
        Me.CbSaidaStart.SelectedIndex = 0

        Me.CbSaidaSinalizador.DisplayMember = "Descrizione"
        Me.CbSaidaSinalizador.ValueMember = "Valor"
        Me.CbSaidaSinalizador.DataSource = xCol1
        Me.CbSaidaSinalizador.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Sensor choices are value 0 shown as "0", followed by 4 to 16 shown with two digits ("04" to
    ''' "16"), 14 entries in all; values 1 to 3 are not offered.
    ''' </summary>
    Private Sub CaricaSensores()
        Dim xCol As ArrayList = New ArrayList
        Dim xI As Int32
        Dim xDesc As String = "0"

        xCol.Add(New CaricaCombo(0, xDesc))
        For xI = 4 To 16
            xDesc = Format(xI, "00")
            xCol.Add(New CaricaCombo(xI, xDesc))
        Next

        Me.CbSensor.DisplayMember = "Descrizione"
        Me.CbSensor.ValueMember = "Valor"
        Me.CbSensor.DataSource = xCol
        Me.CbSensor.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Fills CbLinhaProd with a value-0 "SELECIONAR LINHA" entry followed by every line sorted by
    ''' name. It is called again after a line is added or deleted, which rebinds the list and puts
    ''' the selection back on the placeholder.
    ''' </summary>
    Private Sub CaricaLinhaProd()
        Dim xCol As ArrayList = New ArrayList
        Dim xRec As Recordset
        Dim xSql As String
        Dim xTxt As String
        Dim ConnDB As Connection

        ConnDB = ConectarDB()

        xSql = "select idLinhaProd,Linha from LinhaProd order by Linha"
        xRec = New Recordset
        xRec.Open(xSql, ConnDB, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)

        xCol.Add(New CaricaCombo(0, "SELECIONAR LINHA"))

        If xRec.RecordCount > 0 Then
            While Not xRec.EOF
                xTxt = IIf(IsDBNull(xRec.Fields("Linha").Value), "", xRec.Fields("Linha").Value)
                xCol.Add(New CaricaCombo(xRec.Fields("idLinhaProd").Value, xTxt))
                xRec.MoveNext()
            End While
        End If
        ConnDB.Close()
        ConnDB = Nothing

        Me.CbLinhaProd.DisplayMember = "Descrizione"
        Me.CbLinhaProd.ValueMember = "Valor"
        Me.CbLinhaProd.DataSource = xCol
        Me.CbLinhaProd.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Fills ListBox1 with one entry per OpcoesForm row in id order, shown as "id - Texto"; for
    ''' example, id 3 with Texto "Linha 1" shows "3 - Linha 1". A null id becomes 0 and a null Texto
    ''' an empty string. An empty table yields a single value-0 "Adicionar um terminal" entry, which
    ''' the id checks in BtSalvar_Click and Button4_Click treat as no terminal.
    ''' </summary>
    Private Sub CaricaTerminais()
        Dim xCol As ArrayList = New ArrayList
        Dim xRec As Recordset
        Dim xSql As String
        Dim ConnDB As Connection

        ConnDB = ConectarDB()

        xSql = "select idOpcoesForm,Texto from OpcoesForm order by idOpcoesForm"
        xRec = New Recordset
        xRec.Open(xSql, ConnDB, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)

        If xRec.RecordCount > 0 Then
            While Not xRec.EOF
                xCol.Add(New CaricaCombo(IIf(IsDBNull((xRec.Fields("idOpcoesForm").Value)), 0, xRec.Fields("idOpcoesForm").Value), _
                                          IIf(IsDBNull((xRec.Fields("idOpcoesForm").Value)), 0, xRec.Fields("idOpcoesForm").Value) & " - " & IIf(IsDBNull(xRec.Fields("Texto").Value), "", xRec.Fields("Texto").Value)))
                xRec.MoveNext()
            End While
        Else
            xCol.Add(New CaricaCombo(0, "Adicionar um terminal"))
        End If
        xRec.Close()
        xRec = Nothing
        ConnDB.Close()
        ConnDB = Nothing

        Me.ListBox1.DisplayMember = "Descrizione"
        Me.ListBox1.ValueMember = "Valor"
        Me.ListBox1.DataSource = xCol
        ' When xLoad is False, as in Button4_Click, rebinding and this assignment can raise
        ' SelectedIndexChanged and load the selected terminal. The other callers set xLoad around
        ' the call to avoid that.
        Me.ListBox1.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Scale list: a value-0 "Balança não presente" entry, then each Balancas row as "id - nome" in
    ''' id order.
    ''' </summary>
    Private Sub CaricaBalancas()
        Dim xCol As ArrayList = New ArrayList
        Dim xRec As Recordset
        Dim xSql As String
        Dim ConnDB As Connection

        ConnDB = ConectarDB()

        xSql = "select idBalanca,Nome from Balancas order by idBalanca"
        xRec = New Recordset
        xRec.Open(xSql, ConnDB, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        xCol.Add(New CaricaCombo(0, "Balança não presente"))
        If xRec.RecordCount > 0 Then
            While Not xRec.EOF
                xCol.Add(New CaricaCombo(IIf(IsDBNull((xRec.Fields("idBalanca").Value)), 0, xRec.Fields("idBalanca").Value), _
                                        IIf(IsDBNull((xRec.Fields("idBalanca").Value)), 0, xRec.Fields("idBalanca").Value) & " - " & IIf(IsDBNull(xRec.Fields("nome").Value), "", xRec.Fields("nome").Value)))
                xRec.MoveNext()
            End While
        End If
        xRec.Close()
        xRec = Nothing
        ConnDB.Close()
        ConnDB = Nothing

        Me.CbBalanca.DisplayMember = "Descrizione"
        Me.CbBalanca.ValueMember = "Valor"
        Me.CbBalanca.DataSource = xCol
        Me.CbBalanca.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Readers are read once but added to two lists, one for CbLeitor1 and one for CbLeitor2, so
    ''' the two combos keep independent selections. Both lists start with a value-0 placeholder.
    ''' </summary>
    Private Sub CaricaLeitores()
        Dim xCol As ArrayList = New ArrayList
        Dim xCol1 As ArrayList = New ArrayList
        Dim xRec As Recordset
        Dim xSql As String
        Dim ConnDB As Connection

        ConnDB = ConectarDB()

        xSql = "select idLeitor,Nome from Leitores order by idLeitor"
        xRec = New Recordset
        xRec.Open(xSql, ConnDB, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        xCol.Add(New CaricaCombo(0, "Adicionar um leitor"))
        xCol1.Add(New CaricaCombo(0, "Adicionar um leitor"))

        If xRec.RecordCount > 0 Then
            While Not xRec.EOF
                xCol1.Add(New CaricaCombo(IIf(IsDBNull((xRec.Fields("idLeitor").Value)), 0, xRec.Fields("idLeitor").Value), _
                                        IIf(IsDBNull((xRec.Fields("idLeitor").Value)), 0, xRec.Fields("idLeitor").Value) & " - " & IIf(IsDBNull(xRec.Fields("nome").Value), "", xRec.Fields("nome").Value)))
                xCol.Add(New CaricaCombo(IIf(IsDBNull((xRec.Fields("idLeitor").Value)), 0, xRec.Fields("idLeitor").Value), _
                                         IIf(IsDBNull((xRec.Fields("idLeitor").Value)), 0, xRec.Fields("idLeitor").Value) & " - " & IIf(IsDBNull(xRec.Fields("nome").Value), "", xRec.Fields("nome").Value)))
                xRec.MoveNext()
            End While
        End If
        xRec.Close()
        xRec = Nothing
        ConnDB.Close()
        ConnDB = Nothing

        Me.CbLeitor1.DisplayMember = "Descrizione"
        Me.CbLeitor1.ValueMember = "Valor"
        Me.CbLeitor1.DataSource = xCol
        Me.CbLeitor1.SelectedIndex = 0

        Me.CbLeitor2.DisplayMember = "Descrizione"
        Me.CbLeitor2.ValueMember = "Valor"
        Me.CbLeitor2.DataSource = xCol1
        Me.CbLeitor2.SelectedIndex = 0


    End Sub

    ''' <summary>
    ''' Same pattern for the three printer combos: each gets its own copy of the list, so each can
    ''' point at a different printer or at the value-0 placeholder.
    ''' </summary>
    Private Sub CaricaPrinters()
        Dim xCol As ArrayList = New ArrayList
        Dim xCol1 As ArrayList = New ArrayList
        Dim xCol2 As ArrayList = New ArrayList
        Dim xRec As Recordset
        Dim xSql As String
        Dim ConnDB As Connection

        ConnDB = ConectarDB()

        xSql = "select idPrinter,Nome from Printers order by idPrinter"
        xRec = New Recordset
        xRec.Open(xSql, ConnDB, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        xCol.Add(New CaricaCombo(0, "Adicionar uma impressora"))
        xCol1.Add(New CaricaCombo(0, "Adicionar uma impressora"))
        xCol2.Add(New CaricaCombo(0, "Adicionar uma impressora"))

        If xRec.RecordCount > 0 Then
            While Not xRec.EOF
                xCol1.Add(New CaricaCombo(IIf(IsDBNull((xRec.Fields("idPrinter").Value)), 0, xRec.Fields("idPrinter").Value), _
                                        IIf(IsDBNull((xRec.Fields("idPrinter").Value)), 0, xRec.Fields("idPrinter").Value) & " - " & IIf(IsDBNull(xRec.Fields("nome").Value), "", xRec.Fields("nome").Value)))
                xCol2.Add(New CaricaCombo(IIf(IsDBNull((xRec.Fields("idPrinter").Value)), 0, xRec.Fields("idPrinter").Value), _
                                        IIf(IsDBNull((xRec.Fields("idPrinter").Value)), 0, xRec.Fields("idPrinter").Value) & " - " & IIf(IsDBNull(xRec.Fields("nome").Value), "", xRec.Fields("nome").Value)))
                xCol.Add(New CaricaCombo(IIf(IsDBNull((xRec.Fields("idPrinter").Value)), 0, xRec.Fields("idPrinter").Value), _
                                         IIf(IsDBNull((xRec.Fields("idPrinter").Value)), 0, xRec.Fields("idPrinter").Value) & " - " & IIf(IsDBNull(xRec.Fields("nome").Value), "", xRec.Fields("nome").Value)))
                xRec.MoveNext()
            End While
        End If
        xRec.Close()
        xRec = Nothing
        ConnDB.Close()
        ConnDB = Nothing

        Me.CbPrinter1.DisplayMember = "Descrizione"
        Me.CbPrinter1.ValueMember = "Valor"
        Me.CbPrinter1.DataSource = xCol
        Me.CbPrinter1.SelectedIndex = 0

        Me.CbPrinter2.DisplayMember = "Descrizione"
        Me.CbPrinter2.ValueMember = "Valor"
        Me.CbPrinter2.DataSource = xCol1
        Me.CbPrinter2.SelectedIndex = 0


        Me.CbPrinterPallet.DisplayMember = "Descrizione"
        Me.CbPrinterPallet.ValueMember = "Valor"
        Me.CbPrinterPallet.DataSource = xCol2
        Me.CbPrinterPallet.SelectedIndex = 0


    End Sub

    ''' <summary>
    ''' Adds a production line and requires vNivel of at least 4. An empty answer ends silently,
    ''' since InputBox also returns "" when cancelled. Names over 50 characters are refused before
    ''' the database is touched.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim xTxt As String
        Dim ConnDB As Connection
        Dim xRec As Recordset
        Dim xSql As String

        If vNivel < 4 Then
            MsgBox("Usuario nao habilitado", MsgBoxStyle.Critical)
            Exit Sub
        End If
        xTxt = InputBox("Digitar nome nova linha", "Nova linha")
        If xTxt = "" Then
            Exit Sub
        End If
        If xTxt.Length > 50 Then
            MsgBox("Digitar menos dados", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ConnDB = ConectarDB()

        ' Duplicate check: when a line with exactly this name already exists, a message is shown
        ' and nothing is inserted.
        xSql = "select idlinhaProd from LinhaPRod  where linha = '" & DoubleApice(xTxt) & "'"
        xRec = New Recordset
        xRec.Open(xSql, ConnDB, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        If xRec.RecordCount > 0 Then
            xRec.Close()
            xRec = Nothing
            ConnDB.Close()
            ConnDB = Nothing
            MsgBox("Ja existente", MsgBoxStyle.Critical)
            Exit Sub
        End If
        xRec.Close()
        xRec = Nothing
        xSql = "insert into LinhaProd (Linha) values ('" & DoubleApice(xTxt) & "')"
        ConnDB.Execute(xSql)
        ConnDB.Close()
        ConnDB = Nothing
        ' Reloading rebinds CbLinhaProd so the new line appears, with the selection back on the
        ' placeholder.
        CaricaLinhaProd()

    End Sub


    ''' <summary>
    ''' Deletes the line selected in CbLinhaProd and needs vNivel of at least 4. The delete is
    ''' refused while OrdemProd holds a row for that line with idStatusOP = 1.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim xSql As String
        Dim ConnDB As Connection
        Dim xRec As Recordset
        If vNivel < 4 Then
            MsgBox("Usuario nao habilitado", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ConnDB = ConectarDB()
        xRec = New Recordset
        ' Only existence matters, so at most one row is fetched: SQL Server uses TOP 1, while
        ' MySQL and any other vDataBaseTipo use LIMIT 1.
        If vDataBaseTipo = "MySQL" Then
            xSql = "select idOrdemPRod from OrdemProd  where IdlinhaProd = " & CType(Me.CbLinhaProd.SelectedItem, CaricaCombo).Valor & " and idStatusOP = 1 limit 1"
        ElseIf vDataBaseTipo = "SQLServer" Then

            xSql = "select top 1 idOrdemPRod from OrdemProd  where IdlinhaProd = " & CType(Me.CbLinhaProd.SelectedItem, CaricaCombo).Valor & " and idStatusOP = 1 "
        Else
            xSql = "select idOrdemPRod from OrdemProd  where IdlinhaProd = " & CType(Me.CbLinhaProd.SelectedItem, CaricaCombo).Valor & " and idStatusOP = 1 limit 1"
        End If


        xRec.Open(xSql, ConnDB, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)

        If xRec.RecordCount > 0 Then
            xRec.Close()
            xRec = Nothing
            ConnDB.Close()
            ConnDB = Nothing
            MsgBox("Impossivel cancelar", MsgBoxStyle.Critical)
            Exit Sub
        End If
        xRec.Close()
        xRec = Nothing

        xSql = "delete from LinhaProd where idLinhaProd = " & CType(Me.CbLinhaProd.SelectedItem, CaricaCombo).Valor
        ConnDB.Execute(xSql)
        ConnDB.Close()
        ConnDB = Nothing
        CaricaLinhaProd()

    End Sub

    ''' <summary>
    ''' Creates a terminal row and then calls BtSalvar_Click. When BtSalvar reads "Editar", that
    ''' call only switches the form into edit mode on the new row, so the user fills it in before
    ''' saving.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        AddTerminal()
        BtSalvar_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Inserts a row in which only tipoProducao 'Manual', a fixed ZPLForaPeso text and SinalTrigger
    ''' 'Balanca' are set. It then reloads ListBox1 and selects its last entry. Because the list is
    ''' ordered by idOpcoesForm, that entry is the new row when the new row has the highest id.
    ''' </summary>
    Private Sub AddTerminal()
        Dim ConnDB As Connection
        Dim xSql As String
        Dim xI As Int32

        ConnDB = ConectarDB()
        xSql = "insert into OpcoesForm (tipoProducao,ZPLForaPeso,SinalTrigger) values ('Manual','^XA^PW679^FT124,634^A0B,70,72^FH^FDFORA PESO^FS^FT211,651^A0B,31,31^FH^FD@forapeso@^FS^FO45,216^GB105,433,8^FS^PQ1,0,1,Y^XZ','Balanca')"
        ConnDB.Execute(xSql)
        ConnDB.Close()
        ConnDB = Nothing
        xLoad = True
        CaricaTerminais()
        xLoad = False
        ' xLoad is already False again, so this selection can raise SelectedIndexChanged and load
        ' the new row into the controls.
        Me.ListBox1.SelectedIndex = Me.ListBox1.Items.Count - 1
        xIdOpcoesForm = CType(Me.ListBox1.SelectedItem, CaricaCombo).Valor

    End Sub
    ''' <summary>
    ''' Two-step button. While its text is "Editar", it only unlocks GroupBox1, locks ListBox1 and
    ''' changes its text to "Salvar", and it refuses when id 0 is selected. While it reads "Salvar",
    ''' it checks the fields, writes every control to the selected row in one UPDATE, and then locks
    ''' the editor again.
    ''' </summary>
    Private Sub BtSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSalvar.Click
        Dim ConnDB As Connection
        Dim xSql As String
        Dim xI As Int32

        If Me.BtSalvar.Text = "Editar" Then
            If xIdOpcoesForm = 0 Then
                MsgBox("Selecionar um terminal", MsgBoxStyle.Critical)
                Exit Sub
            End If
            Me.GroupBox1.Enabled = True
            Me.ListBox1.Enabled = False
            Me.BtSalvar.Text = "Salvar"
            Me.TxtNome.SelectAll()
            Me.TxtNome.Focus()

            Exit Sub
        End If
        ' Name and production type must be non-empty; every other field is saved as it stands.
        If Me.TxtNome.Text = "" Then
            MsgBox("Digitar um nome para o terminal", MsgBoxStyle.Critical)
            Me.TxtNome.Focus()
            Exit Sub
        End If
        If Me.CbTipoProducao.Text = "" Then
            MsgBox("Digitar um tipo", MsgBoxStyle.Critical)
            Me.CbTipoProducao.Focus()
            Exit Sub
        End If
        ' Remembered so the same list position can be reselected after ListBox1 is rebuilt.
        xI = Me.ListBox1.SelectedIndex

        ConnDB = ConectarDB()
        ' Text columns are passed through DoubleApice and quoted. Numbers use Str, which writes a
        ' period as the decimal separator whatever the Windows culture. Checkboxes become 1 or 0,
        ' and combo ids come from each selected item's Valor. Output letters are quoted because
        ' SaidaAtiva and SaidaSinalizador hold text such as 'C' or ''.
        xSql = "update OpcoesForm set IdEtiquetaErro = " & CType(Me.CbEtiqueta.SelectedItem, CaricaCombo).Valor & ",PortaServerLeitores = " & Str(Me.NumPortaServerLEitores.Value) & _
                                      ",SaidaSinalizador = '" & CType(Me.CbSaidaSinalizador.SelectedItem, CaricaCombo).Valor & "',SaidaAtiva = '" & CType(Me.CbSaidaStart.SelectedItem, CaricaCombo).Valor & "', IsConfereRG = " & IIf(Me.CkConfereRG.Checked, "1", "0") & _
                                      ",IsControlaPeso = " & IIf(Me.CkControlaPeso.Checked, "1", "0") & _
                                      ",AtrasoSinalizador = " & Str(Me.NumAtrasoSinalizador.Value) & ",TempoSinalizador = " & Str(Me.NumTempoSinalizador.Value) & _
                                      ",SinalTrigger = '" & DoubleApice(Me.CbTrigger.Text) & "'" & _
                                      ",SensorPresenca = " & CType(Me.CbSensor.SelectedItem, CaricaCombo).Valor & ", tipoProducao = '" & DoubleApice(Me.CbTipoProducao.Text) & "',nome = '" & DoubleApice(Me.TxtNome.Text) & _
                                      "',Terminal = '" & DoubleApice(Me.TxtTerminal.Text) & "', " & _
                                      "Texto = '" & DoubleApice(Me.TxtDescricao.Text) & "',idPrinter1 = " & CType(Me.CbPrinter1.SelectedItem, CaricaCombo).Valor & _
                                      ",idPrinter2 = " & CType(Me.CbPrinter2.SelectedItem, CaricaCombo).Valor & _
                                      ",IdPrinterPallet = " & CType(Me.CbPrinterPallet.SelectedItem, CaricaCombo).Valor & _
                                      ",idBalanca = " & CType(Me.CbBalanca.SelectedItem, CaricaCombo).Valor & _
                                      ",idLeitor1 = " & CType(Me.CbLeitor1.SelectedItem, CaricaCombo).Valor & _
                                      ",idLeitor2 = " & CType(Me.CbLeitor2.SelectedItem, CaricaCombo).Valor & ",idLinhaProd = " & CType(Me.CbLinhaProd.SelectedItem, CaricaCombo).Valor & ",MonitorExterno = " & Str(Me.NumMonitor.Value) & _
                                      ",SaidaRejeito = " & Str(Me.NumSaidaRej.Value) & ",AtrasoRejeito = " & Str(Me.NumAtrasoRej.Value) & ",TempoRejeito = " & Str(Me.NumTempoRej.Value) & _
                                      ",TempoBigBag = " & Str(Me.NumTempoBigBag.Value) & ",DivisorBag = " & Str(Me.NumDivisorBigBag.Value) & ",DivisorBalanca50KG = " & Str(Me.NumDivisor50Kg.Value) & _
                                      ",AtrasoBigBag = " & Str(Me.NumAtrasoBigBag.Value) & ",IsBalancaIntermitente = " & IIf(Me.CkIntermitente.Checked, "1", "0") & " where idOpcoesForm = " & Str(xIdOpcoesForm)
        ConnDB.Execute(xSql)
        ConnDB.Close()
        ConnDB = Nothing
        Me.GroupBox1.Enabled = False
        Me.ListBox1.Enabled = True
        Me.BtSalvar.Text = "Editar"
        ' ListBox1 is rebuilt so that a changed Texto shows in its "id - Texto" entries, and xLoad
        ' blocks reload events while it is bound.
        xLoad = True
        CaricaTerminais()
        xLoad = False
        ' With xLoad cleared, restoring a nonzero index raises SelectedIndexChanged, which reloads
        ' that terminal's saved values from the database.
        Me.ListBox1.SelectedIndex = xI
    End Sub

    ''' <summary>
    ''' Lists only layouts with TipoEtiqueta = 3, sorted by name, after a value-0 "SELECIONAR
    ''' LAYOUT" entry; the stored idEtiquetaErro is matched against these.
    ''' </summary>
    Private Sub CarregaEtiquetas()
        Dim ConnDB As Connection
        Dim xSql As String
        Dim xRec As Recordset
        Dim xCol As ArrayList = New ArrayList


        xCol.Add(New CaricaCombo(0, "SELECIONAR LAYOUT"))
        ConnDB = ConectarDB()
        xRec = New Recordset

        xSql = "select nome,idEtiquetas from etiquetas where TipoEtiqueta = 3 order by nome"
        xRec.Open(xSql, ConnDB, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        If xRec.RecordCount > 0 Then
            While Not xRec.EOF
                xCol.Add(New CaricaCombo(IIf(IsDBNull(xRec.Fields("idEtiquetas").Value), 0, xRec.Fields("idEtiquetas").Value), _
                                         IIf(IsDBNull(xRec.Fields("nome").Value), "", xRec.Fields("nome").Value)))
                xRec.MoveNext()

            End While
        End If
        xRec.Close()
        xRec = Nothing
        ConnDB.Close()
        ConnDB = Nothing

        Me.CbEtiqueta.DisplayMember = "Descrizione"
        Me.CbEtiqueta.ValueMember = "Valor"
        ' No SelectedIndex is set here; binding leaves the first entry selected, and
        ' CaricaDadosTerminal later selects the stored layout.
        Me.CbEtiqueta.DataSource = xCol


    End Sub

    ''' <summary>
    ''' Deletes the selected terminal after a Yes/No confirmation. The id must be positive, so the
    ''' placeholder 0 is refused.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim ConnDB As Connection
        Dim xSql As String
        Dim xRis As Int32
        If xIdOpcoesForm <= 0 Then
            MsgBox("Selecionar um terminal", MsgBoxStyle.Critical)
            Exit Sub
        End If

        xRis = MsgBox("Tem certeza?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo)
        ' 6 is the value of MsgBoxResult.Yes, and any other answer cancels.
        If xRis <> 6 Then
            Exit Sub
        End If
        ConnDB = ConectarDB()
        xSql = "delete from OpcoesForm where idOpcoesForm = " & Str(xIdOpcoesForm)
        ConnDB.Execute(xSql)
        ConnDB.Close()
        ConnDB = Nothing

        ' xLoad stays False here, so the rebinding can raise SelectedIndexChanged and load
        ' whichever terminal becomes selected.
        CaricaTerminais()
    End Sub


    ''' <summary>
    ''' Keeps xIdOpcoesForm in step with the user's choice and loads that terminal. It does nothing
    ''' during reloads flagged by xLoad.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

        If xLoad Then
            Exit Sub
        End If

        xIdOpcoesForm = CType(Me.ListBox1.SelectedItem, CaricaCombo).Valor
        CaricaDadosTerminal(xIdOpcoesForm)

    End Sub

    ''' <summary>
    ''' Shows the controls for the chosen production type: Panel1 for "Balança Big-Bag", Panel2 for
    ''' "Balança Sacaria", and the sensor label and combo for "Sensor Presença". Any other text,
    ''' such as "Manual", hides all of them. The test compares exact text, so renaming a combo item
    ''' needs the same change here.
    ''' </summary>
    Private Sub CbTipoProducao_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbTipoProducao.SelectedIndexChanged
        If Me.CbTipoProducao.Text = "Balança Big-Bag" Then
            Me.Panel1.Visible = True
            Me.Panel2.Visible = False
            Me.LblSensor.Visible = False
            Me.CbSensor.Visible = False
        ElseIf Me.CbTipoProducao.Text = "Balança Sacaria" Then
            Me.Panel1.Visible = False
            Me.Panel2.Visible = True
            Me.LblSensor.Visible = False
            Me.CbSensor.Visible = False
        ElseIf Me.CbTipoProducao.Text = "Sensor Presença" Then
            Me.Panel1.Visible = False
            Me.Panel2.Visible = False
            Me.LblSensor.Visible = True
            Me.CbSensor.Visible = True
        Else
            Me.Panel1.Visible = False
            Me.Panel2.Visible = False
            Me.LblSensor.Visible = False
            Me.CbSensor.Visible = False

        End If

    End Sub

    Private Sub NumMonitor_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumMonitor.ValueChanged

    End Sub
End Class
