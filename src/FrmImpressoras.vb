''' <summary>
''' Lets the user choose where output goes: an installed Windows printer, a network printer by IP
''' address and port, or no printing. The radio buttons switch which inputs are visible, and the
''' choice is written to vTipoImpressoraSel, vImpressoraSel, vIpImpressoraSel, vPortaImpressoraSel
''' and vIsConvertTo203DPI before the form closes.
''' </summary>
Public Class FrmImpressoras

    ''' <summary>
    ''' Read on Load to prefill the printer box, so assign it before showing the form.
    ''' </summary>
    Public xxPrinter As String
    Public xxIP, xxPorta As String

    Private Sub RbPrinterW_CheckedChanged(sender As Object, e As EventArgs) Handles RbPrinterW.CheckedChanged
        If RbPrinterW.Checked Then
            CbPrinter1.Visible = True
            TxtIPImpressora.Visible = False
            NumPorta.Visible = False
        ElseIf RbPrinterET.Checked Then
            CbPrinter1.Visible = False
            TxtIPImpressora.Visible = True
            NumPorta.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same logic as the Windows handler, so the visible inputs are right whichever button raised
    ''' the event.
    ''' </summary>
    Private Sub RbPrinterET_CheckedChanged(sender As Object, e As EventArgs) Handles RbPrinterET.CheckedChanged
        If RbPrinterW.Checked Then
            CbPrinter1.Visible = True
            TxtIPImpressora.Visible = False
            NumPorta.Visible = False
        ElseIf RbPrinterET.Checked Then
            CbPrinter1.Visible = False
            TxtIPImpressora.Visible = True
            NumPorta.Visible = True
        End If
    End Sub

    Private Sub FrmImpressoras_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The blank first entry lets index 0 mean no printer unless xxPrinter names one.
        CbPrinter1.Items.Add("")
        ' Reset on each load, so cancelling leaves conversion off.
        vIsConvertTo203DPI = False

        Dim xPrinter As String
        For xx As Integer = 0 To Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            xPrinter = Drawing.Printing.PrinterSettings.InstalledPrinters.Item(xx)
            CbPrinter1.Items.Add(xPrinter)
        Next
        CbPrinter1.SelectedIndex = 0
        CbPrinter1.Text = xxPrinter

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Only the type is set, and the other selection variables keep their old values.
        vTipoImpressoraSel = "NO PRINT"
        Me.Close()
    End Sub

    Private Sub BtProducaoManual_Click(sender As Object, e As EventArgs) Handles BtProducaoManual.Click

        ' If neither button is checked, the form just closes and no variable changes.
        If RbPrinterW.Checked Then
            vIsConvertTo203DPI = CkConvert.Checked
            vTipoImpressoraSel = "WINDOWS"
            vImpressoraSel = CbPrinter1.Text
        ElseIf RbPrinterET.Checked Then
            vIsConvertTo203DPI = CkConvert.Checked
            vTipoImpressoraSel = "IP"
            vIpImpressoraSel = TxtIPImpressora.Text
            vPortaImpressoraSel = CInt(NumPorta.Value)
        End If

        Me.Close()

    End Sub

End Class
