<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VersandKostenTool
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
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VersandKostenTool))
        Me.DataGridViewRules = New System.Windows.Forms.DataGridView()
        Me.ArtikelBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnNeueRegel = New System.Windows.Forms.Button()
        Me.ButtonSpeichern = New System.Windows.Forms.Button()
        Me.txtFilterDestination = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonBerechnungÜbernehmen = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFilterMethode = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFilterKundengruppe = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ButtonHilfe = New System.Windows.Forms.Button()
        Me.btnMagentoAPI = New System.Windows.Forms.Button()
        Me.ButtonExcelImportieren = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.VersandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestberechnungÜbernahmeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.DataGridViewRules, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArtikelBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonSchliessen
        '
        Me.ButtonSchliessen.Location = New System.Drawing.Point(680, 971)
        '
        'DataGridViewRules
        '
        Me.DataGridViewRules.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewRules.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewRules.Location = New System.Drawing.Point(13, 162)
        Me.DataGridViewRules.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DataGridViewRules.Name = "DataGridViewRules"
        Me.DataGridViewRules.Size = New System.Drawing.Size(982, 585)
        Me.DataGridViewRules.TabIndex = 0
        '
        'ArtikelBindingSource
        '
        Me.ArtikelBindingSource.DataSource = GetType(IntraSell_EF.Artikel)
        '
        'btnNeueRegel
        '
        Me.btnNeueRegel.Location = New System.Drawing.Point(17, 56)
        Me.btnNeueRegel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnNeueRegel.Name = "btnNeueRegel"
        Me.btnNeueRegel.Size = New System.Drawing.Size(112, 35)
        Me.btnNeueRegel.TabIndex = 1
        Me.btnNeueRegel.Text = "Neue Regel"
        Me.btnNeueRegel.UseVisualStyleBackColor = True
        '
        'ButtonSpeichern
        '
        Me.ButtonSpeichern.Location = New System.Drawing.Point(137, 56)
        Me.ButtonSpeichern.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ButtonSpeichern.Name = "ButtonSpeichern"
        Me.ButtonSpeichern.Size = New System.Drawing.Size(123, 35)
        Me.ButtonSpeichern.TabIndex = 2
        Me.ButtonSpeichern.Text = "Speichern"
        Me.ButtonSpeichern.UseVisualStyleBackColor = True
        '
        'txtFilterDestination
        '
        Me.txtFilterDestination.Location = New System.Drawing.Point(107, 25)
        Me.txtFilterDestination.Name = "txtFilterDestination"
        Me.txtFilterDestination.Size = New System.Drawing.Size(83, 26)
        Me.txtFilterDestination.TabIndex = 97
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 20)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "Distination"
        '
        'ButtonBerechnungÜbernehmen
        '
        Me.ButtonBerechnungÜbernehmen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBerechnungÜbernehmen.Enabled = False
        Me.ButtonBerechnungÜbernehmen.Location = New System.Drawing.Point(636, 56)
        Me.ButtonBerechnungÜbernehmen.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ButtonBerechnungÜbernehmen.Name = "ButtonBerechnungÜbernehmen"
        Me.ButtonBerechnungÜbernehmen.Size = New System.Drawing.Size(212, 35)
        Me.ButtonBerechnungÜbernehmen.TabIndex = 99
        Me.ButtonBerechnungÜbernehmen.Text = "Berechnung Übernehmen"
        Me.ButtonBerechnungÜbernehmen.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(196, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 20)
        Me.Label2.TabIndex = 101
        Me.Label2.Text = "Methode"
        '
        'txtFilterMethode
        '
        Me.txtFilterMethode.Location = New System.Drawing.Point(274, 25)
        Me.txtFilterMethode.Name = "txtFilterMethode"
        Me.txtFilterMethode.Size = New System.Drawing.Size(178, 26)
        Me.txtFilterMethode.TabIndex = 100
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(458, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 20)
        Me.Label3.TabIndex = 103
        Me.Label3.Text = "Kundengruppe"
        '
        'txtFilterKundengruppe
        '
        Me.txtFilterKundengruppe.Location = New System.Drawing.Point(578, 25)
        Me.txtFilterKundengruppe.Name = "txtFilterKundengruppe"
        Me.txtFilterKundengruppe.Size = New System.Drawing.Size(397, 26)
        Me.txtFilterKundengruppe.TabIndex = 102
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtFilterDestination)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtFilterKundengruppe)
        Me.GroupBox1.Controls.Add(Me.txtFilterMethode)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 98)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(981, 56)
        Me.GroupBox1.TabIndex = 104
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Filter"
        '
        'ButtonHilfe
        '
        Me.ButtonHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonHilfe.Location = New System.Drawing.Point(856, 55)
        Me.ButtonHilfe.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ButtonHilfe.Name = "ButtonHilfe"
        Me.ButtonHilfe.Size = New System.Drawing.Size(139, 35)
        Me.ButtonHilfe.TabIndex = 105
        Me.ButtonHilfe.Text = "Hilfe"
        Me.ButtonHilfe.UseVisualStyleBackColor = True
        '
        'btnMagentoAPI
        '
        Me.btnMagentoAPI.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMagentoAPI.Location = New System.Drawing.Point(489, 56)
        Me.btnMagentoAPI.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnMagentoAPI.Name = "btnMagentoAPI"
        Me.btnMagentoAPI.Size = New System.Drawing.Size(139, 35)
        Me.btnMagentoAPI.TabIndex = 106
        Me.btnMagentoAPI.Text = "Magento API"
        Me.btnMagentoAPI.UseVisualStyleBackColor = True
        '
        'ButtonExcelImportieren
        '
        Me.ButtonExcelImportieren.Location = New System.Drawing.Point(268, 56)
        Me.ButtonExcelImportieren.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ButtonExcelImportieren.Name = "ButtonExcelImportieren"
        Me.ButtonExcelImportieren.Size = New System.Drawing.Size(165, 35)
        Me.ButtonExcelImportieren.TabIndex = 107
        Me.ButtonExcelImportieren.Text = "Excel Importieren"
        Me.ButtonExcelImportieren.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VersandToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 39)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1008, 24)
        Me.MenuStrip1.TabIndex = 108
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'VersandToolStripMenuItem
        '
        Me.VersandToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TestberechnungÜbernahmeToolStripMenuItem})
        Me.VersandToolStripMenuItem.Name = "VersandToolStripMenuItem"
        Me.VersandToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.VersandToolStripMenuItem.Text = "Versand"
        '
        'TestberechnungÜbernahmeToolStripMenuItem
        '
        Me.TestberechnungÜbernahmeToolStripMenuItem.Name = "TestberechnungÜbernahmeToolStripMenuItem"
        Me.TestberechnungÜbernahmeToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.TestberechnungÜbernahmeToolStripMenuItem.Text = "Testberechnung && Übernahme"
        '
        'VersandKostenTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Abstract_Background
        Me.ClientSize = New System.Drawing.Size(1008, 761)
        Me.Controls.Add(Me.ButtonExcelImportieren)
        Me.Controls.Add(Me.btnMagentoAPI)
        Me.Controls.Add(Me.ButtonHilfe)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonBerechnungÜbernehmen)
        Me.Controls.Add(Me.ButtonSpeichern)
        Me.Controls.Add(Me.btnNeueRegel)
        Me.Controls.Add(Me.DataGridViewRules)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "VersandKostenTool"
        Me.Text = "Versandkosten Tool, Vers. 2026.05.18"
        Me.Controls.SetChildIndex(Me.MenuStrip1, 0)
        Me.Controls.SetChildIndex(Me.DataGridViewRules, 0)
        Me.Controls.SetChildIndex(Me.btnNeueRegel, 0)
        Me.Controls.SetChildIndex(Me.ButtonSpeichern, 0)
        Me.Controls.SetChildIndex(Me.ButtonBerechnungÜbernehmen, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.ButtonSchliessen, 0)
        Me.Controls.SetChildIndex(Me.ButtonHilfe, 0)
        Me.Controls.SetChildIndex(Me.btnMagentoAPI, 0)
        Me.Controls.SetChildIndex(Me.ButtonExcelImportieren, 0)
        CType(Me.DataGridViewRules, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArtikelBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DataGridViewRules As DataGridView
    Friend WithEvents ArtikelBindingSource As BindingSource
    Friend WithEvents btnNeueRegel As Button
    Friend WithEvents ButtonSpeichern As Button
    Friend WithEvents txtFilterDestination As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ButtonBerechnungÜbernehmen As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents txtFilterMethode As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtFilterKundengruppe As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents ButtonHilfe As Button
    Friend WithEvents btnMagentoAPI As Button
    Friend WithEvents ButtonExcelImportieren As Button
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents VersandToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TestberechnungÜbernahmeToolStripMenuItem As ToolStripMenuItem
End Class
