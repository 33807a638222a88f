Namespace Global.IntraSell_EF
    ''' <summary>
    ''' One component of a set article: Stk pieces of the article UnterArtNr.
    ''' </summary>
    Public Class ArtikelSet
        Public Property ArtNr As Integer
        Public Property UnterArtNr As Integer
        Public Property Stk As Decimal
    End Class
End Namespace
