' Stand-in for Microsoft.Office.Interop.Word: the parts of a document that 029's jobs reach, its
' bookmarks, tables, fields with their results, formats, paragraphs, sections and closing.
Imports System.Globalization
Imports System.Text.RegularExpressions

Partial Public Class Document
    Friend ReadOnly Textmarken As New List(Of Bookmark)
    Friend ReadOnly Tabellen As New List(Of Table)
    Friend ReadOnly Felder As New List(Of Field)
    ''' <summary>What is set for stretches of the text (font, paragraph, style, highlight): the last set counts.</summary>
    Friend ReadOnly Formate As New List(Of Tuple(Of Spanne, String, Object))
    Friend ReadOnly Abschnitt As Section

    Public ReadOnly Property FullName As String
        Get
            Return If(Path = "", Name, IO.Path.Combine(Path, Name))
        End Get
    End Property

    Public ReadOnly Property Content As Range
        Get
            Return New Range(Me, 0, Text.Length)
        End Get
    End Property

    Public ReadOnly Property Bookmarks As Bookmarks
        Get
            Return New Bookmarks(Me)
        End Get
    End Property

    Public ReadOnly Property Sections As Sections
        Get
            Return New Sections(Me)
        End Get
    End Property

    Public ReadOnly Property Paragraphs As Paragraphs
        Get
            Return New Paragraphs(Me)
        End Get
    End Property

    Public ReadOnly Property Sentences As Sentences
        Get
            Return New Sentences(Me)
        End Get
    End Property

    Public Sub Close(Optional SaveChanges As Object = Nothing, Optional OriginalFormat As Object = Nothing, Optional RouteDocument As Object = Nothing)
        Application.Documents.Schliessen(Me)
    End Sub

    ''' <summary>The paragraphs: from their start to behind their paragraph mark.</summary>
    Friend Function Absaetze() As List(Of Tuple(Of Integer, Integer))
        Dim liste As New List(Of Tuple(Of Integer, Integer))
        Dim von = 0
        For i = 0 To Text.Length - 1
            If Text(i) = ControlChars.Cr Then
                liste.Add(Tuple.Create(von, i + 1))
                von = i + 1
            End If
        Next
        If von < Text.Length Then liste.Add(Tuple.Create(von, Text.Length))
        Return liste
    End Function

    ''' <summary>The whole paragraphs the range touches.</summary>
    Friend Function Absatzbereich(bereich As Range) As Range
        Dim liste = Absaetze()
        Dim erster = liste.Last(Function(p) p.Item1 <= bereich.Start)
        Dim letzter = liste.Last(Function(p) p.Item1 <= Math.Max(bereich.Start, bereich.End - 1))
        Return New Range(Me, erster.Item1, letzter.Item2)
    End Function

    Friend Sub Formatieren(bereich As Range, schluessel As String, wert As Object)
        Formate.Add(Tuple.Create(Verfolgen(bereich.Start, bereich.End), schluessel, wert))
    End Sub

    ''' <summary>What was set last for the text at the position, else the default.</summary>
    Friend Function Format(stelle As Integer, schluessel As String, vorgabe As Object) As Object
        Dim gesetzt = Formate.LastOrDefault(Function(f) f.Item2 = schluessel AndAlso f.Item1.Start <= stelle AndAlso (stelle < f.Item1.Ende OrElse f.Item1.Start = f.Item1.Ende))
        Return If(gesetzt Is Nothing, vorgabe, gesetzt.Item3)
    End Function

    ''' <summary>A field in place of the range (the last paragraph mark stays), showing its result.</summary>
    Friend Function FeldEinfuegen(bereich As Range, code As String) As Field
        Dim ergebnis = Feldergebnis(code, bereich.Start)
        Dim von = Ersetzen(bereich.Start, If(bereich.End = Text.Length AndAlso bereich.End > bereich.Start, bereich.End - 1, bereich.End), ergebnis)
        Dim neu As New Field(code, Me, Verfolgen(von, von + ergebnis.Length, True))
        Felder.Add(neu)
        Return neu
    End Function

    ''' <summary>
    ''' A field's result: a formula over numbers, bookmarks and the cells of its table (A1 …), in
    ''' the number picture after \# (German: "0,00"); PAGE; STYLEREF "style", the first paragraph
    ''' in that style. Errors as Word gives them.
    ''' </summary>
    Private Function Feldergebnis(code As String, stelle As Integer) As String
        Dim deutsch = CultureInfo.GetCultureInfo("de-DE")
        Dim teile = code.Trim().Split({"\#"}, 2, StringSplitOptions.None)
        Dim kern = teile(0).Trim()
        If kern.StartsWith("=") Then
            Dim tabelle = Tabellen.LastOrDefault(Function(t) Not t.Stelle.Geloescht AndAlso t.Stelle.Start <= stelle AndAlso stelle <= t.Stelle.Ende)
            Dim fehlt As String = Nothing
            Dim ausdruck = Regex.Replace(kern.Substring(1), "[A-Za-zÄÖÜäöüß_]\w*",
                Function(m)
                    Dim marke = Textmarken.FirstOrDefault(Function(t) Not t.Stelle.Geloescht AndAlso t.Name.Equals(m.Value, StringComparison.OrdinalIgnoreCase))
                    If marke IsNot Nothing Then Return Double.Parse(marke.Range.Text.Trim(), CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
                    If tabelle IsNot Nothing AndAlso Regex.IsMatch(m.Value, "^[A-Z]\d+$") Then Return tabelle.Zellwert(m.Value).ToString(CultureInfo.InvariantCulture)
                    fehlt = m.Value
                    Return "0"
                End Function)
            If fehlt IsNot Nothing Then Return "!Nicht definierte Textmarke, " & fehlt
            Dim wert = Convert.ToDouble(New DataTable().Compute(ausdruck, ""), CultureInfo.InvariantCulture)
            If teile.Length = 1 Then Return wert.ToString(deutsch)
            Return wert.ToString(teile(1).Trim().Replace(",", ChrW(1)).Replace(".", ",").Replace(ChrW(1), "."), deutsch)
        End If
        Select Case kern.Split(" "c)(0).ToUpperInvariant()
            Case "PAGE"
                Return "1"
            Case "STYLEREF"
                Dim name = kern.Substring(8).Trim().Trim(""""c)
                Dim absatz = Absaetze().FirstOrDefault(Function(p) CStr(Format(p.Item1, "Style", "Standard")) = name)
                If absatz Is Nothing Then Return "Fehler! Kein Text mit angegebener Formatvorlage im Dokument."
                Return Text.Substring(absatz.Item1, absatz.Item2 - absatz.Item1).TrimEnd(ControlChars.Cr)
        End Select
        Return ""
    End Function
End Class
