' Lists expedition (romaneio) records in a grid and lets the user choose one. CarregaStatus fills
' the status combo on load. The search button runs Carrega, which builds one SQL query from the
' date pickers, the ERP code, the romaneio number, the status and the client. The client filter
' comes from FrmClientes through ModuloSupervisorio.vClienteSel and is kept in xIdCliente. Closing
' hands the chosen id back in vidExpedicaoSel, or 0 when nothing is chosen or the user cancels.
Imports ADODB
Imports C1.Win.C1FlexGrid

Public Class FrmRomaneios
    ''' <summary>
    ''' Id of the client chosen for filtering. 0 means no client filter. BtPesquisar_Click sets it
    ''' and Carrega reads it.
    ''' </summary>
    Dim xIdCliente As Long = 0


    Private Sub FrmRomaneios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DtDal.Value = Now
        DtAl.Value = Now
        ' The status combo must be filled before any search, because Carrega casts
        ' CbStatus.SelectedItem to CaricaCombo.
        CarregaStatus()

    End Sub


    Private Sub Carrega()
        Dim RsLer As Recordset
        Dim xSQLEvento As String
        Dim xstat As String
        Dim xCodERP As String
        Dim xCodRomaneio As String
        Dim xCliente As String
        Dim xDbEvento As Connection

        ' BeginUpdate pairs with EndUpdate at the end. Setting Rows.Count to 1 keeps only the
        ' header row, so repeated searches replace the results instead of adding to them.
        C1F1.BeginUpdate()
        C1F1.Clear(ClearFlags.UserData)
        C1F1.Rows.Count = 1
        C1F1.Rows(0).Height = 55
        xDbEvento = ConectarDB

        ' Each optional filter is either empty or a fragment starting with " and ". Any
        ' combination can therefore be appended after the date condition.
        If TxtCodERP.Text.Trim = "" Then
            xCodERP = ""
        Else
            xCodERP = " and expedicao.CodigoERP = '" & DoubleApice(TxtCodERP.Text) & "' "
        End If

        If TxtNumeroRom.Text.Trim = "" Then
            xCodRomaneio = ""
        Else
            xCodRomaneio = " and expedicao.NumeroRomaneio = '" & DoubleApice(TxtNumeroRom.Text) & "' "
        End If

        ' Index 0 is the blank entry that CarregaStatus adds first, so choosing it means no status
        ' filter.
        If CbStatus.SelectedIndex = 0 Then
            xstat = ""
        Else
            xstat = " and expedicao.idStatusExpedicao = " & CType(CbStatus.SelectedItem, CaricaCombo).Valor & " "
        End If

        If xIdCliente > 0 Then
            ' Str puts a leading space before positive numbers, for example Str(42) gives " 42",
            ' which is harmless inside the SQL.
            xCliente = " and expedicao.idClientes = " & Str(xIdCliente) & " "
        Else
            xCliente = ""
        End If

        ' With both pickers on the same day, the range runs from 00:00:00 to 23:59:59 of that day.
        ' The left join keeps expeditions that have no matching client; their client cell then
        ' shows " - ".
        xSQLEvento = "select expedicao.*,Clientes.RazaoSocial,Clientes.CodigoERP as CodigoERPCli from expedicao left join clientes on expedicao.idClientes = clientes.idClientes where expedicao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd") & " 00:00:00' and expedicao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd") & " 23:59:59'" & xCodERP & xCodRomaneio & xstat & xCliente & " order by expedicao.idExpedicao"
        Me.Cursor = Cursors.WaitCursor
        RsLer = New Recordset
        RsLer.Open(xSQLEvento, xDbEvento, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        If RsLer.RecordCount > 0 Then
            While Not RsLer.EOF
                C1F1.Rows.Add()
                ' Column 1 holds the expedition id that Button1_Click returns. DBNull values
                ' become 0, "" or Nothing, so the grid never receives DBNull.
                C1F1(C1F1.Rows.Count - 1, 1) = IIf(IsDBNull(RsLer.Fields("idExpedicao").Value), 0, RsLer.Fields("idExpedicao").Value)
                C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RsLer.Fields("DataHora").Value), Nothing, RsLer.Fields("DataHora").Value)
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsLer.Fields("CodigoERP").Value), "", RsLer.Fields("CodigoERP").Value)
                C1F1(C1F1.Rows.Count - 1, 4) = IIf(IsDBNull(RsLer.Fields("NumeroRomaneio").Value), "", RsLer.Fields("NumeroRomaneio").Value)
                C1F1(C1F1.Rows.Count - 1, 5) = IIf(IsDBNull(RsLer.Fields("CodigoERPCli").Value), "", RsLer.Fields("CodigoERPCli").Value) & " - " & IIf(IsDBNull(RsLer.Fields("RazaoSocial").Value), "", RsLer.Fields("RazaoSocial").Value)
                C1F1.Rows(C1F1.Rows.Count - 1).Height = 45
                RsLer.MoveNext()
            End While
        End If
        RsLer.Close()
        RsLer = Nothing
        ' Each call opens its own connection through ConectarDB and closes it here.
        xDbEvento.Close()
        xDbEvento = Nothing
        C1F1.EndUpdate()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub CarregaStatus()
        Dim appSQL As String
        Dim xListaStatus As ArrayList = New ArrayList
        Dim xConStatus As New ADODB.Connection
        Dim xRs As ADODB.Recordset

        xConStatus = ConectarDB()

        xRs = New ADODB.Recordset
        appSQL = "select * from StatusExpedicao order by StatusExpedicao"
        ' This blank entry, with value 0, must stay at index 0 because Carrega uses that index to
        ' skip the status filter.
        xListaStatus.Add(New CaricaCombo(0, ""))
        xRs.Open(appSQL, xConStatus, ADODB.CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        If xRs.RecordCount > 0 Then
            While Not xRs.EOF
                xListaStatus.Add(New CaricaCombo(xRs.Fields("idStatusExpedicao").Value, IIf(IsDBNull(xRs.Fields("StatusExpedicao").Value), "", xRs.Fields("StatusExpedicao").Value)))
                xRs.MoveNext()
            End While
        End If
        xRs.Close()
        xRs = Nothing

        xConStatus.Close()
        xConStatus = Nothing

        ' Descrizione and Valor are the CaricaCombo members that the combo shows and keys on.
        CbStatus.DisplayMember = "Descrizione"
        CbStatus.ValueMember = "Valor"
        CbStatus.DataSource = xListaStatus

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Carrega()


    End Sub

    ''' <summary>
    ''' Returns the id from column 1 of the selected row. It returns 0 when the grid holds only the
    ''' header or the selection is on the header row.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If C1F1.Rows.Count > 1 Then
            If C1F1.RowSel > 0 Then
                vidExpedicaoSel = (C1F1(C1F1.RowSel, 1))
            Else
                vidExpedicaoSel = 0
            End If
        Else
            vidExpedicaoSel = 0
        End If
        Me.Close()
    End Sub

    Private Sub BtPesquisar_Click(sender As Object, e As EventArgs) Handles BtPesquisar.Click
        ' Resetting the shared value first means that closing FrmClientes without picking a client
        ' leaves 0. That clears the client filter and the label.
        ModuloSupervisorio.vClienteSel = 0
        Dim mIdCliente As Long = 0
        Dim xForm As FrmClientes

        xForm = New FrmClientes

        xForm.ShowDialog()


        If ModuloSupervisorio.vClienteSel > 0 Then
            xIdCliente = ModuloSupervisorio.vClienteSel
            CarregaDadosCliente(xIdCliente)
        Else
            xIdCliente = 0
            LblCliente.Text = "Nao Selecionado"
        End If


    End Sub

    ''' <summary>
    ''' Shows "CodigoERP - RazaoSocial" for the client in LblCliente, or "Nao Encontrado" when no
    ''' row matches.
    ''' </summary>
    Private Sub CarregaDadosCliente(eptIdCliente As Integer)
        Dim appSQL As String
        Dim xConCliente As New ADODB.Connection
        Dim xRs As ADODB.Recordset

        xConCliente = ConectarDB()

        xRs = New ADODB.Recordset
        appSQL = "select * from clientes where idClientes = " & Str(eptIdCliente)
        xRs.Open(appSQL, xConCliente, ADODB.CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
        If xRs.RecordCount > 0 Then
            LblCliente.Text = IIf(IsDBNull(xRs.Fields("CodigoERP").Value), "", xRs.Fields("CodigoERP").Value) & " - " & IIf(IsDBNull(xRs.Fields("RazaoSocial").Value), "", xRs.Fields("RazaoSocial").Value)
        Else
            LblCliente.Text = "Nao Encontrado"
        End If
        xRs.Close()
        xRs = Nothing

        xConCliente.Close()
        xConCliente = Nothing

    End Sub

    Private Sub LblCliente_Click(sender As Object, e As EventArgs) Handles LblCliente.Click

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Closing without a selection returns 0 to the caller.
        ModuloSupervisorio.vidExpedicaoSel = 0
        Me.Close()

    End Sub
End Class
