' Computes shipping cost lines for an order from the ArtikelVertriebskosten rule table, then
' merges them per carrier type, prices them with tax and can write them back to the order.
' BerechneVersandKosten loads the order and passes it to BerechneVersandKostenInt. That method
' filters rules by country, postal code and customer group, then adds own-parcel, surcharge,
' weight-parcel and turnover lines for each carrier type. All these methods share the module-level
' context, which BerechneVersandKosten replaces on every call. BerechnungUebernehmen inserts the
' lines as order items and triggers an order update, while BerechnungUebernehmenFuerMagento only
' converts the list's costs to gross amounts in place.
Imports System.Data.Entity
Imports IntraSell_DLL
Imports IntraSell_EF
Imports IntraSell_MQTT
Imports IntraSell_Net_Base
Imports MySql.Data.MySqlClient

Public Module ModuleVersand
    ''' <summary>
    ''' Settings and the connection string are read once, when the module is first used; every
    ''' context and MySQL connection below uses this string.
    ''' </summary>
    Dim settings As New ClassSettings
    Dim connString As String = settings.Read("intrasell_daten_2_ConnectionString")
    ''' <summary>
    ''' Shared by every method here except ConvertToVorgang. Methods that do not replace it work on
    ''' whichever instance the last BerechneVersandKosten call created.
    ''' </summary>
    Dim context As New IntraSellContext(connString)
    ''' <summary>
    ''' Upper weight for one parcel when a combined weight has to be split because no single rule
    ''' covers it.
    ''' </summary>
    Private Const MAX_PARCEL_WEIGHT As Decimal = 30
    Public Function BerechneVersandKosten(typ As String, nummer As Integer) As List(Of ArtikelVertriebskosten)
        ' A fresh context makes rules and order come from the current database state, not from
        ' entities cached by an earlier call.
        context = New IntraSellContext(connString)
        Dim vorgang As Vorgang = VorgangRepository.LadeVorgang(context, typ, nummer)
        Return BerechneVersandKostenInt(vorgang)
    End Function

    ''' <summary>
    ''' Needs either a delivery address or a customer, each with a country. The passed order is
    ''' changed, because set components are appended to its Positionen. The returned list holds the
    ''' lines of all carrier types together.
    ''' </summary>
    Public Function BerechneVersandKostenInt(vorgang As Vorgang) As List(Of ArtikelVertriebskosten)
        ' This default is always overwritten by one of the two branches.
        Dim ziel_Land As String = "AT"
        If Not IsNothing(vorgang.Lieferadresse) Then
            ziel_Land = vorgang.Lieferadresse.Land.Iso2
        Else
            ziel_Land = vorgang.Kunde.Land.Iso2
        End If

        ' The postal code follows the same source as the country: the delivery address if present,
        ' otherwise the customer.
        Dim plz As String = Nothing
        If Not IsNothing(vorgang.Lieferadresse) Then
            plz = vorgang.Lieferadresse.PLZ
        Else
            plz = vorgang.Kunde.PLZ
        End If

        ' The group is the Preisliste of the customer's first setting; it stays empty when there
        ' is no customer or no setting.
        Dim kunde_Gruppe As String = ""
        If Not IsNothing(vorgang.Kunde) Then
            If vorgang.Kunde.Settings.Count > 0 Then
                If vorgang.Kunde.Settings.Any Then
                    kunde_Gruppe = vorgang.Kunde.Settings.FirstOrDefault.Preisliste
                End If
            End If
        End If
        ' A null group is made empty because Kundengruppe.Contains below would throw on a null
        ' argument. An empty group matches every rule, since any string contains "".
        If kunde_Gruppe Is Nothing Then
            kunde_Gruppe = ""
        End If
        ' Loads the whole rule table and filters in memory. Destination is a substring match, so
        ' one rule can list several codes. The postal range is compared as strings, e.g. "4020"
        ' lies between "4000" and "4999". An empty PlzVon means no postal restriction.
        Dim alleVk = context.ArtikelVertriebskosten.ToList.
            Where(Function(v) (Not v.Destination Is Nothing AndAlso v.Destination.Contains(ziel_Land)) AndAlso
            (v.PlzVon Is Nothing OrElse String.IsNullOrEmpty(v.PlzVon) OrElse (plz >= v.PlzVon AndAlso plz <= v.PlzBis)) AndAlso
            (v.Kundengruppe Is Nothing OrElse v.Kundengruppe.Contains(kunde_Gruppe) OrElse v.Kundengruppe = "" OrElse v.Kundengruppe = "*")).ToList

        ' Set articles are expanded into their components. Each component quantity is the set
        ' quantity times the component count, e.g. 2 sets of 3 give Stk 6.
        Dim vorgangsArtikel As New List(Of VorgangArtikel)
        For Each pos In vorgang.Positionen
            Dim artikel As Artikel = ArtikelRepository.LadeArtikel(context, pos.ArtNr)
            If Not artikel Is Nothing AndAlso Not artikel.Sets Is Nothing AndAlso artikel.Sets.Count > 0 Then
                For Each ar In pos.Artikel.Sets
                    Dim va As New VorgangArtikel
                    va.ArtNr = ar.UnterArtNr
                    va.Artikel = ArtikelRepository.LadeArtikel(context, ar.UnterArtNr)
                    va.Stk = pos.Stk * ar.Stk
                    vorgangsArtikel.Add(va)
                Next
            End If
        Next
        ' The set positions stay in the list next to their components. Both are therefore weighed
        ' below if both carry a weight.
        vorgang.Positionen.AddRange(vorgangsArtikel)

        ' Distinct carrier types among the matching rules; each is priced separately below.
        Dim alleVers As New List(Of String)
        For Each vk In alleVk
            If Not alleVers.Contains(vk.Typ) Then
                alleVers.Add(vk.Typ)
            End If
        Next
        Dim versandKosten As New List(Of ArtikelVertriebskosten)
        'Überprüfen ob Paketdienst überhaupt dieses Land beliefert
        If alleVers.Count = 0 Then
            ' The error is returned as a rule object carrying only the Methode text, with no cost
            ' set.
            Dim VKFehler = New ArtikelVertriebskosten
            VKFehler.Methode = $"Kein Versand mit Destination {ziel_Land} und Kundengruppe {kunde_Gruppe} möglich!"
            versandKosten.Add(VKFehler)
            Return versandKosten
        End If
        ' Weight and volume totals restart for each carrier type, but versandKosten collects the
        ' lines of all types.
        For Each vers In alleVers
            Dim gesamtGewicht As Decimal = 0
            Dim gesamtVolumen As Decimal = 0
            Dim paketVk = alleVk.Where(Function(vk) vk.Typ = vers).ToList
            For Each pos In vorgang.Positionen
                ' Positions without a loaded article add nothing, neither weight nor volume.
                If Not pos.Artikel Is Nothing Then
                    Dim volumen As Decimal?
                    ' Only articles with length, width and height take the own-parcel and
                    ' surcharge path. Others only add their weight, in the outer Else.
                    Dim isPaket As Boolean? = pos.Artikel.L > 0 AndAlso pos.Artikel.B > 0
                    Dim istExtraPaket As Boolean? = pos.Artikel.H > 0 AndAlso isPaket
                    If istExtraPaket Then
                        ' Length plus girth, e.g. 100×40×30 gives 100 + 2×70 = 240. The volume is
                        ' 120000, which divided by 1000 gives 120.
                        Dim artMasse As Decimal? = pos.Artikel.L + 2 * (pos.Artikel.B + pos.Artikel.H)
                        volumen = pos.Artikel.L * pos.Artikel.B * pos.Artikel.H
                        Dim volumenInLiter As Decimal? = volumen / 1000
                        Dim gewicht As Decimal? = pos.Artikel.Gewicht
                        ' For own-parcel matching, the weight is one piece, or a full parcel once
                        ' the quantity reaches MaximalStkJePaket. E.g. weight 4, maximum 5 and Stk
                        ' 7 give 20.
                        If pos.Artikel.MaximalStkJePaket > 0 AndAlso pos.Stk >= pos.Artikel.MaximalStkJePaket Then
                            gewicht = pos.Artikel.MaximalStkJePaket * pos.Artikel.Gewicht
                        End If
                        ' A rule qualifies as an own parcel if it fits the girth, length, volume
                        ' and weight ranges and is marked EigenesPaket. The position must also
                        ' reach its maximum per parcel or have "°" in its Bezeichnung. The list is
                        ' sorted so First is the cheapest.
                        Dim weightVk = paketVk.Where(
                            Function(v) v.MaxGurtMass >= artMasse And (v.MinLaenge <= pos.Artikel.L Or v.MinLaenge Is Nothing) And v.MaxLaenge >= pos.Artikel.L And
                            (v.MinVolumen <= volumenInLiter Or v.MinVolumen Is Nothing) And v.MaxVolumen >= volumenInLiter And
                            (v.GewichtVon <= gewicht And gewicht <= v.GewichtBis) And
                            ((pos.Artikel.MaximalStkJePaket > 0 And pos.Stk >= pos.Artikel.MaximalStkJePaket) Or pos.Artikel.Bezeichnung.Contains("°")) And
                            v.EigenesPaket
                        ).OrderBy(Function(v) v.FixeKosten).ToList
                        If weightVk.Any Then
                            ' Without a maximum per parcel, each piece gets its own parcel, e.g.
                            ' Stk 3 gives 3 lines.
                            Dim paketanzahl = Convert.ToInt32(pos.Stk)
                            If pos.Artikel.MaximalStkJePaket > 0 Then
                                ' This gives one parcel per started MaximalStkJePaket. For
                                ' example, Stk 12 with a maximum of 5 gives 3, and Stk 10
                                ' gives 2.
                                paketanzahl = CInt(Math.Ceiling(pos.Stk / pos.Artikel.MaximalStkJePaket.Value))
                            End If
                            For i = 1 To paketanzahl
                                ' Copy keeps the rule entity unchanged while Methode is extended
                                ' with the article's EAN.
                                Dim bestVk = weightVk.First.Copy
                                bestVk.Methode &= " 1 Paket für Artikel " & pos.Artikel.EAN
                                versandKosten.Add(bestVk)
                            Next
                            ' An extra insurance line for three articles and four customer group
                            ' codes. A type containing "post" costs 0.3% of the gross price per
                            ' piece, e.g. 1000 × 3 / 1000 = 3, which gives 6 for Stk 2. A type
                            ' containing "gls" costs a flat 4.20 per piece; it is checked second,
                            ' so it wins if both texts match.
                            If pos.Artikel.EAN = "S350" OrElse pos.Artikel.EAN = "S390" OrElse pos.Artikel.EAN = "S400" Then
                                If kunde_Gruppe.Contains("2a") OrElse kunde_Gruppe.Contains("2b") OrElse kunde_Gruppe.Contains("2c") OrElse kunde_Gruppe.Contains("4c") Then
                                    Dim versicherungskosten As Decimal = 0
                                    If vers?.ToLower.Contains("post") Then
                                        versicherungskosten = pos.Artikel.PreisBrutto * 3 / 1000
                                    End If
                                    If vers?.ToLower.Contains("gls") Then
                                        versicherungskosten = 4.2D
                                    End If
                                    versicherungskosten = pos.Stk * versicherungskosten
                                    If versicherungskosten > 0 Then
                                        Dim bestVk = weightVk.First.Copy
                                        bestVk.Methode &= " 1 höhere Versicherung für Artikel " & pos.Artikel.EAN
                                        ' The insurance line reuses the cheapest own-parcel rule,
                                        ' but with its cost replaced by the insurance amount.
                                        bestVk.FixeKosten = versicherungskosten
                                        versandKosten.Add(bestVk)
                                    End If
                                End If

                            End If
                        Else
                            ' Without an own-parcel rule, the article joins the combined weight
                            ' and volume that are priced after the position loop.
                            If pos.Artikel.Gewicht <> 0 Then
                                gesamtGewicht += pos.Stk * pos.Artikel.Gewicht
                            End If
                            gesamtVolumen += pos.Stk * volumenInLiter
                            ' Long or bulky items may add a surcharge rule. It is chosen by length
                            ' and volume only, and the cheapest one is taken.
                            Dim zuschlagLaenge = paketVk.Where(
                                Function(v) (v.MinLaenge <= pos.Artikel.L Or v.MinLaenge Is Nothing) And v.MaxLaenge >= pos.Artikel.L And
                                (v.MinVolumen <= volumenInLiter Or v.MinVolumen Is Nothing) And v.MaxVolumen >= volumenInLiter And
                                v.Zuschlag
                            ).OrderBy(Function(v) v.FixeKosten).ToList
                            If zuschlagLaenge.Any Then
                                Dim zuschlagVk = zuschlagLaenge.First.Copy
                                ' A surcharge rule is added at most once, by TKId, across the
                                ' whole result, so several long articles give one surcharge line.
                                Dim vorhanden = versandKosten.Where(Function(x) x.TKId = zuschlagVk.TKId)
                                If Not vorhanden.Any Then
                                    zuschlagVk.Methode &= " 1 Zuschlag für Artikel " & pos.Artikel.EAN & " wegen Überlänge " & pos.Artikel.L
                                    versandKosten.Add(zuschlagVk)
                                End If
                            End If
                        End If
                    Else
                        ' Articles without full dimensions add their weight but no volume.
                        If pos.Artikel.Gewicht <> 0 Then
                            gesamtGewicht += pos.Stk * pos.Artikel.Gewicht
                        End If
                    End If
                End If
            Next
            ' First tries one parcel for the whole combined weight, with the total volume below
            ' MaxVolumen and no length or surcharge rule. On success the weight becomes 0, which
            ' skips the splitting steps.
            If gesamtGewicht > 0 Then
                Dim paketGew = paketVk.Where(
                    Function(v) v.GewichtVon <= gesamtGewicht And gesamtGewicht <= v.GewichtBis And gesamtVolumen < v.MaxVolumen And
                    v.MinLaenge Is Nothing And (Not v.Zuschlag Or v.Zuschlag Is Nothing)
                ).OrderBy(Function(v) v.FixeKosten).ToList
                If paketGew.Any Then
                    Dim bestVk = paketGew.First.Copy
                    bestVk.Methode &= " 1 Paket je Kg " & Math.Round(gesamtGewicht, 3)
                    versandKosten.Add(bestVk)
                    gesamtGewicht = 0
                End If
            End If
            ' Otherwise, 30 kg parcels are split off, e.g. 75 kg gives two maximum parcels and
            ' leaves 15. Exactly 60 loops once and leaves 30, which is then priced as a normal
            ' parcel. The weight is reduced even when no maximum-weight rule exists.
            While gesamtGewicht - MAX_PARCEL_WEIGHT > 0
                Dim maxGewVk = paketVk.Where(
                Function(v) v.GewichtVon <= MAX_PARCEL_WEIGHT And MAX_PARCEL_WEIGHT <= v.GewichtBis And
                v.MinLaenge Is Nothing And (Not v.Zuschlag Or v.Zuschlag Is Nothing)
                ).OrderBy(Function(v) v.FixeKosten).ToList
                If maxGewVk.Any Then
                    Dim bestVk = maxGewVk.First.Copy
                    bestVk.Methode &= " 1 Paket je Max Kg " & MAX_PARCEL_WEIGHT
                    versandKosten.Add(bestVk)
                End If
                gesamtGewicht -= MAX_PARCEL_WEIGHT
            End While
            ' The remainder after splitting is priced by its own weight band, without the volume
            ' check used for the combined parcel.
            If gesamtGewicht > 0 Then
                Dim pakWeight = paketVk.Where(
                    Function(v) v.GewichtVon <= gesamtGewicht And gesamtGewicht <= v.GewichtBis And
                    v.MinLaenge Is Nothing And (Not v.Zuschlag Or v.Zuschlag Is Nothing)
                ).OrderBy(Function(v) v.FixeKosten).ToList
                If pakWeight.Any Then
                    Dim bestVk = pakWeight.First.Copy
                    bestVk.Methode &= " 1 Paket je Kg " & Math.Round(gesamtGewicht, 3)
                    versandKosten.Add(bestVk)
                End If
            End If
            ' Turnover is the order sum if set. Otherwise it is Preis_Netto × Stk over all
            ' positions, including the appended set components.
            Dim betrag = vorgang.Summe
            If Not betrag.HasValue Then
                betrag = 0
                vorgang.Positionen.ForEach(Sub(p) betrag += p.Preis_Netto * p.Stk)
            End If
            If betrag > 0 Then
                ' A turnover-based surcharge applies when UmsatzVon ≤ turnover < UmsatzBis; either
                ' bound may be open. The rule must have no positive weight bounds, be a Zuschlag
                ' and not an own parcel.
                Dim allUmsatz = paketVk.Where(
                Function(v) (betrag >= v.UmsatzVon Or v.UmsatzVon Is Nothing) And
                (betrag < v.UmsatzBis Or v.UmsatzBis Is Nothing) And
                (v.GewichtVon Is Nothing OrElse v.GewichtVon <= 0) And
                (v.GewichtBis Is Nothing OrElse v.GewichtBis <= 0) And
                v.Zuschlag And Not v.EigenesPaket
                ).OrderBy(Function(v) v.FixeKosten).ToList
                If allUmsatz.Any Then
                    Dim bestVk = allUmsatz.First.Copy
                    versandKosten.Add(bestVk)
                End If
            End If
            ' The result list is shared across types, so this line is added only while no type so
            ' far has produced any line. The weight shown is the remainder after splitting.
            If versandKosten.Count = 0 Then
                Dim KeinVersand = New ArtikelVertriebskosten
                KeinVersand.Methode = $"Kein Versand für Methode {vers} mit Destination {ziel_Land} und Gewicht {gesamtGewicht} möglich!"
                versandKosten.Add(KeinVersand)
            End If
        Next
        Return versandKosten
    End Function

    ''' <summary>
    ''' Merges lines into one entry per Typ, in order of first appearance. Costs are summed and
    ''' Methode texts are joined line by line. Destination and Laufzeit come from the first line of
    ''' each type.
    ''' </summary>
    Public Function AlternativeVersandkostenGruppieren(detailierteVK As List(Of ArtikelVertriebskosten)) As List(Of ArtikelVertriebskosten)
        Dim alternativeVK As New List(Of ArtikelVertriebskosten)
        For Each vk In detailierteVK
            Dim vkAlt = alternativeVK.Where(Function(p) p.Typ = vk.Typ).FirstOrDefault
            If vkAlt Is Nothing Then
                vkAlt = New ArtikelVertriebskosten
                vkAlt.Typ = vk.Typ
                vkAlt.Destination = vk.Destination
                vkAlt.Laufzeit = vk.Laufzeit
                alternativeVK.Add(vkAlt)
            End If
            vkAlt.FixeKosten += vk.FixeKosten
            If String.IsNullOrEmpty(vkAlt.Methode) Then
                vkAlt.Methode = vk.Methode
            Else
                vkAlt.Methode += vbCrLf & vk.Methode
            End If
        Next
        Return alternativeVK
    End Function

    Public Function BerechneVersandKostenTest() As List(Of ArtikelVertriebskosten)
        ' Calculates for the stored order of type "AU" with number 4219.
        Return BerechneVersandKosten("AU", 4219)
    End Function

    ''' <summary>
    ''' Adds five weight band rules (three Austrian bands up to 30 kg, one German and one Bulgarian)
    ''' through the shared context and saves them.
    ''' </summary>
    Public Sub BuildTestRegeln()
        Dim vk1 As New ArtikelVertriebskosten
        vk1.Destination = "AT"
        vk1.GewichtVon = 0
        vk1.GewichtBis = 5
        vk1.FixeKosten = 5.55D
        context.ArtikelVertriebskosten.Add(vk1)
        Dim vk2 As New ArtikelVertriebskosten
        vk2.Destination = "AT"
        vk2.GewichtVon = 5.01D
        vk2.GewichtBis = 20
        vk2.FixeKosten = 15.55D
        context.ArtikelVertriebskosten.Add(vk2)
        Dim vk3 As New ArtikelVertriebskosten
        vk3.Destination = "AT"
        vk3.GewichtVon = 20.01D
        vk3.GewichtBis = 30
        vk3.FixeKosten = 25.55D
        context.ArtikelVertriebskosten.Add(vk3)
        Dim vk4 As New ArtikelVertriebskosten
        vk4.Destination = "DE"
        vk4.GewichtVon = 0
        vk4.GewichtBis = 5
        vk4.FixeKosten = 12.12D
        context.ArtikelVertriebskosten.Add(vk4)
        Dim vk5 As New ArtikelVertriebskosten
        vk5.Destination = "BG"
        vk5.GewichtVon = 0
        vk5.GewichtBis = 5
        vk5.FixeKosten = 14.12D
        context.ArtikelVertriebskosten.Add(vk5)

        context.SaveChanges()
    End Sub
    ''' <summary>
    ''' Saves a minimal order whose customer has a country, which is enough for the country lookup
    ''' in BerechneVersandKostenInt.
    ''' </summary>
    Private Sub BuildTestData()
        Dim vorgang As New Vorgang
        vorgang.Typ = "AU"
        vorgang.Nummer = 10001
        vorgang.KundNr = 1012
        vorgang.Kunde = New Adresse_
        vorgang.Kunde.Idnr = 1012
        vorgang.Kunde.Land = New Land
        vorgang.Kunde.Land.Idnr = 1001
        vorgang.Kunde.Land.Iso2 = "AT"

        context.Vorgaenge.Add(vorgang)
        context.SaveChanges()
    End Sub

    ''' <summary>
    ''' Writes each cost line as an order item with quantity 1 and adds the line totals to the order
    ''' totals, then requests an order update.
    ''' </summary>
    Public Sub BerechnungUebernehmen(Vorgang As VorgangInBearbeitung, list As List(Of ArtikelVertriebskosten))
        intrasell.Init(connString)
        Dim conn As New MySqlConnection(connString)
        conn.Open()
        ' ExecuteScalar returns the first value of the union. If the union is empty, the article
        ' number 1 is used instead.
        Dim c As New MySqlCommand("select ArtNr from grArtikel where EAN like 'V' union select artnr from grArtikel")
        c.Connection = conn
        Dim ArtNr As Object = c.ExecuteScalar
        ' Loads through the shared module context, which is not refreshed here.
        Dim v As Vorgang = VorgangRepository.LadeVorgang(context, Vorgang.Typ, Vorgang.Nummer)
        Dim ziel_Land As String
        If Not IsNothing(v.Lieferadresse) Then
            ziel_Land = v.Lieferadresse.Land.Iso2
        Else
            ziel_Land = v.Kunde.Land.Iso2
        End If

        If ArtNr Is Nothing Then
            ArtNr = 1
        End If
        ' Item Ids run 100, 101, … in list order.
        Dim zeile As Integer = 0
        Dim summeNetto As Decimal
        Dim summeMwst As Decimal
        Dim summeBrutto As Decimal
        For Each va In list
            ' The net FixeKosten is turned into net, tax and gross amounts, based on the article,
            ' the customer and the destination country.
            Dim price = intrasell.preise.CalculateBruttoPreisMitMwSt(va.FixeKosten, ArtNr, v.KundNr, ziel_Land)
            Dim command As String = "Insert into `buchVorgang-Artikel` (Id, Nummer, Typ, ArtNr, Stk, Bezeichnung, Preis_Netto, Preis_Brutto, Mwst, MwstSatz) " & vbCrLf &
                "values(@Id, @Nummer, @Typ, @ArtNr, @Stk, @Bezeichnung, @Preis_Netto, @Preis_Brutto, @Mwst, @MwstSatz)"
            Dim c2 As New MySqlCommand(command)
            c2.Connection = conn
            c2.Parameters.AddWithValue("Id", 100 + zeile)
            c2.Parameters.AddWithValue("Typ", Vorgang.Typ)
            c2.Parameters.AddWithValue("Nummer", Vorgang.Nummer)
            c2.Parameters.AddWithValue("ArtNr", ArtNr)
            c2.Parameters.AddWithValue("Stk", 1)
            c2.Parameters.AddWithValue("Bezeichnung", va.Methode)
            c2.Parameters.AddWithValue("Preis_Netto", price.NettoPreis)
            c2.Parameters.AddWithValue("Preis_Brutto", price.BruttoPreis)
            c2.Parameters.AddWithValue("Mwst", price.Mwst)
            c2.Parameters.AddWithValue("MwstSatz", price.MwstSatz)
            c2.ExecuteNonQuery()
            summeNetto += price.NettoPreis
            summeMwst += price.Mwst
            summeBrutto += price.BruttoPreis
            zeile += 1
        Next
        ' The totals are added to the stored sums, not replaced, so each call raises them again.
        Dim commandSumme = "update `buchVorgang` set Summe=Summe+@Summe, SummeMwst=SummeMwst+@SummeMwst, SummeBrutto=SummeBrutto+@SummeBrutto  Where Nummer=@Nummer and Typ=@Typ"
        Dim c3 As New MySqlCommand(commandSumme)
        c3.Connection = conn
        c3.Parameters.AddWithValue("Summe", summeNetto)
        c3.Parameters.AddWithValue("SummeMwst", summeMwst)
        c3.Parameters.AddWithValue("SummeBrutto", summeBrutto)
        c3.Parameters.AddWithValue("Typ", Vorgang.Typ)
        c3.Parameters.AddWithValue("Nummer", Vorgang.Nummer)
        c3.ExecuteNonQuery()
        conn.Close()
        ' Runs after the connection is closed: hands an update command for this order to
        ' RequestCommandDirekt.
        Dim vcVorgang As New IntraSellVorgangCommand
        vcVorgang.command = IntraSellCommands.Update_Vorgang
        vcVorgang.Typ = Vorgang.Typ
        vcVorgang.Nummer = Vorgang.Nummer
        RequestCommandDirekt(vcVorgang)
    End Sub

    ''' <summary>
    ''' Uses the same article and tax lookup as BerechnungUebernehmen but writes nothing to the
    ''' database. Instead it overwrites each FixeKosten in the passed list with its gross price.
    ''' </summary>
    Public Sub BerechnungUebernehmenFuerMagento(Vorgang As Vorgang, list As List(Of ArtikelVertriebskosten))
        intrasell.Init(connString)
        Dim conn As New MySqlConnection(connString)
        conn.Open()
        Dim c As New MySqlCommand("select ArtNr from grArtikel where EAN like 'V' union select artnr from grArtikel")
        c.Connection = conn
        Dim ArtNr As Object = c.ExecuteScalar
        conn.Close()
        Dim ziel_Land As String
        If Not IsNothing(Vorgang.Lieferadresse) Then
            ziel_Land = Vorgang.Lieferadresse.Land.Iso2
        Else
            ziel_Land = Vorgang.Kunde.Land.Iso2
        End If

        If ArtNr Is Nothing Then
            ArtNr = 1
        End If
        For Each va In list
            Dim price = intrasell.preise.CalculateBruttoPreisMitMwSt(va.FixeKosten, ArtNr, Vorgang.KundNr, ziel_Land)
            va.FixeKosten = price.BruttoPreis
        Next
    End Sub

    Public Function ConvertToVorgang(command As String) As Vorgang
        ' Expects a JSON object under "order" with quote_id, kunde.lieferland.iso2,
        ' kunde.preisliste and a positionen array.
        Dim jobj As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.JsonConvert.DeserializeObject(command)("order")
        ' This local context shadows the module field, so article lookups here do not touch the
        ' shared instance.
        Dim context As New IntraSellContext(connString)
        Dim neueBestellung As New Vorgang
        neueBestellung.Woher = jobj("quote_id")
        ' The built order has no delivery address, so the country and postal code lookups in
        ' BerechneVersandKostenInt fall back to this customer.
        neueBestellung.Kunde = New Adresse_
        neueBestellung.Kunde.Land = New Land
        neueBestellung.Kunde.Land.Iso2 = jobj("kunde")("lieferland")("iso2")
        neueBestellung.Kunde.Settings = New List(Of AdresseSettings)
        neueBestellung.Kunde.Settings.Add(New AdresseSettings)
        ' Kundengruppe and Preisliste both get the price list. BerechneVersandKostenInt reads
        ' Preisliste from this single setting as the customer group.
        neueBestellung.Kunde.Settings.FirstOrDefault.Kundengruppe = jobj("kunde")("preisliste")
        neueBestellung.Kunde.Settings.FirstOrDefault.Preisliste = jobj("kunde")("preisliste")
        neueBestellung.Positionen = New List(Of VorgangArtikel)
        For Each pos In jobj("positionen")
            Dim posA As New VorgangArtikel
            Dim ean = pos("ean")
            posA.Bezeichnung = pos("bezeichnung")
            ' An unknown EAN leaves Artikel as Nothing, so the position adds no weight or volume
            ' in the cost calculation.
            posA.Artikel = ArtikelRepository.LadeArtikelByEAN(context, ean)
            If Not posA.Artikel Is Nothing Then
                posA.ArtNr = posA.Artikel.ArtNr
            End If
            posA.Stk = pos("stk")
            ' Preis_Netto feeds the turnover total whenever the order has no Summe, which this
            ' unsaved order never sets.
            posA.Preis_Netto = pos("preis_netto")
            posA.Preis_Brutto = pos("preis_brutto")
            neueBestellung.Positionen.Add(posA)
        Next
        Return neueBestellung
    End Function
End Module
