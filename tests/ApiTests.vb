Imports System.Configuration
Imports System.Net
Imports Newtonsoft.Json.Linq

''' <summary>
''' xUnit makes a new instance per test, so each test gets fresh data and its own API window.
''' Dispose closes that window, which frees the listening URL.
''' </summary>
Public Class ApiTests
    Implements IDisposable
    ''' <summary>
    ''' The request is an AT delivery on price list 2a: 2 × Buch at 50 net and 1 × Heft at 10 net,
    ''' 110 net in total.
    ''' </summary>
    Private Const Anfrage = "{""order"": {""quote_id"": ""Q-17"", ""kunde"": {""lieferland"": {""iso2"": ""AT""}, ""preisliste"": ""2a""}, ""positionen"": [" &
        "{""ean"": ""EAN80"", ""bezeichnung"": ""Buch"", ""stk"": 2, ""preis_netto"": 50, ""preis_brutto"": 60}," &
        "{""ean"": ""EAN81"", ""bezeichnung"": ""Heft"", ""stk"": 1, ""preis_netto"": 10, ""preis_brutto"": 12}]}}"

    ''' <summary>
    ''' WebClient throws on an error status, so the status and body are then taken from the
    ''' exception's response. Otherwise the status is taken as 200.
    ''' </summary>
    Private Shared Function Sende(body As String, ByRef status As Integer) As String
        Using client As New WebClient With {.Encoding = Text.Encoding.UTF8}
            Try
                status = 200
                Return client.UploadString(ConfigurationManager.AppSettings("Versand_api_url"), body)
            Catch ex As WebException
                status = CType(ex.Response, HttpWebResponse).StatusCode
                Return New IO.StreamReader(ex.Response.GetResponseStream()).ReadToEnd()
            End Try
        End Using
    End Function

    Private ReadOnly api As API

    Public Sub New()
        Neu()
        Artikel("80,'EAN80','Buch',30,20,5,2,10,60", "81,'EAN81','Heft',NULL,NULL,NULL,0.5,NULL,12")
        Dim ab100 = Regel("POST", "ab 100", 1, Nothing, Nothing)
        ab100.Zuschlag = True : ab100.UmsatzVon = 100 : ab100.MaxLaenge = 0
        Speichere(Regel("POST", "Post", 5.5D), Regel("GLS", "GLS", 6.2D, 0, 31.5D), ab100)
        api = New API
        api.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        api.Close()
    End Sub

    <Fact>
    Public Sub Post_AnsweredWithOneLinePerCarrierTyp_AtGrossPrices()
        Dim status As Integer
        Dim antwort = JObject.Parse(Sende(Anfrage, status))
        Assert.Equal(200, status)
        Assert.Equal("Q-17", CStr(antwort("quote_id")))
        Assert.Equal(Anfrage, CStr(antwort("request")))
        ' POST costs 5.50 + 1.00 net, which at AT's 20 % gives 7.80. GLS costs 6.20 net, which
        ' gives 7.44.
        Assert.Equal("POST=7.80|GLS=7.44", String.Join("|", antwort("versandkosten").Select(Function(v) v("Typ").ToString() & "=" & CDec(v("FixeKosten")).ToString("0.00"))))
        ' The weight is 2 × 2 kg + 0.5 kg = 4.5 kg. The methods of the two POST lines are joined
        ' by a line break.
        Assert.Equal("Post 1 Paket je Kg 4.500" & vbCrLf & "ab 100", CStr(antwort("versandkosten")(0)("Methode")))
        ' DoEvents runs the log append that the listening thread queued, so the quote id shows in
        ' the protocol.
        Application.DoEvents()
        Assert.Contains("Q-17", api.txtProtokoll.Text)
    End Sub

    <Fact>
    Public Sub MalformedBody_ErrorStatusWithTheMessage_NextRequestStillAnswered()
        Dim status As Integer
        Assert.NotEmpty(Sende("{kein json", status))
        Assert.Equal(400, status)
        Sende(Anfrage, status)
        Assert.Equal(200, status)
    End Sub

    <Fact>
    Public Sub Requests_LeaveNoConnectionOpen()
        Dim status As Integer
        ' Counts the server connections of user intrasell. The first request comes before the
        ' count, so connections opened once are already included in it.
        Dim verbindungen = "SELECT COUNT(*) FROM information_schema.PROCESSLIST WHERE USER='intrasell'"
        Sende(Anfrage, status)
        Dim vorher = CInt(Sql(verbindungen))
        Sende(Anfrage, status)
        Sende(Anfrage, status)
        Assert.Equal(vorher, CInt(Sql(verbindungen)))
    End Sub
End Class
