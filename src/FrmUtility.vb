''' <summary>
''' Button handlers on a utility form that run one-off maintenance jobs against a MySQL database
''' through ADODB. Each handler opens its own connection, either directly through the MySQL ODBC
''' driver or through ConectarDB, does its work, and closes the connection before it returns.
''' Button1, Button4, Button8 and Button9 read a keyset recordset and run a follow-up query, update
''' or delete per row on the same connection, advancing P1's Value once per row. The handlers share
''' no state except the form controls and module-level settings such as xBancoDeDados. The other
''' handlers insert generated rows, list a table's columns, export DadosAdd rows to XML, open
''' another form, or convert text with ConvertZPL300To202.
''' </summary>
Public Class FrmUtility

	''' <summary>
	''' Copies a temperature code from RejeitadasArc onto ProducaoArc rows that were read and still
	''' have temperatura = 2. The handler does nothing unless TxtSenha matches the fixed string, and
	''' it returns without a message if the connection or the database selection fails.
	''' </summary>
	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

		Dim cn As ADODB.Connection
		Dim rs As ADODB.Recordset, rs1 As ADODB.Recordset
		Dim stringdiconexao As String
		Dim xSQL As String
		Dim xCtrl As Integer
		Dim xSerialLido As String
		Dim xTemperatura As String
		Dim xIdProducaoArc As Long

		If Me.TxtSenha.Text <> "ADMIN_PASSWORD" Then
			MsgBox("Senha errada", MsgBoxStyle.Critical)
			Exit Sub
		End If

		Try
			stringdiconexao = "Driver={mysql odbc 5.1 driver};port=3306;server=" & vServidor & ";uid=" & xUserServidor & ";password=" & xPasswordMySQL & ";"
			cn = New ADODB.Connection
			cn.ConnectionString = stringdiconexao
			' A client-side cursor gives RecordCount the real row count, which the progress
			' maximum and the > 0 checks depend on.
			cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
			cn.Open()
		Catch ex As Exception
			Exit Sub
		End Try

		Try
			cn.DefaultDatabase = xBancoDeDados
		Catch ex As Exception
			' The connection is already open at this point, so it is closed before the handler
			' returns.
			cn.Close()
			Exit Sub
		End Try

		xCtrl = 0
		P1.Minimum = 0
		P1.Value = 0

		'========> Assistant: Alteração de cursor ( 30/11/2017 00:05:58 ) <========
		Cursor = Cursors.WaitCursor

		rs = New ADODB.Recordset
		' mid(Etiqueta,3,8) takes 8 characters starting at position 3, counting from 1; for
		' example, 'AB12345678XY' yields SerialLido '12345678'. Rows labelled 'NO LEIDO' are
		' excluded.
		xSQL = "SELECT IdProducaoArc, mid(Etiqueta,3,8) as SerialLido,Temperatura FROM producaoarc where etiqueta <> 'NO LEIDO' and temperatura = 2;"
		rs.Open(xSQL, cn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)

		If rs.RecordCount > 0 Then
			' The maximum is one above the row count so the last Value, which equals the count,
			' stays in range; 50 rows give Maximum 51 and a final Value of 50.
			P1.Maximum = rs.RecordCount + 1

			Do Until rs.EOF

				xSerialLido = IIf(IsDBNull(rs.Fields("SerialLido")), "", rs.Fields("SerialLido").Value)
				xIdProducaoArc = IIf(IsDBNull(rs.Fields("IdProducaoArc")), 0, rs.Fields("IdProducaoArc").Value)

				rs1 = New ADODB.Recordset
				' Matches the first 8 characters of CodigoGrande against the serial and reads its
				' 14th character as the temperature code. When several rows match, only the first
				' is used.
				xSQL = "select mid(codigoGrande,14,1) as Temper from RejeitadasArc where mid(CodigoGrande,1,8) = '" & DoubleApice(xSerialLido) & "'"
				rs1.Open(xSQL, cn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)

				If rs1.RecordCount > 0 Then

					xTemperatura = IIf(IsDBNull(rs1.Fields("Temper")), "", rs1.Fields("Temper").Value)

				Else

					xTemperatura = ""

				End If

				rs1.Close()
				rs1 = Nothing

				' Rows with no matching rejection record keep their temperature but still advance
				' the progress count.
				If xTemperatura <> "" Then

					' Str() puts a leading space before a non-negative number, which the SQL
					' parser ignores. The temperature is written as a quoted string literal.
					xSQL = "update ProducaoArc set Temperatura = '" & DoubleApice(xTemperatura) & "' where idProducaoArc = " & Str(xIdProducaoArc)
					cn.Execute(xSQL)

				End If

				xCtrl += 1
				P1.Value = xCtrl

				rs.MoveNext()

			Loop

		End If

		rs.Close()
		rs = Nothing

		cn.Close()
		cn = Nothing

		'========> Assistant: Alteração de cursor ( 30/11/2017 00:05:43 ) <========
		Cursor = Cursors.Default

	End Sub

	''' <summary>
	''' Builds a comma-separated list of the column names of the table typed in TxtTabella, ending
	''' with a trailing comma, for example 'id,Nome,'. TxtFields is set only after the connection is
	''' closed.
	''' </summary>
	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

		Dim cn As ADODB.Connection, rs As ADODB.Recordset
		Dim stringdiconexao As String
		Dim xSQL As String
		Dim xFields As String

		Try
			' This connects to the developer server of the settings rather than vServidor, so the
			' fields listed come from that server's copy of xBancoDeDados.
			stringdiconexao = "Driver={mysql odbc 5.1 driver};port=" & xPortaServidorDev & ";server=" & xIpServidorDev & ";uid=appuser;password=DB_PASSWORD;"
			cn = New ADODB.Connection
			cn.ConnectionString = stringdiconexao
			cn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
			cn.Open()
		Catch ex As Exception
			Exit Sub
		End Try

		Try
			cn.DefaultDatabase = xBancoDeDados
		Catch ex As Exception
			Exit Sub
		End Try


		xFields = ""

		rs = New ADODB.Recordset
		' Backticks in the typed name are doubled so it stays one quoted identifier; a`b becomes
		' `a``b`.
		xSQL = "show fields from `" & Replace(TxtTabella.Text, "`", "``") & "`;"
		rs.Open(xSQL, cn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)

		If rs.RecordCount > 0 Then

			Do While Not rs.EOF

				xFields = xFields & rs.Fields("Field").Value.ToString & ","
				rs.MoveNext()
			Loop


		End If

		rs.Close()
		rs = Nothing

		cn.Close()
		cn = Nothing

		TxtFields.Text = xFields

	End Sub

	''' <summary>
	''' Inserts Estoque rows for counter values 384809 through 2160000, each with Peso 20, on a
	''' single connection from ConectarDB.
	''' </summary>
	Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

		Dim xEtiqueta As String
		Dim dDataOra As Date = Now.AddDays(-1)
		Dim i As Long
		Dim cn As ADODB.Connection, xSQL As String

		P1.Value = 0
		P1.Maximum = 2160000

		cn = ConectarDB()

		i = 384809
		Do
			' The label is the year, month, day and hour of the time one day earlier, then '01',
			' then the counter padded to 7 digits; i = 384809 gives a label ending in '010384809'.
			xEtiqueta = Format(dDataOra.Year, "0000") & Format(dDataOra.Month, "00") & Format(dDataOra.Day, "00") & Format(dDataOra.Hour, "00") & "01" & Format(i, "0000000")

			' DataHora takes the current time at each insert, while the label's date part stays
			' fixed at dDataOra.
			xSQL = "insert into Estoque (Etiqueta,DataHora,Peso) values ('" & xEtiqueta & "','" & Format(Now(), "yyyy-MM-dd HH:mm:ss") & "',20)"
			cn.Execute(xSQL)

			' Value follows i directly and stays within Maximum because the loop ends once i
			' passes 2160000.
			P1.Value = i

			i += 1
		Loop Until i > 2160000

		cn.Close()
		cn = Nothing

	End Sub

	''' <summary>
	''' Fills EstoqueVendido.idOrdemProd from the ProducaoArc row with the same Etiqueta. Labels
	''' that have no ProducaoArc row are left unchanged.
	''' </summary>
	Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

		Dim i As Long
		Dim xTexto As String
		Dim xSL As String
		Dim xEtiqueta As String
		Dim cn As ADODB.Connection, rs As ADODB.Recordset, rs1 As ADODB.Recordset

		i = 0
		xTexto = ""

		cn = ConectarDB()
		rs = New ADODB.Recordset

		xSL = "select etiqueta from EstoqueVendido"
		rs.Open(xSL, cn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)

		P1.Value = 0

		If rs.RecordCount > 0 Then
			P1.Maximum = rs.RecordCount + 1
			' Label2 shows the progress maximum, which is the row count plus one.
			Label2.Text = P1.Maximum.ToString

			Do Until rs.EOF

				xEtiqueta = rs.Fields("Etiqueta").Value
				xSL = "select idOrdemProd from ProducaoArc where Etiqueta = '" & DoubleApice(xEtiqueta) & "'"

				rs1 = New ADODB.Recordset
				rs1.Open(xSL, cn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)

				If rs1.RecordCount > 0 Then
					' A null idOrdemProd is written as 0. When several ProducaoArc rows share the
					' label, the first row's value is used.
					xSL = "update Estoquevendido set idOrdemProd = " & Str(IIf(IsDBNull(rs1.Fields("IdOrdemProd").Value), 0, rs1.Fields("idOrdemProd").Value)) & " where etiqueta = '" & DoubleApice(xEtiqueta) & "'"
					cn.Execute(xSL)
				End If

				rs1.Close()
				rs1 = Nothing

				i = i + 1
				P1.Value = i

				rs.MoveNext()
			Loop

		End If

		rs.Close()
		rs = Nothing

		cn.Close()
		cn = Nothing

	End Sub

	Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

		Dim frm As New FrmCreateReport
		frm.Show()

	End Sub

	Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click


	End Sub

	''' <summary>
	''' Loads the DadosAdd definitions for table 'Produtos' into a typed DataSetDadosAdd and saves
	''' them as XML.
	''' </summary>
	Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

		Dim cn As ADODB.Connection, xSQL As String
		Dim rs As New ADODB.Recordset
		Dim ds As New DataSetDadosAdd
		Dim dr As DataRow

		cn = ConectarDB()

		xSQL = "select * from DadosAdd where Tabella = 'Produtos'"
		rs.Open(xSQL, cn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)

		If rs.RecordCount > 0 Then

			Do Until rs.EOF

				' NewRow creates a row with the table's columns, and the row stays detached until
				' Rows.Add.
				dr = ds.Tables("DadosAdd").NewRow

                dr("TipoCampo") = IIf(IsDBNull(rs.Fields("TipoCampo").Value), "", rs.Fields("TipoCampo").Value)
                dr("MaxNumbers") = IIf(IsDBNull(rs.Fields("MaxNumbers").Value), 0, rs.Fields("MaxNumbers").Value)
                dr("Descricao") = IIf(IsDBNull(rs.Fields("Descricao").Value), 0, rs.Fields("Descricao").Value)
                dr("Tabella") = IIf(IsDBNull(rs.Fields("Tabella").Value), 0, rs.Fields("Tabella").Value)
                dr("NomeCampo") = IIf(IsDBNull(rs.Fields("NomeCampo").Value), "", rs.Fields("NomeCampo").Value)
                dr("Formato") = IIf(IsDBNull(rs.Fields("Formato").Value), 0, rs.Fields("Formato").Value)

				ds.Tables("DadosAdd").Rows.Add(dr)

				rs.MoveNext()

			Loop

		End If

		rs.Close()
		rs = Nothing

		cn.Close()
		cn = Nothing

		' The dialog opens only after the database work is finished, and cancelling it discards
		' the loaded rows.
		Dim saveFileDialog1 As New System.Windows.Forms.SaveFileDialog()

		saveFileDialog1.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
		saveFileDialog1.FilterIndex = 1
		saveFileDialog1.RestoreDirectory = True
		saveFileDialog1.FileName = "DadosAdd"

		If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

			' WriteSchema embeds the table schema in the file so column types come back when it is
			' read.
			ds.WriteXml(saveFileDialog1.FileName, XmlWriteMode.WriteSchema)

		End If

	End Sub

	''' <summary>
	''' Deletes producaozpl rows for production labels that have a producaotempzpl entry and belong
	''' to an order with idStatusOP = 3, where the record sits on a pallet with Fechado = 1 or has
	''' idPallet = 0.
	''' </summary>
	Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

		Dim rs As New ADODB.Recordset, xSQL As String
		Dim cn As ADODB.Connection
		Dim xEtiqueta As String
		Dim lCtrl As Long = 0

		cn = ConectarDB()

		xSQL = "select Etiqueta,producao.idproducao from (producao inner join producaotempzpl on producao.idproducao = producaotempzpl.idproducao)" & vbCrLf & _
		"inner join ordemprod on producao.idOrdemProd = OrdemProd.idOrdemProd" & vbCrLf & _
		"left join Pallet on Producao.IdPallet = Pallet.idPallet" & vbCrLf & _
		"where ordemProd.idStatusOP = 3  and (Pallet.Fechado = 1 or producao.idPallet = 0)"
		rs.Open(xSQL, cn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)

		If rs.RecordCount > 0 Then
			P1.Maximum = rs.RecordCount + 1

			Do Until rs.EOF

				xEtiqueta = IIf(IsDBNull(rs.Fields("Etiqueta").Value), "", rs.Fields("Etiqueta").Value)

				xSQL = "delete from producaozpl where etiqueta = '" & DoubleApice(xEtiqueta) & "'"
				cn.Execute(xSQL)

				lCtrl = lCtrl + 1
				P1.Value = lCtrl
				' DoEvents lets the form repaint and handle input between deletes during a long
				' run.
				Application.DoEvents()

				rs.MoveNext()

			Loop

		End If

		rs.Close()
		rs = Nothing

		' Resets the progress value once all rows have been handled.
		P1.Value = 0

		cn.Close()
		cn = Nothing

	End Sub

	''' <summary>
	''' Uses the same order and pallet filter as Button8 but without the producaotempzpl join, and
	''' deletes from producaoarct instead.
	''' </summary>
	Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

		Dim rs As New ADODB.Recordset, xSQL As String
		Dim cn As ADODB.Connection
		Dim xEtiqueta As String
		Dim lCtrl As Long = 0

		cn = ConectarDB()

		xSQL = "select producao.idProducao,producao.Etiqueta" & vbCrLf & _
		"from (producao inner join ordemprod on producao.idOrdemProd = OrdemProd.idOrdemProd)" & vbCrLf & _
		"left join Pallet on Producao.IdPallet = Pallet.idPallet where ordemProd.idStatusOP = 3 and (Pallet.Fechado = 1 or producao.idPallet = 0)"

		rs.Open(xSQL, cn, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockUnspecified)

		If rs.RecordCount > 0 Then
			P1.Maximum = rs.RecordCount + 1

			Do Until rs.EOF

				xEtiqueta = IIf(IsDBNull(rs.Fields("Etiqueta").Value), "", rs.Fields("Etiqueta").Value)

				xSQL = "delete from producaoarct where etiqueta = '" & DoubleApice(xEtiqueta) & "'"
				cn.Execute(xSQL)

				lCtrl = lCtrl + 1
				P1.Value = lCtrl
				Application.DoEvents()

				rs.MoveNext()

			Loop

		End If

		rs.Close()
		rs = Nothing

		P1.Value = 0

		cn.Close()
		cn = Nothing

	End Sub

    ''' <summary>
    ''' TxtFields holds the input here, which is the same box that Button2 fills.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        TextBox1.Text = ConvertZPL300To202(TxtFields.Text)

    End Sub
End Class
