Namespace Global.IntraSell_DLL
    ''' <summary>
    ''' A price split into net, VAT and gross, with the VAT rate in percent.
    ''' </summary>
    Public Class PreisMitMwSt
        Public Property NettoPreis As Decimal
        Public Property Mwst As Decimal
        Public Property BruttoPreis As Decimal
        Public Property MwstSatz As Decimal
    End Class
End Namespace
