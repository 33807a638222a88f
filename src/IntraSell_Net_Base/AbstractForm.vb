Namespace Global.IntraSell_Net_Base
    ''' <summary>
    ''' Base of the program's windows: a navigator whose save item raises Save, a Schließen button that
    ''' raises Verlassen, and the error display.
    ''' </summary>
    Public Class AbstractForm

        Public Event Save(sender As Object, e As EventArgs)
        Public Event Verlassen()

        Private Sub AbstractForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            ' The Schließen button sits in the bottom right corner of every window.
            ButtonSchliessen.Location = New Point(ClientSize.Width - ButtonSchliessen.Width - 8, ClientSize.Height - ButtonSchliessen.Height - 8)
        End Sub

        Private Sub ButtonSchliessen_Click(sender As Object, e As EventArgs) Handles ButtonSchliessen.Click
            RaiseEvent Verlassen()
        End Sub

        Private Sub SaveToolStripButton_Click(sender As Object, e As EventArgs) Handles SaveToolStripButton.Click
            RaiseEvent Save(sender, e)
        End Sub

        ''' <summary>
        ''' Shows the error's message to the user, under the title given or the window's; with beenden
        ''' the window closes afterwards.
        ''' </summary>
        Public Sub HandleAppError(ex As Exception, titel As String, beenden As Boolean)
            MessageBox.Show(ex.Message, If(titel, Text), MessageBoxButtons.OK, MessageBoxIcon.Error)
            If beenden Then Close()
        End Sub
    End Class
End Namespace
