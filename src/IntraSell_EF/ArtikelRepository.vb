Namespace Global.IntraSell_EF
    Public Class ArtikelRepository
        ''' <summary>
        ''' The article with its set components; Nothing when there is none.
        ''' </summary>
        Public Shared Function LadeArtikel(context As IntraSellContext, artNr As Integer?) As Artikel
            ' Without a number no query runs and the result is Nothing.
            If artNr Is Nothing Then Return Nothing
            ' The plain Integer copy lets the query compare a non-nullable value.
            Dim nr As Integer = artNr
            Return context.Set(Of Artikel).Include("Sets").FirstOrDefault(Function(a) a.ArtNr = nr)
        End Function

        Public Shared Function LadeArtikelByEAN(context As IntraSellContext, ean As String) As Artikel
            ' With no ordering, which article comes back when several share an EAN is not fixed.
            Return context.Set(Of Artikel).Include("Sets").FirstOrDefault(Function(a) a.EAN = ean)
        End Function
    End Class
End Namespace
