Imports IntraSell_DLL
Imports IntraSell_EF

Public Class BuchungTests
    ''' <summary>
    ''' One booking of both lines: 5.50 net plus 20 % VAT of 1.10 gives 6.60, and 6.20 plus 1.24
    ''' gives 7.44.
    ''' </summary>
    Private Const Einmal = "100 1 1.0000 Post 1 Paket je Kg 4.000 5.5000 1.1000 6.6000 20.00|101 1 1.0000 GLS 1 Paket je Kg 4.000 6.2000 1.2400 7.4400 20.00"

    ''' <summary>
    ''' The booked lines of AN 2 and, after " / ", its sums.
    ''' </summary>
    Private Shared Function Gebucht() As String
        ' Only lines with Id 100 or more are read, in Idnr order.
        Return CStr(Sql("SELECT CONCAT(GROUP_CONCAT(CONCAT_WS(' ', Id, ArtNr, Stk, Bezeichnung, Preis_Netto, Mwst, Preis_Brutto, MwstSatz) ORDER BY Idnr SEPARATOR '|'), ' / '," &
                        "(SELECT CONCAT_WS(' ', Summe, SummeMwst, SummeBrutto) FROM buchVorgang)) FROM `buchVorgang-Artikel` WHERE Id >= 100"))
    End Function

    Private Shared Function Testberechnung(ausgabe As IO.TextWriter) As VersandKostenTool
        Neu("10, 2, 20")
        ' After one booking the sums are 40 + 5.5 + 6.2 = 51.7 net, 8 + 1.1 + 1.24 = 10.34 VAT and
        ' 62.04 gross.
        Sql("UPDATE buchVorgang SET Summe=40, SummeMwst=8, SummeBrutto=48")
        Artikel("1,'V','Versand',NULL,NULL,NULL,0,NULL,0", "10,'4711','Buch',30,20,5,2,10,24")
        Speichere(Regel("POST", "Post", 5.5D), Regel("GLS", "GLS", 6.2D, 0, 31.5D))
        Dim f = Hauptfenster()
        ' RequestCommandDirekt writes each command to the console, so the output is captured for
        ' the assertion and restored afterwards.
        Console.SetOut(ausgabe)
        f.TestberechnungÜbernahmeToolStripMenuItem.PerformClick()
        Console.SetOut(New IO.StreamWriter(Console.OpenStandardOutput()) With {.AutoFlush = True})
        Return f
    End Function

    <Fact>
    Public Sub MenuTestberechnung_ShowsAndBooksTheLines_SendsTheCommands()
        Dim ausgabe As New IO.StringWriter
        Dim f = Testberechnung(ausgabe)
        Assert.Equal("Post 1 Paket je Kg 4.000=5.50|GLS 1 Paket je Kg 4.000=6.20", Zeilen(f.ArtikelBindingSource.Cast(Of ArtikelVertriebskosten)))
        Assert.True(f.ButtonBerechnungÜbernehmen.Enabled)
        Assert.Equal(Einmal & " / 51.7000 10.3400 62.0400", Gebucht())
        Assert.Equal("REQ_VORGANG_UBERNAHME AN 2" & Environment.NewLine & "Update_Vorgang AN 2" & Environment.NewLine, ausgabe.ToString())
        f.txtFilterMethode.Text = "Post"
        ' A filter on Methode disables the Übernehmen button.
        Assert.False(f.ButtonBerechnungÜbernehmen.Enabled)
        f.DataGridViewRules.CurrentCell = f.DataGridViewRules.Rows(1).Cells("Notiz")
        f.TestberechnungÜbernahmeToolStripMenuItem.PerformClick()
        ' The re-run shows the two lines again. The trailing "|" comes from a last row with no
        ' Methode.
        Assert.Equal("Post 1 Paket je Kg 4.000|GLS 1 Paket je Kg 4.000|", String.Join("|", f.DataGridViewRules.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Methode").Value)))
        f.Close()
    End Sub

    <Fact>
    Public Sub MenuTestberechnung_CalculationFails_ShowsTheError_BooksNothing()
        Neu("10, 2, 20")
        Artikel("10,'4711','Buch',30,20,5,2,10,24")
        ' Without MaxVolumen on the rule, the calculation is expected to fail.
        Dim ohneMaxVolumen = Regel("POST", "Post", 5.5D) : ohneMaxVolumen.MaxVolumen = Nothing
        Speichere(ohneMaxVolumen)
        Dim f = Hauptfenster()
        ' The error message is expected as a dialog and closed.
        Dialog(Sub() f.TestberechnungÜbernahmeToolStripMenuItem.PerformClick(), AddressOf IstMeldung, Sub(m) m.Close())
        Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM `buchVorgang-Artikel` WHERE Id >= 100")))
        f.Close()
    End Sub

    <Fact>
    Public Sub BerechnungUebernehmen_BooksTheShownLinesOnceMore_AndCloses()
        Dim f = Testberechnung(New IO.StringWriter)
        f.ButtonBerechnungÜbernehmen.PerformClick()
        Assert.True(f.IsDisposed)
        ' A second booking adds both lines again, so the sums grow by 11.7 net, 2.34 VAT and 14.04
        ' gross to 63.4, 12.68 and 76.08.
        Assert.Equal(Einmal & "|" & Einmal & " / 63.4000 12.6800 76.0800", Gebucht())
    End Sub

    <Fact>
    Public Sub CalculateBruttoPreisMitMwSt_RateOfTheDestinationCountry()
        Neu()
        intrasell.Init(ConnString)
        Dim at = intrasell.preise.CalculateBruttoPreisMitMwSt(10.05D, 1, 1, "AT")
        Dim de = intrasell.preise.CalculateBruttoPreisMitMwSt(10.05D, 1, 1, "DE")
        ' AT: 10.05 × 20 % = 2.01. DE: 10.05 × 19 % = 1.9095, rounded away from zero to 1.91,
        ' giving 11.96 gross.
        Assert.Equal({10.05D, 2.01D, 12.06D, 20D}, {at.NettoPreis, at.Mwst, at.BruttoPreis, at.MwstSatz})
        Assert.Equal({10.05D, 1.91D, 11.96D, 19D}, {de.NettoPreis, de.Mwst, de.BruttoPreis, de.MwstSatz})
    End Sub
End Class
