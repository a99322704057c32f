Imports System.Windows.Forms
Imports VSTO_DB_AdWorksBeispiel
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' 013 in the Excel stand-in as OfficeHost loads it, against the SQL Server stand-in
''' (AdventureWorksLT): the product query pane and the invoice table liRechnung.
''' </summary>
Public Class VSTODBAdWorksBeispielTests

    ''' <summary>
    ''' Each test opens the workbook anew from the test binaries' folder and quits the application
    ''' in its Finally block.
    ''' </summary>
    Private Shared Function Laden() As Excel.Workbook
        Return InExcel(GetType(Globals), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "VSTODBAdWorksBeispiel.xlsx"))
    End Function

    ''' <summary>
    ''' Finds the Rechnungsauswahl control in the workbook's actions pane; Single fails if the pane
    ''' holds none or more than one.
    ''' </summary>
    Private Shared ReadOnly Property Auswahl As Rechnungsauswahl
        Get
            Return Globals.ThisWorkbook.ActionsPane.Controls.OfType(Of Rechnungsauswahl)().Single()
        End Get
    End Property

    ''' <summary>
    ''' Calls the control's protected On&lt;event&gt; method through reflection, so MouseMove or
    ''' DoubleClick run their handlers as if the user had acted.
    ''' </summary>
    Private Shared Sub Ausloesen(steuerelement As Control, ereignis As String, argumente As EventArgs)
        steuerelement.GetType().GetMethod("On" & ereignis, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(steuerelement, {argumente})
    End Sub

    ''' <summary>
    ''' Groups all cells of liRechnung by row number and joins each row's Value2 texts with "|". The
    ''' header and each invoice line become one string, and an empty cell gives an empty segment, as
    ''' in "PK-7098|Patch Kit/8 Patches||2.29".
    ''' </summary>
    Private Shared Function Zeilen(mappe As Excel.Workbook) As String()
        Return mappe.Worksheets("Tabelle1").ListObjects("liRechnung").Range.Cast(Of Excel.Range)().
            GroupBy(Function(z) z.Row).Select(Function(g) String.Join("|", g.Select(Function(z) Convert.ToString(z.Value2)))).ToArray()
    End Function

    <Fact>
    Public Sub ArtikelAbrufen_PrueftDieNummerUndZeigtDenNamen()
        Dim mappe = Laden()
        Try
            Dim pane = Auswahl
            ' 680 is the number preset in the pane; one click fills the name field and reports
            ' success.
            Assert.Equal("680", pane.tbArtikelNr.Text)
            pane.bnArtikelAbrufen.PerformClick()
            Assert.Equal("HL Road Frame - Black, 58", pane.tbArtikel.Text)
            Assert.Equal("Abfrage wurde ausgeführt.", pane.lbStatus.Text)

            ' Text that is not a number and a number with no product take separate status paths.
            pane.tbArtikelNr.Text = "achtzig"
            pane.bnArtikelAbrufen.PerformClick()
            Assert.Equal("ArtikelNr als Zahl eingeben (z.B. 780).", pane.lbStatus.Text)
            pane.tbArtikelNr.Text = "999"
            pane.bnArtikelAbrufen.PerformClick()
            Assert.Equal("Kein Ergebnis.", pane.lbStatus.Text)
        Finally
            mappe.Application.Quit()
        End Try
    End Sub

    <Fact>
    Public Sub Suchen_ListetDieTrefferMitDetailsUndTooltips()
        Dim mappe = Laden()
        Try
            Dim pane = Auswahl
            ' An empty name field is rejected with a hint before any query runs.
            pane.bnSuchen.PerformClick()
            Assert.Equal("Produktname eingeben (z.B. 'helmet').", pane.lbStatus.Text)

            pane.tbProduktName.Text = "helmet"
            pane.bnSuchen.PerformClick()
            Assert.Equal("3 Artikel.", pane.lbStatus.Text)
            Assert.Equal({"Sport-100 Helmet, Red", "Sport-100 Helmet, Black", "Sport-100 Helmet, Blue"}, pane.liArtikel.Items.Cast(Of String)())

            ' Selecting an entry fills the detail fields and sets the name box's tooltip to the
            ' full product name.
            pane.liArtikel.SelectedIndex = 1
            Assert.Equal("708", pane.tbProductID.Text)
            Assert.Equal("HL-U509", pane.tbProductNumber.Text)
            Assert.Equal("Sport-100 Helmet, Black", pane.ToolTip1.GetToolTip(pane.tbProdName))
            ' A point 2 pixels inside the third item's rectangle makes the MouseMove handler
            ' choose that item for the list's tooltip.
            Dim punkt = pane.liArtikel.GetItemRectangle(2).Location + New Drawing.Size(2, 2)
            Ausloesen(pane.liArtikel, "MouseMove", New MouseEventArgs(MouseButtons.None, 0, punkt.X, punkt.Y, 0))
            Assert.Equal("Sport-100 Helmet, Blue", pane.ToolTip1.GetToolTip(pane.liArtikel))
        Finally
            mappe.Application.Quit()
        End Try
    End Sub

    <Fact>
    Public Sub Einfuegen_SchreibtDieArtikelInDieRechnungstabelle()
        Dim mappe = Laden()
        Try
            Dim pane = Auswahl
            ' Inserting before any product was fetched only sets a status; after product 680 is
            ' fetched, its row goes into the table.
            pane.bnArtikelDirektEinfuegen.PerformClick()
            Assert.Equal("Keine Artikeldaten vorhanden.", pane.lbStatus.Text)
            pane.bnArtikelAbrufen.PerformClick()
            pane.bnArtikelDirektEinfuegen.PerformClick()

            pane.tbProduktName.Text = "helmet"
            pane.bnSuchen.PerformClick()
            ' With no entry selected, inserting from the list is refused with the same status;
            ' selecting index 2 (Blue) then adds that helmet.
            pane.bnArtikelAusListeEinfuegen.PerformClick()
            Assert.Equal("Keine Artikeldaten vorhanden.", pane.lbStatus.Text)
            pane.liArtikel.SelectedIndex = 2
            pane.bnArtikelAusListeEinfuegen.PerformClick()

            ' A product without a colour goes in with an empty colour cell.
            pane.tbProduktName.Text = "patch"
            pane.bnSuchen.PerformClick()
            pane.liArtikel.SelectedIndex = 0
            ' A double click on a list entry inserts it just as the list button does.
            Ausloesen(pane.liArtikel, "DoubleClick", EventArgs.Empty)

            ' The rows follow the header in the order they were inserted.
            Assert.Equal({"ArtikelNr|Name|Farbe|Preis", "FR-R92B-58|HL Road Frame - Black, 58|Black|1431.5",
                          "HL-U509-B|Sport-100 Helmet, Blue|Blue|34.99", "PK-7098|Patch Kit/8 Patches||2.29"}, Zeilen(mappe))
        Finally
            mappe.Application.Quit()
        End Try
    End Sub

End Class
