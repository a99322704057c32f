Imports System.Windows.Forms
Imports System.Xml.Linq
Imports DocumentFormat.OpenXml.Packaging
Imports usingOpenXmlSdk

''' <summary>
''' 036's ten buttons on the forms its start shows, in a working folder that holds the samples in the
''' folders docs and pictures, and the documents also as files named docs\…, for the SDK's File.Exists,
''' which Mono's path mapping does not serve. Each job
''' writes or reads a package, which is opened here with the SDK; the Office program it starts after
''' that is not in the working folder, so the click ends with Win32Exception.
''' </summary>
Public Class usingOpenXmlSdkTests

    ''' <summary>
    ''' The WordprocessingML main namespace, which locates headerReference, sdt, sdtContent,
    ''' dataBinding and its xpath attribute in the document bodies below.
    ''' </summary>
    Private Shared ReadOnly W As XNamespace = "http://schemas.openxmlformats.org/wordprocessingml/2006/main"
    ''' <summary>
    ''' The relationships namespace, whose id and embed attributes are compared with the part ids
    ''' that the SDK reports.
    ''' </summary>
    Private Shared ReadOnly R As XNamespace = "http://schemas.openxmlformats.org/officeDocument/2006/relationships"
    ''' <summary>
    ''' The folder that the jobs write their packages into; each test joins a file name such as
    ''' test.docx or wb.xlsx to it.
    ''' </summary>
    Dim Laufwerk As String

    ''' <summary>
    ''' xUnit builds a new instance for each test, so the sample copying below runs before every
    ''' test.
    ''' </summary>
    Public Sub New()
        Laufwerk = LaufwerkC()
        Dim beispiele = AppDomain.CurrentDomain.BaseDirectory
        ' Relative names resolve against the current directory, the working folder; later tests
        ' read pictures/winter.jpg and open docs/mitBild.docx through these copies.
        For Each unter In {"docs", "pictures"}
            Directory.CreateDirectory(unter)
            For Each quelle In Directory.GetFiles(Path.Combine(beispiele, unter))
                File.Copy(quelle, Path.Combine(unter, Path.GetFileName(quelle)))
                ' The name for File.Exists, written by cp: Mono's path mapping would write into the folder.
                If unter = "docs" Then Process.Start("cp", "'" & quelle & "' 'docs\" & Path.GetFileName(quelle) & "'").WaitForExit()
            Next
        Next
    End Sub

    ''' <summary>
    ''' Passes only if the click ends in Win32Exception, which shows that the job got as far as
    ''' starting the Office program; any other exception, or none, fails the test.
    ''' </summary>
    Private Shared Sub Gestartet(form As Form, knopf As Button)
        Assert.IsType(Of System.ComponentModel.Win32Exception)(Klicke(form, knopf))
    End Sub

    ''' <summary>
    ''' Returns the root element of a part's XML; its Value joins all descendant text, so the
    ''' assertions on Value compare a part's whole text.
    ''' </summary>
    Private Shared Function Koerper(teil As OpenXmlPart) As XElement
        ' XElement.Load reads the whole stream, so the element stays usable after the stream is
        ' disposed.
        Using strom = teil.GetStream()
            Return XElement.Load(strom)
        End Using
    End Function

    <Fact>
    Public Sub Wortdokument_EinfachUndMitKopfzeile()
        Using form As New wordprocessingDocuments()
            Dim datei = Path.Combine(Laufwerk, "test.docx")
            ' The job writes test.docx, which is then opened read-only so it is not changed before
            ' the next job runs.
            Gestartet(form, form.btnCreateSimpleWordDoc)
            Using doc = WordprocessingDocument.Open(datei, False)
                Assert.Equal("Hallo, Welt!", Koerper(doc.MainDocumentPart).Value)
            End Using
            ' The header job writes to the same test.docx; it must hold exactly one header part,
            ' and the body's headerReference must point to that part's relationship id.
            Gestartet(form, form.btnHeader)
            Using doc = WordprocessingDocument.Open(datei, False)
                Dim kopf = doc.MainDocumentPart.HeaderParts.Single()
                Assert.Equal("Meine Kopfzeile", Koerper(kopf).Value)
                Assert.Equal(doc.MainDocumentPart.GetIdOfPart(kopf), Koerper(doc.MainDocumentPart).Descendants(W + "headerReference").Single().Attribute(R + "id").Value)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Dokumenteigenschaften_AufDieKonsole()
        ' Console output is captured so the printed properties can be checked; the Finally block
        ' restores the old writer even if the click throws.
        Dim ausgabe As New StringWriter()
        Dim vorher = Console.Out
        Console.SetOut(ausgabe)
        Try
            Using form As New wordprocessingDocuments()
                ' This job starts no program, so the click is expected to raise no exception.
                Assert.Null(Klicke(form, form.btnGetProps))
            End Using
        Finally
            Console.SetOut(vorher)
        End Try
        ' Each printed line becomes one entry and blank entries are dropped; Contains then needs
        ' an exact match with a whole line.
        Dim zeilen = ausgabe.ToString().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Contains("dc:title Testdokument", zeilen)
        Assert.Contains("creator Anna Muster", zeilen)
    End Sub

    <Fact>
    Public Sub Bild_EinfuegenUndAustauschen()
        Using form As New wordprocessingDocuments()
            Gestartet(form, form.btnCreateWordDocWithPic)
            ' The picture job writes test.docx.zip; it must hold one image part whose bytes equal
            ' winter.jpg, referenced by the single blip's embed attribute.
            Using doc = WordprocessingDocument.Open(Path.Combine(Laufwerk, "test.docx.zip"), False)
                Dim bild = doc.MainDocumentPart.ImageParts.Single()
                Assert.Equal(File.ReadAllBytes("pictures/winter.jpg"), Inhalt(bild))
                Assert.Equal(doc.MainDocumentPart.GetIdOfPart(bild), Koerper(doc.MainDocumentPart).Descendants(XNamespace.Get("http://schemas.openxmlformats.org/drawingml/2006/main") + "blip").Single().Attribute(R + "embed").Value)
            End Using
            ' This job changes docs/mitBild.docx in place, so afterwards the part with id rId4
            ' holds the bytes of Sonnenuntergang.jpg.
            Gestartet(form, form.btnChangePicture)
            Using doc = WordprocessingDocument.Open(Path.Combine("docs", "mitBild.docx"), False)
                Assert.Equal(File.ReadAllBytes("pictures/Sonnenuntergang.jpg"), Inhalt(doc.MainDocumentPart.GetPartById("rId4")))
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Copies a part's stream into memory, so its bytes can be compared with a picture file.
    ''' </summary>
    Private Shared Function Inhalt(teil As OpenXmlPart) As Byte()
        Using strom = teil.GetStream(), kopie As New MemoryStream()
            strom.CopyTo(kopie)
            Return kopie.ToArray()
        End Using
    End Function

    <Fact>
    Public Sub CustomXml_AnInhaltssteuerelementeGebunden()
        Using form As New wordprocessingDocuments()
            ' The form is disposed before customXml.docx is opened; the package was written before
            ' the click's exception.
            Gestartet(form, form.btnCustomXml)
        End Using
        Using doc = WordprocessingDocument.Open(Path.Combine(Laufwerk, "customXml.docx"), False)
            Dim ep As XNamespace = "urn:ep:dev2007:workshops:openXml"
            Assert.Equal("Open XML SDK", Koerper(doc.MainDocumentPart.CustomXmlParts.Single()).Descendants(ep + "thema").Single().Value)
            Dim felder = Koerper(doc.MainDocumentPart).Descendants(W + "sdt").ToList()
            ' The four content controls appear in body order; the xpath at each position is paired
            ' with the text at the same position in the next assertion.
            Assert.Equal({"/ep:workshops/ep:workshop/ep:tag", "/ep:workshops/ep:workshop/ep:uhrzeit", "/ep:workshops/ep:workshop/ep:thema", "/ep:workshops/ep:workshop/ep:trainer"},
                         felder.Select(Function(f) f.Descendants(W + "dataBinding").Single().Attribute(W + "xpath").Value))
            Assert.Equal({"Montag", "09:00", "Open XML SDK", "Anna Muster"}, felder.Select(Function(f) f.Element(W + "sdtContent").Value))
        End Using
    End Sub

    <Fact>
    Public Sub Tabellen_MappeGemeinsameZeichenfolgenUndListe()
        Dim s As XNamespace = "http://schemas.openxmlformats.org/spreadsheetml/2006/main"
        Using form As New spreadsheetDocuments()
            Dim datei = Path.Combine(Laufwerk, "wb.xlsx")
            Gestartet(form, form.btnCreateSimpleWb)
            Using mappe = SpreadsheetDocument.Open(datei, False)
                ' @name is the attribute axis; the workbook lists one sheet, and part rId1 holds
                ' one formula cell.
                Assert.Equal("Testblatt", Koerper(mappe.WorkbookPart).Descendants(s + "sheet").Single().@name)
                Assert.Equal("A1*3", Koerper(mappe.WorkbookPart.GetPartById("rId1")).Descendants(s + "f").Single().Value)
            End Using

            ' This job reports by a message rather than starting a program; its single message
            ' must contain the shared-string element.
            Dim meldungen = MitMeldungen(Sub() form.btnSharedStrings.PerformClick())
            Assert.Contains("<t>Open XML SDK</t>", meldungen.Single())

            ' The table job writes wb.xlsx again; it must hold one worksheet carrying one table
            ' over B2:C4.
            Gestartet(form, form.btnWithTable)
            Using mappe = SpreadsheetDocument.Open(datei, False)
                Dim liste = Koerper(mappe.WorkbookPart.WorksheetParts.Single().TableDefinitionParts.Single())
                Assert.Equal({"myList", "B2:C4"}, {liste.@name, liste.@ref})
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Praesentation_DieEinfachste()
        Using form As New presentationDocuments()
            Gestartet(form, form.btnSimplest)
        End Using
        Using praesentation = PresentationDocument.Open(Path.Combine(Laufwerk, "pres.pptx"), False)
            Dim folie = praesentation.PresentationPart.SlideParts.Single()
            Dim master = praesentation.PresentationPart.SlideMasterParts.Single()
            ' The two Same checks tie the single slide, its layout and the single master into one
            ' chain.
            Assert.Same(master, folie.SlideLayoutPart.SlideMasterPart)
            Assert.Same(folie.SlideLayoutPart, master.SlideLayoutParts.Single())
            Assert.Equal("Einfach", Koerper(master.ThemePart).@name)
        End Using
    End Sub
End Class
