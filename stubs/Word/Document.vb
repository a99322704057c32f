' Stand-in for Microsoft.Office.Interop.Word: a document is its text, paragraphs ended by a
' paragraph mark (vbCr), with XML elements over ranges of it (XMLNode), its schemas, its linked
' pictures and its custom XML parts. Ranges are character positions into the text.
Imports System.Xml
Imports System.Xml.Linq
Imports System.Xml.Schema
Imports DocumentFormat.OpenXml.Packaging

Public Class Document

    Public ReadOnly Property Application As Application
    Public ReadOnly Property Name As String
    Public ReadOnly Property Path As String
    Public ReadOnly Property CustomXMLParts As New Microsoft.Office.Core.CustomXMLParts()
    Public ReadOnly Property XMLSchemaReferences As XMLSchemaReferences
    Public ReadOnly Property InlineShapes As New InlineShapes()
    Public ReadOnly Property ActiveWindow As Window
    Friend Text As String = vbCr
    ''' <summary>The XML elements, each after its parent, in the order of the text.</summary>
    Friend ReadOnly Knoten As New List(Of XMLNode)

    Public Event XMLAfterInsert(NewXMLNode As XMLNode, InUndoRedo As Boolean)
    Public Event XMLBeforeDelete(DeletedRange As Range, OldXMLNode As XMLNode, InUndoRedo As Boolean)

    Friend Sub New(app As Application, name As String, ordner As String)
        Application = app
        Me.Name = name
        Path = ordner
        XMLSchemaReferences = New XMLSchemaReferences(Me)
        ActiveWindow = New Window(Me)
    End Sub

    Public Sub Activate()
        Application.Documents.Aktiv = Me
        Application.Gewechselt()
    End Sub

    Public Function Range(Optional Start As Object = Nothing, Optional [End] As Object = Nothing) As Range
        Return New Range(Me, If(Start Is Nothing, 0, CInt(Start)), If([End] Is Nothing, Text.Length, CInt([End])))
    End Function

    Public ReadOnly Property XMLNodes As XMLNodes
        Get
            Return New XMLNodes(Knoten)
        End Get
    End Property

    ''' <summary>The elements the last validation found invalid, and those with an error the code set.</summary>
    Public ReadOnly Property XMLSchemaViolations As XMLNodes
        Get
            Return New XMLNodes(Knoten.Where(Function(k) k.ValidationStatus <> WdXMLValidationStatus.wdXMLValidationStatusOK))
        End Get
    End Property

    ''' <summary>Saves the document as Word XML (WordprocessingML 2003), the only format a job saves in.</summary>
    Public Sub SaveAs(Optional FileName As Object = Nothing, Optional FileFormat As Object = Nothing)
        If FileFormat Is Nothing OrElse CInt(FileFormat) <> WdSaveFormat.wdFormatXML Then Throw New NotSupportedException("Nur wdFormatXML")
        File.WriteAllText(CStr(FileName), Range().XML)
        Dim datei = IO.Path.GetFullPath(CStr(FileName))
        _Name = IO.Path.GetFileName(datei)
        _Path = IO.Path.GetDirectoryName(datei)
    End Sub

    ''' <summary>
    ''' Reads a .docx (its body, linked pictures and custom XML parts) or an XML file. An XML file
    ''' that names its schema (xsi:schemaLocation) gets it attached.
    ''' </summary>
    Friend Sub Laden(datei As String)
        Dim leser As New Leser(Me, 0)
        If Not datei.EndsWith(".xml", StringComparison.OrdinalIgnoreCase) Then
            Using paket = WordprocessingDocument.Open(datei, False)
                Dim teil = paket.MainDocumentPart
                leser.Lesen(XElement.Parse(teil.Document.Body.OuterXml), Nothing, False)
                For Each verweis In leser.Bilder
                    Dim ziel = teil.ExternalRelationships.First(Function(r) r.Id = verweis).Uri.OriginalString
                    ziel = If(ziel.StartsWith("file:///"), Uri.UnescapeDataString(ziel.Substring(8)).Replace("/", "\"), IO.Path.Combine(Path, ziel))
                    InlineShapes.Liste.Add(New InlineShape() With {.LinkFormat = New LinkFormat() With {.SourceFullName = ziel}})
                Next
                For Each xmlTeil In teil.CustomXmlParts
                    Using strom = xmlTeil.GetStream()
                        CustomXMLParts.Add(XDocument.Load(strom).ToString())
                    End Using
                Next
            End Using
        Else
            Dim wurzel = XDocument.Load(datei).Root
            Dim xsi As XNamespace = XmlSchema.InstanceNamespace
            Dim orte = If(wurzel.Attribute(xsi + "schemaLocation")?.Value, "").Split({" "c, vbLf, vbTab}, StringSplitOptions.RemoveEmptyEntries)
            For i = 0 To orte.Length - 2 Step 2
                XMLSchemaReferences.Anfuegen(orte(i), IO.Path.Combine(Path, orte(i + 1)))
            Next
            leser.Lesen(Leser.Koerper(wurzel), Nothing, False)
        End If
        Text = If(leser.Text.ToString().EndsWith(vbCr), leser.Text.ToString(), leser.Text.ToString() & vbCr)
        Knoten.AddRange(leser.Knoten)
        Pruefen()
    End Sub

    ''' <summary>
    ''' Puts neu in place of the text from a to b, as typing does: elements the change covers beyond
    ''' their own text go (XMLBeforeDelete first), the others move with the text around them.
    ''' </summary>
    Friend Sub Ersetzen(a As Integer, b As Integer, neu As String)
        For Each weg In Knoten.Where(Function(k) a <= k.Start AndAlso k.Ende <= b AndAlso (a < k.Start OrElse k.Ende < b)).ToList()
            RaiseEvent XMLBeforeDelete(New Range(Me, a, b), weg, False)
            Knoten.Remove(weg)
        Next
        Dim ende = a + neu.Length
        Text = Text.Substring(0, a) & neu & Text.Substring(b)
        For Each k In Knoten
            If k.Start > a Then k.Start = If(k.Start >= b, k.Start + ende - b, ende)
            If k.Ende >= a Then k.Ende = If(k.Ende >= b, k.Ende + ende - b, ende)
            If k.Selbstloeschend AndAlso k.Start <= ende AndAlso a <= k.Ende Then k.SetValidationError(WdXMLValidationStatus.wdXMLValidationStatusOK, "", False)
        Next
        Application.Selection.Start = Math.Min(Application.Selection.Start, Text.Length)
        Application.Selection.Ende = Math.Min(Application.Selection.Ende, Text.Length)
        Pruefen()
    End Sub

    ''' <summary>Range.InsertXML: the XML's text and elements in place of the range, within the element around it.</summary>
    Friend Sub Einfuegen(bereich As Range, xml As String)
        Dim eltern = bereich.XMLParentNode
        Dim leser As New Leser(Me, bereich.Start)
        Dim wurzel = XDocument.Parse(xml).Root
        leser.Lesen(Leser.Koerper(wurzel), eltern, wurzel.Descendants().All(Function(e) e.Name.LocalName <> "p"))
        Ersetzen(bereich.Start, bereich.End, leser.Text.ToString())
        Knoten.AddRange(leser.Knoten)
        Dim sortiert = Knoten.Where(Function(k) k.Eltern Is Nothing).OrderBy(Function(k) k.Start).SelectMany(AddressOf Folge).ToList()
        Knoten.Clear()
        Knoten.AddRange(sortiert)
        For Each k In leser.Knoten
            RaiseEvent XMLAfterInsert(k, False)
        Next
        Pruefen()
        If Application.Visible Then Application.Fenster.Zeigen()
    End Sub

    ''' <summary>The element and its descendants in the order of the text.</summary>
    Private Function Folge(k As XMLNode) As IEnumerable(Of XMLNode)
        Return {k}.Concat(k.Kinder.SelectMany(AddressOf Folge))
    End Function

    ''' <summary>
    ''' Validates the elements against the attached schemas, if the document is validated: an
    ''' invalid element gets the validator's message, and XMLValidationError is raised for it.
    ''' </summary>
    Friend Sub Pruefen()
        For Each k In Knoten.Where(Function(x) x.ValidationStatus <> WdXMLValidationStatus.wdXMLValidationStatusCustom)
            k.SetValidationError(WdXMLValidationStatus.wdXMLValidationStatusOK, "", False)
        Next
        If Not XMLSchemaReferences.AutomaticValidation OrElse XMLSchemaReferences.Count = 0 Then Return
        Dim reihe As New List(Of XMLNode)
        Dim einstellungen As New XmlReaderSettings() With {.ValidationType = ValidationType.Schema}
        For Each schema As XMLSchemaReference In XMLSchemaReferences
            einstellungen.Schemas.Add(schema.Schema)
        Next
        Dim offen As New Stack(Of Integer)
        Dim fehlerhaft As New List(Of XMLNode)
        AddHandler einstellungen.ValidationEventHandler,
            Sub(s, e)
                If offen.Count = 0 Then Return
                Dim k = reihe(offen.Peek())
                If k.ValidationStatus = WdXMLValidationStatus.wdXMLValidationStatusCustom Then Return
                k.SetValidationError(Schemafehler, e.Message, False)
                If Not fehlerhaft.Contains(k) Then fehlerhaft.Add(k)
            End Sub
        For Each wurzel In Knoten.Where(Function(k) k.Eltern Is Nothing).ToList()
            Dim gelesen = reihe.Count
            Dim daten As New XDocument(wurzel.Daten(reihe))
            Using pruefer = XmlReader.Create(daten.CreateReader(), einstellungen)
                While pruefer.Read()
                    If pruefer.NodeType = XmlNodeType.Element Then
                        offen.Push(gelesen)
                        gelesen += 1
                        If pruefer.IsEmptyElement Then offen.Pop()
                    ElseIf pruefer.NodeType = XmlNodeType.EndElement Then
                        offen.Pop()
                    End If
                End While
            End Using
        Next
        fehlerhaft.ForEach(AddressOf Application.Fehler)
    End Sub

    ''' <summary>The status of an element the schema rejects (Word gives the validator's error code).</summary>
    Friend Const Schemafehler As WdXMLValidationStatus = CType(-1072897535, WdXMLValidationStatus)

    ''' <summary>For the window: the text, with the elements' tags where the markup is shown.</summary>
    Friend Function Anzeige() As String
        If ActiveWindow.View.ShowXMLMarkup = 0 Then Return Text
        Return Markiert(0, Text.Length, Knoten.Where(Function(k) k.Eltern Is Nothing))
    End Function

    Private Function Markiert(von As Integer, bis As Integer, kinder As IEnumerable(Of XMLNode)) As String
        Dim ergebnis As New Text.StringBuilder()
        For Each k In kinder
            ergebnis.Append(Text, von, k.Start - von).Append("<" & k.BaseName & ">").Append(Markiert(k.Start, k.Ende, k.Kinder)).Append("</" & k.BaseName & ">")
            von = k.Ende
        Next
        Return ergebnis.Append(Text, von, bis - von).ToString()
    End Function
End Class

''' <summary>Characters Start to End of a document.</summary>
Public Class Range
    Friend ReadOnly Dokument As Document
    Public ReadOnly Property Start As Integer
    Public ReadOnly Property [End] As Integer

    Friend Sub New(dokument As Document, start As Integer, ende As Integer)
        Me.Dokument = dokument
        Me.Start = start
        [End] = ende
    End Sub

    Public Sub [Select]()
        Dokument.Application.Auswaehlen(Me)
    End Sub

    ''' <summary>The innermost element around the range.</summary>
    Public ReadOnly Property XMLParentNode As XMLNode
        Get
            Return Dokument.Knoten.LastOrDefault(Function(k) k.Start <= Start AndAlso [End] <= k.Ende)
        End Get
    End Property

    ''' <summary>The range as Word XML (WordprocessingML 2003), with the elements around and in it.</summary>
    Public ReadOnly Property XML As String
        Get
            Return Schreiber.WordML(Me)
        End Get
    End Property

    ''' <summary>The range as a flat Open XML package (one document part).</summary>
    Public ReadOnly Property WordOpenXML As String
        Get
            Return Schreiber.FlatOpc(Me)
        End Get
    End Property

    Public Sub InsertXML(XML As String, Optional Transform As Object = Nothing)
        Dokument.Einfuegen(Me, XML)
    End Sub
End Class

Public Class Window
    Public ReadOnly Property View As View

    Friend Sub New(doc As Document)
        View = New View(doc)
    End Sub
End Class

Public Class View
    ReadOnly Dokument As Document
    Dim Markup As Boolean

    Friend Sub New(doc As Document)
        Dokument = doc
    End Sub

    ''' <summary>Whether the window shows the elements' tags; wdToggle switches it.</summary>
    Public Property ShowXMLMarkup As Integer
        Get
            Return If(Markup, -1, 0)
        End Get
        Set(value As Integer)
            Markup = If(value = WdConstants.wdToggle, Not Markup, value <> 0)
            If Dokument.Application.Visible Then Dokument.Application.Fenster.Zeigen()
        End Set
    End Property
End Class

Public Class InlineShapes
    Implements IEnumerable

    Friend ReadOnly Liste As New List(Of InlineShape)

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.GetEnumerator()
    End Function
End Class

''' <summary>A picture in the text; a linked one has a LinkFormat with the file it shows.</summary>
Public Class InlineShape
    Public Property LinkFormat As LinkFormat
End Class

Public Class LinkFormat
    Public Property SourceFullName As String
End Class

''' <summary>The schemas attached to a document, and whether the document is validated against them.</summary>
Public Class XMLSchemaReferences
    Implements IEnumerable

    ReadOnly Dokument As Document
    ReadOnly Liste As New List(Of XMLSchemaReference)
    Dim Pruefen As Boolean = True

    Friend Sub New(dokument As Document)
        Me.Dokument = dokument
    End Sub

    Public Property AutomaticValidation As Boolean
        Get
            Return Pruefen
        End Get
        Set(value As Boolean)
            Pruefen = value
            Dokument.Pruefen()
        End Set
    End Property

    Friend Sub Anfuegen(namespaceUri As String, ort As String)
        Liste.Add(New XMLSchemaReference(Dokument, namespaceUri, ort))
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return Liste.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Object) As XMLSchemaReference
        Get
            Return Liste(CInt(Index) - 1)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.GetEnumerator()
    End Function
End Class

Public Class XMLSchemaReference
    ReadOnly Dokument As Document
    Public ReadOnly Property NamespaceURI As String
    Public ReadOnly Property Location As String
    Friend Schema As XmlSchema

    Friend Sub New(dokument As Document, namespaceUri As String, ort As String)
        Me.Dokument = dokument
        Me.NamespaceURI = namespaceUri
        Location = ort
        Laden()
    End Sub

    Private Sub Laden()
        Using leser = XmlReader.Create(Location)
            Schema = XmlSchema.Read(leser, Nothing)
        End Using
    End Sub

    ''' <summary>Reads the schema file again and validates the document against it.</summary>
    Public Sub Reload()
        Laden()
        Dokument.Pruefen()
    End Sub
End Class
