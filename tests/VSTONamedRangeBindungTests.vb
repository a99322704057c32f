Imports VSTONamedRangeBindung
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>014 in the Excel stand-in as OfficeHost loads it, against the SQL Server stand-in (Northwind).</summary>
Public Class VSTONamedRangeBindungTests

    ''' <summary>
    ''' elemente receives the objects loaded with the document; the ImportOrders test takes its
    ''' Sheet1 instance from this list.
    ''' </summary>
    Private Shared Function Laden(ByRef elemente As List(Of Object)) As Excel.Workbook
        Return InExcel(GetType(Globals), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "VSTONamedRangeBindung.xlsx"), elemente)
    End Function

    <Fact>
    Public Sub Start_UndBlaettern_ZeigenDieMitarbeiterInDenGebundenenZellen()
        Dim elemente As List(Of Object) = Nothing
        Dim blatt = Laden(elemente).Worksheets("Tabelle1")
        Try
            Dim tb = Globals.Tabelle1

            ' On load, the named ranges show the first employee row.
            Assert.Equal("Nancy", blatt.Range("Vorname").Value)
            Assert.Equal("Davolio", blatt.Range("Nachname").Value)
            Assert.Equal(New Date(1948, 12, 8), blatt.Range("GebDatum").Value)
            Assert.Equal("Seattle", blatt.Range("Stadt").Value)
            ' Next and MovePrev move the binding position: after two Next clicks and one Prev the
            ' second employee is shown again, whose first name is Andrew.
            tb.bnNext.PerformClick()
            Assert.Equal("Fuller", blatt.Range("Nachname").Value)
            tb.bnNext.PerformClick()
            tb.bnMovePrev.PerformClick()
            Assert.Equal("Andrew", blatt.Range("Vorname").Value)
        Finally
            blatt.Application.Quit()
        End Try
    End Sub

    <Fact>
    Public Sub Update_SchreibtDieGeaenderteZelleInDieDatenbank()
        Dim elemente As List(Of Object) = Nothing
        Dim blatt = Laden(elemente).Worksheets("Tabelle1")
        Dim tb = Globals.Tabelle1
        ' A new random city on each run lets the database check tell this write apart from earlier
        ' runs.
        Dim stadt = "Stadt " & Guid.NewGuid().ToString("N").Substring(0, 6)
        ' Two Next clicks move to the third employee, the one with EmployeeID 3 that is checked
        ' after the update.
        tb.bnNext.PerformClick()
        tb.bnNext.PerformClick()

        Try
            ' Writing the cell is enough for bnUpdate to find and save one changed row.
            blatt.Range("Stadt").Formula = stadt
            Assert.Equal({"1 Datensätze aktualisiert."}, MitMeldungen(Sub() tb.bnUpdate.PerformClick()))

            ' A new adapter reads from the database rather than from the sheet's DataSet.
            Dim gespeichert = New NwDsTableAdapters.EmployeesTableAdapter().GetData().Single(Function(r) r.EmployeeID = 3)
            Assert.Equal(stadt, gespeichert.City)
        Finally
            blatt.Application.Quit()
        End Try
    End Sub

    <Fact>
    Public Sub Sheet1_ImportOrders_SchreibtDieMitarbeiterInDieSpaltenAUndB()
        Dim elemente As List(Of Object) = Nothing
        Dim blatt = Laden(elemente).Worksheets("Sheet1")
        Try
            Dim sheet = elemente.OfType(Of Sheet1)().Single()

            Assert.False(blatt.Application.ErrorCheckingOptions.NumberAsText)
            sheet.ImportOrders()
            Assert.Equal("Davolio", blatt.Range("A1").Value)
            ' The row index is derived from the employee count, so the check follows the table's
            ' size; for example, with 9 employees it reads A10.
            Assert.Equal("Max", blatt.Range("A" & (New NwDsTableAdapters.EmployeesTableAdapter().GetData().Count + 1)).Value)
            Assert.Equal("Fuller", blatt.Range("A2").Value)
            ' Column B holds the first name beside each last name in column A.
            Assert.Equal("Andrew", blatt.Range("B2").Value)
        Finally
            blatt.Application.Quit()
        End Try
    End Sub

End Class
