Imports System.IO.Packaging
Imports System.Xml.Linq

Public Class WindowsApplication1Tests

    <Fact>
    Public Sub CreateEmptyBook_SchreibtDieMappeMitZweiBlaettern()
        ' LaufwerkC gives the folder where the form writes my.xlsx.
        Dim c = LaufwerkC()
        Dim form = WindowsApplication1.My.MyProject.Forms.Form1

        Assert.Null(Klicke(form, form.btnCreateEmptyBook))
        form.Close()

        ' The file is opened as an Open Packaging Conventions package, so parts and relationships
        ' are read by URI and ID rather than by unpacking the zip.
        Using paket = Package.Open(Path.Combine(c, "my.xlsx"), FileMode.Open, FileAccess.ReadWrite)
            Dim mappe = paket.GetPart(New Uri("/xl/workbook.xml", UriKind.Relative))
            ' The package-level relationship myBook points to the workbook part; the workbook's
            ' own relationship mySheet2 is relative to /xl/.
            Assert.Equal("/xl/workbook.xml", paket.GetRelationship("myBook").TargetUri.ToString())
            Assert.Equal("worksheets/sheet2.xml", mappe.GetRelationship("mySheet2").TargetUri.ToString())
            Dim xml = XDocument.Load(paket.GetPart(New Uri("/xl/worksheets/sheet2.xml", UriKind.Relative)).GetStream(FileMode.Open, FileAccess.Read))
            ' Matching on the local name finds the text elements without binding the SpreadsheetML
            ' namespace.
            Dim texte = xml.Descendants().Where(Function(e) e.Name.LocalName = "t").Select(Function(e) e.Value)
            Assert.Equal({"Sample Text", "Another Sample Text"}, texte)
            Dim blaetter = XDocument.Load(mappe.GetStream(FileMode.Open, FileAccess.Read)).Descendants().Where(Function(e) e.Name.LocalName = "sheet")
            ' The sheet elements' id attributes name the two sheets in order, and these elements
            ' sit in the SpreadsheetML main namespace.
            Assert.Equal({"mySheet1", "mySheet2"}, blaetter.Select(Function(e) e.Attributes().Single(Function(a) a.Name.LocalName = "id").Value))
            Assert.Equal("http://schemas.openxmlformats.org/spreadsheetml/2006/main", blaetter.First().Name.NamespaceName)
        End Using
    End Sub

End Class
