''' <summary>
''' Tests that ExcelReader.ReadAndSave imports shipping rules from a workbook into the rule table.
''' RegelEins resets the database and stores rule 1. Felder reads chosen columns of the matching
''' rows joined by "|", and CONCAT_WS skips NULL columns, so the field counts vary. The first test
''' checks that key 1 is updated, another key is inserted and blank cells keep their old values; the
''' second checks that a non-numeric cell aborts and leaves rule 1 unchanged.
''' </summary>
Public Class ExcelReaderTests
    Private Shared Sub RegelEins()
        Neu()
        Sql("INSERT INTO `grArtikel-Vertriebskosten` (TKId,Methode,Typ,Destination,FixeKosten,GewichtVon,GewichtBis,Notiz,Zuschlag,EigenesPaket) VALUES (1,'Post','POST','AT',5,0,30,'bleibt',0,1)")
    End Sub

    Private Shared Function Felder(bedingung As String) As String
        Return CStr(Sql("SELECT CONCAT_WS('|', Methode, Typ, Destination, Kundengruppe, FixeKosten, GewichtBis, Laufzeit, Notiz, MaxVolumen, UmsatzBis, Zuschlag, EigenesPaket) " &
                        "FROM `grArtikel-Vertriebskosten` WHERE " & bedingung))
    End Function

    <Fact>
    Public Sub ReadAndSave_UpdatesKnownKey_InsertsNewKey_BlankCellsKeep_OneSetsAFlag()
        RegelEins()
        Call New ExcelReader().ReadAndSave(Datei("regeln.xlsx"))
        Assert.Equal("Post neu|POST|AT,DE|7.5000|10.0000|bleibt|1|0", Felder("TKId=1"))
        Assert.Equal("GLS Import|GLS|AT|6.9000|31.5000|2|1000.0000|5.0000|0|0", Felder("TKId<>1"))
    End Sub

    <Fact>
    Public Sub ReadAndSave_NonNumericNumberCell_SavesNothing()
        RegelEins()
        Assert.ThrowsAny(Of Exception)(Sub() Call New ExcelReader().ReadAndSave(Datei("regeln_fehler.xlsx")))
        Assert.Equal("Post|POST|AT|5.0000|30.0000|bleibt|0|1", Felder("1"))
    End Sub
End Class
