Namespace Global.IntraSell_Net_Base
    ''' <summary>
    ''' The order that a window works on, by Typ and Nummer.
    ''' </summary>
    Public Class VorgangInBearbeitung
        Public Property Typ As String
        Public Property Nummer As Integer

        Public Sub New(typ As String, nummer As Integer)
            Me.Typ = typ
            Me.Nummer = nummer
        End Sub
    End Class
End Namespace
