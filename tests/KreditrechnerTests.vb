Imports System.Xml.Linq
Imports Kreditrechner
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' 006 in the Excel stand-in as OfficeHost loads it: the window shows the workbook, then the
''' customization's host items start. Globals take each host item once a process, so every test
''' clears them before it loads the workbook again.
''' </summary>
Public Class KreditrechnerTests

    Private Shared Function Laden(ByRef mappe As Excel.Workbook) As List(Of Object)
        Dim elemente As List(Of Object) = Nothing
        ' InExcel hands back the host items it started; the workbook returns through ByRef and the
        ' list as the result, for Anpassung.Beenden later.
        mappe = InExcel(GetType(Globals), Kopie("Kreditrechner.xlsx"), elemente)
        Return elemente
    End Function

    Private Shared ReadOnly Property Rechner As usrKreditrechner
        Get
            ' Read anew on each use; Single fails unless the pane holds exactly one calculator
            ' control.
            Return Globals.ThisWorkbook.ActionsPane.Controls.OfType(Of usrKreditrechner)().Single()
        End Get
    End Property

    <Fact>
    Public Sub Start_ZeigtDenRechnerImAufgabenbereichBeiDerKreditsumme()
        Dim mappe As Excel.Workbook = Nothing
        Laden(mappe)

        Try
            ' The workbook's actions pane must be the first control in the window's task pane.
            Assert.Same(Globals.ThisWorkbook.ActionsPane, mappe.Application.Fenster.Aufgabenbereich.Controls(0))
            Assert.Equal("$B$3", mappe.Application.Selection.Address())
            Assert.True(Rechner.grpKreditsumme.Visible)
            Assert.False(Rechner.grpLaufzeit.Visible)
            ' Before any input the Belastung cell already holds 7000 from the workbook's own
            ' starting values.
            Assert.Equal(7000.0, Globals.Tabelle1.Belastung.Value2)
        Finally
            mappe.Application.Quit()
        End Try
    End Sub

    <Fact>
    Public Sub Schritte_SchreibenDieZellenUndFolgenDerAuswahl()
        Dim mappe As Excel.Workbook = Nothing
        Dim elemente = Laden(mappe)
        Try
            Dim ctl = Rechner
            Dim tb = Globals.Tabelle1

            ctl.txtKreditsumme.Text = "viel"
            Assert.False(ctl.btnNext1.Enabled)
            ' Text that is no number disables the first Next button and sets the error provider's
            ' message on the box.
            Assert.Equal("Nicht numerisch!", ctl.ErrorProvider1.GetError(ctl.txtKreditsumme))
            ctl.txtKreditsumme.Text = "50000"
            Assert.True(ctl.btnNext1.Enabled)
            ctl.btnNext1.PerformClick()
            Assert.Equal(50000.0, tb.Kreditsumme.Value2)
            Assert.True(ctl.grpLaufzeit.Visible)
            Assert.False(ctl.grpKreditsumme.Visible)

            ctl.opt15.PerformClick()
            Assert.Equal(15.0, tb.Laufzeit.Value2)
            ctl.btnNext2.PerformClick()
            ctl.lstTilgung.SelectedItem = "3%"
            Assert.Equal(0.03, tb.Tilgungssatz.Value2)
            ctl.btnNext3.PerformClick()
            Assert.True(ctl.grpExport.Visible)
            ' Belastung is computed by the sheet; 6 decimal places absorb rounding.
            Assert.Equal(4000.0, CDbl(tb.Belastung.Value2), 6)

            ' Leaving a result cell for another keeps the export step, for an input cell hides it.
            tb.Restschuld.Select()
            Assert.True(ctl.grpExport.Visible)
            ctl.btnBack4.PerformClick()
            Assert.False(ctl.grpExport.Visible)
            Assert.True(ctl.grpTilgungssatz.Visible)
            ctl.btBack3.PerformClick()
            ctl.btnBack2.PerformClick()
            ' Two steps back reach the first step again, which selects B3 as at start.
            Assert.Equal("$B$3", mappe.Application.Selection.Address())

            ' After the customization ends, selecting Laufzeit no longer changes the pane: the
            ' Kreditsumme step stays visible.
            OfficeHost.Anpassung.Beenden(elemente)
            tb.Laufzeit.Select()
            Assert.True(ctl.grpKreditsumme.Visible)
        Finally
            mappe.Application.Quit()
        End Try
    End Sub

    <Fact>
    Public Sub Export_SchreibtDieGueltigenDatenNebenDieMappe()
        Dim mappe As Excel.Workbook = Nothing
        Laden(mappe)
        Try
            Dim datei = Path.Combine(mappe.Path, "data.xml")
            Globals.Tabelle1.Belastung.Select()

            ' Text in a numeric cell breaks the schema the export validates against.
            Globals.Tabelle1.Laufzeit.Value2 = "zehn"
            ' Excel shows the schema's message, then the pane its own.
            Dim meldungen = MitMeldungen(Sub() Rechner.btnExport.PerformClick())
            Assert.Contains("zehn", meldungen(0))
            Assert.Equal("Validierung fehlgeschlagen.", meldungen(1))
            ' A failed validation writes no file.
            Assert.False(File.Exists(datei))

            ' Numeric text passes validation, so the same click now writes data.xml.
            Globals.Tabelle1.Laufzeit.Value2 = "12"
            Assert.Equal({"Daten exportiert."}, MitMeldungen(Sub() Rechner.btnExport.PerformClick()))
            Dim ns As XNamespace = "www.kreditbuch.example/Entwicklerhandbuch/KreditRechner"
            Dim daten = XDocument.Load(datei).Root
            Assert.Equal("Kreditdaten", daten.Name.LocalName)
            Assert.Equal("12", daten.Element(ns + "Laufzeit").Value)
            ' Kreditsumme keeps the workbook's starting value, since this test never changed it.
            Assert.Equal("100000", daten.Element(ns + "Kreditsumme").Value)
        Finally
            mappe.Application.Quit()
        End Try
    End Sub

End Class
