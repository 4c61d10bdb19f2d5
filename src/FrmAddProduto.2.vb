' Drives the product form's load and close: loading fills the packaging, category and label
' combos, then loads the product when xIdProduto is positive. Closing with xAdd set deletes the
' product row if xAlterou is false, or blocks the close if it is true.
Imports ADODB
Imports System.Data.SqlClient
Partial Public Class FrmAddProduto
    Inherits System.Windows.Forms.Form


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If xAdd = True Then
            If xAlterou = False Then
                Dim Db As Connection = ConectarDB()
                ' Str prefixes a space for non-negative values, e.g. 15 becomes " 15".
                Dim Sql As String = "delete from produtos where idproduto = " & Str(xIdProduto)

                Db.Execute(Sql)
                Db.Close()
                Db = Nothing

            Else

                ' The form stays open so the changes can be saved first.
                MsgBox("Salvar os dados", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If
        Me.Close()
    End Sub


    Private Sub FrmAddProduto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CbValidade.Text = "meses"

        CaricaEmbalagens()
        CaricaCategorias()
        CarregaEtiquetas()

        If xIdProduto > 0 Then CarregaDadosProduto(xIdProduto)
        AtualizarCamposAdd("Produtos")


    End Sub



    Private Sub CarregaEtiquetas()
        Dim DB As Connection = ConectarDB()
        Dim Sql As String
        Dim Lista As New ArrayList

        ' This placeholder, with value 0, stays first, ahead of the name-ordered labels.
        Lista.Add(New CaricaCombo(0, "SELECIONAR LAYOUT"))

        Dim Rs As New Recordset

        Sql = "select nome,idEtiquetas from etiquetas where (TipoEtiqueta = 0 or TipoEtiqueta = 2) order by nome"

        Rs.Open(Sql, DB, CursorTypeEnum.adOpenKeyset)

        If Rs.RecordCount > 0 Then
            Do While Not Rs.EOF
                ' Null ids become 0 and null names an empty string.
                Lista.Add(New CaricaCombo(IIf(IsDBNull(Rs.Fields("idEtiquetas").Value), 0, Rs.Fields("idEtiquetas").Value), IIf(IsDBNull(Rs.Fields("nome").Value), "", Rs.Fields("nome").Value)))
                Rs.MoveNext()
            Loop
        End If
        Rs.Close()
        Rs = Nothing
        DB.Close()
        DB = Nothing

        CbEtiqueta.DisplayMember = "Descrizione"
        CbEtiqueta.ValueMember = "Valor"
        ' The display and value members are set before the data source.
        CbEtiqueta.DataSource = Lista

    End Sub

End Class
