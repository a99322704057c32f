Imports System.Windows.Forms
Imports Zitatgeber
Imports Excel = Microsoft.Office.Interop.Excel
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports PowerPoint = Microsoft.Office.Interop.PowerPoint
Imports Word = Microsoft.Office.Interop.Word

''' <summary>
''' 020, the COM add-in, as OfficeHost connects it to each of the four hosts: the command bar
''' "Zitatgeber" with its button, the quotations window over %userprofile%\Zitate.xml (Mono reads the
''' variable by its lower-case name), the chosen quotation put into the host, and the bar gone after
''' the disconnect.
''' </summary>
Public Class ZitatgeberTests
    ''' <summary>
    ''' The add-in's assembly path is what the host loader connects.
    ''' </summary>
    Private Shared ReadOnly Zusatz As String = GetType(Connect).Assembly.Location

    Public Sub New()
        ' Setting this in the constructor means every test finds Zitate.xml in the output folder.
        Environment.SetEnvironmentVariable("userprofile", AppDomain.CurrentDomain.BaseDirectory)
    End Sub

    ''' <summary>Opens the quotations window with the bar's button and takes "Ohne Fleiß kein Preis." from the category Arbeit.</summary>
    Private Shared Function Einfuegen(befehle As ToolStrip) As String()
        ' Exactly one item of the bar must carry the text Zitate.
        befehle.Items.Cast(Of ToolStripItem)().Single(Function(k) k.Text = "Zitate").PerformClick()
        ' Last takes the most recently opened quotation window.
        Dim form = Application.OpenForms.OfType(Of frmZitate)().Last()
        Try
            Assert.Equal({"Arbeit", "Wissen", "Zeit"}, form.cbKategorien.Items.Cast(Of String)())
            ' Taking a quotation before any is selected only shows a message; the host texts
            ' checked later hold a single quotation.
            Assert.Equal({"Bitte ein Zitat auswählen!"}, MitMeldungen(Sub() form.bnZitatUebernehmen.PerformClick()))
            ' Checking the first category and refreshing fills the list. Index 1 is the second
            ' quotation.
            form.cbKategorien.SetItemChecked(0, True)
            form.bnRefresh.PerformClick()
            Dim liste = form.liZitate.Items.Cast(Of Object)().Select(Function(z) form.liZitate.GetItemText(z)).ToArray()
            form.liZitate.SelectedIndex = 1
            form.bnZitatUebernehmen.PerformClick()
            Return liste
        Finally
            ' Closing in Finally keeps a failed assertion from leaving the window open.
            form.Close()
        End Try
    End Function

    Private Shared Sub Abgebaut(elemente As List(Of Object), befehle As ToolStrip)
        ' The elements Laden returned are handed back for removal, after which the button is gone.
        OfficeHost.Anpassung.Beenden(elemente)
        Assert.DoesNotContain("Zitate", befehle.Items.Cast(Of ToolStripItem)().Select(Function(k) k.Text))
    End Sub

    <Fact>
    Public Sub Excel_ZitatInDieAktiveZelle()
        Dim app As New Excel.Application()
        Dim mappe = app.Workbooks.Add()
        app.Visible = True
        Try
            Dim elemente = OfficeHost.Anpassung.Laden(mappe, Zusatz)
            Assert.True(app.CommandBars.Hat("Zitatgeber"))
            Assert.Equal({"Wer rastet, der rostet.", "Ohne Fleiß kein Preis."}, Einfuegen(app.Fenster.Befehle))
            ' Value of a two-cell range is a two-dimensional array, and Cast flattens it in row
            ' order: quotation first, then the source.
            Assert.Equal({"Ohne Fleiß kein Preis.", "Sprichwort"}, CType(mappe.Worksheets(1).Range("A1:A2").Value, Array).Cast(Of Object)())
            Abgebaut(elemente, app.Fenster.Befehle)
            Assert.False(app.CommandBars.Hat("Zitatgeber"))
        Finally
            app.Quit()
        End Try
    End Sub

    <Fact>
    Public Sub Word_ZitatAnDieMarkierung()
        Dim app As New Word.Application()
        app.Documents.Add()
        app.Visible = True
        Try
            Dim elemente = OfficeHost.Anpassung.Laden(app, Zusatz)
            Einfuegen(app.Fenster.Befehle)
            ' In Word the quotation and source are separated by CR LF, and the document's closing
            ' paragraph mark comes last.
            Assert.Equal("Ohne Fleiß kein Preis." & vbCr & vbLf & "Sprichwort" & vbCr, app.ActiveDocument.Content.Text)
            Abgebaut(elemente, app.Fenster.Befehle)
        Finally
            app.Beenden()
        End Try
    End Sub

    <Fact>
    Public Sub PowerPoint_ZitatAlsBeschriftungDerLetztenFolie()
        Dim app As New PowerPoint.Application()
        app.Presentations.Open(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Beispiele", "Vortrag.pptx"))
        app.Visible = Microsoft.Office.Core.MsoTriState.msoTrue
        Try
            Dim elemente = OfficeHost.Anpassung.Laden(app, Zusatz)
            Einfuegen(app.Fenster.Befehle)
            ' Slides is 1-based, so Slides(Count) is the last slide.
            Dim folie = app.ActivePresentation.Slides(app.ActivePresentation.Slides.Count)
            Assert.Equal("Ohne Fleiß kein Preis." & vbCrLf & "Quelle: Sprichwort", folie.Shapes.Liste.Single().TextFrame.TextRange.Text)
            Abgebaut(elemente, app.Fenster.Befehle)
        Finally
            ' PowerPoint is ended by closing its window.
            app.Fenster.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Outlook_ZitatInDieGeoeffneteMail()
        ' The mailbox is loaded before the application is created, so the explorer can list its
        ' mails.
        Outlook.Postfach.Laden(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Postfach.xml"))
        Dim app As New Outlook.Application()
        Dim explorer = app.ActiveExplorer()
        Try
            explorer.Display()
            Dim elemente = OfficeHost.Anpassung.Laden(app, Zusatz)
            ' The last mail of the inbox, opened from the explorer's list with a double-click.
            explorer.Liste.SelectedIndex = 4
            ' OnDoubleClick is protected, so it is invoked through reflection.
            GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(explorer.Liste, {EventArgs.Empty})
            Dim mail = CType(app.ActiveInspector().CurrentItem, Outlook.MailItem)
            Assert.Equal("Leserbrief zu Kapitel 8", mail.Subject)
            Einfuegen(explorer.CommandBars.Leiste)
            ' The quotation is appended directly after the existing body text, with no separator.
            Assert.Equal("Eine Frage zu Outlook.Ohne Fleiß kein Preis." & vbCrLf & "Sprichwort", mail.Body)
            ' Outlook's bars are the explorer's, which the delete routine does not look at.
            OfficeHost.Anpassung.Beenden(elemente)
            Assert.True(explorer.CommandBars.Hat("Zitatgeber"))
        Finally
            explorer.Fenster.Close()
            app.ActiveInspector().Fenster.Close()
        End Try
    End Sub
End Class
