' Stand-in for Microsoft.Office.Interop.Word: a document is its text, paragraphs ended by a
' paragraph mark (vbCr), with XML elements over ranges of it (XMLNode), its schemas, its linked
' pictures and its custom XML parts. Ranges are character positions into the text.
Imports System.Xml
Imports System.Xml.Linq
Imports System.Xml.Schema
Imports DocumentFormat.OpenXml.Packaging

Partial Public Class Document

    Public ReadOnly Property Application As Application
    Public ReadOnly Property Name As String
    Public ReadOnly Property Path As String
    Public ReadOnly Property CustomXMLParts As New Microsoft.Office.Core.CustomXMLParts()
    Public ReadOnly Property XMLSchemaReferences As XMLSchemaReferences
    Public ReadOnly Property InlineShapes As New InlineShapes()
    Public ReadOnly Property ActiveWindow As Window
    Public ReadOnly Property Tables As Tables
    Public ReadOnly Property Styles As New Styles()
    Public ReadOnly Property MailMerge As MailMerge
    Public ReadOnly Property Footnotes As Footnotes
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
        Tables = New Tables(Me)
        MailMerge = New MailMerge(Me)
        Footnotes = New Footnotes(Me)
        Abschnitt = New Section(Me)
        InlineShapes.Bereich = Function() New Range(Me, 0, 0)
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
                For Each bild In leser.Bilder
                    Dim ziel = teil.ExternalRelationships.FirstOrDefault(Function(r) r.Id = bild.Item1)?.Uri.OriginalString
                    If ziel IsNot Nothing Then ziel = If(ziel.StartsWith("file:///"), Uri.UnescapeDataString(ziel.Substring(8)).Replace("/", "\"), IO.Path.Combine(Path, ziel))
                    InlineShapes.Liste.Add(New InlineShape() With {.Stelle = Verfolgen(bild.Item2, bild.Item2 + 1, True),
                                           .Type = If(ziel Is Nothing, WdInlineShapeType.wdInlineShapePicture, WdInlineShapeType.wdInlineShapeLinkedPicture),
                                           .LinkFormat = If(ziel Is Nothing, Nothing, New LinkFormat() With {.SourceFullName = ziel})})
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
        For Each feld In leser.Felder
            Felder.Add(New Field(feld.Item1, Me, Verfolgen(feld.Item2, feld.Item3, True)))
        Next
        Pruefen()
    End Sub

    ''' <summary>
    ''' Puts neu in place of the text from a to b, as typing does, and returns where it went (at the
    ''' end of the text, before its last paragraph mark): elements, pictures, fields and bookmarks the
    ''' change covers beyond their own text go (an element with XMLBeforeDelete first), the rest
    ''' moves with the text around it.
    ''' </summary>
    Friend Function Ersetzen(a As Integer, b As Integer, neu As String, Optional getippt As Boolean = False) As Integer
        If a = b AndAlso a = Text.Length AndAlso Text.EndsWith(vbCr) Then
            a -= 1
            b -= 1
        End If
        Dim ueber = Function(von As Integer, bis As Integer) a <= von AndAlso bis <= b AndAlso (a < von OrElse bis < b)
        For Each weg In Knoten.Where(Function(k) ueber(k.Start, k.Ende)).ToList()
            RaiseEvent XMLBeforeDelete(New Range(Me, a, b), weg, False)
            Knoten.Remove(weg)
        Next
        Dim ende = a + neu.Length
        Text = Text.Substring(0, a) & neu & Text.Substring(b)
        Dim schieben = Sub(ByRef von As Integer, ByRef bis As Integer)
                           If von > a Then von = If(von >= b, von + ende - b, ende)
                           If bis >= a Then bis = If(bis >= b, bis + ende - b, ende)
                       End Sub
        For Each k In Knoten
            schieben(k.Start, k.Ende)
            If k.Selbstloeschend AndAlso k.Start <= ende AndAlso a <= k.Ende Then k.SetValidationError(WdXMLValidationStatus.wdXMLValidationStatusOK, "", False)
        Next
        Dim s As Spanne = Nothing
        Spannen.RemoveAll(Function(w) Not w.TryGetTarget(s))
        For Each verweis In Spannen
            verweis.TryGetTarget(s)
            If s.Loeschbar AndAlso ueber(s.Start, s.Ende) Then s.Geloescht = True
            If s.Marke AndAlso s.Start = a AndAlso s.Ende = a AndAlso a = b Then
                s.Start = ende
                s.Ende = ende
            Else
                schieben(s.Start, s.Ende)
            End If
        Next
        Pruefen()
        If Not getippt AndAlso Application.Visible AndAlso Application.Documents.Aktiv Is Me Then Application.Fenster.Zeigen()
        Return a
    End Function

    Friend ReadOnly Spannen As New List(Of WeakReference(Of Spanne))

    ''' <summary>A stretch of the text that moves with it from now on.</summary>
    Friend Function Verfolgen(von As Integer, bis As Integer, Optional loeschbar As Boolean = False) As Spanne
        Dim neu As New Spanne() With {.Start = von, .Ende = bis, .Loeschbar = loeschbar}
        Spannen.Add(New WeakReference(Of Spanne)(neu))
        Return neu
    End Function

    ''' <summary>Range.InsertXML: the XML's text and elements in place of the range, within the element around it.</summary>
    Friend Sub Einfuegen(bereich As Range, xml As String)
        Dim eltern = bereich.XMLParentNode
        Dim leser As New Leser(Me, bereich.Start)
        Dim wurzel = XDocument.Parse(xml).Root
        leser.Lesen(Leser.Koerper(wurzel), eltern, wurzel.Descendants().All(Function(e) e.Name.LocalName <> "p"))
        Ersetzen(bereich.Start, bereich.End, leser.Text.ToString(), True)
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
        Dim gelesen = 0
        Dim fehlerhaft As New List(Of XMLNode)
        AddHandler einstellungen.ValidationEventHandler,
            Sub(s, e)
                ' An attribute's error comes while its element is read, before the element is open.
                Dim nummer = If(CType(s, XmlReader).NodeType = XmlNodeType.Attribute, gelesen, If(offen.Count = 0, -1, offen.Peek()))
                If nummer < 0 Then Return
                Dim k = reihe(nummer)
                If k.ValidationStatus = WdXMLValidationStatus.wdXMLValidationStatusCustom Then Return
                k.SetValidationError(Schemafehler, e.Message, False)
                If Not fehlerhaft.Contains(k) Then fehlerhaft.Add(k)
            End Sub
        For Each wurzel In Knoten.Where(Function(k) k.Eltern Is Nothing).ToList()
            gelesen = reihe.Count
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

''' <summary>
''' Characters Start to End of a document. A range moves with the text around it, as Word's do;
''' setting its text makes it the new text.
''' </summary>
Public Class Range
    Friend ReadOnly Dokument As Document
    Friend ReadOnly Stelle As Spanne
    Dim _Find As Find

    Friend Sub New(dokument As Document, start As Integer, ende As Integer)
        Me.Dokument = dokument
        Stelle = dokument.Verfolgen(start, ende)
    End Sub

    Public Property Start As Integer
        Get
            Return Stelle.Start
        End Get
        Set(value As Integer)
            Stelle.Start = Math.Max(0, Math.Min(value, Dokument.Text.Length))
            Stelle.Ende = Math.Max(Stelle.Ende, Stelle.Start)
        End Set
    End Property

    Public Property [End] As Integer
        Get
            Return Stelle.Ende
        End Get
        Set(value As Integer)
            Stelle.Ende = Math.Max(Stelle.Start, Math.Min(value, Dokument.Text.Length))
        End Set
    End Property

    ''' <summary>The text; set, it takes the range's place (the story's last paragraph mark stays) and the range is it.</summary>
    Public Property Text As String
        Get
            Return Dokument.Text.Substring(Start, [End] - Start)
        End Get
        Set(value As String)
            Dim bis = If([End] = Dokument.Text.Length AndAlso [End] > Start, [End] - 1, [End])
            Dim von = Dokument.Ersetzen(Start, bis, value)
            Stelle.Start = von
            Stelle.Ende = von + value.Length
        End Set
    End Property

    Public Sub Collapse(Optional Direction As Object = Nothing)
        If Direction IsNot Nothing AndAlso CInt(Direction) = WdCollapseDirection.wdCollapseEnd Then Start = [End] Else [End] = Start
    End Sub

    Public Sub InsertAfter(Text As String)
        Dim von = Dokument.Ersetzen([End], [End], Text)
        Stelle.Start = Math.Min(Stelle.Start, von)
        Stelle.Ende = von + Text.Length
    End Sub

    Public Sub InsertParagraphAfter()
        InsertAfter(vbCr)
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

    Public ReadOnly Property Fields As Fields
        Get
            Return New Fields(Me)
        End Get
    End Property

    ''' <summary>The range's search; it keeps its settings, and a find makes the range the text found.</summary>
    Public ReadOnly Property Find As Find
        Get
            If _Find Is Nothing Then _Find = New Find(Me)
            Return _Find
        End Get
    End Property

    Public ReadOnly Property Font As Font
        Get
            Return New Font(Me)
        End Get
    End Property

    Public ReadOnly Property ParagraphFormat As ParagraphFormat
        Get
            Return New ParagraphFormat(Me)
        End Get
    End Property

    Public Property HighlightColorIndex As WdColorIndex
        Get
            Return CType(Dokument.Format(Start, "Hervorhebung", WdColorIndex.wdNoHighlight), WdColorIndex)
        End Get
        Set(value As WdColorIndex)
            Dokument.Formatieren(Me, "Hervorhebung", value)
        End Set
    End Property

    ''' <summary>The paragraph with the index (from 1) among those the range touches.</summary>
    Public ReadOnly Property Paragraphs(Index As Integer) As Paragraph
        Get
            Dim absatz = Dokument.Absaetze().Where(Function(p) p.Item2 > Start OrElse p.Item1 = Start).ElementAt(Index - 1)
            Return New Paragraph(New Range(Dokument, absatz.Item1, absatz.Item2))
        End Get
    End Property

    Public ReadOnly Property Characters(Index As Integer) As Range
        Get
            Return New Range(Dokument, Start + Index - 1, Start + Index)
        End Get
    End Property

    Public ReadOnly Property Hyperlinks As Hyperlinks
        Get
            Return New Hyperlinks(Me)
        End Get
    End Property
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

''' <summary>A picture in the text (a character of its own); a linked one has a LinkFormat with the file it shows.</summary>
Public Class InlineShape
    Friend Stelle As Spanne
    Public Property Type As WdInlineShapeType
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
