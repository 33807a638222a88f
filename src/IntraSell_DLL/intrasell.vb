Namespace Global.IntraSell_DLL
    ''' <summary>
    ''' The program's business logic. Init hands it the database connection; preise calculates prices
    ''' with it.
    ''' </summary>
    Public Module intrasell
        Public preise As ClassPreise

        Public Sub Init(connString As String)
            preise = New ClassPreise(connString)
        End Sub
    End Module
End Namespace
