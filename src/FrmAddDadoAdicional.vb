''' <summary>
''' Form that defines a new additional field for the table named by vTabella and stores it as a row
''' in dadosadd. On load it fills two combos with CaricaCombo items: a fixed list of data types and
''' the rows of produtos. Saving through Button3, or the Enter key, checks the inputs and looks for
''' a row with the same table and description. Only if none exists does it insert the field's type,
''' description, table, name, format and product, then close the form. The caller must set vTabella
''' before saving, since both queries filter or write by it.
''' </summary>
Public Class FrmAddDadoAdicional
    Public vCampo As String = ""
    Public vTabella As String
    Private vIdProduto As String = ""

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub FrmAddDadoAdicional_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CarregaTipo()
        CarregaProdutos()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim cn As ADODB.Connection
        Dim rs As ADODB.Recordset = Nothing
        Dim sSQL As String

        If Me.TxtCampo.Text.Trim = "" Then
            MsgBox("Digitar nome do campo", vbCritical)
            Me.TxtCampo.Focus()
            Exit Sub
        End If

        If Me.TxtDescricao.Text.Trim = "" Then
            MsgBox("Digitar descricao", vbCritical)
            Me.TxtDescricao.Focus()
            Exit Sub
        End If

        ' The "0" value is the blank first entry added by CarregaTipo, so this rejects a form
        ' where no type was picked.
        If DirectCast(Me.CbTipoDados.SelectedItem, CaricaCombo).Valor = "0" Then
            MsgBox("Selecionar tipo de dado ", vbCritical)
            Exit Sub
        End If


        cn = ConectarDB()
        Try
            rs = New ADODB.Recordset
            sSQL = "select iddadosadd from dadosadd where tabella = '" & DoubleApice(vTabella) & "' and descricao ='" & DoubleApice(Me.TxtDescricao.Text) & "'"
            rs.Open(sSQL, cn, ADODB.CursorTypeEnum.adOpenKeyset)
            ' Duplicates are matched on table plus description only, so two fields may share a
            ' NomeCampo if their descriptions differ.
            If rs.RecordCount > 0 Then
                rs.Close()
                rs = Nothing
                cn.Close()
                cn = Nothing
                MsgBox("Campo ja existente", vbCritical)
                Exit Sub
            End If
            rs.Close()
            rs = Nothing
            sSQL = "insert into dadosadd (TipoCampo,Descricao,Tabella,NomeCampo,Formato, idProduto) values ('" & DoubleApice(DirectCast(Me.CbTipoDados.SelectedItem, CaricaCombo).Valor.ToString()) & "','" & _
                                   DoubleApice(Me.TxtDescricao.Text) & "','" & _
                                   DoubleApice(vTabella) & "','" & _
                                   DoubleApice(Me.TxtCampo.Text) & "','" & _
                                   DoubleApice(Me.TxtFormato.Text) & "','" & DirectCast(Me.cbListaProdutos.SelectedItem, CaricaCombo).Valor & "')"

            cn.Execute(sSQL)
            cn.Close()
            cn = Nothing
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
        Finally
            ' Releases whatever an exception left open; on the normal paths both were already
            ' closed and set to Nothing, so these checks skip them.
            If rs IsNot Nothing AndAlso rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
            If cn IsNot Nothing AndAlso cn.State <> ADODB.ObjectStateEnum.adStateClosed Then cn.Close()
        End Try
    End Sub

    Private Sub CarregaTipo()
        Dim lista As ArrayList = New ArrayList

        ' Placeholder entry with empty text; the save handler refuses it through its "0" check.
        lista.Add(New CaricaCombo("0", ""))
        lista.Add(New CaricaCombo("DateTime", "Data/hora"))
        lista.Add(New CaricaCombo("Int32", "Número Inteiro"))
        lista.Add(New CaricaCombo("Double", "Número decimal"))
        lista.Add(New CaricaCombo("String", "Stringa de texto"))
        lista.Add(New CaricaCombo("LongText", "Texto Multiline"))

        ' Both names are properties of CaricaCombo, one giving the shown text and one the value
        ' read back on save.
        Me.CbTipoDados.DisplayMember = "Descrizione"
        Me.CbTipoDados.ValueMember = "Valor"
        Me.CbTipoDados.DataSource = lista
    End Sub

    Private Sub CarregaProdutos()
        Dim lista As ArrayList = New ArrayList
        Dim cn As New ADODB.Connection()
        Dim rs As New ADODB.Recordset()
        cn = ConectarDB()
        Dim s As String
        Dim demostrador As String

        Try
            lista.Add(New CaricaCombo("0", ""))
            s = "select * from produtos"

            rs.Open(s, cn, ADODB.CursorTypeEnum.adOpenKeyset)

            Do While Not rs.EOF

                ' A null id or description becomes an empty string, so a product 12 with no
                ' Descricao3 is listed as "12 - ".
                vIdProduto = IIf(IsDBNull(rs.Fields("idProduto").Value) = True, "", rs.Fields("idProduto").Value)
                demostrador = IIf(IsDBNull(rs.Fields("Descricao3").Value) = True, "", rs.Fields("Descricao3").Value)
                s = vIdProduto & " - " & demostrador
                lista.Add(New CaricaCombo(vIdProduto, s))

                rs.MoveNext()
            Loop
                Me.cbListaProdutos.DisplayMember = "Descrizione"
                Me.cbListaProdutos.ValueMember = "Valor"
                Me.cbListaProdutos.DataSource = lista

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
        End Try

        ' Runs after the Catch as well, because the exception is shown and not rethrown, so the
        ' connection is closed even when the query fails.
        If rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
        rs = Nothing
        cn.Close()
        cn = Nothing


    End Sub

    Private Sub CbTipoDados_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbTipoDados.SelectedIndexChanged

    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Any message whose WParam equals the Enter key code runs the save routine as if Button3
        ' were clicked, with null sender and arguments.
        If msg.WParam.ToInt32 = CInt(Keys.Enter) Then
            Call Button3_Click(Nothing, Nothing)
        End If
    End Function

End Class
