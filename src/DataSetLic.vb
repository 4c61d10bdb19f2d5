' Hooks an empty handler to LicencaDataTable's LicencaRowChanging event, leaving row changes
' unaffected.
Partial Class DataSetLic
    Partial Public Class LicencaDataTable

        Private Sub LicencaDataTable_LicencaRowChanging(sender As Object, e As LicencaRowChangeEvent) Handles Me.LicencaRowChanging

        End Sub
    End Class

End Class
