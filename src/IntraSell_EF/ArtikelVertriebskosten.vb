Namespace Global.IntraSell_EF
    ''' <summary>
    ''' One shipping cost rule: where and to whom it ships, the limits it applies within and what it
    ''' costs.
    ''' </summary>
    Public Class ArtikelVertriebskosten
        Public Property TKId As Integer
        Public Property Methode As String
        Public Property Typ As String
        Public Property Destination As String
        Public Property Kundengruppe As String
        Public Property Laufzeit As String
        Public Property Notiz As String
        Public Property PlzVon As String
        Public Property PlzBis As String
        Public Property FixeKosten As Decimal
        Public Property GewichtVon As Decimal?
        Public Property GewichtBis As Decimal?
        Public Property VariableKostenNachGewicht As Decimal?
        Public Property VariableKostenNachUmsatz As Decimal?
        Public Property MaxGurtMass As Decimal?
        Public Property MaxGewicht As Decimal?
        Public Property MaxLaenge As Decimal?
        Public Property MinLaenge As Decimal?
        Public Property MaxVolumen As Decimal?
        Public Property MinVolumen As Decimal?
        Public Property UmsatzVon As Decimal?
        Public Property UmsatzBis As Decimal?
        Public Property Zuschlag As Boolean?
        Public Property EigenesPaket As Boolean?

        ''' <summary>
        ''' A detached copy with the same values, TKId included.
        ''' </summary>
        Public Function Copy() As ArtikelVertriebskosten
            Return DirectCast(MemberwiseClone(), ArtikelVertriebskosten)
        End Function
    End Class
End Namespace
