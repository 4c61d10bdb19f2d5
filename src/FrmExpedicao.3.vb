' Fills the form from the database for one expedicao row. CarregaDadosExpedicao reads the header
' into text boxes, date pickers, approval controls and two combos, stores the client and carrier
' ids in the form fields xIdCliente and xIdTransportador, and then calls the other loaders. The
' two label loaders each read a clientes row by id and show its CodigoERP and RazaoSocial, while
' CarregaMovime rebuilds grid C1F1 with one row per expedicaoMov record and adds production order,
' lot and product for each tag. Each method opens its own connection through ConectarDB and closes
' it before returning, and the header loader expects CbLocale and CbStatus to already hold
' CaricaCombo items.
Partial Public Class FrmExpedicao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the clientes row with the given id in LblCliente, or "Nao Encontrado" when the query
    ''' returns no row, such as for id 0.
    ''' </summary>
    Private Sub CarregaDadosCliente(ByVal eptIdCliente As Integer)
        Dim TmpSelect As String
        Dim TmpConn As ADODB.Connection
        Dim TmpRs As ADODB.Recordset

        TmpConn = New ADODB.Connection
        TmpConn = ConectarDB()

        TmpRs = New ADODB.Recordset
        ' Str puts a leading space before a non-negative number, so 42 becomes " 42" inside the
        ' SQL, which does not change the match.
        TmpSelect = "select * from clientes where idClientes = " & Str(eptIdCliente)
        ' Cursor type 1 is a keyset cursor, which reports a real RecordCount. The If below depends
        ' on that count.
        TmpRs.Open(TmpSelect, TmpConn, 1, -1)

        If TmpRs.RecordCount > 0 Then
            ' Each null part becomes an empty string, so CodigoERP "C01" with a null RazaoSocial
            ' shows "C01 - ".
            LblCliente.Text = IIf(IsDBNull(TmpRs.Fields("CodigoERP").Value), "", TmpRs.Fields("CodigoERP").Value) & " - " & IIf(IsDBNull(TmpRs.Fields("RazaoSocial").Value), "", TmpRs.Fields("RazaoSocial").Value)
        Else
            LblCliente.Text = "Nao Encontrado"
        End If

        TmpRs.Close()
        TmpRs = Nothing

        TmpConn.Close()
        TmpConn = Nothing

    End Sub
    ''' <summary>
    ''' Fills LblTrasportador from the clientes row whose idClientes equals the given id, with the
    ''' same "code - name" format and not-found text as the client label.
    ''' </summary>
    Private Sub CarregaDadosTransportadora(ByVal eptIdCliente As Integer)
        Dim TmpSelect As String
        Dim TmpConn As ADODB.Connection
        Dim TmpRs As ADODB.Recordset

        TmpConn = New ADODB.Connection
        TmpConn = ConectarDB()

        TmpRs = New ADODB.Recordset
        TmpSelect = "select * from clientes where idClientes = " & Str(eptIdCliente)
        TmpRs.Open(TmpSelect, TmpConn, 1, -1)

        If TmpRs.RecordCount > 0 Then
            LblTrasportador.Text = IIf(IsDBNull(TmpRs.Fields("CodigoERP").Value), "", TmpRs.Fields("CodigoERP").Value) & " - " & IIf(IsDBNull(TmpRs.Fields("RazaoSocial").Value), "", TmpRs.Fields("RazaoSocial").Value)
        Else
            LblTrasportador.Text = "Nao Encontrado"
        End If

        TmpRs.Close()
        TmpRs = Nothing

        TmpConn.Close()
        TmpConn = Nothing

    End Sub
    Private Sub CarregaDadosExpedicao(ByVal eptIdExpedicao As Integer)
        Dim TmpSelect As String
        Dim TmpConn As ADODB.Connection
        Dim TmpRs As ADODB.Recordset

        TmpConn = New ADODB.Connection
        TmpConn = ConectarDB()

        TmpRs = New ADODB.Recordset
        ' At most the first row of this query is read. When no row matches, every control keeps
        ' its previous value.
        TmpSelect = "select * from expedicao where IdExpedicao = " & Str(eptIdExpedicao)
        TmpRs.Open(TmpSelect, TmpConn, 1, -1)

        Dim l As Integer
        Dim xvaIdStatusExpedicao As Long
        Dim xvaIdLocale As Long
        Dim xvaIdCliente As Long = 0
        Dim xvaIdTransportador As Long = 0

        If TmpRs.RecordCount > 0 Then
            TxtCodigo.Text = IIf(IsDBNull(TmpRs.Fields("IdExpedicao").Value), 0, TmpRs.Fields("IdExpedicao").Value)

            TxtNumeroRom.Text = IIf(IsDBNull(TmpRs.Fields("NumeroRomaneio").Value), "", TmpRs.Fields("NumeroRomaneio").Value)

            ' A null DataHora shows the current date and time instead of leaving the picker
            ' unchanged.
            DtData.Value = IIf(IsDBNull(TmpRs.Fields("DataHora").Value), Now, TmpRs.Fields("DataHora").Value)

            xvaIdLocale = IIf(IsDBNull(TmpRs.Fields("idLocale").Value), 0, TmpRs.Fields("idLocale").Value)

            xvaIdStatusExpedicao = IIf(IsDBNull(TmpRs.Fields("idStatusExpedicao").Value), 0, TmpRs.Fields("idStatusExpedicao").Value)

            xvaIdCliente = IIf(IsDBNull(TmpRs.Fields("idClientes").Value), 0, TmpRs.Fields("idClientes").Value)

            xvaIdTransportador = IIf(IsDBNull(TmpRs.Fields("idTransportador").Value), 0, TmpRs.Fields("idTransportador").Value)

            TxtMotorista.Text = IIf(IsDBNull(TmpRs.Fields("Motorista").Value), "", TmpRs.Fields("Motorista").Value)
            TxtMunicipioPlaca.Text = IIf(IsDBNull(TmpRs.Fields("MunicipioPlaca").Value), "", TmpRs.Fields("MunicipioPlaca").Value)
            TxtVeiculo.Text = IIf(IsDBNull(TmpRs.Fields("Veiculo").Value), "", TmpRs.Fields("Veiculo").Value)
            TxtCavalo.Text = IIf(IsDBNull(TmpRs.Fields("Cavalo").Value), "", TmpRs.Fields("Cavalo").Value)
            TxtCarreta.Text = IIf(IsDBNull(TmpRs.Fields("Carreta").Value), "", TmpRs.Fields("Carreta").Value)
            TxtNFe.Text = IIf(IsDBNull(TmpRs.Fields("NumeroNFE").Value), "", TmpRs.Fields("NumeroNFE").Value)

            TxtNumeroOrc.Text = IIf(IsDBNull(TmpRs.Fields("NumeroOrcamento").Value), "", TmpRs.Fields("NumeroOrcamento").Value)

            LblAutorizado.Text = IIf(IsDBNull(TmpRs.Fields("UtenteAprovacao").Value), "", TmpRs.Fields("UtenteAprovacao").Value)

            TxtCodERP.Text = IIf(IsDBNull(TmpRs.Fields("CodigoERP").Value), "", TmpRs.Fields("CodigoERP").Value)

            ' A null DataPrevista becomes Nothing, so the picker falls back to Now. Otherwise the
            ' stored date is assigned.
            If IsNothing(IIf(IsDBNull(TmpRs.Fields("DataPrevista").Value), Nothing, TmpRs.Fields("DataPrevista").Value)) Then
                DtPrevista.Value = Now
            Else
                DtPrevista.Value = IIf(IsDBNull(TmpRs.Fields("DataPrevista").Value), Nothing, TmpRs.Fields("DataPrevista").Value)
            End If

            ' Only Aprovado = 1 counts as approved. A null, 0 or any other value leaves the box
            ' unchecked and the button labelled AUTORIZAR.
            If (IIf(IsDBNull(TmpRs.Fields("Aprovado").Value), 0, TmpRs.Fields("Aprovado").Value) = 1) Then
                CkAprovado.Checked = True
                LblAprovado.Text = "APROVADO POR"
                BtAutorizar.Text = "DESAPROVAR"
            Else
                CkAprovado.Checked = False
                If LblAutorizado.Text = "" Then
                    LblAprovado.Text = "DESAPROVADO POR"
                    BtAutorizar.Text = "AUTORIZAR"
                Else
                    LblAprovado.Text = "DESAPROVADO POR"
                    BtAutorizar.Text = "AUTORIZAR"
                End If
            End If

            ' Tries each item in turn and stops on the one whose Valor equals the stored id. A
            ' non-matching item resets the index to 0, so with no match the combo ends on its
            ' first item, and an empty combo is never touched. Each index change also raises the
            ' combo's SelectedIndexChanged event.
            For l = 0 To CbLocale.Items.Count - 1
                CbLocale.SelectedIndex = l
                If CType(CbLocale.SelectedItem, CaricaCombo).Valor = xvaIdLocale Then Exit For
                CbLocale.SelectedIndex = 0
            Next

            For l = 0 To CbStatus.Items.Count - 1
                CbStatus.SelectedIndex = l
                If CType(CbStatus.SelectedItem, CaricaCombo).Valor = xvaIdStatusExpedicao Then Exit For
                CbStatus.SelectedIndex = 0
            Next

            If xvaIdStatusExpedicao = 4 Then
            End If

        End If

        TmpRs.Close()
        TmpRs = Nothing

        TmpConn.Close()
        TmpConn = Nothing

        ' The ids are copied to form fields after the recordset is closed. They stay 0 when no
        ' expedicao row was found.
        xIdCliente = xvaIdCliente
        xIdTransportador = xvaIdTransportador

        ' Runs after the header connection is closed, so each loader opens a connection of its
        ' own. The movement loaders receive the form field xIdExpedicao, not the parameter.
        CarregaDadosTransportadora(xvaIdTransportador)
        CarregaDadosCliente(xvaIdCliente)
        CarregaMovime(xIdExpedicao)
        CarregaMovimeProdutos(xIdExpedicao)


    End Sub
    ''' <summary>
    ''' Rebuilds C1F1 from the expedicaoMov rows of one expedition, oldest DataHora first. The
    ''' footer label shows how many rows were loaded and their summed PesoBalanca.
    ''' </summary>
    Private Sub CarregaMovime(ByVal eptIdExpedicao As Integer)
        Dim TmpSelect As String
        Dim TmpConn As ADODB.Connection
        Dim TmpRs As ADODB.Recordset
        Dim TmpRs1 As ADODB.Recordset
        Dim xEtiqueta As String
        Dim xLote As String
        Dim xOp As String
        Dim xDescricao As String

        TmpConn = New ADODB.Connection
        TmpConn = ConectarDB()

        C1F1.BeginUpdate()
        C1F1.Clear(C1.Win.C1FlexGrid.ClearFlags.Content)
        ' Keeps only row 0, the header row, so each Rows.Add below appends at index Rows.Count -
        ' 1.
        C1F1.Rows.Count = 1

        Dim tl As Long = 0
        Dim t2 As Double = 0
        TmpRs = New ADODB.Recordset
        TmpSelect = "select * from expedicaoMov where IdExpedicao = " & Str(eptIdExpedicao) & " order by DataHora"
        TmpRs.Open(TmpSelect, TmpConn, 1, -1)

        If TmpRs.RecordCount > 0 Then
            Do While TmpRs.EOF = False
                C1F1.Rows.Add()
                C1F1.Item(C1F1.Rows.Count - 1, 1) = IIf(IsDBNull(TmpRs.Fields("IdExpedicaoMov").Value), 0, TmpRs.Fields("IdExpedicaoMov").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(TmpRs.Fields("DataHora").Value), Nothing, TmpRs.Fields("DataHora").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(TmpRs.Fields("Etiqueta").Value), "", TmpRs.Fields("Etiqueta").Value)
                xEtiqueta = IIf(IsDBNull(TmpRs.Fields("Etiqueta").Value), "", TmpRs.Fields("Etiqueta").Value)
                C1F1.Item(C1F1.Rows.Count - 1, 4) = IIf(IsDBNull(TmpRs.Fields("RGPallet").Value), "", TmpRs.Fields("RGPallet").Value)
                ' A null weight adds 0 to the total, but the row is still counted in tl.
                t2 += IIf(IsDBNull(TmpRs.Fields("PesoBalanca").Value), 0, TmpRs.Fields("PesoBalanca").Value)
                tl = tl + 1

                ' Column 0 of each data row shows the image taken from Button2.
                C1F1.SetCellImage(C1F1.Rows.Count - 1, 0, Button2.Image)

                TmpRs1 = New ADODB.Recordset
                ' The tag is looked up in producao while the outer recordset stays open on the
                ' same connection. Only the first matching row's lot, order number and product
                ' code and description are used.
                TmpSelect = "select OrdemProd.Lote,OrdemProd.NumeroOP,produtos.descricao, produtos.codigo from (producao left join OrdemProd on producao.idOrdemProd = OrdemProd.idOrdemProd) left join Produtos on producao.idproduto = produtos.idproduto where producao.Etiqueta = '" & DoubleApice(xEtiqueta) & "'"
                TmpRs1.Open(TmpSelect, TmpConn, 1, -1)

                If TmpRs1.RecordCount > 0 Then
                    xLote = IIf(IsDBNull(TmpRs1.Fields("Lote").Value), "", TmpRs1.Fields("Lote").Value)
                    xOp = IIf(IsDBNull(TmpRs1.Fields("NumeroOP").Value), "", TmpRs1.Fields("NumeroOP").Value)
                    xDescricao = IIf(IsDBNull(TmpRs1.Fields("Codigo").Value), "", TmpRs1.Fields("Codigo").Value) & " - " & IIf(IsDBNull(TmpRs1.Fields("Descricao").Value), "", TmpRs1.Fields("Descricao").Value)
                Else
                    xLote = ""
                    xOp = ""
                    xDescricao = ""
                End If

                TmpRs1.Close()
                TmpRs1 = Nothing

                ' An empty order number, whether from no matching row or a null NumeroOP, triggers
                ' a second lookup of the same tag in producaoArc. That lookup sets lot and
                ' description again, to empty strings if it finds nothing.
                If xOp = "" Then
                    TmpRs1 = New ADODB.Recordset
                    TmpSelect = "select OrdemProd.Lote,OrdemProd.NumeroOP,produtos.descricao, produtos.codigo  from (producaoArc left join OrdemProd on producaoArc.idOrdemProd = OrdemProd.idOrdemProd)  left join Produtos on producaoArc.idproduto = produtos.idproduto where producaoArc.Etiqueta = '" & DoubleApice(xEtiqueta) & "'"
                    TmpRs1.Open(TmpSelect, TmpConn, 1, -1)
                    If TmpRs1.RecordCount > 0 Then
                        xLote = IIf(IsDBNull(TmpRs1.Fields("Lote").Value), "", TmpRs1.Fields("Lote").Value)
                        xOp = IIf(IsDBNull(TmpRs1.Fields("NumeroOP").Value), "", TmpRs1.Fields("NumeroOP").Value)
                        xDescricao = IIf(IsDBNull(TmpRs1.Fields("Codigo").Value), "", TmpRs1.Fields("Codigo").Value) & " - " & IIf(IsDBNull(TmpRs1.Fields("Descricao").Value), "", TmpRs1.Fields("Descricao").Value)
                    Else
                        xLote = ""
                        xOp = ""
                        xDescricao = ""
                    End If

                    TmpRs1.Close()
                    TmpRs1 = Nothing
                End If

                ' Columns 5 to 7 hold order number, lot and "code - description", filled after
                ' both lookups have run.
                C1F1.Item(C1F1.Rows.Count - 1, 5) = xOp
                C1F1.Item(C1F1.Rows.Count - 1, 6) = xLote
                C1F1.Item(C1F1.Rows.Count - 1, 7) = xDescricao

                TmpRs.MoveNext()
            Loop
        End If

        TmpRs.Close()
        TmpRs = Nothing

        TmpConn.Close()
        TmpConn = Nothing

        ' Ends the BeginUpdate started before the grid was cleared, so it redraws once after all
        ' rows are added.
        C1F1.EndUpdate()

        ' For example, three rows weighing 500.5, 480 and 510 show "Total: 3 (1,490.50 Kg)" under
        ' an English culture. Separators follow the current culture.
        LblTotale.Text = "Total: " & Format(tl, "N0") & " (" & Format(t2, "N2") & " Kg)"
    End Sub

End Class
