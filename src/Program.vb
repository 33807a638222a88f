''' <summary>
''' Runs the VersandKostenTool window as the program's main window.
''' </summary>
Module Program
    Sub Main()
        Application.Run(New VersandKostenTool)
    End Sub
End Module
