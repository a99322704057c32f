' Stand-in for Microsoft.Office.Interop.Excel: the workbook's XML maps (xl/xmlMaps.xml) as NPOI
' reads them; the cells mapped to single elements are exported and validated against the schema.
Imports System.IO
Imports System.Xml
Imports System.Xml.Schema
Imports System.Text.RegularExpressions
Imports System.Xml.Linq
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.UserModel

Public Class XmlMaps
    ReadOnly Mappe As Workbook

    Friend Sub New(mappe As Workbook)
        Me.Mappe = mappe
    End Sub

    Default Public ReadOnly Property Item(Index As Object) As XmlMap
        Get
            Dim karten = Mappe.Mappe.GetCustomXMLMappings().ToList()
            Dim karte = If(TypeOf Index Is String, karten.First(Function(k) k.GetCTMap().Name = CStr(Index)), karten(CInt(Index) - 1))
            Return New XmlMap(Mappe, karte)
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return Mappe.Mappe.GetCustomXMLMappings().Count
        End Get
    End Property
End Class

Public Class XmlMap
    ReadOnly Mappe As Workbook
    ReadOnly Karte As XSSFMap

    Friend Sub New(mappe As Workbook, karte As XSSFMap)
        Me.Mappe = mappe
        Me.Karte = karte
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return Karte.GetCTMap().Name
        End Get
    End Property

    Public Property ShowImportExportValidationErrors As Boolean
        Get
            Return Karte.GetCTMap().ShowImportExportValidationErrors
        End Get
        Set(value As Boolean)
            Karte.GetCTMap().ShowImportExportValidationErrors = value
        End Set
    End Property

    ''' <summary>Writes the mapped cells as XML into Data once they are valid against the schema.</summary>
    Public Function ExportXml(ByRef Data As String) As XlXmlExportResult
        Dim xml = Erzeugen()
        If Not Gueltig(xml) Then Return XlXmlExportResult.xlXmlExportValidationFailed
        Data = xml
        Return XlXmlExportResult.xlXmlExportSuccess
    End Function

    ''' <summary>Writes the mapped cells to the file once they are valid against the schema.</summary>
    Public Function Export(Filename As String, Optional Overwrite As Object = Nothing) As XlXmlExportResult
        Dim xml = Erzeugen()
        If Not Gueltig(xml) Then Return XlXmlExportResult.xlXmlExportValidationFailed
        If File.Exists(Filename) AndAlso Not (Overwrite IsNot Nothing AndAlso CBool(Overwrite)) Then
            Throw New IOException("The file exists: " & Filename)
        End If
        File.WriteAllText(Filename, xml)
        Return XlXmlExportResult.xlXmlExportSuccess
    End Function

    ''' <summary>The mapped cells' values as the elements their XPaths name, in the schema's order.</summary>
    Private Function Erzeugen() As String
        Dim praefixe = Regex.Matches(If(Mappe.Mappe.GetMapInfo().GetCTMapInfo().SelectionNamespaces, ""), "xmlns:(\w+)='([^']*)'").
            Cast(Of Match)().ToDictionary(Function(m) m.Groups(1).Value, Function(m) CType(m.Groups(2).Value, XNamespace))
        Dim name = Function(schritt As String)
                       Dim teile = schritt.Split(":"c)
                       Return If(teile.Length = 2, praefixe(teile(0)) + teile(1), XNamespace.None + schritt)
                   End Function
        Dim reihenfolge = Regex.Matches(Karte.GetSchema(), "<xs:element\s+name=""(\w+)""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToList()
        Dim zellen = Karte.GetRelatedSingleXMLCell().OrderBy(Function(z) reihenfolge.IndexOf(z.GetXpath().Split(":"c).Last()))
        Dim wurzel As XElement = Nothing
        For Each zelle In zellen
            Dim schritte = zelle.GetXpath().Trim("/"c).Split("/"c)
            If wurzel Is Nothing Then wurzel = New XElement(name(schritte(0)))
            Dim knoten = wurzel
            For Each schritt In schritte.Skip(1)
                Dim kind = knoten.Element(name(schritt))
                If kind Is Nothing Then
                    kind = New XElement(name(schritt))
                    knoten.Add(kind)
                End If
                knoten = kind
            Next
            knoten.Value = Text(zelle.GetReferencedCell())
        Next
        Return New XDocument(New XDeclaration("1.0", "UTF-8", "yes"), wurzel).ToString()
    End Function

    Private Function Text(zelle As ICell) As String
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
        Dim einstellungen As New XmlReaderSettings() With {.ValidationType = System.Xml.ValidationType.Schema}
        einstellungen.Schemas.Add(XmlSchema.Read(New StringReader(Karte.GetSchema()), Nothing))
        Dim fehlerfrei = True
        AddHandler einstellungen.ValidationEventHandler, Sub(s, e) fehlerfrei = False
        Using leser = XmlReader.Create(New StringReader(xml), einstellungen)
            While leser.Read()
            End While
        End Using
        Return fehlerfrei
    End Function
End Class
