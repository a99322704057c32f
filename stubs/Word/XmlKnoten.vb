' Stand-in for Microsoft.Office.Interop.Word: the XML elements over a document's text (XMLNode),
' how Word XML and data XML become text and elements (Leser) and how a range is written as Word XML
' (Schreiber): WordprocessingML 2003 with the elements as themselves, and a flat Open XML package
' with them as w:customXml.
Imports System.Xml.Linq
Imports System.Xml.Schema

''' <summary>An XML element over the text from Start to Ende, or one of an element's attributes.</summary>
Public Class XMLNode
    ReadOnly Dokument As Document
    Public ReadOnly Property BaseName As String
    Public ReadOnly Property NamespaceURI As String
    Public ReadOnly Property Level As WdXMLNodeLevel
    Public Property PlaceholderText As String = ""
    Friend Start, Ende As Integer
    Friend Eltern As XMLNode
    Friend ReadOnly Attribute As New List(Of XMLNode)
    Friend Wert As String
    Friend Selbstloeschend As Boolean
    Dim Status As WdXMLValidationStatus
    Dim Fehlertext As String = ""

    Friend Sub New(dokument As Document, baseName As String, namespaceUri As String, level As WdXMLNodeLevel)
        Me.Dokument = dokument
        Me.BaseName = baseName
        Me.NamespaceURI = namespaceUri
        Me.Level = level
    End Sub

    Public ReadOnly Property Text As String
        Get
            Return Dokument.Text.Substring(Start, Ende - Start)
        End Get
    End Property

    Public ReadOnly Property Range As Range
        Get
            Return New Range(Dokument, Start, Ende)
        End Get
    End Property

    Public ReadOnly Property ParentNode As XMLNode
        Get
            Return Eltern
        End Get
    End Property

    Friend ReadOnly Property Kinder As List(Of XMLNode)
        Get
            Return Dokument.Knoten.Where(Function(k) k.Eltern Is Me).OrderBy(Function(k) k.Start).ToList()
        End Get
    End Property

    Public ReadOnly Property ChildNodes As XMLNodes
        Get
            Return New XMLNodes(Kinder)
        End Get
    End Property

    Public ReadOnly Property Attributes As XMLNodes
        Get
            Return New XMLNodes(Attribute)
        End Get
    End Property

    Private ReadOnly Property Geschwister(schritt As Integer) As XMLNode
        Get
            Dim reihe = If(Eltern Is Nothing, Dokument.Knoten.Where(Function(k) k.Eltern Is Nothing).OrderBy(Function(k) k.Start).ToList(), Eltern.Kinder)
            Dim stelle = reihe.IndexOf(Me) + schritt
            Return If(stelle >= 0 AndAlso stelle < reihe.Count, reihe(stelle), Nothing)
        End Get
    End Property

    Public ReadOnly Property NextSibling As XMLNode
        Get
            Return Geschwister(1)
        End Get
    End Property

    Public ReadOnly Property PreviousSibling As XMLNode
        Get
            Return Geschwister(-1)
        End Get
    End Property

    ''' <summary>An attribute's value; a change is validated.</summary>
    Public Property NodeValue As String
        Get
            Return Wert
        End Get
        Set(value As String)
            Wert = value
            Dokument.Pruefen()
        End Set
    End Property

    Public ReadOnly Property ValidationStatus As WdXMLValidationStatus
        Get
            Return Status
        End Get
    End Property

    Public ReadOnly Property ValidationErrorText As String
        Get
            Return Fehlertext
        End Get
    End Property

    ''' <summary>A custom error stays until it is set again, or, ClearedAutomatically, until the element's text changes.</summary>
    Public Sub SetValidationError(Status As WdXMLValidationStatus, Optional ErrorText As Object = Nothing, Optional ClearedAutomatically As Boolean = True)
        Me.Status = Status
        Fehlertext = If(CStr(ErrorText), "")
        Selbstloeschend = ClearedAutomatically AndAlso Status = WdXMLValidationStatus.wdXMLValidationStatusCustom
    End Sub

    ''' <summary>The element as data XML, for validation; reihe gets each element in the order written.</summary>
    Friend Function Daten(reihe As List(Of XMLNode)) As XElement
        reihe.Add(Me)
        Dim element As New XElement(XNamespace.Get(NamespaceURI) + BaseName, Attribute.Select(Function(a) New XAttribute(XNamespace.Get(a.NamespaceURI) + a.BaseName, a.Wert)))
        Dim von = Start
        For Each k In Kinder.Concat({Nothing})
            Dim bis = If(k Is Nothing, Ende, k.Start)
            Dim stueck = Dokument.Text.Substring(von, bis - von).Replace(vbCr, "")
            If stueck <> "" Then element.Add(stueck)
            If k Is Nothing Then Exit For
            element.Add(k.Daten(reihe))
            von = k.Ende
        Next
        Return element
    End Function
End Class

Public Class XMLNodes
    Implements IEnumerable

    ReadOnly Liste As List(Of XMLNode)

    Friend Sub New(knoten As IEnumerable(Of XMLNode))
        Liste = knoten.ToList()
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return Liste.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Integer) As XMLNode
        Get
            Return Liste(Index - 1)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.GetEnumerator()
    End Function
End Class

''' <summary>
''' Reads Word XML (w:p paragraphs, w:t text, custom elements or w:customXml around them, linked
''' pictures) or data XML into text and elements, from position versatz of the document: a data
''' element of text alone is a paragraph of its own, unless it stands within a paragraph.
''' </summary>
Friend Class Leser
    Shared ReadOnly W2003 As XNamespace = "http://schemas.microsoft.com/office/word/2003/wordml"
    Shared ReadOnly W As XNamespace = "http://schemas.openxmlformats.org/wordprocessingml/2006/main"
    Shared ReadOnly Beziehungen As XNamespace = "http://schemas.openxmlformats.org/officeDocument/2006/relationships"
    ReadOnly Dokument As Document
    ReadOnly Versatz As Integer
    Friend ReadOnly Text As New Text.StringBuilder()
    Friend ReadOnly Knoten As New List(Of XMLNode)
    ''' <summary>The pictures: their relationship ids and positions (a character each).</summary>
    Friend ReadOnly Bilder As New List(Of Tuple(Of String, Integer))
    ''' <summary>The simple fields: code, start and end of their result.</summary>
    Friend ReadOnly Felder As New List(Of Tuple(Of String, Integer, Integer))

    Friend Sub New(dokument As Document, versatz As Integer)
        Me.Dokument = dokument
        Me.Versatz = versatz
    End Sub

    ''' <summary>The body of Word XML (2003 or Open XML), else the data's root.</summary>
    Friend Shared Function Koerper(wurzel As XElement) As XElement
        Return If(wurzel.DescendantsAndSelf().FirstOrDefault(Function(e) e.Name = W + "body" OrElse e.Name = W2003 + "body"), wurzel)
    End Function

    Private Shared Function VonWord(name As XName) As Boolean
        Dim ns = name.NamespaceName
        Return ns.StartsWith("http://schemas.openxmlformats.org/") OrElse ns.StartsWith("http://schemas.microsoft.com/office/") OrElse ns.StartsWith("urn:schemas-microsoft-com:")
    End Function

    Friend Sub Lesen(e As XElement, eltern As XMLNode, imAbsatz As Boolean)
        If Not VonWord(e.Name) Then
            Element(e, e.Name.LocalName, e.Name.NamespaceName, e.Attributes().Where(Function(a) Not a.IsNamespaceDeclaration AndAlso a.Name.Namespace <> XmlSchema.InstanceNamespace), eltern, imAbsatz)
            Return
        End If
        ' Run properties, tables and breaks are not read. Formatting is therefore dropped. A w:br,
        ' which Word inserts as a manual line break character, adds nothing to the text here.
        Select Case If(e.Name.Namespace = W OrElse e.Name.Namespace = W2003, e.Name.LocalName, "")
            Case "t"
                Text.Append(e.Value)
            Case "tab"
                Text.Append(vbTab)
            Case "p"
                For Each k In e.Elements()
                    Lesen(k, eltern, True)
                Next
                Text.Append(vbCr)
            Case "fldSimple"
                Dim von = Versatz + Text.Length
                For Each k In e.Elements()
                    Lesen(k, eltern, imAbsatz)
                Next
                Felder.Add(Tuple.Create(If(e.Attribute(W + "instr")?.Value, ""), von, Versatz + Text.Length))
            Case "customXml"
                Dim attribute = e.Elements(W + "customXmlPr").Elements(W + "attr").
                    Select(Function(a) New XAttribute(XNamespace.Get(If(a.Attribute(W + "uri")?.Value, "")) + a.Attribute(W + "name").Value, a.Attribute(W + "val").Value))
                Element(e, e.Attribute(W + "element").Value, If(e.Attribute(W + "uri")?.Value, ""), attribute, eltern, imAbsatz)
            Case Else
                If e.Name.LocalName = "blip" Then
                    Bilder.Add(Tuple.Create(If(e.Attribute(Beziehungen + "link"), e.Attribute(Beziehungen + "embed"))?.Value, Versatz + Text.Length))
                    Text.Append(ChrW(1))
                End If
                For Each k In e.Elements()
                    Lesen(k, eltern, imAbsatz)
                Next
        End Select
    End Sub

    Private Sub Element(e As XElement, name As String, ns As String, attribute As IEnumerable(Of XAttribute), eltern As XMLNode, imAbsatz As Boolean)
        Dim neu As New XMLNode(Dokument, name, ns, If(imAbsatz, WdXMLNodeLevel.wdXMLNodeLevelInline, WdXMLNodeLevel.wdXMLNodeLevelParagraph)) With {
            .Eltern = eltern, .Start = Versatz + Text.Length}
        neu.Attribute.AddRange(attribute.Select(Function(a) New XMLNode(Dokument, a.Name.LocalName, a.Name.NamespaceName, WdXMLNodeLevel.wdXMLNodeLevelInline) With {.Wert = a.Value}))
        Knoten.Add(neu)
        If Not VonWord(e.Name) AndAlso Not e.HasElements Then
            Text.Append(e.Value)
            If Not imAbsatz Then Text.Append(vbCr)
        Else
            For Each k In e.Nodes()
                If TypeOf k Is XElement Then
                    Lesen(CType(k, XElement), neu, imAbsatz)
                ElseIf imAbsatz AndAlso TypeOf k Is XText Then
                    Text.Append(CType(k, XText).Value)
                End If
            Next
        End If
        neu.Ende = Versatz + Text.Length
        If Not imAbsatz AndAlso Text.Length > neu.Start - Versatz AndAlso Text.Chars(Text.Length - 1) = ControlChars.Cr Then neu.Ende -= 1
    End Sub
End Class

''' <summary>A range as Word XML: its paragraphs, and the elements around and in it.</summary>
Friend Module Schreiber
    ReadOnly W2003 As XNamespace = "http://schemas.microsoft.com/office/word/2003/wordml"
    ReadOnly W As XNamespace = "http://schemas.openxmlformats.org/wordprocessingml/2006/main"
    ReadOnly Pkg As XNamespace = "http://schemas.microsoft.com/office/2006/xmlPackage"

    ''' <summary>
    ''' Word's own WordprocessingML output for a range also carries styles, fonts, document
    ''' properties and section properties. This stub writes only a body of paragraphs, plain runs
    ''' and the custom elements, so any of those other parts that a caller looks for are missing
    ''' here.
    ''' </summary>
    Friend Function WordML(bereich As Range) As String
        Dim wurzel As New XElement(W2003 + "wordDocument", New XAttribute(XNamespace.Xmlns + "w", W2003.NamespaceName),
                                   New XElement(W2003 + "body", Bloecke(bereich.Dokument, bereich.Start, bereich.End, Nothing, W2003, AddressOf Element2003)))
        For Each ns In bereich.Dokument.Knoten.Select(Function(k) k.NamespaceURI).Where(Function(n) n <> "").Distinct().ToList()
            wurzel.Add(New XAttribute(XNamespace.Xmlns + ("ns" & wurzel.Attributes().Count() - 1), ns))
        Next
        Return Ausgeben(wurzel)
    End Function

    ''' <summary>
    ''' Word's flat package for a range also holds further parts, such as styles, the font table and
    ''' document properties. This stub writes just two parts: the package relationships and the main
    ''' document part.
    ''' </summary>
    Friend Function FlatOpc(bereich As Range) As String
        Dim dokument As New XElement(W + "document", New XAttribute(XNamespace.Xmlns + "w", W.NamespaceName),
                                     New XElement(W + "body", Bloecke(bereich.Dokument, bereich.Start, bereich.End, Nothing, W, AddressOf Element2006)))
        Dim beziehungen = XElement.Parse("<Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" " &
                                        "Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/officeDocument"" Target=""word/document.xml""/></Relationships>")
        Return Ausgeben(New XElement(Pkg + "package", New XAttribute(XNamespace.Xmlns + "pkg", Pkg.NamespaceName),
                                     Teil("/_rels/.rels", "application/vnd.openxmlformats-package.relationships+xml", beziehungen),
                                     Teil("/word/document.xml", "application/vnd.openxmlformats-officedocument.wordprocessingml.document.main+xml", dokument)))
    End Function

    Private Function Teil(name As String, typ As String, inhalt As XElement) As XElement
        Return New XElement(Pkg + "part", New XAttribute(Pkg + "name", name), New XAttribute(Pkg + "contentType", typ), New XElement(Pkg + "xmlData", inhalt))
    End Function

    ''' <summary>The XML declaration, Word's mso-application instruction, then the root.</summary>
    Private Function Ausgeben(wurzel As XElement) As String
        Return "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?>" & vbCrLf &
            New XDocument(New XProcessingInstruction("mso-application", "progid=""Word.Document"""), wurzel).ToString(SaveOptions.DisableFormatting)
    End Function

    Private Function Element2003(k As XMLNode, inhalt As IEnumerable(Of XElement)) As XElement
        Return New XElement(XNamespace.Get(k.NamespaceURI) + k.BaseName, k.Attribute.Select(Function(a) New XAttribute(XNamespace.Get(a.NamespaceURI) + a.BaseName, a.Wert)), inhalt)
    End Function

    Private Function Element2006(k As XMLNode, inhalt As IEnumerable(Of XElement)) As XElement
        Return New XElement(W + "customXml", If(k.NamespaceURI = "", Nothing, New XAttribute(W + "uri", k.NamespaceURI)), New XAttribute(W + "element", k.BaseName),
                            If(k.Attribute.Count = 0, Nothing, New XElement(W + "customXmlPr", k.Attribute.Select(Function(a) New XElement(W + "attr", New XAttribute(W + "name", a.BaseName), New XAttribute(W + "val", a.Wert))))),
                            inhalt)
    End Function

    ''' <summary>Whether the element lies in the stretch from von to bis, or reaches into it.</summary>
    Private Function Trifft(k As XMLNode, von As Integer, bis As Integer) As Boolean
        Return (k.Start < bis AndAlso k.Ende > von) OrElse (von <= k.Start AndAlso k.Ende <= bis)
    End Function

    ''' <summary>The paragraphs and paragraph elements from von to bis below eltern.</summary>
    Private Function Bloecke(doc As Document, von As Integer, bis As Integer, eltern As XMLNode, w As XNamespace, element As Func(Of XMLNode, IEnumerable(Of XElement), XElement)) As List(Of XElement)
        Dim ergebnis As New List(Of XElement)
        Dim stelle = von
        For Each k In doc.Knoten.Where(Function(x) x.Eltern Is eltern AndAlso x.Level <> WdXMLNodeLevel.wdXMLNodeLevelInline AndAlso Trifft(x, von, bis)).OrderBy(Function(x) x.Start)
            ergebnis.AddRange(Absaetze(doc, stelle, Math.Max(k.Start, von), eltern, w, element))
            ergebnis.Add(element(k, Bloecke(doc, Math.Max(k.Start, von), Math.Min(k.Ende, bis), k, w, element)))
            stelle = k.Ende + 1
        Next
        ergebnis.AddRange(Absaetze(doc, stelle, bis, eltern, w, element))
        Return ergebnis
    End Function

    Private Function Absaetze(doc As Document, von As Integer, bis As Integer, eltern As XMLNode, w As XNamespace, element As Func(Of XMLNode, IEnumerable(Of XElement), XElement)) As IEnumerable(Of XElement)
        Dim ergebnis As New List(Of XElement)
        If von >= bis Then Return ergebnis
        Dim text = doc.Text.Substring(von, bis - von)
        If text.EndsWith(vbCr) Then text = text.Substring(0, text.Length - 1)
        For Each absatz In text.Split(ControlChars.Cr)
            ergebnis.Add(New XElement(w + "p", Zeilen(doc, von, von + absatz.Length, eltern, w, element)))
            von += absatz.Length + 1
        Next
        Return ergebnis
    End Function

    ''' <summary>The runs and inline elements of a paragraph's stretch from von to bis.</summary>
    Private Function Zeilen(doc As Document, von As Integer, bis As Integer, eltern As XMLNode, w As XNamespace, element As Func(Of XMLNode, IEnumerable(Of XElement), XElement)) As List(Of XElement)
        Dim ergebnis As New List(Of XElement)
        Dim stelle = von
        For Each k In doc.Knoten.Where(Function(x) x.Eltern Is eltern AndAlso x.Level = WdXMLNodeLevel.wdXMLNodeLevelInline AndAlso Trifft(x, von, bis)).OrderBy(Function(x) x.Start)
            ergebnis.AddRange(Lauf(doc, stelle, Math.Max(k.Start, von), w))
            ergebnis.Add(element(k, Zeilen(doc, Math.Max(k.Start, von), Math.Min(k.Ende, bis), k, w, element)))
            stelle = Math.Min(k.Ende, bis)
        Next
        ergebnis.AddRange(Lauf(doc, stelle, bis, w))
        Return ergebnis
    End Function

    Private Function Lauf(doc As Document, von As Integer, bis As Integer, w As XNamespace) As IEnumerable(Of XElement)
        If von >= bis Then Return {}
        ' Pictures, cell marks and breaks are not text.
        Dim text = Global.System.Text.RegularExpressions.Regex.Replace(doc.Text.Substring(von, bis - von), "[\x00-\x08\x0B\x0C\x0E-\x1F]", "")
        If text = "" Then Return {}
        ' The run carries no w:rPr, so formatting that Word would write with the run is not
        ' written.
        Return {New XElement(w + "r", New XElement(w + "t", If(text.Trim() = text, Nothing, New XAttribute(XNamespace.Xml + "space", "preserve")), text))}
    End Function
End Module
