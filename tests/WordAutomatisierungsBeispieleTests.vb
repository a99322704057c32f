Imports System.Globalization
Imports System.Windows.Forms
Imports WordAutomatisierungsBeispiele
Imports Word = Microsoft.Office.Interop.Word

''' <summary>
''' 029's buttons on its start form. The first click starts Word (the stand-in) with the text
''' "=Rand()" typed; the Enter that SendKeys sends after it reaches no window here (Mono sends keys to
''' the active window, and bare Xvfb has none). What a job leaves in the active document is read back
''' through Word's window; the messages are confirmed and kept. MyPictures is the part's folder "Eigene Bilder".
''' </summary>
Public Class WordAutomatisierungsBeispieleTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance for each test, so every test gets its own form, shown in the
    ''' constructor and closed in Dispose.
    ''' </summary>
    ReadOnly Form As New Form1()
    Private Shared ReadOnly Bilder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Eigene Bilder")
    ''' <summary>
    ''' German formatting matches Word's field results, which use a comma as the decimal separator.
    ''' </summary>
    Private Shared ReadOnly Deutsch As CultureInfo = CultureInfo.GetCultureInfo("de-DE")

    Public Sub New()
        ' This is set before the form is shown, so the picture jobs read and list the Bilder
        ' folder.
        Environment.SetEnvironmentVariable("XDG_PICTURES_DIR", Bilder)
        Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList takes a snapshot, because closing a form removes it from OpenForms while the loop
        ' would still be enumerating.
        For Each fenster In Application.OpenForms.OfType(Of Word.Textfenster)().ToList()
            fenster.Close()
        Next
        Form.Close()
    End Sub

    ''' <summary>
    ''' Returns the texts of the message boxes the click showed, in order.
    ''' </summary>
    Private Function Klick(knopf As Button) As List(Of String)
        Return MitMeldungen(Sub() knopf.PerformClick())
    End Function

    Private Shared ReadOnly Property Word As Word.Application
        Get
            ' Single fails when Word's window is missing, so some job must have started Word
            ' before this is read.
            Return Application.OpenForms.OfType(Of Word.Textfenster)().Single().App
        End Get
    End Property

    Private Shared ReadOnly Property Text As String
        Get
            Return Word.ActiveDocument.Content.Text
        End Get
    End Property

    ''' <summary>Types the text into Word's window in place of the document's.</summary>
    Private Shared Sub Tippen(inhalt As String)
        ' This replaces the whole document text at once.
        Application.OpenForms.OfType(Of Word.Textfenster)().Single().Textfeld.Text = inhalt
    End Sub

    <Fact>
    Public Sub Tabellen_FelderMitTextmarkeUndZellbezuegen()
        Klick(Form.bnFeldInTabelleAnlegen)
        ' This keeps the live Tables collection, so its count of 3 at the end includes the tables
        ' added by the later jobs.
        Dim tabelle = Word.ActiveDocument.Tables
        Assert.StartsWith("=Rand()", Text)
        Dim erste = Word.ActiveDocument.Tabellen.Last()
        ' The tax share contained in 100 at 19 percent: 100 / 119 * 19 is about 15,966, formatted
        ' in German digits.
        Assert.Equal({"Wert", "Mwst-Betrag", "100", (100 / 119 * 19).ToString(Deutsch)},
                     {erste.Cell(1, 1).Range.Text, erste.Cell(1, 2).Range.Text, erste.Cell(2, 1).Range.Text, erste.Cell(2, 2).Range.Text})
        Assert.Equal(Global.Microsoft.Office.Interop.Word.WdTableFormat.wdTableFormatProfessional, erste.Format)

        Klick(Form.bnTabelleAnlegen)
        Dim zweite = Word.ActiveDocument.Tabellen.Last()
        ' 19,00 is 19 percent of 100, shown with two decimals.
        Assert.Equal({"100", "19,00"}, {zweite.Cell(1, 1).Range.Text, zweite.Cell(1, 2).Range.Text})

        Klick(Form.bnSpaltenFormelEinfuegen)
        Dim dritte = Word.ActiveDocument.Tabellen.Last()
        ' 15,97 is the same tax share rounded to cents, and 31,93 matches twice the unrounded
        ' share.
        Assert.Equal({"15,97€", "31,93€"}, {dritte.Cell(1, 2).Range.Text, dritte.Cell(2, 2).Range.Text})
        Assert.Equal(3, tabelle.Count)

        Assert.Equal({"Anzahl Textmarken: 2"}, Klick(Form.bnTextmarkeAnlegen))
    End Sub

    <Fact>
    Public Sub Text_SuchenErsetzenUndSaetze()
        ' The first click starts Word, which Tippen needs because it looks up Word's window.
        Klick(Form.bnTextmarkeAnlegen)
        Tippen("VSTO ist da. vSTO nicht. Die VSTO-Laufzeit kommt mit.")
        ' Search is case-sensitive: both capitalized VSTO occurrences are found, but the
        ' lower-case one is not. The replacement counts 3, so it ignores case.
        Assert.Equal({"Anzahl Suchergebnisse: 2"}, Klick(Form.bnWdSuche))
        Assert.Equal({"Anzahl Ersetzungen: 3"}, Klick(Form.bnSuchenErsetzen))
        Assert.StartsWith("Visual Studio Tools for Office ist da. Visual Studio Tools for Office nicht. Die Visual Studio Tools for Office-Laufzeit", Text)
        ' GetObject finds no running Word: Mono has no table of running COM objects.
        Dim fehler = Record.Exception(Sub() Form.bnAnzahlSaetzeMitKleinbuchstaben.PerformClick())
        Assert.Equal("Cannot create ActiveX component.", fehler.Message)
    End Sub

    <Fact>
    Public Sub Formate_ZeichenformateTastaturHervorhebungUndSchrift()
        ' The font dialog as the first click starts Word, whose window shows first.
        MitDialogen(Sub() Form.bnFontDialogAnzeigen.PerformClick(),
                    Sub(f) Assert.IsType(Of Word.Textfenster)(f),
                    Sub(f)
                        ' The dialog arrives with Courier pre-filled and every checkbox set.
                        ' Accepting it applies the font to Word's selection.
                        Assert.Equal("Courier", f.Controls.OfType(Of TextBox)().Single().Text)
                        Assert.True(f.Controls.OfType(Of CheckBox)().All(Function(c) c.Checked))
                        f.AcceptButton.PerformClick()
                    End Sub)
        Dim schrift = Word.Selection.Range.Font
        ' Word reports True as -1, so Italic -1 means italic is on.
        Assert.Equal({"Courier", "24", "-1", "3"}, {schrift.Name, CStr(schrift.Size), CStr(schrift.Italic), CStr(CInt(schrift.ColorIndex))})

        Klick(Form.bnTastaturBelegungAnzeigen)
        Assert.Contains("Es gibt keine Tastaturzuordnungen.", Text)
        Klick(Form.bnAlleZeilenHervorheben)
        Assert.Equal(Global.Microsoft.Office.Interop.Word.WdColorIndex.wdYellow, Word.ActiveDocument.Content.HighlightColorIndex)

        Dim erstes = Word.ActiveDocument
        ' The listing is written into a new document.
        Klick(Form.ZeichenFormateAuflisten)
        Assert.NotSame(erstes, Word.ActiveDocument)
        Assert.Equal("Zeichenformate in Dokument1" & vbCr & "Absatz-Standardschriftart" & vbCr & "Hervorhebung" & vbCr & "Fett" & vbCr & "Hyperlink" & vbCr & "Seitenzahl" & vbCr, Text)
        Assert.Equal(-1, Word.ActiveDocument.Content.Font.Bold)
    End Sub

    <Fact>
    Public Sub Bilder_VerknuepfenAuflistenUndTabelle()
        Klick(Form.bnBMPGrafikenEinfuegen)
        Dim logo = Path.Combine(Bilder, "Logo.bmp")
        ' The text holds the inline picture's character followed by the full path of the linked
        ' file.
        Assert.Equal(ChrW(1) & vbCr & logo & vbCr & vbCr, Text)
        Klick(Form.bnVerknuepfteGrafikenAuflisten)
        Assert.Equal("List der verknüpften Bilder" & vbCr & logo & vbCr, Text)

        Klick(Form.bnEigeneBilderInTabelle)
        Dim doc = Word.ActiveDocument
        Assert.StartsWith("Inhalt von " & Bilder & vbCr, Text)
        Assert.Equal({"-1", "2", "1"}, {CStr(doc.Content.Font.Bold), CStr(CInt(doc.Content.Font.ColorIndex)), CStr(CInt(doc.Content.ParagraphFormat.Alignment))})
        Dim tabelle = doc.Tabellen.Single()
        Assert.Equal(4, tabelle.Rows.Count)
        ' Row 1 is the header, and rows 2 to 4 hold one file each.
        Dim zeilen = Enumerable.Range(2, 3).Select(Function(z) tabelle.Cell(z, 1).Range.Text & " " & tabelle.Cell(z, 2).Range.Text & " " & tabelle.Cell(z, 3).Range.Text).ToList()
        ' The expected rows follow the order of GetFiles, numbering from 1, with a file URI and
        ' the length in bytes.
        Dim dateien = New DirectoryInfo(Bilder).GetFiles().Select(Function(f, i) (i + 1) & " file://" & f.FullName & " " & f.Length)
        Assert.Equal(dateien, zeilen)
        Assert.Equal("Nr.", tabelle.Cell(1, 1).Range.Text)
    End Sub

    <Fact>
    Public Sub Dokument_KopfzeilenSeriendruckUndFussnoten()
        Assert.Equal({"1 Sektion(en) durchlaufen!"}, Klick(Form.bnKopfFusszeilenErstellen))
        Dim abschnitt = Word.ActiveDocument.Sections.Cast(Of Global.Microsoft.Office.Interop.Word.Section)().Single()
        ' The primary header shows the page number, a tab, and the text the field gives when no
        ' text in the referenced style exists.
        Assert.Equal("1" & vbTab & "Fehler! Kein Text mit angegebener Formatvorlage im Dokument." & vbCr, abschnitt.Headers.Item(Global.Microsoft.Office.Interop.Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text)
        Assert.Equal("Keine Überschrift" & vbTab & "1" & vbCr, abschnitt.Headers.Item(Global.Microsoft.Office.Interop.Word.WdHeaderFooterIndex.wdHeaderFooterEvenPages).Range.Text)
        ' -1 is Word's True, so odd and even pages have different headers.
        Assert.Equal(-1, abschnitt.PageSetup.OddAndEvenPagesHeaderFooter)

        Dim vorher = Word.ActiveDocument
        Assert.Equal({"Seriendruck abgeschlossen!"}, Klick(Form.bnSeriendruck))
        ' Form feeds separate the merged letters, giving three parts; part 1 is the second letter.
        Dim briefe = Text.Split(ChrW(12))
        Assert.Equal(3, briefe.Length)
        Assert.Contains("dass Bernd Beispiel am Kurs Word-Automatisierung teilgenommen hat.", briefe(1))
        ' The merge opens exactly one new document.
        Assert.Equal(2, Word.Documents.Count)

        ' The earlier document is activated so the copy job reads its footnotes, both anchored to
        ' its whole content.
        vorher.Activate()
        vorher.Footnotes.Add(vorher.Content, , "Erste Quelle")
        vorher.Footnotes.Add(vorher.Content, , "Zweite Quelle")
        Assert.Equal({"Anzahl kopierter Fußnoten: 2"}, Klick(Form.bnFussnotenKopieren))
        ' The copied footnotes are written, numbered, into a new document.
        Assert.Equal("Fußnoten in Dokument1" & vbCr & "1: Erste Quelle" & vbCr & "2: Zweite Quelle" & vbCr, Text)
    End Sub
End Class
