Imports System.Windows.Forms
Imports VSTO_ManifestChanger
Imports Sd3 = Microsoft.VisualStudio.Tools.Applications.ServerDocument
Imports Sd2005 = Microsoft.VisualStudio.Tools.Applications.Runtime.ServerDocument

''' <summary>
''' 004's form on copies of the sample documents: "..." shows whether and by what a document is
''' customized (the VSTO 3.0 API for .xlsx/.docx, the 2005 API for the rest); "Anpassen" writes the
''' new assembly path into a 2005 document, or reattaches a 3.0 document to a chosen .vsto manifest.
''' </summary>
Public Class VSTOManifestChangerTests

    ''' <summary>
    ''' Each test copies the sample documents and the manifest into its own GUID-named temp folder,
    ''' so rewriting a document never touches the originals or another test's files.
    ''' </summary>
    Private Function Beispiele() As String
        Dim ordner = Path.Combine(Path.GetTempPath(), "Enterprise.Tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(ordner)
        For Each name In {"Angepasst.xlsx", "Brief.docx", "Angepasst.xls", "Brief.doc", "Beispiel.vsto"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Beispiele", name), Path.Combine(ordner, name))
        Next
        Return ordner
    End Function

    ''' <summary>
    ''' Clicks the document chooser and answers its file dialog with datei; any extra handlers are
    ''' passed to MitDialogen for further dialogs the choice raises.
    ''' </summary>
    Private Sub Waehlen(form As fmHaupt, datei As String, ParamArray weitere As Action(Of Form)())
        MitDialogen(Sub() form.bnChooseDok.PerformClick(), {Hilfen.Datei(datei)}.Concat(weitere).ToArray())
    End Sub

    <Fact>
    Public Sub Pruefen_ZeigtAnpassungBeiderLaufzeitenOderMeldetKeine()
        Dim ordner = Beispiele()
        Dim meldungen As New List(Of String)
        Using form As New fmHaupt()
            form.Show()
            Waehlen(form, Path.Combine(ordner, "Angepasst.xlsx"))
            ' A .xlsx customization shows the manifest's file name, while a .xls one shows the
            ' assembly's name.
            Assert.Equal({"True", "Beispiel.vsto"}, {form.lbIsCustomized.Text, form.tbAssPfad.Text})
            ' Choosing an uncustomized document shows a message box, so MeldungLesen is passed to
            ' read it; the test ends expecting that message twice.
            Waehlen(form, Path.Combine(ordner, "Brief.docx"), MeldungLesen(meldungen))
            Assert.Equal({"False", ""}, {form.lbIsCustomized.Text, form.tbAssPfad.Text})
            Waehlen(form, Path.Combine(ordner, "Angepasst.xls"))
            Assert.Equal({"True", "Kreditrechner2005.dll"}, {form.lbIsCustomized.Text, form.tbAssPfad.Text})
            Waehlen(form, Path.Combine(ordner, "Brief.doc"), MeldungLesen(meldungen))
            Assert.Equal({"False", ""}, {form.lbIsCustomized.Text, form.tbAssPfad.Text})
            ' Nothing to change in a document without a customization.
            form.bnAnpassen.PerformClick()
            ' With no customization, Anpassen leaves the status box empty.
            Assert.Equal("", form.tbStatus.Text)
        End Using
        Assert.Equal({"Dokument ist nicht Customized!", "Dokument ist nicht Customized!"}, meldungen)
    End Sub

    <Fact>
    Public Sub Anpassen2005_SchreibtNeuenAssemblyPfadOderMeldetManifestfehler()
        Dim ordner = Beispiele()
        Dim dokument = Path.Combine(ordner, "Angepasst.xls")
        ' The assembly is copied into the Neu subfolder, so its path differs from the one stored
        ' in the document.
        Dim neu = Path.Combine(Directory.CreateDirectory(Path.Combine(ordner, "Neu")).FullName, "Kreditrechner2005.dll")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Kreditrechner2005.dll"), neu)
        Using form As New fmHaupt()
            form.Show()
            Waehlen(form, dokument)
            ' Without a new assembly path the document keeps its own.
            form.bnAnpassen.PerformClick()
            Using sd As New Sd2005(dokument)
                ' Opening the document with the 2005 ServerDocument reads the stored dependency
                ' path straight from the file, independently of the form.
                Assert.Equal("Kreditrechner2005.dll", sd.AppManifest.Dependency.AssemblyPath)
            End Using
            ' The chosen path is shown in tbAssNeuPfad and used by the next Anpassen.
            MitDialogen(Sub() form.bnChooseAssPfad.PerformClick(), Hilfen.Datei(neu))
            Assert.Equal(neu, form.tbAssNeuPfad.Text)
            form.bnAnpassen.PerformClick()
            ' Success sets both the status strip field and the status box.
            Assert.Equal({"Anpassung wurde vorgenommen.", "OK."}, {form.TsStatusFeld.Text, form.tbStatus.Text})
            Using sd As New Sd2005(dokument)
                Assert.Equal(neu, sd.AppManifest.Dependency.AssemblyPath)
            End Using

            ' The document lost its manifest after it was chosen.
            File.WriteAllText(dokument, "<Dokument />")
            ' The form still holds the chosen path, so Anpassen reopens the file that now has no
            ' manifest and reports the error in the status box rather than throwing.
            form.bnAnpassen.PerformClick()
            Assert.StartsWith("Manifest-Error: ", form.tbStatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Anpassen3_EntferntAnpassungUndHaengtGewaehltesManifestAn()
        Dim ordner = Beispiele()
        Dim dokument = Path.Combine(ordner, "Angepasst.xlsx")
        Dim manifest = Path.Combine(ordner, "Beispiel.vsto")
        Dim meldungen As New List(Of String)
        Using form As New fmHaupt()
            form.Show()
            Waehlen(form, dokument)
            ' Reattaching a 3.0 document raises a file dialog for the manifest and a message box
            ' saying the customization was removed.
            MitDialogen(Sub() form.bnAnpassen.PerformClick(), Hilfen.Datei(manifest), MeldungLesen(meldungen))
            Assert.Equal({"Anpassung wurde vorgenommen.", "OK."}, {form.TsStatusFeld.Text, form.tbStatus.Text})
            Using sd As New Sd3(dokument)
                ' DeploymentManifestUrl keeps the local path as given, so OriginalString equals
                ' the chosen file's path.
                Assert.Equal(manifest, sd.DeploymentManifestUrl.OriginalString)
            End Using

            ' Cancelling the manifest dialog leaves the document's customization as it was.
            MitDialogen(Sub() form.bnAnpassen.PerformClick(), Sub(f) f.Close())
            Using sd As New Sd3(dokument)
                Assert.Equal(manifest, sd.DeploymentManifestUrl.OriginalString)
            End Using
        End Using
        ' Only one removal message was seen, so the cancelled run showed no message.
        Assert.Equal({"Anpassung wurde entfernt!"}, meldungen)
    End Sub

    <Fact>
    Public Sub OfficeHost_FindetDieAssemblyDesDokuments()
        ' The sample folder is taken from the 004 project's build output, four levels above the
        ' test binaries, so that project must have been built as Debug for net48.
        Dim beispiele = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "004_VSTOManifestChanger", "src", "bin", "Debug", "net48", "Beispiele")
        Dim assembly = OfficeHost.Anpassung.AssemblyDesDokuments(Path.Combine(beispiele, "Angepasst.xlsx"))
        ' The assembly named by the document's manifest must exist on disk, not only be named.
        Assert.Equal("documentSmartTags.dll", Path.GetFileName(assembly))
        Assert.True(File.Exists(assembly))
    End Sub
End Class
