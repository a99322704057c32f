Imports System.Windows.Forms
Imports ribbonZugriff
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' 007 as OfficeHost loads the add-in into the Excel stand-in: the designer ribbon RibbonVD and the
''' ribbon XML of RibbonXML, both shown in the window's command bar.
''' </summary>
Public Class ribbonZugriffTests

    Private Shared Function Laden() As Excel.Workbook
        Return InExcel(GetType(Globals), Nothing)
    End Function

    Private Shared Function Knopf(Of T As ToolStripItem)(mappe As Excel.Workbook, name As String) As T
        Return CType(mappe.Application.Fenster.Befehle.Items(name), T)
    End Function

    Private Shared Function Oeffnen(knopf As ToolStripDropDownItem) As String()
        knopf.ShowDropDown()
        Return knopf.DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text).ToArray()
    End Function

    <Fact>
    Public Sub DesignerRibbon_MeldetJedenKlickUndFuelltDasDynamischeMenue()
        Dim mappe = Laden()
        Try
            Assert.NotNull(Globals.Ribbons.Ribbon2)
            Dim teilen = Knopf(Of ToolStripSplitButton)(mappe, "SplitButton1")
            Dim menue = Knopf(Of ToolStripDropDownButton)(mappe, "Menu1")
            Assert.Equal({"Klick 3"}, MitMeldungen(Sub() teilen.PerformButtonClick()))
            Assert.Equal({"Klick 1"}, MitMeldungen(Sub() teilen.DropDownItems("Button1").PerformClick()))

            ' The menu loads its button each time it opens; the button stands in it once.
            Assert.Equal({"Button"}, Oeffnen(menue))
            menue.HideDropDown()
            Assert.Equal({"Button"}, Oeffnen(menue))
            Assert.Equal({"Klick 2"}, MitMeldungen(Sub() menue.DropDownItems(0).PerformClick()))
        Finally
            mappe.Application.Quit()
        End Try
    End Sub

    <Fact>
    Public Sub RibbonXml_GalerieUndSchalterRufenIhreRueckrufe()
        Dim mappe = Laden()
        Try
            Dim galerie = Knopf(Of ToolStripDropDownButton)(mappe, "galBilder")
            Assert.Equal({"Item 1", "Item 2"}, Oeffnen(galerie))
            Assert.Equal({"Das ist Item 1", "Das ist Item 2"}, galerie.DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.ToolTipText))
            galerie.DropDownItems(1).PerformClick()

            ' The toggle shows the state it reports; each click reports the new one.
            Dim schalter = Knopf(Of ToolStripButton)(mappe, "tglSchalter")
            Dim vorher = schalter.Checked
            Assert.Equal({If(vorher, "Losgelassen", "Gedrückt")}, MitMeldungen(Sub() schalter.PerformClick()))
            Assert.Equal(Not vorher, schalter.Checked)
            Assert.Equal({If(vorher, "Gedrückt", "Losgelassen")}, MitMeldungen(Sub() schalter.PerformClick()))
            Assert.Equal(vorher, schalter.Checked)
        Finally
            mappe.Application.Quit()
        End Try
    End Sub

End Class
