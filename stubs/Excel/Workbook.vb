' Stand-in for Microsoft.Office.Interop.Excel: workbooks, their sheets and names, held by NPOI, with
' their custom document properties and custom XML parts; OpenXML opens XML files in Excel's modes.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Xml.Linq
Imports Microsoft.Office.Core
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports NPOI.XSSF.UserModel
Imports NPOI.OpenXml4Net.OPC

Public Class Workbooks
    Implements IEnumerable

    ReadOnly App As Application
    ReadOnly Liste As New List(Of Workbook)
    Friend Aktiv As Workbook

    Friend Sub New(app As Application)
        Me.App = app
    End Sub

    ''' <summary>A new workbook with the sheets Tabelle1 to Tabelle3.</summary>
    Public Function Add(Optional Template As Object = Nothing) As Workbook
        Dim npoi As New XSSFWorkbook()
        ' Template is ignored, unlike Excel, which bases the new workbook on the given file or
        ' sheet type.
        For i = 1 To 3
            npoi.CreateSheet("Tabelle" & i)
        Next
        Return Aufnehmen(New Workbook(App, npoi, Nothing))
    End Function

    ''' <summary>Opens a workbook package; a file that is none (no zip header) is XML, opened as OpenXML opens it.</summary>
    Public Function Open(Filename As String) As Workbook
        Dim voll = Path.GetFullPath(Filename)
        Dim inhalt = File.ReadAllBytes(voll)
        ' A file counts as a package only by its leading PK bytes, so a legacy .xls or a CSV file
        ' goes to OpenXML and fails to load as XML, unlike Excel, which opens both.
        If inhalt.Length < 2 OrElse inhalt(0) <> AscW("P"c) OrElse inhalt(1) <> AscW("K"c) Then Return OpenXML(voll)
        Return Aufnehmen(New Workbook(App, New XSSFWorkbook(New MemoryStream(inhalt)), voll))
    End Function

    ''' <summary>
    ''' Opens an XML file: an XML Spreadsheet 2003 file as a workbook; other XML as a table mapped to
    ''' its inferred schema (xlXmlLoadImportToList), as flat rows under their paths, the values that do
    ''' not repeat on each row (xlXmlLoadOpenXml),
    ''' or as the map alone (xlXmlLoadMapXml); xlXmlLoadPromptUser asks which. Style sheets are not
    ''' applied: asked for, the open fails.
    ''' </summary>
    Public Function OpenXML(Filename As String, Optional Stylesheets As Object = Nothing, Optional LoadOption As Object = Nothing) As Workbook
        Dim dokument = XDocument.Load(Filename)
        If Tabelle2003.IstTabelle(dokument) Then Return Aufnehmen(Tabelle2003.Lesen(App, dokument))
        If Stylesheets IsNot Nothing AndAlso Not TypeOf Stylesheets Is Global.System.Reflection.Missing Then
            Throw New COMException("Style sheets are not applied: " & Filename)
        End If
        Dim modus = If(LoadOption Is Nothing OrElse TypeOf LoadOption Is Global.System.Reflection.Missing, XlXmlLoadOption.xlXmlLoadPromptUser, CType(LoadOption, XlXmlLoadOption))
        If modus = XlXmlLoadOption.xlXmlLoadPromptUser Then
            Using frage As New XmlOeffnenDialog()
                If frage.ShowDialog() <> DialogResult.OK Then Return Nothing
                modus = frage.Modus
            End Using
        End If
        Dim mappe = Add()
        If modus = XlXmlLoadOption.xlXmlLoadOpenXml Then
            Dim blatt = mappe.Worksheets(1)
            Dim zeilenPfad = Wiederholt(dokument.Root)
            Dim zeilen = dokument.Root.DescendantsAndSelf().Where(Function(e) Pfad(e) = zeilenPfad).ToList()
            ' The values outside the repeating element come first and repeat on each row.
            Dim wurzelPfad = Pfad(dokument.Root)
            Dim fest = Blaetter(dokument.Root).Select(Function(b) New KeyValuePair(Of String, String)(If(b.Key = "", wurzelPfad, wurzelPfad & "/" & b.Key), b.Value)).
                Where(Function(b) Not (b.Key & "/").StartsWith(zeilenPfad & "/")).GroupBy(Function(b) b.Key).Select(Function(g) g.First()).ToList()
            Dim werte = Function(zeile As XElement) fest.Concat(Blaetter(zeile).Select(Function(b) New KeyValuePair(Of String, String)(zeilenPfad & "/" & b.Key, b.Value)))
            Dim spalten = zeilen.SelectMany(werte).Select(Function(b) b.Key).Distinct().ToList()
            For s = 0 To spalten.Count - 1
                blatt.Cells(1, s + 1).Value = spalten(s)
            Next
            For z = 0 To zeilen.Count - 1
                For Each blattwert In werte(zeilen(z))
                    blatt.Cells(z + 2, spalten.IndexOf(blattwert.Key) + 1).Value = blattwert.Value
                Next
            Next
            Return mappe
        End If
        Dim karte = mappe.XmlMaps.Add(File.ReadAllText(Filename))
        If modus = XlXmlLoadOption.xlXmlLoadImportToList Then AlsListe(karte, dokument, mappe.Worksheets(1).Range("A1"), Filename)
        Return mappe
    End Function

    ''' <summary>Imports the XML file as a table from the cell on, its columns mapped to the map.</summary>
    Friend Shared Sub AlsListe(karte As XmlMap, dokument As XDocument, ziel As Range, Filename As String)
        Dim zeilenPfad = Wiederholt(dokument.Root)
        Dim zeile = dokument.Root.DescendantsAndSelf().First(Function(e) Pfad(e) = zeilenPfad)
        Dim spalten = Blaetter(zeile).Select(Function(b) b.Key).ToList()
        Dim schritt = Function(e As XElement) If(e.Name.NamespaceName = "", "", karte.RootElementNamespace.Prefix & ":") & e.Name.LocalName
        Dim xpath = "/" & String.Join("/", zeile.AncestorsAndSelf().Reverse().Select(schritt))
        ziel.Worksheet.ListObjects.Anlegen(ziel.Worksheet.Range(ziel, ziel.Cells(2, spalten.Count)), spalten.Select(Function(s) s.Split("/"c).Last().TrimStart("@"c)).ToList())
        For s = 0 To spalten.Count - 1
            Dim relativ = String.Join("/", spalten(s).Split("/"c).Select(Function(t) If(t.StartsWith("@") OrElse karte.RootElementNamespace.Prefix = "", t, karte.RootElementNamespace.Prefix & ":" & t)))
            ziel.Cells(1, s + 1).XPath.SetValue(karte, xpath & "/" & relativ)
        Next
        karte.Import(Filename)
    End Sub

    ''' <summary>
    ''' Opens a text file as a new workbook, a row a line, split at the delimiters chosen (quotes
    ''' enclose a field). The columns FieldInfo gives as xlTextFormat stay text; the others are taken
    ''' as typed input.
    ''' </summary>
    Public Sub OpenText(Filename As String, Optional Origin As Object = Nothing, Optional StartRow As Object = Nothing, Optional DataType As Object = Nothing,
                        Optional TextQualifier As Object = Nothing, Optional ConsecutiveDelimiter As Object = Nothing, Optional Tab As Object = Nothing,
                        Optional Semicolon As Object = Nothing, Optional Comma As Object = Nothing, Optional Space As Object = Nothing,
                        Optional Other As Object = Nothing, Optional OtherChar As Object = Nothing, Optional FieldInfo As Object = Nothing)
        ' Origin, StartRow, DataType, TextQualifier and ConsecutiveDelimiter are ignored: the file
        ' is always read from its first line as delimited text with double quotes, and FieldInfo's
        ' types other than text, such as skipped or date columns, have no effect, unlike Excel.
        Dim ja = Function(o As Object) o IsNot Nothing AndAlso Not TypeOf o Is Global.System.Reflection.Missing AndAlso CBool(o)
        Dim trenner = {If(ja(Tab), vbTab, Nothing), If(ja(Semicolon), ";", Nothing), If(ja(Comma), ",", Nothing), If(ja(Space), " ", Nothing),
                       If(ja(Other), CStr(OtherChar), Nothing)}.Where(Function(t) t IsNot Nothing).ToArray()
        Dim alsText As New HashSet(Of Integer)
        Dim info = TryCast(FieldInfo, Array)
        If info IsNot Nothing Then
            For i = info.GetLowerBound(0) To info.GetUpperBound(0)
                If CInt(info.GetValue(i, info.GetLowerBound(1) + 1)) = XlColumnDataType.xlTextFormat Then alsText.Add(CInt(info.GetValue(i, info.GetLowerBound(1))))
            Next
        End If
        Dim npoi As New XSSFWorkbook()
        npoi.CreateSheet(Path.GetFileNameWithoutExtension(Filename))
        Dim blatt = Aufnehmen(New Workbook(App, npoi, Path.GetFullPath(Filename))).Worksheets(1)
        Using leser As New Microsoft.VisualBasic.FileIO.TextFieldParser(Filename) With {.Delimiters = trenner, .HasFieldsEnclosedInQuotes = True}
            Dim z = 0
            While Not leser.EndOfData
                z += 1
                Dim felder = leser.ReadFields()
                For s = 1 To felder.Length
                    Dim zelle = blatt.Cells(z, s)
                    If alsText.Contains(s) Then zelle.Zelle(zelle.Zeile1, zelle.Spalte1, True).SetCellValue(felder(s - 1)) Else zelle.Value = felder(s - 1)
                Next
            End While
        End Using
        blatt.Veraendert(blatt.Cells)
    End Sub

    Private Shared Function Pfad(e As XElement) As String
        Return "/" & String.Join("/", e.AncestorsAndSelf().Reverse().Select(Function(a) a.Name.LocalName))
    End Function

    ''' <summary>The path of the first element that repeats under its parent; the root's if none does.</summary>
    Private Shared Function Wiederholt(wurzel As XElement) As String
        Dim erstes = wurzel.Descendants().FirstOrDefault(Function(e) e.Parent.Elements(e.Name).Count() > 1)
        Return Pfad(If(erstes, wurzel))
    End Function

    ''' <summary>The values below an element (attributes and elements without elements), by their relative paths.</summary>
    Private Shared Function Blaetter(element As XElement) As IEnumerable(Of KeyValuePair(Of String, String))
        Dim relativ = Function(e As XElement) String.Join("/", e.AncestorsAndSelf().TakeWhile(Function(a) a IsNot element.Parent).Reverse().Skip(1).Select(Function(a) a.Name.LocalName))
        Dim verbinden = Function(a As String, b As String) If(a = "", b, a & "/" & b)
        Return element.DescendantsAndSelf().SelectMany(Function(e) e.Attributes().Where(Function(a) Not a.IsNamespaceDeclaration).
                   Select(Function(a) New KeyValuePair(Of String, String)(verbinden(relativ(e), "@" & a.Name.LocalName), a.Value)).
                   Concat(If(e.HasElements OrElse e Is element AndAlso e.HasAttributes AndAlso e.Value = "", {}, {New KeyValuePair(Of String, String)(relativ(e), e.Value)})))
    End Function

    Private Function Aufnehmen(mappe As Workbook) As Workbook
        Liste.Add(mappe)
        Aktiv = mappe
        If App.Visible Then App.Fenster.Anzeigen()
        Return mappe
    End Function

    Default Public ReadOnly Property Item(Index As Object) As Workbook
        Get
            ' An unknown name throws InvalidOperationException from First and an index out of
            ' range ArgumentOutOfRangeException, unlike Excel's subscript-out-of-range COM error.
            If TypeOf Index Is String Then Return Liste.First(Function(m) m.Name.Equals(CStr(Index), StringComparison.OrdinalIgnoreCase))
            Return Liste(CInt(Index) - 1)
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return Liste.Count
        End Get
    End Property

    Friend Sub Entfernen(mappe As Workbook)
        Liste.Remove(mappe)
        If Aktiv Is mappe Then Aktiv = Liste.LastOrDefault()
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.GetEnumerator()
    End Function
End Class

Public Class Workbook

    Public ReadOnly Property Application As Application
    Friend ReadOnly Mappe As XSSFWorkbook
    Friend ReadOnly Rechner As IFormulaEvaluator
    Private Datei As String
    Private ReadOnly Blaetter As New Dictionary(Of ISheet, Worksheet)
    Friend AktivesBlatt As Worksheet

    Private Format As XlFileFormat = XlFileFormat.xlOpenXMLWorkbook

    ''' <summary>Raised before the workbook is saved; Cancel stops the save.</summary>
    Public Event BeforeSave(SaveAsUI As Boolean, ByRef Cancel As Boolean)
    ''' <summary>Raised before XML data of a map is exported or imported (when events are enabled); Cancel stops it.</summary>
    Public Event BeforeXmlExport(Map As XmlMap, Url As String, ByRef Cancel As Boolean)
    Public Event BeforeXmlImport(Map As XmlMap, Url As String, IsRefresh As Boolean, ByRef Cancel As Boolean)

    Public ReadOnly Property CustomXMLParts As New CustomXMLParts()
    Private ReadOnly Eigenschaften As New DocumentProperties()

    ''' <summary>The stand-in's own store for the VSTO data cache, saved as a part of the package.</summary>
    Public Property DatenCache As String

    Private Shared ReadOnly CacheTeil As PackagePartName = PackagingUriHelper.CreatePartName("/customXml/vstoDataCache.xml")

    Friend Sub New(app As Application, mappe As XSSFWorkbook, datei As String)
        Me.Application = app
        Me.Mappe = mappe
        Me.Datei = datei
        Rechner = mappe.GetCreationHelper().CreateFormulaEvaluator()
        If mappe.Package.ContainPart(CacheTeil) Then
            Using leser As New StreamReader(mappe.Package.GetPart(CacheTeil).GetInputStream())
                DatenCache = leser.ReadToEnd()
            End Using
        End If
        For Each teil In mappe.Package.GetParts().Where(Function(t) Regex.IsMatch(t.PartName.Name, "^/customXml/item\d+\.xml$", RegexOptions.IgnoreCase)).OrderBy(Function(t) t.PartName.Name)
            Using leser As New StreamReader(teil.GetInputStream())
                CustomXMLParts.Add(leser.ReadToEnd())
            End Using
        Next
        For Each eigenschaft In mappe.GetProperties().CustomProperties.GetUnderlyingProperties().GetPropertyList()
            Eigenschaften.Add(eigenschaft.name, False, If(TypeOf eigenschaft.Item Is String, MsoDocProperties.msoPropertyTypeString, MsoDocProperties.msoPropertyTypeNumber), eigenschaft.Item)
        Next
        AktivesBlatt = Blatt(mappe.GetSheetAt(mappe.ActiveSheetIndex))
        Neuberechnen()
    End Sub

    ''' <summary>The custom document properties (Office's DocumentProperties).</summary>
    Public ReadOnly Property CustomDocumentProperties As Object
        Get
            Return Eigenschaften
        End Get
    End Property

    Friend Sub VorExport(karte As XmlMap, url As String)
        Dim abbrechen = False
        If Application.EnableEvents Then RaiseEvent BeforeXmlExport(karte, url, abbrechen)
        If abbrechen Then Throw New COMException("The XML export was cancelled.")
    End Sub

    Friend Sub VorImport(karte As XmlMap, url As String, erneut As Boolean)
        Dim abbrechen = False
        If Application.EnableEvents Then RaiseEvent BeforeXmlImport(karte, url, erneut, abbrechen)
        If abbrechen Then Throw New COMException("The XML import was cancelled.")
    End Sub

    Friend Function Blatt(sheet As ISheet) As Worksheet
        Dim ws As Worksheet = Nothing
        If Not Blaetter.TryGetValue(sheet, ws) Then
            ws = New Worksheet(Me, sheet)
            Blaetter(sheet) = ws
        End If
        Return ws
    End Function

    Friend Sub Neuberechnen()
        Rechner.ClearAllCachedResultValues()
        Rechner.EvaluateAll()
    End Sub

    Public ReadOnly Property Name As String
        Get
            ' Every unsaved workbook is called Mappe1, unlike Excel, which numbers new workbooks
            ' on, so Item("Mappe1") always finds the first of them.
            Return If(Datei Is Nothing, "Mappe1", Global.System.IO.Path.GetFileName(Datei))
        End Get
    End Property

    Public ReadOnly Property FullName As String
        Get
            Return If(Datei, Name)
        End Get
    End Property

    ''' <summary>The workbook's folder; empty while it has not been saved.</summary>
    Public ReadOnly Property Path As String
        Get
            Return If(Datei Is Nothing, "", Global.System.IO.Path.GetDirectoryName(Datei))
        End Get
    End Property

    Public ReadOnly Property Worksheets As New Sheets(Me)

    Public ReadOnly Property Sheets As Sheets
        Get
            Return Worksheets
        End Get
    End Property

    Public ReadOnly Property ActiveSheet As Worksheet
        Get
            Return AktivesBlatt
        End Get
    End Property

    Public ReadOnly Property Names As New Names(Me)

    Public ReadOnly Property Charts As New Charts(Me)

    ''' <summary>Imports the XML file as a table at Destination (or the active sheet's A1), mapped to a map inferred from it.</summary>
    Public Function XmlImport(Url As String, ImportMap As XmlMap, Optional Overwrite As Object = Nothing, Optional Destination As Object = Nothing) As XlXmlImportResult
        ' Overwrite is ignored and the result is always success, unlike Excel, which appends to
        ' the existing data when Overwrite is False.
        Dim karte = If(ImportMap, XmlMaps.Add(File.ReadAllText(Url)))
        Workbooks.AlsListe(karte, XDocument.Load(Url), If(TryCast(Destination, Range), ActiveSheet.Range("A1")), Url)
        Return XlXmlImportResult.xlXmlImportSuccess
    End Function

    Public ReadOnly Property XmlMaps As New XmlMaps(Me)

    Public Sub Save()
        If Datei Is Nothing Then Throw New InvalidOperationException("The workbook has no file name yet: use SaveAs.")
        SaveAs(Datei, Format)
    End Sub

    ''' <summary>Saves as a workbook, or as XML Spreadsheet 2003 (xlXMLSpreadsheet: the cells only).</summary>
    Public Sub SaveAs(Filename As Object, Optional FileFormat As Object = Nothing)
        Dim abbrechen = False
        ' BeforeSave is raised even when Application.EnableEvents is False, unlike Excel and
        ' unlike VorExport and VorImport here.
        RaiseEvent BeforeSave(False, abbrechen)
        If abbrechen Then Return
        Datei = Global.System.IO.Path.GetFullPath(CStr(Filename))
        If FileFormat IsNot Nothing AndAlso Not TypeOf FileFormat Is Global.System.Reflection.Missing Then Format = CType(FileFormat, XlFileFormat)
        If Format = XlFileFormat.xlXMLSpreadsheet Then
            File.WriteAllText(Datei, Tabelle2003.Schreiben(Worksheets.Cast(Of Worksheet)().Select(Function(b) b.UsedRange)))
            Return
        End If
        For Each teil In Mappe.Package.GetParts().Where(Function(t) Regex.IsMatch(t.PartName.Name, "^/customXml/item\d+\.xml$", RegexOptions.IgnoreCase)).ToList()
            Mappe.Package.RemovePart(teil.PartName)
        Next
        Dim nummer = 0
        For Each teil As CustomXMLPart In CustomXMLParts
            nummer += 1
            Using schreiber As New StreamWriter(Mappe.Package.CreatePart(PackagingUriHelper.CreatePartName("/customXml/item" & nummer & ".xml"), "application/xml").GetOutputStream())
                schreiber.Write(teil.XML)
            End Using
        Next
        Dim liste = Mappe.GetProperties().CustomProperties.GetUnderlyingProperties().GetPropertyList()
        liste.Clear()
        For Each eigenschaft As DocumentProperty In Eigenschaften
            ' Each property is written as text, so a numeric property comes back as a string after
            ' saving and reopening, unlike Excel, which keeps its type.
            Mappe.GetProperties().CustomProperties.AddProperty(eigenschaft.Name, Convert.ToString(eigenschaft.Value, Globalization.CultureInfo.InvariantCulture))
        Next
        If Mappe.Package.ContainPart(CacheTeil) Then Mappe.Package.RemovePart(CacheTeil)
        If Not String.IsNullOrEmpty(DatenCache) Then
            Dim teil = Mappe.Package.CreatePart(CacheTeil, "application/xml")
            Using schreiber As New StreamWriter(teil.GetOutputStream())
                schreiber.Write(DatenCache)
            End Using
        End If
        XmlMaps.Schreiben()
        Dim puffer As New MemoryStream()
        Mappe.Write(puffer, True)
        File.WriteAllBytes(Datei, puffer.ToArray())
    End Sub

    ''' <summary>Writes the data of the map to an XML file.</summary>
    Public Sub SaveAsXMLData(Filename As String, Map As XmlMap)
        Map.Export(Filename, True)
    End Sub

    Public Sub Close(Optional SaveChanges As Object = Nothing)
        ' With SaveChanges omitted the workbook closes unsaved without asking, unlike Excel, which
        ' asks whether to save changes.
        If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then Save()
        Application.Workbooks.Entfernen(Me)
    End Sub
End Class

Public Class Sheets
    Implements IEnumerable

    ReadOnly Mappe As Workbook

    Friend Sub New(mappe As Workbook)
        Me.Mappe = mappe
    End Sub

    Default Public ReadOnly Property Item(Index As Object) As Worksheet
        Get
            Dim sheet = If(TypeOf Index Is String, Mappe.Mappe.GetSheet(CStr(Index)), Mappe.Mappe.GetSheetAt(CInt(Index) - 1))
            If sheet Is Nothing Then Throw New ArgumentException("No sheet " & CStr(Index))
            Return Mappe.Blatt(sheet)
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return Mappe.Mappe.NumberOfSheets
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Enumerable.Range(1, Count).Select(Function(i) Item(i)).GetEnumerator()
    End Function
End Class

Public Class Names
    ReadOnly Mappe As Workbook
    ReadOnly Blatt As Worksheet

    ''' <summary>The workbook's names; blatt: those a sheet adds refer to its cells.</summary>
    Friend Sub New(mappe As Workbook, Optional blatt As Worksheet = Nothing)
        Me.Mappe = mappe
        Me.Blatt = blatt
    End Sub

    ''' <summary>A name for the cells RefersTo gives ("=$A$1"), on the sheet, or the active one.</summary>
    Public Function Add(Optional Name As Object = Nothing, Optional RefersTo As Object = Nothing) As Name
        Dim eintrag = Mappe.Mappe.CreateName()
        eintrag.NameName = CStr(Name)
        Dim bezug = CStr(RefersTo).TrimStart("="c)
        ' The name is always workbook-level, even when added through a sheet's Names, unlike
        ' Excel, where a sheet's Names.Add makes a name local to that sheet.
        eintrag.RefersToFormula = If(bezug.Contains("!"), bezug, "'" & If(Blatt, Mappe.ActiveSheet).Name & "'!" & bezug)
        Return New Name(Mappe, eintrag)
    End Function

    Default Public ReadOnly Property Item(Index As Object) As Name
        Get
            Dim n = If(TypeOf Index Is String, Mappe.Mappe.GetName(CStr(Index)), Mappe.Mappe.GetNameAt(CInt(Index) - 1))
            If n Is Nothing Then Throw New ArgumentException("No name " & CStr(Index))
            Return New Name(Mappe, n)
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return Mappe.Mappe.NumberOfNames
        End Get
    End Property
End Class

Public Class Name
    ReadOnly Mappe As Workbook
    ReadOnly Eintrag As IName

    Friend Sub New(mappe As Workbook, eintrag As IName)
        Me.Mappe = mappe
        Me.Eintrag = eintrag
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return Eintrag.NameName
        End Get
    End Property

    Public ReadOnly Property RefersTo As String
        Get
            Return "=" & Eintrag.RefersToFormula
        End Get
    End Property

    Public ReadOnly Property RefersToRange As Range
        Get
            Dim bereich As New AreaReference(Eintrag.RefersToFormula, Mappe.Mappe.SpreadsheetVersion)
            Dim blatt = Mappe.Blatt(Mappe.Mappe.GetSheet(bereich.FirstCell.SheetName))
            Return New Range(blatt, bereich.FirstCell.Row, bereich.FirstCell.Col, bereich.LastCell.Row, bereich.LastCell.Col)
        End Get
    End Property
End Class

Public Enum XlColumnDataType
    xlGeneralFormat = 1
    xlTextFormat = 2
End Enum
