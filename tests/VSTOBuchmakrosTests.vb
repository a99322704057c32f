Imports System.Windows.Forms
Imports VSTOBuchmakros
Imports Word = Microsoft.Office.Interop.Word

''' <summary>
''' 009 as OfficeHost loads the add-in into the Word stand-in: the "Buchmakros" button on the menu bar
''' opens fmMain, which lists the open documents, writes the paths of a document's linked pictures to
''' C:\Bildliste_&lt;document&gt;.txt and copies the listed pictures. The fixed folders C:\2008\… land
''' below the test's drive folder; the sample chapter links C:\2008\…\Bilder\Abb01.png and Abb02.png.
''' </summary>
Public Class VSTOBuchmakrosTests

    ''' <summary>
    ''' The path is resolved from the test binaries' folder, so Beispiele\Kapitel1.docx must sit
    ''' beside the test assembly.
    ''' </summary>
    Private Shared ReadOnly Kapitel As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Beispiele", "Kapitel1.docx")

    ''' <summary>
    ''' Collects every menu-bar item labelled "Buchmakros" into a list; ToList takes a snapshot,
    ''' which is empty once the add-in has been unloaded.
    ''' </summary>
    Private Shared Function Knoepfe(app As Word.Application) As IEnumerable(Of ToolStripItem)
        Return app.Fenster.Befehle.Items.Cast(Of ToolStripItem)().Where(Function(k) k.Text = "Buchmakros").ToList()
    End Function

    Private Shared Function Oeffnen(app As Word.Application) As fmMain
        ' Single fails unless the add-in added exactly one button; Last takes the most recently
        ' opened fmMain among the open forms.
        Knoepfe(app).Single().PerformClick()
        Return Application.OpenForms.OfType(Of fmMain)().Last()
    End Function

    ''' <summary>The author's folder C:\2008\Buchprojekte08\Office2007 with the pictures and an empty Fertig\Bilder.</summary>
    Private Shared Function Buchordner() As String
        ' CreateDirectory does nothing for existing folders and WriteAllText overwrites, so every
        ' test can call this and get both pictures back with known contents.
        Dim buch = Path.Combine(LaufwerkC(), "2008", "Buchprojekte08", "Office2007")
        Directory.CreateDirectory(Path.Combine(buch, "Bilder"))
        Directory.CreateDirectory(Path.Combine(buch, "Fertig", "Bilder"))
        ' The pictures hold short texts rather than image data, because the tests only compare
        ' file contents after copying.
        File.WriteAllText(Path.Combine(buch, "Bilder", "Abb01.png"), "Bild 1")
        File.WriteAllText(Path.Combine(buch, "Bilder", "Abb02.png"), "Bild 2")
        Return buch
    End Function

    <Fact>
    Public Sub Knopf_OeffnetDasFensterMitDenDokumentenUndGehtBeimBeenden()
        Dim elemente As List(Of Object) = Nothing
        ' elemente receives the objects loaded with the add-in; Beenden needs them later to unload
        ' it.
        Dim app = InWord(GetType(Globals), Kapitel, elemente)
        Dim form = Oeffnen(app)
        Try
            Assert.Equal({Kapitel}, form.liAktiveDokumente.Items.Cast(Of String)())
            app.Documents.Add()
            form.bnRefresh.PerformClick()
            ' After a refresh the new document is listed by its caption, while the chapter is
            ' listed by its full path; the selection stays on the first entry.
            Assert.Equal({Kapitel, "Dokument2"}, form.liAktiveDokumente.Items.Cast(Of String)())
            Assert.Equal(0, form.liAktiveDokumente.SelectedIndex)
        Finally
            form.Close()
            OfficeHost.Anpassung.Beenden(elemente)
        End Try
        ' After unloading, both the ToolStrip button and the CommandBars control are gone, so
        ' shutdown removes everything startup added.
        Assert.Empty(Knoepfe(app))
        Assert.Null(app.CommandBars("Menu Bar").FindControl(, , "Buchmakros"))
        app.Beenden()
    End Sub

    <Fact>
    Public Sub Bildliste_SchreibenUndDieBilderKopieren()
        Dim buch = Buchordner()
        Dim app = InWord(GetType(Globals), Kapitel)
        Dim form = Oeffnen(app)
        Try
            form.bnBildPfadeInTextdatei.PerformClick()
            ' Three levels above the book folder is the drive folder's root, where the list sits
            ' with one picture name per line in document order.
            Assert.Equal({"Abb01.png", "Abb02.png"}, File.ReadAllLines(Path.Combine(buch, "..", "..", "..", "Bildliste_Kapitel1.docx.txt")))

            form.bnBilderKopieren.PerformClick()
            ' Comparing the contents of Abb02 shows that the source file was copied rather than an
            ' empty file created.
            Assert.Equal("Bild 2", File.ReadAllText(Path.Combine(buch, "Fertig", "Bilder", "Abb02.png")))
            Assert.Equal("2 Dateien wurden kopiert.", form.liStatus.Items(form.liStatus.Items.Count - 1))

            ' A listed picture that is missing stops the copy with a message.
            File.Delete(Path.Combine(buch, "Bilder", "Abb01.png"))
            ' Abb01 is still in the list file but is gone from Bilder, so the copy shows exactly
            ' one message box and puts an error line first in the status list.
            Dim meldungen = MitMeldungen(Sub() form.bnBilderKopieren.PerformClick())
            Assert.Equal({"Fehler beim Kopieren!"}, meldungen)
            Assert.StartsWith("Fehler: ", CStr(form.liStatus.Items(0)))
        Finally
            form.Close()
            app.Beenden()
        End Try
    End Sub

    <Fact>
    Public Sub Verzeichnisse_WaehlenUndDorthinKopieren()
        Dim buch = Buchordner()
        Dim ziel = Path.Combine(buch, "Satz")
        Directory.CreateDirectory(ziel)
        Dim app = InWord(GetType(Globals), Kapitel)
        Dim form = Oeffnen(app)
        Try
            form.bnBildPfadeInTextdatei.PerformClick()
            ' Ordner answers the folder dialog with the given path; the chosen source and target
            ' replace the fixed folders for the next copy.
            MitDialogen(Sub() form.bnQuellverzeichnisAuswahl.PerformClick(), Ordner(Path.Combine(buch, "Bilder")))
            MitDialogen(Sub() form.bnZielverzeichnisAuswahl.PerformClick(), Ordner(ziel))
            Assert.Equal(Path.Combine(buch, "Bilder"), form.tbQuellverzeichnis.Text)
            form.bnBilderKopieren.PerformClick()
            ' The names are sorted because Directory.GetFiles guarantees no order.
            Assert.Equal({"Abb01.png", "Abb02.png"}, Directory.GetFiles(ziel).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
        Finally
            form.Close()
            app.Beenden()
        End Try
    End Sub
End Class
