' Looks up production data in a database over ADODB and shows it in three FlexGrid tables, each of
' which can be saved as an Excel file. A label lookup reads the label's production row, first from
' producao and then from producaoarc, and follows its product, production-order, pallet and block
' ids into further queries. A clicked pallet row can reprint its stored ZPL. Two filter panels
' build WHERE clauses from text boxes, combos and date pickers, one for a block list and one for a
' pallet report. The Load handler must fill the combos first, because the filters read the
' CaricaCombo item behind each selection and treat index 0 as no filter.
Imports C1.Win.C1FlexGrid
''' <summary>
''' Each of the three grids keeps row 0 as its header. Every fill clears the content, sets
''' Rows.Count to 1 and then appends data rows, so the designer's headers survive each refresh. C1F1
''' holds label, value and user in columns 1 to 3, with the pallet's ZPL stored in column 4 and a
''' print image in column 0.
''' </summary>
Public Class FrmRastreabilidadeRG


    ''' <summary>
    ''' Shows in C1F1 the trace of the label typed in TxtRG. The active producao table is tried
    ''' first, and producaoarc is read only when producao has no row with that etiqueta. Both
    ''' branches emit the same rows in the same order. If neither table matches, two rows show the
    ''' label and "NAO ENCONTRADO". BeginUpdate and EndUpdate bracket the whole fill, and the wait
    ''' cursor stays until the end.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim DbLight As ADODB.Connection
        Dim RsLight As ADODB.Recordset
        ' This one connection serves the label query and every follow-up query. It is closed only
        ' after the grid is filled.
        DbLight = ConectarDB()
        Me.Cursor = Cursors.WaitCursor
        Dim SQLString As String
        Dim RsPallet As ADODB.Recordset
        Dim IdProduto As Long
        Dim IdOp As Long
        Dim idPallet As Long
        RsLight = New ADODB.Recordset
        ' The label text is passed through NorviNo.DoubleApice before it is quoted into the
        ' literal. The producaoarc query below does the same.
        SQLString = "select * from producao where etiqueta = '" & NorviNo.DoubleApice(TxtRG.Text) & "'"
        RsLight.Open(SQLString, DbLight, 1, -1)
        C1F1.BeginUpdate()
        ' Clearing the content and cutting the grid back to one row leaves only the header, so a
        ' second lookup never appends to the previous result.
        C1F1.Clear(ClearFlags.Content)
        C1F1.Rows.Count = 1
        If RsLight.RecordCount > 0 Then
            ' The three ids are read once here and drive the follow-up queries, and a null id
            ' becomes 0. IIf evaluates both of its arguments, so the field is read even when it is
            ' null; only the chosen result is kept.
            IdProduto = IIf(IsDBNull(RsLight.Fields("IdProduto").Value), 0, RsLight.Fields("IdProduto").Value)
            IdOp = IIf(IsDBNull(RsLight.Fields("IdOrdemProd").Value), 0, RsLight.Fields("IdOrdemProd").Value)
            idPallet = IIf(IsDBNull(RsLight.Fields("idPallet").Value), 0, RsLight.Fields("idPallet").Value)
            C1F1.Rows.Add()
            C1F1(C1F1.Rows.Count - 1, 1) = "RG Produto"
            C1F1(C1F1.Rows.Count - 1, 2) = TxtRG.Text
            ' Column 3 of these trace rows shows the producao row's utente, so the same user
            ' repeats on each row of this block.
            C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsLight.Fields("utente").Value), "", RsLight.Fields("utente").Value)
            C1F1.Rows.Add()
            C1F1(C1F1.Rows.Count - 1, 1) = "Data e Hora Producao"
            ' "G" formats the timestamp as the current culture's general date with long time.
            C1F1(C1F1.Rows.Count - 1, 2) = Format(IIf(IsDBNull(RsLight.Fields("DataHora").Value), Nothing, RsLight.Fields("DataHora").Value), "G")
            C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsLight.Fields("utente").Value), "", RsLight.Fields("utente").Value)
            C1F1.Rows.Add()
            C1F1(C1F1.Rows.Count - 1, 1) = "Conferido"
            ' Conferido counts as checked only when it equals 1. Null is read as 0, so null or any
            ' other value shows NAO.
            If IIf(IsDBNull(RsLight.Fields("Conferido").Value), 0, RsLight.Fields("Conferido").Value) = 1 Then
                C1F1(C1F1.Rows.Count - 1, 2) = "SIM"
            Else
                C1F1(C1F1.Rows.Count - 1, 2) = "NAO"
            End If
            C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsLight.Fields("utente").Value), "", RsLight.Fields("utente").Value)
            C1F1.Rows.Add()
            C1F1(C1F1.Rows.Count - 1, 1) = "Data e Hora Leitura"
            C1F1(C1F1.Rows.Count - 1, 2) = Format(IIf(IsDBNull(RsLight.Fields("DataHoraLeitura").Value), Nothing, RsLight.Fields("DataHoraLeitura").Value), "G")
            C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsLight.Fields("utente").Value), "", RsLight.Fields("utente").Value)
            C1F1.Rows.Add()
            C1F1(C1F1.Rows.Count - 1, 1) = "Peso Balanca"
            ' "N3" shows the weight with three decimals and group separators; for example, 1234.5
            ' becomes 1,234.500 in an en-US culture. A null weight shows 0.000.
            C1F1(C1F1.Rows.Count - 1, 2) = Format(IIf(IsDBNull(RsLight.Fields("PesoBalanca").Value), 0, RsLight.Fields("PesoBalanca").Value), "N3")
            C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsLight.Fields("utente").Value), "", RsLight.Fields("utente").Value)
            C1F1.Rows.Add()
            C1F1(C1F1.Rows.Count - 1, 1) = "Vencimento"
            C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RsLight.Fields("VencProd").Value), "", RsLight.Fields("VencProd").Value)
            C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsLight.Fields("utente").Value), "", RsLight.Fields("utente").Value)
            C1F1.Rows.Add()
            C1F1(C1F1.Rows.Count - 1, 1) = "Lote"
            C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RsLight.Fields("LoteProd").Value), "", RsLight.Fields("LoteProd").Value)
            C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsLight.Fields("utente").Value), "", RsLight.Fields("utente").Value)
            C1F1.Rows.Add()
            C1F1(C1F1.Rows.Count - 1, 1) = "Linha"
            C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RsLight.Fields("xLinhaMEcalux").Value), "", RsLight.Fields("xLinhaMEcalux").Value)
            C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsLight.Fields("utente").Value), "", RsLight.Fields("utente").Value)
            'PRODUTO
            RsPallet = New ADODB.Recordset
            ' Str turns the Long into text with a leading space for non-negative values; for
            ' example, 42 becomes " 42", which still reads as a number in the SQL.
            SQLString = "select Descricao,Codigo,Descricao2 from produtos where idProduto = " & Str(IdProduto)
            RsPallet.Open(SQLString, DbLight, 1, -1)
            If RsPallet.RecordCount > 0 Then
                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 1) = "Produto"
                ' The code and the descriptions are joined as "Codigo - " followed by Descricao
                ' and Descricao2, with no separator between the two descriptions. The user column
                ' on this row still comes from the label's row, not from the product.
                C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RsPallet.Fields("Codigo").Value), "", RsPallet.Fields("Codigo").Value) & " - " _
                                              & IIf(IsDBNull(RsPallet.Fields("Descricao").Value), "", RsPallet.Fields("Descricao").Value) _
                                              & IIf(IsDBNull(RsPallet.Fields("Descricao2").Value), "", RsPallet.Fields("Descricao2").Value)
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsLight.Fields("utente").Value), "", RsLight.Fields("utente").Value)
            End If
            ' Each follow-up query reuses the RsPallet variable. Closing and releasing it before
            ' the next New keeps only one follow-up recordset open at a time.
            RsPallet.Close()
            RsPallet = Nothing
            'ordem prod
            RsPallet = New ADODB.Recordset
            ' The left join keeps the order row even when its IdStatusOP has no StatusOP entry. In
            ' that case Status is null and shows as empty text.
            SQLString = "select ordemprod.utente,ordemprod.DataOP,ordemprod.NumeroOP,ordemprod.LiderProd,ordemprod.IdStatusOP,OrdemProd.QuantPallet,StatusOP.Status from ordemprod left join StatusOP on OrdemProd.IdStatusOP = StatusOP.idStatusOP where OrdemProd.idOrdemProd = " & Str(IdOp)
            RsPallet.Open(SQLString, DbLight, 1, -1)
            If RsPallet.RecordCount > 0 Then
                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 1) = "Data / Hora O.P."
                C1F1(C1F1.Rows.Count - 1, 2) = Format(IIf(IsDBNull(RsPallet.Fields("DataOP").Value), Nothing, RsPallet.Fields("DataOP").Value), "G")
                ' From here on, the user column shows the production order's own utente, not the
                ' label's.
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsPallet.Fields("utente").Value), "", RsPallet.Fields("utente").Value)

                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 1) = "Numero O.P."
                C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RsPallet.Fields("NumeroOP").Value), "", RsPallet.Fields("NumeroOP").Value)
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsPallet.Fields("utente").Value), "", RsPallet.Fields("utente").Value)

                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 1) = "Lider."
                C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RsPallet.Fields("LiderProd").Value), "", RsPallet.Fields("LiderProd").Value)
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsPallet.Fields("utente").Value), "", RsPallet.Fields("utente").Value)

                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 1) = "Status OP."
                ' The status cell reads like "3 - " followed by the status name. A null id shows
                ' 0, giving "0 - " when both values are missing.
                C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RsPallet.Fields("idStatusOP").Value), 0, RsPallet.Fields("idStatusOP").Value) & " - " & IIf(IsDBNull(RsPallet.Fields("Status").Value), "", RsPallet.Fields("Status").Value)
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsPallet.Fields("utente").Value), "", RsPallet.Fields("utente").Value)

                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 1) = "Qtde por Pallet"
                C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RsPallet.Fields("QuantPallet").Value), 0, RsPallet.Fields("QuantPallet").Value)
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsPallet.Fields("utente").Value), "", RsPallet.Fields("utente").Value)


            End If
            RsPallet.Close()
            RsPallet = Nothing
            RsPallet = New ADODB.Recordset
            ' The pallet row is the only row C1F1_MouseClick can reprint. Its ZPL is stored in
            ' column 4, and Button6's image is placed in column 0 as the click target. If the
            ' pallet id or the pallet record is missing, no row is added and nothing on the grid
            ' is printable.
            SQLString = "select RGPallet,ScriptZPL from pallet where idpallet = " & Str(idPallet)
            RsPallet.Open(SQLString, DbLight, 1, -1)
            If RsPallet.RecordCount > 0 Then
                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 1) = "RG Pallet"
                C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RsPallet.Fields("RGPallet").Value), "", RsPallet.Fields("RGPallet").Value)
                C1F1(C1F1.Rows.Count - 1, 4) = IIf(IsDBNull(RsPallet.Fields("ScriptZPL").Value), "", RsPallet.Fields("ScriptZPL").Value)
                C1F1.SetCellImage(C1F1.Rows.Count - 1, 0, Button6.Image)
            End If
            RsPallet.Close()
            RsPallet = Nothing
            ' A blank spacer row and a "BLOQUEIOS" heading separate the trace from the block list.
            ' Both are added even when the order has no blocks.
            C1F1.Rows.Add()
            C1F1(C1F1.Rows.Count - 1, 1) = ""
            C1F1.Rows.Add()
            C1F1(C1F1.Rows.Count - 1, 1) = "BLOQUEIOS"
            RsPallet = New ADODB.Recordset
            ' Blocks are selected by production order, not by label or pallet, and are listed in
            ' idbloqueio order. The inner join drops blocks whose motive id has no MotivosBloqueio
            ' row. Each block row puts the date and time in column 1, the code and description in
            ' column 2 and the blocking user in column 3.
            SQLString = "SELECT bloqueios.DataHora,bloqueios.Usuario,bloqueios.IdMotivoBloqueio,MotivosBloqueio.CodBloqueio,MotivosBloqueio.Descricao from bloqueios inner join MotivosBloqueio on bloqueios.idMotivoBloqueio = MotivosBloqueio.idMotivosBloqueio where idOrdemProd = " & Str(IdOp) & " order by bloqueios.idbloqueio"
            RsPallet.Open(SQLString, DbLight, 1, -1)
            If RsPallet.RecordCount > 0 Then
                Do While Not RsPallet.EOF
                    C1F1.Rows.Add()
                    C1F1(C1F1.Rows.Count - 1, 1) = Format(IIf(IsDBNull(RsPallet.Fields("DataHora").Value), Nothing, RsPallet.Fields("DataHora").Value), "G")
                    C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RsPallet.Fields("CodBloqueio").Value), "", RsPallet.Fields("CodBloqueio").Value) & " " & IIf(IsDBNull(RsPallet.Fields("Descricao").Value), "", RsPallet.Fields("Descricao").Value)
                    C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsPallet.Fields("Usuario").Value), "", RsPallet.Fields("Usuario").Value)
                    RsPallet.MoveNext()
                Loop
            End If
            RsPallet.Close()
            RsPallet = Nothing

        Else
            ' On the archive path the first recordset is closed and the variable is reopened on
            ' producaoarc. That way RsLight is open again when the shared cleanup at the end
            ' closes it.
            RsLight.Close()
            RsLight = Nothing
            RsLight = New ADODB.Recordset
            ' producaoarc is queried with the same etiqueta and read with the same column names as
            ' producao. This branch repeats the active-table rendering step for step, so a change
            ' to one branch needs the same change in the other.
            SQLString = "select * from producaoarc where etiqueta = '" & NorviNo.DoubleApice(TxtRG.Text) & "'"
            RsLight.Open(SQLString, DbLight, 1, -1)

            If RsLight.RecordCount > 0 Then
                IdProduto = IIf(IsDBNull(RsLight.Fields("IdProduto").Value), 0, RsLight.Fields("IdProduto").Value)
                IdOp = IIf(IsDBNull(RsLight.Fields("IdOrdemProd").Value), 0, RsLight.Fields("IdOrdemProd").Value)
                idPallet = IIf(IsDBNull(RsLight.Fields("idPallet").Value), 0, RsLight.Fields("idPallet").Value)
                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 1) = "RG Produto"
                C1F1(C1F1.Rows.Count - 1, 2) = TxtRG.Text
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsLight.Fields("utente").Value), "", RsLight.Fields("utente").Value)

                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 1) = "Data e Hora Producao"
                C1F1(C1F1.Rows.Count - 1, 2) = Format(IIf(IsDBNull(RsLight.Fields("DataHora").Value), Nothing, RsLight.Fields("DataHora").Value), "G")
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsLight.Fields("utente").Value), "", RsLight.Fields("utente").Value)

                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 1) = "Conferido"
                If IIf(IsDBNull(RsLight.Fields("Conferido").Value), 0, RsLight.Fields("Conferido").Value) = 1 Then
                    C1F1(C1F1.Rows.Count - 1, 2) = "SIM"
                Else
                    C1F1(C1F1.Rows.Count - 1, 2) = "NAO"
                End If
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsLight.Fields("utente").Value), "", RsLight.Fields("utente").Value)
                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 1) = "Data e Hora Leitura"
                C1F1(C1F1.Rows.Count - 1, 2) = Format(IIf(IsDBNull(RsLight.Fields("DataHoraLeitura").Value), Nothing, RsLight.Fields("DataHoraLeitura").Value), "G")
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsLight.Fields("utente").Value), "", RsLight.Fields("utente").Value)

                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 1) = "Peso Balanca"
                C1F1(C1F1.Rows.Count - 1, 2) = Format(IIf(IsDBNull(RsLight.Fields("PesoBalanca").Value), 0, RsLight.Fields("PesoBalanca").Value), "N3")
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsLight.Fields("utente").Value), "", RsLight.Fields("utente").Value)
                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 1) = "Vencimento"
                C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RsLight.Fields("VencProd").Value), "", RsLight.Fields("VencProd").Value)
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsLight.Fields("utente").Value), "", RsLight.Fields("utente").Value)
                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 1) = "Lote"
                C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RsLight.Fields("LoteProd").Value), "", RsLight.Fields("LoteProd").Value)
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsLight.Fields("utente").Value), "", RsLight.Fields("utente").Value)
                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 1) = "Linha"
                C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RsLight.Fields("xLinhaMEcalux").Value), "", RsLight.Fields("xLinhaMEcalux").Value)
                C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsLight.Fields("utente").Value), "", RsLight.Fields("utente").Value)
                'PRODUTO
                RsPallet = New ADODB.Recordset
                SQLString = "select Descricao,Codigo,Descricao2 from produtos where idProduto = " & Str(IdProduto)
                RsPallet.Open(SQLString, DbLight, 1, -1)
                If RsPallet.RecordCount > 0 Then
                    C1F1.Rows.Add()
                    C1F1(C1F1.Rows.Count - 1, 1) = "Produto"
                    C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RsPallet.Fields("Codigo").Value), "", RsPallet.Fields("Codigo").Value) & " - " _
                                                  & IIf(IsDBNull(RsPallet.Fields("Descricao").Value), "", RsPallet.Fields("Descricao").Value) _
                                                  & IIf(IsDBNull(RsPallet.Fields("Descricao2").Value), "", RsPallet.Fields("Descricao2").Value)
                    C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsLight.Fields("utente").Value), "", RsLight.Fields("utente").Value)
                End If
                RsPallet.Close()
                RsPallet = Nothing
                'ordem prod
                RsPallet = New ADODB.Recordset
                SQLString = "select ordemprod.utente,ordemprod.DataOP,ordemprod.NumeroOP,ordemprod.LiderProd,ordemprod.IdStatusOP,OrdemProd.QuantPallet,StatusOP.Status from ordemprod left join StatusOP on OrdemProd.IdStatusOP = StatusOP.idStatusOP where OrdemProd.idOrdemProd = " & Str(IdOp)
                RsPallet.Open(SQLString, DbLight, 1, -1)
                If RsPallet.RecordCount > 0 Then
                    C1F1.Rows.Add()
                    C1F1(C1F1.Rows.Count - 1, 1) = "Data / Hora O.P."
                    C1F1(C1F1.Rows.Count - 1, 2) = Format(IIf(IsDBNull(RsPallet.Fields("DataOP").Value), Nothing, RsPallet.Fields("DataOP").Value), "G")
                    C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsPallet.Fields("utente").Value), "", RsPallet.Fields("utente").Value)

                    C1F1.Rows.Add()
                    C1F1(C1F1.Rows.Count - 1, 1) = "Numero O.P."
                    C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RsPallet.Fields("NumeroOP").Value), "", RsPallet.Fields("NumeroOP").Value)
                    C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsPallet.Fields("utente").Value), "", RsPallet.Fields("utente").Value)

                    C1F1.Rows.Add()
                    C1F1(C1F1.Rows.Count - 1, 1) = "Lider."
                    C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RsPallet.Fields("LiderProd").Value), "", RsPallet.Fields("LiderProd").Value)
                    C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsPallet.Fields("utente").Value), "", RsPallet.Fields("utente").Value)

                    C1F1.Rows.Add()
                    C1F1(C1F1.Rows.Count - 1, 1) = "Status OP."
                    C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RsPallet.Fields("idStatusOP").Value), 0, RsPallet.Fields("idStatusOP").Value) & " - " & IIf(IsDBNull(RsPallet.Fields("Status").Value), "", RsPallet.Fields("Status").Value)
                    C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsPallet.Fields("utente").Value), "", RsPallet.Fields("utente").Value)

                    C1F1.Rows.Add()
                    C1F1(C1F1.Rows.Count - 1, 1) = "Qtde por Pallet"
                    C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RsPallet.Fields("QuantPallet").Value), 0, RsPallet.Fields("QuantPallet").Value)
                    C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsPallet.Fields("utente").Value), "", RsPallet.Fields("utente").Value)


                End If
                RsPallet.Close()
                RsPallet = Nothing
                RsPallet = New ADODB.Recordset
                SQLString = "select RGPallet,ScriptZPL from pallet where idpallet = " & Str(idPallet)
                RsPallet.Open(SQLString, DbLight, 1, -1)
                If RsPallet.RecordCount > 0 Then
                    C1F1.Rows.Add()
                    C1F1(C1F1.Rows.Count - 1, 1) = "RG Pallet"
                    C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RsPallet.Fields("RGPallet").Value), "", RsPallet.Fields("RGPallet").Value)
                    C1F1(C1F1.Rows.Count - 1, 4) = IIf(IsDBNull(RsPallet.Fields("ScriptZPL").Value), "", RsPallet.Fields("ScriptZPL").Value)
                    C1F1.SetCellImage(C1F1.Rows.Count - 1, 0, Button6.Image)
                End If
                RsPallet.Close()
                RsPallet = Nothing

                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 1) = ""
                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 1) = "BLOQUEIOS"
                RsPallet = New ADODB.Recordset
                SQLString = "SELECT bloqueios.DataHora,bloqueios.Usuario,bloqueios.IdMotivoBloqueio,MotivosBloqueio.CodBloqueio,MotivosBloqueio.Descricao from bloqueios inner join MotivosBloqueio on bloqueios.idMotivoBloqueio = MotivosBloqueio.idMotivosBloqueio where idOrdemProd = " & Str(IdOp) & " order by bloqueios.idbloqueio"
                RsPallet.Open(SQLString, DbLight, 1, -1)
                If RsPallet.RecordCount > 0 Then
                    Do While Not RsPallet.EOF
                        C1F1.Rows.Add()
                        C1F1(C1F1.Rows.Count - 1, 1) = Format(IIf(IsDBNull(RsPallet.Fields("DataHora").Value), Nothing, RsPallet.Fields("DataHora").Value), "G")
                        C1F1(C1F1.Rows.Count - 1, 2) = IIf(IsDBNull(RsPallet.Fields("CodBloqueio").Value), "", RsPallet.Fields("CodBloqueio").Value) & " " & IIf(IsDBNull(RsPallet.Fields("Descricao").Value), "", RsPallet.Fields("Descricao").Value)
                        C1F1(C1F1.Rows.Count - 1, 3) = IIf(IsDBNull(RsPallet.Fields("Usuario").Value), "", RsPallet.Fields("Usuario").Value)
                        RsPallet.MoveNext()
                    Loop
                End If
                RsPallet.Close()
                RsPallet = Nothing
            Else

                ' Neither table knows the label. The grid gets only the typed label and a
                ' not-found row, and no follow-up queries run.
                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 1) = "RG Produto"
                C1F1(C1F1.Rows.Count - 1, 2) = TxtRG.Text
                C1F1.Rows.Add()
                C1F1(C1F1.Rows.Count - 1, 1) = "NAO ENCONTRADO"
                C1F1(C1F1.Rows.Count - 1, 2) = "NAO ENCONTRADO"
            End If
        End If


        ' Both paths reach this point with RsLight open, so this single close covers the producao
        ' and the producaoarc recordset alike. EndUpdate then repaints the grid once with all rows
        ' added.
        RsLight.Close()
        RsLight = Nothing
        DbLight.Close()
        DbLight = Nothing
        C1F1.EndUpdate()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes C1F1 to an Excel file in a sheet named "Rastreabilidade". IncludeFixedCells also
    ''' writes the fixed header cells. Cancelling the dialog writes nothing, and RestoreDirectory
    ''' puts the working directory back afterwards.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Dim oDialog As System.Windows.Forms.SaveFileDialog

        oDialog = New System.Windows.Forms.SaveFileDialog
        oDialog.Filter = "Excel files (*.xls)|*.xls|All files (*.*)|*.*"
        oDialog.FilterIndex = 1
        oDialog.RestoreDirectory = True
        If oDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim s As String = oDialog.FileName
            C1F1.SaveExcel(s, "Rastreabilidade", FileFlags.IncludeFixedCells)
        End If
    End Sub

    ''' <summary>
    ''' Chr(13) is the Enter key, so pressing Enter in TxtRG runs the same lookup as Button2.
    ''' Button2_Click does not read its null sender and arguments.
    ''' </summary>
    Private Sub TxtRG_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtRG.KeyPress
        If e.KeyChar = Chr(13) Then
            Button2_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub TxtRG_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtRG.TextChanged

    End Sub

    ''' <summary>
    ''' Both "from" dates start at today's midnight, computed by subtracting the current hour,
    ''' minute and second from Now. For example, 14:35:20.250 gives 00:00:00.250, because
    ''' milliseconds are not removed. The "to" dates start at the current moment. The combos are
    ''' then filled, and CbTipo is set to its first item last.
    ''' </summary>
    Private Sub FrmRastreabilidadeRG_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        DtDal.Value = Now.AddHours(Now.Hour * (-1)).AddMinutes(Now.Minute * (-1)).AddSeconds(Now.Second * (-1))
        DtAl.Value = Now
        DtDalP.Value = Now.AddHours(Now.Hour * (-1)).AddMinutes(Now.Minute * (-1)).AddSeconds(Now.Second * (-1))
        DtAlP.Value = Now
        CaricaLinhaProd()
        CaricaBloqueios()
        CarregaProdutos()
        CaricaTipoPallet()
        CbTipo.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Fills CbBloqueios with one CaricaCombo per block motive, ordered by description, shown as
    ''' "CodBloqueio - Descricao" and valued by idMotivosBloqueio. A placeholder with value 0 comes
    ''' first. The block filters test SelectedIndex &gt; 0, so choosing the placeholder applies no
    ''' motive filter.
    ''' </summary>
    Private Sub CaricaBloqueios()
        Dim Lista As New ArrayList
        Dim c As CaricaCombo
        Dim s As String
        Dim Db As ADODB.Connection
        Dim SQL As String
        Dim Rs As ADODB.Recordset

        Db = ConectarDB()
        SQL = "select idMotivosBloqueio,Descricao,CodBloqueio from MotivosBloqueio order by Descricao"
        Rs = New ADODB.Recordset
        Rs.Open(SQL, Db, 1, -1)
        Lista.Add(New CaricaCombo(0, "SELECIONAR BLOQUEIO"))
        If Rs.RecordCount > 0 Then
            Do While Not Rs.EOF
                s = IIf(IsDBNull(Rs.Fields("CodBloqueio").Value), "", Rs.Fields("CodBloqueio").Value) & " - " & IIf(IsDBNull(Rs.Fields("Descricao").Value), "", Rs.Fields("Descricao").Value)
                Lista.Add(New CaricaCombo(Rs.Fields("idMotivosBloqueio").Value, s))
                Rs.MoveNext()
            Loop
        End If
        Db.Close()
        Db = Nothing
        ' The combo binds to CaricaCombo's Descrizione and Valor members. These are named before
        ' DataSource is assigned, and index 0 is selected afterwards so the placeholder shows.
        Me.CbBloqueios.DisplayMember = "Descrizione"
        Me.CbBloqueios.ValueMember = "Valor"
        Me.CbBloqueios.DataSource = Lista
        CbBloqueios.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Follows the same pattern for production lines: a placeholder with value 0, then each
    ''' LinhaProd row shown as Linha and valued by idLinhaProd, ordered by name. The value feeds the
    ''' OrdemProd.IdLinhaProd filter.
    ''' </summary>
    Private Sub CaricaLinhaProd()
        Dim Lista As New ArrayList
        Dim c As CaricaCombo
        Dim s As String
        Dim Db As ADODB.Connection
        Dim SQL As String
        Dim Rs As ADODB.Recordset

        Db = ConectarDB()
        SQL = "select idLinhaProd,Linha from LinhaProd order by Linha"
        Rs = New ADODB.Recordset
        Rs.Open(SQL, Db, 1, -1)
        Lista.Add(New CaricaCombo(0, "SELECIONAR LINHA"))
        If Rs.RecordCount > 0 Then
            Do While Not Rs.EOF
                s = IIf(IsDBNull(Rs.Fields("Linha").Value), "", Rs.Fields("Linha").Value)
                Lista.Add(New CaricaCombo(Rs.Fields("idLinhaProd").Value, s))
                Rs.MoveNext()
            Loop
        End If
        Db.Close()
        Db = Nothing
        Me.CbLinhaProd.DisplayMember = "Descrizione"
        Me.CbLinhaProd.ValueMember = "Valor"
        Me.CbLinhaProd.DataSource = Lista
        CbLinhaProd.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' One product query fills two lists with identical entries, shown as "Codigo - Descricao
    ''' Descricao2" and valued by idProduto. CbProduto uses one list for the block filters and
    ''' CbProdutoP the other for the pallet report. Two separate ArrayLists are needed because two
    ''' combos bound to the same list on one form share a currency position, so a selection in one
    ''' would move the other. A null idProduto becomes 0, the same value as the placeholder.
    ''' </summary>
    Private Sub CarregaProdutos()
        Dim Db As ADODB.Connection
        Db = ConectarDB()
        Dim SQL As String
        Dim Lista2 As New ArrayList
        Dim Lista As New ArrayList
        Lista2.Add(New CaricaCombo(0, "SELECIONAR PRODUTO"))
        Lista.Add(New CaricaCombo(0, "SELECIONAR PRODUTO"))
        Dim Rs As New ADODB.Recordset


        SQL = "select idProduto,Descricao,Codigo,Descricao2 from Produtos order by descricao"
        Rs.Open(SQL, Db, 1, -1)
        If Rs.RecordCount > 0 Then
            Do While Not Rs.EOF

                Lista2.Add(New CaricaCombo(IIf(IsDBNull(Rs.Fields("idproduto").Value), 0, Rs.Fields("idproduto").Value), IIf(IsDBNull(Rs.Fields("Codigo").Value), "", Rs.Fields("Codigo").Value) & " - " & IIf(IsDBNull(Rs.Fields("descricao").Value), "", Rs.Fields("descricao").Value) & " " & IIf(IsDBNull(Rs.Fields("descricao2").Value), "", Rs.Fields("descricao2").Value)))
                Lista.Add(New CaricaCombo(IIf(IsDBNull(Rs.Fields("idproduto").Value), 0, Rs.Fields("idproduto").Value), IIf(IsDBNull(Rs.Fields("Codigo").Value), "", Rs.Fields("Codigo").Value) & " - " & IIf(IsDBNull(Rs.Fields("descricao").Value), "", Rs.Fields("descricao").Value) & " " & IIf(IsDBNull(Rs.Fields("descricao2").Value), "", Rs.Fields("descricao2").Value)))
                Rs.MoveNext()

            Loop

        End If
        Rs.Close()
        Rs = Nothing
        Db.Close()
        Db = Nothing
        Me.CbProduto.DisplayMember = "Descrizione"
        Me.CbProduto.ValueMember = "Valor"
        Me.CbProduto.DataSource = Lista2
        Me.CbProdutoP.DisplayMember = "Descrizione"
        Me.CbProdutoP.ValueMember = "Valor"
        Me.CbProdutoP.DataSource = Lista
    End Sub
    Private Sub CaricaTipoPallet()
        Dim Lista As New ArrayList
        Lista.Add(New CaricaCombo("TODOS", "Todos"))
        Lista.Add(New CaricaCombo("INC", "Incompletos"))
        Lista.Add(New CaricaCombo("", "Liberados"))
        Lista.Add(New CaricaCombo("RET", "Retrabalho"))
        Lista.Add(New CaricaCombo("BLQ_QUALITY", "Bloqueados"))
        Lista.Add(New CaricaCombo("BIN", "OctoBin"))
        Lista.Add(New CaricaCombo("null", "Serial Inutilizado"))
        Me.CbTipoPallet.DisplayMember = "Descrizione"
        Me.CbTipoPallet.ValueMember = "Valor"
        Me.CbTipoPallet.DataSource = Lista
        Me.CbTipoPallet.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Builds the pallet report in C1F3 from the mecalux table. Optional lot, status and product
    ''' clauses and a mandatory period clause are appended after "where 1 = 1", so every clause can
    ''' begin with "and". Each pallet row gets a running number, its date, the padded pallet number,
    ''' product text, lot, status text, quantity and unit. A blocked pallet also gets a summary of
    ''' its blocks in column 8. P1 advances once per pallet and is reset at the end.
    ''' </summary>
    Private Sub GeraReport()
        Dim Db As ADODB.Connection
        Dim Rs As ADODB.Recordset
        Dim StrSql As String

        Dim Rs2 As ADODB.Recordset
        Dim NomeLote As String
        Dim idmecalux As String
        Dim StaStatus As String
        Dim Prog As Integer = 1
        Db = ConectarDB()
        Me.Cursor = Cursors.WaitCursor
        P1.Value = 0
        Dim FiltroLote As String
        ' The lot filter is a substring match; for example, "23" matches both "A230" and "1234".
        ' The text passes through NorviNo.DoubleApice first, and blank or whitespace text adds no
        ' clause.
        If TxtLoteP.Text.Trim <> "" Then
            FiltroLote = " and mecalux.Lote like '%" & NorviNo.DoubleApice(TxtLoteP.Text) & "%' "
        Else
            FiltroLote = ""
        End If
        Dim ProcPalletByStatus As String
        If CbTipoPallet.SelectedIndex = 0 Then
            ProcPalletByStatus = ""
        Else
            If CType(CbTipoPallet.SelectedItem, CaricaCombo).Valor = "null" Then
                ProcPalletByStatus = " and isnull(mecalux.stastatus)  "
            ElseIf CType(CbTipoPallet.SelectedItem, CaricaCombo).Valor = "TODOS" Then
                ProcPalletByStatus = ""
            Else
                ProcPalletByStatus = " And mecalux.stastatus = '" & CType(CbTipoPallet.SelectedItem, CaricaCombo).Valor & "' "
            End If
        End If
        Dim ProcPalletByProd As String
        ' The product combo holds idProduto, but mecalux is matched by product code, so the code
        ' is looked up first. An id with no produtos row adds no product clause, and a null code
        ' compares against ''.
        If CbProdutoP.SelectedIndex > 0 Then
            Rs2 = New ADODB.Recordset
            StrSql = "Select codigo from produtos where idproduto = " & CType(CbProdutoP.SelectedItem, CaricaCombo).Valor
            Rs2.Open(StrSql, Db, 1, -1)
            If Rs2.RecordCount > 0 Then
                ProcPalletByProd = " and mecalux.codigo = '" & NorviNo.DoubleApice(IIf(IsDBNull(Rs2.Fields("codigo").Value), "", Rs2.Fields("codigo").Value)) & "' "
            Else
                ProcPalletByProd = ""
            End If
            Rs2.Close()
            Rs2 = Nothing
        Else
            ProcPalletByProd = ""
        End If
        Dim Periodo As String
        ' Both bounds are inclusive and written as "yyyy-MM-dd HH:mm:ss" text, so the pickers'
        ' milliseconds are dropped; for example, 00:00:00.250 becomes 00:00:00. This period clause
        ' is always applied.
        Periodo = " and mecalux.DataHora >= '" & Format(DtDalP.Value, "yyyy-MM-dd HH:mm:ss") & "' and mecalux.DataHora <= '" & Format(DtAlP.Value, "yyyy-MM-dd HH:mm:ss") & "' "
        ' LPAD pads idMecalux on the left with zeros to 18 characters; for example, 4521 becomes
        ' "000000000000004521". This padded value is shown as the pallet number and is also the
        ' key used for bloqueiopallet below. The left join keeps pallets whose code matches no
        ' product. Rows come ordered by idMecalux, so the running number follows that order.
        StrSql = "select mecalux.datahora,mecalux.quant,mecalux.um, mecalux.lote,LPAD (mecalux.idMecalux,18,0) as NumeroPallet,
CONCAT(Produtos.Codigo,' ',Produtos.Descricao,' ',Produtos.Descricao2) as DescricaoProduto,mecalux.stastatus
 from mecalux left join  produtos on mecalux.codigo = produtos.codigo where 1 = 1 " & FiltroLote & ProcPalletByStatus & ProcPalletByProd & Periodo & " order by mecalux.idMecalux"
        C1F3.BeginUpdate()
        C1F3.Clear(ClearFlags.Content)
        C1F3.Rows.Count = 1
        Rs = New ADODB.Recordset
        Rs.Open(StrSql, Db, 1, -1)
        If Rs.RecordCount > 0 Then
            ' P1's maximum is the record count, so the bar is full exactly at the last pallet.
            ' Prog starts at 1 and numbers the grid rows in the same order.
            P1.Maximum = Rs.RecordCount
            Do While Not Rs.EOF

                C1F3.Rows.Add()
                C1F3(C1F3.Rows.Count - 1, 0) = Prog
                idmecalux = IIf(IsDBNull(Rs.Fields("NumeroPallet").Value), "", Rs.Fields("NumeroPallet").Value)
                C1F3(C1F3.Rows.Count - 1, 1) = IIf(IsDBNull(Rs.Fields("DataHora").Value), Nothing, Rs.Fields("DataHora").Value)
                C1F3(C1F3.Rows.Count - 1, 2) = IIf(IsDBNull(Rs.Fields("NumeroPallet").Value), "", Rs.Fields("NumeroPallet").Value)
                C1F3(C1F3.Rows.Count - 1, 3) = IIf(IsDBNull(Rs.Fields("DescricaoProduto").Value), "", Rs.Fields("DescricaoProduto").Value)
                C1F3(C1F3.Rows.Count - 1, 4) = IIf(IsDBNull(Rs.Fields("Lote").Value), "", Rs.Fields("Lote").Value)
                ' A null stastatus becomes the text "null", the same sentinel the status combo
                ' uses. Both null and any unknown code display as "Serial Inutilizado", while an
                ' empty string means Liberado.
                StaStatus = IIf(IsDBNull(Rs.Fields("stastatus").Value), "null", Rs.Fields("stastatus").Value)
                If StaStatus = "null" Then
                    C1F3(C1F3.Rows.Count - 1, 5) = "Serial Inutilizado"
                ElseIf StaStatus = "" Then
                    C1F3(C1F3.Rows.Count - 1, 5) = "Liberado"
                ElseIf StaStatus = "INC" Then
                    C1F3(C1F3.Rows.Count - 1, 5) = "Incompleto"
                ElseIf StaStatus = "RET" Then
                    C1F3(C1F3.Rows.Count - 1, 5) = "Retrabalho"
                ElseIf StaStatus = "BIN" Then
                    C1F3(C1F3.Rows.Count - 1, 5) = "OctoBin"
                ElseIf StaStatus = "BLQ_QUALITY" Then
                    C1F3(C1F3.Rows.Count - 1, 5) = "Bloqueado"
                Else
                    C1F3(C1F3.Rows.Count - 1, 5) = "Serial Inutilizado"
                End If

                C1F3(C1F3.Rows.Count - 1, 6) = IIf(IsDBNull(Rs.Fields("quant").Value), 0, Rs.Fields("quant").Value)
                C1F3(C1F3.Rows.Count - 1, 7) = IIf(IsDBNull(Rs.Fields("um").Value), "", Rs.Fields("um").Value)
                Prog = Prog + 1
                P1.Value += 1
                ' Only pallets with status BLQ_QUALITY query their block history, matched through
                ' bloqueiopallet by the padded pallet number. Other statuses leave column 8 empty.
                ' The inner joins drop any block whose motive or order row is missing.
                If StaStatus = "BLQ_QUALITY" Then
                    StrSql = "select bloqueios.DataHora as DataHoraBloqueio,bloqueios.DataHoraDesbloqueio,
motivosbloqueio.CodBloqueio,motivosbloqueio.Descricao as DescricaoBloqueio,bloqueios.Usuario,Bloqueios.UsuarioDesbloqueio,
ordemprod.DataOP,ordemprod.NumeroOP,bloqueios.StatusBloqueio from bloqueiopallet
inner join bloqueios on bloqueiopallet.idbloqueio = bloqueios.idbloqueio
inner join motivosbloqueio on bloqueios.idmotivobloqueio = motivosbloqueio.idmotivosbloqueio
inner join ordemprod on bloqueios.idordemprod = ordemprod.idordemprod
 where bloqueiopallet.NumeroPallet = '" & idmecalux & "'"
                    Rs2 = New ADODB.Recordset
                    Rs2.Open(StrSql, Db, 1, -1)
                    If Rs2.RecordCount > 0 Then
                        ' Descrizione accumulates over all blocks of this pallet. Each record
                        ' appends its lines and the whole text is rewritten into column 8, so the
                        ' cell ends up holding every block. The cell style is also reset for each
                        ' record, so the colour that remains is the last record's.
                        Dim Descrizione As String = ""
                        Do While Not Rs2.EOF
                            Dim StaBloq As Integer = IIf(IsDBNull(Rs2.Fields("StatusBloqueio").Value), 0, Rs2.Fields("StatusBloqueio").Value)
                            Dim DtBlo As String = Format(IIf(IsDBNull(Rs2.Fields("DataHoraBloqueio").Value), Nothing, Rs2.Fields("DataHoraBloqueio").Value), "G")
                            Dim NomeUtenteBlo As String = IIf(IsDBNull(Rs2.Fields("Usuario").Value), "", Rs2.Fields("Usuario").Value)
                            Dim MotBlo As String = IIf(IsDBNull(Rs2.Fields("CodBloqueio").Value), "", Rs2.Fields("CodBloqueio").Value) & " - " & IIf(IsDBNull(Rs2.Fields("DescricaoBloqueio").Value), "", Rs2.Fields("DescricaoBloqueio").Value)
                            Dim NumeroOP As String = IIf(IsDBNull(Rs2.Fields("NumeroOP").Value), "", Rs2.Fields("NumeroOP").Value)
                            Dim DataDesbloq As String
                            Dim DesbloqUser As String
                            ' Only StatusBloqueio 1 reads BLOQUEADO and skips the unblock date and
                            ' user. Any other value, including null read as 0, reads DESBLOQUEADO.
                            If StaBloq = 1 Then
                                DataDesbloq = ""
                                DesbloqUser = ""
                            Else
                                DataDesbloq = Format(IIf(IsDBNull(Rs2.Fields("DataHoraDesbloqueio").Value), Nothing, Rs2.Fields("DataHoraDesbloqueio").Value), "G")
                                DesbloqUser = IIf(IsDBNull(Rs2.Fields("UsuarioDesbloqueio").Value), "", Rs2.Fields("UsuarioDesbloqueio").Value)
                            End If

                            Descrizione = Descrizione & "Status: " & IIf(StaBloq = 1, "BLOQUEADO", "DESBLOQUEADO") & vbNewLine
                            Descrizione = Descrizione & "Data Bloqueio: " & DtBlo & vbNewLine
                            Descrizione = Descrizione & "Usuario Bloqueio: " & NomeUtenteBlo & vbNewLine
                            Descrizione = Descrizione & "Bloqueio: " & MotBlo & vbNewLine
                            ' The unblock lines and the Verde style are added only for 0. So a
                            ' value other than 0 or 1 reads DESBLOQUEADO yet is styled Rosso, with
                            ' no unblock lines. Only unblocked entries end with a blank line.
                            If StaBloq = 0 Then
                                Descrizione = Descrizione & "Data Desbloqueio: " & DataDesbloq & vbNewLine
                                Descrizione = Descrizione & "Usuario Desbloqueio: " & DesbloqUser & vbNewLine & vbNewLine
                                C1F3.SetCellStyle(C1F3.Rows.Count - 1, 8, C1F3.Styles("Verde"))
                            Else
                                C1F3.SetCellStyle(C1F3.Rows.Count - 1, 8, C1F3.Styles("Rosso"))
                            End If

                            C1F3(C1F3.Rows.Count - 1, 8) = Descrizione
                            ' AutoSizeRow grows the row height to fit the multi-line text after
                            ' each rewrite.
                            C1F3.AutoSizeRow(C1F3.Rows.Count - 1)

                            Rs2.MoveNext()
                        Loop
                    End If
                    Rs2.Close()
                    Rs2 = Nothing
                End If

                Rs.MoveNext()

            Loop
        End If
        Rs.Close()
        Rs = Nothing
        C1F3.Cols(8).AllowMerging = True
        C1F3.EndUpdate()
        ' P1 returns to 0 once the report is done, so the bar only shows progress while rows are
        ' being added.
        P1.Value = 0
        Me.Cursor = Cursors.Default
        Db.Close()
        Db = Nothing


    End Sub
    ''' <summary>
    ''' CbTipo's text picks the block list. "Bloqueios por Caixas" runs Button7_Click's order-level
    ''' query, "Bloqueios por Pallets" lists one row per blocked pallet here, and any other text
    ''' does nothing. Both modes write into C1F2 with the same columns, but only the pallet list
    ''' fills column 2 with the pallet number.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If CbTipo.Text = "Bloqueios por Caixas" Then
            Button7_Click(Nothing, Nothing)
        ElseIf CbTipo.Text = "Bloqueios por Pallets" Then
            Dim Db As ADODB.Connection
            Dim SQLString As String
            Dim Rs As ADODB.Recordset
            Dim FiltroOp As String
            Dim FiltroLote As String
            Db = ConectarDB()
            Dim FitlroLinha As String
            Dim FitlroProd As String
            Dim FiltroMotvBloq As String
            Dim FiltroData As String
            ' These filter clauses are built exactly as in Button7_Click, from the same controls.
            ' Text filters are substring matches, and combo filters apply only when a real item is
            ' chosen rather than the placeholder at index 0.
            If TxtNumeroOP.Text.Trim <> "" Then
                FiltroOp = " and OrdemProd.NumeroOP like '%" & NorviNo.DoubleApice(TxtNumeroOP.Text) & "%' "
            Else
                FiltroOp = ""
            End If
            If TxtLote.Text.Trim <> "" Then
                FiltroLote = " and OrdemProd.Lote like '%" & NorviNo.DoubleApice(TxtLote.Text) & "%' "
            Else
                FiltroLote = ""
            End If
            If CbLinhaProd.SelectedIndex > 0 Then
                FitlroLinha = " and OrdemProd.IdLinhaProd = " & CType(CbLinhaProd.SelectedItem, CaricaCombo).Valor & " "
            Else
                FitlroLinha = ""
            End If
            If CbProduto.SelectedIndex > 0 Then
                FitlroProd = " and OrdemProd.idProduto = " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
            Else
                FitlroProd = ""
            End If
            If CbBloqueios.SelectedIndex > 0 Then
                FiltroMotvBloq = " and Bloqueios.IdMotivoBloqueio = " & CType(CbBloqueios.SelectedItem, CaricaCombo).Valor & " "
            Else
                FiltroMotvBloq = ""
            End If
            ' RbDataBloqueio switches the date range between the block's own time and the
            ' production order's date. Both bounds are inclusive and precise to the second; for
            ' example, 00:00:00.250 and 14:35:20.900 cover 00:00:00 to 14:35:20.
            If RbDataBloqueio.Checked Then
                FiltroData = " and bloqueios.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and bloqueios.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' "
            Else
                FiltroData = " and OrdemProd.DataOP >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and OrdemProd.DataOP <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' "
            End If

            ' All joins here are inner, so a pallet block appears only when its block, motive,
            ' order and product rows all exist. The row date is bloqueiopallet's own DataHora,
            ' while the date filter uses bloqueios.DataHora or OrdemProd.DataOP. No ORDER BY is
            ' given, so rows come in whatever order the database returns them.
            SQLString = "select bloqueiopallet.idBloqueio,bloqueiopallet.DataHora as DataHoraBloqueio,bloqueiopallet.NumeroPallet,
bloqueios.IdOrdemProd,bloqueios.idMotivoBloqueio,bloqueios.Notes as OBS_Bloqueio,bloqueios.DataHoraDesbloqueio,
motivosbloqueio.CodBloqueio,motivosbloqueio.Descricao as DescricaoBloqueio,
ordemprod.DataOP,ordemprod.NumeroOP,ordemprod.idProduto,ordemprod.lote,
CONCAT(Produtos.Codigo,' ',Produtos.Descricao,' ',Produtos.Descricao2) as DescricaoProduto  from
bloqueiopallet inner join bloqueios on bloqueiopallet.idbloqueio = bloqueios.idbloqueio
inner join motivosbloqueio on bloqueios.idmotivobloqueio = motivosbloqueio.idmotivosbloqueio
inner join ordemprod on bloqueios.idordemprod = ordemprod.idordemprod
inner join produtos on ordemprod.idproduto = produtos.idproduto where 1 = 1 " & FiltroOp & FiltroLote & FitlroLinha & FitlroProd & FiltroMotvBloq & FiltroData
            C1F2.BeginUpdate()
            C1F2.Clear(ClearFlags.Content)
            C1F2.Rows.Count = 1
            Rs = New ADODB.Recordset
            Rs.Open(SQLString, Db, 1, -1)
            If Rs.RecordCount > 0 Then
                Do While Not Rs.EOF
                    C1F2.Rows.Add()
                    C1F2(C1F2.Rows.Count - 1, 1) = IIf(IsDBNull(Rs.Fields("DataHoraBloqueio").Value), Nothing, Rs.Fields("DataHoraBloqueio").Value)
                    C1F2(C1F2.Rows.Count - 1, 2) = IIf(IsDBNull(Rs.Fields("NumeroPallet").Value), "", Rs.Fields("NumeroPallet").Value)
                    C1F2(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(Rs.Fields("DescricaoProduto").Value), "", Rs.Fields("DescricaoProduto").Value)
                    C1F2(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(Rs.Fields("CodBloqueio").Value), "", Rs.Fields("CodBloqueio").Value) & " - " & IIf(IsDBNull(Rs.Fields("DescricaoBloqueio").Value), "", Rs.Fields("DescricaoBloqueio").Value)
                    C1F2(C1F2.Rows.Count - 1, 5) = IIf(IsDBNull(Rs.Fields("NumeroOP").Value), "", Rs.Fields("NumeroOP").Value)
                    C1F2(C1F2.Rows.Count - 1, 6) = IIf(IsDBNull(Rs.Fields("Lote").Value), "", Rs.Fields("Lote").Value)
                    Rs.MoveNext()
                Loop
            End If
            Rs.Close()
            Rs = Nothing
            ' AutoSizeRows runs before EndUpdate, so row heights are measured on the final
            ' contents.
            C1F2.AutoSizeRows()
            C1F2.EndUpdate()
            Db.Close()
            Db = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Exports C1F2 to a sheet named "Bloqueios", whichever mode last filled it, including the
    ''' fixed header cells.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Dim oDialog As System.Windows.Forms.SaveFileDialog

        oDialog = New System.Windows.Forms.SaveFileDialog
        oDialog.Filter = "Excel files (*.xls)|*.xls|All files (*.*)|*.*"
        oDialog.FilterIndex = 1
        oDialog.RestoreDirectory = True
        If oDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim s As String = oDialog.FileName
            C1F2.SaveExcel(s, "Bloqueios", FileFlags.IncludeFixedCells)
        End If
    End Sub

    Private Sub C1F2_Click(sender As System.Object, e As System.EventArgs) Handles C1F2.Click

    End Sub

    Private Sub C1F1_Click(sender As System.Object, e As System.EventArgs) Handles C1F1.Click

    End Sub

    ''' <summary>
    ''' A click in column 0 below the header reprints the ZPL kept in column 4 of the grid's current
    ''' row, C1F1.Row. A user whose vNivel is below 4 gets a message and nothing else. Rows other
    ''' than the pallet row have no column-4 value, which reads as empty, so nothing is printed.
    ''' </summary>
    Private Sub C1F1_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles C1F1.MouseClick
        If C1F1.MouseCol = 0 Then
            If C1F1.MouseRow > 0 Then
                If vNivel < 4 Then
                    MsgBox("Usuario nao habilitado", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                Dim ZPL As String
                ZPL = C1F1(C1F1.Row, 4)
                If ZPL <> "" Then

                    ' vTipoImpressoraSel is preset to "NO PRINT" before the dialog, so closing
                    ' FrmImpressoras without a choice cancels the print. The dialog is seeded with
                    ' vPortaZebra1, vIpZebra1 and vPrinterZebra1 through its xxPorta, xxIP and
                    ' xxPrinter members. Only a "WINDOWS" result prints here, sending the ZPL to
                    ' vImpressoraSel; any other result ends without printing.
                    Dim f As New FrmImpressoras
                    vTipoImpressoraSel = "NO PRINT"
                    f.xxPorta = vPortaZebra1
                    f.xxIP = vIpZebra1
                    f.xxPrinter = vPrinterZebra1
                    f.ShowDialog()
                    If vTipoImpressoraSel = "NO PRINT" Then
                        Exit Sub
                    ElseIf vTipoImpressoraSel = "WINDOWS" Then
                        ' When vIsConvertTo203DPI is set, the stored ZPL goes through
                        ' ModuloAcentosZPL.ConvertZPL300To202 before printing; otherwise it is
                        ' sent as stored.
                        If vIsConvertTo203DPI = False Then
                            ImprimeZPL(ZPL, vImpressoraSel)
                        Else
                            ImprimeZPL(ModuloAcentosZPL.ConvertZPL300To202(ZPL), vImpressoraSel)
                        End If

                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists blocks per production order in C1F2, one row per bloqueios record, with date, product,
    ''' motive, order number and lot. Column 2 stays empty because no pallet is involved. The left
    ''' joins keep blocks whose order, product or motive is missing. However, any filter on
    ''' OrdemProd columns, including the DataOP range, only matches rows that have an order.
    ''' </summary>
    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        Dim Db As ADODB.Connection
        Dim SQLString As String
        Dim Rs As ADODB.Recordset
        Dim FiltroOp As String
        Dim FiltroLote As String
        Db = ConectarDB()
        Dim FitlroLinha As String
        Dim FitlroProd As String
        Dim FiltroMotvBloq As String
        Dim FiltroData As String
        If TxtNumeroOP.Text.Trim <> "" Then
            FiltroOp = " and OrdemProd.NumeroOP like '%" & NorviNo.DoubleApice(TxtNumeroOP.Text) & "%' "
        Else
            FiltroOp = ""
        End If
        If TxtLote.Text.Trim <> "" Then
            FiltroLote = " and OrdemProd.Lote like '%" & NorviNo.DoubleApice(TxtLote.Text) & "%' "
        Else
            FiltroLote = ""
        End If
        If CbLinhaProd.SelectedIndex > 0 Then
            FitlroLinha = " and OrdemProd.IdLinhaProd = " & CType(CbLinhaProd.SelectedItem, CaricaCombo).Valor & " "
        Else
            FitlroLinha = ""
        End If
        If CbProduto.SelectedIndex > 0 Then
            FitlroProd = " and OrdemProd.idProduto = " & CType(CbProduto.SelectedItem, CaricaCombo).Valor & " "
        Else
            FitlroProd = ""
        End If
        If CbBloqueios.SelectedIndex > 0 Then
            FiltroMotvBloq = " and Bloqueios.IdMotivoBloqueio = " & CType(CbBloqueios.SelectedItem, CaricaCombo).Valor & " "
        Else
            FiltroMotvBloq = ""
        End If
        If RbDataBloqueio.Checked Then
            FiltroData = " and bloqueios.DataHora >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and bloqueios.DataHora <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' "
        Else
            FiltroData = " and OrdemProd.DataOP >= '" & Format(DtDal.Value, "yyyy-MM-dd HH:mm:ss") & "' and OrdemProd.DataOP <= '" & Format(DtAl.Value, "yyyy-MM-dd HH:mm:ss") & "' "
        End If

        ' "where 1 = 1" lets every optional clause begin with "and". Each clause starts with a
        ' space, so the joined SQL stays well formed even though the literal ends directly after
        ' the 1.
        SQLString = "SELECT bloqueios.DataHora,bloqueios.Notes,OrdemProd.Lote,OrdemProd.NumeroOP,Produtos.Codigo,Produtos.Descricao,Produtos.Descricao2,OrdemProd.IdLinhaProd,MotivosBloqueio.CodBloqueio,MotivosBloqueio.Descricao as DescrizBloqueio
FROM bloqueios
left join OrdemProd on bloqueios.IdOrdemProd =  OrdemProd.IdOrdemProd
left join Produtos on OrdemProd.IdProduto = Produtos.IdProduto
left join motivosBloqueio on bloqueios.idMotivoBloqueio = MotivosBloqueio.IdMotivosBloqueio where 1 = 1" & FiltroOp & FiltroLote & FitlroLinha & FitlroProd & FiltroMotvBloq & FiltroData
        C1F2.BeginUpdate()
        C1F2.Clear(ClearFlags.Content)
        C1F2.Rows.Count = 1
        Rs = New ADODB.Recordset
        Rs.Open(SQLString, Db, 1, -1)
        If Rs.RecordCount > 0 Then
            Do While Not Rs.EOF
                C1F2.Rows.Add()
                C1F2(C1F2.Rows.Count - 1, 1) = IIf(IsDBNull(Rs.Fields("DataHora").Value), Nothing, Rs.Fields("DataHora").Value)
                C1F2(C1F2.Rows.Count - 1, 3) = IIf(IsDBNull(Rs.Fields("Codigo").Value), "", Rs.Fields("Codigo").Value) & " - " & IIf(IsDBNull(Rs.Fields("Descricao").Value), "", Rs.Fields("Descricao").Value) & " " & IIf(IsDBNull(Rs.Fields("Descricao2").Value), "", Rs.Fields("Descricao2").Value)
                C1F2(C1F2.Rows.Count - 1, 4) = IIf(IsDBNull(Rs.Fields("CodBloqueio").Value), "", Rs.Fields("CodBloqueio").Value) & " - " & IIf(IsDBNull(Rs.Fields("DescrizBloqueio").Value), "", Rs.Fields("DescrizBloqueio").Value)
                C1F2(C1F2.Rows.Count - 1, 5) = IIf(IsDBNull(Rs.Fields("NumeroOP").Value), "", Rs.Fields("NumeroOP").Value)
                C1F2(C1F2.Rows.Count - 1, 6) = IIf(IsDBNull(Rs.Fields("Lote").Value), "", Rs.Fields("Lote").Value)
                Rs.MoveNext()
            Loop
        End If
        Rs.Close()
        Rs = Nothing
        C1F2.AutoSizeRows()
        C1F2.EndUpdate()
        Db.Close()
        Db = Nothing
    End Sub

    Private Sub CbTipo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CbTipo.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Runs the pallet report with the filters currently set on the form.
    ''' </summary>
    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        GeraReport()
    End Sub

    ''' <summary>
    ''' Writes the pallet report grid C1F3 to Excel under the sheet name "Bloqueios", the same name
    ''' Button5's export uses, including the fixed header cells.
    ''' </summary>
    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        Dim oDialog As System.Windows.Forms.SaveFileDialog

        oDialog = New System.Windows.Forms.SaveFileDialog
        oDialog.Filter = "Excel files (*.xls)|*.xls|All files (*.*)|*.*"
        oDialog.FilterIndex = 1
        oDialog.RestoreDirectory = True
        If oDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim s As String = oDialog.FileName
            C1F3.SaveExcel(s, "Bloqueios", FileFlags.IncludeFixedCells)
        End If
    End Sub
End Class
