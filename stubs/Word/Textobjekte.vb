' Stand-in for Microsoft.Office.Interop.Word: what lies in a document's text and moves with it
' (bookmarks, fields with their results, tables and their cells, pictures, hyperlinks, footnotes),
' search and replace, formats (fonts, paragraphs, styles), sentences, sections with their headers,
' mail merge and the key bindings.
Imports System.Globalization
Imports System.Text.RegularExpressions

''' <summary>A stretch of a document's text that moves with the text around it.</summary>
Friend Class Spanne
    Friend Start, Ende As Integer
    ''' <summary>Goes when an edit covers it and more (pictures, fields, bookmarks, tables).</summary>
    Friend Loeschbar As Boolean
    Friend Geloescht As Boolean
    ''' <summary>The insertion point: what is put where it stands goes before it.</summary>
    Friend Marke As Boolean
End Class

Public Class Bookmarks
    ReadOnly Dokument As Document

    Friend Sub New(dokument As Document)
        Me.Dokument = dokument
    End Sub

    ''' <summary>A bookmark over the range; one of the same name moves there.</summary>
    Public Function Add(Name As String, Optional Range As Object = Nothing) As Bookmark
        Dim bereich = If(TryCast(Range, Range), Dokument.Application.Selection.Range)
        Dokument.Textmarken.RemoveAll(Function(t) t.Name = Name)
        Dim neu As New Bookmark(Name, Dokument, Dokument.Verfolgen(bereich.Start, bereich.End, True))
        Dokument.Textmarken.Add(neu)
        Return neu
    End Function

    Public ReadOnly Property Count As Integer
        Get
            Return Dokument.Textmarken.Where(Function(t) Not t.Stelle.Geloescht).Count()
        End Get
    End Property
End Class

Public Class Bookmark
    Public ReadOnly Property Name As String
    ReadOnly Dokument As Document
    Friend ReadOnly Stelle As Spanne

    Friend Sub New(name As String, dokument As Document, stelle As Spanne)
        Me.Name = name
        Me.Dokument = dokument
        Me.Stelle = stelle
    End Sub

    Public ReadOnly Property Range As Range
        Get
            Return New Range(Dokument, Stelle.Start, Stelle.Ende)
        End Get
    End Property
End Class

Public Class Fields
    ReadOnly Bereich As Range

    Friend Sub New(bereich As Range)
        Me.Bereich = bereich
    End Sub

    ''' <summary>A field in place of the range, showing its result: a formula (=…), PAGE or STYLEREF.</summary>
    Public Function Add(Range As Range, Optional Type As Object = Nothing, Optional Text As Object = Nothing, Optional PreserveFormatting As Object = Nothing) As Field
        Dim art = If(Type Is Nothing, WdFieldType.wdFieldEmpty, CType(Type, WdFieldType))
        Dim code = If(CStr(Text), "")
        Select Case art
            Case WdFieldType.wdFieldPage : code = "PAGE"
            Case WdFieldType.wdFieldStyleRef : code = "STYLEREF " & code
        End Select
        Return Range.Dokument.FeldEinfuegen(Range, code)
    End Function

    Public ReadOnly Property Count As Integer
        Get
            Return Bereich.Dokument.Felder.Where(Function(f) Not f.Stelle.Geloescht AndAlso f.Stelle.Start >= Bereich.Start AndAlso f.Stelle.Ende <= Bereich.End).Count()
        End Get
    End Property
End Class

Public Class Field
    ''' <summary>The field code, e.g. "=Betrag/119*19" or "MERGEFIELD Name".</summary>
    Friend ReadOnly Code As String
    ReadOnly Dokument As Document
    Friend ReadOnly Stelle As Spanne

    Friend Sub New(code As String, dokument As Document, stelle As Spanne)
        Me.Code = code
        Me.Dokument = dokument
        Me.Stelle = stelle
    End Sub

    Public ReadOnly Property Result As Range
        Get
            Return New Range(Dokument, Stelle.Start, Stelle.Ende)
        End Get
    End Property
End Class

''' <summary>Search (and replace) in a range: a find makes the range the text found; the next goes on behind it.</summary>
Public Class Find
    ReadOnly Bereich As Range
    Public Property Text As String = ""
    Public Property MatchCase As Boolean
    Public Property MatchWholeWord As Boolean
    Public Property Wrap As WdFindWrap = WdFindWrap.wdFindStop
    Public ReadOnly Property Replacement As New Replacement()
    Public ReadOnly Property Found As Boolean

    Friend Sub New(bereich As Range)
        Me.Bereich = bereich
    End Sub

    ''' <summary>
    ''' Empty here, because this stub never searches by format and so has no format criteria to
    ''' clear; Word's ClearFormatting removes the text and paragraph formatting set as search
    ''' criteria.
    ''' </summary>
    Public Sub ClearFormatting()
    End Sub

    Public Function Execute(Optional FindText As Object = Nothing, Optional MatchCase As Object = Nothing, Optional MatchWholeWord As Object = Nothing,
                            Optional MatchWildcards As Object = Nothing, Optional MatchSoundsLike As Object = Nothing, Optional MatchAllWordForms As Object = Nothing,
                            Optional Forward As Object = Nothing, Optional Wrap As Object = Nothing, Optional Format As Object = Nothing,
                            Optional ReplaceWith As Object = Nothing, Optional Replace As Object = Nothing) As Boolean
        If FindText IsNot Nothing Then Text = CStr(FindText)
        If MatchCase IsNot Nothing Then Me.MatchCase = CBool(MatchCase)
        If MatchWholeWord IsNot Nothing Then Me.MatchWholeWord = CBool(MatchWholeWord)
        If ReplaceWith IsNot Nothing Then Replacement.Text = CStr(ReplaceWith)
        Dim dokument = Bereich.Dokument
        Dim von = If(_Found OrElse Bereich.Start = Bereich.End, If(_Found, Bereich.End, Bereich.Start), Bereich.Start)
        Dim bis = If(_Found OrElse Bereich.Start = Bereich.End, dokument.Text.Length, Bereich.End)
        ' The find text is matched literally, so Word's special codes such as ^p or ^t have no
        ' effect here. The MatchWildcards, MatchSoundsLike, MatchAllWordForms, Forward and Wrap
        ' arguments and the Wrap property are ignored too, unlike in Word.
        Dim muster = Regex.Escape(Text)
        If Me.MatchWholeWord Then muster = "\b" & muster & "\b"
        Dim treffer = Regex.Match(dokument.Text.Substring(von, bis - von), muster, If(Me.MatchCase, RegexOptions.None, RegexOptions.IgnoreCase))
        _Found = Text <> "" AndAlso treffer.Success
        If Not _Found Then Return False
        Bereich.Start = von + treffer.Index
        Bereich.End = von + treffer.Index + treffer.Length
        ' Both wdReplaceOne and wdReplaceAll replace only this one hit here, while Word's
        ' wdReplaceAll replaces every match in the range.
        If Replace IsNot Nothing AndAlso CInt(Replace) <> WdReplace.wdReplaceNone Then Bereich.Text = Replacement.Text
        Return True
    End Function
End Class

Public Class Replacement
    Public Property Text As String = ""
End Class

''' <summary>A font; what is set holds for the range's text.</summary>
Public Class Font
    ReadOnly Bereich As Range

    Friend Sub New(bereich As Range)
        Me.Bereich = bereich
    End Sub

    Private Property Wert(schluessel As String, vorgabe As Object) As Object
        Get
            ' The value is read at the range's first character only. For a range with mixed
            ' formatting this gives that character's value, where Word gives wdUndefined
            ' (9999999).
            Return Bereich.Dokument.Format(Bereich.Start, schluessel, vorgabe)
        End Get
        Set(value As Object)
            Bereich.Dokument.Formatieren(Bereich, schluessel, value)
        End Set
    End Property

    Public Property Name As String
        Get
            ' Text with no font name set gives Calibri here whatever its style is, while in Word
            ' the paragraph's style decides the font.
            Return CStr(Wert("Name", "Calibri"))
        End Get
        Set(value As String)
            Wert("Name", Nothing) = value
        End Set
    End Property

    Public Property Size As Single
        Get
            Return CSng(Wert("Size", 11.0F))
        End Get
        Set(value As Single)
            Wert("Size", Nothing) = value
        End Set
    End Property

    Public Property Bold As Integer
        Get
            Return CInt(Wert("Bold", 0))
        End Get
        Set(value As Integer)
            Wert("Bold", Nothing) = If(value <> 0, -1, 0)
        End Set
    End Property

    Public Property Italic As Integer
        Get
            Return CInt(Wert("Italic", 0))
        End Get
        Set(value As Integer)
            Wert("Italic", Nothing) = If(value <> 0, -1, 0)
        End Set
    End Property

    Public Property ColorIndex As WdColorIndex
        Get
            Return CType(Wert("ColorIndex", WdColorIndex.wdAuto), WdColorIndex)
        End Get
        Set(value As WdColorIndex)
            Wert("ColorIndex", Nothing) = value
        End Set
    End Property
End Class

Public Class ParagraphFormat
    ReadOnly Bereich As Range

    Friend Sub New(bereich As Range)
        Me.Bereich = bereich
    End Sub

    Public Property Alignment As WdParagraphAlignment
        Get
            Return CType(Bereich.Dokument.Format(Bereich.Start, "Alignment", WdParagraphAlignment.wdAlignParagraphLeft), WdParagraphAlignment)
        End Get
        Set(value As WdParagraphAlignment)
            Bereich.Dokument.Formatieren(Bereich.Dokument.Absatzbereich(Bereich), "Alignment", value)
        End Set
    End Property

    Public ReadOnly Property TabStops As TabStops
        Get
            Return New TabStops(Bereich.Dokument.Absatzbereich(Bereich))
        End Get
    End Property
End Class

''' <summary>The tab stops of the paragraphs: their positions (points) and alignments.</summary>
Public Class TabStops
    ReadOnly Bereich As Range

    Friend Sub New(bereich As Range)
        Me.Bereich = bereich
    End Sub

    Friend ReadOnly Property Liste As List(Of KeyValuePair(Of Single, WdTabAlignment))
        Get
            Return CType(Bereich.Dokument.Format(Bereich.Start, "TabStops", New List(Of KeyValuePair(Of Single, WdTabAlignment))), List(Of KeyValuePair(Of Single, WdTabAlignment)))
        End Get
    End Property

    Public Sub ClearAll()
        Bereich.Dokument.Formatieren(Bereich, "TabStops", New List(Of KeyValuePair(Of Single, WdTabAlignment)))
    End Sub

    Public Sub Add(Position As Single, Optional Alignment As Object = Nothing, Optional Leader As Object = Nothing)
        Dim neu = Liste.ToList()
        ' Leader is ignored here, while Word draws the given leader characters up to the tab stop.
        neu.Add(New KeyValuePair(Of Single, WdTabAlignment)(Position, If(Alignment Is Nothing, WdTabAlignment.wdAlignTabLeft, CType(Alignment, WdTabAlignment))))
        Bereich.Dokument.Formatieren(Bereich, "TabStops", neu)
    End Sub
End Class

''' <summary>A document's paragraphs.</summary>
Public Class Paragraphs
    ReadOnly Dokument As Document

    Friend Sub New(dokument As Document)
        Me.Dokument = dokument
    End Sub

    Public Function Item(Index As Integer) As Paragraph
        Return Dokument.Content.Paragraphs(Index)
    End Function
End Class

Public Class Paragraph
    Public ReadOnly Property Range As Range

    Friend Sub New(bereich As Range)
        Range = bereich
    End Sub

    ''' <summary>The paragraph's style (a Style); set by name.</summary>
    Public Property Style As Object
        Get
            Return Range.Dokument.Styles(CStr(Range.Dokument.Format(Range.Start, "Style", "Standard")))
        End Get
        Set(value As Object)
            Range.Dokument.Formatieren(Range, "Style", If(TypeOf value Is Style, CType(value, Style).NameLocal, CStr(value)))
        End Set
    End Property

    Public Property Alignment As WdParagraphAlignment
        Get
            Return Range.ParagraphFormat.Alignment
        End Get
        Set(value As WdParagraphAlignment)
            Range.ParagraphFormat.Alignment = value
        End Set
    End Property
End Class

''' <summary>Word's built-in styles (German names), paragraph and character styles.</summary>
Public Class Styles
    Implements IEnumerable

    Shared ReadOnly Liste As Style() = {
        New Style("Standard", WdStyleType.wdStyleTypeParagraph), New Style("Überschrift 1", WdStyleType.wdStyleTypeParagraph),
        New Style("Überschrift 2", WdStyleType.wdStyleTypeParagraph), New Style("Überschrift 3", WdStyleType.wdStyleTypeParagraph),
        New Style("Absatz-Standardschriftart", WdStyleType.wdStyleTypeCharacter), New Style("Hervorhebung", WdStyleType.wdStyleTypeCharacter),
        New Style("Fett", WdStyleType.wdStyleTypeCharacter), New Style("Hyperlink", WdStyleType.wdStyleTypeCharacter),
        New Style("Seitenzahl", WdStyleType.wdStyleTypeCharacter)}

    Default Public ReadOnly Property Item(Index As Object) As Style
        Get
            ' Only these nine names are known, and the index is compared as a name. Word's
            ' WdBuiltinStyle numbers, such as -1 for the normal style, therefore find nothing
            ' here. An unknown name ends in First's InvalidOperationException rather than Word's
            ' COM error.
            Return Liste.First(Function(s) s.NameLocal = CStr(Index))
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.GetEnumerator()
    End Function
End Class

Public Class Style
    Public ReadOnly Property NameLocal As String
    Public ReadOnly Property Type As WdStyleType

    Friend Sub New(name As String, typ As WdStyleType)
        NameLocal = name
        Type = typ
    End Sub
End Class

Public Class Tables
    ReadOnly Dokument As Document

    Friend Sub New(dokument As Document)
        Me.Dokument = dokument
    End Sub

    ''' <summary>A table in place of the range: a row a paragraph, each cell ended by Chr(7).</summary>
    Public Function Add(Range As Range, NumRows As Integer, NumColumns As Integer, Optional DefaultTableBehavior As Object = Nothing, Optional AutoFitBehavior As Object = Nothing) As Table
        ' DefaultTableBehavior and AutoFitBehavior are ignored here, while Word applies them to
        ' the new table.
        Dim von = Dokument.Ersetzen(Range.Start, Range.End, String.Concat(Enumerable.Repeat(New String(ChrW(7), NumColumns) & vbCr, NumRows)))
        Dim neu As New Table(Dokument, Dokument.Verfolgen(von, von + NumRows * (NumColumns + 1), True))
        For z = 0 To NumRows - 1
            neu.Zeilen.Add(Enumerable.Range(0, NumColumns).Select(Function(s) Dokument.Verfolgen(von + z * (NumColumns + 1) + s, von + z * (NumColumns + 1) + s)).ToList())
        Next
        Dokument.Tabellen.Add(neu)
        Return neu
    End Function

    Public ReadOnly Property Count As Integer
        Get
            Return Dokument.Tabellen.Where(Function(t) Not t.Stelle.Geloescht).Count()
        End Get
    End Property
End Class

Public Class Table
    ReadOnly Dokument As Document
    Friend ReadOnly Stelle As Spanne
    ''' <summary>The cells' texts, a row a list.</summary>
    Friend ReadOnly Zeilen As New List(Of List(Of Spanne))
    Friend Format As WdTableFormat
    Friend Anpassung As WdAutoFitBehavior

    Friend Sub New(dokument As Document, stelle As Spanne)
        Me.Dokument = dokument
        Me.Stelle = stelle
    End Sub

    Public ReadOnly Property Range As Range
        Get
            Return New Range(Dokument, Stelle.Start, Stelle.Ende)
        End Get
    End Property

    Public Function Cell(Row As Integer, Column As Integer) As Cell
        Return New Cell(Me, Dokument, Zeilen(Row - 1)(Column - 1))
    End Function

    Public ReadOnly Property Rows As Rows
        Get
            Return New Rows(Me)
        End Get
    End Property

    Public Sub AutoFormat(Optional Format As Object = Nothing, Optional ApplyBorders As Object = Nothing, Optional ApplyShading As Object = Nothing,
                          Optional ApplyFont As Object = Nothing, Optional ApplyColor As Object = Nothing, Optional ApplyHeadingRows As Object = Nothing,
                          Optional ApplyLastRow As Object = Nothing, Optional ApplyFirstColumn As Object = Nothing, Optional ApplyLastColumn As Object = Nothing,
                          Optional AutoFit As Object = Nothing)
        If Format IsNot Nothing Then Me.Format = CType(Format, WdTableFormat)
        If AutoFit IsNot Nothing AndAlso CBool(AutoFit) Then Anpassung = WdAutoFitBehavior.wdAutoFitContent
    End Sub

    Public Sub AutoFitBehavior(Behavior As WdAutoFitBehavior)
        Anpassung = Behavior
    End Sub

    ''' <summary>The number in the cell ("A1" is row 1, column 1).</summary>
    Friend Function Zellwert(bezug As String) As Double
        Dim spalte = Asc(bezug(0)) - Asc("A"c)
        Dim zeile = CInt(bezug.Substring(1)) - 1
        Dim text = Dokument.Text.Substring(Zeilen(zeile)(spalte).Start, Zeilen(zeile)(spalte).Ende - Zeilen(zeile)(spalte).Start)
        Return Double.Parse(text, NumberStyles.Float, CultureInfo.InvariantCulture)
    End Function
End Class

Public Class Rows
    ReadOnly Tabelle As Table

    Friend Sub New(tabelle As Table)
        Me.Tabelle = tabelle
    End Sub

    Default Public ReadOnly Property Item(Index As Integer) As Row
        Get
            Return New Row(Tabelle, Index)
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return Tabelle.Zeilen.Count
        End Get
    End Property

    ''' <summary>A new row below the last.</summary>
    Public Function Add(Optional BeforeRow As Object = Nothing) As Row
        ' BeforeRow is ignored, so the new row always goes after the last one, while Word inserts
        ' it before the row given.
        Dim spalten = Tabelle.Zeilen(0).Count
        Dim dokument = Tabelle.Range.Dokument
        Dim von = dokument.Ersetzen(Tabelle.Stelle.Ende, Tabelle.Stelle.Ende, New String(ChrW(7), spalten) & vbCr)
        Tabelle.Zeilen.Add(Enumerable.Range(0, spalten).Select(Function(s) dokument.Verfolgen(von + s, von + s)).ToList())
        Return Item(Count)
    End Function
End Class

Public Class Row
    ReadOnly Tabelle As Table
    ReadOnly Nummer As Integer

    Friend Sub New(tabelle As Table, nummer As Integer)
        Me.Tabelle = tabelle
        Me.Nummer = nummer
    End Sub

    Public Function Cells(Index As Integer) As Cell
        Return Tabelle.Cell(Nummer, Index)
    End Function
End Class

Public Class Cell
    ReadOnly Tabelle As Table
    ReadOnly Dokument As Document
    Friend ReadOnly Stelle As Spanne

    Friend Sub New(tabelle As Table, dokument As Document, stelle As Spanne)
        Me.Tabelle = tabelle
        Me.Dokument = dokument
        Me.Stelle = stelle
    End Sub

    ''' <summary>The cell's text (without its end mark).</summary>
    Public ReadOnly Property Range As Range
        Get
            ' This range stops before the end-of-cell mark, unlike Word, whose Cell.Range includes
            ' the mark, so that its Text ends in Chr(13) & Chr(7).
            Return New Range(Dokument, Stelle.Start, Stelle.Ende)
        End Get
    End Property

    ''' <summary>Selects the cell with its end mark.</summary>
    Public Sub [Select]()
        Dokument.Range(Stelle.Start, Stelle.Ende + 1).Select()
    End Sub

    ''' <summary>A formula field in place of the cell's text, its result in the number format given.</summary>
    Public Sub Formula(Optional Formula As Object = Nothing, Optional NumberFormat As Object = Nothing)
        Dokument.FeldEinfuegen(Range, CStr(Formula) & If(NumberFormat Is Nothing, "", " \# " & CStr(NumberFormat)))
    End Sub
End Class

Public Class Hyperlinks
    ReadOnly Bereich As Range

    Friend Sub New(bereich As Range)
        Me.Bereich = bereich
    End Sub

    ''' <summary>A link to the address over the anchor; an empty anchor shows the address.</summary>
    Public Function Add(Anchor As Object, Optional Address As Object = Nothing, Optional SubAddress As Object = Nothing,
                        Optional ScreenTip As Object = Nothing, Optional TextToDisplay As Object = Nothing) As Object
        ' Address is only stored as a format here, and SubAddress and ScreenTip are ignored. The
        ' anchor range is returned rather than a Hyperlink object as in Word, and TextToDisplay is
        ' used only for an empty anchor, while Word shows it in place of any anchor text.
        Dim anker = CType(Anchor, Range)
        If anker.Start = anker.End Then anker.Text = If(CStr(TextToDisplay), CStr(Address))
        Anker.Dokument.Formatieren(anker, "Hyperlink", CStr(Address))
        Return anker
    End Function
End Class

Public Class InlineShapes
    Implements IEnumerable

    Friend ReadOnly Liste As New List(Of InlineShape)
    Friend Bereich As Func(Of Range)

    ''' <summary>A picture at the range (a character of its own): linked to the file, or embedded.</summary>
    Public Function AddPicture(FileName As String, Optional LinkToFile As Object = Nothing, Optional SaveWithDocument As Object = Nothing, Optional Range As Object = Nothing) As InlineShape
        Dim ziel = If(TryCast(Range, Range), Bereich())
        ' The picture file is never opened here, so a missing or unreadable file raises no error,
        ' unlike in Word.
        Dim von = ziel.Dokument.Ersetzen(ziel.Start, ziel.End, ChrW(1))
        Dim verknuepft = LinkToFile IsNot Nothing AndAlso CBool(LinkToFile)
        Dim neu As New InlineShape() With {.Stelle = ziel.Dokument.Verfolgen(von, von + 1, True), .Type = If(verknuepft, WdInlineShapeType.wdInlineShapeLinkedPicture, WdInlineShapeType.wdInlineShapePicture),
                                           .LinkFormat = If(verknuepft, New LinkFormat() With {.SourceFullName = FileName}, Nothing)}
        ziel.Dokument.InlineShapes.Liste.Add(neu)
        Return neu
    End Function

    Public ReadOnly Property Count As Integer
        Get
            Return Liste.Where(Function(b) b.Stelle Is Nothing OrElse Not b.Stelle.Geloescht).Count()
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.Where(Function(b) b.Stelle Is Nothing OrElse Not b.Stelle.Geloescht).ToList().GetEnumerator()
    End Function
End Class

Public Class Footnotes
    Implements IEnumerable

    ReadOnly Dokument As Document
    Friend ReadOnly Liste As New List(Of Footnote)

    Friend Sub New(dokument As Document)
        Me.Dokument = dokument
    End Sub

    ''' <summary>A footnote to the range, with its own text.</summary>
    Public Function Add(Range As Range, Optional Reference As Object = Nothing, Optional Text As Object = Nothing) As Footnote
        ' No reference mark goes into the document's text, and Reference is ignored. Footnotes are
        ' numbered in the order they are added, whereas Word numbers them by their position in the
        ' text.
        Dim neu As New Footnote(Liste.Count + 1, New Document(Dokument.Application, "", ""))
        neu.Range.Text = If(CStr(Text), "")
        Liste.Add(neu)
        Return neu
    End Function

    Public ReadOnly Property Count As Integer
        Get
            Return Liste.Count
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.GetEnumerator()
    End Function
End Class

Public Class Footnote
    Public ReadOnly Property Index As Integer
    ReadOnly Text As Document

    Friend Sub New(index As Integer, text As Document)
        Me.Index = index
        Me.Text = text
    End Sub

    ''' <summary>The footnote's text, without its last paragraph mark.</summary>
    Public ReadOnly Property Range As Range
        Get
            Return New Range(Text, 0, Text.Text.Length - 1)
        End Get
    End Property
End Class

''' <summary>The sentences of a document: each ends after ".", "!" or "?" before a blank (with the blanks behind), or with its paragraph.</summary>
Public Class Sentences
    Implements IEnumerable

    ReadOnly Liste As List(Of Range)

    Friend Sub New(dokument As Document)
        Liste = Regex.Matches(dokument.Text, "[^\r]*?(?:[.!?]+(?= |\r|$) *\r?|\r)").Cast(Of Match)().Where(Function(m) m.Length > 0).
            Select(Function(m) New Range(dokument, m.Index, m.Index + m.Length)).ToList()
    End Sub

    Default Public ReadOnly Property Item(Index As Integer) As Range
        Get
            Return Liste(Index - 1)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.GetEnumerator()
    End Function
End Class

''' <summary>A document's sections: here one, the whole document, with its page setup and headers.</summary>
Public Class Sections
    Implements IEnumerable

    ReadOnly Dokument As Document

    Friend Sub New(dokument As Document)
        Me.Dokument = dokument
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        ' There is always exactly one section here, while Word has an extra section for each
        ' section break in the document.
        Return {Dokument.Abschnitt}.GetEnumerator()
    End Function
End Class

Public Class Section
    ReadOnly Dokument As Document
    Public ReadOnly Property PageSetup As New PageSetup()
    Friend ReadOnly Kopfzeilen As New Dictionary(Of WdHeaderFooterIndex, HeaderFooter)

    Friend Sub New(dokument As Document)
        Me.Dokument = dokument
    End Sub

    Public ReadOnly Property Range As Range
        Get
            Return Dokument.Content
        End Get
    End Property

    Public ReadOnly Property Headers As HeadersFooters
        Get
            Return New HeadersFooters(Me)
        End Get
    End Property

    Friend Function Kopfzeile(art As WdHeaderFooterIndex) As HeaderFooter
        If Not Kopfzeilen.ContainsKey(art) Then Kopfzeilen(art) = New HeaderFooter(New Document(Dokument.Application, "", ""))
        Return Kopfzeilen(art)
    End Function
End Class

''' <summary>A4 with margins of 2.5 cm, in points.</summary>
Public Class PageSetup
    Public Property OddAndEvenPagesHeaderFooter As Integer
    Public Property DifferentFirstPageHeaderFooter As Integer
    Public Property PageWidth As Single = 595.3F
    Public Property LeftMargin As Single = 70.85F
    Public Property RightMargin As Single = 70.85F
End Class

Public Class HeadersFooters
    ReadOnly Abschnitt As Section

    Friend Sub New(abschnitt As Section)
        Me.Abschnitt = abschnitt
    End Sub

    Public Function Item(Index As WdHeaderFooterIndex) As HeaderFooter
        Return Abschnitt.Kopfzeile(Index)
    End Function
End Class

Public Class HeaderFooter
    ''' <summary>The header's own text.</summary>
    Friend ReadOnly Text As Document
    Public Property LinkToPrevious As Boolean = True

    Friend Sub New(text As Document)
        Me.Text = text
    End Sub

    Public ReadOnly Property Range As Range
        Get
            Return New Range(Text, 0, Text.Text.Length)
        End Get
    End Property
End Class

''' <summary>
''' Mail merge: a text file as data source (a header row, fields split at tabs, semicolons or commas;
''' the SQL's FROM names the file beside the source), its records put into the main document's
''' MERGEFIELDs, one document a record, into a new document.
''' </summary>
Public Class MailMerge
    ReadOnly Dokument As Document
    Public Property MainDocumentType As WdMailMergeMainDocType
    Public Property Destination As WdMailMergeDestination
    Public ReadOnly Property DataSource As New MailMergeDataSource()

    Friend Sub New(dokument As Document)
        Me.Dokument = dokument
    End Sub

    Public Sub OpenDataSource(Name As String, Optional Format As Object = Nothing, Optional ConfirmConversions As Object = Nothing,
                              Optional [ReadOnly] As Object = Nothing, Optional LinkToSource As Object = Nothing, Optional AddToRecentFiles As Object = Nothing,
                              Optional PasswordDocument As Object = Nothing, Optional PasswordTemplate As Object = Nothing, Optional Revert As Object = Nothing,
                              Optional WritePasswordDocument As Object = Nothing, Optional WritePasswordTemplate As Object = Nothing,
                              Optional Connection As Object = Nothing, Optional SQLStatement As Object = Nothing)
        Dim tabelle = Regex.Match(If(CStr(SQLStatement), ""), "\bfrom\s+(\S+)", RegexOptions.IgnoreCase)
        Dim datei = If(tabelle.Success, IO.Path.Combine(IO.Path.GetDirectoryName(Name), tabelle.Groups(1).Value.Trim("`"c, "["c, "]"c)), Name)
        Dim zeilen = File.ReadAllLines(datei).Where(Function(z) z.Trim() <> "").ToList()
        Dim trenner = If(zeilen(0).Contains(vbTab), vbTab, If(zeilen(0).Contains(";"), ";", ","))
        Dim namen = zeilen(0).Split({trenner}, StringSplitOptions.None)
        DataSource.Saetze = zeilen.Skip(1).Select(Function(z) z.Split({trenner}, StringSplitOptions.None)).
            Select(Function(w) namen.Select(Function(n, i) New KeyValuePair(Of String, String)(n.Trim(), If(i < w.Length, w(i).Trim(), ""))).ToDictionary(Function(p) p.Key, Function(p) p.Value, StringComparer.OrdinalIgnoreCase)).ToList()
    End Sub

    Public Sub Execute(Optional Pause As Object = Nothing)
        ' Pause, MainDocumentType and Destination are ignored, and the merge always goes to a new
        ' document. Only the plain text of each letter is carried over, joined by Chr(12), so the
        ' formats, pictures and other fields of the main document are lost, unlike in Word.
        Dim felder = Dokument.Felder.Where(Function(f) Not f.Stelle.Geloescht AndAlso f.Code.Trim().StartsWith("MERGEFIELD", StringComparison.OrdinalIgnoreCase)).OrderByDescending(Function(f) f.Stelle.Start).ToList()
        Dim briefe = DataSource.Saetze.Select(Function(satz)
                                                  Dim text = Dokument.Text
                                                  For Each f In felder
                                                      Dim name = f.Code.Trim().Substring(10).Trim().Split(" "c)(0).Trim(""""c)
                                                      text = text.Substring(0, f.Stelle.Start) & If(satz.ContainsKey(name), satz(name), "") & text.Substring(f.Stelle.Ende)
                                                  Next
                                                  Return text.TrimEnd(ControlChars.Cr)
                                              End Function)
        Dim neu = Dokument.Application.Documents.Add()
        neu.Content.Text = String.Join(ChrW(12), briefe)
    End Sub
End Class

Public Class MailMergeDataSource
    Friend Saetze As New List(Of Dictionary(Of String, String))

    ''' <summary>
    ''' Empty here, so the records read stay in Saetze, while Word's Close closes the connection to
    ''' the data source.
    ''' </summary>
    Public Sub Close()
    End Sub
End Class

''' <summary>The key assignments made by the user; Word starts with none.</summary>
Public Class KeyBindings
    Implements IEnumerable

    Friend ReadOnly Liste As New List(Of KeyBinding)

    Public ReadOnly Property Count As Integer
        Get
            Return Liste.Count
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.GetEnumerator()
    End Function
End Class

Public Class KeyBinding
    Public Property KeyString As String
    Public Property Command As String
    Public Property CommandParameter As String
End Class

Public Enum WdUnits
    wdCharacter = 1
    wdSentence = 3
    wdParagraph = 4
End Enum

Public Enum WdCollapseDirection
    wdCollapseStart = 1
    wdCollapseEnd = 0
End Enum

Public Enum WdFieldType
    wdFieldEmpty = -1
    wdFieldPage = 33
    wdFieldFormula = 34
    wdFieldStyleRef = 63
End Enum

Public Enum WdFindWrap
    wdFindStop = 0
    wdFindContinue = 1
End Enum

Public Enum WdReplace
    wdReplaceNone = 0
    wdReplaceOne = 1
    wdReplaceAll = 2
End Enum

Public Enum WdColorIndex
    wdAuto = 0
    wdBlue = 2
    wdRed = 6
    wdYellow = 7
    wdNoHighlight = 0
End Enum

Public Enum WdParagraphAlignment
    wdAlignParagraphLeft = 0
    wdAlignParagraphCenter = 1
End Enum

Public Enum WdTabAlignment
    wdAlignTabLeft = 0
    wdAlignTabRight = 2
End Enum

Public Enum WdStyleType
    wdStyleTypeParagraph = 1
    wdStyleTypeCharacter = 2
End Enum

Public Enum WdTableFormat
    wdTableFormatGrid8 = 23
    wdTableFormatProfessional = 39
End Enum

Public Enum WdAutoFitBehavior
    wdAutoFitFixed = 0
    wdAutoFitContent = 1
End Enum

Public Enum WdInlineShapeType
    wdInlineShapePicture = 3
    wdInlineShapeLinkedPicture = 4
End Enum

Public Enum WdHeaderFooterIndex
    wdHeaderFooterPrimary = 1
    wdHeaderFooterFirstPage = 2
    wdHeaderFooterEvenPages = 3
End Enum

Public Enum WdMailMergeMainDocType
    wdFormLetters = 0
End Enum

Public Enum WdMailMergeDestination
    wdSendToNewDocument = 0
End Enum

Public Enum WdAlertLevel
    wdAlertsNone = 0
    wdAlertsAll = -1
End Enum
