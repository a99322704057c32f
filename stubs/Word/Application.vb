' Stand-in for Microsoft.Office.Interop.Word (Word's object model): the application with its
' documents, the selection, the XML options dialog, the command bars and the events the add-ins
' handle; one plain window shows the active document's text (Textfenster).
Imports System.Runtime.InteropServices

<ProgId("Word.Application")>
Public Class Application

    Public ReadOnly Property Name As String = "Microsoft Word"
    Public ReadOnly Property Documents As Documents
    Public ReadOnly Property CommandBars As New Microsoft.Office.Core.CommandBars()
    Public ReadOnly Property Selection As Selection
    Public ReadOnly Property KeyBindings As New KeyBindings()
    Public Property ScreenUpdating As Boolean = True
    Public Property DisplayAlerts As WdAlertLevel = WdAlertLevel.wdAlertsAll
    Private _Fenster As Textfenster

    Public Event DocumentChange()
    Public Event DocumentOpen(Doc As Document)
    Public Event Quit()
    Public Event XMLSelectionChange(Sel As Selection, OldXMLNode As XMLNode, NewXMLNode As XMLNode, ByRef Reason As Integer)
    Public Event XMLValidationError(XMLNode As XMLNode)

    Public Sub New()
        Documents = New Documents(Me)
        Selection = New Selection(Me)
    End Sub

    ''' <summary>The active document; without one Word refuses, as here.</summary>
    Public ReadOnly Property ActiveDocument As Document
        Get
            If Documents.Aktiv Is Nothing Then Throw New COMException("Dieser Befehl ist nicht verfügbar, weil kein Dokument geöffnet ist.")
            Return Documents.Aktiv
        End Get
    End Property

    Public ReadOnly Property Dialogs(Index As WdWordDialog) As Dialog
        Get
            Return New Dialog(Me, Index)
        End Get
    End Property

    ''' <summary>The stand-in's window (not shown until Visible is set).</summary>
    Public ReadOnly Property Fenster As Textfenster
        Get
            If _Fenster Is Nothing OrElse _Fenster.IsDisposed Then _Fenster = New Textfenster(Me)
            Return _Fenster
        End Get
    End Property

    Public Property Visible As Boolean
        Get
            Return _Fenster IsNot Nothing AndAlso _Fenster.Visible
        End Get
        Set(value As Boolean)
            Fenster.Visible = value
            If value Then
                Fenster.Zeigen()
                ' Word comes to the front, so what is typed goes to its text.
                Fenster.Activate()
                Fenster.Textfeld.Focus()
            End If
        End Set
    End Property

    ''' <summary>For the host: Word closes; Quit is raised and the window goes.</summary>
    Public Sub Beenden()
        RaiseEvent Quit()
        If _Fenster IsNot Nothing AndAlso Not _Fenster.IsDisposed Then _Fenster.Close()
    End Sub

    Friend Sub Geoeffnet(doc As Document)
        RaiseEvent DocumentOpen(doc)
    End Sub

    ''' <summary>Another document is active: the selection goes to its start, the window shows it.</summary>
    Friend Sub Gewechselt()
        If Documents.Aktiv IsNot Nothing Then Selection.Setzen(Documents.Aktiv, 0, 0)
        RaiseEvent DocumentChange()
        If Visible Then Fenster.Zeigen()
    End Sub

    ''' <summary>Range.Select: the selection moves; when its XML element changes, XMLSelectionChange says so.</summary>
    Friend Sub Auswaehlen(bereich As Range)
        If bereich.Dokument IsNot Documents.Aktiv Then bereich.Dokument.Activate()
        Dim alt = Selection.Range.XMLParentNode
        Selection.Setzen(bereich.Dokument, bereich.Start, bereich.End)
        Dim neu = Selection.Range.XMLParentNode
        If alt IsNot neu Then RaiseEvent XMLSelectionChange(Selection, alt, neu, 0)
        If Visible Then Fenster.Markieren()
    End Sub

    Friend Sub Fehler(knoten As XMLNode)
        RaiseEvent XMLValidationError(knoten)
    End Sub
End Class

''' <summary>Word's coclass, as code creates it with New.</summary>
Public Class ApplicationClass
    Inherits Application
End Class

Public Class Documents
    Implements IEnumerable

    ReadOnly App As Application
    ReadOnly Liste As New List(Of Document)
    Friend Aktiv As Document

    Friend Sub New(app As Application)
        Me.App = app
    End Sub

    ''' <summary>A new empty document, Dokument1, Dokument2 …</summary>
    Public Function Add() As Document
        Return Aufnehmen(New Document(App, "Dokument" & (Liste.Count + 1), ""))
    End Function

    ''' <summary>Opens a .docx, or an XML file: Word XML (2003 or flat Open XML) or any data XML, whose elements become XML nodes.</summary>
    Public Function Open(FileName As Object, Optional ConfirmConversions As Object = Nothing, Optional [ReadOnly] As Object = Nothing) As Document
        Dim datei = Path.GetFullPath(CStr(FileName))
        Dim doc As New Document(App, Path.GetFileName(datei), Path.GetDirectoryName(datei))
        doc.Laden(datei)
        Aufnehmen(doc)
        App.Geoeffnet(doc)
        Return doc
    End Function

    Private Function Aufnehmen(doc As Document) As Document
        Liste.Add(doc)
        doc.Activate()
        Return doc
    End Function

    Friend Sub Schliessen(doc As Document)
        Liste.Remove(doc)
        If Aktiv Is doc Then
            Aktiv = Liste.LastOrDefault()
            If Aktiv IsNot Nothing Then Aktiv.Activate()
        End If
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return Liste.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Object) As Document
        Get
            Return Liste(CInt(Index) - 1)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.ToList().GetEnumerator()
    End Function
End Class

''' <summary>The selection in the active document: a range that moves with the text.</summary>
Public Class Selection
    ReadOnly App As Application
    Dim Bereich As Range

    Friend Sub New(app As Application)
        Me.App = app
    End Sub

    Friend Sub Setzen(doc As Document, von As Integer, bis As Integer)
        Bereich = New Range(doc, von, bis)
        Bereich.Stelle.Marke = True
        If App.Visible Then App.Fenster.Markieren()
    End Sub

    Private ReadOnly Property Hier As Range
        Get
            If Bereich Is Nothing OrElse Bereich.Dokument IsNot App.ActiveDocument Then Setzen(App.ActiveDocument, 0, 0)
            Return Bereich
        End Get
    End Property

    Friend ReadOnly Property Start As Integer
        Get
            Return If(Bereich Is Nothing, 0, Bereich.Start)
        End Get
    End Property

    Friend ReadOnly Property Ende As Integer
        Get
            Return If(Bereich Is Nothing, 0, Bereich.End)
        End Get
    End Property

    Public ReadOnly Property [End] As Integer
        Get
            Return Hier.End
        End Get
    End Property

    Public ReadOnly Property Range As Range
        Get
            Return New Range(Hier.Dokument, Hier.Start, Hier.End)
        End Get
    End Property

    Private Sub Markieren(von As Integer, bis As Integer)
        Setzen(Hier.Dokument, von, bis)
    End Sub

    ''' <summary>Types the text in place of the selection; the selection is behind it.</summary>
    Public Sub TypeText(Text As String)
        Hier.Text = Text
        Markieren(Hier.End, Hier.End)
    End Sub

    Public Sub TypeParagraph()
        TypeText(vbCr)
    End Sub

    Public Sub InsertParagraph()
        TypeText(vbCr)
    End Sub

    ''' <summary>Puts the text behind the selection, which then takes it in.</summary>
    Public Sub InsertAfter(Text As String)
        Hier.InsertAfter(Text)
        Markieren(Hier.Start, Hier.End)
    End Sub

    Public Sub InsertParagraphAfter()
        InsertAfter(vbCr)
    End Sub

    Public Sub Collapse(Optional Direction As Object = Nothing)
        Hier.Collapse(Direction)
        Markieren(Hier.Start, Hier.End)
    End Sub

    ''' <summary>Moves the end by characters, or to behind the paragraph mark.</summary>
    Public Function MoveEnd(Optional Unit As Object = Nothing, Optional Count As Object = Nothing) As Integer
        Dim bis = If(Unit IsNot Nothing AndAlso CInt(Unit) = WdUnits.wdParagraph,
                     Hier.Dokument.Absaetze().First(Function(p) p.Item2 > Hier.End OrElse p.Item2 = Hier.Dokument.Text.Length).Item2,
                     Hier.End + If(Count Is Nothing, 1, CInt(Count)))
        Markieren(Hier.Start, Math.Min(bis, Hier.Dokument.Text.Length))
        Return Hier.End
    End Function

    ''' <summary>The insertion point, Count characters left of the selection's start; a selection collapses to its start for the first.</summary>
    Public Function MoveLeft(Optional Unit As Object = Nothing, Optional Count As Object = Nothing, Optional Extend As Object = Nothing) As Integer
        Dim ziel = Math.Max(0, Hier.Start - If(Count Is Nothing, 1, CInt(Count)) + If(Hier.Start < Hier.End, 1, 0))
        Markieren(ziel, ziel)
        Return ziel
    End Function

    ''' <summary>Widens the selection to the sentence or paragraph it starts in.</summary>
    Public Function Expand(Optional Unit As Object = Nothing) As Integer
        Dim von = Hier.Start
        If Unit IsNot Nothing AndAlso CInt(Unit) = WdUnits.wdSentence Then
            Dim satz = Hier.Dokument.Sentences.Cast(Of Range)().First(Function(r) r.End > von OrElse r.End = Hier.Dokument.Text.Length)
            Markieren(satz.Start, satz.End)
        Else
            Dim absatz = Hier.Dokument.Absatzbereich(Hier)
            Markieren(absatz.Start, absatz.End)
        End If
        Return Hier.End - Hier.Start
    End Function

    Public ReadOnly Property Fields As Fields
        Get
            Return New Fields(Range)
        End Get
    End Property

    Public ReadOnly Property InlineShapes As InlineShapes
        Get
            Return New InlineShapes() With {.Bereich = Function() Range}
        End Get
    End Property
End Class

''' <summary>A built-in dialog; here the XML options: whether the document is validated against its schemas.</summary>
Public Class Dialog
    ReadOnly App As Application
    ReadOnly Art As WdWordDialog
    ' The font dialog's settings, given before it shows.
    Public Property Bold As Object = 0
    Public Property Italic As Object = 0
    Public Property Color As Object = WdColorIndex.wdAuto
    Public Property Points As Object = 11
    Public Property Font As Object = "Calibri"

    Friend Sub New(app As Application, art As WdWordDialog)
        Me.App = app
        Me.Art = art
    End Sub

    ''' <summary>Shows the dialog; -1 when it is confirmed, 0 when it is cancelled.</summary>
    Public Function Show(Optional TimeOut As Object = Nothing) As Integer
        If Art = WdWordDialog.wdDialogFormatFont Then Return Schrift()
        Dim schemas = App.ActiveDocument.XMLSchemaReferences
        Using form As New Form() With {.Text = "XML-Optionen", .Size = New Drawing.Size(420, 160), .FormBorderStyle = FormBorderStyle.FixedDialog}
            Dim pruefen As New CheckBox() With {.Text = "Dokument anhand angefügter Schemas überprüfen", .Checked = schemas.AutomaticValidation, .Location = New Drawing.Point(12, 12), .AutoSize = True}
            Dim ok As New Button() With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Drawing.Point(220, 80)}
            Dim abbrechen As New Button() With {.Text = "Abbrechen", .DialogResult = DialogResult.Cancel, .Location = New Drawing.Point(310, 80)}
            form.Controls.AddRange({pruefen, ok, abbrechen})
            form.AcceptButton = ok
            form.CancelButton = abbrechen
            If form.ShowDialog() <> DialogResult.OK Then Return 0
            schemas.AutomaticValidation = pruefen.Checked
            Return -1
        End Using
    End Function

    ''' <summary>The font dialog, preset with the settings given; confirmed, they go to the selection.</summary>
    Private Function Schrift() As Integer
        Using form As New Form() With {.Text = "Schriftart", .Size = New Drawing.Size(360, 200), .FormBorderStyle = FormBorderStyle.FixedDialog}
            Dim name As New TextBox() With {.Text = CStr(Font), .Location = New Drawing.Point(12, 12), .Width = 200}
            Dim groesse As New NumericUpDown() With {.Value = CDec(Points), .Location = New Drawing.Point(220, 12), .Width = 60}
            Dim fett As New CheckBox() With {.Text = "Fett", .Checked = CInt(Bold) <> 0, .Location = New Drawing.Point(12, 44)}
            Dim kursiv As New CheckBox() With {.Text = "Kursiv", .Checked = CInt(Italic) <> 0, .Location = New Drawing.Point(120, 44)}
            Dim ok As New Button() With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Drawing.Point(160, 120)}
            Dim abbrechen As New Button() With {.Text = "Abbrechen", .DialogResult = DialogResult.Cancel, .Location = New Drawing.Point(250, 120)}
            form.Controls.AddRange({name, groesse, fett, kursiv, ok, abbrechen})
            form.AcceptButton = ok
            form.CancelButton = abbrechen
            If form.ShowDialog() <> DialogResult.OK Then Return 0
            Dim auswahl = App.Selection.Range.Font
            auswahl.Name = name.Text
            auswahl.Size = CSng(groesse.Value)
            auswahl.Bold = If(fett.Checked, -1, 0)
            auswahl.Italic = If(kursiv.Checked, -1, 0)
            auswahl.ColorIndex = CType(Color, WdColorIndex)
            Return -1
        End Using
    End Function
End Class

Public Enum WdSaveFormat
    wdFormatDocument = 0
    wdFormatXML = 11
End Enum

Public Enum WdWordDialog
    wdDialogFormatFont = 174
    wdDialogXMLOptions = 1425
End Enum

Public Enum WdConstants
    wdToggle = 9999998
End Enum

Public Enum WdXMLValidationStatus
    wdXMLValidationStatusOK = 0
    wdXMLValidationStatusCustom = -1072898048
End Enum

Public Enum WdXMLNodeLevel
    wdXMLNodeLevelInline = 0
    wdXMLNodeLevelParagraph = 1
    wdXMLNodeLevelRow = 2
    wdXMLNodeLevelCell = 3
End Enum
