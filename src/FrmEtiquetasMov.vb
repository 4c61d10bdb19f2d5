' Edits one field row of a label in the etiquetasMov table. Each row ties a label field name and a
' ZPL field name to a data origin, an internal field, a data type, a format and an expression. On
' load the form fills the origin, type and product combos and builds the internal-field list for
' the first origin. When vIdEtiquetaMov is above zero it also reads the stored row and selects the
' matching combo items. Picking an origin, or a product when the origin is products, rebuilds the
' internal-field combo through CarregaCampos. Saving checks for a duplicate field name on the same
' label, then updates or inserts the row; deleting removes it, and both close the form with
' DialogResult OK.
Imports ADODB
Public Class FrmEtiquetasMov
    ''' <summary>
    ''' Id of the parent label. The duplicate check and the insert both use it, so the caller must
    ''' set it before showing the form.
    ''' </summary>
    Public vIdEtiqueta As Long
    ''' <summary>
    ''' Zero means save inserts a new row. Above zero, the row with this id is loaded at startup,
    ''' updated on save and can be deleted.
    ''' </summary>
    Public vIdEtiquetaMov As Long = 0
    ''' <summary>
    ''' Written into CbOrigemInterna.Text at load, before CarregaCampos rebinds that combo's list.
    ''' </summary>
    Public vOrigemInternaC1F2 As String
    ''' <summary>
    ''' Field name as it was loaded. The duplicate check on save excludes it, so an edited row that
    ''' keeps its name is not reported as existing. It stays empty for new rows.
    ''' </summary>
    Dim xCampoVec As String = ""
    ''' <summary>
    ''' Only used inside the CarregaProdutos loop, to hold the current product id.
    ''' </summary>
    Dim vIdProduto As String
    Dim xLoad As Boolean
    Private Sub FrmEtiquetasMov_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Binding a DataSource fires SelectedIndexChanged. While this is True,
        ' CbOrigem_SelectedIndexChanged skips CarregaCampos; the list for the first origin is
        ' built once below.
        xLoad = True
        Call CarregaOrigem()
        Call CarregaTipo()

        ' The product list is filled once and hidden. CbOrigem_SelectedIndexChanged shows it only
        ' for the "produtos" origin.
        Call CarregaProdutos()
        CbSelProduto.Visible = False
        lblSelProduto.Visible = False

        CbOrigemInterna.Text = vOrigemInternaC1F2
        ' The first origin is "sistema". It falls into CarregaCampos's final branch with the
        ' product selector hidden, so the list gets only the blank entry.
        Call CarregaCampos(CType(CbOrigem.SelectedItem, CaricaCombo).Valor)
        xLoad = False
        lblFormatHelpContador.Text = ""
        ' xLoad is already False here, so each selection step in CarregaEtiquetaMov triggers a
        ' full rebuild of the internal-field list.
        If vIdEtiquetaMov > 0 Then
            Call CarregaEtiquetaMov()
            BtExcluir.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Closes without saving; the caller sees DialogResult Cancel.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Each Valor is stored in the Origem column and compared in CarregaCampos and
    ''' CbOrigem_SelectedIndexChanged; the display text is only shown. sistema, dataatual,
    ''' contadorimpressao, teclado and combinado have no branch of their own in CarregaCampos, so
    ''' choosing them in CbOrigem lists only the blank internal field.
    ''' </summary>
    Private Sub CarregaOrigem()
        Dim vCarCmb As New System.Collections.ArrayList
        vCarCmb.Add(New CaricaCombo("sistema", ""))
        vCarCmb.Add(New CaricaCombo("produtos", "Tabela de Produtos"))
        vCarCmb.Add(New CaricaCombo("producao", "Tabela de Produção"))
        vCarCmb.Add(New CaricaCombo("pallet", "Tabela de Pallets"))
        vCarCmb.Add(New CaricaCombo("leitor1", "Leitor Barcode 1"))
        vCarCmb.Add(New CaricaCombo("leitor2", "Leitor Barcode 2"))
        vCarCmb.Add(New CaricaCombo("balanca", "Peso Balança"))
        vCarCmb.Add(New CaricaCombo("dataatual", "Data/Hora Atual"))
        vCarCmb.Add(New CaricaCombo("contadorimpressao", "Contador de Impressão"))
        vCarCmb.Add(New CaricaCombo("teclado", "Input por teclado"))
        vCarCmb.Add(New CaricaCombo("turnos", "Dados de Turnos"))
        vCarCmb.Add(New CaricaCombo("combinado", "Combinado (experto)"))
        CbOrigem.DisplayMember = "Descrizione"
        CbOrigem.ValueMember = "Valor"
        CbOrigem.DataSource = vCarCmb
    End Sub

    ''' <summary>
    ''' Builds the internal-field list for eptOrigem and rebinds CbOrigemInterna, which resets its
    ''' selection; each list starts with a blank "0" entry. It is also called from
    ''' CbSelProduto_SelectedIndexChanged with a product id, which matches no origin branch and so
    ''' reaches the final branch.
    ''' </summary>
    Private Sub CarregaCampos(eptOrigem As String)
        Dim CnAssoc As Connection
        Dim Str As String
        Dim Rs As New Recordset

        ' A connection is opened on every call and closed at the end, though only the produtos,
        ' producao and product branches query it.
        CnAssoc = ConectarDB()
        Dim vCarCmb As New System.Collections.ArrayList
        vCarCmb.Add(New CaricaCombo("0", ""))
        If eptOrigem = "produtos" Then
            vCarCmb.Add(New CaricaCombo("codigo", "Código"))
            vCarCmb.Add(New CaricaCombo("CodigoERP", "Código ERP"))
            vCarCmb.Add(New CaricaCombo("descricao", "Descrição"))
            vCarCmb.Add(New CaricaCombo("descricao2", "Descrição 2a Ln"))
            vCarCmb.Add(New CaricaCombo("descricao3", "Descrição 3a Ln"))
            vCarCmb.Add(New CaricaCombo("barcode", "Código de barras"))
            vCarCmb.Add(New CaricaCombo("qrcode", "Código QR Code"))
            vCarCmb.Add(New CaricaCombo("valorvenda", "Valor de Venda"))
            vCarCmb.Add(New CaricaCombo("validade", "Validade"))
            vCarCmb.Add(New CaricaCombo("taraembalagem", "Tara Embalagem"))
            vCarCmb.Add(New CaricaCombo("tarastrech", "Tara Strech"))
            vCarCmb.Add(New CaricaCombo("taracantoneira", "Tara Cantoneira"))
            vCarCmb.Add(New CaricaCombo("tarapallet", "Tara Pallet"))
            vCarCmb.Add(New CaricaCombo("tararack", "Tara Rack"))
            vCarCmb.Add(New CaricaCombo("taraoutras", "Outras Taras"))
            vCarCmb.Add(New CaricaCombo("taracaixa", "Tara Caixa"))
            vCarCmb.Add(New CaricaCombo("taratotalemb", "Tara Embalagem + Caixas"))
            vCarCmb.Add(New CaricaCombo("prefixogs1", "Prefixo GS1"))
            vCarCmb.Add(New CaricaCombo("processor_zpl", "Processor ZPL"))
            vCarCmb.Add(New CaricaCombo("TEXTO_EXTRA_1", "GTIN"))
            vCarCmb.Add(New CaricaCombo("QtEmbalagem", "Qtde por embalagem"))

            Rs = New ADODB.Recordset
            ' Extra product fields come from dadosadd rows tagged 'Produtos' and follow the fixed
            ' entries in idDadosAdd order. A NULL name or description becomes an empty string.
            Str = "select * from dadosadd where Tabella = 'Produtos' order by idDadosAdd"
            Rs.Open(Str, CnAssoc, CursorTypeEnum.adOpenKeyset)
            If Rs.RecordCount > 0 Then
                Do While Not Rs.EOF
                    vCarCmb.Add(New CaricaCombo(IIf(IsDBNull(Rs.Fields("NomeCampo").Value) = True, "", Rs.Fields("nomeCampo").Value), IIf(IsDBNull(Rs.Fields("Descricao").Value) = True, "", Rs.Fields("Descricao").Value)))
                    Rs.MoveNext()
                Loop
            End If
            Rs.Close()
            Rs = Nothing
        ElseIf eptOrigem = "producao" Then
            vCarCmb.Add(New CaricaCombo("datahora", "Data / Hora produção"))
            vCarCmb.Add(New CaricaCombo("pesobalanca", "Peso da Balança"))
            vCarCmb.Add(New CaricaCombo("rgproduto", "RG do produto"))
            vCarCmb.Add(New CaricaCombo("serial", "Serial"))
            vCarCmb.Add(New CaricaCombo("RG", "Pre Etiqueta"))
            vCarCmb.Add(New CaricaCombo("diaano", "Dias do inicio ano"))

            vCarCmb.Add(New CaricaCombo("opnumeroop", "Numero O.P"))
            vCarCmb.Add(New CaricaCombo("oplote", "Lote"))
            vCarCmb.Add(New CaricaCombo("oputente", "Usuario Operador"))
            vCarCmb.Add(New CaricaCombo("liderprod", "Lider de Produção"))
            vCarCmb.Add(New CaricaCombo("processor_zpl", "Processor (Printer)"))
            vCarCmb.Add(New CaricaCombo("validade_op", "Validade OP"))
            vCarCmb.Add(New CaricaCombo("datahoraop", "Data - Hora OP"))
            Rs = New ADODB.Recordset
            ' Same lookup for production. The SSCC entry is added after the loop, so it always
            ' ends this list.
            Str = "select * from dadosadd where Tabella = 'producao' order by idDadosAdd"
            Rs.Open(Str, CnAssoc, CursorTypeEnum.adOpenKeyset)
            If Rs.RecordCount > 0 Then
                Do While Not Rs.EOF
                    vCarCmb.Add(New CaricaCombo(IIf(IsDBNull(Rs.Fields("NomeCampo").Value) = True, "", Rs.Fields("nomeCampo").Value), IIf(IsDBNull(Rs.Fields("Descricao").Value) = True, "", Rs.Fields("Descricao").Value)))
                    Rs.MoveNext()
                Loop
            End If
            Rs.Close()
            Rs = Nothing

            vCarCmb.Add(New CaricaCombo("serialsscc", "SSCC com serial"))
        ElseIf eptOrigem = "pallet" Then
            vCarCmb.Add(New CaricaCombo("datahoraprint", "Data / Hora impressão"))
            vCarCmb.Add(New CaricaCombo("pesototal", "Peso Total Pallet"))
            vCarCmb.Add(New CaricaCombo("pesoliq", "Peso Liq. Pallet"))
            vCarCmb.Add(New CaricaCombo("rgpallet", "RG do Pallet"))
            vCarCmb.Add(New CaricaCombo("qtcaixas", "Qtde. Caixas"))
            vCarCmb.Add(New CaricaCombo("pesototcx", "Peso Total Caixas"))
            vCarCmb.Add(New CaricaCombo("taratotembalagem", "Tara Total Embalagens"))
            vCarCmb.Add(New CaricaCombo("taratotal", "Tara Total"))
            vCarCmb.Add(New CaricaCombo("pserialsscc", "SSCC com serial"))
            vCarCmb.Add(New CaricaCombo("pserial", "Serial do Pallet"))
        ElseIf eptOrigem = "leitor1" Then
            vCarCmb.Add(New CaricaCombo("leitura1", "Leitura"))
        ElseIf eptOrigem = "leitor2" Then
            vCarCmb.Add(New CaricaCombo("leitura2", "Leitura"))
        ElseIf eptOrigem = "balanca" Then
            vCarCmb.Add(New CaricaCombo("pesobalanca", "Peso balanca"))
            vCarCmb.Add(New CaricaCombo("pesoformatado", "Peso Balança Formatado"))
        ElseIf eptOrigem = "turnos" Then
            vCarCmb.Add(New CaricaCombo("turno_Desc", "Turno Descricao"))
            vCarCmb.Add(New CaricaCombo("turno_Value", "Turno Valor"))
            vCarCmb.Add(New CaricaCombo("turno_Ini", "Turno Hora Inicio"))
            vCarCmb.Add(New CaricaCombo("turno_Fin", "Turno Hora Final"))
        Else
            '------- dados add do produto selecionado--------'
            If CbSelProduto.Visible AndAlso CbSelProduto.SelectedIndex > 0 Then

                vCarCmb.Add(New CaricaCombo("codigo", "Código"))
                vCarCmb.Add(New CaricaCombo("CodigoERP", "Código ERP"))
                vCarCmb.Add(New CaricaCombo("descricao", "Descrição"))
                vCarCmb.Add(New CaricaCombo("descricao2", "Descrição 2a Ln"))
                vCarCmb.Add(New CaricaCombo("descricao3", "Descrição 3a Ln"))
                vCarCmb.Add(New CaricaCombo("barcode", "Código de barras"))
                vCarCmb.Add(New CaricaCombo("qrcode", "Código QR Code"))
                vCarCmb.Add(New CaricaCombo("valorvenda", "Valor de Venda"))
                vCarCmb.Add(New CaricaCombo("validade", "Validade"))
                vCarCmb.Add(New CaricaCombo("taraembalagem", "Tara Embalagem"))
                vCarCmb.Add(New CaricaCombo("tarastrech", "Tara Strech"))
                vCarCmb.Add(New CaricaCombo("taracantoneira", "Tara Cantoneira"))
                vCarCmb.Add(New CaricaCombo("tarapallet", "Tara Pallet"))
                vCarCmb.Add(New CaricaCombo("tararack", "Tara Rack"))
                vCarCmb.Add(New CaricaCombo("taraoutras", "Outras Taras"))
                vCarCmb.Add(New CaricaCombo("taracaixa", "Tara Caixa"))
                vCarCmb.Add(New CaricaCombo("taratotalemb", "Tara Embalagem + Caixas"))
                vCarCmb.Add(New CaricaCombo("prefixogs1", "Prefixo GS1"))
                vCarCmb.Add(New CaricaCombo("processor_zpl", "Processor ZPL"))
                vCarCmb.Add(New CaricaCombo("TEXTO_EXTRA_1", "GTIN"))
                vCarCmb.Add(New CaricaCombo("QtEmbalagem", "Qtde por embalagem"))
                Try
                    Rs = New ADODB.Recordset
                    ' Here eptOrigem is the product id. Rows for that product and rows with a NULL
                    ' or zero product id are both listed, sorted by description.
                    Str = "select * from dadosadd where idproduto = '" & DoubleApice(eptOrigem) & "' OR idProduto IS NULL OR idproduto = 0 order by Descricao"
                    Rs.Open(Str, CnAssoc, CursorTypeEnum.adOpenKeyset)
                    If Rs.RecordCount > 0 Then
                        Do While Not Rs.EOF
                            ' Example: a row with NomeCampo "lote" and idDadosAdd 12 gets Valor
                            ' "lote|12". Button3_Click then stores "lote" as CampoInterno and 12
                            ' as idDadosAdd.
                            vCarCmb.Add(New CaricaCombo(IIf(IsDBNull(Rs.Fields("NomeCampo").Value) = True, "", Rs.Fields("nomeCampo").Value) & "|" & IIf(IsDBNull(Rs.Fields("idDadosAdd").Value) = True, "", Rs.Fields("idDadosAdd").Value), IIf(IsDBNull(Rs.Fields("Descricao").Value) = True, "", Rs.Fields("Descricao").Value)))
                            Rs.MoveNext()
                        Loop
                    End If
                    Rs.Close()
                    Rs = Nothing
                Catch ex As Exception
                    ' On a query error the stack trace is shown and the list is still bound with
                    ' its fixed entries.
                    MsgBox(ex.StackTrace)
                End Try

            End If

        End If

        ' Setting DataSource fires CbOrigemInterna_SelectedIndexChanged, which refreshes
        ' LblCPInterno and the format help for the new selection.
        CbOrigemInterna.DisplayMember = "Descrizione"
        CbOrigemInterna.ValueMember = "Valor"
        CbOrigemInterna.DataSource = vCarCmb
        CnAssoc.Close()
        CnAssoc = Nothing
    End Sub

    ''' <summary>
    ''' Each Valor is a .NET type name stored as CampoTipo. The blank "0" entry means no type, and
    ''' save does not require one.
    ''' </summary>
    Private Sub CarregaTipo()
        Dim vCarCmb As New System.Collections.ArrayList

        vCarCmb.Add(New CaricaCombo("0", ""))
        vCarCmb.Add(New CaricaCombo("DateTime", "Data/hora"))
        vCarCmb.Add(New CaricaCombo("Int32", "Número Inteiro"))
        vCarCmb.Add(New CaricaCombo("Double", "Número decimal"))
        vCarCmb.Add(New CaricaCombo("String", "Stringa de texto"))
        CbTipoDados.DisplayMember = "Descrizione"
        CbTipoDados.ValueMember = "Valor"
        CbTipoDados.DataSource = vCarCmb

    End Sub

    ''' <summary>
    ''' Runs on every CbOrigem change, including each step of the loop in CarregaEtiquetaMov. The
    ''' list is rebuilt before the product selector's visibility is set, so choosing "produtos" gets
    ''' the fixed produtos branch, not a per-product list.
    ''' </summary>
    Private Sub CbOrigem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbOrigem.SelectedIndexChanged

        ' Changing origin drops any product filter before the list is rebuilt. Index -1 fails the > 0 test in
        ' CbSelProduto_SelectedIndexChanged, so no extra reload happens.
        If CbSelProduto.SelectedIndex > 0 Then CbSelProduto.SelectedIndex = -1
        If Not xLoad Then Call CarregaCampos(CType(CbOrigem.SelectedItem, CaricaCombo).Valor)
        If CType(CbOrigem.SelectedItem, CaricaCombo).Valor = "produtos" Then
            CbSelProduto.Visible = True
            lblSelProduto.Visible = True
        Else
            If CbSelProduto.SelectedIndex > 0 Then CbSelProduto.SelectedIndex = -1
            CbSelProduto.Visible = False
            lblSelProduto.Visible = False
        End If

        ' The counter origin uses the Formato text as the digit count; this label tells the user
        ' so.
        If CType(CbOrigem.SelectedItem, CaricaCombo).Valor = "contadorimpressao" Then
            lblFormatHelpContador.Text = "Em 'Formatação de Dados', digite a quantidade de caracteres" & vbCrLf & "para o contador." & vbCrLf & "Padrão = 3 dígitos (Resultado: 001)"
        Else
            lblFormatHelpContador.Text = ""
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim CnAssoc As Connection
        Dim StrSql As String
        Dim Rs As Recordset
        ' The checks run in order, and the first that fails shows its message and writes nothing.
        If TxtCampo.Text.Trim = "" Then
            MsgBox("Digitar nome do campo", vbCritical)
            TxtCampo.Focus()
        ElseIf TxtCampoZPL.Text.Trim = "" Then
            MsgBox("Digitar nome do campo ZPL", vbCritical)
            TxtCampoZPL.Focus()
        ElseIf CType(CbOrigem.SelectedItem, CaricaCombo).Valor = "0" Then
            MsgBox("Selecionar origem dos dados", vbCritical)
        Else
            CnAssoc = ConectarDB()
            Try
                Rs = New ADODB.Recordset
                ' Duplicate names are checked per label. When editing, the row's previous name is
                ' excluded, so keeping it passes, while renaming to another field's existing name
                ' is still rejected. Backslash doubling and DoubleApice are applied here as in the
                ' write below, so the name is compared in the same form it is written.
                If vIdEtiquetaMov > 0 Then
                    StrSql = "select campo from etiquetasMov where idEtiquetas = " & Str(vIdEtiqueta) & " and campo = '" & DoubleApice(TxtCampo.Text.Replace("\", "\\")) & "' and campo <> '" & DoubleApice(xCampoVec.Replace("\", "\\")) & "'"
                Else
                    StrSql = "select campo from etiquetasMov where idEtiquetas = " & Str(vIdEtiqueta) & " and campo = '" & DoubleApice(TxtCampo.Text.Replace("\", "\\")) & "'"
                End If
                Rs.Open(StrSql, CnAssoc, CursorTypeEnum.adOpenKeyset)
                ' The recordset and connection are closed here because Exit Sub skips the closes
                ' that follow the write.
                If Rs.RecordCount > 0 Then
                    Rs.Close()
                    Rs = Nothing
                    CnAssoc.Close()
                    CnAssoc = Nothing
                    MsgBox("Campo já existente", vbCritical)
                    Exit Sub
                End If
                Rs.Close()
                Rs = Nothing
                Dim Divisor() As Object
                Dim vSeparado As String
                Dim vSeparador As Integer

                ' Values from the product branch of CarregaCampos carry "name|id". Integer.Parse
                ' throws if the part after the bar is not an integer; that lands in the Catch and
                ' nothing is written.
                If DoubleApice(CType(CbOrigemInterna.SelectedItem, CaricaCombo).Valor.ToString).Contains("|") Then
                    Divisor = Split(DoubleApice(CType(CbOrigemInterna.SelectedItem, CaricaCombo).Valor.ToString), "|")
                    vSeparado = Divisor(0)
                    vSeparador = Integer.Parse(Divisor(1).ToString)
                Else
                    vSeparado = DoubleApice(CType(CbOrigemInterna.SelectedItem, CaricaCombo).Valor.ToString)
                End If

                ' There are four statements: update or insert, each with or without idDadosAdd.
                ' That column is written only when the internal value had a bar, so otherwise an
                ' update leaves its stored value as it was.
                If vIdEtiquetaMov > 0 Then
                    If DoubleApice(CType(CbOrigemInterna.SelectedItem, CaricaCombo).Valor.ToString).Contains("|") Then
                        StrSql = "update etiquetasMov set Campo = '" & DoubleApice(TxtCampo.Text.Replace("\", "\\")) & "',Descrizione ='" & DoubleApice(TxtDescricao.Text.Replace("\", "\\")) _
                            & "',CampoTipo = '" & DoubleApice(CType(CbTipoDados.SelectedItem, CaricaCombo).Valor.ToString) & "',Formato = '" & DoubleApice(TxtFormato.Text) _
                            & "',CampoZPL = '" & DoubleApice(TxtCampoZPL.Text) & "',Origem = '" & DoubleApice(CType(CbOrigem.SelectedItem, CaricaCombo).Valor.ToString) & "',CampoInterno = '" & vSeparado _
                            & "',Expressao = '" & DoubleApice(TxtExpressao.Text.Replace("\", "\\")) & "',idDadosAdd = '" & vSeparador & "' where idEtiquetasMov = " & Str(vIdEtiquetaMov)
                    Else
                        StrSql = "update etiquetasMov set Campo = '" & DoubleApice(TxtCampo.Text.Replace("\", "\\")) & "',Descrizione ='" & DoubleApice(TxtDescricao.Text.Replace("\", "\\")) _
                            & "',CampoTipo = '" & DoubleApice(CType(CbTipoDados.SelectedItem, CaricaCombo).Valor.ToString) & "',Formato = '" & DoubleApice(TxtFormato.Text) _
                            & "',CampoZPL = '" & DoubleApice(TxtCampoZPL.Text) & "',Origem = '" & DoubleApice(CType(CbOrigem.SelectedItem, CaricaCombo).Valor.ToString) & "',CampoInterno = '" & vSeparado _
                            & "',Expressao = '" & DoubleApice(TxtExpressao.Text.Replace("\", "\\")) & "' where idEtiquetasMov = " & Str(vIdEtiquetaMov)
                    End If
                Else
                    If DoubleApice(CType(CbOrigemInterna.SelectedItem, CaricaCombo).Valor.ToString).Contains("|") Then
                        StrSql = "insert into etiquetasMov (idEtiquetas,Campo,Descrizione,CampoTipo,Formato,CampoZPL,Origem,CampoInterno,Expressao,idDadosAdd) values (" & Str(vIdEtiqueta) & ",'" & DoubleApice(TxtCampo.Text.Replace("\", "\\")) & "','" _
                        & DoubleApice(TxtDescricao.Text.Replace("\", "\\")) & "','" & DoubleApice(CType(CbTipoDados.SelectedItem, CaricaCombo).Valor.ToString) & "','" & DoubleApice(TxtFormato.Text) & "','" & DoubleApice(TxtCampoZPL.Text) & "','" & DoubleApice(CType(CbOrigem.SelectedItem, CaricaCombo).Valor.ToString) & "','" _
                        & vSeparado & "','" & DoubleApice(TxtExpressao.Text.Replace("\", "\\")) & "','" & vSeparador & "')"
                    Else
                        StrSql = "insert into etiquetasMov (idEtiquetas,Campo,Descrizione,CampoTipo,Formato,CampoZPL,Origem,CampoInterno,Expressao) values (" & Str(vIdEtiqueta) & ",'" & DoubleApice(TxtCampo.Text.Replace("\", "\\")) & "','" _
                        & DoubleApice(TxtDescricao.Text.Replace("\", "\\")) & "','" & DoubleApice(CType(CbTipoDados.SelectedItem, CaricaCombo).Valor.ToString) & "','" & DoubleApice(TxtFormato.Text) & "','" & DoubleApice(TxtCampoZPL.Text) & "','" & DoubleApice(CType(CbOrigem.SelectedItem, CaricaCombo).Valor.ToString) & "','" _
                        & vSeparado & "','" & DoubleApice(TxtExpressao.Text.Replace("\", "\\")) & "')"
                    End If
                End If
                ' The form closes with OK only after Execute succeeds. On an error the Catch below
                ' leaves the form open and shows the stack trace.
                CnAssoc.Execute(StrSql)
                CnAssoc.Close()
                CnAssoc = Nothing
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Catch ex As Exception
                ' Closes the connection only if it is still open, since the failure may have come
                ' before or after it was used.
                If CnAssoc IsNot Nothing AndAlso CnAssoc.State <> ObjectStateEnum.adStateClosed Then CnAssoc.Close()
                CnAssoc = Nothing
                MsgBox(ex.StackTrace)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Fills the controls from row vIdEtiquetaMov. If no row is found, the controls keep their
    ''' load-time values.
    ''' </summary>
    Private Sub CarregaEtiquetaMov()
        Dim CnAssoc As Connection
        Dim StrSql As String
        Dim Rs As New Recordset
        CnAssoc = ConectarDB()

        StrSql = "select * from EtiquetasMov where idEtiquetasMov = " & Str(vIdEtiquetaMov)
        Rs.Open(StrSql, CnAssoc, CursorTypeEnum.adOpenKeyset)
        If Rs.RecordCount > 0 Then
            TxtCampo.Text = IIf(IsDBNull(Rs.Fields("Campo").Value) = True, "", Rs.Fields("Campo").Value)
            ' Remembered so the duplicate check in Button3_Click can exclude this row's own name.
            xCampoVec = IIf(IsDBNull(Rs.Fields("Campo").Value) = True, "", Rs.Fields("Campo").Value)
            TxtDescricao.Text = IIf(IsDBNull(Rs.Fields("Descrizione").Value) = True, "", Rs.Fields("Descrizione").Value)
            TxtCampoZPL.Text = IIf(IsDBNull(Rs.Fields("CampoZPL").Value) = True, "", Rs.Fields("CampoZPL").Value)
            TxtFormato.Text = IIf(IsDBNull(Rs.Fields("Formato").Value) = True, "", Rs.Fields("Formato").Value)
            TxtExpressao.Text = IIf(IsDBNull(Rs.Fields("Expressao").Value) = True, "", Rs.Fields("Expressao").Value)
            Dim vOrigem As String = IIf(IsDBNull(Rs.Fields("Origem").Value) = True, "", Rs.Fields("Origem").Value)
            Dim vOrigemInt As String = IIf(IsDBNull(Rs.Fields("CampoInterno").Value) = True, "", Rs.Fields("CampoInterno").Value)
            Dim vTipoD As String = IIf(IsDBNull(Rs.Fields("CampoTipo").Value) = True, "", Rs.Fields("CampoTipo").Value)
            Dim nRay As Integer
            ' Each combo is stepped through one item at a time. A match exits with that item
            ' selected; otherwise the index returns to 0, so no match ends on the first item. The
            ' origin loop must run first, because each CbOrigem change rebuilds CbOrigemInterna.
            ' Example: for Origem "pallet" the match is at index 3, and the next loop finds
            ' CampoInterno "pesoliq" at index 3 of the pallet list.
            For nRay = 0 To CbOrigem.Items.Count - 1
                CbOrigem.SelectedIndex = nRay
                If CType(CbOrigem.SelectedItem, CaricaCombo).Valor.ToString = vOrigem Then Exit For
                CbOrigem.SelectedIndex = 0
            Next
            For nRay = 0 To CbOrigemInterna.Items.Count - 1
                CbOrigemInterna.SelectedIndex = nRay
                If CType(CbOrigemInterna.SelectedItem, CaricaCombo).Valor.ToString = vOrigemInt Then Exit For
                CbOrigemInterna.SelectedIndex = 0
            Next
            ' Same search for the data type, which needs no rebuild since CbTipoDados is filled
            ' once.
            For nRay = 0 To CbTipoDados.Items.Count - 1
                CbTipoDados.SelectedIndex = nRay
                If CType(CbTipoDados.SelectedItem, CaricaCombo).Valor.ToString = vTipoD Then Exit For
                CbTipoDados.SelectedIndex = 0
            Next
        End If
        Rs.Close()
        Rs = Nothing
        CnAssoc.Close()
        CnAssoc = Nothing
    End Sub

    ''' <summary>
    ''' Deletes only after the user answers Yes, then closes with OK as a save does.
    ''' </summary>
    Private Sub BtExcluir_Click(sender As Object, e As EventArgs) Handles BtExcluir.Click
        Dim vdr As Integer
        vdr = MsgBox("Tem certeza?", vbYesNo + vbCritical)
        If vdr <> vbYes Then Exit Sub
        Call CancelaEtiquetaMov(vIdEtiquetaMov)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub
    ''' <summary>
    ''' Deletes the row by id. There is no error handling here, so an exception from Execute
    ''' propagates to BtExcluir_Click before the form closes.
    ''' </summary>
    Private Sub CancelaEtiquetaMov(eptIdEtiquetasMov As Long)
        Dim CN As Connection
        Dim StrSql As String
        CN = ConectarDB()

        StrSql = "delete from etiquetasmov where idetiquetasmov = " & Str(eptIdEtiquetasMov)

        CN.Execute(StrSql)

        CN.Close()
        CN = Nothing

    End Sub

    ''' <summary>
    ''' LblCPInterno shows the raw Valor, for example "lote|12" for product fields, and Button1
    ''' appends it to the expression. The help text is chosen by display text: "Peso Balança
    ''' Formatado" appears only in the balanca list, "Validade" in the product lists.
    ''' </summary>
    Private Sub CbOrigemInterna_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbOrigemInterna.SelectedIndexChanged
        LblCPInterno.Text = CType(CbOrigemInterna.SelectedItem, CaricaCombo).Valor

        If CbOrigemInterna.Text = "Peso Balança Formatado" Then
            lblFormatacaoHelp.Text = "Digite x + quantidade de algarismos para formato." & vbCrLf & "Exemplo: x6 para 6 algarismos (Padrão = x5)"
        ElseIf CbOrigemInterna.Text = "Validade" Then
            lblFormatacaoHelp.Text = "Digite 'd' para dígito de dia, 'M' para mês e 'y' para ano." & vbCrLf & "Ex.: para 31/12/2010, ddMMyy=311210"
        Else
            lblFormatacaoHelp.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' AppendText adds the value at the end of the expression, not at the caret.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        TxtExpressao.AppendText(LblCPInterno.Text)
    End Sub

    ''' <summary>
    ''' Lists every produtos row as "id - Descricao3", with the id as Valor, after a blank "0"
    ''' entry. Errors in the query or loop are swallowed; if one happens before DataSource is set,
    ''' the combo stays unbound. The recordset and connection are closed after the Try either way.
    ''' </summary>
    Private Sub CarregaProdutos()

        Dim CnAssoc As Connection
        Dim Str As String
        Dim Rs As Recordset
        Dim vOrd As String

        Dim vCaricaCmb As New System.Collections.ArrayList
        Dim vdesc27 As String

        CnAssoc = New ADODB.Connection
        Rs = New ADODB.Recordset
        CnAssoc = ConectarDB()


        Try

            vCaricaCmb.Add(New CaricaCombo("0", ""))
            Str = "select * from produtos"
            Rs.Open(Str, CnAssoc, CursorTypeEnum.adOpenKeyset)
            Do While Not Rs.EOF
                vIdProduto = IIf(IsDBNull(Rs.Fields("idProduto").Value) = True, "", Rs.Fields("idProduto").Value)
                vdesc27 = IIf(IsDBNull(Rs.Fields("Descricao3").Value) = True, "", Rs.Fields("Descricao3").Value)
                vOrd = vIdProduto & " - " & vdesc27
                vCaricaCmb.Add(New CaricaCombo(vIdProduto, vOrd))
                Rs.MoveNext()
            Loop

            CbSelProduto.DisplayMember = "Descrizione"

            CbSelProduto.ValueMember = "Valor"
            CbSelProduto.DataSource = vCaricaCmb

        Catch ex As Exception
        End Try


        Rs.Close()
        Rs = Nothing
        CnAssoc.Close()
        CnAssoc = Nothing

    End Sub

    ''' <summary>
    ''' Index 0 (blank) and -1 (cleared) do nothing, so binding in CarregaProdutos and clearing from
    ''' CbOrigem_SelectedIndexChanged cause no reload. Picking a product reloads CbOrigemInterna
    ''' with that product's fields.
    ''' </summary>
    Private Sub CbSelProduto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbSelProduto.SelectedIndexChanged
        If CbSelProduto.SelectedIndex > 0 Then
            Call CarregaCampos(CType(CbSelProduto.SelectedItem, CaricaCombo).Valor.ToString)
        End If

    End Sub

    Private Sub LblCPInterno_Click(sender As Object, e As EventArgs) Handles LblCPInterno.Click

    End Sub
End Class
