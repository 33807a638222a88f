Namespace Global.IntraSell_EF
    Public Class VorgangRepository
        ''' <summary>
        ''' The stored order with its positions (their articles with set components), its customer and
        ''' its delivery address; Nothing when there is none.
        ''' </summary>
        Public Shared Function LadeVorgang(context As IntraSellContext, typ As String, nummer As Integer) As Vorgang
            Return context.Vorgaenge.Include("Positionen.Artikel.Sets").Include("Kunde.Land").Include("Kunde.Settings").
                Include("Lieferadresse.Land").FirstOrDefault(Function(v) v.Typ = typ AndAlso v.Nummer = nummer)
        End Function
    End Class
End Namespace
