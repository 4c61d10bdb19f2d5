''' <summary>
''' Sends a raw ZPL string to a named Windows printer through PrintRaw after confirming the name
''' resolves to a printer, reporting every failure as False rather than raising. The public strings
''' are module-level fields that any code in the program can read or set.
''' </summary>
Module ModuoPrinter

    Public vPrinterLacre1 As String
    Public vPrinterLacre2 As String
    Public vZPLLacre As String
    Public vServidor As String
    Public vDatabase As String

    Public Function ImprimeZPL(ByVal eptZPL As String, ByVal EptPrinter As String) As Boolean
        Dim x_PrintRaw As New PrintRaw
        Dim x_Text As New System.Text.StringBuilder
        Try
            Dim x_PrinterName As String = EptPrinter
            'Valida se é uma impressora válida no Windows
            If Not CheckIsPrinterValid(x_PrinterName) Then
                Return False
            End If
            x_Text.Append(eptZPL)
            x_PrintRaw.Print(x_Text, x_PrinterName)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Function CheckIsPrinterValid(ByVal eptPrinter As String) As Boolean
        Try
            Dim pd As New Printing.PrintDocument
            ' IsValid is False for a name that matches no installed printer, so an unknown name
            ' returns False without printing.
            pd.PrinterSettings.PrinterName = eptPrinter
            If pd.PrinterSettings.IsValid = True Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function


End Module
