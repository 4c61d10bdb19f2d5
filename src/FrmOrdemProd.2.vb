' Production-order form: on load it fills its combo boxes from the database, shows an existing
' order when xIdOrdemProd is above zero, and shows or hides the pallet and stock controls
' according to vISPaletizar and vISEstoque. Button2 closes the form, but for a newly added order
' (xAdd) it first deletes that order's row if nothing changed, or refuses to close and asks for a
' save if xAlterou is set.
Partial Public Class FrmOrdemProd
    Inherits System.Windows.Forms.Form

#Region "Botoes"
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If xAdd = True Then
            If xAlterou = False Then
                Dim db As ADODB.Connection
                db = ConectarDB()
                ' Str gives a leading space for positive numbers, e.g. Str(42) is " 42", which the
                ' SQL accepts after "=".
                db.Execute("delete from OrdemProd where idOrdemProd = " & Str(xIdOrdemProd))
                db.Close()
                db = Nothing
            Else
                ' Exit Sub keeps the form open so the altered new order is neither deleted nor
                ' lost.
                MsgBox("Salvar os dados", vbCritical)
                Exit Sub
            End If

        End If
        Me.Close()
    End Sub

#End Region

    Private Sub FrmOrdemProd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' xLoad stays True through every loading step and is reset only at the end of Load.
        xLoad = True
        CaricaLinhaProd()
        CaricaEmabalagem()
        CaricaStatus()
        CarregaLocale()
        CarregaEtiquetas()
        CarregaEtiquetasPallet()
        CarregaProdutos()
        LblVencimento.Text = ""
        LblFinProd.Text = ""
        LblIniProd.Text = ""
        LblUsuario.Text = ""

        AtualizarCamposAdd("Producao")

        C1F4.SetCellImage(0, 0, BtAdicionar.Image)
        ' An id of zero or less means no stored order, so the fields keep their cleared defaults.
        If xIdOrdemProd > 0 Then
            CarregaDadosOrdemProd(xIdOrdemProd)
        End If

        ' Zero hides the pallet controls; any other value shows them.
        If vISPaletizar = 0 Then
            CkPaletizar.Visible = False
            CbEtiquetasPallet.Visible = False
            Label12.Visible = False
        Else
            CkPaletizar.Visible = True
            CbEtiquetasPallet.Visible = True
            Label12.Visible = True
        End If

        If vISEstoque = 0 Then
            CkMovEstoque.Visible = False
            Label17.Visible = False
            CbLocale.Visible = False
            Button7.Visible = False
            Button6.Visible = False
            Button9.Visible = False
        Else
            CkMovEstoque.Visible = True
            Label17.Visible = True
            CbLocale.Visible = True
            Button7.Visible = True
            Button6.Visible = True
            Button9.Visible = True
        End If
        Label19.Text = vStringaLider
        xLoad = False
    End Sub

#Region "Procedures"
    Private Sub CarregaLocale()
        Dim xArrayList As New ArrayList
        Dim xSQL As String
        Dim db As ADODB.Connection
        Dim rs As ADODB.Recordset
        db = ConectarDB()
        rs = New ADODB.Recordset
        xSQL = "select * from Locales order by Locale"
        ' The leading (0, "") item puts a blank choice with value 0 at the top of the list.
        xArrayList.Add(New CaricaCombo(0, ""))
        rs.Open(xSQL, db, ADODB.CursorTypeEnum.adOpenKeyset)
        If rs.RecordCount > 0 Then
            Do Until rs.EOF = True
                ' Each row shows as "id - name", e.g. idLocale 3 named "Norte" gives "3 - Norte",
                ' and a null name gives "3 - ".
                xArrayList.Add(New CaricaCombo(rs.Fields("idLocale").Value, rs.Fields("idLocale").Value.ToString & " - " & IIf(IsDBNull(rs.Fields("Locale").Value), "", rs.Fields("Locale").Value)))
                rs.MoveNext()
            Loop
        End If
        rs.Close()
        rs = Nothing
        db.Close()
        db = Nothing

        ' The member names are set before DataSource, so binding uses Descrizione and Valor as
        ' soon as the list is attached.
        CbLocale.DisplayMember = "Descrizione"
        CbLocale.ValueMember = "Valor"
        CbLocale.DataSource = xArrayList

    End Sub
#End Region

End Class
