' Registers shipment movements for scanned labels and lets a user with enough privilege add new
' shipment status values. RegistraMov takes one scanned code and rejects it if its length is wrong
' or it is already recorded in expedicaomov. It then resolves the code either as a whole pallet
' (codes starting with PL) or as a single item, searching the live tables first and the Arc tables
' second. For each resolved item it inserts an expedicaomov row under xIdExpedicao, marks the item
' sold to xIdCliente at the locale chosen in CbLocale, and lowers product stock. Rejections reset
' BtStart to a red Start and write an entry through RegistraLog.
Imports ADODB
Imports System.IO.Ports

Partial Public Class FrmExpedicao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exact length a scanned code must have. RegistraMov checks this before running any query, so
    ''' an 18- or 20-character read fails as Codigo invalido.
    ''' </summary>
    Const OPT_BYTE As Integer = 19



#Region "Activex"

#End Region


    ''' <summary>
    ''' Returns True only after the code has been written to expedicaomov and the sale and stock
    ''' fields have been updated. Every False return first closes the connection, sets
    ''' LblStatusEtiqueta and resets BtStart. xIdExpedicao, xIdCliente and a selected CbLocale item
    ''' must be set beforehand, because all three are concatenated into the writes.
    ''' </summary>
    Private Function RegistraMov(ByVal eptEtiqueta As String) As Boolean
        Dim criteria As String
        Dim rs As ADODB.Recordset
        Dim cn As ADODB.Connection = New ADODB.Connection
        Dim xIdPallet As Long
        ' Picks the table pair used after lookup: False means Pallet and producao, True means
        ' PalletArc and producaoArc.
        Dim xPalletArc As Boolean = False
        ' Holds different things per branch. In the pallet branch it is each item's Etiqueta; in
        ' the single-item branch it is the owning pallet's RgPallet code.
        Dim xRgPallet As String
        Dim xPeso As Double
        Dim xIdProduto As Long
        Dim xIdOrdemProd As Long
        Dim xEmbalagem As Long

        ' The connection is opened before validation, so each early return below closes it
        ' explicitly.
        cn = ConectarDB()

        'Validar Codigo 
        If eptEtiqueta.Length <> OPT_BYTE Then
            cn.Close()
            cn = Nothing

            LblStatusEtiqueta.Text = "Codigo invalido"
            ' The IsBusy guard is needed because RunWorkerAsync throws InvalidOperationException
            ' while the worker is still running.
            If BackStop.IsBusy <> True Then
                xAtrasoStop = vAtrasoStop
                BackStop.RunWorkerAsync()
            End If

            BtStart.Text = "Start"
            BtStart.BackColor = Color.Red

            RegistraLog("Log", "Producao", "Parou expedição Nro: " & TxtNumeroRom.Text & " Automatico codigo invalido " & eptEtiqueta, vUtente)

            If BackRejeito.IsBusy <> True Then
                BackRejeito.RunWorkerAsync()
            End If

            Return False

        End If


        ' Codes whose first two characters are PL are treated as pallet labels, so PL followed by
        ' 17 more characters ships a whole pallet. Any other 19-character code is a single item
        ' label.
        If Mid(eptEtiqueta, 1, 2) = "PL" Then

            rs = New Recordset
            ' Only the row-limiting syntax differs: SQL Server uses TOP 1, while MySQL and any
            ' other vDataBaseTipo use LIMIT 1. One row is enough to show the pallet was already
            ' shipped.
            If vDataBaseTipo = "MySQL" Then
                criteria = "select idExpedicaoMov from expedicaomov where RGPallet = '" & DoubleApice(eptEtiqueta) & "' limit 1"
            ElseIf vDataBaseTipo = "SQLServer" Then
                criteria = "select top 1 idExpedicaoMov from expedicaomov where RGPallet = '" & DoubleApice(eptEtiqueta) & "' "
            Else
                criteria = "select idExpedicaoMov from expedicaomov where RGPallet = '" & DoubleApice(eptEtiqueta) & "' limit 1"
            End If

            ' A keyset cursor is used so RecordCount reports the real row count. A forward-only
            ' cursor would report -1, and the > 0 tests would never pass.
            rs.Open(criteria, cn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)

            If rs.RecordCount > 0 Then
                rs.Close()
                rs = Nothing

                cn.Close()
                cn = Nothing

                LblStatusEtiqueta.Text = "Codigo ja expedido"
                ' A pallet rejection writes a to serialPort3, and only if the port is open. This
                ' differs from the invalid-code and item-duplicate paths, which start BackStop and
                ' BackRejeito instead.
                If serialPort3.IsOpen = True Then
                    serialPort3.Write("a")
                End If

                BtStart.Text = "Start"
                BtStart.BackColor = Color.Red

                RegistraLog("Log", "Producao", "Parou expedição Nro: " & TxtNumeroRom.Text & " Automatico codigo ja expedido", vUtente)

                Return False
            End If


            rs.Close()
            rs = Nothing

            rs = New Recordset
            criteria = "select idPallet from Pallet where RGPallet = '" & DoubleApice(eptEtiqueta) & "'"
            rs.Open(criteria, cn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)

            ' The live Pallet table is searched first. PalletArc is tried only when Pallet has no
            ' row, and a match there switches all later queries to the archive tables.
            If rs.RecordCount > 0 Then
                xIdPallet = IIf(IsDBNull(rs.Fields("idPallet").Value), 0, rs.Fields("idPallet").Value)
            Else
                rs.Close()
                rs = Nothing

                rs = New Recordset

                criteria = "select idPallet from PalletArc where RGPallet = '" & DoubleApice(eptEtiqueta) & "'"
                rs.Open(criteria, cn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)

                If rs.RecordCount > 0 Then
                    xIdPallet = IIf(IsDBNull(rs.Fields("idPallet").Value), 0, rs.Fields("idPallet").Value)
                    xPalletArc = True
                Else
                    rs.Close()
                    rs = Nothing

                    cn.Close()
                    cn = Nothing

                    LblStatusEtiqueta.Text = "RG Pallet nao encontrado"
                    If serialPort3.IsOpen = True Then
                        serialPort3.Write("a")
                    End If

                    BtStart.Text = "Start"
                    BtStart.BackColor = Color.Red

                    RegistraLog("Log", "Producao", "Parou expedição Nro: " & TxtNumeroRom.Text & " Automatico RG Pallet nao encontrado", vUtente)

                    Return False

                End If

            End If

            rs.Close()
            rs = Nothing

            rs = New Recordset

            If xPalletArc = True Then
                ' Only items with conferido = 1 are shipped. Str renders non-negative ids with a
                ' leading space, so Str(42) gives " 42" inside the SQL text.
                criteria = "select Etiqueta,PesoBalanca,idProduto,IdOrdemProd from producaoArc where conferido = 1 and idPallet = " & Str(xIdPallet)
            Else
                criteria = "select Etiqueta,PesoBalanca,idProduto,IdOrdemProd from producao where  conferido = 1 and  idPallet = " & Str(xIdPallet)
            End If

            rs.Open(criteria, cn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
            ' Each qualifying item gets its own expedicaomov row, sale update and stock decrement.
            ' A pallet with no such rows writes nothing, yet still ends with the success text and
            ' returns True.
            If rs.RecordCount > 0 Then
                Do While Not rs.EOF
                    xRgPallet = IIf(IsDBNull(rs.Fields("Etiqueta").Value), "", rs.Fields("Etiqueta").Value)
                    xPeso = IIf(IsDBNull(rs.Fields("PesoBalanca").Value), 0, rs.Fields("PesoBalanca").Value)

                    xIdProduto = IIf(IsDBNull(rs.Fields("idProduto").Value), 0, rs.Fields("idProduto").Value)
                    xIdOrdemProd = IIf(IsDBNull(rs.Fields("idOrdemProd").Value), 0, rs.Fields("idOrdemProd").Value)

                    ' Every item row stores the item label as Etiqueta and the scanned pallet code
                    ' as RGPallet. Str always uses a dot as the decimal separator, so a weight of
                    ' 12.5 is written as 12.5 whatever the regional settings.
                    criteria = "insert into expedicaomov (idExpedicao,DataHora,Etiqueta,RGPallet,PesoBalanca) values (" & Str(xIdExpedicao) & ",'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "','" & DoubleApice(xRgPallet) & "','" & DoubleApice(eptEtiqueta) & "'," & Str(xPeso) & ")"
                    cn.Execute(criteria)

                    If xPalletArc = True Then
                        ' CbLocale.SelectedItem must be a CaricaCombo. With nothing selected the
                        ' cast yields Nothing, and reading Valor throws.
                        criteria = "update producaoarc set idLocale = " & CType(CbLocale.SelectedItem, CaricaCombo).Valor & ",idClientes = " & Str(xIdCliente) & ",Vendido = 1 where Etiqueta = '" & DoubleApice(xRgPallet) & "'"
                    Else
                        criteria = "update producao set idLocale = " & CType(CbLocale.SelectedItem, CaricaCombo).Valor & ",idClientes = " & Str(xIdCliente) & ",Vendido = 1 where Etiqueta = '" & DoubleApice(xRgPallet) & "'"

                    End If
                    cn.Execute(criteria)


                    Dim rs4 = New Recordset

                    ' EmbalagemProd from the item's production order decides how much stock one
                    ' item removes.
                    criteria = "select EmbalagemProd from OrdemProd where idOrdemProd = " & Str(xIdOrdemProd)
                    rs4.Open(criteria, cn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
                    If rs4.RecordCount > 0 Then
                        xEmbalagem = IIf(IsDBNull(rs4.Fields("EmbalagemProd").Value), 0, rs4.Fields("EmbalagemProd").Value)
                    Else
                        xEmbalagem = 0
                    End If

                    rs4.Close()
                    rs4 = Nothing

                    ' For example, an EmbalagemProd of 12 lowers SaldoEstoque by 12. A null, zero
                    ' or negative value, or a missing OrdemProd row, lowers it by 1.
                    If xEmbalagem > 0 Then
                        criteria = "update produtos Set saldoEstoque = SaldoEstoque - " & Str(xEmbalagem) & " where idProduto = " & Str(xIdProduto)
                        cn.Execute(criteria)
                    Else
                        criteria = "update produtos Set saldoEstoque = SaldoEstoque - 1 where idProduto = " & Str(xIdProduto)
                        cn.Execute(criteria)
                    End If

                    rs.MoveNext()
                Loop

            End If

            rs.Close()
            rs = Nothing

            LblStatusEtiqueta.Text = "RG Pallet " & eptEtiqueta & " - Carregado com sucesso"

        Else

            ' Single-item branch: the duplicate check is by Etiqueta, and a hit stops through
            ' BackStop and BackRejeito, like the invalid-code path.
            rs = New Recordset
            If vDataBaseTipo = "MySQL" Then
                criteria = "select idExpedicaoMov from expedicaomov where Etiqueta = '" & DoubleApice(eptEtiqueta) & "' limit 1"
            ElseIf vDataBaseTipo = "SQLServer" Then
                criteria = "select top 1 idExpedicaoMov from expedicaomov where Etiqueta = '" & DoubleApice(eptEtiqueta) & "' "
            Else
                criteria = "select idExpedicaoMov from expedicaomov where Etiqueta = '" & DoubleApice(eptEtiqueta) & "' limit 1"
            End If

            rs.Open(criteria, cn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)

            If rs.RecordCount > 0 Then
                rs.Close()
                rs = Nothing

                cn.Close()
                cn = Nothing

                LblStatusEtiqueta.Text = "Codigo ja expedido"
                If BackStop.IsBusy <> True Then
                    xAtrasoStop = vAtrasoStop
                    BackStop.RunWorkerAsync()
                End If

                BtStart.Text = "Start"
                BtStart.BackColor = Color.Red

                RegistraLog("Log", "Producao", "Parou expedição Nro: " & TxtNumeroRom.Text & " Automatico Codigo ja expedido", vUtente)

                If BackRejeito.IsBusy <> True Then
                    BackRejeito.RunWorkerAsync()
                End If

                Return False
            End If


            rs.Close()
            rs = Nothing

            rs = New Recordset

            If vDataBaseTipo = "MySQL" Then
                criteria = "select idPallet,PesoBalanca,IdProduto,idOrdemProd from producao where Etiqueta = '" & DoubleApice(eptEtiqueta) & "' limit 1"
            ElseIf vDataBaseTipo = "SQLServer" Then
                criteria = "select top 1 idPallet,PesoBalanca,IdProduto,idOrdemProd from producao where Etiqueta = '" & DoubleApice(eptEtiqueta) & "' "
            Else
                criteria = "select idPallet,PesoBalanca,IdProduto,idOrdemProd from producao where Etiqueta = '" & DoubleApice(eptEtiqueta) & "' limit 1"
            End If

            rs.Open(criteria, cn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)

            ' producao is tried first and producaoArc second. xPalletArc records which one
            ' matched, so the pallet lookup and sale update hit the same table family.
            If rs.RecordCount > 0 Then
                xIdPallet = IIf(IsDBNull(rs.Fields("idPallet").Value), 0, rs.Fields("idPallet").Value)
                xPeso = IIf(IsDBNull(rs.Fields("PesoBalanca").Value), 0, rs.Fields("PesoBalanca").Value)
                xIdProduto = IIf(IsDBNull(rs.Fields("idProduto").Value), 0, rs.Fields("idProduto").Value)
                xIdOrdemProd = IIf(IsDBNull(rs.Fields("idOrdemProd").Value), 0, rs.Fields("idOrdemProd").Value)

                xPalletArc = False

            Else
                rs.Close()
                rs = Nothing

                rs = New Recordset

                If vDataBaseTipo = "MySQL" Then
                    criteria = "select idPallet,PesoBalanca,IdProduto,idOrdemProd from producaoArc where Etiqueta = '" & DoubleApice(eptEtiqueta) & "' limit 1"
                ElseIf vDataBaseTipo = "SQLServer" Then
                    criteria = "select top 1 idPallet,PesoBalanca,IdProduto,idOrdemProd from producaoArc where Etiqueta = '" & DoubleApice(eptEtiqueta) & "' "
                Else
                    criteria = "select idPallet,PesoBalanca,IdProduto,idOrdemProd from producaoArc where Etiqueta = '" & DoubleApice(eptEtiqueta) & "' limit 1"
                End If

                rs.Open(criteria, cn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)

                If rs.RecordCount > 0 Then
                    xPalletArc = True
                    xIdPallet = IIf(IsDBNull(rs.Fields("idPallet").Value), 0, rs.Fields("idPallet").Value)
                    xPeso = IIf(IsDBNull(rs.Fields("PesoBalanca").Value), 0, rs.Fields("PesoBalanca").Value)
                    xIdProduto = IIf(IsDBNull(rs.Fields("idProduto").Value), 0, rs.Fields("idProduto").Value)
                    xIdOrdemProd = IIf(IsDBNull(rs.Fields("idOrdemProd").Value), 0, rs.Fields("idOrdemProd").Value)
                End If

            End If

            rs.Close()
            rs = Nothing

            rs = New Recordset

            ' Resolves the pallet code stored alongside the item. With no matching pallet row, the
            ' movement is recorded with a blank RGPallet.
            If xPalletArc = True Then
                criteria = "select RgPallet from palletArc where idPallet = " & Str(xIdPallet)
            Else
                criteria = "select RgPallet from pallet where idPallet = " & Str(xIdPallet)
            End If

            rs.Open(criteria, cn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)

            If rs.RecordCount > 0 Then
                xRgPallet = IIf(IsDBNull(rs.Fields("RgPallet").Value), "", rs.Fields("RgPallet").Value)
            Else
                xRgPallet = ""
            End If

            rs.Close()
            rs = Nothing

            ' Same columns as the pallet branch, but the values swap roles: the scanned code is
            ' the Etiqueta and the resolved pallet code is RGPallet.
            criteria = "insert into expedicaomov (idExpedicao,DataHora,Etiqueta,RGPallet,PesoBalanca) values (" & Str(xIdExpedicao) & ",'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "','" & DoubleApice(eptEtiqueta) & "','" & DoubleApice(xRgPallet) & "'," & Str(xPeso) & ")"
            cn.Execute(criteria)


            If xPalletArc = True Then
                criteria = "update producaoarc set idLocale = " & CType(CbLocale.SelectedItem, CaricaCombo).Valor & ",idClientes = " & Str(xIdCliente) & ",Vendido = 1 where Etiqueta = '" & DoubleApice(eptEtiqueta) & "'"

            Else
                criteria = "update producao set idLocale = " & CType(CbLocale.SelectedItem, CaricaCombo).Valor & ",idClientes = " & Str(xIdCliente) & ",Vendido = 1 where Etiqueta = '" & DoubleApice(eptEtiqueta) & "'"

            End If
            cn.Execute(criteria)

            Dim rs4 = New Recordset

            criteria = "select EmbalagemProd from OrdemProd where idOrdemProd = " & Str(xIdOrdemProd)
            rs4.Open(criteria, cn, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockUnspecified)
            If rs4.RecordCount > 0 Then
                xEmbalagem = IIf(IsDBNull(rs4.Fields("EmbalagemProd").Value), 0, rs4.Fields("EmbalagemProd").Value)
            Else
                xEmbalagem = 0
            End If

            rs4.Close()
            rs4 = Nothing

            ' Same stock rule as the pallet loop: subtract EmbalagemProd when it is positive,
            ' otherwise subtract 1.
            If xEmbalagem > 0 Then
                criteria = "update produtos Set saldoEstoque = SaldoEstoque - " & Str(xEmbalagem) & " where idProduto = " & Str(xIdProduto)
                cn.Execute(criteria)
            Else
                criteria = "update produtos Set saldoEstoque = SaldoEstoque - 1 where idProduto = " & Str(xIdProduto)
                cn.Execute(criteria)
            End If

            LblStatusEtiqueta.Text = "RG Produto " & eptEtiqueta & " -  sucesso"
        End If

        ' Reached only on success in either branch; each early return closed the connection
        ' itself.
        cn.Close()
        cn = Nothing

        Return True

    End Function

    ''' <summary>
    ''' Adds a new shipment status value. It requires vNivel of at least 4, a non-empty entry of at
    ''' most 50 characters, and text not already present in StatusExpedicao. It then inserts the
    ''' value and calls CarregaStatus.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim Campo As String
        Dim cn As ADODB.Connection
        Dim rs As ADODB.Recordset
        Dim Criteria As String

        If vNivel < 4 Then
            MsgBox("Usuario nao habilitado", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Campo = InputBox("Digitar novo Status", "Status")

        ' InputBox returns an empty string both for Cancel and for a blank entry, so both exit
        ' here.
        If Campo = "" Then Exit Sub

        If Campo.Length > 50 Then
            MsgBox("Digitar max 50 chars", MsgBoxStyle.Critical)
            Exit Sub
        End If

        cn = ConectarDB()

        rs = New ADODB.Recordset
        ' The duplicate check compares the exact entered text; the insert runs only if no row
        ' matched.
        Criteria = "select * from StatusExpedicao where StatusExpedicao = '" & DoubleApice(Campo) & "'"
        rs.Open(Criteria, cn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
        If rs.RecordCount > 0 Then
            rs.Close()
            rs = Nothing

            cn.Close()
            cn = Nothing

            MsgBox("Ja existente", MsgBoxStyle.Critical)

            Exit Sub
        End If
        rs.Close()
        rs = Nothing

        Criteria = "insert into statusexpedicao (statusexpedicao) values ('" & DoubleApice(Campo) & "')"
        cn.Execute(Criteria)

        cn.Close()
        cn = Nothing

        ' Called only after the insert has executed, so the new row already exists when
        ' CarregaStatus runs.
        CarregaStatus()

    End Sub
End Class
