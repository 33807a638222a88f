<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class API
    Inherits IntraSell_Net_Base.AbstractForm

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
        Me.txtProtokoll = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'ButtonSchliessen
        '
        Me.ButtonSchliessen.Location = New System.Drawing.Point(680, 540)
        '
        'txtProtokoll
        '
        Me.txtProtokoll.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProtokoll.Location = New System.Drawing.Point(12, 40)
        Me.txtProtokoll.Multiline = True
        Me.txtProtokoll.Name = "txtProtokoll"
        Me.txtProtokoll.ReadOnly = True
        Me.txtProtokoll.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtProtokoll.Size = New System.Drawing.Size(776, 490)
        Me.txtProtokoll.TabIndex = 2
        '
        'API
        '
        Me.ClientSize = New System.Drawing.Size(800, 583)
        Me.Controls.Add(Me.txtProtokoll)
        Me.Name = "API"
        Me.Text = "Magento API"
        Me.Controls.SetChildIndex(Me.txtProtokoll, 0)
        Me.Controls.SetChildIndex(Me.ButtonSchliessen, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtProtokoll As TextBox
End Class
