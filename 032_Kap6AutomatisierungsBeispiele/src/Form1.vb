' Drives a separately started Excel instance through COM automation, one demonstration per button
' of this form. Each click handler first calls SetupExApp, which stores a new visible Excel
' instance with one blank workbook in the shared ExApp field, so every handler works on a fresh
' workbook's active sheet. The handlers then fill cells with fixed, random or imported data and
' build ranges, names, formulas, charts, text boxes, pictures or list objects from them.
' LogoSetzen and DiagrammPlatzieren are helpers that size and position a picture or chart shape.
' Most handlers catch COM and system exceptions and report the message in a box titled with the
' application title.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices

Public Class Form1

    ''' <summary>
    ''' Holds only the most recently started Excel instance; every handler reads it right after
    ''' SetupExApp has replaced it.
    ''' </summary>
    Dim ExApp As Excel.Application

    ''' <summary>
    ''' Must run before any handler touches ExApp, because the handlers use ExApp.Range, ActiveSheet
    ''' and ActiveWorkbook, which need the workbook added here. If startup fails, the message is
    ''' shown and ExApp may stay Nothing, so the caller's next access throws.
    ''' </summary>
    Public Sub SetupExApp()
        Try
            ExApp = New Excel.Application
            ExApp.Visible = True
            ExApp.Workbooks.Add()
        Catch Sx As SystemException
            MessageBox.Show(Sx.Message, My.Application.Info.Title)
        End Try
    End Sub

    ''' <summary> ArabyList mit Daten füllen -> Excel </summary>
    Private Sub bnArrayListInRangeKopieren_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles bnArrayListInRangeKopieren.Click
        SetupExApp()
        Try
            ' Erzeugen des Arrays
            Dim arr As Array
            ' Instanziieren der ArrayList
            Dim alist As New ArrayList()
            ' Einfügen der Daten in die ArrayList
            alist.Add("Filiale Ost")
            alist.Add("Filiale West")
            alist.Add("Filiale Süd")
            alist.Add("Filiale Nord")
            ' Konvertieren der ArrayList in ein Array
            arr = Array.CreateInstance(GetType(String), 4)
            alist.CopyTo(arr, 0)
            ' A one-dimensional array assigned to a single row fills it left to right, so A1 to D1
            ' receive the four branch names in insertion order.
            With ExApp.Range("A1", "D1")
                .Value2 = arr
            End With
        Catch Sx As SystemException
            MessageBox.Show(Sx.Message, My.Application.Info.Title)
        End Try
    End Sub

    ''' <summary> Union(...) kombiniert mehrere Bereiche </summary>
    Private Sub bnBereicheKombinieren_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles bnBereicheKombinieren.Click
        SetupExApp()
        Dim R1 As Excel.Range = ExApp.Range("A1:A10")
        R1.Value = 100
        ' A1 belongs to both ranges, so this second assignment overwrites the 100 written there a
        ' moment ago and A1 ends with 200.
        Dim R2 As Excel.Range = ExApp.Range("A1:J1")
        R2.Value = 200
        ' Union returns one range object made of both areas; the cell count shown is taken across
        ' those areas.
        Dim R3 As Excel.Range = ExApp.Union(R1, R2)
        MessageBox.Show( _
          "Anzahl Zellen: " & R3.Cells.Count(), _
          My.Application.Info.Title)
    End Sub

    ''' <summary> Suche im Range-Objekt </summary>
    Private Sub bnBereichDurchsuchen_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles bnBereichDurchsuchen.Click
        SetupExApp()
        ' mit Zufallszahlen füllen
        Dim R As Excel.Range = ExApp.Range("A1:J1")
        Dim i As Int16
        'Zufallszahlen für Zellen holen
        Dim Zufall As New Random()
        ' Next(100, 105) excludes the upper bound, so each of the ten cells gets 100 to 104 and
        ' the search value 104 appears in some, none or all of them.
        For i = 1 To 10
            R.Cells(, i).Value2 = Zufall.Next(100, 105)
        Next i
        Dim iSumme As Int16 = 0
        Dim sAdresse As String
        Dim FoundCell As Excel.Range
        ' firstFoundCell
        FoundCell = R.Find(104, , _
            Excel.XlFindLookIn.xlValues, , , _
            Excel.XlSearchDirection.xlNext)
        If Not FoundCell Is Nothing Then
            ' The first hit's address is kept because FindNext wraps around to the start of the
            ' range; seeing this address again marks the end of the search.
            sAdresse = FoundCell.Address()
            Do
                ' Each pass counts one match, the first one included, so the message shows how
                ' many of the ten cells hold 104.
                iSumme += 1
                'nextFoundCell
                FoundCell = R.FindNext(FoundCell)
                ' wenn Object=Nothing ist oder Adresse gleich
                If FoundCell Is Nothing Or _
                    FoundCell.Address() = sAdresse Then Exit Do
            Loop
        End If
        MessageBox.Show( _
             "Anzahl gefunden:  " & iSumme, My.Application.Info.Title)
    End Sub

    ''' <summary> Namen hinzufügen + Formelberechung </summary>
    Private Sub bnExcelFormel_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles bnExcelFormel.Click
        SetupExApp()
        Dim ws As Excel.Worksheet
        Try
            'Visual Basic-Code
            ws = CType(ExApp.Worksheets("Tabelle1"), Excel.Worksheet)
            With ws.Names
                ' The names must exist before the following Range("Preis") calls and the formula
                ' below, which resolve them on this sheet.
                .Add(Name:="Preis", RefersTo:="=$A$1")
                .Add(Name:="Menge", RefersTo:="=$B$1")
                .Add(Name:="Rabatt", RefersTo:="=$C$1")
            End With
            ' Ausführung
            ws.Range("Preis").Value = 9.9
            ws.Range("Menge").Value = 10
            ws.Range("Rabatt").Value = 20
            With ws.Range("A2")
                ' With the values set above the formula gives 9.9 * 10 * (1 - 20/100) = 79.2,
                ' shown with two decimals and a currency sign by the number format.
                .Value = "=Preis*Menge*(1-Rabatt/100)"
                .NumberFormat = "#,##0.00 $"
            End With
        Catch Sx As SystemException
            MessageBox.Show(Sx.Message, My.Application.Info.Title)
        End Try
    End Sub

    ''' <summary> Objekt Interior </summary>
    Private Sub bnZellenFormat_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles bnZellenFormat.Click
        SetupExApp()
        Dim ws As Excel.Worksheet = CType(ExApp.ActiveSheet, Excel.Worksheet)
        Dim i As Int16
        Dim R As Excel.Range
        For i = 1 To 10
            ws.Cells(1, i).Value = i
            R = CType(ws.Cells(1, i), Excel.Range)
            ' Column i gets color index i + 2, so the ten cells use color indexes 3 to 12.
            R.Interior.ColorIndex = i + 2
            R.Font.Bold = True
            R = Nothing
        Next i
    End Sub

    ''' <summary> Diagramm </summary>
    Private Sub bnBalkendiagramm1_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles bnBalkendiagram1.Click
        SetupExApp()
        Try
            Dim ws As Excel.Worksheet = CType(ExApp.ActiveSheet, Excel.Worksheet)
            Dim i As Int16
            'Zufallszahlen
            Dim Zufall As New Random()
            For i = 1 To 12
                ' Next(1, 50) yields 1 to 49, so each of the twelve monthly cells holds a value
                ' from 51 to 99.
                ws.Cells(1, i).Value = Zufall.Next(1, 50) + 50
            Next i
            ' Charts.Add creates a separate chart sheet, not an embedded chart; ChartWizard then
            ' binds it to the row of twelve values and sets the title.
            Dim ch As Excel.Chart = CType(ExApp.Charts.Add, Excel.Chart)
            ch.ChartType = Excel.XlChartType.xl3DColumn
            Dim R As Excel.Range = ws.Range("A1:L1")
            ch.ChartWizard(R, , , , , , , "Umsatz 2008")
            ' Series 1 is the one created by ChartWizard from A1:L1; its fill becomes a horizontal
            ' two-color gradient.
            With CType(ch.SeriesCollection(1), Excel.Series).Fill
                .TwoColorGradient(Microsoft.Office.Core.MsoGradientStyle.msoGradientHorizontal, 1)
                .ForeColor.SchemeColor = 3
                .BackColor.SchemeColor = 17
            End With
        Catch Cx As COMException
            MessageBox.Show("COMException:" & Cx.Message, My.Application.Info.Title)
        Catch Sx As SystemException
            MessageBox.Show(Sx.Message, My.Application.Info.Title)
        End Try
    End Sub

    Private Sub bnBalkendiagramm2_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles bnKuchendiagramm2.Click
        SetupExApp()
        Try
            Dim ws As Excel.Worksheet = CType(ExApp.ActiveSheet, Excel.Worksheet)
            Dim i As Int16
            'Zufallszahlen
            Dim Zufall As New Random()
            For i = 1 To 12
                ws.Cells(1, i).Value = Zufall.Next(1, 50) + 50
            Next i
            ' ChartObject einfügen
            Dim cho As Excel.ChartObject = ws.ChartObjects.Add(10, 30, 500, 300)
            Dim ch As Excel.Chart = cho.Chart
            ' DataRange einstellen
            Dim R As Excel.Range = ws.Range("A1:L1")
            With ch
                .SetSourceData(R)
                .ChartType = Excel.XlChartType.xl3DColumn
            End With
            ' The collection is fetched once so the series added below can later be addressed by
            ' index through it.
            Dim scoll As Excel.SeriesCollection = _
                CType(ch.SeriesCollection, Excel.SeriesCollection)
            ' Series hinzufügen
            Dim sr1 As Excel.Series = ch.SeriesCollection.NewSeries
            With sr1
                ' Each fixed array has twelve values, matching the twelve columns of the source
                ' range.
                .Values = New Int16() {100, 120, 80, 160, 240, 80, _
                  90, 110, 88, 124, 64, 100}
            End With
            Dim sr2 As Excel.Series = ch.SeriesCollection.NewSeries
            With sr2
                .Values = New Int16() {200, 220, 180, 160, 240, 180, _
                   190, 210, 188, 224, 164, 200}
            End With
            scoll.Item(2).Interior.ColorIndex = 4
            scoll.Item(3).Interior.ColorIndex = 8
        Catch Cx As COMException
            MessageBox.Show("COMException:" & Cx.Message, My.Application.Info.Title)
        Catch Ex As Exception
            MessageBox.Show(Ex.Message, My.Application.Info.Title)
        End Try
    End Sub

    ''' <summary> Diagramm </summary>
    Private Sub bnLinienDiagramm_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles bnLinienDiagramm.Click
        SetupExApp()
        Dim ws As Excel.Worksheet = CType(ExApp.ActiveSheet, Excel.Worksheet)
        Dim Wb As Excel.Workbook = ExApp.ActiveWorkbook
        Dim i As Int16
        'Zufallszahlen
        Dim Zufall As New Random()
        For i = 1 To 12
            ws.Cells(1, i).Value = Zufall.Next(1, 50) + 50
        Next i
        Try
            Dim R As Excel.Range = ws.Range(ws.Cells(1, 1), ws.Cells(1, 12))
            ' The chart starts as its own chart sheet; Location then moves it onto the data sheet
            ' as an embedded object, which is why it is read back through ws.ChartObjects
            ' afterwards.
            Dim ch As Excel.Chart = CType(Wb.Charts.Add, Excel.Chart)
            With ch
                .ChartType = Excel.XlChartType.xlLineMarkers
                .SetSourceData(R)
                .Location(Excel.XlChartLocation.xlLocationAsObject, ws.Name)
            End With
            ' Index 1 is the chart just moved here, since the sheet of a fresh workbook has no
            ' other embedded chart.
            Dim cho As Excel.ChartObject = CType(ws.ChartObjects(1), Excel.ChartObject)
            With cho.Chart
                .HasTitle = True
                .ChartTitle.Text = "Ein neuer Titel"
            End With
            ' Interior.ColorIndex=4 kann auf drei Arten gesetzt werden:
            cho.Interior.ColorIndex = 4
            cho.Interior.ColorIndex = 4
            cho.Interior.ColorIndex = 4
            cho.Chart.SeriesCollection(1).Interior.ColorIndex = 2
        Catch Cx As COMException
            MessageBox.Show("COMException: " & Cx.Message, My.Application.Info.Title)
        Catch Sx As SystemException
            MessageBox.Show("SystemException: " & Sx.Message, My.Application.Info.Title)
        End Try
    End Sub

    ''' <summary> TextboxShape </summary>
    Private Sub bnTextboxShape_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles bnTextboxShape1.Click
        SetupExApp()
        ' Width and height in points of the text box, which is anchored at the top-left corner of
        ' cell C2.
        Dim s As Integer = 200, h As Integer = 18
        Dim ws As Excel.Worksheet = CType(ExApp.ActiveSheet, Excel.Worksheet)
        Dim R As Excel.Range = ExApp.Range("C2")
        Dim sText As String = "Verkaufszahlen 2008"
        Try
            ' s=200; h=18
            With ws.Shapes.AddTextbox(Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, _
                                      R.Left, R.Top, s, h)
                .TextFrame.Characters().Text = sText
                ' The assigned text is centered horizontally inside the box.
                .TextFrame.HorizontalAlignment = Excel.Constants.xlCenter
                .Fill.Solid()
                .Fill.ForeColor.RGB = RGB(232, 232, 240)
                ' Gives the box a visible outline next to its solid light fill.
                .Line.Visible = Microsoft.Office.Core.MsoTriState.msoCTrue
            End With
        Catch Cx As COMException
            MessageBox.Show("COMException: " & Cx.Message, My.Application.Info.Title)
        Catch Sx As SystemException
            MessageBox.Show("SystemException: " & Sx.Message, My.Application.Info.Title)
        End Try
    End Sub

    ''' <summary> Textbox mit Text formatieren </summary>
    Private Sub bnTextbox2_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles bnTextboxShape2.Click
        SetupExApp()
        Try
            Dim ws As Excel.Worksheet = CType(ExApp.ActiveSheet, Excel.Worksheet)
            Dim sText As String = "ATTENTION: Datenglatteis"
            ' nach "ATTENTION" suchen
            Dim sSearch As String = "ATTENTION:"
            ' Textbox einfügen
            Dim tbx As Excel.Shape = ws.Shapes.AddTextbox( _
                 Microsoft.Office.Core.MsoTextOrientation.msoTextOrientationHorizontal, _
                  10, 10, 200, 50)
            ' Text 
            tbx.TextFrame.Characters().Text = sText
            ' Hintergrundfarbe
            tbx.Fill.ForeColor.RGB = RGB(234, 234, 234)
            ' Textformat
            With tbx.TextFrame.Characters( _
                    tbx.TextFrame.Characters().Text.IndexOf(sSearch, 0) + 1, _
                    sSearch.Length()).Font
                .ColorIndex = 3
                .Bold = True
                .Underline = True
            End With
        Catch Cx As COMException
            MessageBox.Show("COMException: " & Cx.Message, My.Application.Info.Title)
        Catch Sx As SystemException
            MessageBox.Show("SystemException: " & Sx.Message, My.Application.Info.Title)
        End Try
    End Sub

    ''' <summary> Bild einfügen </summary>
    Private Sub bnBildEinfuegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnBildEinfuegen.Click

        SetupExApp()
        Try
            ' *.bmp-Datei besorgen
            Dim LogoPfad As String = _
              New System.IO.DirectoryInfo(System.Environment.GetEnvironmentVariable( _
                                                           "systemroot")).GetFiles("*.bmp")(0).FullName
            Dim ws As Excel.Worksheet = CType(ExApp.ActiveSheet, Excel.Worksheet)
            ' Arguments are top, left, width and height in that order, as LogoSetzen declares
            ' them.
            LogoSetzen(ws, 10, 10, 50, 50, LogoPfad)
        Catch Cx As COMException
            MessageBox.Show("COMException: " & Cx.Message, My.Application.Info.Title)
        Catch Sx As SystemException
            MessageBox.Show("SystemException: " & Sx.Message, My.Application.Info.Title)
        End Try
    End Sub

    ''' <summary> Prozedur zum Logo einfügen </summary>
    Public Sub LogoSetzen(ByVal Sh As Excel.Worksheet, ByVal Top As Integer, _
                           ByVal Left As Integer, ByVal Breite As Integer, _
                           ByVal Hoehe As Integer, ByVal LogoPfad As String)
        Try
            Dim pic As Excel.Picture
            'Das Bild mit der gewünschten Breite in das Tabellenblatt einfügen
            pic = CType(Sh.Pictures.Insert(LogoPfad), Excel.Picture)
            With pic
                .Top = Top
                .Left = Left
                .Width = Breite
                .Height = Hoehe
            End With
        Catch Cx As COMException
            MessageBox.Show("COMException: " & Cx.Message, My.Application.Info.Title)
        Catch Sx As SystemException
            MessageBox.Show("SystemException: " & Sx.Message, My.Application.Info.Title)
        End Try
    End Sub

    ''' <summary> Daten einfügen + Farbe Serie </summary>
    Private Sub bnLiniendiagrammMarkierungen_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles bnLiniendiagrammMarkierungen.Click
        SetupExApp()
        Try
            Dim ws As Excel.Worksheet = CType(ExApp.ActiveSheet, Excel.Worksheet)
            'Alternativ:
            Dim ch As Excel.Chart = _
               CType(ws.ChartObjects, Excel.ChartObjects).Add(10, 40, 400, 200).Chart

            ' The array has eleven bytes, indexes 0 to 10; the loop writes indexes 1 to 10 into
            ' the ten cells, each value from 0 to 255.
            Dim daten(10) As Byte
            Dim r As New Random()
            r.NextBytes(daten)
            Dim i As Int32
            'Esel.-Range füllen
            For i = 1 To 10
                ws.Cells(1, i).Value = daten(i)
            Next i
            Dim rg As Excel.Range = ws.Range(ws.Cells(1, 1), ws.Cells(1, 10))
            Dim chts As Excel.ChartTitle
            Dim lgn As Excel.Legend
            With ch
                .ChartType = Excel.XlChartType.xlLineMarkers
                .SetSourceData(rg)
                ' The single series built from the ten-cell row is styled here via late binding on
                ' the returned object.
                With .SeriesCollection(1)
                    .Name = "Messwerte"
                    ' Marker-Eigenschaften setzen
                    .MarkerStyle = 8
                    .MarkerSize = 6
                    .MarkerforegroundColorIndex = 4
                    .MarkerbackgroundColorIndex = 4

                    .Border.Weight = Excel.XlBorderWeight.xlMedium
                    .Border.ColorIndex = 5
                End With
                ' Titel
                chts = .ChartTitle
                chts.Font.Size = 12
                chts.Font.Bold = True
                ' Legende
                lgn = .Legend
                lgn.Font.Size = 9
            End With
        Catch Cx As COMException
            MessageBox.Show("COMException: " & Cx.Message, My.Application.Info.Title)
        Catch Sx As SystemException
            MessageBox.Show("SystemException: " & Sx.Message, My.Application.Info.Title)
        End Try
    End Sub

    ''' <summary> Daten einfügen + Markierung </summary>
    Private Sub bnLiniendiagrammMitBitmap_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles bnLiniendiagrammMitBitmap.Click
        SetupExApp()
        Try
            Dim ws As Excel.Worksheet = CType(ExApp.ActiveSheet, Excel.Worksheet)
            'Alternativ:
            Dim ch As Excel.Chart = CType(ws.ChartObjects, Excel.ChartObjects).Add(10, 40, 400, 200).Chart
            Dim daten(10) As Byte
            Dim z As New Random()
            z.NextBytes(daten)
            Dim i As Int32
            For i = 1 To 10
                ws.Cells(1, i).Value = daten(i)
            Next i
            Dim rg As Excel.Range = ws.Range(ws.Cells(1, 1), ws.Cells(1, 10))
            ' Loads a picture from the user's pictures folder; if the file is missing the
            ' constructor throws and the SystemException handler reports it.
            Dim bmChart As Bitmap = New Bitmap( _
                String.Concat(Environment.GetFolderPath( _
                                  Environment.SpecialFolder.MyPictures), "\Smiley.png"))
            ' The second argument keeps the data on the clipboard after this application exits,
            ' and the bitmap is disposed once it has been placed there.
            Clipboard.SetDataObject(bmChart, True)
            bmChart.Dispose()
            Dim chts As Excel.ChartTitle
            Dim lgn As Excel.Legend
            With ch
                .ChartType = Excel.XlChartType.xlLineMarkers
                .SetSourceData(rg)
                ' SeriesCollection: Serie umwandeln
                Dim sr As Excel.Series = CType(.SeriesCollection(1), Excel.Series)
                sr.Name = "Messwerte"
                sr.MarkerStyle = Excel.XlMarkerStyle.xlMarkerStyleCircle
                sr.MarkerSize = 6
                sr.MarkerForegroundColorIndex = 4
                sr.MarkerBackgroundColorIndex = 4
                sr.Border.Weight = Excel.XlBorderWeight.xlMedium
                sr.Border.ColorIndex = 5
                Dim pt As Excel.Point
                ' Pasting the clipboard image onto each data point replaces that point's marker
                ' with the picture, so this must follow the clipboard call above.
                For Each pt In sr.Points
                    pt.Paste()
                Next pt
                ' Titel
                chts = .ChartTitle
                chts.Font.Size = 12
                chts.Font.Bold = True
                ' Legende
                lgn = .Legend
                lgn.Font.Size = 9
            End With
        Catch Cx As COMException
            MessageBox.Show("COMException: " & Cx.Message, My.Application.Info.Title)
        Catch Sx As SystemException
            MessageBox.Show("SystemException: " & Sx.Message, My.Application.Info.Title)
        End Try
    End Sub

    ''' <summary> Importmöglichkeit von .csv-Dateien </summary>
    Private Sub bnCSVImport_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles bnCSVImport.Click
        SetupExApp()
        Try
            Using ofd As New OpenFileDialog
                With ofd
                    .Filter = "Csv-Dateien (*.Csv)|*.csv|Alle Dateien|*.*"
                    .InitialDirectory = My.Application.Info.DirectoryPath
                    ' The window of this Excel instance becomes the dialog's owner,
                    ' so the dialog shows in front of it.
                    Dim oNW As New NativeWindow
                    ' The handle is borrowed only for the dialog's lifetime; ReleaseHandle
                    ' detaches the NativeWindow without affecting Excel's window.
                    oNW.AssignHandle(New IntPtr(ExApp.Hwnd))
                    Dim Ergebnis As DialogResult = .ShowDialog(oNW)
                    oNW.ReleaseHandle()
                    If Ergebnis = DialogResult.OK Then
                        Dim colType As Excel.XlColumnDataType = Excel.XlColumnDataType.xlTextFormat
                        ' Five field descriptions, each with text format, so the imported columns
                        ' are not converted to numbers or dates by Excel.
                        Dim columnInfo(,) As Object = {{1, colType}, _
                                {1, colType}, {1, colType}, {1, colType}, {1, colType}}
                        ' The ninth argument selects comma as delimiter and the thirteenth passes
                        ' the field descriptions; OpenText opens a new workbook that becomes
                        ' active, which the ActiveSheet lookup below relies on.
                        ExApp.Workbooks.OpenText(.FileName, , , , , , , , True, , , , columnInfo)
                        Dim oSheet As Excel.Worksheet = _
                              CType(ExApp.ActiveSheet, Excel.Worksheet)
                        ' A1:E5 is treated as one header row with four data rows; data outside
                        ' this fixed area is not part of the list.
                        Dim oList As Excel.ListObject = _
                              oSheet.ListObjects.Add(Excel.XlListObjectSourceType.xlSrcRange, _
                               oSheet.Range("A1:E5"), , Excel.XlYesNoGuess.xlYes)

                        ' The totals row labels column 1 and sums columns 2 to 4; column 5 keeps
                        ' no calculation.
                        oList.ShowTotals = True
                        oList.ListColumns(1).Total.Value2 = "Summe"
                        For i As Int16 = 2 To 4
                            oList.ListColumns(i).TotalsCalculation = _
                                                 Excel.XlTotalsCalculation.xlTotalsCalculationSum
                        Next i
                    End If
                End With
            End Using
        Catch Cx As COMException
            MessageBox.Show("COMException: " & Cx.Message, My.Application.Info.Title)
        Catch Sx As SystemException
            MessageBox.Show("SystemException: " & Sx.Message, My.Application.Info.Title)
        End Try
    End Sub

    ''' <summary> XML-Daten importieren </summary>
    Private Sub bnXMLImport_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles bnXMLImport.Click
        SetupExApp()
        Try
            Using ofd As New OpenFileDialog
                With ofd
                    .Filter = "Xml-Dateien (*.xml)|*.xml|Alle Dateien|*.*"
                    .InitialDirectory = My.Application.Info.DirectoryPath
                    Dim oNW As New NativeWindow
                    oNW.AssignHandle(New IntPtr(ExApp.Hwnd))
                    Dim Ergebnis As DialogResult = .ShowDialog(oNW)
                    oNW.ReleaseHandle()
                    If Ergebnis = DialogResult.OK Then
                        Dim oBook As Excel.Workbook = ExApp.ActiveWorkbook

                        ' Alerts are turned off so the import does not stop at a dialog of
                        ' Excel's.
                        ExApp.DisplayAlerts = False
                        ' Nothing lets Excel choose or create the XML map, True overwrites
                        ' existing data, and the data lands starting at A1 of the active sheet.
                        oBook.XmlImport(.FileName, Nothing, _
                          True, oBook.ActiveSheet.Range("A1"))
                        ' The import creates a list on the sheet, read back here as list 1 of the
                        ' fresh sheet.
                        Dim oList As Excel.ListObject = _
                            ExApp.ActiveSheet.ListObjects(1)
                        oList.ShowTotals = True
                        oList.TotalsRowRange.Cells(, 1).Value2 = "Durchschnitt"
                        ' The column is looked up by header name, so the XML file must supply an
                        ' AnzahlLogins element; otherwise the lookup throws and the error is
                        ' reported.
                        oList.ListColumns("AnzahlLogins").TotalsCalculation = _
                           Excel.XlTotalsCalculation.xlTotalsCalculationAverage
                    End If
                End With
            End Using
        Catch Cx As COMException
            MessageBox.Show("COMException: " & Cx.Message, My.Application.Info.Title)
        Catch Sx As SystemException
            MessageBox.Show("SystemException: " & Sx.Message, My.Application.Info.Title)
        End Try
    End Sub

    ''' <summary>ListObject via AdressierungVBA</summary>
    Private Sub bnBereichInListe_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles bnBereichInListe.Click
        SetupExApp()
        Dim oList As Excel.ListObject
        Dim oBook As Excel.Workbook = ExApp.ActiveWorkbook
        Try
            With ExApp.ActiveSheet
                ' Header text in A1 becomes the list column name used for the totals lookup below.
                .Range("A1").Value = "Logins"
                .Range("A2").Value = 20
                .Range("A3").Value = 30
                .Range("A4").Value = 40
                .Range("A5").Value = 50
            End With

            '       Add(SourceType, Source, LinkSource, XlListObjectHasHeaders, Destination) 
            oList = ExApp.ActiveSheet.ListObjects. _
                Add(1, oBook.ActiveSheet.Range("A1:A5"))
            With oList
                .ShowTotals = True
                ' With the four values 20, 30, 40 and 50 the totals row shows their average, 35.
                .ListColumns("Logins").TotalsCalculation = _
                    Excel.XlTotalsCalculation.xlTotalsCalculationAverage
            End With
        Catch Cx As COMException
            MessageBox.Show("COMException: " & Cx.Message, My.Application.Info.Title)
        Catch Sx As SystemException
            MessageBox.Show("SystemException: " & Sx.Message, My.Application.Info.Title)
        End Try

    End Sub

    ''' <summary> Diagramm-Prozedur aufrufen </summary>
    Private Sub bnDiagrammPlatzieren_Click(ByVal sender As System.Object, _
          ByVal e As System.EventArgs) Handles bnDiagrammPlatzieren.Click
        SetupExApp()
        Dim wb As Excel.Workbook = ExApp.ActiveWorkbook
        Dim ws As Excel.Worksheet = CType(ExApp.ActiveSheet, Excel.Worksheet)
        Dim i As Int16
        ' Zufallszahlen
        Dim Zufall As New Random()
        For i = 1 To 12
            ws.Cells(1, i).Value = Zufall.Next(1, 50) + 50
        Next i
        Try
            Dim R As Excel.Range = ws.Range(ws.Cells(1, 1), ws.Cells(1, 12))
            Dim ch As Excel.Chart = CType(wb.Charts.Add(), Excel.Chart)
            With ch
                .ChartType = Excel.XlChartType.xlLineMarkers
                .SetSourceData(R)
                ' As in the line chart handler, the chart sheet is moved onto the data sheet so it
                ' becomes ChartObjects(1) there.
                .Location(Excel.XlChartLocation.xlLocationAsObject, ws.Name)
            End With
            Dim cho As Excel.ChartObject = ws.ChartObjects(1)
            With cho.Chart
                .HasTitle = True
                .ChartTitle.Text = "Dies ist der Titel"
            End With
            ' Places the chart at A3, below the data row, at 320 by 200 points.
            DiagrammPlatzieren(cho.ShapeRange, ws.Range("A3"), 320, 200)
        Catch Cx As COMException
            MessageBox.Show("COMException: " & Cx.Message, My.Application.Info.Title)
        Catch Sx As SystemException
            MessageBox.Show("SystemException: " & Sx.Message, My.Application.Info.Title)
        End Try
    End Sub

    ''' <summary> Diagramm einfügen </summary>
    Public Sub DiagrammPlatzieren(ByVal Shp As Excel.ShapeRange, ByVal R As Excel.Range, _
       ByVal Breite As Single, ByVal Hoehe As Single)
        With Shp
            .Left = R.Left
            .Top = R.Top
            .Width = Breite
            .Height = Hoehe
        End With
    End Sub
End Class
