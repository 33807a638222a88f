' Carries a quote ID, request text and ArtikelVertriebskosten entries.
Imports IntraSell_EF

Public Class VersandBerechnenResponse
    Public quote_id As String
    Public request As String
    Public versandkosten As List(Of ArtikelVertriebskosten)
End Class
