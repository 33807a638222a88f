Imports System.IO
Imports System.Net
Imports System.Threading
Imports IntraSell_DLL
Imports IntraSell_Net_Base
Imports Newtonsoft.Json

''' <summary>
''' Answers the web shop's shipping quote requests while the window is open: each POST body is an
''' order as JSON, the answer the costs per carrier Typ at gross prices.
''' </summary>
Public Class API
    Inherits AbstractForm

    ''' <summary>
    ''' Created in API_Load, read by the listening thread in Lausche and closed in API_FormClosed.
    ''' Closing it is what ends that thread's loop.
    ''' </summary>
    Private listener As HttpListener

    Private Sub API_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            listener = New HttpListener
            ' The prefix comes from the setting Versand_api_url. If the setting is missing, Add
            ' gets Nothing and throws; the error is only shown, and the window stays open without
            ' listening.
            listener.Prefixes.Add(New ClassSettings().Read("Versand_api_url"))
            listener.Start()
            ' A background thread does not keep the process alive after the window closes. All
            ' requests are answered one after another on this single thread.
            Dim t As New Thread(AddressOf Lausche) With {.IsBackground = True}
            t.Start()
        Catch ex As Exception
            HandleAppError(ex, Nothing, False)
        End Try
    End Sub

    Private Sub Lausche()
        While listener.IsListening
            Dim anfrage As HttpListenerContext
            Try
                anfrage = listener.GetContext()
            Catch ex As Exception
                ' Closing the window stops the listener, which ends a waiting GetContext.
                Return
            End Try
            Beantworte(anfrage)
        End While
    End Sub

    Private Sub Beantworte(anfrage As HttpListenerContext)
        Dim body As String = New StreamReader(anfrage.Request.InputStream).ReadToEnd()
        Dim antwort As String
        Try
            Dim vorgang = ModuleVersand.ConvertToVorgang(body)
            Dim versandkosten = ModuleVersand.AlternativeVersandkostenGruppieren(ModuleVersand.BerechneVersandKostenInt(vorgang))
            ModuleVersand.BerechnungUebernehmenFuerMagento(vorgang, versandkosten)
            antwort = JsonConvert.SerializeObject(New VersandBerechnenResponse With {.quote_id = vorgang.Woher, .request = body, .versandkosten = versandkosten})
            anfrage.Response.ContentType = "application/json"
        Catch ex As Exception
            ' Any failure, malformed JSON included, is answered with 400 and the bare message as
            ' the body. The loop then goes on with the next request.
            anfrage.Response.StatusCode = 400
            antwort = ex.Message
        End Try
        ' The text box belongs to the UI thread, so the log line is queued there. BeginInvoke does
        ' not wait, so the window never holds up the answer.
        BeginInvoke(Sub() txtProtokoll.AppendText(body & vbCrLf & antwort & vbCrLf & vbCrLf))
        Dim bytes = System.Text.Encoding.UTF8.GetBytes(antwort)
        anfrage.Response.OutputStream.Write(bytes, 0, bytes.Length)
        anfrage.Response.Close()
    End Sub

    Private Sub API_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Closing the listener makes a waiting GetContext throw, so Lausche returns.
        If listener IsNot Nothing Then listener.Close()
    End Sub

    Private Sub Beenden() Handles MyBase.Verlassen
        Me.Close()
    End Sub
End Class
