' Stand-in for Microsoft.Office.Interop.Excel: the workbook's XML maps. Those in the file
' (xl/xmlMaps.xml) come from NPOI with their mapped cells and tables; maps added at run time (from a
' schema, or one inferred from XML data) are written there with their schemas, not their cells.
' Cells are mapped singly or as a table's columns (Range.XPath); export writes the mapped values as
' XML in the schema's order, validated against the schema when ShowImportExportValidationErrors is on
' (the errors shown in a message box);
' import writes an XML file's values into the mapped cells.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Xml
Imports System.Xml.Linq
Imports System.Xml.XPath
Imports NPOI.OpenXmlFormats.Spreadsheet
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.Model
Imports NPOI.XSSF.UserModel

Public Class XmlMaps
    Implements IEnumerable

    ReadOnly Mappe As Workbook
    Private _Liste As List(Of XmlMap)

    Friend Sub New(mappe As Workbook)
        Me.Mappe = mappe
    End Sub

    Friend ReadOnly Property Liste As List(Of XmlMap)
        Get
            If _Liste Is Nothing Then _Liste = Mappe.Mappe.GetCustomXMLMappings().Select(Function(k) New XmlMap(Mappe, k)).ToList()
            Return _Liste
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Object) As XmlMap
        Get
            If Not TypeOf Index Is String Then Return Liste(CInt(Index) - 1)
            Dim karte = Liste.FirstOrDefault(Function(k) k.Name.Equals(CStr(Index), StringComparison.OrdinalIgnoreCase))
            ' An unknown name throws ArgumentException in this stub; Excel raises a COMException
            ' instead.
            If karte Is Nothing Then Throw New ArgumentException("No XML map " & CStr(Index))
            Return karte
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return Liste.Count
        End Get
    End Property

    ''' <summary>
    ''' A new map from a schema (a file, or the schema's text) or from XML data, whose schema is
    ''' inferred; named after its root element as Excel names it (Root_Map, Root_Map1 …).
    ''' </summary>
    Public Function Add(Schema As String, Optional RootElementName As Object = Nothing) As XmlMap
        ' Schema text and local or UNC paths work here, but an http URL, which Excel accepts as
        ' Schema, goes to File.ReadAllText and fails.
        Dim text = If(Schema.TrimStart().StartsWith("<"), Schema, File.ReadAllText(Schema))
        Dim dokument = XDocument.Parse(text)
        If dokument.Root.Name <> XmlMap.Xs + "schema" Then text = Ableiten(dokument)
        Dim schemaDokument = XDocument.Parse(text)
        Dim wurzel = If(RootElementName Is Nothing OrElse TypeOf RootElementName Is Global.System.Reflection.Missing,
                        schemaDokument.Root.Elements(XmlMap.Xs + "element").First().@name, CStr(RootElementName))
        Dim name = wurzel & "_Map"
        Dim nummer = 0
        While Liste.Any(Function(k) k.Name = name & If(nummer = 0, "", CStr(nummer)))
            nummer += 1
        End While
        Dim uri = If(schemaDokument.Root.@targetNamespace, "")
        Dim praefix = ""
        If uri <> "" Then
            Dim vorhanden = Liste.SelectMany(Function(k) k.Namensraeume).FirstOrDefault(Function(n) n.Value = uri).Key
            praefix = If(vorhanden, "ns" & (Liste.SelectMany(Function(k) k.Namensraeume.Keys).Distinct().Count() + 1))
        End If
        Dim neu As New XmlMap(Mappe, name & If(nummer = 0, "", CStr(nummer)), text, wurzel, praefix, uri)
        Liste.Add(neu)
        Return neu
    End Function

    ''' <summary>The schema of XML data, as Excel infers it when it has none.</summary>
    Friend Shared Function Ableiten(daten As XDocument) As String
        Dim satz = New Schema.XmlSchemaInference().InferSchema(daten.CreateReader())
        Dim schema = satz.Schemas().Cast(Of Schema.XmlSchema)().First(Function(s) If(s.TargetNamespace, "") = daten.Root.Name.NamespaceName)
        Using schreiber As New StringWriter()
            schema.Write(schreiber)
            Return schreiber.ToString()
        End Using
    End Function

    ''' <summary>Writes the maps with their schemas into the package (xl/xmlMaps.xml).</summary>
    Friend Sub Schreiben()
        Dim info = Mappe.Mappe.GetRelations().OfType(Of MapInfo)().FirstOrDefault()
        If info Is Nothing Then
            If Liste.Count = 0 Then Return
            info = CType(Mappe.Mappe.CreateRelationship(XSSFRelation.CUSTOM_XML_MAPPINGS, XSSFFactory.GetInstance()), MapInfo)
        End If
        Dim ct = info.GetCTMapInfo()
        Dim alt = Liste.Where(Function(x) x.Karte IsNot Nothing).ToList()
        Dim schemas = alt.Select(Function(k) k.Karte.GetCTSchema()).Distinct().ToList()
        ct.Map.Clear()
        ct.Schema.Clear()
        ct.Schema.AddRange(schemas)
        For Each k In alt
            k.Karte.GetCTMap().Name = k.Name
            ct.Map.Add(k.Karte.GetCTMap())
        Next
        Dim nummer = If(ct.Map.Count = 0, 0UI, ct.Map.Max(Function(m) m.ID))
        For Each k In Liste.Where(Function(x) x.Karte Is Nothing)
            nummer += 1UI
            Dim schema As New XmlDocument()
            schema.LoadXml(k.SchemaText)
            ct.Schema.Add(New CT_Schema With {.ID = "Schema" & nummer, .Any = schema.DocumentElement})
            ct.Map.Add(New CT_Map With {.ID = nummer, .Name = k.Name, .RootElement = k.Wurzel, .SchemaID = "Schema" & nummer,
                                        .ShowImportExportValidationErrors = k.ShowImportExportValidationErrors, .AutoFit = True, .PreserveFormat = True})
        Next
        ct.SelectionNamespaces = String.Join(" ", Liste.SelectMany(Function(k) k.Namensraeume).Select(Function(n) "xmlns:" & n.Key & "='" & n.Value & "'").Distinct())
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.ToList().GetEnumerator()
    End Function
End Class

''' <summary>A mapped cell (Tabelle Nothing) or a mapped column of a table, and its XPath.</summary>
Friend Class Zuordnung
    Public Blatt As Worksheet
    Public Zeile, Spalte As Integer
    Public Tabelle As XSSFTable
    Public XPath As String

    Public Function Trifft(zelle As Range) As Boolean
        If zelle.Worksheet IsNot Blatt OrElse zelle.Spalte1 <> Spalte Then Return False
        If Tabelle Is Nothing Then Return zelle.Zeile1 = Zeile
        Return zelle.Zeile1 >= Tabelle.StartRowIndex AndAlso zelle.Zeile1 <= Tabelle.EndRowIndex
    End Function
End Class

Public Class XmlMap
    Friend Shared ReadOnly Xs As XNamespace = "http://www.w3.org/2001/XMLSchema"

    Friend ReadOnly Mappe As Workbook
    Friend ReadOnly Karte As XSSFMap
    Friend ReadOnly SchemaText As String
    Friend ReadOnly Wurzel As String
    Private _Zeigen As Boolean
    ''' <summary>The prefixes the XPaths use, and their namespaces.</summary>
    Friend ReadOnly Namensraeume As New Dictionary(Of String, String)
    Friend ReadOnly Zuordnungen As New List(Of Zuordnung)
    ''' <summary>The file last imported, which Refresh reads again.</summary>
    Friend Quelle As String

    Public Property Name As String

    Public ReadOnly Property RootElementNamespace As XmlNamespace
    Public ReadOnly Property Schemas As XmlSchemas
    Public ReadOnly Property DataBinding As XmlDataBinding

    ''' <summary>A map of the file, with the cells and table columns mapped there.</summary>
    Friend Sub New(mappe As Workbook, karte As XSSFMap)
        Me.New(mappe, karte.GetCTMap().Name, karte.GetSchema(), karte.GetCTMap().RootElement, "", "")
        Me.Karte = karte
        For Each m As Match In Regex.Matches(If(mappe.Mappe.GetMapInfo().GetCTMapInfo().SelectionNamespaces, ""), "xmlns:(\w+)='([^']*)'")
            Namensraeume(m.Groups(1).Value) = m.Groups(2).Value
        Next
        Dim uri = If(XDocument.Parse(SchemaText).Root.@targetNamespace, "")
        RootElementNamespace = New XmlNamespace(If(Namensraeume.FirstOrDefault(Function(n) n.Value = uri).Key, ""), uri)
        For Each zelle In karte.GetRelatedSingleXMLCell()
            Dim c = zelle.GetReferencedCell()
            Zuordnungen.Add(New Zuordnung With {.Blatt = mappe.Blatt(c.Sheet), .Zeile = c.RowIndex, .Spalte = c.ColumnIndex, .XPath = zelle.GetXpath()})
        Next
        For Each tabelle In karte.GetRelatedTables()
            Dim spalten = tabelle.GetCTTable().tableColumns.tableColumn
            For i = 0 To spalten.Count - 1
                If spalten(i).xmlColumnPr Is Nothing Then Continue For
                Zuordnungen.Add(New Zuordnung With {.Blatt = mappe.Blatt(tabelle.GetXSSFSheet()), .Tabelle = tabelle,
                                                    .Spalte = tabelle.StartColIndex + i, .XPath = spalten(i).xmlColumnPr.xpath})
            Next
        Next
    End Sub

    Friend Sub New(mappe As Workbook, name As String, schemaText As String, wurzel As String, praefix As String, uri As String)
        Me.Mappe = mappe
        Me.Name = name
        Me.SchemaText = schemaText
        Me.Wurzel = wurzel
        If praefix <> "" Then Namensraeume(praefix) = uri
        RootElementNamespace = New XmlNamespace(praefix, uri)
        Schemas = New XmlSchemas(schemaText)
        DataBinding = New XmlDataBinding(Me)
    End Sub

    Public Property ShowImportExportValidationErrors As Boolean
        Get
            Return If(Karte Is Nothing, _Zeigen, Karte.GetCTMap().ShowImportExportValidationErrors)
        End Get
        Set(value As Boolean)
            If Karte Is Nothing Then _Zeigen = value Else Karte.GetCTMap().ShowImportExportValidationErrors = value
        End Set
    End Property

    ''' <summary>The repeating element of each mapped table: the common parent of its columns' XPaths.</summary>
    Private Function Listen() As Dictionary(Of XSSFTable, String)
        Return Zuordnungen.Where(Function(z) z.Tabelle IsNot Nothing).GroupBy(Function(z) z.Tabelle).
            ToDictionary(Function(g) g.Key, Function(g) Eltern(g.Select(Function(z) z.XPath)))
    End Function

    Private Shared Function Eltern(pfade As IEnumerable(Of String)) As String
        Dim schritte = pfade.Select(Function(p) p.Split("/"c).Reverse().Skip(1).Reverse().ToArray()).ToList()
        Dim laenge = Enumerable.Range(0, schritte.Min(Function(s) s.Length)).TakeWhile(Function(i) schritte.All(Function(s) s(i) = schritte(0)(i))).Count()
        Return String.Join("/", schritte(0).Take(laenge))
    End Function

    ''' <summary>False where a table repeats inside another one's rows (a list of lists).</summary>
    Public ReadOnly Property IsExportable As Boolean
        Get
            Dim pfade = Listen().Values.ToList()
            Return Not pfade.Any(Function(a) pfade.Where(Function(b) b IsNot a).Any(Function(b) (b & "/").StartsWith(a & "/")))
        End Get
    End Property

    ''' <summary>Writes the mapped cells as XML into Data (validated when ShowImportExportValidationErrors is on).</summary>
    Public Function ExportXml(ByRef Data As String) As XlXmlExportResult
        Mappe.VorExport(Me, "")
        Dim xml = Erzeugen()
        If Not Gueltig(xml) Then Return XlXmlExportResult.xlXmlExportValidationFailed
        Data = xml
        Return XlXmlExportResult.xlXmlExportSuccess
    End Function

    ''' <summary>Writes the mapped cells to the file (validated when ShowImportExportValidationErrors is on).</summary>
    Public Function Export(Filename As String, Optional Overwrite As Object = Nothing) As XlXmlExportResult
        Mappe.VorExport(Me, Filename)
        Dim xml = Erzeugen()
        If Not Gueltig(xml) Then Return XlXmlExportResult.xlXmlExportValidationFailed
        If File.Exists(Filename) AndAlso Not (Overwrite IsNot Nothing AndAlso CBool(Overwrite)) Then
            Throw New IOException("The file exists: " & Filename)
        End If
        File.WriteAllText(Filename, xml)
        Return XlXmlExportResult.xlXmlExportSuccess
    End Function

    ''' <summary>Writes the values of the XML file into the mapped cells and tables.</summary>
    Public Function Import(Url As String, Optional Overwrite As Object = Nothing) As XlXmlImportResult
        ' Overwrite is ignored, so mapped tables are always resized to the file's rows, where
        ' Excel appends to them when Overwrite is False or omitted. No schema validation runs on
        ' import, even with ShowImportExportValidationErrors on, and the result is always success,
        ' whereas Excel can return xlXmlImportValidationFailed.
        Mappe.VorImport(Me, Url, False)
        Einlesen(Url)
        Return XlXmlImportResult.xlXmlImportSuccess
    End Function

    Friend Sub Einlesen(url As String)
        Dim dokument = XDocument.Load(url)
        Dim namen As New XmlNamespaceManager(New NameTable())
        For Each n In Namensraeume
            namen.AddNamespace(n.Key, n.Value)
        Next
        Dim wert = Function(ort As XNode, pfad As String) As String
                       Dim treffer = CType(ort.XPathEvaluate(pfad, namen), IEnumerable).Cast(Of XObject)().FirstOrDefault()
                       If TypeOf treffer Is XAttribute Then Return CType(treffer, XAttribute).Value
                       Return If(TypeOf treffer Is XElement, CType(treffer, XElement).Value, Nothing)
                   End Function
        For Each z In Zuordnungen.Where(Function(x) x.Tabelle Is Nothing)
            z.Blatt.Range(New NPOI.SS.Util.CellReference(z.Zeile, z.Spalte).FormatAsString()).Value = wert(dokument, z.XPath)
        Next
        For Each liste In Listen()
            Dim zeilen = dokument.XPathSelectElements(liste.Value, namen).ToList()
            Dim tabelle = liste.Key
            Dim blatt = Mappe.Blatt(tabelle.GetXSSFSheet())
            Dim objekt As New ListObject(blatt, tabelle)
            objekt.Resize(New Range(blatt, tabelle.StartRowIndex, tabelle.StartColIndex, tabelle.StartRowIndex + Math.Max(zeilen.Count, 1), tabelle.EndColIndex))
            For Each z In Zuordnungen.Where(Function(x) x.Tabelle Is tabelle)
                Dim relativ = z.XPath.Substring(liste.Value.Length + 1)
                For i = 0 To Math.Max(zeilen.Count, 1) - 1
                    blatt.Range(New NPOI.SS.Util.CellReference(tabelle.StartRowIndex + 1 + i, z.Spalte).FormatAsString()).Value =
                        If(i < zeilen.Count, wert(zeilen(i), relativ), Nothing)
                Next
            Next
        Next
        Quelle = url
    End Sub

    ''' <summary>The mapped cells' values as the elements and attributes their XPaths name, in the schema's order.</summary>
    Private Function Erzeugen() As String
        Dim name = Function(schritt As String) As XName
                       Dim teile = schritt.TrimStart("@"c).Split(":"c)
                       Return If(teile.Length = 2, XNamespace.Get(Namensraeume(teile(0))) + teile(1), XNamespace.None + teile(0))
                   End Function
        Dim wurzelElement As XElement = Nothing
        Dim setzen = Sub(start As XElement, schritte As IEnumerable(Of String), text As String)
                         Dim knoten = start
                         For Each schritt In schritte
                             If schritt.StartsWith("@") Then
                                 knoten.SetAttributeValue(name(schritt), text)
                                 Return
                             End If
                             Dim kind = knoten.Element(name(schritt))
                             If kind Is Nothing Then
                                 kind = New XElement(name(schritt))
                                 knoten.Add(kind)
                             End If
                             knoten = kind
                         Next
                         If text IsNot Nothing Then knoten.Value = text
                     End Sub
        Dim alle = Zuordnungen.Select(Function(z) z.XPath.Trim("/"c).Split("/"c)).ToList()
        If alle.Count = 0 Then Return ""
        wurzelElement = New XElement(name(alle(0)(0)))
        For Each z In Zuordnungen.Where(Function(x) x.Tabelle Is Nothing)
            setzen(wurzelElement, z.XPath.Trim("/"c).Split("/"c).Skip(1), Text(z.Blatt, z.Zeile, z.Spalte))
        Next
        For Each liste In Listen()
            Dim schritte = liste.Value.Trim("/"c).Split("/"c).Skip(1).ToArray()
            setzen(wurzelElement, schritte.Take(schritte.Length - 1), Nothing)
            Dim eltern = wurzelElement
            For Each schritt In schritte.Take(schritte.Length - 1)
                eltern = eltern.Element(name(schritt))
            Next
            Dim blatt = Mappe.Blatt(liste.Key.GetXSSFSheet())
            For zeile = liste.Key.StartRowIndex + 1 To liste.Key.EndRowIndex
                Dim element As New XElement(name(schritte.Last()))
                eltern.Add(element)
                For Each z In Zuordnungen.Where(Function(x) x.Tabelle Is liste.Key)
                    setzen(element, z.XPath.Substring(liste.Value.Length + 1).Split("/"c), Text(blatt, zeile, z.Spalte))
                Next
            Next
        Next
        ' Element order comes from where each name first appears anywhere in the schema text,
        ' found by a regex, not from the schema's structure as in Excel. Children whose names
        ' appear nowhere get IndexOf -1 and sort before the rest.
        Dim reihenfolge = Regex.Matches(SchemaText, "<(\w+:)?element\s+name=""([\w.-]+)""").Cast(Of Match)().Select(Function(m) m.Groups(2).Value).ToList()
        Ordnen(wurzelElement, reihenfolge)
        Return New XDocument(New XDeclaration("1.0", "UTF-8", "yes"), wurzelElement).ToString()
    End Function

    Private Shared Sub Ordnen(element As XElement, reihenfolge As List(Of String))
        Dim kinder = element.Elements().OrderBy(Function(k) reihenfolge.IndexOf(k.Name.LocalName)).ToList()
        element.Elements().Remove()
        element.Add(kinder)
        kinder.ForEach(Sub(k) Ordnen(k, reihenfolge))
    End Sub

    Private Function Text(blatt As Worksheet, zeile As Integer, spalte As Integer) As String
        Dim zelle = blatt.Blatt.GetRow(zeile)?.GetCell(spalte)
        If zelle Is Nothing Then Return ""
        Dim wert = Mappe.Rechner.Evaluate(zelle)
        If wert Is Nothing Then Return ""
        Select Case wert.CellType
            Case CellType.Numeric : Return wert.NumberValue.ToString("R", Globalization.CultureInfo.InvariantCulture)
            Case CellType.String : Return wert.StringValue
            Case CellType.Boolean : Return If(wert.BooleanValue, "true", "false")
            Case Else : Return ""
        End Select
    End Function

    Private Function Gueltig(xml As String) As Boolean
        If Not ShowImportExportValidationErrors Then Return True
        Dim einstellungen As New XmlReaderSettings() With {.ValidationType = System.Xml.ValidationType.Schema}
        einstellungen.Schemas.Add(Schema.XmlSchema.Read(New StringReader(SchemaText), Nothing))
        Dim fehler As New List(Of String)
        AddHandler einstellungen.ValidationEventHandler, Sub(s, e) fehler.Add(e.Message)
        Using leser = XmlReader.Create(New StringReader(xml), einstellungen)
            While leser.Read()
            End While
        End Using
        ' Excel reports the schema's messages itself.
        If fehler.Count > 0 Then MessageBox.Show(String.Join(Environment.NewLine, fehler), Mappe.Application.Name)
        Return fehler.Count = 0
    End Function

    ''' <summary>The connection of an imported map: its mapped cells and tables; Nothing before an import.</summary>
    Public ReadOnly Property WorkbookConnection As WorkbookConnection
        Get
            If Quelle Is Nothing Then Return Nothing
            Dim bereiche = Zuordnungen.Where(Function(z) z.Tabelle Is Nothing).Select(Function(z) New Range(z.Blatt, z.Zeile, z.Spalte, z.Zeile, z.Spalte)).
                Concat(Listen().Keys.Select(Function(t) New ListObject(Mappe.Blatt(t.GetXSSFSheet()), t).Range)).ToList()
            Return New WorkbookConnection(bereiche)
        End Get
    End Property

    Public Sub Delete()
        Mappe.XmlMaps.Liste.Remove(Me)
    End Sub
End Class

Public Class XmlNamespace
    Public ReadOnly Property Prefix As String
    Public ReadOnly Property Uri As String

    Friend Sub New(prefix As String, uri As String)
        Me.Prefix = prefix
        Me.Uri = uri
    End Sub
End Class

Public Class XmlSchemas
    ReadOnly Text As String

    Friend Sub New(text As String)
        Me.Text = text
    End Sub

    Default Public ReadOnly Property Item(Index As Object) As XmlSchema
        Get
            ' A map has exactly one schema in this stub, so only Index 1 is accepted; Excel's
            ' collection can hold several when a map's schema spans more than one file.
            If CInt(Index) <> 1 Then Throw New ArgumentOutOfRangeException(NameOf(Index))
            Return New XmlSchema(Text)
        End Get
    End Property
End Class

Public Class XmlSchema
    Public ReadOnly Property XML As String

    Friend Sub New(xml As String)
        Me.XML = xml
    End Sub
End Class

Public Class XmlDataBinding
    ReadOnly Karte As XmlMap

    Friend Sub New(karte As XmlMap)
        Me.Karte = karte
    End Sub

    ''' <summary>Imports the last imported file again.</summary>
    Public Function Refresh() As XlXmlImportResult
        If Karte.Quelle Is Nothing Then Throw New COMException("The XML map has no data source.")
        Karte.Mappe.VorImport(Karte, Karte.Quelle, True)
        Karte.Einlesen(Karte.Quelle)
        Return XlXmlImportResult.xlXmlImportSuccess
    End Function
End Class

Public Class WorkbookConnection
    Public ReadOnly Property Ranges As Ranges

    Friend Sub New(bereiche As List(Of Range))
        Ranges = New Ranges(bereiche)
    End Sub
End Class

Public Class Ranges
    ReadOnly Bereiche As List(Of Range)

    Friend Sub New(bereiche As List(Of Range))
        Me.Bereiche = bereiche
    End Sub

    Default Public ReadOnly Property Item(Index As Object) As Range
        Get
            Return Bereiche(CInt(Index) - 1)
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return Bereiche.Count
        End Get
    End Property
End Class

''' <summary>The XPath of a cell: the map and path it is mapped to, if any.</summary>
Public Class XPath
    ReadOnly Zelle As Range

    Friend Sub New(zelle As Range)
        Me.Zelle = zelle
    End Sub

    Private Function Finden(ByRef karte As XmlMap) As Zuordnung
        For Each k In Zelle.Worksheet.Parent.XmlMaps.Liste
            Dim z = k.Zuordnungen.FirstOrDefault(Function(x) x.Trifft(Zelle))
            If z IsNot Nothing Then
                karte = k
                Return z
            End If
        Next
        Return Nothing
    End Function

    Public ReadOnly Property Value As String
        Get
            Dim karte As XmlMap = Nothing
            Return If(Finden(karte)?.XPath, "")
        End Get
    End Property

    Public ReadOnly Property Map As XmlMap
        Get
            Dim karte As XmlMap = Nothing
            Finden(karte)
            Return karte
        End Get
    End Property

    Public ReadOnly Property Repeating As Boolean
        Get
            Dim karte As XmlMap = Nothing
            Dim z = Finden(karte)
            Return z IsNot Nothing AndAlso z.Tabelle IsNot Nothing
        End Get
    End Property

    Public Sub Clear()
        Dim karte As XmlMap = Nothing
        Dim z = Finden(karte)
        If z IsNot Nothing Then karte.Zuordnungen.Remove(z)
    End Sub

    ''' <summary>Maps the cell to the path: a table's header cell maps its column, any other cell itself.</summary>
    Public Sub SetValue(Map As XmlMap, XPath As String, Optional SelectionNamespace As Object = Nothing, Optional Repeating As Object = Nothing)
        ' SelectionNamespace and Repeating are ignored. Prefixes in XPath must already be in the
        ' map's Namensraeume, and whether the cell maps a table column depends only on its being a
        ' table's header cell, where Excel lets Repeating decide.
        Clear()
        Dim tabelle = CType(Zelle.Worksheet.Blatt, XSSFSheet).GetTables().FirstOrDefault(
            Function(t) t.StartRowIndex = Zelle.Zeile1 AndAlso Zelle.Spalte1 >= t.StartColIndex AndAlso Zelle.Spalte1 <= t.EndColIndex)
        Map.Zuordnungen.Add(New Zuordnung With {.Blatt = Zelle.Worksheet, .Zeile = Zelle.Zeile1, .Spalte = Zelle.Spalte1, .Tabelle = tabelle, .XPath = XPath})
    End Sub
End Class
