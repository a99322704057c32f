' Stand-in for Microsoft.Office.Interop.Outlook (Outlook's object model): one mailbox in memory,
' read at start from Postfach.xml beside the program (which is the store's file), shared by every
' Application, as Outlook runs once however often it is started: stores, accounts, folders with
' their items, views and rules, address lists from the contacts, searches (Find, Restrict, tables
' and AdvancedSearch with Jet and DASL filters), explorers and inspectors in plain windows.
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

<ProgId("Outlook.Application")>
Public Class Application

    Public ReadOnly Property Name As String = "Outlook"
    Public Event ItemSend(Item As Object, ByRef Cancel As Boolean)
    Public Event AdvancedSearchComplete(SearchObject As Search)

    Public Sub New()
        Postfach.Aktuell.Anwendungen.Add(New WeakReference(Of Application)(Me))
    End Sub

    Public ReadOnly Property Session As [NameSpace]
        Get
            Return Postfach.Aktuell.Sitzung
        End Get
    End Property

    ''' <summary>
    ''' Type is ignored, and the session comes back for any string, while Outlook supports only
    ''' "MAPI".
    ''' </summary>
    Public Function GetNamespace(Type As String) As [NameSpace]
        Return Session
    End Function

    Public Function CreateItem(ItemType As OlItemType) As Object
        Select Case ItemType
            Case OlItemType.olMailItem : Return New MailItem()
            Case OlItemType.olTaskItem : Return New TaskItem()
            Case OlItemType.olNoteItem : Return New NoteItem()
            Case OlItemType.olAppointmentItem : Return New AppointmentItem()
            ' Any other type, such as a distribution list, post or journal item, gives a
            ' ContactItem in this stub, while Outlook creates an item of the type asked for.
            Case Else : Return New ContactItem()
        End Select
    End Function

    ''' <summary>A program outside Outlook is not trusted (the object model guard watches it).</summary>
    Public ReadOnly Property IsTrusted As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>Outlook's main window: the first explorer, on the inbox.</summary>
    Public Function ActiveExplorer() As Explorer
        ' When no explorer exists, this stub opens one on the inbox and then returns the first
        ' explorer rather than the one in front; Outlook gives Nothing when no explorer is open.
        If Postfach.Aktuell.Explorer.Count = 0 Then Explorers.Add(Session.GetDefaultFolder(OlDefaultFolders.olFolderInbox))
        Return Postfach.Aktuell.Explorer(0)
    End Function

    Public Function ActiveInspector() As Inspector
        ' This gives the last inspector shown even after its window was closed, or Nothing if none
        ' was ever shown, while Outlook gives Nothing when no inspector is open.
        Return Postfach.Aktuell.Inspektor
    End Function

    Public ReadOnly Property Explorers As New Explorers()

    ''' <summary>
    ''' Searches the folder (Scope: its path in quotes) with the DASL filter; the result is there at
    ''' once, AdvancedSearchComplete follows when the caller's window loop runs again.
    ''' </summary>
    Public Function AdvancedSearch(Scope As String, Optional Filter As Object = Nothing, Optional SearchSubFolders As Object = Nothing, Optional Tag As Object = Nothing) As Search
        ' Scope is taken as a single folder path and SearchSubFolders is ignored, so subfolders
        ' are never searched; Outlook also takes several folders separated by commas and can
        ' include their subfolders.
        Dim pfad = Scope.Trim().Trim("'"c)
        Dim ordner = Postfach.Aktuell.Ordner().First(Function(o) o.FolderPath = pfad)
        Dim suche As New Search(ordner.Elemente.Where(Filterausdruck.Bedingung(CStr(Filter))).ToList(), CStr(Tag))
        Dim fertig As Action = Sub() Postfach.Aktuell.Melden(Sub(a) a.SucheFertig(suche))
        Dim kontext = Threading.SynchronizationContext.Current
        If kontext Is Nothing Then fertig() Else kontext.Post(Sub(x) fertig(), Nothing)
        Return suche
    End Function

    Friend Sub Gesendet(item As Object, ByRef abbrechen As Boolean)
        RaiseEvent ItemSend(item, abbrechen)
    End Sub

    Friend Sub SucheFertig(suche As Search)
        RaiseEvent AdvancedSearchComplete(suche)
    End Sub
End Class

''' <summary>Outlook's coclass, as code creates it with New.</summary>
Public Class ApplicationClass
    Inherits Application
End Class

''' <summary>The mailbox, read from Postfach.xml; one for all Applications of the process.</summary>
Friend Class Postfach
    Private Shared _Aktuell As Postfach
    Friend ReadOnly Sitzung As [NameSpace]
    Friend ReadOnly Speicher As New List(Of Store)
    Friend ReadOnly Konten As New List(Of Account)
    Friend ReadOnly Explorer As New List(Of Explorer)
    Friend Inspektor As Inspector
    Friend ReadOnly Suchordner As New List(Of String)
    Friend ReadOnly Anwendungen As New List(Of WeakReference(Of Application))

    Friend Shared ReadOnly Property Aktuell As Postfach
        Get
            If _Aktuell Is Nothing Then Laden(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Postfach.xml"))
            Return _Aktuell
        End Get
    End Property

    ''' <summary>Reads the mailbox from the file (again).</summary>
    Friend Shared Sub Laden(datei As String)
        _Aktuell = New Postfach(datei)
    End Sub

    Private Sub New(datei As String)
        Sitzung = New [NameSpace](Me)
        Dim wurzel = XElement.Load(datei)
        Dim iso = CultureInfo.InvariantCulture
        For Each k In wurzel.Elements("Konto")
            Konten.Add(New Account() With {.DisplayName = k.@DisplayName, .AccountType = CType(CInt(k.@Typ), OlAccountType), .SmtpAddress = k.@Smtp})
        Next
        For Each s In wurzel.Elements("Store")
            Dim neu As New Store(s.@DisplayName, IO.Path.GetFullPath(datei), s.@InstantSearch = "true")
            For Each r In s.Elements("Regel")
                neu.Regeln.Liste.Add(New Rule(r.@Name, CType(CInt(r.@Typ), OlRuleType), CInt(r.@Aktionen), CInt(r.@Bedingungen)))
            Next
            For Each o In s.Elements("Ordner")
                Dim ordner = neu.Wurzel.Folders.Add(o.@Name)
                ordner.Art = CType(CInt(o.@Art), OlDefaultFolders)
                ordner.Ansichten.AddRange(o.Elements("Ansicht").Select(Function(a) New View(a.@Name, CType(CInt(a.@Typ), OlViewType))))
                For Each e In o.Elements()
                    Select Case e.Name.LocalName
                        Case "Mail"
                            Dim mail As New MailItem() With {.Subject = e.@Subject, .Body = e.@Body, .ReceivedTime = Date.Parse(e.@ReceivedTime, iso)}
                            If e.@Anhang = "true" Then mail.Attachments.Liste.Add(New KeyValuePair(Of String, Byte())("Anhang.txt", {}))
                            ordner.Aufnehmen(mail)
                        Case "Kontakt" : ordner.Aufnehmen(New ContactItem() With {.FullName = e.@FullName, .Subject = e.@FullName, .Email1Address = e.@Email})
                        Case "Aufgabe" : ordner.Aufnehmen(New TaskItem() With {.Subject = e.@Subject, .DueDate = Date.Parse(e.@DueDate, iso)})
                        Case "Termin" : ordner.Aufnehmen(New AppointmentItem() With {.Subject = e.@Subject, .Start = Date.Parse(e.@Start, iso)})
                        Case "Notiz" : ordner.Aufnehmen(New NoteItem() With {.Body = e.@Body, .Subject = e.@Body})
                    End Select
                Next
            Next
            Speicher.Add(neu)
        Next
    End Sub

    ''' <summary>All folders of all stores.</summary>
    Friend Function Ordner() As IEnumerable(Of Folder)
        Dim alle As New List(Of Folder)
        Dim sammeln As Action(Of Folder) = Sub(f)
                                               alle.Add(f)
                                               f.Unterordner.ForEach(sammeln)
                                           End Sub
        Speicher.ForEach(Sub(s) sammeln(s.Wurzel))
        Return alle
    End Function

    ''' <summary>The default folder of the kind; Drafts and the like are made when first asked for.</summary>
    Friend Function Standardordner(art As OlDefaultFolders) As Folder
        Dim gefunden = Ordner().FirstOrDefault(Function(o) o.Art = art)
        If gefunden IsNot Nothing Then Return gefunden
        Dim neu = Speicher(0).Wurzel.Folders.Add(If(art = OlDefaultFolders.olFolderDrafts, "Entwürfe", art.ToString()))
        neu.Art = art
        Return neu
    End Function

    ''' <summary>Calls each Application still alive; what its handlers throw stays with Outlook, as errors from event handlers do.</summary>
    Friend Sub Melden(aufruf As Action(Of Application))
        Dim app As Application = Nothing
        For Each verweis In Anwendungen.ToList()
            If Not verweis.TryGetTarget(app) Then Continue For
            Try
                aufruf(app)
            Catch ex As Exception
                Console.Error.WriteLine("Outlook: " & ex.Message)
            End Try
        Next
    End Sub

    Friend Sub Versenden(mail As MailItem, ByRef abbrechen As Boolean)
        Dim abbruch = False
        Melden(Sub(a) a.Gesendet(mail, abbruch))
        abbrechen = abbruch
    End Sub

    Friend Sub Zeigen(inspektor As Inspector)
        Me.Inspektor = inspektor
        inspektor.Fenster.Show()
    End Sub
End Class

Public Class [NameSpace]
    ReadOnly Postfach As Postfach

    Friend Sub New(postfach As Postfach)
        Me.Postfach = postfach
    End Sub

    Public ReadOnly Property Stores As Stores
        Get
            Return New Stores(Postfach.Speicher)
        End Get
    End Property

    Public ReadOnly Property DefaultStore As Store
        Get
            Return Postfach.Speicher(0)
        End Get
    End Property

    Public ReadOnly Property Accounts As IEnumerable
        Get
            Return Postfach.Konten
        End Get
    End Property

    Public Function GetDefaultFolder(FolderType As OlDefaultFolders) As Folder
        Return Postfach.Standardordner(FolderType)
    End Function

    Public Function GetSelectNamesDialog() As SelectNamesDialog
        Return New SelectNamesDialog(Kontakte())
    End Function

    ''' <summary>The address list "Kontakte": the contacts folder's entries.</summary>
    Public ReadOnly Property AddressLists(Index As Object) As AddressList
        Get
            If CStr(Index) <> "Kontakte" Then Throw New COMException("Keine Adressliste " & CStr(Index))
            Return New AddressList(Kontakte())
        End Get
    End Property

    Private Function Kontakte() As List(Of AddressEntry)
        Return Postfach.Standardordner(OlDefaultFolders.olFolderContacts).Elemente.OfType(Of ContactItem)().
            Select(Function(k) New AddressEntry() With {.Name = k.FullName, .Address = k.Email1Address}).ToList()
    End Function

    Public Function GetItemFromID(EntryIDItem As String, Optional EntryIDStore As Object = Nothing) As Object
        ' EntryIDStore is ignored, and an unknown ID makes First throw InvalidOperationException,
        ' where Outlook raises a COM error.
        Return Postfach.Ordner().SelectMany(Function(o) o.Elemente).First(Function(e) e.EntryID = EntryIDItem)
    End Function
End Class

Public Class Stores
    Implements IEnumerable

    ReadOnly Liste As List(Of Store)

    Friend Sub New(liste As List(Of Store))
        Me.Liste = liste
    End Sub

    ''' <summary>A store by number (from 1) or display name.</summary>
    Default Public ReadOnly Property Item(Index As Object) As Store
        Get
            If TypeOf Index Is String Then Return Liste.First(Function(s) s.DisplayName = CStr(Index))
            Return Liste(CInt(Index) - 1)
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return Liste.Count
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.GetEnumerator()
    End Function
End Class

Public Class Store
    Public ReadOnly Property DisplayName As String
    ''' <summary>The store's file: the mailbox file it was read from.</summary>
    Public ReadOnly Property FilePath As String
    Public ReadOnly Property IsInstantSearchEnabled As Boolean
    Friend ReadOnly Wurzel As Folder
    Friend ReadOnly Regeln As New Rules()

    Friend Sub New(name As String, datei As String, sofortsuche As Boolean)
        DisplayName = name
        FilePath = datei
        IsInstantSearchEnabled = sofortsuche
        Wurzel = New Folder(name, Me, Nothing)
    End Sub

    Public Function GetRootFolder() As Folder
        Return Wurzel
    End Function

    Public Function GetRules() As Rules
        Return Regeln
    End Function
End Class

Public Class Account
    Public Property DisplayName As String
    Public Property AccountType As OlAccountType
    Public Property SmtpAddress As String
End Class

Public Class Folder
    Public ReadOnly Property Name As String
    Friend ReadOnly Speicher As Store
    Friend ReadOnly Eltern As Folder
    Friend Art As OlDefaultFolders = -1
    Friend ReadOnly Elemente As New List(Of Element)
    Friend ReadOnly Unterordner As New List(Of Folder)
    Friend ReadOnly Ansichten As New List(Of View)
    Friend AktuelleAnsicht As View

    Friend Sub New(name As String, speicher As Store, eltern As Folder)
        Me.Name = name
        Me.Speicher = speicher
        Me.Eltern = eltern
    End Sub

    Friend Sub Aufnehmen(element As Element)
        element.Ordner = Me
        Elemente.Add(element)
    End Sub

    Public ReadOnly Property Items As Items
        Get
            Return New Items(Elemente)
        End Get
    End Property

    ''' <summary>"\\Persönliche Ordner\Posteingang".</summary>
    Public ReadOnly Property FolderPath As String
        Get
            Return If(Eltern Is Nothing, "\\" & Name, Eltern.FolderPath & "\" & Name)
        End Get
    End Property

    Public ReadOnly Property Folders As Folders
        Get
            Return New Folders(Me)
        End Get
    End Property

    Public ReadOnly Property Views As Views
        Get
            Return New Views(Me)
        End Get
    End Property

    ''' <summary>The items the filter (Jet, or DASL after "@SQL=") lets through, as a table.</summary>
    Public Function GetTable(Optional Filter As Object = Nothing, Optional TableContents As Object = Nothing) As Table
        ' TableContents is ignored, while Outlook uses it to list the folder's hidden items
        ' instead of its ordinary ones.
        Return New Table(Elemente.Where(Filterausdruck.Bedingung(CStr(Filter))).ToList())
    End Function
End Class

Public Class Folders
    ReadOnly Ordner As Folder

    Friend Sub New(ordner As Folder)
        Me.Ordner = ordner
    End Sub

    ''' <summary>A subfolder by name; Outlook refuses a name it does not know.</summary>
    Default Public ReadOnly Property Item(Index As Object) As Folder
        Get
            Dim gefunden = If(TypeOf Index Is String, Ordner.Unterordner.FirstOrDefault(Function(f) f.Name = CStr(Index)), Ordner.Unterordner(CInt(Index) - 1))
            If gefunden Is Nothing Then Throw New COMException("Der Ordner wurde nicht gefunden: " & CStr(Index))
            Return gefunden
        End Get
    End Property

    ''' <summary>
    ''' Type is ignored, and a name a sibling already has is accepted, giving two subfolders of that
    ''' name; Outlook takes the folder's default item type from Type and refuses a duplicate name.
    ''' </summary>
    Public Function Add(Name As String, Optional Type As Object = Nothing) As Folder
        Dim neu As New Folder(Name, Ordner.Speicher, Ordner)
        Ordner.Unterordner.Add(neu)
        Return neu
    End Function

    Public ReadOnly Property Count As Integer
        Get
            Return Ordner.Unterordner.Count
        End Get
    End Property
End Class

''' <summary>A folder's items, or those a filter let through; Find and FindNext go through them.</summary>
Public Class Items
    Implements IEnumerable

    ReadOnly Liste As List(Of Element)
    Dim Gesucht As Func(Of Element, Boolean)
    Dim Stelle As Integer

    Friend Sub New(liste As List(Of Element))
        Me.Liste = liste
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return Liste.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Object) As Object
        Get
            Return Liste(CInt(Index) - 1)
        End Get
    End Property

    Public Function Find(Filter As String) As Object
        Gesucht = Filterausdruck.Bedingung(Filter)
        Stelle = 0
        Return FindNext()
    End Function

    Public Function FindNext() As Object
        While Gesucht IsNot Nothing AndAlso Stelle < Liste.Count
            Stelle += 1
            If Gesucht(Liste(Stelle - 1)) Then Return Liste(Stelle - 1)
        End While
        Return Nothing
    End Function

    Public Function Restrict(Filter As String) As Items
        Return New Items(Liste.Where(Filterausdruck.Bedingung(Filter)).ToList())
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.ToList().GetEnumerator()
    End Function
End Class

''' <summary>
''' Outlook's filters: Jet ("[Start] > '1.1.2008'") and DASL ("@SQL=""urn:schemas:httpmail:subject""
''' LIKE '%x%'"), conditions joined by AND; dates and numbers in the current culture, texts without
''' regard to case, LIKE with % and _.
''' </summary>
Friend Module Filterausdruck
    ReadOnly Muster As New Regex("^\s*(?:""(?<name>[^""]+)""|\[(?<name>[^\]]+)\])\s*(?<op><>|<=|>=|=|<|>|like)\s*(?:'(?<wert>(?:[^']|'')*)'|(?<wert>\S+))\s*$", RegexOptions.IgnoreCase)

    Friend Function Bedingung(filter As String) As Func(Of Element, Boolean)
        If String.IsNullOrWhiteSpace(filter) Then Return Function(e) True
        Dim text = If(filter.StartsWith("@SQL=", StringComparison.OrdinalIgnoreCase), filter.Substring(5), filter)
        Dim teile = Regex.Split(text, "\s+AND\s+", RegexOptions.IgnoreCase).Select(Function(t) Muster.Match(t)).ToList()
        ' Only conditions joined by AND are understood, so a filter with OR, NOT or parentheses
        ' fails here with a COMException, whereas Outlook accepts them.
        If teile.Any(Function(m) Not m.Success) Then Throw New COMException("Die Bedingung ist ungültig: " & filter)
        Return Function(e) teile.All(Function(m) Trifft(e.Wert(m.Groups("name").Value), m.Groups("op").Value.ToLowerInvariant(), m.Groups("wert").Value.Replace("''", "'")))
    End Function

    Private Function Trifft(wert As Object, op As String, vergleich As String) As Boolean
        If op = "like" Then
            Return Regex.IsMatch(Convert.ToString(wert), "^" & Regex.Escape(vergleich).Replace("%", ".*").Replace("_", ".") & "$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        End If
        Dim unterschied As Integer
        If TypeOf wert Is Date Then
            unterschied = CDate(wert).CompareTo(Date.Parse(vergleich, CultureInfo.CurrentCulture))
        ElseIf TypeOf wert Is Integer Then
            unterschied = CInt(wert).CompareTo(CInt(vergleich))
        Else
            unterschied = String.Compare(Convert.ToString(wert), vergleich, StringComparison.CurrentCultureIgnoreCase)
        End If
        Select Case op
            Case "=" : Return unterschied = 0
            Case "<>" : Return unterschied <> 0
            Case "<" : Return unterschied < 0
            Case ">" : Return unterschied > 0
            Case "<=" : Return unterschied <= 0
            Case Else : Return unterschied >= 0
        End Select
    End Function
End Module

''' <summary>Rows of items with the columns asked for; the rows are read one after another.</summary>
Public Class Table
    ReadOnly Zeilen As List(Of Element)
    Dim Stelle As Integer
    Public ReadOnly Property Columns As New Columns()

    Friend Sub New(zeilen As List(Of Element))
        Me.Zeilen = zeilen
    End Sub

    Public Function GetRowCount() As Integer
        Return Zeilen.Count
    End Function

    Public ReadOnly Property EndOfTable As Boolean
        Get
            Return Stelle >= Zeilen.Count
        End Get
    End Property

    Public Function GetNextRow() As Row
        Stelle += 1
        Return New Row(Zeilen(Stelle - 1))
    End Function

    Public Sub Sort(SortProperty As String, Optional Descending As Object = Nothing)
        Dim sortiert = Zeilen.Skip(Stelle).OrderBy(Function(e) e.Wert(SortProperty)).ToList()
        If Descending IsNot Nothing AndAlso CBool(Descending) Then sortiert.Reverse()
        Zeilen.RemoveRange(Stelle, Zeilen.Count - Stelle)
        Zeilen.AddRange(sortiert)
    End Sub
End Class

Public Class Columns
    Friend ReadOnly Namen As New List(Of String) From {"EntryID", "Subject", "CreationTime", "LastModificationTime", "MessageClass"}

    Public Sub RemoveAll()
        Namen.Clear()
    End Sub

    Public Function Add(Name As String) As Object
        Namen.Add(Name)
        Return Name
    End Function
End Class

Public Class Row
    ReadOnly Element As Element

    Friend Sub New(element As Element)
        Me.Element = element
    End Sub

    Default Public ReadOnly Property Item(Index As Object) As Object
        Get
            Return Element.Wert(CStr(Index))
        End Get
    End Property
End Class

Public Class Search
    Public ReadOnly Property Results As Results
    Public ReadOnly Property Tag As String

    Friend Sub New(treffer As List(Of Element), tag As String)
        Results = New Results(treffer)
        Me.Tag = tag
    End Sub

    ''' <summary>Keeps the search as a search folder; Outlook refuses a name it has already.</summary>
    Public Function Save(Name As String) As Folder
        If Postfach.Aktuell.Suchordner.Contains(Name) Then Throw New COMException("Es gibt bereits einen Suchordner " & Name)
        Postfach.Aktuell.Suchordner.Add(Name)
        ' This stub returns Nothing, while Outlook returns the search folder it creates.
        Return Nothing
    End Function
End Class

Public Class Results
    Implements IEnumerable

    ReadOnly Liste As List(Of Element)

    Friend Sub New(liste As List(Of Element))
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
