' Stand-in for Microsoft.Office.Interop.Word (Word's object model): the application with its
' documents, the selection, the XML options dialog, the command bars and the events the add-ins
' handle; one plain window shows the active document's text (Textfenster).
Imports System.Runtime.InteropServices

<ProgId("Word.Application")>
Public Class Application

    Public ReadOnly Property Documents As Documents
    Public ReadOnly Property CommandBars As New Microsoft.Office.Core.CommandBars()
    Public ReadOnly Property Selection As Selection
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
            If value Then Fenster.Zeigen()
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
        Selection.Start = 0
        Selection.Ende = 0
        RaiseEvent DocumentChange()
        If Visible Then Fenster.Zeigen()
    End Sub

    ''' <summary>Range.Select: the selection moves; when its XML element changes, XMLSelectionChange says so.</summary>
    Friend Sub Auswaehlen(bereich As Range)
        If bereich.Dokument IsNot Documents.Aktiv Then bereich.Dokument.Activate()
        Dim alt = Selection.Range.XMLParentNode
        Selection.Start = bereich.Start
        Selection.Ende = bereich.End
        Dim neu = Selection.Range.XMLParentNode
        If alt IsNot neu Then RaiseEvent XMLSelectionChange(Selection, alt, neu, 0)
        If Visible Then Fenster.Markieren()
    End Sub

    Friend Sub Fehler(knoten As XMLNode)
        RaiseEvent XMLValidationError(knoten)
    End Sub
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

    Default Public ReadOnly Property Item(Index As Object) As Document
        Get
            Return Liste(CInt(Index) - 1)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.ToList().GetEnumerator()
    End Function
End Class

''' <summary>The selection of the active document, from Start to Ende.</summary>
Public Class Selection
    ReadOnly App As Application
    Friend Start, Ende As Integer

    Friend Sub New(app As Application)
        Me.App = app
    End Sub

    Public ReadOnly Property Range As Range
        Get
            Return New Range(App.ActiveDocument, Start, Ende)
        End Get
    End Property
End Class

''' <summary>A built-in dialog; here the XML options: whether the document is validated against its schemas.</summary>
Public Class Dialog
    ReadOnly App As Application

    Friend Sub New(app As Application, art As WdWordDialog)
        If art <> WdWordDialog.wdDialogXMLOptions Then Throw New NotSupportedException("Dialog " & art.ToString())
        Me.App = app
    End Sub

    ''' <summary>Shows the dialog; -1 when it is confirmed, 0 when it is cancelled.</summary>
    Public Function Show(Optional TimeOut As Object = Nothing) As Integer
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
End Class

Public Enum WdSaveFormat
    wdFormatDocument = 0
    wdFormatXML = 11
End Enum

Public Enum WdWordDialog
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
