Imports System.Configuration

Namespace Global.IntraSell_DLL
    ''' <summary>
    ''' Reads the running program's own settings (appSettings of its App.config).
    ''' </summary>
    Public Class ClassSettings
        ''' <summary>
        ''' The setting's value; Nothing when the key is not there.
        ''' </summary>
        Public Function Read(key As String) As String
            Return ConfigurationManager.AppSettings(key)
        End Function

        ''' <summary>
        ''' The setting as a Boolean; False when the key is not there.
        ''' </summary>
        Public Function ReadBoolean(key As String) As Boolean
            Dim wert As String = Read(key)
            Return wert IsNot Nothing AndAlso CBool(wert)
        End Function
    End Class
End Namespace
