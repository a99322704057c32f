' Stand-in for Microsoft.Office.Interop.Outlook: the items of the mailbox (mails, tasks, notes,
' appointments, contacts) with what the code sets and reads, saving, showing (an inspector) and
' sending (the item's Send event, then the application's ItemSend; a mail sent goes to Sent Items,
' none leaves the machine).
Imports System.Runtime.InteropServices

''' <summary>What the items share: their folder, subject and body, an id, saving and showing.</summary>
Public MustInherit Class Element
    Friend Ordner As Folder
    Friend ReadOnly EntryID As String = Guid.NewGuid().ToString("N").ToUpperInvariant()
    Public Property Subject As String = ""
    Public Property Body As String = ""
    Public Property Importance As OlImportance = OlImportance.olImportanceNormal
    Public MustOverride ReadOnly Property [Class] As OlObjectClass
    Friend MustOverride ReadOnly Property Standardordner As OlDefaultFolders

    ''' <summary>Into its folder (the default folder of its kind for a new item).</summary>
    Public Sub Save()
        If Ordner Is Nothing Then Postfach.Aktuell.Standardordner(Standardordner).Aufnehmen(Me)
    End Sub

    ''' <summary>Opens the item in an inspector, which becomes the active one.</summary>
    Public Sub Display(Optional Modal As Object = Nothing)
        Postfach.Aktuell.Zeigen(New Inspector(Me))
    End Sub

    ''' <summary>A property by the name a filter or a table gives (Jet, DASL or the item's own).</summary>
    Friend Overridable Function Wert(name As String) As Object
        Select Case name.ToLowerInvariant()
            Case "subject", "urn:schemas:httpmail:subject" : Return Subject
            Case "body", "urn:schemas:httpmail:textdescription" : Return Body
            Case "entryid" : Return EntryID
            Case "importance" : Return CInt(Importance)
            Case "messageclass" : Return GetType(Element).Name
        End Select
        Throw New COMException("Unbekannte Eigenschaft: " & name)
    End Function
End Class

''' <summary>The events of an item; its Send event is reached through this interface.</summary>
Public Interface ItemEvents_10_Event
    Event Send(ByRef Cancel As Boolean)
End Interface

Public Class MailItem
    Inherits Element
    Implements ItemEvents_10_Event

    Public Property [To] As String = ""
    Public Property ReceivedTime As Date
    Public ReadOnly Property Recipients As New Recipients()
    Public ReadOnly Property Attachments As New Attachments()
    Friend Gesendet As Boolean

    Public Event Senden(ByRef Cancel As Boolean) Implements ItemEvents_10_Event.Send

    Public Overrides ReadOnly Property [Class] As OlObjectClass
        Get
            Return OlObjectClass.olMail
        End Get
    End Property

    Friend Overrides ReadOnly Property Standardordner As OlDefaultFolders
        Get
            Return OlDefaultFolders.olFolderDrafts
        End Get
    End Property

    ''' <summary>The item's Send event, then the application's ItemSend; either may cancel. Sent, it is in Sent Items.</summary>
    Public Sub Send()
        Dim abbrechen = False
        RaiseEvent Senden(abbrechen)
        If Not abbrechen Then Postfach.Aktuell.Versenden(Me, abbrechen)
        If abbrechen Then Return
        Gesendet = True
        ReceivedTime = Now
        Ordner?.Elemente.Remove(Me)
        Ordner = Nothing
        Postfach.Aktuell.Standardordner(OlDefaultFolders.olFolderSentMail).Aufnehmen(Me)
    End Sub

    Friend Overrides Function Wert(name As String) As Object
        Select Case name.ToLowerInvariant()
            Case "receivedtime" : Return ReceivedTime
            Case "http://schemas.microsoft.com/mapi/proptag/0x0e1b000b" : Return If(Attachments.Count > 0, 1, 0)
        End Select
        Return MyBase.Wert(name)
    End Function
End Class

Public Class Recipients
    Implements IEnumerable

    Friend ReadOnly Liste As New List(Of Recipient)

    Public Function Add(Name As String) As Recipient
        Dim neu As New Recipient() With {.Name = Name, .Address = Name}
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

Public Class Recipient
    Public Property Name As String
    Public Property Address As String
End Class

''' <summary>Files attached, read when added; a file that cannot be read is refused.</summary>
Public Class Attachments
    Friend ReadOnly Liste As New List(Of KeyValuePair(Of String, Byte()))

    Public Function Add(Source As Object, Optional Type As Object = Nothing, Optional Position As Object = Nothing, Optional DisplayName As Object = Nothing) As Object
        Dim inhalt As Byte()
        Try
            Using datei As New IO.FileStream(CStr(Source), IO.FileMode.Open, IO.FileAccess.Read), kopie As New IO.MemoryStream()
                datei.CopyTo(kopie)
                inhalt = kopie.ToArray()
            End Using
        Catch ex As IO.IOException
            Throw New COMException("Die Datei kann nicht angefügt werden: " & CStr(Source), ex)
        End Try
        Liste.Add(New KeyValuePair(Of String, Byte())(If(CStr(DisplayName), IO.Path.GetFileName(CStr(Source))), inhalt))
        Return Liste.Last()
    End Function

    Public ReadOnly Property Count As Integer
        Get
            Return Liste.Count
        End Get
    End Property
End Class

Public Class TaskItem
    Inherits Element

    Public Property DueDate As Date = New Date(4501, 1, 1)
    Public Property Status As OlTaskStatus

    Public Overrides ReadOnly Property [Class] As OlObjectClass
        Get
            Return OlObjectClass.olTask
        End Get
    End Property

    Friend Overrides ReadOnly Property Standardordner As OlDefaultFolders
        Get
            Return OlDefaultFolders.olFolderTasks
        End Get
    End Property

    Friend Overrides Function Wert(name As String) As Object
        If name.Equals("DueDate", StringComparison.OrdinalIgnoreCase) Then Return DueDate
        Return MyBase.Wert(name)
    End Function
End Class

Public Class NoteItem
    Inherits Element

    Public Property Color As OlNoteColor = OlNoteColor.olYellow

    Public Overrides ReadOnly Property [Class] As OlObjectClass
        Get
            Return OlObjectClass.olNote
        End Get
    End Property

    Friend Overrides ReadOnly Property Standardordner As OlDefaultFolders
        Get
            Return OlDefaultFolders.olFolderNotes
        End Get
    End Property
End Class

Public Class AppointmentItem
    Inherits Element

    Public Property AllDayEvent As Boolean
    Public Property Start As Date

    Public Overrides ReadOnly Property [Class] As OlObjectClass
        Get
            Return OlObjectClass.olAppointment
        End Get
    End Property

    Friend Overrides ReadOnly Property Standardordner As OlDefaultFolders
        Get
            Return OlDefaultFolders.olFolderCalendar
        End Get
    End Property

    Friend Overrides Function Wert(name As String) As Object
        If name.Equals("Start", StringComparison.OrdinalIgnoreCase) Then Return Start
        Return MyBase.Wert(name)
    End Function
End Class

Public Class ContactItem
    Inherits Element

    Public Property FullName As String = ""
    Public Property Email1Address As String = ""

    Public Overrides ReadOnly Property [Class] As OlObjectClass
        Get
            Return OlObjectClass.olContact
        End Get
    End Property

    Friend Overrides ReadOnly Property Standardordner As OlDefaultFolders
        Get
            Return OlDefaultFolders.olFolderContacts
        End Get
    End Property
End Class

Public Enum OlItemType
    olMailItem = 0
    olAppointmentItem = 1
    olContactItem = 2
    olTaskItem = 3
    olNoteItem = 5
End Enum

Public Enum OlObjectClass
    olAppointment = 26
    olContact = 40
    olMail = 43
    olNote = 44
    olTask = 48
End Enum

Public Enum OlImportance
    olImportanceLow = 0
    olImportanceNormal = 1
    olImportanceHigh = 2
End Enum

Public Enum OlTaskStatus
    olTaskNotStarted = 0
End Enum

Public Enum OlNoteColor
    olBlue = 0
    olYellow = 3
End Enum
