<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VersandRegel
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VersandRegel))
    Me.txtDestination = New System.Windows.Forms.TextBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.txtGewichtVon = New System.Windows.Forms.TextBox()
    Me.txtGewichtBis = New System.Windows.Forms.TextBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.txtKundengruppe = New System.Windows.Forms.TextBox()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.txtVersandpreis = New System.Windows.Forms.TextBox()
    Me.btnSpeichern = New System.Windows.Forms.Button()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.lblMaxGurtmasse = New System.Windows.Forms.Label()
    Me.txtMaxGurtmasse = New System.Windows.Forms.TextBox()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.txtMethode = New System.Windows.Forms.TextBox()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.btnDelete = New System.Windows.Forms.Button()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.txtTyp = New System.Windows.Forms.TextBox()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.Suchkriterien = New System.Windows.Forms.GroupBox()
    Me.Label28 = New System.Windows.Forms.Label()
    Me.Label27 = New System.Windows.Forms.Label()
    Me.txtMinVolumen = New System.Windows.Forms.TextBox()
    Me.Label26 = New System.Windows.Forms.Label()
    Me.Label22 = New System.Windows.Forms.Label()
    Me.txtMinLaenge = New System.Windows.Forms.TextBox()
    Me.Label23 = New System.Windows.Forms.Label()
    Me.txtMaxVolumen = New System.Windows.Forms.TextBox()
    Me.Label24 = New System.Windows.Forms.Label()
    Me.Label21 = New System.Windows.Forms.Label()
    Me.Label20 = New System.Windows.Forms.Label()
    Me.Label19 = New System.Windows.Forms.Label()
    Me.txtMaxLaenge = New System.Windows.Forms.TextBox()
    Me.Label18 = New System.Windows.Forms.Label()
    Me.txtPLZVon = New System.Windows.Forms.TextBox()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.txtPLZBis = New System.Windows.Forms.TextBox()
    Me.Label16 = New System.Windows.Forms.Label()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.chkEigenesPaket = New System.Windows.Forms.CheckBox()
    Me.chkZuschlag = New System.Windows.Forms.CheckBox()
    Me.Label25 = New System.Windows.Forms.Label()
    Me.txtNotiz = New System.Windows.Forms.TextBox()
    Me.Label17 = New System.Windows.Forms.Label()
    Me.Label14 = New System.Windows.Forms.Label()
    Me.txtLaufzeit = New System.Windows.Forms.TextBox()
    Me.Label13 = New System.Windows.Forms.Label()
    Me.Label29 = New System.Windows.Forms.Label()
    Me.Label30 = New System.Windows.Forms.Label()
    Me.txtUmsatzVon = New System.Windows.Forms.TextBox()
    Me.Label31 = New System.Windows.Forms.Label()
    Me.txtUmsatzBis = New System.Windows.Forms.TextBox()
    Me.Label32 = New System.Windows.Forms.Label()
    Me.Suchkriterien.SuspendLayout
    Me.GroupBox1.SuspendLayout
    Me.SuspendLayout
    '
    'ButtonSchliessen
    '
    Me.ButtonSchliessen.Location = New System.Drawing.Point(1062, 1190)
    '
    'txtDestination
    '
    Me.txtDestination.BackColor = System.Drawing.Color.LemonChiffon
    Me.txtDestination.Location = New System.Drawing.Point(137, 25)
    Me.txtDestination.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
    Me.txtDestination.Name = "txtDestination"
    Me.txtDestination.Size = New System.Drawing.Size(404, 26)
    Me.txtDestination.TabIndex = 0
    '
    'Label1
    '
    Me.Label1.AutoSize = true
    Me.Label1.Location = New System.Drawing.Point(7, 30)
    Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(90, 20)
    Me.Label1.TabIndex = 1
    Me.Label1.Text = "Destination"
    '
    'Label2
    '
    Me.Label2.AutoSize = true
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label2.Location = New System.Drawing.Point(553, 30)
    Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(95, 13)
    Me.Label2.TabIndex = 2
    Me.Label2.Text = "z.Bsp. AT, DE, US"
    '
    'Label3
    '
    Me.Label3.AutoSize = true
    Me.Label3.Location = New System.Drawing.Point(7, 94)
    Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(67, 20)
    Me.Label3.TabIndex = 4
    Me.Label3.Text = "Gewicht"
    '
    'txtGewichtVon
    '
    Me.txtGewichtVon.BackColor = System.Drawing.Color.LemonChiffon
    Me.txtGewichtVon.Location = New System.Drawing.Point(137, 97)
    Me.txtGewichtVon.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
    Me.txtGewichtVon.Name = "txtGewichtVon"
    Me.txtGewichtVon.Size = New System.Drawing.Size(158, 26)
    Me.txtGewichtVon.TabIndex = 3
    '
    'txtGewichtBis
    '
    Me.txtGewichtBis.BackColor = System.Drawing.Color.LemonChiffon
    Me.txtGewichtBis.Location = New System.Drawing.Point(383, 97)
    Me.txtGewichtBis.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
    Me.txtGewichtBis.Name = "txtGewichtBis"
    Me.txtGewichtBis.Size = New System.Drawing.Size(158, 26)
    Me.txtGewichtBis.TabIndex = 4
    '
    'Label4
    '
    Me.Label4.AutoSize = true
    Me.Label4.Location = New System.Drawing.Point(7, 138)
    Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(72, 20)
    Me.Label4.TabIndex = 7
    Me.Label4.Text = "Preisliste"
    '
    'txtKundengruppe
    '
    Me.txtKundengruppe.Location = New System.Drawing.Point(137, 133)
    Me.txtKundengruppe.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
    Me.txtKundengruppe.Name = "txtKundengruppe"
    Me.txtKundengruppe.Size = New System.Drawing.Size(404, 26)
    Me.txtKundengruppe.TabIndex = 5
    '
    'Label5
    '
    Me.Label5.AutoSize = true
    Me.Label5.Location = New System.Drawing.Point(7, 118)
    Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(103, 20)
    Me.Label5.TabIndex = 9
    Me.Label5.Text = "Versandpreis"
    '
    'txtVersandpreis
    '
    Me.txtVersandpreis.BackColor = System.Drawing.Color.LemonChiffon
    Me.txtVersandpreis.Location = New System.Drawing.Point(137, 112)
    Me.txtVersandpreis.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
    Me.txtVersandpreis.Name = "txtVersandpreis"
    Me.txtVersandpreis.Size = New System.Drawing.Size(158, 26)
    Me.txtVersandpreis.TabIndex = 13
    '
    'btnSpeichern
    '
    Me.btnSpeichern.Location = New System.Drawing.Point(470, 690)
    Me.btnSpeichern.Name = "btnSpeichern"
    Me.btnSpeichern.Size = New System.Drawing.Size(181, 74)
    Me.btnSpeichern.TabIndex = 10
    Me.btnSpeichern.Text = "Speichern"
    Me.btnSpeichern.UseVisualStyleBackColor = true
    '
    'Label6
    '
    Me.Label6.AutoSize = true
    Me.Label6.Location = New System.Drawing.Point(326, 100)
    Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(29, 20)
    Me.Label6.TabIndex = 11
    Me.Label6.Text = "bis"
    '
    'lblMaxGurtmasse
    '
    Me.lblMaxGurtmasse.AutoSize = true
    Me.lblMaxGurtmasse.Location = New System.Drawing.Point(7, 174)
    Me.lblMaxGurtmasse.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.lblMaxGurtmasse.Name = "lblMaxGurtmasse"
    Me.lblMaxGurtmasse.Size = New System.Drawing.Size(106, 20)
    Me.lblMaxGurtmasse.TabIndex = 13
    Me.lblMaxGurtmasse.Text = "Max Gurtmaß"
    '
    'txtMaxGurtmasse
    '
    Me.txtMaxGurtmasse.BackColor = System.Drawing.Color.LemonChiffon
    Me.txtMaxGurtmasse.Location = New System.Drawing.Point(137, 169)
    Me.txtMaxGurtmasse.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
    Me.txtMaxGurtmasse.Name = "txtMaxGurtmasse"
    Me.txtMaxGurtmasse.Size = New System.Drawing.Size(158, 26)
    Me.txtMaxGurtmasse.TabIndex = 6
    '
    'Label7
    '
    Me.Label7.AutoSize = true
    Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label7.Location = New System.Drawing.Point(303, 174)
    Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(22, 13)
    Me.Label7.TabIndex = 14
    Me.Label7.Text = "Cm"
    '
    'Label8
    '
    Me.Label8.AutoSize = true
    Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label8.Location = New System.Drawing.Point(7, 67)
    Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(118, 13)
    Me.Label8.TabIndex = 16
    Me.Label8.Text = "Unternehmen/Methode"
    '
    'txtMethode
    '
    Me.txtMethode.Location = New System.Drawing.Point(137, 64)
    Me.txtMethode.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
    Me.txtMethode.Name = "txtMethode"
    Me.txtMethode.Size = New System.Drawing.Size(404, 26)
    Me.txtMethode.TabIndex = 12
    '
    'Label9
    '
    Me.Label9.AutoSize = true
    Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label9.Location = New System.Drawing.Point(553, 72)
    Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(251, 13)
    Me.Label9.TabIndex = 17
    Me.Label9.Text = "z.Bsp. Post, Post Expres, DHL, DHL Express,  GLS "
    '
    'btnDelete
    '
    Me.btnDelete.ForeColor = System.Drawing.Color.Red
    Me.btnDelete.Location = New System.Drawing.Point(283, 690)
    Me.btnDelete.Name = "btnDelete"
    Me.btnDelete.Size = New System.Drawing.Size(181, 74)
    Me.btnDelete.TabIndex = 95
    Me.btnDelete.Text = "Löschen"
    Me.btnDelete.UseVisualStyleBackColor = true
    '
    'Label10
    '
    Me.Label10.AutoSize = true
    Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label10.Location = New System.Drawing.Point(553, 143)
    Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(147, 13)
    Me.Label10.TabIndex = 96
    Me.Label10.Text = "Leer od. Spezifische Preisliste"
    '
    'Label11
    '
    Me.Label11.AutoSize = true
    Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label11.Location = New System.Drawing.Point(7, 31)
    Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(37, 20)
    Me.Label11.TabIndex = 98
    Me.Label11.Text = "Typ"
    '
    'txtTyp
    '
    Me.txtTyp.Location = New System.Drawing.Point(137, 28)
    Me.txtTyp.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
    Me.txtTyp.Name = "txtTyp"
    Me.txtTyp.Size = New System.Drawing.Size(404, 26)
    Me.txtTyp.TabIndex = 11
    '
    'Label12
    '
    Me.Label12.AutoSize = true
    Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label12.Location = New System.Drawing.Point(553, 36)
    Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(201, 26)
    Me.Label12.TabIndex = 99
    Me.Label12.Text = "z.Bsp. POST, GLS - je nach Typ werden "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Alternativen berechnet"
    '
    'Suchkriterien
    '
    Me.Suchkriterien.Controls.Add(Me.Label29)
    Me.Suchkriterien.Controls.Add(Me.Label30)
    Me.Suchkriterien.Controls.Add(Me.txtUmsatzVon)
    Me.Suchkriterien.Controls.Add(Me.Label31)
    Me.Suchkriterien.Controls.Add(Me.txtUmsatzBis)
    Me.Suchkriterien.Controls.Add(Me.Label32)
    Me.Suchkriterien.Controls.Add(Me.Label28)
    Me.Suchkriterien.Controls.Add(Me.Label27)
    Me.Suchkriterien.Controls.Add(Me.txtMinVolumen)
    Me.Suchkriterien.Controls.Add(Me.Label26)
    Me.Suchkriterien.Controls.Add(Me.Label22)
    Me.Suchkriterien.Controls.Add(Me.txtMinLaenge)
    Me.Suchkriterien.Controls.Add(Me.Label23)
    Me.Suchkriterien.Controls.Add(Me.txtMaxVolumen)
    Me.Suchkriterien.Controls.Add(Me.Label24)
    Me.Suchkriterien.Controls.Add(Me.Label21)
    Me.Suchkriterien.Controls.Add(Me.Label20)
    Me.Suchkriterien.Controls.Add(Me.Label19)
    Me.Suchkriterien.Controls.Add(Me.txtMaxLaenge)
    Me.Suchkriterien.Controls.Add(Me.Label18)
    Me.Suchkriterien.Controls.Add(Me.txtPLZVon)
    Me.Suchkriterien.Controls.Add(Me.Label15)
    Me.Suchkriterien.Controls.Add(Me.txtPLZBis)
    Me.Suchkriterien.Controls.Add(Me.Label16)
    Me.Suchkriterien.Controls.Add(Me.Label1)
    Me.Suchkriterien.Controls.Add(Me.txtDestination)
    Me.Suchkriterien.Controls.Add(Me.Label2)
    Me.Suchkriterien.Controls.Add(Me.txtGewichtVon)
    Me.Suchkriterien.Controls.Add(Me.Label10)
    Me.Suchkriterien.Controls.Add(Me.Label3)
    Me.Suchkriterien.Controls.Add(Me.txtGewichtBis)
    Me.Suchkriterien.Controls.Add(Me.txtKundengruppe)
    Me.Suchkriterien.Controls.Add(Me.Label4)
    Me.Suchkriterien.Controls.Add(Me.Label6)
    Me.Suchkriterien.Controls.Add(Me.txtMaxGurtmasse)
    Me.Suchkriterien.Controls.Add(Me.Label7)
    Me.Suchkriterien.Controls.Add(Me.lblMaxGurtmasse)
    Me.Suchkriterien.Location = New System.Drawing.Point(21, 59)
    Me.Suchkriterien.Name = "Suchkriterien"
    Me.Suchkriterien.Size = New System.Drawing.Size(776, 335)
    Me.Suchkriterien.TabIndex = 100
    Me.Suchkriterien.TabStop = false
    Me.Suchkriterien.Text = "Matchkriterien"
    '
    'Label28
    '
    Me.Label28.AutoSize = true
    Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label28.Location = New System.Drawing.Point(549, 252)
    Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label28.Name = "Label28"
    Me.Label28.Size = New System.Drawing.Size(27, 13)
    Me.Label28.TabIndex = 115
    Me.Label28.Text = "dm3"
    '
    'Label27
    '
    Me.Label27.AutoSize = true
    Me.Label27.Location = New System.Drawing.Point(333, 249)
    Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label27.Name = "Label27"
    Me.Label27.Size = New System.Drawing.Size(29, 20)
    Me.Label27.TabIndex = 114
    Me.Label27.Text = "bis"
    '
    'txtMinVolumen
    '
    Me.txtMinVolumen.BackColor = System.Drawing.Color.LemonChiffon
    Me.txtMinVolumen.Location = New System.Drawing.Point(137, 246)
    Me.txtMinVolumen.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
    Me.txtMinVolumen.Name = "txtMinVolumen"
    Me.txtMinVolumen.Size = New System.Drawing.Size(158, 26)
    Me.txtMinVolumen.TabIndex = 113
    '
    'Label26
    '
    Me.Label26.AutoSize = true
    Me.Label26.Location = New System.Drawing.Point(333, 215)
    Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label26.Name = "Label26"
    Me.Label26.Size = New System.Drawing.Size(29, 20)
    Me.Label26.TabIndex = 112
    Me.Label26.Text = "bis"
    '
    'Label22
    '
    Me.Label22.AutoSize = true
    Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label22.Location = New System.Drawing.Point(303, 215)
    Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label22.Name = "Label22"
    Me.Label22.Size = New System.Drawing.Size(22, 13)
    Me.Label22.TabIndex = 111
    Me.Label22.Text = "Cm"
    '
    'txtMinLaenge
    '
    Me.txtMinLaenge.BackColor = System.Drawing.Color.LemonChiffon
    Me.txtMinLaenge.Location = New System.Drawing.Point(137, 207)
    Me.txtMinLaenge.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
    Me.txtMinLaenge.Name = "txtMinLaenge"
    Me.txtMinLaenge.Size = New System.Drawing.Size(158, 26)
    Me.txtMinLaenge.TabIndex = 7
    '
    'Label23
    '
    Me.Label23.AutoSize = true
    Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label23.Location = New System.Drawing.Point(303, 249)
    Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label23.Name = "Label23"
    Me.Label23.Size = New System.Drawing.Size(27, 13)
    Me.Label23.TabIndex = 109
    Me.Label23.Text = "dm3"
    '
    'txtMaxVolumen
    '
    Me.txtMaxVolumen.BackColor = System.Drawing.Color.LemonChiffon
    Me.txtMaxVolumen.Location = New System.Drawing.Point(383, 249)
    Me.txtMaxVolumen.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
    Me.txtMaxVolumen.Name = "txtMaxVolumen"
    Me.txtMaxVolumen.Size = New System.Drawing.Size(158, 26)
    Me.txtMaxVolumen.TabIndex = 9
    '
    'Label24
    '
    Me.Label24.AutoSize = true
    Me.Label24.Location = New System.Drawing.Point(7, 246)
    Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label24.Name = "Label24"
    Me.Label24.Size = New System.Drawing.Size(72, 20)
    Me.Label24.TabIndex = 108
    Me.Label24.Text = "Volumen"
    '
    'Label21
    '
    Me.Label21.AutoSize = true
    Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label21.Location = New System.Drawing.Point(296, 105)
    Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label21.Name = "Label21"
    Me.Label21.Size = New System.Drawing.Size(20, 13)
    Me.Label21.TabIndex = 105
    Me.Label21.Text = "Kg"
    '
    'Label20
    '
    Me.Label20.AutoSize = true
    Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label20.Location = New System.Drawing.Point(549, 215)
    Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label20.Name = "Label20"
    Me.Label20.Size = New System.Drawing.Size(22, 13)
    Me.Label20.TabIndex = 104
    Me.Label20.Text = "Cm"
    '
    'Label19
    '
    Me.Label19.AutoSize = true
    Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label19.Location = New System.Drawing.Point(553, 69)
    Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label19.Name = "Label19"
    Me.Label19.Size = New System.Drawing.Size(146, 13)
    Me.Label19.TabIndex = 103
    Me.Label19.Text = "z.Bsp. PLZ Kanarische Inseln"
    '
    'txtMaxLaenge
    '
    Me.txtMaxLaenge.BackColor = System.Drawing.Color.LemonChiffon
    Me.txtMaxLaenge.Location = New System.Drawing.Point(383, 207)
    Me.txtMaxLaenge.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
    Me.txtMaxLaenge.Name = "txtMaxLaenge"
    Me.txtMaxLaenge.Size = New System.Drawing.Size(158, 26)
    Me.txtMaxLaenge.TabIndex = 8
    '
    'Label18
    '
    Me.Label18.AutoSize = true
    Me.Label18.Location = New System.Drawing.Point(7, 210)
    Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label18.Name = "Label18"
    Me.Label18.Size = New System.Drawing.Size(54, 20)
    Me.Label18.TabIndex = 102
    Me.Label18.Text = "Länge"
    '
    'txtPLZVon
    '
    Me.txtPLZVon.BackColor = System.Drawing.Color.FloralWhite
    Me.txtPLZVon.Location = New System.Drawing.Point(137, 61)
    Me.txtPLZVon.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
    Me.txtPLZVon.Name = "txtPLZVon"
    Me.txtPLZVon.Size = New System.Drawing.Size(158, 26)
    Me.txtPLZVon.TabIndex = 1
    '
    'Label15
    '
    Me.Label15.AutoSize = true
    Me.Label15.Location = New System.Drawing.Point(7, 58)
    Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(38, 20)
    Me.Label15.TabIndex = 99
    Me.Label15.Text = "PLZ"
    '
    'txtPLZBis
    '
    Me.txtPLZBis.BackColor = System.Drawing.Color.FloralWhite
    Me.txtPLZBis.Location = New System.Drawing.Point(383, 61)
    Me.txtPLZBis.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
    Me.txtPLZBis.Name = "txtPLZBis"
    Me.txtPLZBis.Size = New System.Drawing.Size(158, 26)
    Me.txtPLZBis.TabIndex = 2
    '
    'Label16
    '
    Me.Label16.AutoSize = true
    Me.Label16.Location = New System.Drawing.Point(326, 64)
    Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(29, 20)
    Me.Label16.TabIndex = 100
    Me.Label16.Text = "bis"
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.chkEigenesPaket)
    Me.GroupBox1.Controls.Add(Me.chkZuschlag)
    Me.GroupBox1.Controls.Add(Me.Label25)
    Me.GroupBox1.Controls.Add(Me.txtNotiz)
    Me.GroupBox1.Controls.Add(Me.Label17)
    Me.GroupBox1.Controls.Add(Me.Label14)
    Me.GroupBox1.Controls.Add(Me.txtLaufzeit)
    Me.GroupBox1.Controls.Add(Me.Label13)
    Me.GroupBox1.Controls.Add(Me.Label11)
    Me.GroupBox1.Controls.Add(Me.txtVersandpreis)
    Me.GroupBox1.Controls.Add(Me.Label12)
    Me.GroupBox1.Controls.Add(Me.Label5)
    Me.GroupBox1.Controls.Add(Me.txtMethode)
    Me.GroupBox1.Controls.Add(Me.txtTyp)
    Me.GroupBox1.Controls.Add(Me.Label8)
    Me.GroupBox1.Controls.Add(Me.Label9)
    Me.GroupBox1.Location = New System.Drawing.Point(21, 400)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(776, 284)
    Me.GroupBox1.TabIndex = 101
    Me.GroupBox1.TabStop = false
    Me.GroupBox1.Text = "Ergebnis"
    '
    'chkEigenesPaket
    '
    Me.chkEigenesPaket.AutoSize = true
    Me.chkEigenesPaket.Location = New System.Drawing.Point(262, 224)
    Me.chkEigenesPaket.Name = "chkEigenesPaket"
    Me.chkEigenesPaket.Size = New System.Drawing.Size(131, 24)
    Me.chkEigenesPaket.TabIndex = 107
    Me.chkEigenesPaket.Text = "Eigenes Paket"
    Me.chkEigenesPaket.UseVisualStyleBackColor = true
    '
    'chkZuschlag
    '
    Me.chkZuschlag.AutoSize = true
    Me.chkZuschlag.Location = New System.Drawing.Point(137, 224)
    Me.chkZuschlag.Name = "chkZuschlag"
    Me.chkZuschlag.Size = New System.Drawing.Size(93, 24)
    Me.chkZuschlag.TabIndex = 106
    Me.chkZuschlag.Text = "Zuschlag"
    Me.chkZuschlag.UseVisualStyleBackColor = true
    '
    'Label25
    '
    Me.Label25.AutoSize = true
    Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label25.Location = New System.Drawing.Point(310, 118)
    Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label25.Name = "Label25"
    Me.Label25.Size = New System.Drawing.Size(59, 13)
    Me.Label25.TabIndex = 105
    Me.Label25.Text = "Preis Netto"
    '
    'txtNotiz
    '
    Me.txtNotiz.BackColor = System.Drawing.SystemColors.Window
    Me.txtNotiz.Location = New System.Drawing.Point(137, 181)
    Me.txtNotiz.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
    Me.txtNotiz.Name = "txtNotiz"
    Me.txtNotiz.Size = New System.Drawing.Size(404, 26)
    Me.txtNotiz.TabIndex = 15
    '
    'Label17
    '
    Me.Label17.AutoSize = true
    Me.Label17.Location = New System.Drawing.Point(7, 187)
    Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(45, 20)
    Me.Label17.TabIndex = 104
    Me.Label17.Text = "Notiz"
    '
    'Label14
    '
    Me.Label14.AutoSize = true
    Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label14.Location = New System.Drawing.Point(310, 154)
    Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(45, 13)
    Me.Label14.TabIndex = 102
    Me.Label14.Text = "z.Bsp. 3"
    '
    'txtLaufzeit
    '
    Me.txtLaufzeit.BackColor = System.Drawing.Color.LemonChiffon
    Me.txtLaufzeit.Location = New System.Drawing.Point(137, 148)
    Me.txtLaufzeit.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
    Me.txtLaufzeit.Name = "txtLaufzeit"
    Me.txtLaufzeit.Size = New System.Drawing.Size(158, 26)
    Me.txtLaufzeit.TabIndex = 14
    '
    'Label13
    '
    Me.Label13.AutoSize = true
    Me.Label13.Location = New System.Drawing.Point(7, 154)
    Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(106, 20)
    Me.Label13.TabIndex = 101
    Me.Label13.Text = "Laufzeit Tage"
    '
    'Label29
    '
    Me.Label29.AutoSize = true
    Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label29.Location = New System.Drawing.Point(549, 289)
    Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label29.Name = "Label29"
    Me.Label29.Size = New System.Drawing.Size(13, 13)
    Me.Label29.TabIndex = 121
    Me.Label29.Text = "€"
    '
    'Label30
    '
    Me.Label30.AutoSize = true
    Me.Label30.Location = New System.Drawing.Point(333, 285)
    Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label30.Name = "Label30"
    Me.Label30.Size = New System.Drawing.Size(29, 20)
    Me.Label30.TabIndex = 120
    Me.Label30.Text = "bis"
    '
    'txtUmsatzVon
    '
    Me.txtUmsatzVon.BackColor = System.Drawing.Color.LemonChiffon
    Me.txtUmsatzVon.Location = New System.Drawing.Point(137, 282)
    Me.txtUmsatzVon.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
    Me.txtUmsatzVon.Name = "txtUmsatzVon"
    Me.txtUmsatzVon.Size = New System.Drawing.Size(158, 26)
    Me.txtUmsatzVon.TabIndex = 119
    '
    'Label31
    '
    Me.Label31.AutoSize = true
    Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label31.Location = New System.Drawing.Point(303, 287)
    Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label31.Name = "Label31"
    Me.Label31.Size = New System.Drawing.Size(13, 13)
    Me.Label31.TabIndex = 118
    Me.Label31.Text = "€"
    '
    'txtUmsatzBis
    '
    Me.txtUmsatzBis.BackColor = System.Drawing.Color.LemonChiffon
    Me.txtUmsatzBis.Location = New System.Drawing.Point(383, 285)
    Me.txtUmsatzBis.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
    Me.txtUmsatzBis.Name = "txtUmsatzBis"
    Me.txtUmsatzBis.Size = New System.Drawing.Size(158, 26)
    Me.txtUmsatzBis.TabIndex = 116
    '
    'Label32
    '
    Me.Label32.AutoSize = true
    Me.Label32.Location = New System.Drawing.Point(7, 282)
    Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
    Me.Label32.Name = "Label32"
    Me.Label32.Size = New System.Drawing.Size(117, 20)
    Me.Label32.TabIndex = 117
    Me.Label32.Text = "Umsatz (Netto)"
    '
    'VersandRegel
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(9!, 20!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(872, 795)
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.Suchkriterien)
    Me.Controls.Add(Me.btnDelete)
    Me.Controls.Add(Me.btnSpeichern)
    Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
    Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
    Me.Name = "VersandRegel"
    Me.Text = "Versandregel"
    Me.Controls.SetChildIndex(Me.btnSpeichern, 0)
    Me.Controls.SetChildIndex(Me.ButtonSchliessen, 0)
    Me.Controls.SetChildIndex(Me.btnDelete, 0)
    Me.Controls.SetChildIndex(Me.Suchkriterien, 0)
    Me.Controls.SetChildIndex(Me.GroupBox1, 0)
    Me.Suchkriterien.ResumeLayout(false)
    Me.Suchkriterien.PerformLayout
    Me.GroupBox1.ResumeLayout(false)
    Me.GroupBox1.PerformLayout
    Me.ResumeLayout(false)
    Me.PerformLayout

End Sub

  Friend WithEvents txtDestination As TextBox
  Friend WithEvents Label1 As Label
  Friend WithEvents Label2 As Label
  Friend WithEvents Label3 As Label
  Friend WithEvents txtGewichtVon As TextBox
  Friend WithEvents txtGewichtBis As TextBox
  Friend WithEvents Label4 As Label
  Friend WithEvents txtKundengruppe As TextBox
  Friend WithEvents Label5 As Label
  Friend WithEvents txtVersandpreis As TextBox
  Friend WithEvents btnSpeichern As Button
  Friend WithEvents Label6 As Label
  Friend WithEvents lblMaxGurtmasse As Label
  Friend WithEvents txtMaxGurtmasse As TextBox
  Friend WithEvents Label7 As Label
  Friend WithEvents Label8 As Label
  Friend WithEvents txtMethode As TextBox
  Friend WithEvents Label9 As Label
  Friend WithEvents btnDelete As Button
  Friend WithEvents Label10 As Label
  Friend WithEvents Label11 As Label
  Friend WithEvents txtTyp As TextBox
  Friend WithEvents Label12 As Label
  Friend WithEvents Suchkriterien As GroupBox
  Friend WithEvents GroupBox1 As GroupBox
  Friend WithEvents txtLaufzeit As TextBox
  Friend WithEvents Label13 As Label
  Friend WithEvents Label14 As Label
  Friend WithEvents txtPLZVon As TextBox
  Friend WithEvents Label15 As Label
  Friend WithEvents txtPLZBis As TextBox
  Friend WithEvents Label16 As Label
  Friend WithEvents txtNotiz As TextBox
  Friend WithEvents Label17 As Label
  Friend WithEvents txtMaxLaenge As TextBox
  Friend WithEvents Label18 As Label
  Friend WithEvents Label19 As Label
  Friend WithEvents Label20 As Label
  Friend WithEvents Label21 As Label
  Friend WithEvents Label23 As Label
  Friend WithEvents txtMaxVolumen As TextBox
  Friend WithEvents Label24 As Label
  Friend WithEvents Label25 As Label
  Friend WithEvents Label26 As Label
  Friend WithEvents Label22 As Label
  Friend WithEvents txtMinLaenge As TextBox
  Friend WithEvents Label27 As Label
  Friend WithEvents txtMinVolumen As TextBox
  Friend WithEvents Label28 As Label
  Friend WithEvents chkEigenesPaket As CheckBox
  Friend WithEvents chkZuschlag As CheckBox
  Friend WithEvents Label29 As Label
  Friend WithEvents Label30 As Label
  Friend WithEvents txtUmsatzVon As TextBox
  Friend WithEvents Label31 As Label
  Friend WithEvents txtUmsatzBis As TextBox
  Friend WithEvents Label32 As Label
End Class
