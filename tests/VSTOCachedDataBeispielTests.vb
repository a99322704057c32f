Imports VSTOCachedDataBeispiel
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>008 in the Excel stand-in as OfficeHost loads it; the data cache lives in the document.</summary>
Public Class VSTOCachedDataBeispielTests

    Private Shared Function Laden(datei As String, ByRef meldungen As List(Of String)) As Excel.Workbook
        Dim mappe As Excel.Workbook = Nothing
        meldungen = MitMeldungen(Sub() mappe = InExcel(GetType(Globals), datei))
        Return mappe
    End Function

    <Fact>
    Public Sub ErsterStart_BautDieDatenAufUndZeigtSieInListeUndZellen()
        Dim meldungen As List(Of String) = Nothing
        Dim datei = Kopie("VSTOCachedDataBeispiel.xlsx")

        Dim mappe = Laden(datei, meldungen)
        Dim wieder As Excel.Workbook = Nothing
        Try

            Assert.Equal({"DsBuecher ist nicht im Cache."}, meldungen)
            Dim blatt = mappe.Worksheets("Tabelle1")
            Assert.Equal("$A$1:$C$3", blatt.ListObjects("List1").Range.Address())
            Assert.Equal({"BuchNr", "Titel", "Autor"}, CType(blatt.Range("A1:C1").Value, Array).Cast(Of Object)())
            Assert.Equal("XML gekonnt und clever", blatt.Range("B3").Value)
            Assert.Equal({"BuchNr", "Titel", "Autor", 1000.0, "Alles über VSTO", "Mustermann", 1001.0, "XML gekonnt und clever", "Dr. Schmidt"},
                         CType(blatt.Range("A10:C12").Value, Array).Cast(Of Object)())

            ' A name typed into the list goes into the DataSet; saved and opened again, the DataSet
            ' comes back from the document with it: no message.
            blatt.Range("C2").Value = "Musterfrau"
            mappe.Save()
            mappe.Application.Quit()
            wieder = Laden(datei, meldungen)
            Assert.Empty(meldungen)
            Assert.Equal("Musterfrau", Globals.Tabelle1.DsBuecher.Tables("Buecher").Rows(0)("Autor"))
            Assert.Equal("Musterfrau", wieder.Worksheets("Tabelle1").Range("C2").Value)
            Assert.Equal("Dr. Schmidt", wieder.Worksheets("Tabelle1").Range("C3").Value)
        Finally
            mappe.Application.Quit()
            wieder?.Application.Quit()
        End Try
    End Sub

End Class
