' Stand-in for IntraSell_MQTT, the message bus to the other clients of the larger program (a server
' that commands other machines, not rebuilt here). It sends nothing: each command is written as one
' line (command, Typ, Nummer) to standard output, and the listener listens to nothing.
Namespace Global.IntraSell_MQTT
    Public Enum IntraSellCommands
        Update_Vorgang
        REQ_VORGANG_UBERNAHME
    End Enum

    Public Class IntraSellVorgangCommand
        Public command As IntraSellCommands
        Public Typ As String
        Public Nummer As Integer
    End Class

    Public Class IntraSellCommandListener
        Public Sub Init()
        End Sub
    End Class

    Public Module ModuleGlobal
        Public Sub RequestCommandDirekt(cmd As IntraSellVorgangCommand)
            Console.WriteLine($"{cmd.command} {cmd.Typ} {cmd.Nummer}")
        End Sub
    End Module
End Namespace
