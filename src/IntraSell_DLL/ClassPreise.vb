Imports MySql.Data.MySqlClient

Namespace Global.IntraSell_DLL
    ''' <summary>
    ''' Price calculation with the VAT rates of the country table.
    ''' </summary>
    Public Class ClassPreise
        Private ReadOnly connString As String

        Public Sub New(connString As String)
            Me.connString = connString
        End Sub

        ''' <summary>
        ''' Net, VAT and gross of a net price at the VAT rate of the destination country land (Iso2).
        ''' </summary>
        Public Function CalculateBruttoPreisMitMwSt(netto As Decimal, artNr As Object, kundNr As Integer?, land As String) As PreisMitMwSt
            Using conn As New MySqlConnection(connString)
                conn.Open()
                Dim c As New MySqlCommand("select MwstSatz from grLand where Iso2=@Iso2", conn)
                c.Parameters.AddWithValue("Iso2", land)
                Dim satz As Object = c.ExecuteScalar
                If satz Is Nothing OrElse IsDBNull(satz) Then Throw New ApplicationException($"Kein MwSt-Satz für Land {land}")
                Dim preis As New PreisMitMwSt With {.NettoPreis = netto, .MwstSatz = satz}
                preis.Mwst = Math.Round(netto * preis.MwstSatz / 100, 2, MidpointRounding.AwayFromZero)
                preis.BruttoPreis = netto + preis.Mwst
                Return preis
            End Using
        End Function
    End Class
End Namespace
