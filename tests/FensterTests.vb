Imports System.IO
Imports System.Reflection

Public Class FensterTests
    ''' <summary>
    ''' Counts the shipping-rule rows that match a raw SQL condition. Passing "1" makes the clause
    ''' WHERE 1, which counts every row.
    ''' </summary>
    Private Shared Function Anzahl(bedingung As String) As Integer
        Return CInt(Sql("SELECT COUNT(*) FROM `grArtikel-Vertriebskosten` WHERE " & bedingung))
    End Function

    ''' <summary>
    ''' Fills the rule dialog's text boxes the way a user would. Type POST, weight 0 to 30 and
    ''' maximum volume 1000 match the defaults of Regel.
    ''' </summary>
    Private Shared Sub Fuelle(r As VersandRegel, destination As String, methode As String, preis As String)
        r.txtDestination.Text = destination : r.txtMethode.Text = methode : r.txtVersandpreis.Text = preis
        r.txtTyp.Text = "POST" : r.txtGewichtVon.Text = "0" : r.txtGewichtBis.Text = "30" : r.txtMaxVolumen.Text = "1000"
    End Sub

    <Fact>
    Public Sub Grid_ListsAllRules_FiltersNarrowAsYouType()
        ' Neu empties the rules table first, so every count below is exact.
        Neu()
        Dim gls = Regel("GLS", "GLS Paket", 6) : gls.Destination = "DE" : gls.Kundengruppe = "2a"
        Speichere(Regel("POST", "Post Paket", 5), gls, Regel("POST", "Post Express", 9))
        Dim f = Hauptfenster()
        ' The grid's row count is one more than the number of rules, so one is subtracted. The
        ' empty filters show all three stored rules.
        Assert.Equal(3, f.DataGridViewRules.Rows.Count - 1)
        ' "Post" matches "Post Paket" and "Post Express" but not "GLS Paket", so three rows become
        ' two. The filter applies on each text change, with no button.
        f.txtFilterMethode.Text = "Post"
        Assert.Equal(2, f.DataGridViewRules.Rows.Count - 1)
        f.txtFilterMethode.Text = ""
        ' Only the GLS rule has customer group 2a, and the test expects it on the first row.
        f.txtFilterKundengruppe.Text = "2a"
        Assert.Equal("GLS Paket", f.DataGridViewRules.Rows(0).Cells("Methode").Value)
        ' The filters combine: the GLS rule is for DE only, so adding destination AT leaves no
        ' rows.
        f.txtFilterDestination.Text = "AT"
        Assert.Equal(0, f.DataGridViewRules.Rows.Count - 1)
        f.Close()
    End Sub

    <Fact>
    Public Sub NeueRegel_SpeichernInsertsTheRule()
        Neu()
        Dim f = Hauptfenster()
        ' The click opens the rule dialog modally, and Dialog fills and saves it from a timer
        ' while the modal loop runs.
        Dialog(Sub() f.btnNeueRegel.PerformClick(), Function(d) TypeOf d Is VersandRegel,
               Sub(d)
                   Fuelle(d, "AT", "Neu", "4")
                   DirectCast(d, VersandRegel).btnSpeichern.PerformClick()
               End Sub)
        ' The text "4" is stored as FixeKosten 4, and GewichtBis 30 comes from Fuelle.
        Assert.Equal(1, Anzahl("Methode='Neu' AND Destination='AT' AND FixeKosten=4 AND GewichtBis=30"))
        Assert.Equal(1, f.DataGridViewRules.Rows.Count - 1)
        f.Close()
    End Sub

    ''' <summary>
    ''' Simulates a user double-clicking a row header. OnMouseDoubleClick is protected, so it is
    ''' called through reflection.
    ''' </summary>
    Private Shared Sub Doppelklick(f As VersandKostenTool, zeile As Integer, handlung As Action(Of VersandRegel))
        Dim grid = f.DataGridViewRules
        Dim ereignis = GetType(DataGridView).GetMethod("OnMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' The point is halfway down the row and halfway across the header column. For example, a
        ' row top of 30 and a template height of 22 give y = 30 + 11 = 41.
        Dim y = grid.GetRowDisplayRectangle(zeile, False).Top + grid.RowTemplate.Height \ 2
        Dim maus As New MouseEventArgs(MouseButtons.Left, 2, grid.RowHeadersWidth \ 2, y, 0)
        Dialog(Sub() ereignis.Invoke(grid, {maus}), Function(d) TypeOf d Is VersandRegel, Sub(d) handlung(d))
    End Sub

    <Fact>
    Public Sub DoubleClickOnRowHeader_OpensTheRule_SpeichernUpdates_LoeschenDeletes()
        Neu()
        Speichere(Regel("POST", "Post", 5), Regel("GLS", "GLS", 6))
        Dim f = Hauptfenster()
        ' Row 1 holds the second stored rule, GLS.
        Doppelklick(f, 1, Sub(r)
                              Assert.Equal("GLS", r.txtMethode.Text)
                              r.txtMethode.Text = "GLS Neu"
                              r.btnSpeichern.PerformClick()
                          End Sub)
        ' Type and costs are unchanged and the total stays 2, so saving an opened rule updates it
        ' in place.
        Assert.Equal(1, Anzahl("Methode='GLS Neu' AND Typ='GLS' AND FixeKosten=6"))
        Assert.Equal(2, Anzahl("1"))
        ' Deleting the first row's rule removes it from the database and from the grid.
        Doppelklick(f, 0, Sub(r) r.btnDelete.PerformClick())
        Assert.Equal(0, Anzahl("Methode='Post'"))
        Assert.Equal(1, f.DataGridViewRules.Rows.Count - 1)
        f.Close()
    End Sub

    <Fact>
    Public Sub EmptyVersandpreis_ShowsTheError_DialogStaysOpen()
        Neu()
        Dim f = Hauptfenster()
        Dim meldung As String = Nothing
        ' The empty price must raise a message box while the dialog stays open. A second, nested
        ' Dialog catches the message box with IstMeldung.
        Dialog(Sub() f.btnNeueRegel.PerformClick(), Function(d) TypeOf d Is VersandRegel,
               Sub(d)
                   Fuelle(d, "AT", "Ohne Preis", "")
                   Dialog(Sub() DirectCast(d, VersandRegel).btnSpeichern.PerformClick(), AddressOf IstMeldung,
                          Sub(m)
                              meldung = m.Text
                              m.Close()
                          End Sub)
                   ' After the message is closed, the rule dialog is still visible, so it can be
                   ' corrected and saved.
                   Assert.True(d.Visible)
                   DirectCast(d, VersandRegel).txtVersandpreis.Text = "6.80"
                   DirectCast(d, VersandRegel).btnSpeichern.PerformClick()
               End Sub)
        ' The message box caption is checked.
        Assert.Equal("Versandregel", meldung)
        ' Only one row exists, so the failed save inserted nothing.
        Assert.Equal(1, Anzahl("1"))
        Assert.Equal(1, Anzahl("Methode='Ohne Preis' AND FixeKosten=6.8 AND Typ='POST'"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Speichern_ButtonAndNavigator_StoreGridEdits()
        Neu()
        Speichere(Regel("POST", "Post", 5))
        Dim f = Hauptfenster()
        ' The edit is made directly in a grid cell, so it reaches the database only through the
        ' save buttons.
        f.DataGridViewRules.Rows(0).Cells("FixeKosten").Value = 7.5D
        f.ButtonSpeichern.PerformClick()
        Assert.Equal(1, Anzahl("FixeKosten=7.5"))
        f.DataGridViewRules.Rows(0).Cells("Notiz").Value = "über Navigator"
        f.SaveToolStripButton.PerformClick()
        Assert.Equal(1, Anzahl("Notiz='über Navigator'"))
        ' Row 1 is the grid's extra line after the single rule. Saving with the cursor there must
        ' leave the existing rule intact.
        f.DataGridViewRules.CurrentCell = f.DataGridViewRules.Rows(1).Cells("Notiz")
        f.ButtonSpeichern.PerformClick()
        Assert.Equal("Post", f.DataGridViewRules.Rows(0).Cells("Methode").Value)
        f.Close()
    End Sub

    <Fact>
    Public Sub ExcelImportieren_ReadsTheChosenFile()
        Neu()
        Dim f = Hauptfenster()
        ' The file dialog is found by its title. The path is typed into its editable combo box
        ' before Open is clicked.
        Dialog(Sub() f.ButtonExcelImportieren.PerformClick(), Function(d) d.Text = "Open",
               Sub(d)
                   d.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Datei("regeln.xlsx")
                   d.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
               End Sub)
        Assert.Equal(2, f.DataGridViewRules.Rows.Count - 1)
        ' The two imported rules are in the grid and the database.
        Assert.Equal(1, Anzahl("Methode='GLS Import' AND UmsatzBis=5"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Hilfe_OpensTheHelpPage()
        ' The BROWSER variable points to a shell script that copies the page it receives to
        ' geoeffnet, so the test can read which page was opened. The copy is deleted first so that
        ' an earlier run cannot pass the check.
        Dim geoeffnet = Path.Combine(Path.GetTempPath(), "hilfe-geoeffnet.html")
        File.Delete(geoeffnet)
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Dim browser = Path.Combine(Path.GetTempPath(), "browser.sh")
        File.WriteAllText(browser, "#!/bin/sh" & vbLf & "cp ""$1"" " & geoeffnet & vbLf)
        Process.Start("chmod", "+x " & browser).WaitForExit()
        Environment.SetEnvironmentVariable("BROWSER", browser)
        Dim f = Hauptfenster()
        f.ButtonHilfe.PerformClick()
        ' The page may open asynchronously. The loop polls at most 50 × 100 ms = 5 s.
        For i = 1 To 50
            If File.Exists(geoeffnet) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Contains("Versandkosten Tool", File.ReadAllText(geoeffnet))
        f.Close()
    End Sub

    <Fact>
    Public Sub Schliessen_ClosesEachWindow()
        Neu()
        Dim f = Hauptfenster()
        ' ButtonSchliessen must end the rule dialog's modal loop, otherwise Dialog would not
        ' return.
        Dialog(Sub() f.btnNeueRegel.PerformClick(), Function(d) TypeOf d Is VersandRegel, Sub(d) DirectCast(d, VersandRegel).ButtonSchliessen.PerformClick())
        Dim api As New API
        api.Show()
        api.ButtonSchliessen.PerformClick()
        ' The API window is shown without a modal loop, so closing it disposes it.
        Assert.True(api.IsDisposed)
        f.ButtonSchliessen.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub
End Class
