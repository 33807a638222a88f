Namespace Global.IntraSell_EF
    ''' <summary>
    ''' An article with its parcel dimensions (cm) and weight (kg). Sets lists the components of a set
    ''' article.
    ''' </summary>
    Public Class Artikel
        Public Property ArtNr As Integer
        Public Property EAN As String
        Public Property Bezeichnung As String
        Public Property L As Decimal?
        Public Property B As Decimal?
        Public Property H As Decimal?
        Public Property Gewicht As Decimal?
        Public Property MaximalStkJePaket As Integer?
        Public Property PreisBrutto As Decimal?
        Public Property Sets As List(Of ArtikelSet)
    End Class
End Namespace
