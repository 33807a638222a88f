Namespace Global.IntraSell_EF
    ''' <summary>
    ''' One line of an order. Id numbers the lines within the order; Idnr is the row's own key.
    ''' </summary>
    Public Class VorgangArtikel
        Public Property Idnr As Integer
        Public Property Typ As String
        Public Property Nummer As Integer
        Public Property Id As Integer
        Public Property ArtNr As Integer?
        Public Property Artikel As Artikel
        Public Property Stk As Decimal
        Public Property Bezeichnung As String
        Public Property Preis_Netto As Decimal?
        Public Property Preis_Brutto As Decimal?
    End Class
End Namespace
