Imports IntraSell_EF

''' <summary>
''' Each expected string lists the calculated lines as Methode=cost, joined by "|".
''' </summary>
Public Class BerechnungTests
    <Fact>
    Public Sub BerechneVersandKosten_StoredOrder_OneParcelLinePerCarrier()
        Neu("10, 2, 20")
        Artikel("10,'4711','Buch',30,20,5,2,10,24")
        Speichere(Regel("POST", "Post", 5.5D), Regel("GLS", "GLS", 6.2D, 0, 31.5D))
        ' 2 pieces × 2 kg = 4 kg, which fits one parcel for each carrier.
        Assert.Equal("Post 1 Paket je Kg 4.000=5.50|GLS 1 Paket je Kg 4.000=6.20", Berechne())
    End Sub

    <Fact>
    Public Sub Filters_DestinationPlzAndKundengruppe_OfCustomerThenDeliveryAddress()
        Neu("10, 2, 20")
        Artikel("10,'4711','Buch',30,20,5,2,10,24")
        Dim nurDE = Regel("DHL", "DHL DE", 1) : nurDE.Destination = "DE"
        Dim plz2 = Regel("GLS", "GLS PLZ 2", 1) : plz2.PlzVon = "2000" : plz2.PlzBis = "2999"
        Dim plz1 = Regel("DPD", "DPD PLZ 1", 1) : plz1.PlzVon = "1000" : plz1.PlzBis = "1999"
        Dim gruppe3 = Regel("UPS", "UPS 3b", 1) : gruppe3.Kundengruppe = "3b"
        Dim gruppe2 = Regel("FDX", "FDX 2a", 1) : gruppe2.Kundengruppe = "2a,2b"
        Speichere(Regel("POST", "Post", 1), nurDE, plz2, plz1, gruppe3, gruppe2)
        ' With the customer's address, the AT destination drops DHL DE and the PLZ keeps DPD but
        ' not GLS. Group 2a matches the list "2a,2b" but not 3b.
        Assert.Equal("Post 1 Paket je Kg 4.000=1.00|DPD PLZ 1 1 Paket je Kg 4.000=1.00|FDX 2a 1 Paket je Kg 4.000=1.00", Berechne())

        Sql("INSERT INTO adrAdressen VALUES (2,'80331',2); UPDATE buchVorgang SET LieferAdrIdnr=2")
        ' Once the order has delivery address 2, its country and PLZ 80331 decide instead: DHL DE
        ' comes in and DPD drops out, while the customer group still matches.
        Assert.Equal("Post 1 Paket je Kg 4.000=1.00|DHL DE 1 Paket je Kg 4.000=1.00|FDX 2a 1 Paket je Kg 4.000=1.00", Berechne())
    End Sub

    <Fact>
    Public Sub PooledWeight_OneParcelWhereARuleFits_ElseSplitIntoMaxParcelWeight()
        Neu("20, 3, 10")
        Artikel("20,'P20','Paket',NULL,NULL,NULL,25,NULL,12")
        Speichere(Regel("POST", "Post", 10), Regel("GLS", "GLS", 40, 0, 100))
        ' 3 × 25 kg = 75 kg. GLS, which takes up to 100 kg, uses one parcel, while Post splits the
        ' weight into 30 + 30 + 15 kg.
        Assert.Equal("Post 1 Paket je Max Kg 30=10.00|Post 1 Paket je Max Kg 30=10.00|Post 1 Paket je Kg 15.000=10.00|GLS 1 Paket je Kg 75.000=40.00", Berechne())
    End Sub

    <Fact>
    Public Sub OwnParcelRule_OneParcelPerStartedMaximalStkJePaket()
        Neu("30, 12, 50")
        Artikel("30,'K30','Karton',60,40,30,2,5,100")
        Dim eigen = Regel("POST", "Post Sperrgut", 9, 0, 31.5D)
        eigen.EigenesPaket = True : eigen.MaxGurtMass = 300 : eigen.MaxLaenge = 100 : eigen.MaxVolumen = 100
        Speichere(Regel("POST", "Post", 5), eigen)
        ' 12 pieces at 5 per parcel need 3 parcels. After the update, 201 pieces at 100 per parcel
        ' also need 3.
        Assert.Equal(String.Join("|", Enumerable.Repeat("Post Sperrgut 1 Paket für Artikel K30=9.00", 3)), Berechne())
        Sql("UPDATE grArtikel SET Gewicht=0.2, MaximalStkJePaket=100; UPDATE `buchVorgang-Artikel` SET Stk=201")
        Assert.Equal(String.Join("|", Enumerable.Repeat("Post Sperrgut 1 Paket für Artikel K30=9.00", 3)), Berechne())
    End Sub

    <Fact>
    Public Sub SetArticle_ComponentsWeighTimesTheSetCount()
        Neu("40, 2, 30")
        Artikel("40,'SET','Set',NULL,NULL,NULL,0,NULL,36", "41,'T41','Teil',NULL,NULL,NULL,1.5,NULL,6")
        Sql("INSERT INTO `grArtikel-Sets` VALUES (40,41,3)")
        Speichere(Regel("POST", "Post", 5))
        ' The set weighs 0 kg itself, so the weight is 2 sets × 3 components × 1.5 kg = 9 kg.
        Assert.Equal("Post 1 Paket je Kg 9.000=5.00", Berechne())
    End Sub

    <Fact>
    Public Sub LengthSurcharge_AddedOncePerRule()
        Neu("50, 1, 20", "51, 1, 10")
        Artikel("50,'L1','Rohr',150,10,10,3,NULL,24", "51,'L2','Stange',140,10,10,2,NULL,12")
        Dim zuschlag = Regel("POST", "Überlänge", 12)
        zuschlag.Zuschlag = True : zuschlag.MinLaenge = 120 : zuschlag.MaxLaenge = 200
        Speichere(Regel("POST", "Post", 5), zuschlag)
        ' Both articles exceed MinLaenge 120 (150 and 140), yet the surcharge appears once, named
        ' after L1. The parcel carries 3 + 2 = 5 kg.
        Assert.Equal("Überlänge 1 Zuschlag für Artikel L1 wegen Überlänge 150.0000=12.00|Post 1 Paket je Kg 5.000=5.00", Berechne())
    End Sub

    <Fact>
    Public Sub ValueRule_UmsatzVonInclusive_UmsatzBisExclusive()
        Neu("60, 1, 100")
        Artikel("60,'A60','Ware',NULL,NULL,NULL,1,NULL,120")
        Dim unter100 = Regel("POST", "bis 100", 3, Nothing, Nothing)
        unter100.Zuschlag = True : unter100.UmsatzVon = 0 : unter100.UmsatzBis = 100
        Dim ab100 = Regel("POST", "ab 100", 1, Nothing, Nothing)
        ab100.Zuschlag = True : ab100.UmsatzVon = 100
        Speichere(Regel("POST", "Post", 5), unter100, ab100)
        Sql("UPDATE buchVorgang SET Summe=100")
        ' With Summe exactly 100, "ab 100" (UmsatzVon 100) applies and "bis 100" (UmsatzBis 100)
        ' does not.
        Assert.Equal("Post 1 Paket je Kg 1.000=5.00|ab 100=1.00", Berechne())
    End Sub

    <Fact>
    Public Sub Insurance_ForS350_PostByGrossPrice_GlsPerPiece()
        Neu("70, 2, 800")
        Artikel("70,'S350','Tresor',50,40,40,20,1,1000")
        Dim post = Regel("POST", "Post Sperrgut", 15, 0, 31.5D)
        post.EigenesPaket = True : post.MaxGurtMass = 300 : post.MaxLaenge = 100 : post.MaxVolumen = 100
        Dim gls = post.Copy() : gls.Typ = "GLS" : gls.Methode = "GLS Sperrgut" : gls.FixeKosten = 14
        Speichere(post, gls)
        ' MaximalStkJePaket 1 gives one parcel per piece, so 2 per carrier, followed by one
        ' insurance line each.
        Assert.Equal("Post Sperrgut 1 Paket für Artikel S350=15.00|Post Sperrgut 1 Paket für Artikel S350=15.00|Post Sperrgut 1 höhere Versicherung für Artikel S350=6.00|" &
                     "GLS Sperrgut 1 Paket für Artikel S350=14.00|GLS Sperrgut 1 Paket für Artikel S350=14.00|GLS Sperrgut 1 höhere Versicherung für Artikel S350=8.40", Berechne())
    End Sub

    <Fact>
    Public Sub NoFittingRule_GivesTheMessageLine()
        Neu("20, 1, 20")
        Artikel("20,'P20','Paket',NULL,NULL,NULL,20,NULL,24")
        Speichere(Regel("POST", "Post", 5, 0, 10))
        ' 20 kg lies outside POST's 0–10 kg, so only a message line at 0.00 remains. With
        ' Destination DE, no rule fits AT and group 2a at all.
        Assert.Equal("Kein Versand für Methode POST mit Destination AT und Gewicht 20.00000000 möglich!=0.00", Berechne())
        Sql("UPDATE `grArtikel-Vertriebskosten` SET Destination='DE'")
        Assert.Equal("Kein Versand mit Destination AT und Kundengruppe 2a möglich!=0.00", Berechne())
    End Sub

    <Fact>
    Public Sub AlternativeVersandkostenGruppieren_OneLinePerTyp()
        Dim a = Regel("POST", "a", 5) : a.Laufzeit = "3"
        Dim gruppen = ModuleVersand.AlternativeVersandkostenGruppieren(New List(Of ArtikelVertriebskosten) From {a, Regel("GLS", "b", 6), Regel("POST", "c", 2)})
        ' a and c share Typ POST, so they form one line: their Methodes are joined by a line break
        ' and their costs add to 5 + 2 = 7. Typs keep their order of first appearance, and the
        ' line keeps a's Laufzeit.
        Assert.Equal("a" & vbCrLf & "c=7.00|b=6.00", Zeilen(gruppen))
        Assert.Equal({"POST", "GLS"}, gruppen.Select(Function(g) g.Typ))
        Assert.Equal("3", gruppen(0).Laufzeit)
    End Sub
End Class
