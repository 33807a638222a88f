Namespace Global.IntraSell_Net_Base
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class AbstractForm
        Inherits System.Windows.Forms.Form

        'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        'Wird vom Windows Form-Designer benötigt.
        Private components As System.ComponentModel.IContainer

        'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Me.ParentBindingNavigator = New System.Windows.Forms.BindingNavigator(True)
            Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
            Me.ButtonSchliessen = New System.Windows.Forms.Button()
            Me.ParentBindingNavigator.SuspendLayout()
            Me.SuspendLayout()
            '
            'ParentBindingNavigator
            '
            Me.ParentBindingNavigator.Items.Add(Me.SaveToolStripButton)
            Me.ParentBindingNavigator.Name = "ParentBindingNavigator"
            Me.ParentBindingNavigator.TabIndex = 0
            '
            'SaveToolStripButton
            '
            Me.SaveToolStripButton.Name = "SaveToolStripButton"
            Me.SaveToolStripButton.Text = "Speichern"
            '
            'ButtonSchliessen
            '
            Me.ButtonSchliessen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.ButtonSchliessen.Location = New System.Drawing.Point(680, 540)
            Me.ButtonSchliessen.Name = "ButtonSchliessen"
            Me.ButtonSchliessen.Size = New System.Drawing.Size(112, 35)
            Me.ButtonSchliessen.TabIndex = 1
            Me.ButtonSchliessen.Text = "Schließen"
            Me.ButtonSchliessen.UseVisualStyleBackColor = True
            '
            'AbstractForm
            '
            Me.ClientSize = New System.Drawing.Size(800, 583)
            Me.Controls.Add(Me.ButtonSchliessen)
            Me.Controls.Add(Me.ParentBindingNavigator)
            Me.Name = "AbstractForm"
            Me.ParentBindingNavigator.ResumeLayout(False)
            Me.ParentBindingNavigator.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Friend WithEvents ParentBindingNavigator As System.Windows.Forms.BindingNavigator
        Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
        Friend WithEvents ButtonSchliessen As System.Windows.Forms.Button
    End Class
End Namespace
