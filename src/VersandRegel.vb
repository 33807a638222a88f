' Lets the user enter one shipping-cost rule (an ArtikelVertriebskosten row) and save or delete it
' through the Entity Framework context the caller assigns. The caller sets context and, to edit an
' existing rule, calls Editiere, which stores the rule in editObject and fills the fields; without
' that call, saving creates a new rule. Saving copies every field back into an entity and calls
' SaveChanges, and deleting removes the edited rule. Both close the form on success, and on any
' exception they pass it to HandleAppError and leave the form open.
Imports IntraSell_DLL
Imports IntraSell_Net_Base
Public Class VersandRegel
  Inherits AbstractForm

  Public Property context As IntraSell_EF.IntraSellContext

  ''' <summary>
  ''' Nothing means the form creates a new rule. Otherwise it holds the rule given to Editiere:
  ''' saving uses its TKId, and deleting removes this exact instance.
  ''' </summary>
  Private editObject As IntraSell_EF.ArtikelVertriebskosten


  Private Sub btnSpeichern_Click(sender As Object, e As EventArgs) Handles btnSpeichern.Click
    Try
      Dim objToSave As New IntraSell_EF.ArtikelVertriebskosten

      If editObject IsNot Nothing Then
        ' The rule is looked up again by key in context, so the changes land on the instance that
        ' context tracks.
        objToSave = context.ArtikelVertriebskosten.Find(editObject.TKId)
      End If

      ' Each optional decimal field follows the same pattern. Empty text clears the value to
      ' Nothing, and text that parses is stored. Text that fails to parse leaves the property
      ' untouched, so typing "abc" over an edited rule's girth of 300 keeps 300.
      If txtMaxGurtmasse.Text <> "" Then
        Dim val As Integer = 0
        If Decimal.TryParse(txtMaxGurtmasse.Text, val) Then
          objToSave.MaxGurtMass = CDec(txtMaxGurtmasse.Text)
        End If
      Else
        objToSave.MaxGurtMass = Nothing
      End If

      If txtMaxLaenge.Text <> "" Then
        Dim val As Integer = 0
        If Decimal.TryParse(txtMaxLaenge.Text, val) Then
          objToSave.MaxLaenge = CDec(txtMaxLaenge.Text)
        End If
      Else
        objToSave.MaxLaenge = Nothing
      End If

      If txtMinLaenge.Text <> "" Then
        Dim val As Integer = 0
        If Decimal.TryParse(txtMinLaenge.Text, val) Then
          objToSave.MinLaenge = CDec(txtMinLaenge.Text)
        End If
      Else
        objToSave.MinLaenge = Nothing
      End If

      If txtMinVolumen.Text <> "" Then
        Dim val As Integer = 0
        If Decimal.TryParse(txtMinVolumen.Text, val) Then
          objToSave.MinVolumen = CDec(txtMinVolumen.Text)
        End If
      Else
        objToSave.MinVolumen = Nothing
      End If

      If txtMaxVolumen.Text <> "" Then
        Dim val As Integer = 0
        If Decimal.TryParse(txtMaxVolumen.Text, val) Then
          objToSave.MaxVolumen = CDec(txtMaxVolumen.Text)
        End If
      Else
        objToSave.MaxVolumen = Nothing
      End If


      ' Text fields are copied exactly as typed, so an empty box stores an empty string rather
      ' than Nothing.
      objToSave.Destination = txtDestination.Text
      objToSave.PlzVon = txtPLZVon.Text
      objToSave.PlzBis = txtPLZBis.Text

      ' The weights behave differently from the fields above. An empty box keeps the old value
      ' instead of clearing it, and non-numeric text makes CDec throw, so nothing is saved and the
      ' Catch reports the error.
      If Not String.IsNullOrEmpty(txtGewichtVon.Text) Then objToSave.GewichtVon = CDec(txtGewichtVon.Text)
      If Not String.IsNullOrEmpty(txtGewichtBis.Text) Then objToSave.GewichtBis = CDec(txtGewichtBis.Text)

      objToSave.Kundengruppe = txtKundengruppe.Text
      objToSave.Methode = txtMethode.Text
      objToSave.FixeKosten = txtVersandpreis.Text
      objToSave.Typ = txtTyp.Text
      objToSave.Laufzeit = txtLaufzeit.Text
      objToSave.Notiz = txtNotiz.Text
      objToSave.EigenesPaket = chkEigenesPaket.Checked
      objToSave.Zuschlag = chkZuschlag.Checked

      If txtUmsatzVon.Text <> "" Then
        Dim val As Integer = 0
        If Decimal.TryParse(txtUmsatzVon.Text, val) Then
          objToSave.UmsatzVon = CDec(txtUmsatzVon.Text)
        End If
      Else
        objToSave.UmsatzVon = Nothing
      End If

      If txtUmsatzBis.Text <> "" Then
        Dim val As Integer = 0
        If Decimal.TryParse(txtUmsatzBis.Text, val) Then
          objToSave.UmsatzBis = CDec(txtUmsatzBis.Text)
        End If
      Else
        objToSave.UmsatzBis = Nothing
      End If

      ' A new rule goes into the context only once it is filled, so an error above leaves nothing
      ' there for a later SaveChanges to store.
      If editObject Is Nothing Then context.ArtikelVertriebskosten.Add(objToSave)
      context.SaveChanges()
      ' This is reached only after SaveChanges succeeds, so a failed save keeps the entered values
      ' on screen.
      Me.Close()
    Catch ex As Exception
      HandleAppError(ex, Nothing, False)
    End Try
  End Sub

  ''' <summary>
  ''' Closing here discards unsaved input, because neither a new nor an edited rule is changed in
  ''' context before the save button runs.
  ''' </summary>
  Private Sub Beenden() Handles MyBase.Verlassen
    Me.Close()
  End Sub

  Public Sub New()
    ' Dieser Aufruf ist für den Designer erforderlich.
    InitializeComponent()
  End Sub

  Private Sub VersandRegel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    ' The navigator inherited from the base form is hidden, since this form works on a single
    ' rule.
    ParentBindingNavigator.Visible = False
  End Sub

  ''' <summary>
  ''' A nullable number that is Nothing leaves its box as it is, which is empty on a fresh form, so
  ''' this should run once, right after construction. A flag that is Nothing shows as unchecked, so
  ''' the next save writes False.
  ''' </summary>
  Friend Sub Editiere(k As IntraSell_EF.ArtikelVertriebskosten)
    editObject = k
    If k.MaxGurtMass.HasValue Then txtMaxGurtmasse.Text = k.MaxGurtMass.Value
    If k.MinLaenge.HasValue Then txtMinLaenge.Text = k.MinLaenge.Value
    If k.MaxLaenge.HasValue Then txtMaxLaenge.Text = k.MaxLaenge.Value
    txtDestination.Text = k.Destination
    txtPLZVon.Text = k.PlzVon
    txtPLZBis.Text = k.PlzBis
    If k.GewichtVon.HasValue Then txtGewichtVon.Text = k.GewichtVon.Value
    If k.GewichtBis.HasValue Then txtGewichtBis.Text = k.GewichtBis.Value
    If k.MinVolumen.HasValue Then txtMinVolumen.Text = k.MinVolumen.Value
    If k.MaxVolumen.HasValue Then txtMaxVolumen.Text = k.MaxVolumen.Value
    txtKundengruppe.Text = k.Kundengruppe
    txtMethode.Text = k.Methode
    txtVersandpreis.Text = k.FixeKosten
    txtTyp.Text = k.Typ
    txtLaufzeit.Text = k.Laufzeit
    txtNotiz.Text = k.Notiz
    chkZuschlag.Checked = k.Zuschlag.HasValue AndAlso k.Zuschlag.Value
    chkEigenesPaket.Checked = k.EigenesPaket.HasValue AndAlso k.EigenesPaket.Value
    If k.UmsatzVon.HasValue Then txtUmsatzVon.Text = k.UmsatzVon.Value
    If k.UmsatzBis.HasValue Then txtUmsatzBis.Text = k.UmsatzBis.Value

  End Sub

  Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
    Try
      ' For a new rule there is nothing to delete, so the click does nothing and the form stays
      ' open.
      If editObject IsNot Nothing Then
        context.ArtikelVertriebskosten.Remove(editObject)
        context.SaveChanges()
        Me.Close()
      End If
    Catch ex As Exception
      HandleAppError(ex, Nothing, False)
    End Try
  End Sub

  Private Sub Label32_Click(sender As Object, e As EventArgs) Handles Label32.Click

  End Sub

  Private Sub Label30_Click(sender As Object, e As EventArgs) Handles Label30.Click

  End Sub

  Private Sub Label29_Click(sender As Object, e As EventArgs) Handles Label29.Click

  End Sub

  Private Sub Label31_Click(sender As Object, e As EventArgs) Handles Label31.Click

  End Sub

  Private Sub txtUmsatzBis_TextChanged(sender As Object, e As EventArgs) Handles txtUmsatzBis.TextChanged

  End Sub

  Private Sub txtUmsatzVon_TextChanged(sender As Object, e As EventArgs) Handles txtUmsatzVon.TextChanged

  End Sub
End Class
