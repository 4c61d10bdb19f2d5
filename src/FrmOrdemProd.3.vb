' Loads one production order, chosen by its id, into the form, then fills the additional-data grid
' C1F3 and the blocks grid C1F4 from related tables. One connection from ConectarDB serves four
' recordsets that are opened, read and closed in turn, and the connection is closed at the end.
' The combo boxes and the C1F3 rows must already be filled before the call, because the method
' only selects existing items and writes into existing rows, matching them by id. Last, it checks
' whether the order already has production records and uses the result to lock or unlock the
' status combo.
Imports NorviNo.ModuloSupervisorio
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input

Partial Public Class FrmOrdemProd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the header controls, combo selections and both grids for the order eptIdOrdemProd, and
    ''' reads nothing back from the form.
    ''' </summary>
    Private Sub CarregaDadosOrdemProd(ByVal eptIdOrdemProd As Long)
        Dim strSQLCad As String, RecOrdemProd As ADODB.Recordset, vCont As Integer, IdStatus As Integer, IdProduto As Integer, vIdEtiqueta As Integer, lnvIdEtiquetasPallet As Integer, lnvEmbalagemProd As Integer, lvNumLinha As Integer, lIdLocale As Long
        Dim vContAdd As Integer, AuxIdEtiquetasAdd As Long, TipoCampo As String, IdDadosAdd As Long
        ' This single connection is shared by all four queries below and is only closed after the
        ' last one, so no recordset may outlive it.
        Dim dbnAux As ADODB.Connection = ConectarDB()
        RecOrdemProd = New ADODB.Recordset
        ' Str of a non-negative Long adds a leading space, so Str(42) gives " 42" and the SQL
        ' reads "idOrdemProd =  42", which is still valid.
        strSQLCad = "select * from OrdemProd where idOrdemProd = " + Str(eptIdOrdemProd)
        RecOrdemProd.Open(strSQLCad, dbnAux, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
        ' If no order row is found, the header controls keep whatever they held before, but the
        ' additional-data, blocks and production sections below still run.
        If RecOrdemProd.RecordCount > 0 Then
            ' Each IIf turns a DBNull column into "" for text or 0 for numbers, so the controls
            ' never receive DBNull.
            TxtNumeroOP.Text = IIf(IsDBNull(RecOrdemProd.Fields("NumeroOP").Value) = True, "", RecOrdemProd.Fields("NumeroOP").Value)
            TxtCodigo.Text = IIf(IsDBNull(RecOrdemProd.Fields("idOrdemProd").Value) = True, 0, RecOrdemProd.Fields("idOrdemProd").Value)
            TxtDescriz.Text = IIf(IsDBNull(RecOrdemProd.Fields("descricao").Value) = True, "", RecOrdemProd.Fields("descricao").Value)
            lvNumLinha = IIf(IsDBNull(RecOrdemProd.Fields("idLinhaProd").Value) = True, 0, RecOrdemProd.Fields("idLinhaProd").Value)
            IdStatus = IIf(IsDBNull(RecOrdemProd.Fields("idStatusOP").Value) = True, 0, RecOrdemProd.Fields("idStatusOP").Value)
            IdProduto = IIf(IsDBNull(RecOrdemProd.Fields("idProduto").Value) = True, 0, RecOrdemProd.Fields("idProduto").Value)
            vIdEtiqueta = IIf(IsDBNull(RecOrdemProd.Fields("idEtiquetas").Value) = True, 0, RecOrdemProd.Fields("idEtiquetas").Value)
            lnvIdEtiquetasPallet = IIf(IsDBNull(RecOrdemProd.Fields("idEtiquetasPallet").Value) = True, 0, RecOrdemProd.Fields("idEtiquetasPallet").Value)
            lnvEmbalagemProd = IIf(IsDBNull(RecOrdemProd.Fields("EmbalagemProd").Value) = True, 0, RecOrdemProd.Fields("EmbalagemProd").Value)
            lIdLocale = IIf(IsDBNull(RecOrdemProd.Fields("idLocale").Value) = True, 0, RecOrdemProd.Fields("idLocale").Value)
            C1QtPrevista.Value = IIf(IsDBNull(RecOrdemProd.Fields("QtPrevista").Value) = True, 0, RecOrdemProd.Fields("QtPrevista").Value)
            LblUsuario.Text = IIf(IsDBNull(RecOrdemProd.Fields("Utente").Value) = True, "", RecOrdemProd.Fields("Utente").Value)
            DtDataOp.Value = IIf(IsDBNull(RecOrdemProd.Fields("DataOP").Value) = True, Nothing, RecOrdemProd.Fields("DataOP").Value)
            TxtLote.Text = IIf(IsDBNull(RecOrdemProd.Fields("Lote").Value) = True, "", RecOrdemProd.Fields("Lote").Value)
            TxtLider.Text = IIf(IsDBNull(RecOrdemProd.Fields("liderProd").Value) = True, "", RecOrdemProd.Fields("liderProd").Value)
            TxtProcessor_ZPL.Text = IIf(IsDBNull(RecOrdemProd.Fields("Processor_ZPL").Value) = True, "", RecOrdemProd.Fields("Processor_ZPL").Value)
            ' Flag columns count as set only when they hold 1. Null is read as 0, so null and any
            ' other value clear the checkbox.
            If IIf(IsDBNull(RecOrdemProd.Fields("IsMovEstoque").Value) = True, 0, RecOrdemProd.Fields("IsMovEstoque").Value) = 1 Then
                CkMovEstoque.Checked = True
            Else
                CkMovEstoque.Checked = False
            End If
            ' Palletizing also shows or hides the pallet-label combo and its caption, so the
            ' visibility matches the flag as soon as the order is loaded.
            If IIf(IsDBNull(RecOrdemProd.Fields("IsPaletizar").Value) = True, 0, RecOrdemProd.Fields("IsPaletizar").Value) = 1 Then
                CkPaletizar.Checked = True
                Label12.Visible = True
                CbEtiquetasPallet.Visible = True
            Else
                CkPaletizar.Checked = False
                Label12.Visible = False
                CbEtiquetasPallet.Visible = False
            End If
            ' The two radio buttons are set together: QuantExata = 1 selects exact quantity, and
            ' any other value, including null, selects the forecast quantity.
            If IIf(IsDBNull(RecOrdemProd.Fields("QuantExata").Value) = True, 0, RecOrdemProd.Fields("QuantExata").Value) = 1 Then
                RbExata.Checked = True
                RbPrevista.Checked = False
            Else
                RbExata.Checked = False
                RbPrevista.Checked = True
            End If
            ' The timestamp is tested both for Nothing and for DBNull, and the label is blank in
            ' either case. Otherwise it shows the value in the current culture's general date/time
            ' pattern "G".
            If Not IsNothing(RecOrdemProd.Fields("DataHoraIni").Value) Then
                If IsDBNull(RecOrdemProd.Fields("DataHoraIni").Value) = False Then
                    LblIniProd.Text = Format(RecOrdemProd.Fields("DataHoraIni").Value, "G")
                Else
                    LblIniProd.Text = ""
                End If
            Else
                LblIniProd.Text = ""
            End If
            If Not IsNothing(RecOrdemProd.Fields("DataHoraFin").Value) Then
                If IsDBNull(RecOrdemProd.Fields("DataHoraFin").Value) = False Then
                    LblFinProd.Text = Format(RecOrdemProd.Fields("DataHoraFin").Value, "G")
                Else
                    LblFinProd.Text = ""
                End If
            Else
                LblFinProd.Text = ""
            End If
            If Not IsNothing(RecOrdemProd.Fields("Vencimento").Value) Then
                If IsDBNull(RecOrdemProd.Fields("Vencimento").Value) = False Then
                    LblVencimento.Text = Format(RecOrdemProd.Fields("Vencimento").Value, "G")
                Else
                    LblVencimento.Text = ""
                End If
            Else
                LblVencimento.Text = ""
            End If

            ' Each combo is matched by stepping SelectedIndex through every item and comparing
            ' CaricaCombo.Valor with the stored id. A mismatch resets the index to 0 before the
            ' next step, so an id that is not found leaves the first item selected. For example,
            ' with Valor 5, 7, 9 and id 9, the index goes 0, 0, 1, 0, 2 and stops at 2. An empty
            ' combo is left untouched. Each index change can raise SelectedIndexChanged handlers
            ' several times during the search.
            For vCont = 0 To CbStatus.Items.Count - 1
                CbStatus.SelectedIndex = vCont
                If CType(CbStatus.SelectedItem, CaricaCombo).Valor = IdStatus Then
                    Exit For
                Else
                    CbStatus.SelectedIndex = 0
                End If
            Next vCont
            For vCont = 0 To CbProduto.Items.Count - 1
                CbProduto.SelectedIndex = vCont
                If CType(CbProduto.SelectedItem, CaricaCombo).Valor = IdProduto Then
                    Exit For
                Else
                    CbProduto.SelectedIndex = 0
                End If
            Next vCont
            For vCont = 0 To CbEtiqueta.Items.Count - 1
                CbEtiqueta.SelectedIndex = vCont
                If CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor = vIdEtiqueta Then
                    Exit For
                Else
                    CbEtiqueta.SelectedIndex = 0
                End If
            Next vCont
            For vCont = 0 To CbLinhaProd.Items.Count - 1
                CbLinhaProd.SelectedIndex = vCont
                If CType(CbLinhaProd.SelectedItem, CaricaCombo).Valor = lvNumLinha Then
                    Exit For
                Else
                    CbLinhaProd.SelectedIndex = 0
                End If
            Next vCont
            ' The pallet quantity is read between the combo searches, and it is set even when
            ' palletizing is off and the pallet controls are hidden.
            C1QtPallet.Value = IIf(IsDBNull(RecOrdemProd.Fields("QuantPallet").Value) = True, 0, RecOrdemProd.Fields("QuantPallet").Value)

            ' The pallet label combo is searched even while it is hidden, so its selection is
            ' already right if the user turns palletizing on.
            For vCont = 0 To CbEtiquetasPallet.Items.Count - 1
                CbEtiquetasPallet.SelectedIndex = vCont
                If CType(CbEtiquetasPallet.SelectedItem, CaricaCombo).Valor = lnvIdEtiquetasPallet Then
                    Exit For
                Else
                    CbEtiquetasPallet.SelectedIndex = 0
                End If
            Next vCont
            For vCont = 0 To CbEmbalagem.Items.Count - 1
                CbEmbalagem.SelectedIndex = vCont
                If CType(CbEmbalagem.SelectedItem, CaricaCombo).Valor = lnvEmbalagemProd Then
                    Exit For
                Else
                    CbEmbalagem.SelectedIndex = 0
                End If
            Next vCont
            For vCont = 0 To CbLocale.Items.Count - 1
                CbLocale.SelectedIndex = vCont
                If CType(CbLocale.SelectedItem, CaricaCombo).Valor = lIdLocale Then
                    Exit For
                Else
                    CbLocale.SelectedIndex = 0
                End If
            Next vCont
        End If
        RecOrdemProd.Close()
        RecOrdemProd = Nothing

        'Carrega Dados Adicionais
        RecOrdemProd = New ADODB.Recordset
        ' The join adds dadosadd.TipoCampo, which decides which typed value column of
        ' ordemproddadosAdd is shown for each additional field.
        strSQLCad = "select ordemproddadosAdd.*,dadosAdd.TipoCampo from ordemproddadosAdd inner join dadosadd on ordemproddadosAdd.iddadosadd = dadosadd.iddadosadd where ordemproddadosAdd.idOrdemProd = " + Str(eptIdOrdemProd) + _
                       " order by ordemproddadosAdd.iddadosadd"
        RecOrdemProd.Open(strSQLCad, dbnAux, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
        If RecOrdemProd.RecordCount > 0 Then
            Do Until RecOrdemProd.EOF
                'Verifica o Valor de Acordo com o Tipo de Campo
                TipoCampo = IIf(IsDBNull(RecOrdemProd.Fields("TipoCampo").Value) = True, "", RecOrdemProd.Fields("TipoCampo").Value)
                IdDadosAdd = IIf(IsDBNull(RecOrdemProd.Fields("idDadosAdd").Value) = True, 0, RecOrdemProd.Fields("idDadosAdd").Value)

                ' Row 0 of C1F3 is the header. Column 1 of every later row must hold the field's
                ' idDadosAdd, and column 3 receives the value through a linear search per record.
                For vContAdd = 1 To C1F3.Rows.Count - 1
                    AuxIdEtiquetasAdd = C1F3.Item(vContAdd, 1)

                    If AuxIdEtiquetasAdd = IdDadosAdd Then
                        ' Only the exact type names String, Int32, Double, DateTime and LongText
                        ' are handled. A row of any other type is matched but its cell is left
                        ' unchanged.
                        If TipoCampo = "String" Then
                            C1F3.Item(vContAdd, 3) = IIf(IsDBNull(RecOrdemProd.Fields("ValorText").Value) = True, "", RecOrdemProd.Fields("ValorText").Value)
                        ElseIf TipoCampo = "Int32" Then
                            C1F3.Item(vContAdd, 3) = IIf(IsDBNull(RecOrdemProd.Fields("ValorInt").Value) = True, 0, RecOrdemProd.Fields("ValorInt").Value)
                        ElseIf TipoCampo = "Double" Then
                            C1F3.Item(vContAdd, 3) = IIf(IsDBNull(RecOrdemProd.Fields("ValorDouble").Value) = True, 0, RecOrdemProd.Fields("ValorDouble").Value)
                        ElseIf TipoCampo = "DateTime" Then
                            C1F3.Item(vContAdd, 3) = IIf(IsDBNull(RecOrdemProd.Fields("ValorData").Value) = True, Nothing, RecOrdemProd.Fields("ValorData").Value)
                        ElseIf TipoCampo = "LongText" Then
                            C1F3.Item(vContAdd, 3) = IIf(IsDBNull(RecOrdemProd.Fields("ValorLongText").Value) = True, "", RecOrdemProd.Fields("ValorLongText").Value)
                        End If

                        ' Only the first grid row with the matching id is filled. Records whose id
                        ' has no row in C1F3 are silently skipped.
                        Exit For
                    End If
                Next vContAdd

                RecOrdemProd.MoveNext()
            Loop

            ' Rows are resized only after every value is written, so longer texts become fully
            ' visible.
            C1F3.AutoSizeRows()
        End If
        RecOrdemProd.Close()
        RecOrdemProd = Nothing

        'Carrega Dados Bloqueios

        C1F4.BeginUpdate()
        ' Setting the row count to 1 keeps only the header and drops blocks from a previously
        ' loaded order. BeginUpdate holds repainting until EndUpdate, which comes after the
        ' production query further down.
        C1F4.Rows.Count = 1

        RecOrdemProd = New ADODB.Recordset
        ' Blocks are listed in the order of their DataHora, one grid row per block, together with
        ' the code and description of the block reason.
        strSQLCad = "select Bloqueios.Datahora,Bloqueios.Usuario,Bloqueios.IdBloqueio,MotivosBloqueio.CodBloqueio,MotivosBloqueio.Descricao,Bloqueios.idMotivoBloqueio,Bloqueios.Notes,Bloqueios.StatusBloqueio from bloqueios inner join MotivosBloqueio on Bloqueios.idmotivoBloqueio = MotivosBloqueio.idMotivosBloqueio where bloqueios.idOrdemProd = " + Str(eptIdOrdemProd) + _
                       " order by Bloqueios.DataHora"
        RecOrdemProd.Open(strSQLCad, dbnAux, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
        If RecOrdemProd.RecordCount > 0 Then
            Do Until RecOrdemProd.EOF
                C1F4.Rows.Add()

                ' Every new row is addressed as Rows.Count - 1, the row just added. Columns 1 to 5
                ' hold the id, the timestamp, the reason, the user and the notes, column 7 holds
                ' the status and column 6 is not written.
                C1F4(C1F4.Rows.Count - 1, 1) = IIf(IsDBNull(RecOrdemProd.Fields("IdBloqueio").Value) = True, "", RecOrdemProd.Fields("IdBloqueio").Value)
                C1F4(C1F4.Rows.Count - 1, 2) = IIf(IsDBNull(RecOrdemProd.Fields("DataHora").Value) = True, "", RecOrdemProd.Fields("DataHora").Value)
                ' Code and description are joined with " - ", so code "B1" with description
                ' "Damaged" shows "B1 - Damaged", and if both are null the cell shows just " - ".
                C1F4(C1F4.Rows.Count - 1, 3) = IIf(IsDBNull(RecOrdemProd.Fields("CodBloqueio").Value) = True, "", RecOrdemProd.Fields("CodBloqueio").Value) & " - " & _
                                               IIf(IsDBNull(RecOrdemProd.Fields("Descricao").Value) = True, "", RecOrdemProd.Fields("Descricao").Value)
                C1F4(C1F4.Rows.Count - 1, 4) = IIf(IsDBNull(RecOrdemProd.Fields("Usuario").Value) = True, "", RecOrdemProd.Fields("Usuario").Value)
                C1F4(C1F4.Rows.Count - 1, 5) = IIf(IsDBNull(RecOrdemProd.Fields("Notes").Value) = True, "", RecOrdemProd.Fields("Notes").Value)
                ' StatusBloqueio = 1 shows BLOQUEADO, and any other value, including null, shows
                ' DESBLOQUEADO. The styles "Bloqueado" and "Desbloqueado" must already exist in
                ' the grid's style collection.
                If IIf(IsDBNull(RecOrdemProd.Fields("StatusBloqueio").Value) = True, 0, RecOrdemProd.Fields("StatusBloqueio").Value) = 1 Then
                    C1F4(C1F4.Rows.Count - 1, 7) = "BLOQUEADO"
                    C1F4.SetCellStyle((C1F4.Rows.Count - 1), 7, C1F4.Styles("Bloqueado"))
                Else
                    C1F4(C1F4.Rows.Count - 1, 7) = "DESBLOQUEADO"
                    C1F4.SetCellStyle((C1F4.Rows.Count - 1), 7, C1F4.Styles("Desbloqueado"))
                End If
                ' Column 0 of every block row gets the image of the edit button as a per-row edit
                ' marker.
                C1F4.SetCellImage((C1F4.Rows.Count - 1), 0, BtEditar.Image)

                RecOrdemProd.MoveNext()
            Loop
        End If
        RecOrdemProd.Close()
        RecOrdemProd = Nothing

        RecOrdemProd = New ADODB.Recordset

        ' Only the existence of a production row matters, so the result is limited to one row.
        ' SQLServer uses TOP 1, while MySQL and every other vDataBaseTipo value use LIMIT 1.
        If vDataBaseTipo = "MySQL" Then
            strSQLCad = "select idproducao from producao left join pallet on producao.idPallet = pallet.idPallet where Producao.IdOrdemProd = " + Str(eptIdOrdemProd) + " limit 1"
        ElseIf vDataBaseTipo = "SQLServer" Then
            strSQLCad = "select top 1 idproducao from producao left join pallet on producao.idPallet = pallet.idPallet where Producao.IdOrdemProd = " + Str(eptIdOrdemProd) & ""
        Else
            strSQLCad = "select idproducao from producao left join pallet on producao.idPallet = pallet.idPallet where Producao.IdOrdemProd = " + Str(eptIdOrdemProd) + " limit 1"
        End If

        RecOrdemProd.Open(strSQLCad, dbnAux, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)
        ' Once any production is recorded for the order, the status combo is disabled so the
        ' status can no longer be changed from the form; with no production, it stays editable.
        If RecOrdemProd.RecordCount > 0 Then
            CbStatus.Enabled = False
        Else
            CbStatus.Enabled = True
        End If
        RecOrdemProd.Close()
        RecOrdemProd = Nothing

        ' Repainting of the blocks grid resumes only here, after the final query, so C1F4 is
        ' redrawn once.
        C1F4.EndUpdate()

        ' The shared connection is closed only after all four recordsets have been closed.
        dbnAux.Close()
        dbnAux = Nothing

    End Sub

End Class
