Namespace Global.IntraSell_EF
    ''' <summary>
    ''' A customer's price list and customer group.
    ''' </summary>
    Public Class AdresseSettings
        Public Property Idnr As Integer
        Public Property Preisliste As String
        Public Property Kundengruppe As String
    End Class
End Namespace
