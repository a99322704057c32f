Imports System.Xml.Linq
Imports Kreditrechner2005
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' 001 on the VSTO 2005 runtime stand-in as OfficeHost loads it; the workbook is 006's. Globals take
''' each host item once a process, so every test clears them before it loads the workbook again.
''' </summary>
Public Class Kreditrechner2005Tests

    Private Shared Function Laden() As Excel.Workbook
        ' Loads a fresh copy of the workbook, so what one test writes never reaches the next.
        Return InExcel(GetType(Globals), Kopie("Kreditrechner2005.xlsx"))
    End Function

    <Fact>
    Public Sub Schritte_FolgenDerAuswahlUndZeigenAufDenErgebnissenDenExport()
        Dim mappe = Laden()
        Try
            ' The pane's control is found by its name; the cast fails if a control of another type
            ' carries it.
            Dim ctl = CType(Globals.ThisWorkbook.ActionsPane.Controls("Kreditrechner"), Kreditrechner2005.Kreditrechner)
            Dim tb = Globals.Tabelle1
            Assert.True(ctl.grpKreditsumme.Visible)
            Assert.Equal(Format(100000.0, "Currency"), ctl.txtKreditsumme.Text)

            ' Currency format follows the current culture, so the text matches what the control
            ' shows, and the cell still receives 80000.
            ctl.txtKreditsumme.Text = Format(80000, "Currency")
            ctl.btnNext1.PerformClick()
            Assert.Equal(80000.0, tb.Kreditsumme.Value2)
            Assert.True(ctl.grpLaufzeit.Visible)
            ctl.opt15.PerformClick()
            Assert.Equal(15.0, tb.Laufzeit.Value2)
            ctl.btnNext2.PerformClick()
            ctl.ListBox1.SelectedItem = "4%"
            ' Choosing the item 4% writes 0.04 to the Tilgungssatz cell at once, without a button.
            Assert.Equal(0.04, tb.Tilgungssatz.Value2)
            ctl.btnNext3.PerformClick()
            Assert.True(ctl.grpExport.Visible)
            ' Selecting the Effektivzins result cell keeps the export step in view.
            tb.Effektivzins.Select()
            Assert.True(ctl.grpExport.Visible)
            ctl.btnBack4.PerformClick()
            Assert.False(ctl.grpExport.Visible)
            Assert.True(ctl.grpTilgungssatz.Visible)
        Finally
            ' Quit runs in Finally so Excel closes even when an assertion fails, before the next
            ' test loads again.
            mappe.Application.Quit()
        End Try
    End Sub

    <Fact>
    Public Sub Export_SchreibtDieDatenNebenDieMappe()
        Dim mappe = Laden()
        Try
            Dim ctl = CType(Globals.ThisWorkbook.ActionsPane.Controls("Kreditrechner"), Kreditrechner2005.Kreditrechner)
            Globals.Tabelle1.Restschuld.Select()

            ' MitMeldungen collects the message boxes the click raises; the export must show only
            ' its confirmation.
            Assert.Equal({"Daten exportiert."}, MitMeldungen(Sub() ctl.btnExport.PerformClick()))
            Dim ns As XNamespace = "www.kreditbuch.example/Entwicklerhandbuch/KreditRechner"
            ' data.xml is written in the workbook's folder; Element returns Nothing unless the
            ' namespace matches, so a wrong namespace fails with an exception.
            Assert.Equal("7000", XDocument.Load(Path.Combine(mappe.Path, "data.xml")).Root.Element(ns + "Belastung").Value)
        Finally
            mappe.Application.Quit()
        End Try
    End Sub

End Class
