' Stand-in for Microsoft.Office.Interop.Outlook: Outlook's windows (explorers on a folder, inspectors
' on an item, the dialog that picks names), its address list, rules and views.
Imports System.Runtime.InteropServices

Public Class Explorers
    Public ReadOnly Property Count As Integer
        Get
            Return Postfach.Aktuell.Explorer.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Object) As Explorer
        Get
            Return Postfach.Aktuell.Explorer(CInt(Index) - 1)
        End Get
    End Property

    ''' <summary>
    ''' DisplayMode is ignored in this stub, while Outlook uses it to decide whether the new
    ''' explorer shows its navigation pane.
    ''' </summary>
    Public Function Add(Folder As Object, Optional DisplayMode As Object = Nothing) As Explorer
        Dim neu As New Explorer(CType(Folder, Folder))
        Postfach.Aktuell.Explorer.Add(neu)
        Return neu
    End Function
End Class

''' <summary>A window on a folder: its items' subjects, or those an instant search finds; an item opened from the list shows in its inspector.</summary>
Public Class Explorer
    Public ReadOnly Property CurrentFolder As Folder
    Friend ReadOnly Fenster As New Form() With {.Size = New Drawing.Size(600, 400)}
    Friend ReadOnly Liste As New ListBox() With {.Dock = DockStyle.Fill}
    Friend ReadOnly Bereiche As New Dictionary(Of OlPane, Boolean)
    Friend Suchbegriff As String = ""
    Dim Gezeigt As New List(Of Element)
    ''' <summary>The explorer's command bars, shown above its list.</summary>
    Public ReadOnly Property CommandBars As New Microsoft.Office.Core.CommandBars()

    Friend Sub New(ordner As Folder)
        CurrentFolder = ordner
        Dim leiste As New ToolStrip()
        Fenster.Controls.Add(Liste)
        Fenster.Controls.Add(leiste)
        CommandBars.Leiste = leiste
        Fenster.Text = Caption
        AddHandler Liste.DoubleClick, Sub() Oeffnen()
        AddHandler Liste.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then Oeffnen()
    End Sub

    Private Sub Oeffnen()
        If Liste.SelectedIndex >= 0 Then Gezeigt(Liste.SelectedIndex).Display()
    End Sub

    Public ReadOnly Property Caption As String
        Get
            Return CurrentFolder.Name & " - Microsoft Outlook"
        End Get
    End Property

    ''' <summary>
    ''' This stub only records the wish in Bereiche, and the window here has no panes, so nothing
    ''' appears or disappears; Outlook shows or hides the pane.
    ''' </summary>
    Public Sub ShowPane(Pane As OlPane, Visible As Boolean)
        Bereiche(Pane) = Visible
    End Sub

    ''' <summary>Instant search: "subject:text" or any text in subject or body.</summary>
    Public Sub Search(Query As String, SearchScope As OlSearchScope)
        ' SearchScope is ignored, so only this explorer's own folder is searched, while Outlook
        ' can widen the search to other folders by scope.
        Suchbegriff = Query
        Anzeigen()
    End Sub

    Public Sub Display()
        Anzeigen()
        Fenster.Show()
    End Sub

    Private Sub Anzeigen()
        Dim teile = Suchbegriff.Split({":"c}, 2)
        Dim feld = If(teile.Length = 2, teile(0), "")
        Dim text = teile.Last()
        Liste.Items.Clear()
        Gezeigt = CurrentFolder.Elemente.Where(Function(x) text = "" OrElse
                                                   If(feld.Equals("subject", StringComparison.OrdinalIgnoreCase), x.Subject, x.Subject & " " & x.Body).IndexOf(text, StringComparison.OrdinalIgnoreCase) >= 0).ToList()
        For Each e In Gezeigt
            Liste.Items.Add(e.Subject)
        Next
    End Sub
End Class

''' <summary>A window on an item: its subject and body.</summary>
Public Class Inspector
    Friend ReadOnly Element As Element
    Friend ReadOnly Fenster As New Form() With {.Size = New Drawing.Size(500, 350)}

    Friend Sub New(element As Element)
        Me.Element = element
        Fenster.Text = Caption
        Fenster.Controls.Add(New TextBox() With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill, .Text = element.Subject & vbCrLf & vbCrLf & element.Body})
    End Sub

    Public ReadOnly Property CurrentItem As Object
        Get
            Return Element
        End Get
    End Property

    Public ReadOnly Property Caption As String
        Get
            Dim art = If(TypeOf Element Is TaskItem, "Aufgabe", If(TypeOf Element Is AppointmentItem, "Termin", If(TypeOf Element Is NoteItem, "Notiz", "Nachricht")))
            Return Element.Subject & " - " & art
        End Get
    End Property

    ''' <summary>Outlook 2007 edits items with Word.</summary>
    Public ReadOnly Property EditorType As OlEditorType
        Get
            Return OlEditorType.olEditorWord
        End Get
    End Property
End Class

''' <summary>Picks recipients from the contacts' address list.</summary>
Public Class SelectNamesDialog
    ReadOnly Eintraege As List(Of AddressEntry)
    Public ReadOnly Property Recipients As New Recipients()

    Friend Sub New(eintraege As List(Of AddressEntry))
        Me.Eintraege = eintraege
    End Sub

    Public Function Display() As Boolean
        Using form As New Form() With {.Text = "Namen auswählen: Kontakte", .Size = New Drawing.Size(400, 300)}
            Dim liste As New CheckedListBox() With {.Dock = DockStyle.Fill, .CheckOnClick = True}
            liste.Items.AddRange(Eintraege.Select(Function(e) e.Name & " <" & e.Address & ">").ToArray())
            Dim ok As New Button() With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
            form.Controls.Add(liste)
            form.Controls.Add(ok)
            form.AcceptButton = ok
            If form.ShowDialog() <> DialogResult.OK Then Return False
            For Each i As Integer In liste.CheckedIndices
                Recipients.Add(Eintraege(i).Address).Name = Eintraege(i).Name
            Next
            Return True
        End Using
    End Function
End Class

Public Class AddressList
    Public ReadOnly Property AddressEntries As AddressEntries

    Friend Sub New(eintraege As List(Of AddressEntry))
        AddressEntries = New AddressEntries(eintraege)
    End Sub
End Class

Public Class AddressEntries
    Implements IEnumerable

    ReadOnly Liste As List(Of AddressEntry)

    Friend Sub New(liste As List(Of AddressEntry))
        Me.Liste = liste
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return Liste.Count
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.GetEnumerator()
    End Function
End Class

Public Class AddressEntry
    Public Property Name As String
    Public Property Address As String
End Class

Public Class Rules
    Implements IEnumerable

    Friend ReadOnly Liste As New List(Of Rule)
    Friend Gespeichert As Boolean

    Public Function Create(Name As String, RuleType As OlRuleType) As Rule
        Dim neu As New Rule(Name, RuleType, 0, 0)
        Liste.Add(neu)
        Return neu
    End Function

    ''' <summary>
    ''' This stub only sets Gespeichert and ignores ShowProgress, while Outlook writes the rules
    ''' back to the store and can show its progress.
    ''' </summary>
    Public Sub Save(Optional ShowProgress As Object = Nothing)
        Gespeichert = True
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return Liste.Count
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.GetEnumerator()
    End Function
End Class

Public Class Rule
    Public ReadOnly Property Name As String
    Public ReadOnly Property RuleType As OlRuleType
    Public ReadOnly Property Actions As RuleActions
    Public ReadOnly Property Conditions As RuleConditions

    Friend Sub New(name As String, typ As OlRuleType, aktionen As Integer, bedingungen As Integer)
        Me.Name = name
        RuleType = typ
        Actions = New RuleActions(aktionen)
        Conditions = New RuleConditions(bedingungen)
    End Sub
End Class

''' <summary>A rule's actions: those read with it, and moving to a folder once enabled.</summary>
Public Class RuleActions
    ReadOnly Weitere As Integer
    Public ReadOnly Property MoveToFolder As New MoveOrCopyRuleAction()

    Friend Sub New(weitere As Integer)
        Me.Weitere = weitere
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return Weitere + If(MoveToFolder.Enabled, 1, 0)
        End Get
    End Property
End Class

Public Class RuleConditions
    ReadOnly Weitere As Integer
    Public ReadOnly Property Subject As New TextRuleCondition()

    Friend Sub New(weitere As Integer)
        Me.Weitere = weitere
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return Weitere + If(Subject.Enabled, 1, 0)
        End Get
    End Property
End Class

Public Class MoveOrCopyRuleAction
    Public Property Enabled As Boolean
    Public Property Folder As Folder
End Class

Public Class TextRuleCondition
    Public Property Enabled As Boolean
    Public Property Text As Object
End Class

Public Class Views
    Implements IEnumerable

    ReadOnly Ordner As Folder

    Friend Sub New(ordner As Folder)
        Me.Ordner = ordner
    End Sub

    Default Public ReadOnly Property Item(Index As Object) As View
        Get
            Dim gefunden = If(TypeOf Index Is String, Ordner.Ansichten.FirstOrDefault(Function(v) v.Name = CStr(Index)), Ordner.Ansichten(CInt(Index) - 1))
            If gefunden Is Nothing Then Throw New COMException("Keine Ansicht " & CStr(Index))
            gefunden.Ordner = Ordner
            Return gefunden
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Ordner.Ansichten.GetEnumerator()
    End Function
End Class

Public Class View
    Public ReadOnly Property Name As String
    Public ReadOnly Property ViewType As OlViewType
    Friend Ordner As Folder

    Friend Sub New(name As String, typ As OlViewType)
        Me.Name = name
        ViewType = typ
    End Sub

    ''' <summary>Shows the folder in this view.</summary>
    Public Sub Apply()
        ' This stub only remembers the view in the folder and leaves every explorer's list as it
        ' is, while Outlook redraws the folder in the view.
        Ordner.AktuelleAnsicht = Me
    End Sub
End Class

Public Enum OlDefaultFolders
    olFolderSentMail = 5
    olFolderInbox = 6
    olFolderCalendar = 9
    olFolderContacts = 10
    olFolderNotes = 12
    olFolderTasks = 13
    olFolderDrafts = 16
End Enum

Public Enum OlAccountType
    olExchange = 0
    olImap = 1
    olPop3 = 2
    olHttp = 3
    olEas = 4
    olOtherAccount = 5
End Enum

Public Enum OlRuleType
    olRuleReceive = 0
    olRuleSend = 1
End Enum

Public Enum OlViewType
    olTableView = 0
    olCardView = 1
    olCalendarView = 2
    olIconView = 3
    olTimelineView = 4
    olBusinessCardView = 5
    olDailyTaskListView = 6
End Enum

Public Enum OlPane
    olFolderList = 2
End Enum

Public Enum OlFolderDisplayMode
    olFolderDisplayNormal = 0
    olFolderDisplayNoNavigation = 2
End Enum

Public Enum OlSearchScope
    olSearchScopeCurrentFolder = 0
End Enum

Public Enum OlEditorType
    olEditorWord = 4
End Enum
