Imports System.Configuration
Imports IntraSell_EF
Imports MySql.Data.MySqlClient

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The tests' own database (named in App.config), filled by each test and read back, and the
''' program's modal windows handled while they are open.
''' </summary>
Public Module TestDaten
    Public ReadOnly ConnString As String = ConfigurationManager.AppSettings("intrasell_daten_2_ConnectionString")

    ''' <summary>
    ''' Runs SQL on the test database and returns the first value.
    ''' </summary>
    Public Function Sql(befehl As String) As Object
        Using conn As New MySqlConnection(ConnString)
            conn.Open()
            Return New MySqlCommand(befehl, conn).ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Empties the tables, then stores AT (20 % VAT) and DE (19 %), the customer 1 in AT 1010 with the
    ''' price list 2a, and its order AN 2 without a sum, one position "ArtNr, Stk, Preis_Netto" each.
    ''' </summary>
    Public Sub Neu(ParamArray positionen() As String)
        Sql("DELETE FROM `grArtikel-Vertriebskosten`; DELETE FROM grArtikel; DELETE FROM `grArtikel-Sets`; DELETE FROM buchVorgang;" &
            "DELETE FROM `buchVorgang-Artikel`; DELETE FROM adrAdressen; DELETE FROM adrSettings; DELETE FROM grLand;" &
            "INSERT INTO grLand VALUES (1,'AT',20),(2,'DE',19); INSERT INTO adrAdressen VALUES (1,'1010',1);" &
            "INSERT INTO adrSettings (AdrIdnr,Preisliste,Kundengruppe) VALUES (1,'2a','2a');" &
            "INSERT INTO buchVorgang (Typ,Nummer,KundNr,Summe) VALUES ('AN',2,1,NULL)")
        For i = 0 To positionen.Length - 1
            Sql($"INSERT INTO `buchVorgang-Artikel` (Typ,Nummer,Id,ArtNr,Stk,Preis_Netto) VALUES ('AN',2,{i + 1},{positionen(i)})")
        Next
    End Sub

    ''' <summary>
    ''' Stores articles, each "ArtNr,'EAN','Bezeichnung',L,B,H,Gewicht,MaximalStkJePaket,PreisBrutto".
    ''' </summary>
    Public Sub Artikel(ParamArray zeilen() As String)
        Sql("INSERT INTO grArtikel VALUES (" & String.Join("),(", zeilen) & ")")
    End Sub

    ''' <summary>
    ''' A weight rule for AT and DE and every customer group, with the fields the rule dialog fills.
    ''' </summary>
    Public Function Regel(typ As String, methode As String, fixeKosten As Decimal, Optional gewichtVon As Decimal? = 0, Optional gewichtBis As Decimal? = 30) As ArtikelVertriebskosten
        Return New ArtikelVertriebskosten With {.Typ = typ, .Methode = methode, .FixeKosten = fixeKosten, .Destination = "AT,DE", .Kundengruppe = "",
            .PlzVon = "", .PlzBis = "", .GewichtVon = gewichtVon, .GewichtBis = gewichtBis, .MaxVolumen = 1000, .Zuschlag = False, .EigenesPaket = False}
    End Function

    Public Sub Speichere(ParamArray regeln() As ArtikelVertriebskosten)
        Using context As New IntraSellContext(ConnString)
            context.ArtikelVertriebskosten.AddRange(regeln)
            context.SaveChanges()
        End Using
    End Sub

    ''' <summary>
    ''' Cost lines as "Methode=FixeKosten|...".
    ''' </summary>
    Public Function Zeilen(liste As IEnumerable(Of ArtikelVertriebskosten)) As String
        Return String.Join("|", liste.Select(Function(v) v.Methode & "=" & v.FixeKosten.ToString("0.00")))
    End Function

    Public Function Berechne() As String
        Return Zeilen(ModuleVersand.BerechneVersandKosten("AN", 2))
    End Function

    Public Function Datei(name As String) As String
        Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name)
    End Function

    Public Function Hauptfenster() As VersandKostenTool
        Dim f As New VersandKostenTool
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Runs ausloeser, which opens a modal window, and handlung on that window once it is open (the
    ''' first open window that gesucht accepts); fails when none opened.
    ''' </summary>
    Public Sub Dialog(ausloeser As Action, gesucht As Func(Of Form, Boolean), handlung As Action(Of Form))
        Dim gefunden As Form = Nothing
        Dim fehler As Exception = Nothing
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               gefunden = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso gesucht(f))
                               If gefunden Is Nothing Then Return
                               t.Stop()
                               Try
                                   handlung(gefunden)
                               Catch ex As Exception
                                   fehler = ex
                                   gefunden.Close()
                               End Try
                           End Sub
        t.Start()
        ausloeser()
        t.Stop()
        If fehler IsNot Nothing Then Throw fehler
        Assert.NotNull(gefunden)
    End Sub

    Public Function IstMeldung(f As Form) As Boolean
        Return f.GetType().Name = "MessageBoxForm"
    End Function
End Module
