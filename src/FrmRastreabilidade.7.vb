' Event handlers for the traceability form: loading, label reprint, Excel export, printing, lot
' search and the copy-to-clipboard shortcut. CkSimples picks the mode. In simple mode C1F2 is
' shown and C1F1 is hidden, and the other way round otherwise. The load, export and print handlers
' act on the grid that matches that mode. Reprinting a label looks for stored ZPL text by RG in
' two tables. When neither has it, the label is rebuilt from its template using the production
' order data. Dialogs pass results back through shared globals: vLoteSel from the lot search, and
' vTipoImpressoraSel and vImpressoraSel from the printer picker.
Imports ADODB
Imports C1.Win.C1FlexGrid

Partial Public Class FrmRastreabilidade
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Times whichever load runs and shows the elapsed milliseconds as a whole number with no
    ''' grouping. For example, 1234.6 ms is rounded by the "#####0" format and displays as "1235
    ''' ms".
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim tSt As Date = Now()
        ' Simple mode loads through CarregaSimples, and the detailed mode loads through
        ' CarregaParaTestes.
        If CkSimples.Checked = True Then
            CarregaSimples()
        Else
            CarregaParaTestes()
        End If
        Dim tEnd As Date = Now()
        Dim span As TimeSpan = tEnd.Subtract(tSt)
        Dim tLenght As Double = span.TotalMilliseconds
        LblTimer.Text = tLenght.ToString("#####0") & " ms"
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills CbLocale from the Locales table, sorted by name. Entry 0 holds value 0 and empty text,
    ''' and Button6 treats that index as "no locale filter". Each other entry shows the id, a dash
    ''' and the name. A null name for id 7 therefore shows as "7 - ".
    ''' </summary>
    Private Sub CarregaLocale()
        Dim SQL As String
        Dim rs As ADODB.Recordset
        Dim xArray As New ArrayList
        Dim cn As ADODB.Connection
        cn = ConectarDB()
        rs = New ADODB.Recordset
        SQL = "select * from Locales order by Locale"
        xArray.Add(New CaricaCombo(0, ""))
        ' Cursor type 1 is keyset, which gives RecordCount a real count instead of the -1 a
        ' forward-only cursor reports. The RecordCount checks in this form depend on that.
        rs.Open(SQL, cn, 1, -1)
        If rs.RecordCount > 0 Then
            Do While rs.EOF = False
                xArray.Add(New CaricaCombo(rs.Fields("idLocale").Value, ((rs.Fields("idLocale").Value).ToString & " - " & IIf(IsDBNull(rs.Fields("Locale").Value) = True, "", rs.Fields("Locale").Value))))
                rs.MoveNext()
            Loop
        End If
        rs.Close()
        rs = Nothing
        cn.Close()
        cn = Nothing
        ' DisplayMember and ValueMember are set before DataSource so that the binding uses those
        ' properties as soon as the list is attached.
        CbLocale.DisplayMember = "Descrizione"
        CbLocale.ValueMember = "Valor"
        CbLocale.DataSource = xArray
    End Sub

    Private Sub C1F1_Click(sender As Object, e As EventArgs) Handles C1F1.Click

    End Sub

    ''' <summary>
    ''' A click on column 0 of a data row reprints that row's label. The user must have access level
    ''' vNivel of at least 4.
    ''' </summary>
    Private Sub C1F1_MouseClick(sender As Object, e As MouseEventArgs) Handles C1F1.MouseClick
        If C1F1.MouseCol = 0 Then
            If C1F1.MouseRow > 0 Then
                If C1F1.MouseCol = C1F1.Rows.Count - 1 Then : Exit Sub : End If
                If vNivel < 4 Then : MsgBox("Usuario nao habilitado", MsgBoxStyle.Critical) : Exit Sub : End If
                ' The RG is read from column 3 of the grid's current row (C1F1.Row), not from
                ' MouseRow.
                Dim rg As String = C1F1.Item(C1F1.Row, 3)
                Dim cn As ADODB.Connection = ConectarDB()
                Dim rs As ADODB.Recordset
                Dim xz As String
                Dim CodZPL As String
                Dim RG2 As String
                rs = New ADODB.Recordset
                ' The first lookup takes the stored ZPL from producaotempzpl, joined to producao
                ' on idproducao. The RG goes through DoubleApice before it is placed inside the
                ' quoted SQL literal.
                xz = "select producaotempzpl.CodZPL,producao.Etiqueta from producao inner join producaotempzpl on producao.idproducao = producaotempzpl.idproducao where etiqueta = '" & DoubleApice(rg) & "'"
                rs.Open(xz, cn, 1, -1)
                If rs.RecordCount > 0 Then
                    CodZPL = IIf(IsDBNull(rs.Fields("CodZPL").Value) = True, "", rs.Fields("CodZPL").Value)
                    RG2 = IIf(IsDBNull(rs.Fields("Etiqueta").Value) = True, "", rs.Fields("Etiqueta").Value)
                Else
                    CodZPL = ""
                    RG2 = ""
                End If
                rs.Close()
                rs = Nothing
                ' producaoZPL is queried only when the first lookup found no label. RG2 is the
                ' value written to the log at the end.
                If RG2 = "" Then
                    rs = New ADODB.Recordset
                    xz = "select CodZPL,Etiqueta from producaoZPL where etiqueta = '" & DoubleApice(rg) & "'"
                    rs.Open(xz, cn, 1, -1)
                    If rs.RecordCount > 0 Then
                        CodZPL = IIf(IsDBNull(rs.Fields("CodZPL").Value) = True, "", rs.Fields("CodZPL").Value)
                        RG2 = IIf(IsDBNull(rs.Fields("Etiqueta").Value) = True, "", rs.Fields("Etiqueta").Value)
                    Else
                        CodZPL = ""
                        RG2 = ""
                    End If
                    rs.Close()
                    rs = Nothing
                End If
                ' When no stored ZPL exists, the label is rebuilt in a chain of lookups.
                ' producaoarc gives the order id and timestamp. ordemprod joined to produtos gives
                ' the template id, product, OP, lot and shelf-life days. etiquetas gives the
                ' template, and ordemproddadosadd gives the extra fields. A lookup that finds
                ' nothing leaves ids at 0 and strings empty, and later queries then run with id 0.
                If CodZPL = "" Then
                    Dim CodOrdemProd As Long = 0
                    Dim CodEtiqueta As Long = 0
                    Dim CodProd As String = ""
                    Dim CodDescr As String = ""
                    ' Hora starts as the current time, so the printed time and dates fall back to
                    ' now when producaoarc has no row or a null DataHora.
                    Dim Hora As Date = Now()
                    ' pega codproduto, op , lote
                    Dim OP As String = ""
                    Dim Lote As String = ""
                    Dim ZPLEtiqueta As String = ""
                    Dim ldr As String = ""
                    Dim op1 As String = ""
                    Dim safra As String = ""
                    Dim xval As Integer
                    rs = New ADODB.Recordset
                    xz = "select IdOrdemProd,DataHora from producaoarc where etiqueta = '" & DoubleApice(rg) & "'"
                    rs.Open(xz, cn, 1, -1)
                    If rs.RecordCount > 0 Then
                        CodOrdemProd = IIf(IsDBNull(rs.Fields("IdOrdemProd").Value) = True, 0, rs.Fields("IdOrdemProd").Value)
                        Hora = IIf(IsDBNull(rs.Fields("DataHora").Value) = True, Now(), rs.Fields("DataHora").Value)
                    End If
                    rs.Close()
                    rs = Nothing
                    rs = New ADODB.Recordset
                    xz = "select ordemprod.*,produtos.codigo,produtos.descricao as DescricaoProduto,produtos.validade from ordemprod inner join produtos on ordemprod.idproduto = produtos.idproduto where idordemprod = " & Str(CodOrdemProd)
                    rs.Open(xz, cn, 1, -1)
                    If rs.RecordCount > 0 Then
                        CodEtiqueta = IIf(IsDBNull(rs.Fields("IdEtiquetas").Value) = True, 0, rs.Fields("IdEtiquetas").Value)
                        CodProd = IIf(IsDBNull(rs.Fields("Codigo").Value) = True, "", rs.Fields("Codigo").Value)
                        CodDescr = IIf(IsDBNull(rs.Fields("DescricaoProduto").Value) = True, "", rs.Fields("DescricaoProduto").Value)
                        OP = IIf(IsDBNull(rs.Fields("NumeroOP").Value) = True, "", rs.Fields("NumeroOP").Value)
                        Lote = IIf(IsDBNull(rs.Fields("Lote").Value) = True, "", rs.Fields("Lote").Value)
                        xval = IIf(IsDBNull(rs.Fields("validade").Value) = True, 0, rs.Fields("validade").Value)
                    End If
                    rs.Close()
                    rs = Nothing
                    rs = New ADODB.Recordset
                    xz = "select CodZPL from etiquetas where idEtiquetas = " & Str(CodEtiqueta)
                    rs.Open(xz, cn, 1, -1)
                    If rs.RecordCount > 0 Then
                        ZPLEtiqueta = IIf(IsDBNull(rs.Fields("CodZPL").Value) = True, "", rs.Fields("CodZPL").Value)
                    End If
                    rs.Close()
                    rs = Nothing
                    rs = New ADODB.Recordset
                    xz = "select ValorText,idDadosAdd from ordemproddadosadd where idOrdemProd = " & Str(CodOrdemProd)
                    rs.Open(xz, cn, 1, -1)
                    If rs.RecordCount > 0 Then
                        Do While rs.EOF = False
                            ' idDadosAdd 1 fills safra, 2 fills the operators and 3 fills the
                            ' leader. Other ids are ignored, and if an id repeats, the last row
                            ' read wins.
                            If IIf(IsDBNull(rs.Fields("idDadosAdd").Value) = True, 0, rs.Fields("idDadosAdd").Value) = 1 Then
                                safra = IIf(IsDBNull(rs.Fields("ValorText").Value) = True, "", rs.Fields("ValorText").Value)
                            ElseIf IIf(IsDBNull(rs.Fields("idDadosAdd").Value) = True, 0, rs.Fields("idDadosAdd").Value) = 2 Then
                                op1 = IIf(IsDBNull(rs.Fields("ValorText").Value) = True, "", rs.Fields("ValorText").Value)
                            ElseIf IIf(IsDBNull(rs.Fields("idDadosAdd").Value) = True, 0, rs.Fields("idDadosAdd").Value) = 3 Then
                                ldr = IIf(IsDBNull(rs.Fields("ValorText").Value) = True, "", rs.Fields("ValorText").Value)
                            End If
                            rs.MoveNext()
                        Loop
                    End If
                    rs.Close()
                    rs = Nothing
                    ' Each placeholder is replaced in turn, and both @rg@ and @volume@ receive the
                    ' RG. @validade@ is Hora plus xval days: with validade 30 and Hora on day D,
                    ' it prints D+30. "d" gives the culture's short date.
                    CodZPL = ZPLEtiqueta.Replace("@rg@", rg)
                    CodZPL = CodZPL.Replace("@safra@", safra)
                    CodZPL = CodZPL.Replace("@hora@", Format(Hora, "HH:mm:ss"))
                    CodZPL = CodZPL.Replace("@data@", Format(Hora, "d"))
                    CodZPL = CodZPL.Replace("@validade@", Format(Hora.AddDays(xval), "d"))
                    CodZPL = CodZPL.Replace("@lote@", Lote)
                    CodZPL = CodZPL.Replace("@ordprod@", OP)
                    CodZPL = CodZPL.Replace("@codproduto@", CodProd)
                    CodZPL = CodZPL.Replace("@lider@", ldr)
                    CodZPL = CodZPL.Replace("@operadores@", op1)
                    CodZPL = CodZPL.Replace("@produto@", CodDescr)
                    CodZPL = CodZPL.Replace("@volume@", rg)
                End If
                ' fine pegacodproduto , op , lote
                cn.Close()
                cn = Nothing
                ' When vIsConvertZPL is 1, the bytes from Conversor.BinaryToArray are turned back
                ' into text through ChrW, one character per byte, each with the same code point as
                ' the byte value. Otherwise the ZPL text is used unchanged.
                Dim xPrintZPL1 As New System.Text.StringBuilder
                If vIsConvertZPL = 1 Then
                    Dim xStream As Byte() = Conversor.BinaryToArray(CodZPL)
                    For j As Integer = 0 To xStream.Length - 1
                        xPrintZPL1.Append(ChrW(xStream(j)))
                    Next
                Else
                    xPrintZPL1.Append(CodZPL)
                End If
                ' vTipoImpressoraSel is preset to "NO PRINT", so closing the dialog without a
                ' choice skips printing. The dialog starts with the Zebra port, IP and printer
                ' defaults. Only the "WINDOWS" type prints here, to vImpressoraSel. Any other
                ' chosen type prints nothing in this method but still reaches the log call.
                Dim xImp As New FrmImpressoras
                vTipoImpressoraSel = "NO PRINT"
                xImp.xxPorta = vPortaZebra1
                xImp.xxIP = vIpZebra1
                xImp.xxPrinter = vPrinterZebra1
                xImp.ShowDialog()
                If vTipoImpressoraSel = "NO PRINT" Then : Exit Sub : End If
                If vTipoImpressoraSel = "WINDOWS" Then
                    ' With vIsConvertTo203DPI set, the text goes through ConvertZPL300To202 before
                    ' it is sent.
                    If vIsConvertTo203DPI = False Then
                        ImprimeZPL(xPrintZPL1.ToString, vImpressoraSel)
                    Else
                        ImprimeZPL(ConvertZPL300To202(xPrintZPL1.ToString), vImpressoraSel)
                    End If
                End If
                ' RG2 is empty when neither ZPL table had the label, so the log message then ends
                ' without an RG even though a label was rebuilt from rg.
                RegistraLog("Impressao", "Reimpressao", "reimprimiu etiqueta de produto RG: " & RG2, vUtente)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exports whichever grid the current mode shows. IncludeFixedCells keeps the header row in the
    ''' spreadsheet.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim SaveFileDialog1 As New SaveFileDialog
        SaveFileDialog1.Filter = "Excel files (*.xls)|*.xls|All files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.RestoreDirectory = True
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If CkSimples.Checked = True Then
                C1F2.SaveExcel(SaveFileDialog1.FileName, "Report Rastreabilidade", FileFlags.IncludeFixedCells)
            Else
                C1F1.SaveExcel(SaveFileDialog1.FileName, "Report Rastreabilidade", FileFlags.IncludeFixedCells)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A change to the start date reloads the production orders through CarregaOP.
    ''' </summary>
    Private Sub DtDal_ValueChanged(sender As Object, e As EventArgs) Handles DtDal.ValueChanged
        CarregaOP()
    End Sub

    ''' <summary>
    ''' A change to the end date reloads the production orders the same way.
    ''' </summary>
    Private Sub DtAl_ValueChanged(sender As Object, e As EventArgs) Handles DtAl.ValueChanged
        CarregaOP()
    End Sub

    ''' <summary>
    ''' The lot search returns its result in vLoteSel, which is cleared first so that cancelling
    ''' leaves TxtOP unchanged. When CkDataSel is ticked, the search is limited to the DtDal–DtAl
    ''' range. Writing TxtOP fires TxtOP_TextChanged, which reloads CarregaOP.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        vLoteSel = ""
        Dim xfrm As New FrmCercaLote
        If CkDataSel.Checked = True Then
            xfrm.xIsCercaData = True
            xfrm.xDataInicial = DtDal.Value
            xfrm.xDataFinal = DtAl.Value
        Else
            xfrm.xIsCercaData = False
        End If
        xfrm.ShowDialog()
        If vLoteSel = "" Then : Exit Sub : End If
        TxtOP.Text = vLoteSel
    End Sub

    ''' <summary>
    ''' Builds the print header from the active filters. Each filter adds its own line only when it
    ''' is set, and the period line is always first.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim xTitle As String
        Dim xLoteTit As String
        If TxtOP.Text = "" Then
            xLoteTit = ""
        Else
            xLoteTit = "Lote: " & TxtOP.Text & vbCrLf
        End If
        Dim xLocaleTit As String
        ' The locale check uses <= 0, so no selection (-1) is skipped as well. The order and
        ' product checks below skip only index 0.
        If CbLocale.SelectedIndex <= 0 Then
            xLocaleTit = ""
        Else
            xLocaleTit = "Local de Armazenagem: " & CbLocale.Text & vbCrLf
        End If
        Dim xOPTit As String
        If CbOrdemProd.SelectedIndex = 0 Then
            xOPTit = ""
        Else
            xOPTit = "Ordem Prod: " & CbOrdemProd.Text & vbCrLf
        End If
        Dim xProdTit As String
        If CbProduto.SelectedIndex = 0 Then
            xProdTit = ""
        Else
            xProdTit = "Produto: " & CbProduto.Text & vbCrLf
        End If
        Dim xRGTit As String
        If TxtRG.Text = "" Then
            xRGTit = ""
        Else
            xRGTit = "RG: " & TxtRG.Text & vbCrLf
        End If
        Dim xCliTit As String
        If LblCliente.Text = "" Then
            xCliTit = ""
        Else
            xCliTit = "Cliente: " & LblCliente.Text & vbCrLf
        End If
        ' Both checkbox states go on one line. When both are ticked, the line reads "|X|
        ' Conferidos  |X| Nao Conferido|".
        Dim xZ As String = ""
        If CkConferido.Checked = True Then
            xZ = "|X| Conferidos  "
        Else
            xZ = "| | Conferidos  "
        End If
        If CkNaoConferidos.Checked = True Then
            xZ += "|X| Nao Conferido|" & vbCrLf
        Else
            xZ += "| | Nao Conferido|" & vbCrLf
        End If

        xTitle = "Periodo: " & DtDal.Text & " - " & DtAl.Text & vbCrLf &
            xLoteTit &
            xLocaleTit &
            xOPTit &
            xProdTit &
            xRGTit &
            xZ &
            xCliTit

        ' Column 0 is hidden for the print and then shown again. The footer holds the print
        ' timestamp in general "G" format followed by the LblTotale text.
        If CkSimples.Checked = True Then
            C1F2.PrintParameters.HeaderFont = New Font("Arial", 11, FontStyle.Bold)
            C1F2.Cols(0).Visible = False
            C1F2.PrintGrid("Report Rastreabilidade", PrintGridFlags.ShowPageOfPages + PrintGridFlags.FitToPageWidth, xTitle, "Impressao: " & Format(Now(), "G") & vbCrLf & LblTotale.Text)
            C1F2.Cols(0).Visible = True
        Else
            C1F1.PrintParameters.HeaderFont = New Font("Arial", 11, FontStyle.Bold)
            C1F1.Cols(0).Visible = False
            C1F1.PrintGrid("Report Rastreabilidade", PrintGridFlags.ShowPageOfPages + PrintGridFlags.FitToPageWidth, xTitle, "Impressao: " & Format(Now(), "G") & vbCrLf & LblTotale.Text)
            C1F1.Cols(0).Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Shows the grid that matches the mode. Label6 and CbAgrupa, the grouping choice, are visible
    ''' only in simple mode.
    ''' </summary>
    Private Sub CkSimples_CheckedChanged(sender As Object, e As EventArgs) Handles CkSimples.CheckedChanged
        If CkSimples.Checked = True Then
            C1F2.Visible = True
            C1F1.Visible = False
            Label6.Visible = True
            CbAgrupa.Visible = True
        Else
            C1F2.Visible = False
            C1F1.Visible = True
            Label6.Visible = False
            CbAgrupa.Visible = False
        End If
    End Sub

    Private Sub C1F2_Click(sender As Object, e As EventArgs) Handles C1F2.Click

    End Sub

    Private Sub LblCliente_Click(sender As Object, e As EventArgs) Handles LblCliente.Click

    End Sub


    ''' <summary>
    ''' A double-click copies the current cell's text, skipping columns 0 and 1 and the header row.
    ''' Empty text is skipped because Clipboard.SetText throws on an empty string.
    ''' </summary>
    Private Sub C1F2_DoubleClick(sender As Object, e As EventArgs) Handles C1F2.DoubleClick
        If C1F2.Rows.Count > 0 Then
            If C1F2.MouseCol > 1 Then
                If C1F2.MouseRow > 0 Then
                    Dim xTexto As String = Convert.ToString(C1F2.Item(C1F2.Row, C1F2.Col))
                    If xTexto <> "" Then Clipboard.SetText(xTexto)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same copy behaviour for the detailed grid, where a single click on column 0 is already used
    ''' for reprinting.
    ''' </summary>
    Private Sub C1F1_DoubleClick(sender As Object, e As EventArgs) Handles C1F1.DoubleClick
        If C1F1.Rows.Count > 0 Then
            If C1F1.MouseCol > 1 Then
                If C1F1.MouseRow > 0 Then
                    Dim xTexto As String = Convert.ToString(C1F1.Item(C1F1.Row, C1F1.Col))
                    If xTexto <> "" Then Clipboard.SetText(xTexto)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Typing a lot, or receiving one from the lot search, reloads the production orders.
    ''' </summary>
    Private Sub TxtOP_TextChanged(sender As Object, e As EventArgs) Handles TxtOP.TextChanged
        CarregaOP()
    End Sub
End Class
