' Implements a traceability screen that searches production records by date range and optional
' filters, then totals, prints and reprints what it finds. CarregaParaTestes turns the filter
' controls into SQL clauses, runs a UNION over the selected archive table and the live Producao
' table, and binds the result to grid C1F1 through the DsRast dataset.
' CbTabella_SelectedIndexChanged sets the shared fields xTabella and xTabellaEV, so it must run
' before a search for the query to name real tables. Button7_Click prints from DsRast or
' DsRastSimples, so a search must come first. C1F2_MouseClick reprints a pallet label from grid
' C1F2 when grouping is "Pallet".
Imports System.Text
Imports C1.Win.C1FlexGrid

Partial Public Class FrmRastreabilidade
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the traceability grid and the total label. It reads every filter control plus the
    ''' shared fields xTabella, xTabellaEV, xIdCliente and vDataBaseTipo. It sends a single query,
    ''' and nothing is cached between calls.
    ''' </summary>
    Private Sub CarregaParaTestes()

        Dim xSql As String
        Dim xTotProd As Long = 0
        Dim xPesoTot As Double = 0
        ' BeginUpdate pairs with the EndUpdate in the Finally block, so the grid stops repainting
        ' even if the query throws.
        C1F1.BeginUpdate()
        C1F1.Rows(0).Height = 55

        ' Each filter is built twice. The first copy qualifies columns with producao for the lower
        ' half of the UNION, and the "2" copy qualifies them with xTabella for the upper half. An
        ' inactive filter is an empty string, so the pieces can always be concatenated.
        Dim xFiltroRG, XFiltroPr, xFiltroCliente, xFiltroCon, xFiltroVen, xFiltroLoc, xFiltroNaoCon, xFiltroOp, xFiltroLote As String
        Dim xFiltroRG2, XFiltroPr2, xFiltroCliente2, xFiltroCon2, xFiltroVen2, xFiltroLoc2, xFiltroNaoCon2, xFiltroOp2, xFiltroLote2 As String

        Dim cn As ADODB.Connection = ConectarDB()
        Try

        If TxtRG.Text.Trim = "" Then
            xFiltroRG = ""
            xFiltroRG2 = ""
        Else
            ' DoubleApice is applied to free-text input before it is placed inside single quotes
            ' in the SQL.
            xFiltroRG = " and producao.Etiqueta = '" & DoubleApice(TxtRG.Text) & "' "
            xFiltroRG2 = " and " & xTabella & ".Etiqueta = '" & DoubleApice(TxtRG.Text) & "' "
        End If


        ' Index 0 is treated as "no selection", as is -1, so only a real item adds a filter. The
        ' same rule holds for CbLocale and CbOrdemProd.
        If CbProduto.SelectedIndex <= 0 Then
            XFiltroPr = ""
            XFiltroPr2 = ""
        Else
            XFiltroPr = " and producao.idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
            XFiltroPr2 = " and " & xTabella & ".idProduto =  " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
        End If

        If xIdCliente > 0 Then
            ' Str puts a leading space before a non-negative number (Str(7) gives " 7"). The space
            ' is harmless inside the SQL.
            xFiltroCliente = " and producao.idClientes = " & Str(xIdCliente) & " "
            xFiltroCliente2 = " and " & xTabella & ".idClientes = " & Str(xIdCliente) & " "
        Else
            xFiltroCliente = ""
            xFiltroCliente2 = ""
        End If

        ' The two check boxes are independent. Checking both adds "Conferido = 1" and "Conferido =
        ' 0" together, which returns no rows.
        If CkConferido.Checked = True Then
            xFiltroCon = " and producao.Conferido = 1 "
            xFiltroCon2 = " and " & xTabella & ".Conferido = 1 "
        Else
            xFiltroCon = ""
            xFiltroCon2 = ""
        End If

        If CkNaoConferidos.Checked Then
            xFiltroNaoCon = " and producao.Conferido = 0 "
            xFiltroNaoCon2 = " and " & xTabella & ".Conferido = 0 "
        Else
            xFiltroNaoCon = ""
            xFiltroNaoCon2 = ""
        End If

        If CkVendidos.Checked = True Then
            xFiltroVen = " and producao.vendido = 1 "
            xFiltroVen2 = " and " & xTabella & ".vendido = 1 "
        Else
            xFiltroVen = ""
            xFiltroVen2 = ""
        End If

        If CbLocale.SelectedIndex <= 0 Then
            xFiltroLoc = ""
            xFiltroLoc2 = ""
        Else
            xFiltroLoc = " and producao.idLocale =  " & CType(CbLocale.SelectedItem, CaricaCombo).Valor & " "
            xFiltroLoc2 = " and " & xTabella & ".idLocale =  " & CType(CbLocale.SelectedItem, CaricaCombo).Valor & " "
        End If

        If CbOrdemProd.SelectedIndex <= 0 Then
            xFiltroOp = ""
            xFiltroOp2 = ""
        Else
            xFiltroOp = " and producao.IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
            xFiltroOp2 = " and " & xTabella & ".IdOrdemProd = " & CType(CbOrdemProd.SelectedItem, CaricaCombo).Valor & " "
        End If


        If TxtOP.Text.Trim = "" Then
            xFiltroLote = ""
            xFiltroLote2 = ""
        Else
            ' Both copies filter on OrdemProd.Lote, because both halves of the UNION left-join
            ' OrdemProd under that same name.
            xFiltroLote = " and OrdemProd.Lote = '" & DoubleApice(TxtOP.Text) & "' "
            xFiltroLote2 = " and OrdemProd.Lote = '" & DoubleApice(TxtOP.Text) & "' "
        End If

        Dim rsPallet As ADODB.Recordset
        Dim XPallet As Long
        ' A pallet RG is recognised only when it is 13 or 19 characters long and starts with "PL".
        ' Any other text stays a plain label filter.
        If TxtRG.Text.Length = 19 Or TxtRG.Text.Length = 13 Then
            If Mid(TxtRG.Text, 1, 2) = "PL" Then
                rsPallet = New ADODB.Recordset
                xSql = "select idPallet from pallet where RGPallet = '" & DoubleApice(TxtRG.Text) & "'"

                ' The live pallet table is checked first. The archive table palletArc is queried
                ' only when no id was found, so a live pallet wins if both have the RG.
                rsPallet.Open(xSql, cn, ADODB.CursorTypeEnum.adOpenKeyset)

                If rsPallet.RecordCount > 0 Then
                    ' A NULL idPallet is read as 0, which the code treats the same as "not a
                    ' pallet".
                    XPallet = IIf(IsDBNull(rsPallet.Fields("idPallet").Value), 0, rsPallet.Fields("idPallet").Value)
                Else
                    XPallet = 0
                End If
                rsPallet.Close()
                rsPallet = Nothing

                If XPallet = 0 Then
                    rsPallet = New ADODB.Recordset
                    xSql = "select idPallet from palletArc where RGPallet = '" & DoubleApice(TxtRG.Text) & "'"

                    rsPallet.Open(xSql, cn, ADODB.CursorTypeEnum.adOpenKeyset)

                    If rsPallet.RecordCount > 0 Then
                        XPallet = IIf(IsDBNull(rsPallet.Fields("idPallet").Value), 0, rsPallet.Fields("idPallet").Value)
                    Else
                        XPallet = 0
                    End If
                    rsPallet.Close()
                    rsPallet = Nothing
                End If
            Else
                XPallet = 0
            End If
        Else
            XPallet = 0
        End If
        ' The wait cursor is set inside the Try, so the Finally block always puts it back to
        ' Default.
        Me.Cursor = Cursors.WaitCursor
        ' XPallet = 0 means a normal search, where the RG filter (if any) matches Etiqueta.
        ' Otherwise, further down, the RG filters are replaced by an idPallet match so the query
        ' lists every label on that pallet.
        If XPallet = 0 Then
            If vDataBaseTipo = "SQLServer" Then
                ' SQL Server dialect, using iif for the Sim/Nao column. The two SELECTs must keep
                ' the same column count and order for the UNION. Plain UNION also removes rows
                ' that are identical in both tables. Each label can join several rows through
                ' xTabellaEV, Expedicao and Clientes, which can repeat a label in the result.
                xSql = "select " & xTabella & ".Quant," & xTabella & ".DataHora as 'Data_Producao'," & xTabella & ".Etiqueta as 'RG'," & xTabella & ".PesoBalanca as 'Peso',iif(" & xTabella & ".Conferido=1,'Sim','Nao') as 'Leitura',
CONCAT(produtos.Codigo,' ',produtos.Descricao) as 'Produto',
CONCAT('O. E: ',expedicao.codigoerp,' - ',Clientes.RazaoSocial) as 'Cliente'
from " & xTabella & "
left join Locales on " & xTabella & ".idLocale = locales.idLocale
left join produtos on " & xTabella & ".idproduto = produtos.idproduto
left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd
left join " & xTabellaEV & " on " & xTabella & ".Etiqueta = " & xTabellaEV & ".Etiqueta
left join Expedicao on " & xTabellaEV & ".IdExpedicao = Expedicao.IdExpedicao
left join Clientes on Expedicao.idClientes = Clientes.IdClientes
where " & xTabella & ".DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & xFiltroRG2 & XFiltroPr2 & xFiltroCliente2 & xFiltroCon2 & xFiltroVen2 & xFiltroLoc2 & xFiltroNaoCon2 & xFiltroOp2 & xFiltroLote2 & "
UNION 
Select Producao.Quant,Producao.DataHora As 'Data_Producao',Producao.Etiqueta as 'RG',Producao.PesoBalanca as 'Peso',iif(Producao.Conferido=1,'Sim','Nao') as 'Leitura',
CONCAT(produtos.Codigo,' ',produtos.Descricao) as 'Produto',
CONCAT('O. E: ',expedicao.codigoerp,' - ',Clientes.RazaoSocial) as 'Cliente'
From Producao
Left Join Locales on Producao.idLocale = locales.idLocale
Left Join produtos on Producao.idproduto = produtos.idproduto
Left Join OrdemProd on Producao.idOrdemProd = OrdemProd.idOrdemProd
Left Join " & xTabellaEV & " on Producao.Etiqueta = " & xTabellaEV & ".Etiqueta
Left Join Expedicao on " & xTabellaEV & ".IdExpedicao = Expedicao.IdExpedicao
Left Join Clientes on Expedicao.idClientes = Clientes.IdClientes
where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & xFiltroRG & XFiltroPr & xFiltroCliente & xFiltroCon & xFiltroVen & xFiltroLoc & xFiltroNaoCon & xFiltroOp & xFiltroLote & " "
            Else
                ' Same query for the non-SQL Server branch. The only change is that if() replaces
                ' iif(), so both branches must be edited together.
                xSql = "select " & xTabella & ".Quant," & xTabella & ".DataHora as 'Data_Producao'," & xTabella & ".Etiqueta as 'RG'," & xTabella & ".PesoBalanca as 'Peso',if(" & xTabella & ".Conferido=1,'Sim','Nao') as 'Leitura',
CONCAT(produtos.Codigo,' ',produtos.Descricao) as 'Produto',
CONCAT('O. E: ',expedicao.codigoerp,' - ',Clientes.RazaoSocial) as 'Cliente'
from " & xTabella & "
left join Locales on " & xTabella & ".idLocale = locales.idLocale
left join produtos on " & xTabella & ".idproduto = produtos.idproduto
left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd
left join " & xTabellaEV & " on " & xTabella & ".Etiqueta = " & xTabellaEV & ".Etiqueta
left join Expedicao on " & xTabellaEV & ".IdExpedicao = Expedicao.IdExpedicao
left join Clientes on Expedicao.idClientes = Clientes.IdClientes
where " & xTabella & ".DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & xFiltroRG2 & XFiltroPr2 & xFiltroCliente2 & xFiltroCon2 & xFiltroVen2 & xFiltroLoc2 & xFiltroNaoCon2 & xFiltroOp2 & xFiltroLote2 & " 
UNION 
Select Producao.Quant,Producao.DataHora As 'Data_Producao',Producao.Etiqueta as 'RG',Producao.PesoBalanca as 'Peso',if(Producao.Conferido=1,'Sim','Nao') as 'Leitura',
CONCAT(produtos.Codigo,' ',produtos.Descricao) as 'Produto',
CONCAT('O. E: ',expedicao.codigoerp,' - ',Clientes.RazaoSocial) as 'Cliente'
From Producao
Left Join Locales on Producao.idLocale = locales.idLocale
Left Join produtos on Producao.idproduto = produtos.idproduto
Left Join OrdemProd on Producao.idOrdemProd = OrdemProd.idOrdemProd
Left Join " & xTabellaEV & " on Producao.Etiqueta = " & xTabellaEV & ".Etiqueta
Left Join Expedicao on " & xTabellaEV & ".IdExpedicao = Expedicao.IdExpedicao
Left Join Clientes on Expedicao.idClientes = Clientes.IdClientes
where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "'" & xFiltroRG & XFiltroPr & xFiltroCliente & xFiltroCon & xFiltroVen & xFiltroLoc & xFiltroNaoCon & xFiltroOp & xFiltroLote & " "
            End If
        Else
            ' These overwrite the Etiqueta filters built earlier. For example, with RG "PL..."
            ' resolving to id 42, both halves get " And ...idPallet =  42 " instead of the label
            ' match.
            xFiltroRG2 = " And " & xTabella & ".idPallet = " & Str(XPallet) & " "
            xFiltroRG = " And producao.idPallet = " & Str(XPallet) & " "

            If vDataBaseTipo = "SQLServer" Then
                ' Pallet variant of the same UNION. Here the product column joins code and
                ' description with " - " instead of a single space.
                xSql = "select  " & xTabella & ".Quant," & xTabella & ".DataHora as 'Data_Producao'," & xTabella & ".Etiqueta as 'RG'," & xTabella & ".PesoBalanca as 'Peso',iif(" & xTabella & ".Conferido=1,'Sim','Nao') as 'Leitura',
CONCAT(produtos.Codigo,' - ',produtos.Descricao) as 'Produto',
CONCAT('O. E: ',expedicao.codigoerp,' - ',Clientes.RazaoSocial) as 'Cliente'
from " & xTabella & "
left join Locales on " & xTabella & ".idLocale = locales.idLocale
left join produtos on " & xTabella & ".idproduto = produtos.idproduto
left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd
left join " & xTabellaEV & " on " & xTabella & ".Etiqueta = " & xTabellaEV & ".Etiqueta
left join Expedicao on " & xTabellaEV & ".IdExpedicao = Expedicao.IdExpedicao
left join Clientes on Expedicao.idClientes = Clientes.IdClientes  
where " & xTabella & ".DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroRG2 & XFiltroPr2 & xFiltroCliente2 & xFiltroCon2 & xFiltroVen2 & xFiltroLoc2 & xFiltroNaoCon2 & xFiltroOp2 & xFiltroLote2 & "  
UNION 
select  Producao.Quant,Producao.DataHora as 'Data_Producao',Producao.Etiqueta as 'RG',Producao.PesoBalanca as 'Peso',iif(Producao.Conferido=1,'Sim','Nao') as 'Leitura',
CONCAT(produtos.Codigo,' - ',produtos.Descricao) as 'Produto',
CONCAT('O. E: ',expedicao.codigoerp,' - ',Clientes.RazaoSocial) as 'Cliente'
from Producao
left join Locales on Producao.idLocale = locales.idLocale
left join produtos on Producao.idproduto = produtos.idproduto
left join OrdemProd on Producao.idOrdemProd = OrdemProd.idOrdemProd
left join " & xTabellaEV & " on Producao.Etiqueta = " & xTabellaEV & ".Etiqueta
left join Expedicao on " & xTabellaEV & ".IdExpedicao = Expedicao.IdExpedicao
left join Clientes on Expedicao.idClientes = Clientes.IdClientes  
where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroRG & XFiltroPr & xFiltroCliente & xFiltroCon & xFiltroVen & xFiltroLoc & xFiltroNaoCon & xFiltroOp & xFiltroLote
            Else
                ' Non-SQL Server pallet variant, using if(). It must stay aligned with the three
                ' queries above.
                xSql = "select  " & xTabella & ".Quant," & xTabella & ".DataHora as 'Data_Producao'," & xTabella & ".Etiqueta as 'RG'," & xTabella & ".PesoBalanca as 'Peso',if(" & xTabella & ".Conferido=1,'Sim','Nao') as 'Leitura',
CONCAT(produtos.Codigo,' - ',produtos.Descricao) as 'Produto',
CONCAT('O. E: ',expedicao.codigoerp,' - ',Clientes.RazaoSocial) as 'Cliente'
from " & xTabella & "
left join Locales on " & xTabella & ".idLocale = locales.idLocale
left join produtos on " & xTabella & ".idproduto = produtos.idproduto
left join OrdemProd on " & xTabella & ".idOrdemProd = OrdemProd.idOrdemProd
left join " & xTabellaEV & " on " & xTabella & ".Etiqueta = " & xTabellaEV & ".Etiqueta
left join Expedicao on " & xTabellaEV & ".IdExpedicao = Expedicao.IdExpedicao
left join Clientes on Expedicao.idClientes = Clientes.IdClientes  
where " & xTabella & ".DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and " & xTabella & ".DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroRG2 & XFiltroPr2 & xFiltroCliente2 & xFiltroCon2 & xFiltroVen2 & xFiltroLoc2 & xFiltroNaoCon2 & xFiltroOp2 & xFiltroLote2 & " 
UNION 
select  Producao.Quant,Producao.DataHora as 'Data_Producao',Producao.Etiqueta as 'RG',Producao.PesoBalanca as 'Peso',if(Producao.Conferido=1,'Sim','Nao') as 'Leitura',
CONCAT(produtos.Codigo,' - ',produtos.Descricao) as 'Produto',
CONCAT('O. E: ',expedicao.codigoerp,' - ',Clientes.RazaoSocial) as 'Cliente'
from Producao
left join Locales on Producao.idLocale = locales.idLocale
left join produtos on Producao.idproduto = produtos.idproduto
left join OrdemProd on Producao.idOrdemProd = OrdemProd.idOrdemProd
left join " & xTabellaEV & " on Producao.Etiqueta = " & xTabellaEV & ".Etiqueta
left join Expedicao on " & xTabellaEV & ".IdExpedicao = Expedicao.IdExpedicao
left join Clientes on Expedicao.idClientes = Clientes.IdClientes  
where Producao.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and Producao.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' " & xFiltroRG & XFiltroPr & xFiltroCliente & xFiltroCon & xFiltroVen & xFiltroLoc & xFiltroNaoCon & xFiltroOp & xFiltroLote & " "
            End If
        End If

        Dim rs As New ADODB.Recordset

        rs.Open(xSql, cn, ADODB.CursorTypeEnum.adOpenKeyset)
        ' The dataset is cleared and then refilled by ConvertRecordsetToDataset under the table
        ' name "Rastreabilidade". Tables(0) is then read as that result.
        DsRast.Clear()
        DsRast = ConvertRecordsetToDataset(rs, "Rastreabilidade", DsRast)

        C1F1.DataSource = DsRast.Tables(0)

        ' Compute returns DBNull when there are no rows, so empty results show totals of 0. IIf
        ' evaluates both arguments, so each Compute runs twice.
        xPesoTot = IIf(IsDBNull(DsRast.Tables(0).Compute("SUM(Peso)", "")), 0, DsRast.Tables(0).Compute("SUM(Peso)", ""))
        xTotProd = IIf(IsDBNull(DsRast.Tables(0).Compute("SUM(Quant)", "")), 0, DsRast.Tables(0).Compute("SUM(Quant)", ""))
        ' Sorts ascending by grid column 2. This relies on the column order produced by the SELECT
        ' and the grid binding.
        C1F1.Sort(SortFlags.Ascending, 2)
        Finally
        C1F1.EndUpdate()

        ' The connection comes from ConectarDB and is closed here on every path. Recordsets opened
        ' on it do not outlive this method.
        cn.Close()
        cn = Nothing
        Me.Cursor = Cursors.Default
        End Try
        ' This line sits after the Try block. If the query throws, the exception leaves the method
        ' before the label is updated, and the old totals stay visible. Format with N0/N2 uses the
        ' current culture's separators.
        LblTotale.Text = "Total: " & Format(xTotProd, "N0") & " (Peso Total: " & Format(xPesoTot, "N2") & " Kg)"
    End Sub

    ''' <summary>
    ''' Builds a text header that lists the active filters, one per line, and hands it with the
    ''' current data to FrmStampaReport. The report shows whatever the last search loaded, not the
    ''' current control values.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim xLote As String
        Dim xLoteFiltro, XLocaleFiltro, XTurnoFiltro, xProdutoFiltro, xRGFiltro, xClienteFiltro As String
        If TxtOP.Text = "" Then
            xLoteFiltro = ""
        Else
            xLoteFiltro = "Lote: " & TxtOP.Text & vbCrLf
        End If
        If CbLocale.SelectedIndex <= 0 Then
            XLocaleFiltro = ""
        Else
            XLocaleFiltro = "Local de Armazenagem: " & CbLocale.Text & vbCrLf
        End If
        If CbOrdemProd.SelectedIndex = 0 Then
            XTurnoFiltro = ""
        Else
            XTurnoFiltro = "Ordem Prod: " & CbOrdemProd.Text & vbCrLf
        End If

        If CbProduto.SelectedIndex = 0 Then
            xProdutoFiltro = ""
        Else
            xProdutoFiltro = "Produto: " & CbProduto.Text & vbCrLf
        End If
        If TxtRG.Text = "" Then
            xRGFiltro = ""
        Else
            xRGFiltro = "RG: " & TxtRG.Text & vbCrLf
        End If
        ' "Cliente" is treated like an empty label, meaning no customer has been chosen.
        If LblCliente.Text = "" Then
            xClienteFiltro = ""
        Else
            If LblCliente.Text = "Cliente" Then
                xClienteFiltro = ""
            Else
                xClienteFiltro = "Cliente: " & LblCliente.Text & vbCrLf
            End If

        End If
        Dim xLeitura = ""
        If CkConferido.Checked = True Then
            xLeitura = "|X| Conferidos  "
        Else
            xLeitura = ""
        End If
        ' xLeitura always ends with a line break, so the customer line that follows starts on its
        ' own line whatever the check boxes say.
        If CkNaoConferidos.Checked = True Then
            xLeitura = xLeitura & "|X| Nao Conferido|" & vbCrLf
        Else
            xLeitura = xLeitura & vbCrLf
        End If
        xLote = "Periodo: " & DtDal.Text & " - " & DtAl.Text & vbCrLf & xLoteFiltro & XLocaleFiltro & XTurnoFiltro & xProdutoFiltro & xRGFiltro & xLeitura & xClienteFiltro
        Dim FrmStampa As New FrmStampaReport
        ' The simple report reads DsRastSimples, while the detailed report reads DsRast, which
        ' CarregaParaTestes fills.
        If CkSimples.Checked = True Then
            FrmStampa.xRelatorio = "C1rSimples"
            FrmStampa.C1rSimples.DataSource.Recordset = DsRastSimples.Tables(0)
            FrmStampa.C1rSimples.Fields("LblDados").Text = xLote
            ' The column caption follows the grouping chosen in CbAgrupa. Any text other than the
            ' three listed falls back to "Produto".
            If CbAgrupa.Text = "Lote" Then
                FrmStampa.C1rSimples.Fields("LblDescriz").Text = "Lote - Produto"
            Else
                If CbAgrupa.Text = "Lote e Data" Then
                    FrmStampa.C1rSimples.Fields("LblDescriz").Text = "Data e Lote - Produto"
                Else
                    If CbAgrupa.Text = "Pallet" Then
                        FrmStampa.C1rSimples.Fields("LblDescriz").Text = "RG Pallet"
                    Else
                        FrmStampa.C1rSimples.Fields("LblDescriz").Text = "Produto"
                    End If

                End If
            End If


            FrmStampa.ShowDialog()
        Else
            FrmStampa.xRelatorio = "C1r"
            FrmStampa.C1r.DataSource.Recordset = DsRast.Tables(0)
            FrmStampa.C1r.Fields("LblDados").Text = xLote

            FrmStampa.ShowDialog()
        End If
    End Sub

    Private Sub CbProduto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbProduto.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Clicking the first column of a data row in C1F2 reprints the pallet's stored ZPL label. This
    ''' works only under "Pallet" grouping, where column 0 shows the print icon, and only for users
    ''' with vNivel of at least 4.
    ''' </summary>
    Private Sub C1F2_MouseClick(sender As Object, e As MouseEventArgs) Handles C1F2.MouseClick

        If C1F2.MouseCol = 0 Then
            If C1F2.MouseRow > 0 Then
                If C1F2.MouseCol = C1F2.Rows.Count - 1 Then
                    Exit Sub
                End If


                If CbAgrupa.Text <> "Pallet" Then
                    Exit Sub
                End If

                If vNivel < 4 Then
                    MsgBox("Usuario nao habilitado", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                Dim ZPL As String
                Dim XRG As String

                ' The RG is read from column 1 of the grid's current row (C1F2.Row), not from
                ' MouseRow.
                XRG = C1F2(C1F2.Row, 1)

                Dim cn As ADODB.Connection = ConectarDB()
                Dim rs As New ADODB.Recordset


                Dim xSql As String = "select scriptZPL,RGPallet from pallet where rgpallet = ?"
                Dim cmd As New ADODB.Command
                cmd.ActiveConnection = cn
                cmd.CommandText = xSql
                ' ADO requires a positive size for a variable-length parameter, so an empty RG is
                ' sent with size 1.
                cmd.Parameters.Append(cmd.CreateParameter("rgpallet", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(XRG)), XRG))

                rs.Open(cmd, , ADODB.CursorTypeEnum.adOpenKeyset)
                ' If the pallet is not found, both ZPL and XRG become empty. The print flow still
                ' runs with an empty label, and the log records an empty RG.
                If rs.RecordCount > 0 Then
                    ZPL = IIf(IsDBNull(rs.Fields("scriptZPL").Value), "", rs.Fields("scriptZPL").Value)
                    XRG = IIf(IsDBNull(rs.Fields("RGPallet").Value), "", rs.Fields("RGPallet").Value)
                Else
                    ZPL = ""
                    XRG = ""
                End If
                rs.Close()
                rs = Nothing
                cn.Close()
                cn = Nothing
                Dim xNStr = New StringBuilder

                ' When vIsConvertZPL is 1, the stored script is first turned into bytes by
                ' Conversor.BinaryToArray. Each byte then becomes one character by its code, so
                ' byte 65 gives "A". Otherwise the text is used as stored.
                If vIsConvertZPL = 1 Then
                    Dim inBytes As Byte() = Conversor.BinaryToArray(ZPL)
                    For BytCon As Integer = 0 To inBytes.Length - 1
                        xNStr.Append(ChrW(inBytes(BytCon)))

                    Next
                Else
                    xNStr.Append(ZPL)
                End If

                Dim FrmPrinter As New FrmImpressoras

                ' The shared selection is preset to "NO PRINT". It is read after the modal
                ' FrmImpressoras closes, so a dialog that does not set it cancels the reprint.
                vTipoImpressoraSel = "NO PRINT"
                FrmPrinter.xxPorta = vPortaZebra1
                FrmPrinter.xxIP = vIpZebra1
                FrmPrinter.xxPrinter = vPrinterZebra1
                FrmPrinter.ShowDialog()

                If vTipoImpressoraSel = "NO PRINT" Then
                    Exit Sub
                End If

                ' Only the "WINDOWS" choice sends the ZPL here, through ImprimeZPL to
                ' vImpressoraSel. Any other choice except "NO PRINT" skips printing but still
                ' reaches the log line.
                If vTipoImpressoraSel = "WINDOWS" Then
                    ImprimeZPL(xNStr.ToString, vImpressoraSel)
                End If
                RegistraLog("Impressao", "Reimpressao", "reimprimiu etiqueta de produto RG: " & XRG, vUtente)
            End If
        End If
    End Sub

    Private Sub CbAgrupa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbAgrupa.SelectedIndexChanged
        ' Shows Button1's image as the background of C1F2 column 0, which marks the column that
        ' C1F2_MouseClick reacts to in "Pallet" mode.
        If CbAgrupa.Text = "Pallet" Then
            C1F2.Cols(0).Style.BackgroundImage = Button1.Image
        Else
            C1F2.Cols(0).Style.BackgroundImage = Nothing
        End If
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

    End Sub

    Private Sub CbOrdemProd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbOrdemProd.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Sets the shared table names that CarregaParaTestes places straight into its SQL.
    ''' </summary>
    Private Sub CbTabella_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbTabella.SelectedIndexChanged
        ' "producaoarc" pairs with the plain estoquevendido table.
        If CType(CbTabella.SelectedItem, CaricaCombo).Valor = "producaoarc" Then
            xTabella = "producaoarc"
            xTabellaEV = "estoquevendido"
        Else
            ' Mid is 1-based, so position 12 skips the 11 characters of "producaoarc". For a value
            ' "producaoarcA", the sales table becomes "estoquevendido_A".
            xTabella = CType(CbTabella.SelectedItem, CaricaCombo).Valor
            xTabellaEV = "estoquevendido_" & Mid(CType(CbTabella.SelectedItem, CaricaCombo).Valor, 12)
        End If

    End Sub
End Class
