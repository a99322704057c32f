' Drives a running or newly started Outlook through COM from a Windows form, with one button
' handler per automation example. Each handler first calls GetOutApp, which replaces the shared
' Outlook application field, then clears the list box and writes its results there. The examples
' cover mail, tasks, notes, appointments, rules, views, stores, accounts and searches, plus one
' export to Word. Because the application field is declared WithEvents, its ItemSend and
' AdvancedSearchComplete handlers are attached again on each assignment. The handler for
' bnSendMailEvent instead hooks a single mail's Send event and shares that mail and a cancel flag
' with Mail_ItemSend through two fields.
Imports Microsoft.Office.Interop.Outlook

Public Class Form1
    ''' <summary>
    ''' Declared WithEvents, so OutApp_ItemSend and AdvanvedSearchFertig are attached to whichever
    ''' Application object is assigned here, and detached again when it is set to Nothing.
    ''' </summary>
    Private WithEvents OutApp As Microsoft.Office.Interop.Outlook.Application
    ''' <summary>
    ''' Set only by bnSendMailEvent_Click and read by Mail_ItemSend, which must see the same mail
    ''' whose Send event it handles.
    ''' </summary>
    Private NeueMail As MailItem
    ''' <summary>
    ''' Written by Mail_ItemSend during the Send call and read right after it by
    ''' bnSendMailEvent_Click.
    ''' </summary>
    Private NeueMailCancel As Boolean

    Public Sub New()
        InitializeComponent()
        ' bnSendMailEvent_Click has no Handles clause, so this line is the only thing that
        ' connects it to the button.
        AddHandler bnSendMailEvent.Click, AddressOf bnSendMailEvent_Click
    End Sub

    ''' <summary>
    ''' Assigns OutApp on every call, so each button works with a fresh reference, and throws when
    ''' neither creating nor attaching yields an object.
    ''' </summary>
    Sub GetOutApp()
        Try
            OutApp = New Microsoft.Office.Interop.Outlook.ApplicationClass
        Catch e As System.Exception
            ' Fallback when creating the COM object throws: GetObject with no path attaches to an
            ' already running Outlook.Application instance.
            OutApp = GetObject(, "Outlook.Application")
        End Try
        ' Reached with Nothing only if the fallback returns no object; the exception then stops
        ' the calling click handler before it touches OutApp.
        If OutApp Is Nothing Then
            Throw New System.Exception("Zugriff auf Outlook nicht möglich!")
        End If

    End Sub

    ''' <summary>
    ''' Copies the file behind the first store of the session into a fixed backup folder and reports
    ''' success or the error text in the list box.
    ''' </summary>
    Private Sub bnBackupStore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnBackupStore.Click
        GetOutApp()

        liAusgabe.Items.Clear()

        liAusgabe.Items.Add("Backup-Store-Beispiel")

        Dim PST As Microsoft.Office.Interop.Outlook.Store

        ' Outlook collections are 1-based, so index 1 selects the first store of the session.
        PST = (OutApp.Session.Stores(1) _
            )

        Dim neuername As String

        neuername = "C:\PSTCopy"

        ' Creates the target folder on first use so that File.Copy has an existing directory to
        ' write into.
        If IO.Directory.Exists(neuername) = False Then
            IO.Directory.CreateDirectory(neuername)
        End If

        Try
            ' The target name keeps the store's file name, for example a store at
            ' D:\Mail\Archiv.pst becomes Archiv.pst in the backup folder; File.Copy without an
            ' overwrite argument throws if that file already exists.
            IO.File.Copy(PST.FilePath, IO.Path.Combine(neuername, _
                IO.Path.GetFileName(PST.FilePath)))

            liAusgabe.Items.Add("Backup wurde durchgeführt.")

        Catch ex As System.Exception
            ' Any failure of the copy, such as an existing target or a locked source file, ends up
            ' here as a message instead of an exception.
            liAusgabe.Items.Add("Fehler: " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Lets the user pick recipients in Outlook's address dialog and sends a test mail to them, or
    ''' to a fixed address when none were picked.
    ''' </summary>
    Private Sub bnRecipientBeispiel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnRecipientBeispiel.Click
        GetOutApp()

        liAusgabe.Items.Clear()

        liAusgabe.Items.Add("Reciepient-Beispiel")

        ' This local variable hides the NeueMail field, so the field and Mail_ItemSend are not
        ' involved in this send.
        Dim NeueMail As MailItem

        NeueMail = OutApp.CreateItem(OlItemType.olMailItem)

        Dim d As SelectNamesDialog

        d = OutApp.Session.GetSelectNamesDialog()

        Dim r As Recipient

        With NeueMail
            .Subject = "Mal wieder so ein Test!"
            .Body = "Leere Nachricht"
            ' Display is modal, so the code below runs only after the dialog has been closed and
            ' its Recipients reflect the user's choice.
            d.Display()

            ' An empty selection, such as a cancelled dialog, falls back to the fixed address so
            ' Send still has a recipient.
            If d.Recipients.Count = 0 Then
                .To = "info@beispielfirma.example"
            Else
                For Each r In d.Recipients
                    ' Only the address string of each chosen entry is copied into the mail's own
                    ' Recipients collection.
                    .Recipients.Add(r.Address)
                Next
            End If

            ' Send also raises OutApp.ItemSend, so OutApp_ItemSend checks this mail's subject
            ' before it leaves.
            .Send()
            liAusgabe.Items.Add("Mail wurde versendet.")
        End With

    End Sub

    ''' <summary>
    ''' Shows whether Outlook trusts this program and whether reading the To field of an unsent mail
    ''' is allowed, then sends the mail; unlike most handlers it appends to the list box without
    ''' clearing it.
    ''' </summary>
    Private Sub bnObjectGuardBeispiel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnObjectGuardBeispiel.Click
        GetOutApp()

        Dim NeueMail As MailItem

        NeueMail = OutApp.CreateItem(OlItemType.olMailItem)

        If OutApp.IsTrusted Then
            liAusgabe.Items.Add("Anwendung wird ertraut...")
        Else
            liAusgabe.Items.Add("Anwendung wird nicht vertraut...")
        End If

        With NeueMail
            .To = "benutzer@beispielfirma.example"
            .Body = "Just a little Test!"


            ' Reading To may throw when Outlook's object model guard blocks access; the catch
            ' turns that into a message and lets the mail still be sent.
            Try
                liAusgabe.Items.Add("To-Feld: " & .To)
            Catch ex As System.Exception
                liAusgabe.Items.Add("ObjectGuard verhindert Zugriff auf To-Feld")
            End Try

            .Subject = "Alles klaro"
            .Send()

        End With
    End Sub

    ''' <summary>
    ''' Writes one block per store in the session with its name, file path, root folder name, number
    ''' of top-level folders and whether instant search is enabled.
    ''' </summary>
    Private Sub bnPSTAuflisten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnPSTAuflisten.Click
        GetOutApp()

        liAusgabe.Items.Clear()
        liAusgabe.Items.Add("PST auflisten")

        Dim PST As Microsoft.Office.Interop.Outlook.Store

        For Each PST In OutApp.Session.Stores

            liAusgabe.Items.Add("=========== Store ================")
            liAusgabe.Items.Add(PST.DisplayName & " : " & PST.FilePath)
            liAusgabe.Items.Add("Top-Ablage: " & PST.GetRootFolder().Name)
            ' Counts only the direct subfolders of the root, not nested ones.
            liAusgabe.Items.Add("Anzahl Ordner: " & PST.GetRootFolder().Folders.Count())
            liAusgabe.Items.Add("Instant-Search: " & PST.IsInstantSearchEnabled())
            liAusgabe.Items.Add("==================================")
        Next


    End Sub

    ''' <summary>
    ''' Lists every account of the session with its display name, account type text and SMTP
    ''' address.
    ''' </summary>
    Private Sub bnKontenAuflisten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnKontenAuflisten.Click

        GetOutApp()

        liAusgabe.Items.Clear()
        liAusgabe.Items.Add("Konten auflisten-Beispiel")

        Dim konto As Microsoft.Office.Interop.Outlook.Account

        ' Six entries, indexes 0 to 5, matching the range of AccountType values this lookup
        ' expects.
        Dim KontoTypen(5) As String
        KontoTypen(0) = "Exchange"
        KontoTypen(1) = "IMAP"
        KontoTypen(2) = "POP3"
        KontoTypen(3) = "HTTP"
        KontoTypen(4) = "EAS"
        KontoTypen(5) = "Andere"

        For Each konto In OutApp.Session.Accounts

            liAusgabe.Items.Add("======================= Konto ================ ")
            liAusgabe.Items.Add("Name: " & konto.DisplayName)
            ' KontoTypen is indexed by the numeric AccountType value, 0 to 5.
            liAusgabe.Items.Add("Kontentyp: " & KontoTypen(konto.AccountType))
            liAusgabe.Items.Add("SMTP-Adresse: " & konto.SmtpAddress)
            liAusgabe.Items.Add("=======================00000000================ ")
        Next
    End Sub

    ''' <summary>
    ''' Shows the number of inbox items and then the subject of each one that is a mail.
    ''' </summary>
    Private Sub bnPosteingangAuflisten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnPosteingangAuflisten.Click
        GetOutApp()

        liAusgabe.Items.Clear()
        liAusgabe.Items.Add("Posteingang auflisten")

        Dim Posteingang As Folder
        Posteingang = OutApp.Session.GetDefaultFolder( _
            OlDefaultFolders.olFolderInbox)

        liAusgabe.Items.Add("Anzahl Elemente: " & Posteingang.Items.Count())

        Dim obj As Object
        Dim MailItem As MailItem
        ' The inbox can hold items of other classes such as meeting requests or reports, so items
        ' are taken as Object and tested before the cast.
        For Each obj In Posteingang.Items
            If TypeOf obj Is MailItem Then
                MailItem = CType(obj, MailItem)
                liAusgabe.Items.Add(MailItem.Subject)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens the first item of the folder shown in the active Outlook window and reports the
    ''' caption and editor type of the inspector that opens.
    ''' </summary>
    Private Sub bnInspectorBeispiel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnInspectorBeispiel.Click
        GetOutApp()

        liAusgabe.Items.Clear()
        liAusgabe.Items.Add("Inspector-Beispiel")

        ' Requires an open Explorer window whose current folder is not empty and whose first item
        ' (index 1) is a mail; otherwise the cast or access fails.
        CType(OutApp.ActiveExplorer().CurrentFolder.Items(1), MailItem).Display()

        Dim I As Microsoft.Office.Interop.Outlook.Inspector
        ' Relies on the item just displayed being the active inspector; EditorType is written as
        ' its numeric enumeration value.
        I = OutApp.ActiveInspector()
        liAusgabe.Items.Add("Übeschrift: " & I.Caption)

        liAusgabe.Items.Add("Editortyp: " & I.EditorType)

    End Sub

    ''' <summary>
    ''' Shows the folder list in the first Outlook window and reports the caption and item count of
    ''' the active one.
    ''' </summary>
    Private Sub bnExplorerBeispiel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnExplorerBeispiel.Click
        GetOutApp()

        liAusgabe.Items.Clear()
        liAusgabe.Items.Add("Explorer-Beispiel")

        Dim Expl As Explorer
        Expl = OutApp.ActiveExplorer

        ' ActiveExplorer returns Nothing when Outlook has no open main window, so everything below
        ' is skipped in that case.
        If ((Expl Is Nothing) = False) Then
            OutApp.Explorers(1).ShowPane(OlPane.olFolderList, True)

            liAusgabe.Items.Add("Der Explorer heißt: " & Expl.Caption)
            liAusgabe.Items.Add("Anzahl Elemente: " & Expl.CurrentFolder.Items.Count)
        End If

    End Sub

    ''' <summary>
    ''' Creates, saves and opens a high-priority task due in one day, reporting any COM failure in
    ''' the list box.
    ''' </summary>
    Private Sub bnAufgabeAnlegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAufgabeAnlegen.Click
        GetOutApp()

        liAusgabe.Items.Clear()
        liAusgabe.Items.Add("Aufgabe anlegen-Beispiel")

        Dim NeueAufgabe As TaskItem
        Try
            NeueAufgabe = OutApp.CreateItem(OlItemType.olTaskItem)
            With NeueAufgabe

                .Subject = "Einladung zur Garten-Party am 30.6"
                .Body = "Allen eine Einladung schicken."
                ' The TimeSpan arguments are days, hours, minutes and seconds, so the due date is
                ' exactly one day after the current time.
                .DueDate = Now.Add(New TimeSpan(1, 0, 0, 0))
                .Status = OlTaskStatus.olTaskNotStarted
                .Importance = OlImportance.olImportanceHigh
                ' Saving before Display stores the task in the default task folder even if the
                ' user closes the window without saving.
                .Save()

                .Display()
            End With
            liAusgabe.Items.Add("Aufgabe wurde angelegt.")

        Catch ex As System.Runtime.InteropServices.COMException
            liAusgabe.Items.Add("Aufgabe konnte nicht angelegt werden.")
        End Try
    End Sub

    ''' <summary>
    ''' Searches the default task folder for tasks whose subject contains the text box content and
    ''' lists subject and due date of each hit.
    ''' </summary>
    Private Sub bnAufgabeSuchenFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAufgabeSuchenFind.Click
        GetOutApp()

        liAusgabe.Items.Clear()
        liAusgabe.Items.Add("Aufgaben suchen mit Find-Beispiel")

        Dim Aufgaben As Items = OutApp.Session.GetDefaultFolder( _
            OlDefaultFolders.olFolderTasks).Items

        Dim Aufgabe As TaskItem
        ' The text is wrapped in percent signs for a contains match, and single quotes are doubled
        ' so the literal stays closed; for example O'Neil becomes LIKE '%O''Neil%'.
        Aufgabe = Aufgaben.Find( _
            "@SQL=""urn:schemas:httpmail:subject"" LIKE '%" & tbAufgabeSuchbegriff.Text.Replace("'", "''") & "%'")

        If ((Aufgabe Is Nothing) = False) Then

            Do
                liAusgabe.Items.Add("-----------Aufgabe--------------")
                liAusgabe.Items.Add("Betreff: " & Aufgabe.Subject)
                liAusgabe.Items.Add("Erledigen bis: " & Aufgabe.DueDate)
                liAusgabe.Items.Add("-----------0000000--------------")

                ' FindNext continues from the last match of the Find call on the same Items
                ' object, and returns Nothing after the last hit, which ends the loop.
                Aufgabe = Aufgaben.FindNext()

            Loop Until Aufgabe Is Nothing

        Else
            liAusgabe.Items.Add("Keine Aufgabe vorhanden!")
        End If
    End Sub

    ''' <summary>
    ''' Runs the same subject search through a Table of the default task folder and lists subject
    ''' and due date from each row.
    ''' </summary>
    Private Sub bnAufgabeSuchenTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAufgabeSuchenTable.Click
        GetOutApp()
        liAusgabe.Items.Clear()
        liAusgabe.Items.Add("Aufgaben suchen mit Table-Beispiel")

        Dim Aufgaben As Items = OutApp.Session.GetDefaultFolder( _
            OlDefaultFolders.olFolderTasks).Items

        Dim T As Table
        Dim SQLFilter As String
        ' Unlike the Find variant there are no percent signs, so the pattern matches only subjects
        ' equal to the text unless the user types wildcards; quotes are doubled the same way.
        SQLFilter = "@SQL=""urn:schemas:httpmail:subject"" LIKE '" & tbAufgabeSuchbegriff.Text.Replace("'", "''") & "'"

        ' GetTable returns rows with a default set of columns; Subject and DueDate are read from
        ' them by name below.
        T = OutApp.Session.GetDefaultFolder( _
            OlDefaultFolders.olFolderTasks).GetTable(SQLFilter)

        If T.GetRowCount() > 0 Then
            liAusgabe.Items.Add( _
             T.GetRowCount() & " Aufgaben gefunden.")

            Dim Aufgabe As Row

            ' GetNextRow advances the table's cursor, and EndOfTable becomes true after the last
            ' row has been read, so each row is visited once.
            Do Until T.EndOfTable

                Aufgabe = T.GetNextRow()

                liAusgabe.Items.Add("-----------Aufgabe--------------")
                liAusgabe.Items.Add("Betreff: " & Aufgabe("Subject"))
                liAusgabe.Items.Add("Erledigen bis: " & Aufgabe("DueDate"))
                liAusgabe.Items.Add("-----------0000000--------------")

            Loop
        Else
            liAusgabe.Items.Add("Keine Aufgabe vorhanden!")
        End If
    End Sub

    ''' <summary>
    ''' Starts a visible Word instance, writes a heading and the name of every entry in the address
    ''' list named Kontakte, then formats the document.
    ''' </summary>
    Private Sub bnKontakteWordExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnKontakteWordExport.Click
        GetOutApp()

        liAusgabe.Items.Clear()
        liAusgabe.Items.Add("Kontakte nach Word exportieren-Beispiel")


        Dim AddrLst As AddressList

        ' The address list is picked by its display name, so this lookup depends on a list with
        ' exactly that name.
        AddrLst = OutApp.Session.AddressLists("Kontakte")

        Dim W As New Microsoft.Office.Interop.Word.ApplicationClass

        W.Visible = True

        Dim WDoc As Microsoft.Office.Interop.Word.Document

        WDoc = W.Documents.Add()

        ' TypeText writes at the current selection and TypeParagraph ends the line, so the heading
        ' becomes paragraph 1 and each name gets its own paragraph.
        W.Selection.TypeText("Outlook-Adressbuch")
        W.Selection.TypeParagraph()

        Dim ContactsFolder As Microsoft.Office.Interop.Outlook.Folder

        ContactsFolder = OutApp.Session.GetDefaultFolder(OlDefaultFolders.olFolderContacts)

        Dim AddrEntry As AddressEntry

        For Each AddrEntry In AddrLst.AddressEntries
            W.Selection.TypeText(AddrEntry.Name)
            W.Selection.TypeParagraph()
        Next

        ' Formats the whole document first; the heading is restyled afterwards, and reversing the
        ' two steps would overwrite the heading with the body style.
        With WDoc.Content
            With .Font
                .Name = "Arial"
                .Size = 10
                .Bold = True
                .ColorIndex = _
                    Microsoft.Office.Interop.Word.WdColorIndex.wdBlue
            End With
        End With

        ' Paragraph 1 is the heading typed first, which gets the larger red font on top of the
        ' general formatting.
        With WDoc.Paragraphs.Item(1).Range.Font
            .Bold = True
            .Size = 24
            .ColorIndex = _
                Microsoft.Office.Interop.Word.WdColorIndex.wdRed
        End With

        liAusgabe.Items.Add("Anzahl der übertragenen Einträge: " & _
            AddrLst.AddressEntries.Count)

    End Sub

    ''' <summary>
    ''' Writes the COM type name of every item in the default contacts folder, so items of different
    ''' classes in that folder show up under different names.
    ''' </summary>
    Private Sub bnKontakteAuflisten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnKontakteAuflisten.Click
        GetOutApp()

        liAusgabe.Items.Clear()
        liAusgabe.Items.Add("Kontakte auflisten-Beispiel")

        Dim KontakteOrdner As Folder
        KontakteOrdner = OutApp.Session.GetDefaultFolder( _
             OlDefaultFolders.olFolderContacts)
        Dim obj As Object

        For Each obj In KontakteOrdner.Items
            liAusgabe.Items.Add(TypeName(obj))
        Next

    End Sub

    ''' <summary>
    ''' Creates a blue note, saves and shows it, then clears the OutApp field.
    ''' </summary>
    Private Sub bnNotizAnlegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnNotizAnlegen.Click
        GetOutApp()

        liAusgabe.Items.Clear()
        liAusgabe.Items.Add("Notiz anlegen-Beispiel")

        Dim NeueNotiz As NoteItem
        NeueNotiz = OutApp.CreateItem(OlItemType.olNoteItem)

        With NeueNotiz
            .Body = "Einladung zur Garten-Party verschicken"
            .Color = OlNoteColor.olBlue
            .Save()
            .Display()
        End With
        ' While OutApp is Nothing the WithEvents handlers receive no events; the next click calls
        ' GetOutApp and assigns it again.
        OutApp = Nothing
    End Sub

    ''' <summary>
    ''' Starts an AdvancedSearch for inbox mails with .NET in the subject, waits briefly, and saves
    ''' the search as a search folder when it found anything.
    ''' </summary>
    Private Sub bnAdvancedSearchBeispiel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAdvancedSearchBeispiel.Click
        GetOutApp()

        liAusgabe.Items.Clear()
        liAusgabe.Items.Add("Advanced Seaarch-Beispiel")

        Dim Kriterien As String
        Dim Ordner As Folder
        Ordner = OutApp.Session.GetDefaultFolder( _
            OlDefaultFolders.olFolderInbox)

        Dim OrdnerPfad As String

        OrdnerPfad = Ordner.FolderPath

        Dim RangeString As String

        ' The scope for AdvancedSearch is the folder path wrapped in single quotes.
        RangeString = "'" & OrdnerPfad & "'"

        ' DASL criteria without the @SQL= prefix, as AdvancedSearch expects; the percent signs
        ' make it a contains match on the subject.
        Kriterien = """urn:schemas:httpmail:subject"" Like '%.NET%'"

        Dim OrdnerSuche As Search

        ' The search runs asynchronously; the last argument is the tag passed back with the Search
        ' object, and the completion also raises OutApp.AdvancedSearchComplete.
        OrdnerSuche = _
            OutApp.AdvancedSearch(RangeString, Kriterien, False, "MicrosoftMails")

        ' Fixed pause so the asynchronous search has time to collect results before Results.Count
        ' is read; bnAdvancedSearchEvent_Click waits for the completion event instead.
        System.Threading.Thread.Sleep(500)

        If OrdnerSuche.Results.Count > 0 Then
            liAusgabe.Items.Add( _
              OrdnerSuche.Results.Count & " Ergebnisse")

            ' Save turns the search into a search folder with the given name.
            OrdnerSuche.Save("Mails mit .NET im Betreff")

            liAusgabe.Items.Add("Suche wurde gespeichert.")

        Else
            liAusgabe.Items.Add( _
              "Keine Ergebnisse...")
        End If

    End Sub

    ''' <summary>
    ''' Sends a high-priority mail with a file attachment to a fixed address; COM errors, for
    ''' instance from a missing attachment file, are reported in the list box.
    ''' </summary>
    Private Sub bnSendMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnSendMail.Click
        GetOutApp()

        Dim NeueMail As MailItem
        NeueMail = OutApp.CreateItem(OlItemType.olMailItem)

        Try
            With NeueMail

                .To = "info@beispielfirma.example"
                .Subject = "Ihr allerletztes Buch"
                .Body = "Ich habe da noch eine klitzekleine Frage. Bitte rufen Sie mich an!, Mfg. Konsul Wichtig"
                .Importance = OlImportance.olImportanceHigh
                ' The two omitted arguments keep Attachments.Add's defaults for attachment type
                ' and position; the last argument sets the name shown for the attachment.
                .Attachments.Add( _
                    "C:\Boot.ini", , , "Meine Boot.ini")

                ' Send raises OutApp.ItemSend, where OutApp_ItemSend may cancel a mail without
                ' subject.
                .Send()
            End With
            liAusgabe.Items.Add("Die Mail wurde versandt...")

        Catch ex As System.Runtime.InteropServices.COMException
            liAusgabe.Items.Add("Es gab ein Problem.")
        End Try
    End Sub

    ''' <summary>
    ''' Creates and saves an all-day appointment with high importance in the default calendar.
    ''' </summary>
    Private Sub bnTerminAnlegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnTerminAnlegen.Click
        GetOutApp()

        liAusgabe.Items.Clear()
        liAusgabe.Items.Add("Termin anlegen-Beispiel")

        Dim NeuerTermin As AppointmentItem

        NeuerTermin = OutApp.CreateItem(OlItemType.olAppointmentItem)

        With NeuerTermin
            .AllDayEvent = True
            .Subject = "Wichtiges Meeting mit Dr. Hc. Konsul Wichtig"
            .Importance = OlImportance.olImportanceHigh
            ' The string is converted to a date when assigned, so its reading depends on the
            ' current culture.
            .Start = "1.4.2008"
            .Save()
        End With

        liAusgabe.Items.Add("Termin wurde angelegt!")
    End Sub

    ''' <summary>
    ''' Lists name, type, number of actions and number of conditions for each rule of the store
    ''' named Persönliche Ordner.
    ''' </summary>
    Private Sub bnRegelnAuflisten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnRegelnAuflisten.Click
        GetOutApp()

        liAusgabe.Items.Clear()
        liAusgabe.Items.Add("Regeln auflisten-Beispiel")

        Dim Regeln As Store
        Dim Regel As Rule

        ' RegelTypen is indexed by the numeric RuleType, 0 for receive rules and 1 for send rules.
        Dim RegelTypen(1) As String
        RegelTypen(0) = "Empfang"
        RegelTypen(1) = "Senden"

        ' The store is selected by its display name, so this works only where a store of that name
        ' exists.
        Regeln = OutApp.Session.Stores("Persönliche Ordner")

        For Each Regel In Regeln.GetRules()

            liAusgabe.Items.Add("================= Regel ================")
            liAusgabe.Items.Add("Name: " & Regel.Name)
            liAusgabe.Items.Add("Regeltyp: " & RegelTypen(Regel.RuleType))
            liAusgabe.Items.Add("Anzahl Aktionen: " & Regel.Actions.Count)
            liAusgabe.Items.Add("Anzahl Bedigungen: " & Regel.Conditions.Count)
            liAusgabe.Items.Add("========================================")

        Next
    End Sub

    ''' <summary>
    ''' Makes sure an inbox subfolder named Leserbriefe exists and creates a receive rule that moves
    ''' mails with matching subject words into it.
    ''' </summary>
    Private Sub bnRegelAnlegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnRegelAnlegen.Click
        GetOutApp()

        liAusgabe.Items.Clear()
        liAusgabe.Items.Add("Regel anlegen-Beispiel")
        Dim Ursprungsordner, Ordner As Folder

        Try
            Ursprungsordner = OutApp.Session.GetDefaultFolder( _
                OlDefaultFolders.olFolderInbox)

            Try
                ' Looking up a missing subfolder by name throws a COMException, which the inner
                ' catch uses to create it, so a second click reuses the existing folder.
                Ordner = Ursprungsordner.Folders("Leserbriefe")
            Catch ex As System.Runtime.InteropServices.COMException
                Ordner = Ursprungsordner.Folders.Add("Leserbriefe")
            End Try

            '-----Regel anlegen
            Dim Regeln As Rules
            Dim NeueRegel As Rule

            ' The rule is added to the default store's rule collection, which the later Save call
            ' writes back.
            Regeln = OutApp.Session.DefaultStore.GetRules()
            NeueRegel = Regeln.Create( _
                "LeserbriefRegel", OlRuleType.olRuleReceive)

            '  Bedingungen festlegen
            Dim BetreffBeding As TextRuleCondition
            BetreffBeding = NeueRegel.Conditions.Subject
            With BetreffBeding
                .Enabled = True
                ' The condition holds when the subject contains any one of the three words.
                .Text = New String() {"Leseranfrage", _
                 "Leserfrage", "Leserbrief"}
            End With
            '-------------Ziel der Regel festlegen
            Dim RegelAktion As MoveOrCopyRuleAction
            RegelAktion = NeueRegel.Actions.MoveToFolder

            With RegelAktion
                .Enabled = True
                ' The move action needs the folder object resolved above; Rules.Save then commits
                ' the new rule, and until that call it exists only in the loaded collection.
                .Folder = Ordner
            End With

            '--------------Regel speichern
            Regeln.Save()

            ' Any COMException from folder creation, rule creation or saving skips this line and
            ' shows the error message instead.
            liAusgabe.Items.Add("Die neue Regel wurde angelegt!")

        Catch ex As System.Runtime.InteropServices.COMException
            liAusgabe.Items.Add("Es gab ein Problem beim Anlegen der Regel!")
        End Try


    End Sub

    ''' <summary>
    ''' Lists every view of the inbox with its name and type, then applies the view with a fixed
    ''' name.
    ''' </summary>
    Private Sub bnViewsAuflisten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnViewsAuflisten.Click
        GetOutApp()

        liAusgabe.Items.Clear()
        liAusgabe.Items.Add("Views auflisten-Beispiel")

        Dim PosteingangsOrdner As Folder
        ' Seven entries, indexes 0 to 6, looked up by the numeric ViewType of each view.
        Dim ViewTypes(6) As String
        Dim Ansicht As Microsoft.Office.Interop.Outlook.View

        ViewTypes(0) = "Table"
        ViewTypes(1) = "Card"
        ViewTypes(2) = "Kalender"
        ViewTypes(3) = "Icon"
        ViewTypes(4) = "Timeline"
        ViewTypes(5) = "BusinessCard"
        ViewTypes(6) = "Task"

        PosteingangsOrdner = OutApp.Session.GetDefaultFolder( _
            OlDefaultFolders.olFolderInbox)

        For Each Ansicht In PosteingangsOrdner.Views
            liAusgabe.Items.Add(String.Format("Ansicht: {0}, Ansichtstyp:  {1}", Ansicht.Name, ViewTypes(Ansicht.ViewType)))
        Next

        ' The view is looked up by its display name, so this line depends on a view of exactly
        ' that name existing in the inbox.
        PosteingangsOrdner.Views( _
            "Nachrichten in Zeitskalaansicht").Apply()

    End Sub

    ''' <summary>
    ''' Lists the subject of each inbox item matching a DASL filter that compares a MAPI property,
    ''' addressed by its property tag, with 1.
    ''' </summary>
    Private Sub bnAnhaengeSuchen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAnhaengeSuchen.Click
        GetOutApp()

        liAusgabe.Items.Clear()
        liAusgabe.Items.Add("Nach Anhängen suchen-Beispiel")

        Dim OutlookOrdner As Folder
        Dim Suche As Table
        Dim SQLFilter As String
        OutlookOrdner = OutApp.Session.GetDefaultFolder( _
            OlDefaultFolders.olFolderInbox)
        SQLFilter = "@SQL=""http://schemas.microsoft.com/mapi/proptag/0x0E1B000B""=1"
        Dim PosteingangsOrdner As Folder
        PosteingangsOrdner = OutApp.Session.GetDefaultFolder( _
             OlDefaultFolders.olFolderInbox)
        ' GetTable applies the filter at once; the row count and the loop below both work on the
        ' filtered rows only.
        Suche = PosteingangsOrdner.GetTable(SQLFilter)

        If Suche.GetRowCount() > 0 Then
            liAusgabe.Items.Add(Suche.GetRowCount() & " Einträge gefunden.")
            Dim Eintrag As Row
            Do Until Suche.EndOfTable
                Eintrag = Suche.GetNextRow()
                liAusgabe.Items.Add("Betreff: " & Eintrag("Subject"))
            Loop

        Else
            liAusgabe.Items.Add("Keine Ergebnisse!")

        End If
    End Sub

    ''' <summary>
    ''' Lists the subjects of inbox items whose plain text body contains a fixed phrase and opens
    ''' the item of the last row read.
    ''' </summary>
    Private Sub bnSucheNachInhalt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnSucheNachInhalt.Click
        GetOutApp()

        liAusgabe.Items.Clear()
        liAusgabe.Items.Add("Nach Inhalt suchen-Beispiel")

        Dim OutlookOrdner As Folder
        Dim Suche As Table
        Dim SQLFilter As String
        OutlookOrdner = OutApp.Session.GetDefaultFolder( _
            OlDefaultFolders.olFolderInbox)
        ' Filters on the plain text body with a contains match, as the percent signs on both sides
        ' show.
        SQLFilter = _
            "@SQL=""urn:schemas:httpmail:textdescription"" like '%Musterweg 12%'"

        Dim PosteingangsOrdner As Folder
        PosteingangsOrdner = OutApp.Session.GetDefaultFolder( _
             OlDefaultFolders.olFolderInbox)
        Suche = PosteingangsOrdner.GetTable(SQLFilter)

        ' The default columns are replaced by only Subject and EntryID, the two values read from
        ' each row below.
        Suche.Columns.RemoveAll()
        Suche.Columns.Add("Subject")
        Suche.Columns.Add("EntryID")

        If Suche.GetRowCount() > 0 Then
            liAusgabe.Items.Add(Suche.GetRowCount() & " Einträge gefunden.")
            Dim Eintrag As Row
            Do Until Suche.EndOfTable
                Eintrag = Suche.GetNextRow()
                liAusgabe.Items.Add("Betreff: " & Eintrag("Subject"))
            Loop

            ' After the loop Eintrag holds the last row read, so its EntryID opens that item in
            ' its own window.
            OutApp.GetNamespace("MAPI").GetItemFromID(Eintrag("EntryID")).Display()

        Else
            liAusgabe.Items.Add("Keine Ergebnisse!")
        End If
    End Sub

    ''' <summary>
    ''' Opens a new Outlook window on the inbox without navigation pane and runs an instant search
    ''' for VSTO in the subject.
    ''' </summary>
    Private Sub bnSearchUI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnSearchUI.Click
        GetOutApp()

        Dim Ordner As Folder
        Ordner = OutApp.Session.GetDefaultFolder( _
            OlDefaultFolders.olFolderInbox)

        Dim Expl As Explorer
        ' Explorers.Add creates the window without showing it; Display after the search makes it
        ' visible.
        Expl = OutApp.Explorers.Add(Ordner, OlFolderDisplayMode.olFolderDisplayNoNavigation)

        ' The query uses instant search syntax, limited to the folder shown in this window.
        Expl.Search("subject:VSTO", OlSearchScope.olSearchScopeCurrentFolder)

        Expl.Display()
    End Sub

    ''' <summary>
    ''' Lists the received time of every inbox mail with one fixed subject and counts the hits.
    ''' </summary>
    Private Sub bnFindBetreff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnFindBetreff.Click
        GetOutApp()
        liAusgabe.Items.Clear()

        Dim M As MailItem
        Dim Ordner As Items
        Dim Kriterien As String
        Dim i As Integer

        Ordner = OutApp.Session.GetDefaultFolder( _
            OlDefaultFolders.olFolderInbox).Items

        ' Jet syntax with the equals sign requires the whole subject to match, not just part of
        ' it.
        Kriterien = "[subject]='Half Moon Bay Brewing Co. Music Mailer'"

        ' The result is assigned to a MailItem variable, so the first match must be a mail item.
        M = Ordner.Find(Kriterien)

        If M Is Nothing = False Then
            While M Is Nothing = False
                liAusgabe.Items.Add( _
                 "Erhalten am: " & M.ReceivedTime)
                M = Ordner.FindNext()
                i = i + 1
            End While

            liAusgabe.Items.Add(i & " Ergebnisse...")

        Else
            liAusgabe.Items.Add( _
             "Keine Ergebnisse...")
        End If
    End Sub

    ''' <summary>
    ''' Lists subject and start of each calendar item whose start lies between two fixed dates,
    ''' using Find and FindNext.
    ''' </summary>
    Private Sub bnFindTermine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnFindTermine.Click
        GetOutApp()

        liAusgabe.Items.Clear()

        Dim A As AppointmentItem
        Dim Ordner As Items
        Dim Kriterien As String
        Dim i As Integer

        Ordner = OutApp.Session.GetDefaultFolder( _
            OlDefaultFolders.olFolderCalendar).Items

        Dim start, ende As Date
        ' Parsing uses the current culture, and CStr below formats the value with the same
        ' culture, so the filter text follows the machine's date format.
        start = Date.Parse("1.1.2008")
        ende = Date.Parse("31.3.2008")

        ' Both comparisons are strict, so an appointment starting exactly at either bound is not
        ' listed.
        Kriterien = "[start]>'" & CStr(start) & "' AND [start] < '" & CStr(ende) & "'"

        A = Ordner.Find(Kriterien)

        If A Is Nothing = False Then
            While A Is Nothing = False
                liAusgabe.Items.Add( _
                    String.Format("Betreff: {0} am {1}", A.Subject, A.Start))
                ' FindNext continues the previous Find on the same Ordner collection until it
                ' returns Nothing.
                A = Ordner.FindNext()
                i = i + 1
            End While

            liAusgabe.Items.Add(i & " Ergebnisse...")

        Else
            liAusgabe.Items.Add( _
             "Keine Ergebnisse...")
        End If
    End Sub

    ''' <summary>
    ''' Runs the same date range query as bnFindTermine_Click, but with Restrict, which yields a
    ''' filtered collection whose size is known before the loop.
    ''' </summary>
    Private Sub bnTermineResctrict_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnTermineResctrict.Click
        GetOutApp()

        liAusgabe.Items.Clear()

        Dim A As AppointmentItem
        Dim Ordner As Items
        Dim FilteredOrdner As Items
        Dim Kriterien As String
        Dim AnzahlAppointments As Integer

        Ordner = OutApp.Session.GetDefaultFolder( _
            OlDefaultFolders.olFolderCalendar).Items

        Dim start, ende As Date
        start = Date.Parse("1.1.2008")
        ende = Date.Parse("31.3.2008")

        Kriterien = "[start]>'" & CStr(start) & "' AND [start] < '" & CStr(ende) & "'"

        ' Restrict returns a new Items collection holding only the matches; Ordner itself stays
        ' unfiltered.
        FilteredOrdner = Ordner.Restrict(Kriterien)

        ' Count is read once from the filtered collection, so the number appears before the items
        ' are listed.
        AnzahlAppointments = FilteredOrdner.Count

        If AnzahlAppointments > 0 Then
            liAusgabe.Items.Add(AnzahlAppointments & " Ergebnisse...")

            ' Each item is assigned to an AppointmentItem, so the loop relies on the calendar
            ' holding appointment items only.
            For Each A In FilteredOrdner

                liAusgabe.Items.Add( _
                    String.Format("Betreff: {0} am {1}", A.Subject, A.Start))

            Next
        Else
            liAusgabe.Items.Add( _
             "Keine Ergebnisse...")
        End If
    End Sub

    ''' <summary>
    ''' Runs the same date range query through a Table and lists the rows sorted by subject.
    ''' </summary>
    Private Sub bnTableBeispiel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnTableBeispiel.Click
        GetOutApp()
        liAusgabe.Items.Clear()

        Dim SQLFilter As String
        Dim Ergebnisse As Table
        Dim start, ende As Date
        Dim AnzahlAppointments As Integer


        start = Date.Parse("1.1.2008")
        ende = Date.Parse("31.3.2008")

        ' GetTable accepts this Jet style filter as well as DASL; the dates are formatted under
        ' the current culture as in the Find variant.
        SQLFilter = "[start]>'" & CStr(start) & "' AND [start] < '" & CStr(ende) & "'"
        Ergebnisse = OutApp.Session.GetDefaultFolder( _
            OlDefaultFolders.olFolderCalendar).GetTable(SQLFilter)
        AnzahlAppointments = Ergebnisse.GetRowCount()

        If AnzahlAppointments > 0 Then

            liAusgabe.Items.Add(AnzahlAppointments & "  Ergebnisse...")

            ' Sorting is done on the table before any row is read, so GetNextRow returns the rows
            ' in subject order.
            Ergebnisse.Sort("Subject")
            Dim Appointment As Row

            Do Until Ergebnisse.EndOfTable
                Appointment = Ergebnisse.GetNextRow()
                liAusgabe.Items.Add( _
                    String.Format("Betreff: {0} am {1}", Appointment("Subject"), Appointment("Start")))
            Loop

        Else
            liAusgabe.Items.Add("Keine Ergebnisse...")
        End If

    End Sub

    ''' <summary>
    ''' Runs for every item sent through OutApp, including those sent by the other buttons, and
    ''' cancels mails whose subject is empty.
    ''' </summary>
    Private Sub OutApp_ItemSend(ByVal Item As Object, ByRef Cancel As Boolean) _
     Handles OutApp.ItemSend
        Dim SendeMail As MailItem

        ' Item arrives as Object, and Class is read late-bound; only mail items are checked, other
        ' item classes are sent unchanged.
        If Item.Class = OlObjectClass.olMail Then
            SendeMail = Item
            If SendeMail.Subject = "" Then
                liAusgabe.Items.Add("Nachricht besitzt keinen Betreff - Versand abgebrochen!")
                ' Setting the ByRef Cancel flag to True stops Outlook from sending the item.
                Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles the Send event of the single mail created in bnSendMailEvent_Click and reads its
    ''' subject through the NeueMail field.
    ''' </summary>
    Private Sub Mail_ItemSend(ByRef Cancel As Boolean)
        If NeueMail.Subject = "" Then
            liAusgabe.Items.Add( _
             "Nachricht besitzt keinen Betreff - Versand abgebrochen!")
            Cancel = True
        End If
        ' Stores the outcome, which the click handler reads after Send returns.
        NeueMailCancel = Cancel

    End Sub

    ''' <summary>
    ''' Sends a mail whose subject comes from the text box and reports whether the mail's own Send
    ''' handler cancelled it; an empty subject cancels the send.
    ''' </summary>
    Private Sub bnSendMailEvent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GetOutApp()

        liAusgabe.Items.Clear()
        liAusgabe.Items.Add("Send Mail mit Event-Beispiel")

        ' Stored in the field rather than a local so that Mail_ItemSend can read the subject of
        ' this same mail.
        NeueMail = OutApp.CreateItem(OlItemType.olMailItem)
        ' Send is a method and an event of MailItem; the event is reached through its interface.
        AddHandler CType(NeueMail, ItemEvents_10_Event).Send, AddressOf Mail_ItemSend

        With NeueMail
            .To = "info@beispielfirma.example"
            .Subject = tbBetreff.Text
            .Body = "Eine Nachricht mit dem Betreff aus dem Formular."
            .Send()
        End With

        ' Relies on Mail_ItemSend having run during the Send call above; each click creates a new
        ' mail and attaches the handler to it.
        If NeueMailCancel Then
            liAusgabe.Items.Add("Die Mail wurde nicht versandt.")
        Else
            liAusgabe.Items.Add("Die Mail wurde versandt...")
        End If
    End Sub

    ''' <summary>
    ''' Starts the same inbox subject search as bnAdvancedSearchBeispiel_Click but returns at once;
    ''' the results are handled in AdvanvedSearchFertig when the search completes.
    ''' </summary>
    Private Sub bnAdvancedSearchEvent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAdvancedSearchEvent.Click
        GetOutApp()

        liAusgabe.Items.Clear()

        Dim Kriterien As String
        Dim Ordner As Folder
        Ordner = OutApp.Session.GetDefaultFolder( _
            OlDefaultFolders.olFolderInbox)

        Dim OrdnerPfad As String

        OrdnerPfad = Ordner.FolderPath

        Dim RangeString As String

        RangeString = "'" & OrdnerPfad & "'"

        Kriterien = """urn:schemas:httpmail:subject"" Like '%.NET%'"

        Dim OrdnerSuche As Search

        OrdnerSuche = _
           OutApp.AdvancedSearch(RangeString, Kriterien, False, "MicrosoftMails")
        ' Only the start is reported here; the count and saving happen in the completion handler.
        liAusgabe.Items.Add("Suche läuft...")

    End Sub

    ''' <summary>
    ''' Called through the WithEvents field when any AdvancedSearch started through OutApp
    ''' completes, including the one in bnAdvancedSearchBeispiel_Click.
    ''' </summary>
    Public Sub AdvanvedSearchFertig(ByVal Suche As Search) Handles OutApp.AdvancedSearchComplete

        If Suche.Results.Count > 0 Then
            liAusgabe.Items.Add( _
              Suche.Results.Count & " Ergebnisse.")

            ' Saves the completed search as a search folder under a fixed name, only when it found
            ' at least one result.
            Suche.Save("Mails mit .NET im Betreff")

            liAusgabe.Items.Add("Suche wurde gespeichert.")
        Else
            liAusgabe.Items.Add( _
              "Keine Ergebnisse...")
        End If
    End Sub
End Class
