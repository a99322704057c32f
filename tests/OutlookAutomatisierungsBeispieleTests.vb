Imports System.Globalization
Imports System.Windows.Forms
Imports OutlookAutomatisierungsBeispiele
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' 034's buttons on its start form, against the Outlook stand-in's mailbox (read fresh from
''' Postfach.xml for each test) in a German culture, as the start command sets it. The form's list
''' and the stand-in's folders are read back.
''' </summary>
Public Class OutlookAutomatisierungsBeispieleTests
    Implements IDisposable

    ''' <summary>
    ''' A new start form for every test, as xunit builds a new instance each time.
    ''' </summary>
    ReadOnly Form As New Form1()
    ''' <summary>
    ''' Field initializers run before the constructor body, so this keeps the thread's culture from
    ''' before de-DE is set; Dispose puts it back.
    ''' </summary>
    ReadOnly Kultur As CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
    ''' <summary>
    ''' Root folder the tests use for the drive paths the program writes to, such as PSTCopy and
    ''' Boot.ini.
    ''' </summary>
    ReadOnly Laufwerk As String = LaufwerkC()

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.GetCultureInfo("de-DE")
        ' Reloading the mailbox from file gives each test the same starting folders, whatever
        ' earlier tests sent or created.
        Outlook.Postfach.Laden(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Postfach.xml"))
        Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closes every window the clicks opened, such as dialogs and the Word window, before the
        ' start form; ToList copies because closing changes OpenForms.
        For Each fenster In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot Form).ToList()
            fenster.Close()
        Next
        Form.Close()
        Threading.Thread.CurrentThread.CurrentCulture = Kultur
    End Sub

    Private Function Klick(knopf As Button) As String()
        knopf.PerformClick()
        ' Returns a copy of every line in the output list at that moment, not just those the click
        ' added.
        Return Form.liAusgabe.Items.Cast(Of Object)().Select(Function(z) CStr(z)).ToArray()
    End Function

    ''' <summary>
    ''' The program's window loop, for what is posted to it (AdvancedSearchComplete): the test runs it.
    ''' Mono's WinForms runs posted callbacks on the process's first thread only, and xunit may run a
    ''' test on another.
    ''' </summary>
    Private Class Fensterschleife
        Inherits Threading.SynchronizationContext

        ReadOnly Gepostet As New Queue(Of Action)

        Public Overrides Sub Post(d As Threading.SendOrPostCallback, state As Object)
            ' Only queues the callback with its state; nothing runs until the test calls
            ' Abarbeiten on its own thread.
            Gepostet.Enqueue(Sub() d(state))
        End Sub

        Public Sub Abarbeiten()
            ' Runs until the queue is empty, so callbacks posted while others run are handled in
            ' the same call.
            While Gepostet.Count > 0
                Gepostet.Dequeue()()
            End While
        End Sub
    End Class

    Private Shared Function Ordner(art As Outlook.OlDefaultFolders) As Outlook.Folder
        Return Outlook.Postfach.Aktuell.Standardordner(art)
    End Function

    <Fact>
    Public Sub Postfach_SicherungSpeicherKontenUndPosteingang()
        ' Mono's Directory.Exists and CreateDirectory take "C:\PSTCopy" as a name, not a path: the folder is there before.
        Directory.CreateDirectory(Path.Combine(Laufwerk, "PSTCopy"))
        Assert.Equal("Backup wurde durchgeführt.", Klick(Form.bnBackupStore).Last())
        Assert.True(File.Exists(Path.Combine(Laufwerk, "PSTCopy", "Postfach.xml")))
        ' A second backup into the same folder reports an error line instead.
        Assert.StartsWith("Fehler: ", Klick(Form.bnBackupStore).Last())

        Dim speicher = Klick(Form.bnPSTAuflisten)
        ' Skip(2) passes the two opening lines; the store's path is the mailbox file loaded in the
        ' constructor.
        Assert.Equal({"Persönliche Ordner : " & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Postfach.xml"), "Top-Ablage: Persönliche Ordner", "Anzahl Ordner: 6", "Instant-Search: True"}, speicher.Skip(2).Take(4))
        Assert.Equal({"Kontentyp: POP3", "Kontentyp: HTTP"}, Klick(Form.bnKontenAuflisten).Where(Function(z) z.StartsWith("Kontentyp")))
        Dim posteingang = Klick(Form.bnPosteingangAuflisten)
        Assert.Equal("Anzahl Elemente: 5", posteingang(1))
        Assert.Equal("Leserbrief zu Kapitel 8", posteingang.Last())
    End Sub

    <Fact>
    Public Sub Fenster_InspectorExplorerAnsichtenUndSuche()
        Assert.Equal({"Übeschrift: Half Moon Bay Brewing Co. Music Mailer - Nachricht", "Editortyp: 4"}, Klick(Form.bnInspectorBeispiel).Skip(1))
        Assert.Equal({"Der Explorer heißt: Posteingang - Microsoft Outlook", "Anzahl Elemente: 5"}, Klick(Form.bnExplorerBeispiel).Skip(1))
        Assert.True(Outlook.Postfach.Aktuell.Explorer(0).Bereiche(Outlook.OlPane.olFolderList))

        Assert.Contains("Ansicht: Nachrichten in Zeitskalaansicht, Ansichtstyp:  Timeline", Klick(Form.bnViewsAuflisten))
        Assert.Equal("Nachrichten in Zeitskalaansicht", Ordner(Outlook.OlDefaultFolders.olFolderInbox).AktuelleAnsicht.Name)

        Klick(Form.bnSearchUI)
        ' The search opens another explorer; the newest one's list must hold the single hit.
        Assert.Equal({"VSTO-Schulung"}, Outlook.Postfach.Aktuell.Explorer.Last().Liste.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub Mails_SendenMitAnhangEmpfaengerObjectGuardUndEvent()
        File.WriteAllText(Path.Combine(Laufwerk, "Boot.ini"), "[boot loader]")
        Assert.Equal("Die Mail wurde versandt...", Klick(Form.bnSendMail).Last())
        ' Cast is deferred, so each later Last or Count re-reads the sent folder: after the plain
        ' mail, the recipient mail, the guarded one and the second event mail it holds 4, the
        ' first event mail having been cancelled.
        Dim gesendet = Ordner(Outlook.OlDefaultFolders.olFolderSentMail).Elemente.Cast(Of Outlook.MailItem)()
        Assert.Equal("Meine Boot.ini", gesendet.Single().Attachments.Liste.Single().Key)

        Dim liste As String() = Nothing
        ' The click runs inside MitDialogen; the handler checks the dialog's three names, ticks
        ' the second and confirms with the accept button.
        MitDialogen(Sub() liste = Klick(Form.bnRecipientBeispiel),
                    Sub(f)
                        Dim namen = f.Controls.OfType(Of CheckedListBox)().Single()
                        Assert.Equal(3, namen.Items.Count)
                        namen.SetItemChecked(1, True)
                        f.AcceptButton.PerformClick()
                    End Sub)
        Assert.Equal("Mail wurde versendet.", liste.Last())
        Assert.Equal("Mal wieder so ein Test!", gesendet.Last().Subject)

        Dim guard = Klick(Form.bnObjectGuardBeispiel)
        Assert.Equal({"Anwendung wird nicht vertraut...", "To-Feld: benutzer@beispielfirma.example"}, guard.Skip(guard.Length - 2))
        Assert.Equal("Alles klaro", gesendet.Last().Subject)

        ' An empty subject makes the send event cancel the mail, as the two lines show.
        Form.tbBetreff.Text = ""
        Assert.Equal({"Nachricht besitzt keinen Betreff - Versand abgebrochen!", "Die Mail wurde nicht versandt."}, Klick(Form.bnSendMailEvent).Skip(1))
        Form.tbBetreff.Text = "Mit Betreff"
        Assert.Equal("Die Mail wurde versandt...", Klick(Form.bnSendMailEvent).Last())
        Assert.Equal(4, gesendet.Count())
    End Sub

    <Fact>
    Public Sub Elemente_AufgabenNotizTerminUndKontakte()
        Assert.Equal("Aufgabe wurde angelegt.", Klick(Form.bnAufgabeAnlegen).Last())
        Form.tbAufgabeSuchbegriff.Text = "Garten"
        ' Only subject lines are compared; both items with Garten in their subject are found.
        Assert.Equal({"Betreff: Garten-Party planen", "Betreff: Einladung zur Garten-Party am 30.6"}, Klick(Form.bnAufgabeSuchenFind).Where(Function(z) z.StartsWith("Betreff")))
        Form.tbAufgabeSuchbegriff.Text = "Kapitel 8 abgeben"
        Assert.Equal({"1 Aufgaben gefunden.", "Erledigen bis: 31.03.2008"}, Klick(Form.bnAufgabeSuchenTable).Where(Function(z) z.Contains("gefunden") OrElse z.StartsWith("Erledigen")))

        Klick(Form.bnNotizAnlegen)
        Assert.Equal(Outlook.OlNoteColor.olBlue, Ordner(Outlook.OlDefaultFolders.olFolderNotes).Elemente.OfType(Of Outlook.NoteItem)().Last().Color)
        Assert.Equal("Termin wurde angelegt!", Klick(Form.bnTerminAnlegen).Last())
        Dim termin = Ordner(Outlook.OlDefaultFolders.olFolderCalendar).Elemente.OfType(Of Outlook.AppointmentItem)().Last()
        Assert.Equal(New Date(2008, 4, 1), termin.Start)

        Assert.Equal({"ContactItem", "ContactItem", "ContactItem"}, Klick(Form.bnKontakteAuflisten).Skip(1))
        Assert.Equal("Anzahl der übertragenen Einträge: 3", Klick(Form.bnKontakteWordExport).Last())
        ' Single fails unless exactly one Word window is open.
        Dim word = Application.OpenForms.OfType(Of Microsoft.Office.Interop.Word.Textfenster)().Single().App
        ' The document holds a heading and one paragraph per contact, each ended by vbCr, plus the
        ' final empty paragraph.
        Assert.Equal("Outlook-Adressbuch" & vbCr & "Anna Muster" & vbCr & "Bernd Beispiel" & vbCr & "Clara Probe" & vbCr & vbCr, word.ActiveDocument.Content.Text)
        Assert.Equal(24.0F, word.ActiveDocument.Content.Font.Size)
    End Sub

    <Fact>
    Public Sub Suchen_TermineBetreffAdvancedSearchAnhaengeUndInhalt()
        Assert.Equal({"Betreff: Projektbesprechung am 14.02.2008 10:00:00", "Betreff: Autorentreffen am 20.03.2008 14:00:00", "2 Ergebnisse..."}, Klick(Form.bnFindTermine))
        Assert.Equal("2 Ergebnisse...", Klick(Form.bnTermineResctrict).First())
        ' The table lists the two meetings in the opposite order from Find, and its count line has
        ' two spaces.
        Assert.Equal({"2  Ergebnisse...", "Betreff: Autorentreffen am 20.03.2008 14:00:00", "Betreff: Projektbesprechung am 14.02.2008 10:00:00"}, Klick(Form.bnTableBeispiel))
        Assert.Equal("2 Ergebnisse...", Klick(Form.bnFindBetreff).Last())

        Dim schleife As New Fensterschleife()
        ' Installed before the click, so the search's completion event is posted into this queue
        ' instead of a WinForms loop.
        Threading.SynchronizationContext.SetSynchronizationContext(schleife)
        Assert.Equal({"1 Ergebnisse", "Suche wurde gespeichert."}, Klick(Form.bnAdvancedSearchBeispiel).Skip(1))
        ' Its AdvancedSearchComplete comes too, and saving the search again fails there.
        schleife.Abarbeiten()
        ' Clearing the saved search folders lets the event handler's save succeed this time.
        Outlook.Postfach.Aktuell.Suchordner.Clear()
        ' The click returns after starting the search; its results only appear once the queue is
        ' worked off.
        Assert.Equal({"Suche läuft..."}, Klick(Form.bnAdvancedSearchEvent))
        schleife.Abarbeiten()
        Assert.Equal({"Suche läuft...", "1 Ergebnisse.", "Suche wurde gespeichert."}, Form.liAusgabe.Items.Cast(Of String)())

        Assert.Equal({"2 Einträge gefunden.", "Betreff: Neues zu .NET 3.5", "Betreff: VSTO-Schulung"}, Klick(Form.bnAnhaengeSuchen).Skip(1))
        Assert.Equal({"1 Einträge gefunden.", "Betreff: VSTO-Schulung"}, Klick(Form.bnSucheNachInhalt).Skip(1))
        ' The content search leaves an inspector open on the item it found.
        Assert.Equal("VSTO-Schulung - Nachricht", Outlook.Postfach.Aktuell.Inspektor.Caption)
    End Sub

    <Fact>
    Public Sub Regeln_AuflistenUndAnlegen()
        Assert.Equal({"Name: Newsletter", "Regeltyp: Empfang", "Anzahl Aktionen: 1", "Anzahl Bedigungen: 1"}, Klick(Form.bnRegelnAuflisten).Skip(2).Take(4))
        Assert.Equal("Die neue Regel wurde angelegt!", Klick(Form.bnRegelAnlegen).Last())
        ' The new rule is the last in the first store's rule list.
        Dim regel = Outlook.Postfach.Aktuell.Speicher(0).Regeln.Liste.Last()
        Assert.Equal("Leserbriefe", regel.Actions.MoveToFolder.Folder.Name)
        ' Subject.Text holds all three words as a String array.
        Assert.Equal({"Leseranfrage", "Leserfrage", "Leserbrief"}, CType(regel.Conditions.Subject.Text, String()))
        Assert.Contains("Name: LeserbriefRegel", Klick(Form.bnRegelnAuflisten))
    End Sub
End Class
