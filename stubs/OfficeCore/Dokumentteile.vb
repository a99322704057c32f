' Stand-in for office.dll (Microsoft.Office.Core): a document's custom properties and its custom XML
' parts with their nodes. The host program (the Excel stand-in) fills them from the file and writes
' them back when it saves; it has no built-in parts (document properties as XML).
Imports System.Xml

Public Enum MsoDocProperties
    msoPropertyTypeNumber = 1
    msoPropertyTypeBoolean = 2
    msoPropertyTypeDate = 3
    msoPropertyTypeString = 4
    msoPropertyTypeFloat = 5
End Enum

Public Class DocumentProperties
    Implements IEnumerable

    Friend ReadOnly Liste As New List(Of DocumentProperty)

    Public Function Add(Name As String, LinkToContent As Boolean, Optional Type As Object = Nothing, Optional Value As Object = Nothing, Optional LinkSource As Object = Nothing) As DocumentProperty
        If Liste.Any(Function(p) p.Name.Equals(Name, StringComparison.OrdinalIgnoreCase)) Then Throw New ArgumentException("A property of this name exists: " & Name)
        ' LinkToContent and LinkSource are ignored here, so every property just holds the given
        ' value; in Office a property can instead be linked to content in the document.
        Dim neu As New DocumentProperty(Me, Name, If(Type Is Nothing, MsoDocProperties.msoPropertyTypeString, CType(Type, MsoDocProperties)), Value)
        Liste.Add(neu)
        Return neu
    End Function

    Default Public ReadOnly Property Item(Index As Object) As DocumentProperty
        Get
            If TypeOf Index Is String Then
                Dim gefunden = Liste.FirstOrDefault(Function(p) p.Name.Equals(CStr(Index), StringComparison.OrdinalIgnoreCase))
                If gefunden Is Nothing Then Throw New ArgumentException("No property " & CStr(Index))
                Return gefunden
            End If
            Return Liste(CInt(Index) - 1)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.ToList().GetEnumerator()
    End Function
End Class

Public Class DocumentProperty
    ReadOnly Eigenschaften As DocumentProperties

    Public Property Name As String
    Public Property Type As MsoDocProperties
    Public Property Value As Object

    Friend Sub New(eigenschaften As DocumentProperties, name As String, type As MsoDocProperties, value As Object)
        Me.Eigenschaften = eigenschaften
        Me.Name = name
        Me.Type = type
        Me.Value = value
    End Sub

    Public Sub Delete()
        Eigenschaften.Liste.Remove(Me)
    End Sub
End Class

Public Enum MsoCustomXMLNodeType
    msoCustomXMLNodeElement = 1
    msoCustomXMLNodeAttribute = 2
    msoCustomXMLNodeText = 3
    msoCustomXMLNodeCData = 4
    msoCustomXMLNodeProcessingInstruction = 7
    msoCustomXMLNodeComment = 8
    msoCustomXMLNodeDocument = 9
End Enum

''' <summary>The document's custom XML parts.</summary>
Public Class CustomXMLParts
    Implements IEnumerable

    Friend ReadOnly Teile As New List(Of CustomXMLPart)

    ''' <summary>A new part from the XML text.</summary>
    Public Function Add(Optional XML As String = "", Optional SchemaCollection As Object = Nothing) As CustomXMLPart
        ' SchemaCollection is ignored. An empty XML text makes LoadXml throw here, since it needs
        ' a root element, whereas Office's Add with no XML gives an empty part that is loaded
        ' later.
        Dim neu As New CustomXMLPart(Me, XML)
        Teile.Add(neu)
        Return neu
    End Function

    Default Public ReadOnly Property Item(Index As Object) As CustomXMLPart
        Get
            ' Only a 1-based number is taken here. Office's CustomXMLParts also finds a part by
            ' its ID string.
            Return Teile(CInt(Index) - 1)
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return Teile.Count
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Teile.ToList().GetEnumerator()
    End Function
End Class

Public Interface _CustomXMLPart
    ReadOnly Property XML As String
    Sub Delete()
End Interface

Public Class CustomXMLPart
    Implements _CustomXMLPart

    ReadOnly Teile As CustomXMLParts
    Friend ReadOnly Dokument As New XmlDocument() With {.XmlResolver = Nothing}
    ''' <summary>The prefixes of the XPaths this part gives and takes: ns0, ns1 … a namespace.</summary>
    Friend ReadOnly Praefixe As XmlNamespaceManager

    Friend Sub New(teile As CustomXMLParts, xml As String)
        Me.Teile = teile
        Dokument.LoadXml(xml)
        Praefixe = New XmlNamespaceManager(Dokument.NameTable)
        For Each uri In Dokument.SelectNodes("//*|//@*").Cast(Of XmlNode)().Select(Function(k) k.NamespaceURI).
                Where(Function(u) u <> "" AndAlso u <> "http://www.w3.org/2000/xmlns/").Distinct()
            Praefixe.AddNamespace("ns" & Praefixe.Cast(Of String)().Count(Function(p) p.StartsWith("ns") AndAlso p <> "xmlns"), uri)
        Next
    End Sub

    Public ReadOnly Property NamespaceURI As String
        Get
            Return Dokument.DocumentElement.NamespaceURI
        End Get
    End Property

    Public ReadOnly Property XML As String Implements _CustomXMLPart.XML
        Get
            Return Dokument.OuterXml
        End Get
    End Property

    Public ReadOnly Property DocumentElement As CustomXMLNode
        Get
            Return New CustomXMLNode(Me, Dokument.DocumentElement)
        End Get
    End Property

    Public Sub Delete() Implements _CustomXMLPart.Delete
        Teile.Teile.Remove(Me)
    End Sub
End Class

Public Class CustomXMLNode
    ReadOnly Teil As CustomXMLPart
    Public ReadOnly Knoten As XmlNode

    Friend Sub New(teil As CustomXMLPart, knoten As XmlNode)
        Me.Teil = teil
        Me.Knoten = knoten
    End Sub

    Public ReadOnly Property NamespaceURI As String
        Get
            Return Knoten.NamespaceURI
        End Get
    End Property

    Public ReadOnly Property NodeType As MsoCustomXMLNodeType
        Get
            Return CType(Knoten.NodeType, MsoCustomXMLNodeType)
        End Get
    End Property

    Public ReadOnly Property XML As String
        Get
            Return Knoten.OuterXml
        End Get
    End Property

    Public Property Text As String
        Get
            Return Knoten.InnerText
        End Get
        Set(value As String)
            Knoten.InnerText = value
        End Set
    End Property

    ''' <summary>The node's path from the root, each step with its position: /ns0:root[1]/ns0:item[2].</summary>
    Public ReadOnly Property XPath As String
        Get
            Dim schritte As New List(Of String)
            Dim k = Knoten
            While k IsNot Nothing AndAlso k.NodeType = XmlNodeType.Element
                Dim gleich = k
                Dim nummer = 1 + k.ParentNode.ChildNodes.Cast(Of XmlNode)().TakeWhile(Function(g) g IsNot gleich).
                    Count(Function(g) g.LocalName = gleich.LocalName AndAlso g.NamespaceURI = gleich.NamespaceURI)
                Dim praefix = If(k.NamespaceURI = "", "", Teil.Praefixe.LookupPrefix(k.NamespaceURI) & ":")
                schritte.Insert(0, praefix & k.LocalName & "[" & nummer & "]")
                k = k.ParentNode
            End While
            Return "/" & String.Join("/", schritte)
        End Get
    End Property

    Public ReadOnly Property ChildNodes As IEnumerable
        Get
            Return Knoten.ChildNodes.Cast(Of XmlNode)().Select(Function(k) New CustomXMLNode(Teil, k)).ToList()
        End Get
    End Property

    Public ReadOnly Property FirstChild As CustomXMLNode
        Get
            Return If(Knoten.FirstChild Is Nothing, Nothing, New CustomXMLNode(Teil, Knoten.FirstChild))
        End Get
    End Property

    Public ReadOnly Property PreviousSibling As CustomXMLNode
        Get
            Return If(Knoten.PreviousSibling Is Nothing, Nothing, New CustomXMLNode(Teil, Knoten.PreviousSibling))
        End Get
    End Property

    Public ReadOnly Property NextSibling As CustomXMLNode
        Get
            Return If(Knoten.NextSibling Is Nothing, Nothing, New CustomXMLNode(Teil, Knoten.NextSibling))
        End Get
    End Property

    Public Function SelectSingleNode(XPath As String) As CustomXMLNode
        Dim k = Knoten.SelectSingleNode(XPath, Teil.Praefixe)
        Return If(k Is Nothing, Nothing, New CustomXMLNode(Teil, k))
    End Function

    ''' <summary>Puts the element the XML text describes in place of the child node.</summary>
    Public Sub ReplaceChildSubtree(bstrXML As String, OldNode As CustomXMLNode)
        Dim neu As New XmlDocument() With {.XmlResolver = Nothing}
        neu.LoadXml(bstrXML)
        Knoten.ReplaceChild(Knoten.OwnerDocument.ImportNode(neu.DocumentElement, True), OldNode.Knoten)
    End Sub
End Class
