' Loads the first worksheet of an Excel file into a DataTable and inserts or updates one
' ArtikelVertriebskosten entity per row whose first cell is numeric, using that number as the key.
' Field initializers run in order: settings first, then the connection string read from it, then
' the context. SetContext can swap the context before ReadAndSave runs. ReadAndSave stages every
' row and commits once at the end, and DBNull cells leave the entity's existing values unchanged.
Imports IntraSell_DLL
Imports IntraSell_EF
Imports ExcelDataReader
Imports System.IO

Public Class ExcelReader
    Private settings As ClassSettings = New ClassSettings()
    Private connString As String = settings.Read("intrasell_daten_2_ConnectionString")
    Private context As IntraSellContext = New IntraSellContext(connString)

    ''' <summary>
    ''' ReadAndSave uses whatever context is set here for both the lookups and the save.
    ''' </summary>
    Public Sub SetContext(newContext As IntraSellContext)
        context = newContext
    End Sub

    Public Function Read(filePath As String) As DataTable
        Using stream = File.Open(filePath, FileMode.Open, FileAccess.Read)
            Using reader As IExcelDataReader = ExcelReaderFactory.CreateReader(stream)
                ' Use the AsDataSet extension method
                ' The result of each spreadsheet is in: result.Tables(0)
                Dim result As DataSet = reader.AsDataSet()
                ' Only the first sheet is returned. Because AsDataSet is called without
                ' configuration, a header row comes back as an ordinary data row.
                Return result.Tables(0)
            End Using
        End Using
    End Function

    'Geo                  Methode Typ Destination        Gewicht von Bis      Fixe Kosten   Variable Kosten (kg)     Variable Kosten (Umsatz in %) 

    Public Sub ReadAndSave(filePath As String)

        Dim dt As DataTable = Read(filePath)
        For Each row In dt.Rows
            ' Rows whose first cell is not numeric, such as the header row, are skipped.
            If IsNumeric(row(0)) Then
                ' Find also checks entities already tracked, so a repeated ID later in the sheet
                ' updates the same object instead of adding a second one.
                Dim vk As ArtikelVertriebskosten = context.ArtikelVertriebskosten.Find(CInt(row(0)))
                If vk Is Nothing Then
                    vk = New ArtikelVertriebskosten With {
                        .TKId = CInt(row(0))
                    }
                    context.ArtikelVertriebskosten.Add(vk)
                End If

                If Not IsDBNull(row(1)) Then vk.Methode = row(1)
                If Not IsDBNull(row(2)) Then vk.Typ = row(2)
                If Not IsDBNull(row(3)) Then vk.Destination = row(3)
                ' Parse throws on non-numeric text, which ends the import before SaveChanges, so
                ' nothing from the file is stored.
                If Not IsDBNull(row(4)) Then vk.GewichtVon = Decimal.Parse(row(4))
                If Not IsDBNull(row(5)) Then vk.GewichtBis = Decimal.Parse(row(5))
                If Not IsDBNull(row(6)) Then vk.FixeKosten = Decimal.Parse(row(6))
                If Not IsDBNull(row(7)) Then vk.VariableKostenNachGewicht = Decimal.Parse(row(7))
                If Not IsDBNull(row(8)) Then vk.VariableKostenNachUmsatz = Decimal.Parse(row(8))

                ' Columns 9 and 10 are not read.
                If Not IsDBNull(row(11)) Then vk.Kundengruppe = row(11)
                If Not IsDBNull(row(12)) Then vk.MaxGurtMass = Decimal.Parse(row(12))
                If Not IsDBNull(row(13)) Then vk.MaxGewicht = Decimal.Parse(row(13))
                If Not IsDBNull(row(14)) Then vk.MaxLaenge = Decimal.Parse(row(14))
                If Not IsDBNull(row(15)) Then vk.Laufzeit = row(15)
                If Not IsDBNull(row(16)) Then vk.Notiz = row(16)
                If Not IsDBNull(row(17)) Then vk.PlzVon = row(17)
                If Not IsDBNull(row(18)) Then vk.PlzBis = row(18)
                If Not IsDBNull(row(19)) Then vk.MaxVolumen = Decimal.Parse(row(19))
                If Not IsDBNull(row(20)) Then vk.MinLaenge = Decimal.Parse(row(20))
                If Not IsDBNull(row(21)) Then vk.MinVolumen = Decimal.Parse(row(21))
                ' The flag becomes true only for a cell equal to "1", and any other non-empty
                ' value sets it false.
                If Not IsDBNull(row(22)) Then vk.Zuschlag = (row(22) = "1")
                If Not IsDBNull(row(23)) Then vk.EigenesPaket = (row(23) = "1")
                If Not IsDBNull(row(24)) Then vk.UmsatzVon = Decimal.Parse(row(24))
                If Not IsDBNull(row(25)) Then vk.UmsatzBis = Decimal.Parse(row(25))


            End If


        Next
        ' A single call commits all additions and updates together.
        context.SaveChanges()

    End Sub


End Class
