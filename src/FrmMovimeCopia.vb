' Copies the field definitions of one label layout onto the label vIdLabelTo. The caller must set
' vIdLabelTo before the form loads, because loading reads that label's type and fills CbEtiqueta
' with layouts of the same type only. Button5 inserts a copy of each EtiquetasMov row of the
' chosen layout, with idEtiquetas rewritten to vIdLabelTo, and then closes; Button1 closes without
' copying.
Imports ADODB

Public Class FrmMovimeCopia

    Public vIdLabelTo As Long
    ''' <summary>
    ''' Type of the target label; it is 0 when the label is not found or its type is null.
    ''' </summary>
    Dim vTipEtiq As Integer

    Private Sub FrmMovimeCopia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CarregaEtiquetas()
    End Sub

    Private Sub CarregaEtiquetas()
        Dim rs As Recordset
        Dim vCommand As String
        Dim Conn As Connection
        Conn = ConectarDB()
        rs = New Recordset
        vCommand = "select tipoetiqueta from etiquetas where idEtiquetas = " & Str(vIdLabelTo)
        rs.Open(vCommand, Conn, CursorTypeEnum.adOpenKeyset)
        If rs.RecordCount > 0 Then
            vTipEtiq = IIf(IsDBNull(rs.Fields("tipoetiqueta").Value) = True, 0, rs.Fields("tipoetiqueta").Value)
        Else
            vTipEtiq = 0
        End If
        rs.Close()
        rs = Nothing
        Dim vTmp As New ArrayList
        ' Index 0 is a placeholder with value 0, and Button5 treats index 0 or below as no choice
        ' made.
        vTmp.Add(New CaricaCombo(0, "SELECIONAR LAYOUT"))
        rs = New Recordset
        ' Only layouts of the target's type are offered, and that includes the target label
        ' itself.
        vCommand = "select nome,idEtiquetas from etiquetas where TipoEtiqueta = " & Str(vTipEtiq) & " order by nome"
        rs.Open(vCommand, Conn, CursorTypeEnum.adOpenKeyset)
        If rs.RecordCount > 0 Then
            Do Until rs.EOF
                vTmp.Add(New CaricaCombo(IIf(IsDBNull(rs.Fields("idEtiquetas").Value) = True, 0, rs.Fields("idEtiquetas").Value), IIf(IsDBNull(rs.Fields("nome").Value) = True, "", rs.Fields("nome").Value)))
                rs.MoveNext()
            Loop
        End If
        rs.Close()
        rs = Nothing
        Conn.Close()
        Conn = Nothing

        ' CaricaCombo exposes Descrizione as the shown text and Valor as the label id.
        CbEtiqueta.DisplayMember = "Descrizione"
        CbEtiqueta.ValueMember = "Valor"
        CbEtiqueta.DataSource = vTmp
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If CbEtiqueta.SelectedIndex <= 0 Then
            MsgBox("Selecionar uma etiqueta", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim risp As Integer
        risp = MsgBox("Tem certeza ?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo)
        If risp <> vbYes Then
            Exit Sub
        End If
        Dim vSql As String
        Dim Conn As Connection
        Conn = ConectarDB()
        ' INSERT ... SELECT copies every field row in one statement on the server; rows the target
        ' already has are kept, so each copy adds to them.
        vSql = "insert into EtiquetasMov (idEtiquetas,Campo,Descrizione,CampoTipo,Tamanho,Formato,Editavel,Fixo,Serial," & _
            "ControleChar,EventoImpressao,ValorFixo,Formula,ValorMin,ValorMax,Origem,CampoInterno,CampoZPL,Expressao) " & _
            " select " & vIdLabelTo.ToString & " as IdEtiquetas,Campo,Descrizione,CampoTipo,Tamanho,Formato,Editavel,Fixo,Serial," & _
            "ControleChar,EventoImpressao,ValorFixo,Formula,ValorMin,ValorMax,Origem,CampoInterno,CampoZPL,Expressao from EtiquetasMov where idEtiquetas = " & CType(CbEtiqueta.SelectedItem, CaricaCombo).Valor
        Conn.Execute(vSql)
        Conn.Close()
        Conn = Nothing
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
