Namespace Global.IntraSell_EF
    ''' <summary>
    ''' A country. Its table also holds the VAT rate, which the price calculation reads.
    ''' </summary>
    Public Class Land
        Public Property Idnr As Integer
        Public Property Iso2 As String
    End Class
End Namespace
