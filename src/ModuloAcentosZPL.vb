''' <summary>
''' Prepares ZPL label code in two ways: one routine turns accented Latin characters into
''' backslash-hex escapes, and another rescales coordinates and sizes in recognised command lines by
''' a factor of 0.676957. The rescaler walks the label line by line and picks the first matching
''' command pattern. It pulls comma-separated fields from between two command markers through
''' ModuloSupervisorio.GetEntrePalavras, scales them with ConvertPara200 and splices them back by
''' string replacement.
''' </summary>
Module ModuloAcentosZPL

    Public vIsAlteraZplAcentos As Integer = 0

    ''' <summary>
    ''' The inserted escapes hold only a backslash and ASCII hex digits, so no later Replace matches
    ''' earlier output and the step order does not matter. Unlisted characters such as Ì, Í or Ò
    ''' pass through unchanged.
    ''' </summary>
    Public Function AlteraZPLAcentos(ByVal codZPL As String) As String
        Dim xDados As String
        xDados = codZPL
        xDados = xDados.Replace("à", "\85")
        xDados = xDados.Replace("á", "\A0")
        xDados = xDados.Replace("ã", "\C6")
        xDados = xDados.Replace("â", "\83")
        xDados = xDados.Replace("À", "\B7")
        xDados = xDados.Replace("Á", "\B5")
        xDados = xDados.Replace("Ã", "\C7")
        xDados = xDados.Replace("Â", "\B6")
        xDados = xDados.Replace("è", "\8A")
        xDados = xDados.Replace("é", "\82")
        xDados = xDados.Replace("ê", "\88")
        xDados = xDados.Replace("È", "\D4")
        xDados = xDados.Replace("É", "\90")
        xDados = xDados.Replace("Ê", "\D2")
        xDados = xDados.Replace("ì", "\8D")
        xDados = xDados.Replace("í", "\A1")
        xDados = xDados.Replace("ò", "\95")
        xDados = xDados.Replace("ó", "\A2")
        xDados = xDados.Replace("õ", "\E4")
        xDados = xDados.Replace("ô", "\93")
        xDados = xDados.Replace("Ó", "\E0")
        xDados = xDados.Replace("Õ", "\E5")
        xDados = xDados.Replace("Ô", "\E2")
        xDados = xDados.Replace("ù", "\97")
        xDados = xDados.Replace("ú", "\A3")
        xDados = xDados.Replace("Ù", "\EB")
        xDados = xDados.Replace("Ú", "\E9")
        xDados = xDados.Replace("ç", "\87")
        xDados = xDados.Replace("Ç", "\80")

        AlteraZPLAcentos = xDados

    End Function

    Public Function ConvertZPL300To202(ByVal eptZPL As String) As String
        Dim vRetorno As String
        ' The TextBoxes serve only as line splitter and output buffer, so this needs Windows
        ' Forms; both are disposed in Finally.
        Dim txtOrigem As New TextBox()
        Dim txtDestino As New TextBox()
        txtDestino.Text = ""
        txtOrigem.Text = eptZPL
        Dim vLinha As String
        Dim vTrecho As String = ""
        Try
            Dim i As Integer
            Dim vPartes() As String
            ' Only the first matching branch rewrites a line, so a line holding both ^BY with ^BXB
            ' and ^FO with ^GB takes the ^BXB branch. Every output line, the last included, ends
            ' with CRLF.
            For i = 0 To txtOrigem.Lines.Count - 1
                vLinha = txtOrigem.Lines(i)
                If vLinha.Contains("^PW") Then
                    ' The rest of the line is scaled as one value: ^PW900 gives 900 × 0.676957 =
                    ' 609.26, written as ^PW609. A line with more than the number stays unchanged,
                    ' because ConvertPara200 returns non-numeric text as is.
                    vTrecho = vLinha.Replace("^PW", "")
                    txtDestino.AppendText("^PW" & ConvertPara200(vTrecho) & vbCrLf)
                ElseIf vLinha.Contains("^FT") And vLinha.Contains("^A0B") And vLinha.Contains("^FS") Then
                    ' Indexing vPartes(1) needs at least one comma; otherwise the exception
                    ' reaches the Catch and the whole input is returned unchanged. Replace swaps
                    ' every occurrence of the matched text on the line.
                    vTrecho = ModuloSupervisorio.GetEntrePalavras(vLinha, "^FT", "^A0B,")
                    vPartes = vTrecho.Split(","c)
                    vPartes(0) = ConvertPara200(vPartes(0))
                    vPartes(1) = ConvertPara200(vPartes(1))
                    vLinha = vLinha.Replace("^FT" & vTrecho & "^A0B,", "^FT" & vPartes(0) & "," & vPartes(1) & "^A0B,")
                    ' This reads the already rewritten line. The pair between ^A0B, and ^FH is
                    ' scaled, and any third field there is dropped on rebuild.
                    vTrecho = ModuloSupervisorio.GetEntrePalavras(vLinha, "^A0B,", "^FH")
                    vPartes = vTrecho.Split(","c)
                    vPartes(0) = ConvertPara200(vPartes(0))
                    vPartes(1) = ConvertPara200(vPartes(1))
                    vLinha = vLinha.Replace("^A0B," & vTrecho & "^FH", "^A0B," & vPartes(0) & "," & vPartes(1) & "^FH")
                    txtDestino.AppendText(vLinha & vbCrLf)
                ElseIf vLinha.Contains("^FT") And vLinha.Contains("^A0N") And vLinha.Contains("^FS") Then
                    ' Same two-pass rewrite as the ^A0B branch.
                    vTrecho = ModuloSupervisorio.GetEntrePalavras(vLinha, "^FT", "^A0N,")
                    vPartes = vTrecho.Split(","c)
                    vPartes(0) = ConvertPara200(vPartes(0))
                    vPartes(1) = ConvertPara200(vPartes(1))
                    vLinha = vLinha.Replace("^FT" & vTrecho & "^A0N,", "^FT" & vPartes(0) & "," & vPartes(1) & "^A0N,")
                    vTrecho = ModuloSupervisorio.GetEntrePalavras(vLinha, "^A0N,", "^FH")
                    vPartes = vTrecho.Split(","c)
                    vPartes(0) = ConvertPara200(vPartes(0))
                    vPartes(1) = ConvertPara200(vPartes(1))
                    vLinha = vLinha.Replace("^A0N," & vTrecho & "^FH", "^A0N," & vPartes(0) & "," & vPartes(1) & "^FH")
                    txtDestino.AppendText(vLinha & vbCrLf)
                ElseIf vLinha.Contains("^BY") And vLinha.Contains("^BXB") Then
                    ' Only two ^BY fields are written back here, so a third one is dropped, unlike
                    ' the ^BCB branch.
                    vTrecho = ModuloSupervisorio.GetEntrePalavras(vLinha, "^BY", "^FT")
                    vPartes = vTrecho.Split(","c)
                    vPartes(0) = ConvertPara200(vPartes(0))
                    vPartes(1) = ConvertPara200(vPartes(1))
                    vLinha = vLinha.Replace("^BY" & vTrecho & "^FT", "^BY" & vPartes(0) & "," & vPartes(1) & "^FT")
                    vTrecho = ModuloSupervisorio.GetEntrePalavras(vLinha, "^FT", "^BXB")
                    vPartes = vTrecho.Split(","c)
                    vPartes(0) = ConvertPara200(vPartes(0))
                    vPartes(1) = ConvertPara200(vPartes(1))
                    vLinha = vLinha.Replace("^FT" & vTrecho & "^BXB", "^FT" & vPartes(0) & "," & vPartes(1) & "^BXB")
                    ' The value 13 becomes a literal 9 rather than being scaled; 13 × 0.676957 =
                    ' 8.80 would also round to 9. Other values stay as they are.
                    vLinha = vLinha.Replace("^BXB,13", "^BXB,9")
                    txtDestino.AppendText(vLinha & vbCrLf)
                ElseIf vLinha.Contains("^BY") And vLinha.Contains("^BXN") Then
                    vTrecho = ModuloSupervisorio.GetEntrePalavras(vLinha, "^BY", "^FT")
                    vPartes = vTrecho.Split(","c)
                    vPartes(0) = ConvertPara200(vPartes(0))
                    vPartes(1) = ConvertPara200(vPartes(1))
                    vLinha = vLinha.Replace("^BY" & vTrecho & "^FT", "^BY" & vPartes(0) & "," & vPartes(1) & "^FT")
                    vTrecho = ModuloSupervisorio.GetEntrePalavras(vLinha, "^FT", "^BXN")
                    vPartes = vTrecho.Split(","c)
                    vPartes(0) = ConvertPara200(vPartes(0))
                    vPartes(1) = ConvertPara200(vPartes(1))
                    vLinha = vLinha.Replace("^FT" & vTrecho & "^BXN", "^FT" & vPartes(0) & "," & vPartes(1) & "^BXN")
                    vLinha = vLinha.Replace("^BXN,13", "^BXN,9")
                    txtDestino.AppendText(vLinha & vbCrLf)
                ElseIf vLinha.Contains("^FO") And vLinha.Contains("^GB") Then
                    ' The ^FO pair and three ^GB fields are scaled, so ^GB100,50,3 becomes
                    ' 68,34,2. Fields past the third are dropped, and fewer than three throw.
                    vTrecho = ModuloSupervisorio.GetEntrePalavras(vLinha, "^FO", "^GB")
                    vPartes = vTrecho.Split(","c)
                    vPartes(0) = ConvertPara200(vPartes(0))
                    vPartes(1) = ConvertPara200(vPartes(1))
                    vLinha = vLinha.Replace("^FO" & vTrecho & "^GB", "^FO" & vPartes(0) & "," & vPartes(1) & "^GB")
                    vTrecho = ModuloSupervisorio.GetEntrePalavras(vLinha, "^GB", "^FS")
                    vPartes = vTrecho.Split(","c)
                    vPartes(0) = ConvertPara200(vPartes(0))
                    vPartes(1) = ConvertPara200(vPartes(1))
                    vPartes(2) = ConvertPara200(vPartes(2))
                    vLinha = vLinha.Replace("^GB" & vTrecho & "^FS", "^GB" & vPartes(0) & "," & vPartes(1) & "," & vPartes(2) & "^FS")
                    txtDestino.AppendText(vLinha & vbCrLf)
                ElseIf vLinha.Contains("^BY") And vLinha.Contains("^BCB") Then
                    ' All three ^BY fields are scaled, then the ^FT pair before ^BCB. The ^BCB
                    ' parameters are left untouched.
                    vTrecho = ModuloSupervisorio.GetEntrePalavras(vLinha, "^BY", "^FT")
                    vPartes = vTrecho.Split(","c)
                    vPartes(0) = ConvertPara200(vPartes(0))
                    vPartes(1) = ConvertPara200(vPartes(1))
                    vPartes(2) = ConvertPara200(vPartes(2))
                    vLinha = vLinha.Replace("^BY" & vTrecho & "^FT", "^BY" & vPartes(0) & "," & vPartes(1) & "," & vPartes(2) & "^FT")
                    vTrecho = ModuloSupervisorio.GetEntrePalavras(vLinha, "^FT", "^BCB")
                    vPartes = vTrecho.Split(","c)
                    vPartes(0) = ConvertPara200(vPartes(0))
                    vPartes(1) = ConvertPara200(vPartes(1))
                    vLinha = vLinha.Replace("^FT" & vTrecho & "^BCB", "^FT" & vPartes(0) & "," & vPartes(1) & "^BCB")
                    txtDestino.AppendText(vLinha & vbCrLf)
                Else
                    txtDestino.AppendText(vLinha & vbCrLf)
                End If
            Next
            vRetorno = txtDestino.Text
        Catch ex As Exception
            ' On any failure the user sees a message box and gets the original code back, so a
            ' partly rewritten label is never returned.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            vRetorno = eptZPL
        Finally
            txtOrigem.Dispose()
            txtDestino.Dispose()
        End Try
        Return vRetorno
    End Function

    ''' <summary>
    ''' Rounds value × 0.676957 to a whole number, so 300 gives 203.09 and is written as 203.
    ''' IsNumeric accepts text like 12.5, which Convert.ToInt32 rejects, so that input throws to the
    ''' caller. Math.Round uses banker's rounding at exact halves.
    ''' </summary>
    Private Function ConvertPara200(ByVal eptStringa As String) As String
        If IsNumeric(eptStringa) Then
            Dim vValor As Double = Math.Round(Convert.ToInt32(eptStringa) * 0.676957, 0)
            Return Format(vValor, "##0")
        Else
            Return eptStringa
        End If
    End Function

End Module
