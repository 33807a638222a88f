Namespace Global.IntraSell_EF
    ''' <summary>
    ''' A customer or delivery address.
    ''' </summary>
    Public Class Adresse_
        Public Property Idnr As Integer
        Public Property PLZ As String
        Public Property Land As Land
        Public Property Settings As List(Of AdresseSettings)
    End Class
End Namespace
