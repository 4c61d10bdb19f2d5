''' <summary>
''' One item of a combo list: the value that the code reads and the text that the combo shows.
''' </summary>
Public Class CaricaCombo
    Private mValor As Object
    Private mDescrizione As String

    Public Sub New(ByVal eptValor As Object, ByVal eptDescrizione As String)
        mValor = eptValor
        mDescrizione = eptDescrizione
    End Sub

    Public ReadOnly Property Valor() As Object
        Get
            Return mValor
        End Get
    End Property

    Public ReadOnly Property Descrizione() As String
        Get
            Return mDescrizione
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return mDescrizione
    End Function
End Class
