Imports System.Windows.Forms
Imports Kap6_AutomatisierungsBeispiele
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' 032's seventeen buttons on its start form; each click starts an Excel (the stand-in), whose window
''' gives the application the test reads back. The message boxes are confirmed and their texts kept.
''' </summary>
Public Class Kap6AutomatisierungsBeispieleTests
    Implements IDisposable

    ''' <summary>
    ''' xunit builds a new instance for each test, so every test gets its own start form, which
    ''' Dispose closes again.
    ''' </summary>
    ReadOnly Form As New Form1()
    ''' <summary>
    ''' Folder of example files next to the test assembly; tests point environment variables and
    ''' file dialogs into it.
    ''' </summary>
    Private Shared ReadOnly Beispiele As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Beispiele")

    Public Sub New()
        ' The form must be shown: PerformClick raises Click only when the button can be selected,
        ' and a hidden form's buttons cannot be.
        Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Each click leaves its Excel window open, so they pile up during a test; ToList copies
        ' them first because closing a form removes it from OpenForms during the loop.
        For Each fenster In Application.OpenForms.OfType(Of Excel.Tabellenfenster)().ToList()
            fenster.Close()
        Next
        Form.Close()
    End Sub

    ''' <summary>Clicks the button; returns the Excel it started and the messages it showed.</summary>
    Private Shared Function Klick(knopf As Button, Optional ByRef meldungen As List(Of String) = Nothing) As Excel.Application
        ' Without a caller's list the messages are dropped. Last picks the newest window, since
        ' those of earlier clicks are still open; it throws if the click opened none.
        meldungen = MitMeldungen(Sub() knopf.PerformClick())
        Return Application.OpenForms.OfType(Of Excel.Tabellenfenster)().Last().App
    End Function

    ''' <summary>A step of MitDialogen: the window of the Excel the click started, which stays open.</summary>
    Private Shared Sub NeuesExcel(fenster As Form)
        ' Fails the test if the window shown during the click is anything but an Excel window;
        ' nothing closes it, so the caller still finds it in OpenForms.
        Assert.IsType(Of Excel.Tabellenfenster)(fenster)
    End Sub

    Private Shared Function Blatt(app As Excel.Application) As Excel.Worksheet
        Return app.ActiveWorkbook.Worksheets(1)
    End Function

    <Fact>
    Public Sub Bereiche_ArrayKombinierenDurchsuchenFormelUndFormat()
        Dim app = Klick(Form.bnArrayListInRangeKopieren)
        ' The Value of a multi-cell range is an Array; Cast flattens it into a sequence so the
        ' four cells compare with a plain list.
        Assert.Equal({"Filiale Ost", "Filiale West", "Filiale Süd", "Filiale Nord"}, CType(Blatt(app).Range("A1:D1").Value, Array).Cast(Of Object)())

        Dim meldungen As List(Of String) = Nothing
        app = Klick(Form.bnBereicheKombinieren, meldungen)
        Assert.Equal({"Anzahl Zellen: 20"}, meldungen)

        app = Klick(Form.bnBereichDurchsuchen, meldungen)
        ' The expected count is read from the sheet the click filled, so the test follows whatever
        ' values it wrote; with three cells holding 104 the message must end in two spaces and 3.
        Dim gefunden = CType(Blatt(app).Range("A1:J1").Value, Array).Cast(Of Object)().Count(Function(w) CDbl(w) = 104)
        Assert.Equal({"Anzahl gefunden:  " & gefunden}, meldungen)

        app = Klick(Form.bnExcelFormel)
        ' The precision of 6 decimal places absorbs rounding in the computed formula result.
        Assert.Equal(79.2, CDbl(Blatt(app).Range("A2").Value), 6)
        Assert.Equal("=Preis*Menge*(1-Rabatt/100)", Blatt(app).Range("A2").Formula)
        Assert.Equal("#,##0.00 $", Blatt(app).Range("A2").NumberFormat)

        app = Klick(Form.bnZellenFormat)
        Assert.Equal(7, Blatt(app).Range("E1").Interior.ColorIndex)
        Assert.True(Blatt(app).Range("J1").Font.Bold)
        Assert.Equal(10.0, Blatt(app).Range("J1").Value)
    End Sub

    <Fact>
    Public Sub Diagramme_BalkenLinienUndPlatziert()
        Dim app = Klick(Form.bnBalkendiagram1)
        Dim blatt1 = app.ActiveWorkbook.Charts.Liste.Single()
        Dim fuellung = CType(blatt1.SeriesCollection(1), Excel.Series).Fill
        Assert.Equal("Umsatz 2008", blatt1.ChartTitle.Text)
        Assert.Equal({3, 17}, {fuellung.ForeColor.SchemeColor, fuellung.BackColor.SchemeColor})

        app = Klick(Form.bnKuchendiagramm2)
        Dim eingebettet = CType(Blatt(app).ChartObjects(1), Excel.ChartObject)
        Assert.Equal({500.0, 300.0}, {eingebettet.Width, eingebettet.Height})
        Assert.Equal(3, CType(eingebettet.Chart.SeriesCollection(), Excel.SeriesCollection).Count)
        Assert.Equal(8, CType(eingebettet.Chart.SeriesCollection(3), Excel.Series).Interior.ColorIndex)
        ' The first series must carry the values of A1:L1; both sides are flattened with Cast so
        ' the twelve cells compare element by element.
        Assert.Equal(CType(Blatt(app).Range("A1:L1").Value2, Array).Cast(Of Object)(), CType(CType(eingebettet.Chart.SeriesCollection(1), Excel.Series).Values, Array).Cast(Of Object)())

        app = Klick(Form.bnLinienDiagramm)
        Dim linie = CType(Blatt(app).ChartObjects(1), Excel.ChartObject)
        Assert.Empty(app.ActiveWorkbook.Charts.Liste)
        ' Converting to strings lets the title and the two colour indices sit in one array of a
        ' single element type.
        Assert.Equal({"Ein neuer Titel", "4", "2"}, {linie.Chart.ChartTitle.Text, CStr(linie.Interior.ColorIndex), CStr(CType(linie.Chart.SeriesCollection(1), Excel.Series).Interior.ColorIndex)})

        app = Klick(Form.bnLiniendiagrammMarkierungen)
        Dim messwerte = CType(CType(Blatt(app).ChartObjects(1), Excel.ChartObject).Chart.SeriesCollection(1), Excel.Series)
        Assert.Equal({"Messwerte", "8", "-4138"}, {messwerte.Name, CStr(messwerte.MarkerStyle), CStr(messwerte.Border.Weight)})

        app = Klick(Form.bnDiagrammPlatzieren)
        Dim platziert = CType(Blatt(app).ChartObjects(1), Excel.ChartObject)
        ' Top must equal that of A3, so the chart sits at the top of row 3 at the sheet's left
        ' edge.
        Assert.Equal({0.0, Blatt(app).Range("A3").Top, 320.0, 200.0}, {platziert.Left, platziert.Top, platziert.Width, platziert.Height})
        Assert.Equal("Dies ist der Titel", platziert.Chart.ChartTitle.Text)
    End Sub

    <Fact>
    Public Sub Bitmap_AlsMarkierung_BrauchtEinBildInDerZwischenablage()
        ' Points the pictures folder variable at the example pictures, so the click's bitmap path
        ' is looked up there.
        Environment.SetEnvironmentVariable("XDG_PICTURES_DIR", Path.Combine(Beispiele, "Bilder"))
        Dim meldungen As List(Of String) = Nothing
        Dim app = Klick(Form.bnLiniendiagrammMitBitmap, meldungen)
        ' Mono's Bitmap does not map "…\Smiley.png" to the folder, and its clipboard keeps no pictures.
        Assert.StartsWith("SystemException: ", meldungen.Single())
        Assert.Equal(1, CType(Blatt(app).ChartObjects(), Excel.ChartObjects).Count)
    End Sub

    <Fact>
    Public Sub Formen_TextfelderUndBild()
        Dim app = Klick(Form.bnTextboxShape1)
        Dim feld = Blatt(app).Formen.OfType(Of Excel.Shape)().Single()
        Dim c2 = Blatt(app).Range("C2")
        ' All four values are converted to Single so positions and sizes compare whatever numeric
        ' type the properties return.
        Assert.Equal({CSng(c2.Left), CSng(c2.Top), 200.0F, 18.0F}, {CSng(feld.Left), CSng(feld.Top), CSng(feld.Width), CSng(feld.Height)})
        Assert.Equal("Verkaufszahlen 2008", feld.TextFrame.Characters().Text)
        Assert.Equal(Excel.Constants.xlCenter, feld.TextFrame.HorizontalAlignment)
        Assert.Equal(RGB(232, 232, 240), feld.Fill.ForeColor.RGB)

        app = Klick(Form.bnTextboxShape2)
        feld = Blatt(app).Formen.OfType(Of Excel.Shape)().Single()
        ' Single demands exactly one formatted run; Item1 and Item2 go to Characters as start and
        ' length of that run, and Item3 holds its font.
        Dim format = feld.TextFrame.Formate.Single()
        Assert.Equal("ATTENTION:", feld.TextFrame.Characters(format.Item1, format.Item2).Text)
        Assert.Equal({"3", "True", "True"}, {CStr(format.Item3.ColorIndex), CStr(format.Item3.Bold), CStr(format.Item3.Underline)})

        ' Redirects systemroot to the example pictures, so the logo the click inserts is found
        ' there.
        Environment.SetEnvironmentVariable("systemroot", Path.Combine(Beispiele, "Bilder"))
        app = Klick(Form.bnBildEinfuegen)
        Dim bild = CType(Blatt(app).Pictures(1), Excel.Picture)
        Assert.Equal({10.0, 10.0, 50.0, 50.0}, {bild.Left, bild.Top, bild.Width, bild.Height})
        Assert.EndsWith("Logo.bmp", bild.Datei)
    End Sub

    <Fact>
    Public Sub Listen_BereichXmlUndCsvMitErgebnissen()
        Dim app = Klick(Form.bnBereichInListe)
        Dim liste = Blatt(app).ListObjects(1)
        Assert.Equal("$A$1:$A$5", liste.Range.Address())
        Assert.Equal(35.0, liste.ListColumns("Logins").Total.Value)

        ' MitDialogen runs the click and hands each window it opens to the next step in order:
        ' first the new Excel window, then the file dialog, which gets Logins.xml.
        MitDialogen(Sub() Form.bnXMLImport.PerformClick(), AddressOf NeuesExcel, Datei(Path.Combine(Beispiele, "Logins.xml")))
        ' The import went through MitDialogen rather than Klick, so the newest Excel window is
        ' looked up here directly.
        app = Application.OpenForms.OfType(Of Excel.Tabellenfenster)().Last().App
        liste = Blatt(app).ListObjects(1)
        ' Cells with the row left out and column 1 is the first cell of the totals row, which
        ' holds the label.
        Assert.Equal({"Durchschnitt", "13"}, {CStr(liste.TotalsRowRange.Cells(, 1).Value2), CStr(liste.ListColumns("AnzahlLogins").Total.Value)})

        ' The CSV import's dialog belongs to the window of the Excel it started; no other process named Excel runs.
        MitDialogen(Sub() Form.bnCSVImport.PerformClick(), AddressOf NeuesExcel, Datei(Path.Combine(Beispiele, "Umsatz.csv")))
        app = Application.OpenForms.OfType(Of Excel.Tabellenfenster)().Last().App
        Dim umsatz = app.ActiveSheet
        Assert.Equal("Umsatz.csv", app.ActiveWorkbook.Name)
        Assert.Equal({"Summe", "550", "590", "630"}, CType(umsatz.Range("A6:D6").Value, Array).Cast(Of Object)().Select(Function(w) CStr(w)))
        Assert.Equal("$A$1:$E$5", umsatz.ListObjects(1).Range.Address())
    End Sub
End Class
