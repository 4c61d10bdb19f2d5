''' <summary>
''' Implements an on-screen keyboard form that types into C1Text by replacing its current selection
''' with each key's output. Two pieces of state drive it: xShift, a one-shot shift that switches the
''' key labels between CarregaUpper and carregaLower, and xAcento, a pending dead-key accent set by
''' the accent keys and used up by the next character key. Most character keys share BtA_Click,
''' which reads the pressed button's current label, so the relabeling alone decides what gets typed.
''' A few keys with special shifted behaviour have their own handlers. vIsPassword must be set
''' before the form loads, and BtOK_Click copies the text to xTextoTeclado on closing while
''' btSair_Click does not.
''' </summary>
Public Class FrmKeyboard
    ''' <summary>
    ''' One-shot shift, true while the uppercase layout is showing because of a shift button; a
    ''' character key clears it unless the lock box is checked.
    ''' </summary>
    Private xShift As Boolean = False
    ''' <summary>
    ''' Pending accent, empty when none; the handlers only ever set it to "´", "`", "~", "^" or "¨",
    ''' and character keys, space, Bt06 and Bt07 all clear it.
    ''' </summary>
    Private xAcento As String = ""
    ''' <summary>
    ''' Read only in FrmKeyboard_Load, so it has to be set before the form is shown.
    ''' </summary>
    Public vIsPassword As Boolean = False
    ''' <summary>
    ''' Turning lock on leaves xShift alone, while turning it off also cancels a pending one-shot
    ''' shift so the layout really returns to lowercase.
    ''' </summary>
    Private Sub ckLock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckLock.CheckedChanged
        If ckLock.Checked = True Then
            CarregaUpper()
        Else
            xShift = False
            carregaLower()
        End If
    End Sub

#Region "Carrega Teclas"
    ''' <summary>
    ''' Shifted layout; because typed characters are taken from button labels, these strings are
    ''' exactly what gets inserted, and each button set here must also be set in carregaLower.
    ''' </summary>
    Private Sub CarregaUpper()
        BtA.Text = "A"
        BtB.Text = "B"
        BtC.Text = "C"
        BtD.Text = "D"
        BtE.Text = "E"
        BtF.Text = "F"
        BtG.Text = "G"
        BtH.Text = "H"
        BtI.Text = "I"
        BtJ.Text = "J"
        BtK.Text = "K"
        BtL.Text = "L"
        BtM.Text = "M"
        BtN.Text = "N"
        BtO.Text = "O"
        BtP.Text = "P"
        BtQ.Text = "Q"
        BtR.Text = "R"
        BtS.Text = "S"
        BtT.Text = "T"
        BtU.Text = "U"
        BtV.Text = "V"
        BtX.Text = "X"
        BtY.Text = "Y"
        BtZ.Text = "Z"
        BtW.Text = "W"
        BtApostrofo.Text = Chr(34)
        BtTracinho.Text = "_"
        BtIgual.Text = "+"
        BtAcento.Text = "`"
        BtCiu.Text = "^"
        BtChaverEsquerda.Text = "{"
        BtChaverDireita.Text = "}"
        BtBarraC.Text = "|"
        BtVirgola.Text = "<"
        BtPonto.Text = ">"
        BtPontoVigola.Text = ":"
        Bt01.Text = "!"
        Bt02.Text = "@"
        Bt03.Text = "#"
        Bt04.Text = "$"
        Bt05.Text = "%"
        ' Shown on the shifted 6 key, but Bt06_Click treats it as a dead key instead of typing it.
        Bt06.Text = "¨"
        ' A single ampersand in a button's Text marks a mnemonic, so the label doubles it, and
        ' Bt07_Click types "&" itself rather than reading this label.
        Bt07.Text = "&&"
        Bt08.Text = "*"
        Bt09.Text = "("
        Bt00.Text = ")"

        BtCCed.Text = "Ç"
    End Sub
    ''' <summary>
    ''' Unshifted layout, used at load, after a one-shot shift has been used, and when lock is
    ''' released.
    ''' </summary>
    Private Sub carregaLower()
        BtA.Text = "a"
        BtB.Text = "b"
        BtC.Text = "c"
        BtD.Text = "d"
        BtE.Text = "e"
        BtF.Text = "f"
        BtG.Text = "g"
        BtH.Text = "h"
        BtI.Text = "i"
        BtJ.Text = "j"
        BtK.Text = "k"
        BtL.Text = "l"
        BtM.Text = "m"
        BtN.Text = "n"
        BtO.Text = "o"
        BtP.Text = "p"
        BtQ.Text = "q"
        BtR.Text = "r"
        BtS.Text = "s"
        BtT.Text = "t"
        BtU.Text = "u"
        BtV.Text = "v"
        BtX.Text = "x"
        BtY.Text = "y"
        BtZ.Text = "z"
        BtW.Text = "w"
        BtApostrofo.Text = Chr(39)
        BtTracinho.Text = "-"
        BtIgual.Text = "="
        ' Matches the acute accent BtAcento_Click picks when neither shift nor lock is on.
        BtAcento.Text = "´"
        BtCiu.Text = "~"
        BtChaverEsquerda.Text = "["
        BtChaverDireita.Text = "]"
        BtBarraC.Text = Chr(92)
        BtVirgola.Text = ","
        BtPonto.Text = "."
        BtPontoVigola.Text = ";"
        Bt01.Text = "1"
        Bt02.Text = "2"
        Bt03.Text = "3"
        Bt04.Text = "4"
        Bt05.Text = "5"
        Bt06.Text = "6"
        Bt07.Text = "7"
        Bt08.Text = "8"
        Bt09.Text = "9"
        Bt00.Text = "0"
        BtCCed.Text = "ç"
    End Sub
#End Region

    ''' <summary>
    ''' Shared handler for every plain character key, apart from Bt06, Bt07, BtAcento and BtCiu,
    ''' which have their own handlers. With no pending accent it types the button's label; otherwise
    ''' it looks the label up for the combined letter and, if none exists, types the accent followed
    ''' by the label. Example: BtCiu unshifted sets "~", then BtN labelled "n" gives "ñ", while BtB
    ''' labelled "b" gives "~b".
    ''' </summary>
    Private Sub BtA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtA.Click, BtB.Click, BtC.Click, BtD.Click, BtE.Click, BtF.Click, BtG.Click, BtH.Click, BtI.Click, BtJ.Click, BtK.Click, BtL.Click, BtM.Click, BtN.Click, BtO.Click, BtP.Click, BtQ.Click, BtR.Click, BtS.Click, BtT.Click, BtU.Click, BtV.Click, BtX.Click, BtY.Click, BtZ.Click, BtW.Click, BtApostrofo.Click, BtTracinho.Click, BtIgual.Click, BtChaverEsquerda.Click, BtChaverDireita.Click, BtBarraC.Click, BtVirgola.Click, BtPonto.Click, BtPontoVigola.Click, Bt01.Click, Bt02.Click, Bt03.Click, Bt04.Click, Bt05.Click, Bt08.Click, Bt09.Click, Bt00.Click, BtCCed.Click
        ' Uppercase targets are reachable because grave and circumflex are chosen under shift or
        ' lock, which leaves the uppercase layout showing; for example shift, BtAcento, BtA types
        ' "À".
        If xAcento <> "" Then
            If xAcento = "~" Then
                If sender.text = "a" Then
                    C1Text.SelectedText = "ã"
                ElseIf sender.text = "o" Then
                    C1Text.SelectedText = "õ"
                ElseIf sender.text = "n" Then
                    C1Text.SelectedText = "ñ"
                ElseIf sender.text = "A" Then
                    C1Text.SelectedText = "Ã"
                ElseIf sender.text = "O" Then
                    C1Text.SelectedText = "Õ"
                ElseIf sender.text = "N" Then
                    C1Text.SelectedText = "Ñ"
                Else
                    C1Text.SelectedText = "~" & sender.text
                End If
            ElseIf xAcento = "´" Then
                If sender.text = "a" Then
                    C1Text.SelectedText = "á"
                ElseIf sender.text = "e" Then
                    C1Text.SelectedText = "é"
                ElseIf sender.text = "i" Then
                    C1Text.SelectedText = "í"
                ElseIf sender.text = "o" Then
                    C1Text.SelectedText = "ó"
                ElseIf sender.text = "u" Then
                    C1Text.SelectedText = "ú"
                ElseIf sender.text = "A" Then
                    C1Text.SelectedText = "Á"
                ElseIf sender.text = "E" Then
                    C1Text.SelectedText = "É"
                ElseIf sender.text = "I" Then
                    C1Text.SelectedText = "Í"
                ElseIf sender.text = "O" Then
                    C1Text.SelectedText = "Ó"
                ElseIf sender.text = "U" Then
                    C1Text.SelectedText = "Ú"
                Else
                    C1Text.SelectedText = "´" & sender.text
                End If
            ElseIf xAcento = "`" Then
                If sender.text = "a" Then
                    C1Text.SelectedText = "à"
                ElseIf sender.text = "e" Then
                    C1Text.SelectedText = "è"
                ElseIf sender.text = "i" Then
                    C1Text.SelectedText = "ì"
                ElseIf sender.text = "o" Then
                    C1Text.SelectedText = "ò"
                ElseIf sender.text = "u" Then
                    C1Text.SelectedText = "ù"
                ElseIf sender.text = "A" Then
                    C1Text.SelectedText = "À"
                ElseIf sender.text = "E" Then
                    C1Text.SelectedText = "È"
                ElseIf sender.text = "I" Then
                    C1Text.SelectedText = "Ì"
                ElseIf sender.text = "O" Then
                    C1Text.SelectedText = "Ò"
                ElseIf sender.text = "U" Then
                    C1Text.SelectedText = "Ù"
                Else
                    C1Text.SelectedText = "`" & sender.text
                End If
            ElseIf xAcento = "^" Then
                If sender.text = "a" Then
                    C1Text.SelectedText = "â"
                ElseIf sender.text = "e" Then
                    C1Text.SelectedText = "ê"
                ElseIf sender.text = "i" Then
                    C1Text.SelectedText = "î"
                ElseIf sender.text = "o" Then
                    C1Text.SelectedText = "ô"
                ElseIf sender.text = "u" Then
                    C1Text.SelectedText = "û"
                ElseIf sender.text = "A" Then
                    C1Text.SelectedText = "Â"
                ElseIf sender.text = "E" Then
                    C1Text.SelectedText = "Ê"
                ElseIf sender.text = "I" Then
                    C1Text.SelectedText = "Î"
                ElseIf sender.text = "O" Then
                    C1Text.SelectedText = "Ô"
                ElseIf sender.text = "U" Then
                    C1Text.SelectedText = "Û"
                Else
                    C1Text.SelectedText = "^" & sender.text
                End If
            ElseIf xAcento = "¨" Then
                If sender.text = "a" Then
                    C1Text.SelectedText = "ä"
                ElseIf sender.text = "e" Then
                    C1Text.SelectedText = "ë"
                ElseIf sender.text = "i" Then
                    C1Text.SelectedText = "ï"
                ElseIf sender.text = "o" Then
                    C1Text.SelectedText = "ö"
                ElseIf sender.text = "u" Then
                    C1Text.SelectedText = "ü"
                ElseIf sender.text = "A" Then
                    C1Text.SelectedText = "Ä"
                ElseIf sender.text = "E" Then
                    C1Text.SelectedText = "Ë"
                ElseIf sender.text = "I" Then
                    C1Text.SelectedText = "Ï"
                ElseIf sender.text = "O" Then
                    C1Text.SelectedText = "Ö"
                ElseIf sender.text = "U" Then
                    C1Text.SelectedText = "Ü"
                Else
                    C1Text.SelectedText = "¨" & sender.text
                End If

            End If

        Else
            ' Assigning SelectedText replaces any highlighted text, or inserts at the caret when
            ' nothing is highlighted.
            C1Text.SelectedText = sender.text
        End If
        ' A dead key is consumed even when nothing combined.
        xAcento = ""
        ' Shift lasts for one character only, on both paths. It is dropped after the key unless
        ' lock is on.
        If ckLock.Checked = False Then
            If xShift = True Then
                carregaLower()
                xShift = False
            End If
        End If
    End Sub

    Private Sub C1Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1Button1.Click
        ' Backspace: at the start of the text nothing happens; otherwise the single character
        ' before the selection start is selected and deleted, so a highlighted range is not
        ' removed as a whole.
        If C1Text.SelectionStart > 0 Then
            C1Text.SelectionStart = C1Text.SelectionStart - 1
            C1Text.SelectionLength = 1
            C1Text.SelectedText = ""
        End If
    End Sub

    ''' <summary>
    ''' Closes without writing xTextoTeclado, unlike BtOK_Click.
    ''' </summary>
    Private Sub btSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSair.Click
        Me.Close()
    End Sub

    Private Sub BtSpace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSpace.Click
        ' A pending accent followed by space is typed bare, e.g. "^" then space gives "^"; shift
        ' state is left as it was.
        If xAcento <> "" Then
            C1Text.SelectedText = xAcento
        Else
            C1Text.SelectedText = " "
        End If
        xAcento = ""
    End Sub

    Private Sub BtEnter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtEnter.Click
        ' Inserts two characters, so removing a line break takes two backspace presses.
        C1Text.SelectedText = Chr(13) & Chr(10)
    End Sub

    Private Sub FrmKeyboard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The mask is applied only here, at load.
        If vIsPassword Then
            C1Text.PasswordChar = "*"
        End If
        ' Always starts in the lowercase layout with xShift false.
        carregaLower()
        C1Text.SelectionStart = C1Text.SelectionLength
        C1Text.Focus()
    End Sub


    ''' <summary>
    ''' Toggles the one-shot shift, so a second press cancels it and restores lowercase.
    ''' </summary>
    Private Sub BtShift1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtShift1.Click
        If xShift = True Then
            xShift = False
            carregaLower()
        Else
            xShift = True
            CarregaUpper()
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as BtShift1_Click for the other shift key; a change to one should be mirrored in
    ''' the other.
    ''' </summary>
    Private Sub BtShift2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtShift2.Click
        If xShift = True Then
            xShift = False
            carregaLower()
        Else
            xShift = True
            CarregaUpper()
        End If
    End Sub

    Private Sub BtTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtTab.Click
        C1Text.SelectedText = Chr(9)
    End Sub

    ''' <summary>
    ''' Chooses the accent to match the label currently shown. It types nothing and leaves shift on,
    ''' so the next letter comes from the current layout. A pending accent is replaced without being
    ''' typed.
    ''' </summary>
    Private Sub BtAcento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAcento.Click
        If xShift = True Or ckLock.Checked = True Then
            xAcento = "`"
        Else
            xAcento = "´"
        End If
    End Sub


    ''' <summary>
    ''' Same pattern as BtAcento_Click, giving circumflex when shifted or locked and tilde
    ''' otherwise.
    ''' </summary>
    Private Sub BtCiu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtCiu.Click
        If xShift = True Or ckLock.Checked = True Then
            xAcento = "^"
        Else
            xAcento = "~"
        End If
    End Sub

    ''' <summary>
    ''' Kept apart from BtA_Click because the shifted 6 key is a dead key.
    ''' </summary>
    Private Sub Bt06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt06.Click
        If xShift = True Or ckLock.Checked = True Then
            xAcento = "¨"
            ' The one-shot shift is dropped at once so the next letter is lowercase: shift, 6, u
            ' gives "ü". Under lock the layout stays uppercase, so lock, 6, u gives "Ü".
            If xShift = True Then
                xShift = False
                carregaLower()
            End If
        Else
            ' Unshifted, it types "6", and a pending accent is discarded rather than combined, so
            ' "~" then 6 gives "6", not "~6" as BtA_Click would produce.
            C1Text.SelectedText = sender.text
            xAcento = ""
            If ckLock.Checked = False Then
                If xShift = True Then
                    carregaLower()
                    xShift = False
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Kept apart from BtA_Click because its shifted label holds a doubled ampersand.
    ''' </summary>
    Private Sub Bt07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt07.Click
        If xShift = True Or ckLock.Checked = True Then
            ' Written literally, since typing sender.text would insert two ampersands.
            C1Text.SelectedText = "&"
            xAcento = ""
            If ckLock.Checked = False Then
                If xShift = True Then
                    carregaLower()
                    xShift = False
                End If
            End If
        Else
            ' Unshifted, it types "7"; a pending accent is dropped without being typed.
            C1Text.SelectedText = sender.text
            xAcento = ""
            If ckLock.Checked = False Then
                If xShift = True Then
                    carregaLower()
                    xShift = False
                End If
            End If
        End If
    End Sub

    Private Sub BtOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtOK.Click
        ' Copying the text into xTextoTeclado happens only here, before the form closes.
        xTextoTeclado = C1Text.Text
        Me.Close()
    End Sub


End Class
