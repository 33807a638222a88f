' Maintains shipping-cost rules (ArtikelVertriebskosten) and can show and book the costs
' calculated for one document, given as type and number. Load builds the single IntraSellContext,
' starts the command listener, hooks the base Save event and fills the grid through LoadData.
' LoadData and BerechneVersandFuerVorgang rebind the same ArtikelBindingSource, so the grid shows
' either the filtered rules or a calculation result. The Übernehmen button is enabled only in the
' second mode. The rule dialogs and the Excel import are handed the same context that Speichern
' saves.
Imports System.Data.Entity
Imports System.IO
Imports IntraSell_DLL
Imports IntraSell_EF
Imports IntraSell_MQTT
Imports IntraSell_Net_Base

Public Class VersandKostenTool
    Inherits AbstractForm

    Private connString As String
    ''' <summary>
    ''' The one context for the form's lifetime. LoadData queries it, Speichern saves it, and the
    ''' rule dialogs and ExcelReader receive it.
    ''' </summary>
    Private context As IntraSellContext

    Dim listener As IntraSellCommandListener

    ''' <summary>
    ''' Set by BerechneVersandFuerVorgang and read by ButtonBerechnungÜbernehmen_Click when the
    ''' calculated lines are booked.
    ''' </summary>
    Private vorgang As VorgangInBearbeitung


    Private Sub VersandKostenTool_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim settings As New ClassSettings
            connString = settings.Read("intrasell_daten_2_ConnectionString")
            context = New IntraSellContext(connString)

            listener = New IntraSellCommandListener()
            listener.Init()

            ' The base form's Save event runs the same routine as ButtonSpeichern.
            AddHandler Me.Save, AddressOf Speichern

            If settings.ReadBoolean("Versand_auto_start") Then
                Dim p_api As New API
                p_api.Show()
            End If


            LoadData()
        Catch ex As Exception
            HandleAppError(ex, Nothing, False)
        End Try
    End Sub

    Private Sub VersandKostenTool_Verlassen() Handles Me.Verlassen

        Me.Close()
    End Sub

    Public Sub LoadData()
        Try
            Dim filterDestination As String = txtFilterDestination.Text
            Dim filterKundengruppe As String = txtFilterKundengruppe.Text
            Dim filterMethode As String = txtFilterMethode.Text

            Dim liste_alle_versandregeln As List(Of ArtikelVertriebskosten)
            ' The blank rule that the grid added when the cursor entered its new row is dropped
            ' first; still pending, Mono would take a row off the new list for it.
            ArtikelBindingSource.CancelEdit()
            ' The grid is detached while the binding source's list is replaced, and reattached
            ' once the filtered list is in place.
            DataGridViewRules.DataSource = Nothing

            ' Every rule is loaded into memory, and the filters below run as LINQ to Objects.
            ' String.Contains is therefore ordinal and case-sensitive: a destination filter "DE"
            ' matches "DE" and "ADE" but not "de".
            liste_alle_versandregeln = (From m In context.ArtikelVertriebskosten Select m).ToList()


            ' An empty filter box is skipped. Each active filter narrows the result of the
            ' previous one, so the three combine as AND. Rules whose field is Nothing drop out
            ' once that field's filter is non-empty.
            If filterDestination.Length > 0 Then
                liste_alle_versandregeln = liste_alle_versandregeln.Where(Function(x) x.Destination IsNot Nothing AndAlso x.Destination.Contains(filterDestination)).ToList
            End If


            If filterKundengruppe.Length > 0 Then liste_alle_versandregeln = liste_alle_versandregeln.Where(Function(x) x.Kundengruppe IsNot Nothing AndAlso x.Kundengruppe.Contains(filterKundengruppe)).ToList

            If filterMethode.Length > 0 Then liste_alle_versandregeln = liste_alle_versandregeln.Where(Function(x) x.Methode IsNot Nothing AndAlso x.Methode.Contains(filterMethode)).ToList

            ArtikelBindingSource.DataSource = liste_alle_versandregeln
            ' The navigator and the grid share one binding source, so both move over the same
            ' list.
            ParentBindingNavigator.BindingSource = ArtikelBindingSource

            DataGridViewRules.DataSource = ArtikelBindingSource
            ' The grid shows rules now, not calculated costs, so there is nothing to book.
            ButtonBerechnungÜbernehmen.Enabled = False
            ' Widths are set after binding because the grid only has columns once a data source is
            ' attached.
            SpaltenBreitenAnpassen()
        Catch ex As Exception
            HandleAppError(ex, Nothing, False)
        End Try
    End Sub

    Private Sub SpaltenBreitenAnpassen()
        Try

            For Each spalte As DataGridViewColumn In DataGridViewRules.Columns

                ' Matching is on exact header text. The Destination, Kundengruppe and Notiz
                ' columns keep their width, and every other column sizes to its cell contents.
                If spalte.HeaderText <> "Destination" AndAlso spalte.HeaderText <> "Kundengruppe" AndAlso spalte.HeaderText <> "Notiz" Then spalte.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCellsExceptHeader

            Next
        Catch ex As Exception
            HandleAppError(ex, Nothing, False)
        End Try
    End Sub

    Private Sub btnNeueRegel_Click(sender As Object, e As EventArgs) Handles btnNeueRegel.Click
        ' Uses the default instance of the VersandRegel form and gives it the shared context.
        ' Afterwards LoadData re-reads the context, so the grid reflects what the dialog did.
        VersandRegel.context = context
        VersandRegel.ShowDialog()
        LoadData()
    End Sub

    Private Sub ButtonSpeichern_Click(sender As Object, e As EventArgs) Handles ButtonSpeichern.Click
        Speichern(sender, e)
    End Sub

    ''' <summary>
    ''' Has the event-handler signature so it can be attached to Save. After SaveChanges, LoadData
    ''' reapplies the current filters to the refreshed rule list.
    ''' </summary>
    Private Sub Speichern(sender As Object, e As EventArgs)
        Try
            context.SaveChanges()
            LoadData()
        Catch ex As Exception
            HandleAppError(ex, Nothing, False)
        End Try
    End Sub


    ''' <summary>
    ''' The Übernehmen button is enabled only here, after the result is bound, so vorgang is always
    ''' set when that button runs. If an exception occurs before that point, the button stays
    ''' disabled.
    ''' </summary>
    Friend Sub BerechneVersandFuerVorgang(typ As String, nummer As Integer)
        Try
            ButtonBerechnungÜbernehmen.Enabled = False
            ' The document is recorded before the calculation runs, so it stays set even if the
            ' calculation throws, although the button then stays disabled.
            vorgang = New VorgangInBearbeitung(typ, nummer)
            Dim liste_beste_versand As List(Of ArtikelVertriebskosten)
            liste_beste_versand = ModuleVersand.BerechneVersandKosten(typ, nummer)
            ' As in LoadData, the blank rule still pending from the grid's new row is dropped first;
            ' else Mono would take a calculated line off the new list for it.
            ArtikelBindingSource.CancelEdit()
            DataGridViewRules.DataSource = Nothing
            ArtikelBindingSource.DataSource = liste_beste_versand
            ParentBindingNavigator.BindingSource = ArtikelBindingSource
            DataGridViewRules.DataSource = ArtikelBindingSource
            ButtonBerechnungÜbernehmen.Enabled = True
            SpaltenBreitenAnpassen()
        Catch ex As Exception
            HandleAppError(ex, Nothing, False)
        End Try
    End Sub

    Private Sub DataGridViewRules_RowHeaderMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridViewRules.RowHeaderMouseDoubleClick
        Try
            Dim row As DataGridViewRow = DataGridViewRules.Rows(e.RowIndex)
            ' In rules mode the bound item is a rule entity from the shared context, so the edit
            ' dialog works on a tracked object.
            Dim versandregel = DirectCast(row.DataBoundItem, ArtikelVertriebskosten)
            Dim versandform As New VersandRegel
            versandform.context = context
            versandform.Editiere(versandregel)
            versandform.ShowDialog()
            LoadData()
        Catch ex As Exception
            HandleAppError(ex, Nothing, False)
        End Try
    End Sub

    ''' <summary>
    ''' Mono's grid never raises RowHeaderMouseDoubleClick, so there a double-click on a row header
    ''' is handed on from here. On .NET the grid raises that event itself.
    ''' </summary>
    Private Sub DataGridViewRules_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles DataGridViewRules.MouseDoubleClick
        Dim treffer = DataGridViewRules.HitTest(e.X, e.Y)
        ' Type.GetType("Mono.Runtime") returns a type only when running on Mono. The forwarded
        ' event uses column index -1, which is the row-header column, and takes the row from the
        ' hit test.
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso treffer.Type = DataGridViewHitTestType.RowHeader Then
            DataGridViewRules_RowHeaderMouseDoubleClick(sender, New DataGridViewCellMouseEventArgs(-1, treffer.RowIndex, e.X, e.Y, e))
        End If
    End Sub

    Private Sub ButtonTest_Click(sender As Object, e As EventArgs)

        ' Runs a calculation for the fixed document type "AN", number 2.
        BerechneVersandFuerVorgang("AN", 2)


    End Sub

    Private Sub ButtonTestDaten_Click(sender As Object, e As EventArgs)
        Try
            ' After the test rules are built, LoadData shows them under the current filters.
            ModuleVersand.BuildTestRegeln()

            LoadData()
        Catch ex As Exception
            HandleAppError(ex, Nothing, False)
        End Try


    End Sub

    ''' <summary>
    ''' Each keystroke in any filter box re-queries the full rule table and rebinds the grid.
    ''' </summary>
    Private Sub txtFilterDestination_TextChanged(sender As Object, e As EventArgs) Handles txtFilterDestination.TextChanged
        LoadData()
    End Sub

    Private Sub ButtonBerechnungÜbernehmen_Click(sender As Object, e As EventArgs) Handles ButtonBerechnungÜbernehmen.Click
        Try


            ' DataSource still holds the list bound by BerechneVersandFuerVorgang, because the
            ' button is disabled again whenever LoadData rebinds. The form closes after the lines
            ' are booked.
            ModuleVersand.BerechnungUebernehmen(vorgang, ArtikelBindingSource.DataSource)
            Me.Close()
        Catch ex As Exception
            HandleAppError(ex, Nothing, False)
        End Try

    End Sub

    Private Sub txtFilterMethode_TextChanged(sender As Object, e As EventArgs) Handles txtFilterMethode.TextChanged
        LoadData()
    End Sub

    Private Sub txtFilterKundengruppe_TextChanged(sender As Object, e As EventArgs) Handles txtFilterKundengruppe.TextChanged
        LoadData()
    End Sub

    ''' <summary>
    ''' An empty handler still counts as handled, so the grid shows no default error dialog for cell
    ''' data errors.
    ''' </summary>
    Private Sub DataGridViewRules_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridViewRules.DataError

    End Sub

    Private Sub ButtonHilfe_Click(sender As Object, e As EventArgs) Handles ButtonHilfe.Click
        Try
            ' The relative file name resolves against the current working directory and opens with
            ' the program associated with .html files.
            Process.Start("Versankostentool_Hilfe.html")
        Catch ex As Exception
            HandleAppError(ex, Nothing, False)
        End Try

    End Sub

    Private Sub btnMagentoAPI_Click(sender As Object, e As EventArgs) Handles btnMagentoAPI.Click
        Dim p_api As New API
        p_api.Show()

    End Sub

    Private Sub ButtonExcelImportieren_Click(sender As Object, e As EventArgs) Handles ButtonExcelImportieren.Click
        Try


            Dim Datei As New OpenFileDialog
            ' If the dialog is cancelled, FileName stays empty, File.Exists returns False, and
            ' nothing is imported.
            Datei.ShowDialog()
            Dim dateiName As String = Datei.FileName


            If IO.File.Exists(dateiName) Then
                Dim reader As New ExcelReader
                reader.SetContext(context)
                ' LoadData runs only after a completed import, so newly imported rules appear
                ' under the current filters.
                reader.ReadAndSave(dateiName)
                LoadData()
            End If
        Catch ex As Exception
            HandleAppError(ex, Nothing, False)
        End Try

    End Sub

    Private Sub TestberechnungÜbernahmeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestberechnungÜbernahmeToolStripMenuItem.Click
        Try

            Dim sendCmd As New IntraSellVorgangCommand

            sendCmd.command = IntraSellCommands.REQ_VORGANG_UBERNAHME
            sendCmd.Typ = "AN"
            sendCmd.Nummer = 2

            ' The takeover request for document AN 2 is sent before the shipping costs for that
            ' document are calculated below.
            ModuleGlobal.RequestCommandDirekt(sendCmd)


            BerechneVersandFuerVorgang(sendCmd.Typ, sendCmd.Nummer)

            ' A fresh VorgangInBearbeitung is built here, so the vorgang field set by the
            ' calculation is not used. A failed calculation leaves the button disabled and
            ' nothing is booked.
            Dim uebernahmeVorgang As New VorgangInBearbeitung(sendCmd.Typ, sendCmd.Nummer)

            If ButtonBerechnungÜbernehmen.Enabled Then ModuleVersand.BerechnungUebernehmen(uebernahmeVorgang, ArtikelBindingSource.DataSource)

        Catch ex As Exception
            HandleAppError(ex, Nothing, False)
        End Try

    End Sub


End Class
