Namespace Global.IntraSell_EF
    ''' <summary>
    ''' A stored order (offer, order, invoice ...), keyed by Typ and Nummer.
    ''' </summary>
    Public Class Vorgang
        Public Property Typ As String
        Public Property Nummer As Integer
        Public Property KundNr As Integer?
        Public Property Kunde As Adresse_
        Public Property Lieferadresse As Adresse_
        Public Property Positionen As List(Of VorgangArtikel)
        Public Property Summe As Decimal?
        Public Property Woher As String
    End Class
End Namespace
