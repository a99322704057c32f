Imports System.IO.Packaging
Imports System.Xml.Linq

Public Class createWordDocTests

    <Fact>
    Public Sub CreateDoc_SchreibtJedeZeileAlsAbsatz()
        Dim c = LaufwerkC()
        Dim form = createWordDoc.My.MyProject.Forms.wdSample
        form.txtBody.Text = "Erste Zeile" & vbLf & "Zweite Zeile"

        Assert.IsType(Of ComponentModel.Win32Exception)(Klicke(form, form.btnCreateDoc))
        form.Close()

        Using paket = Package.Open(Path.Combine(c, "myDoc.docx.zip"), FileMode.Open, FileAccess.ReadWrite)
            Dim teil = paket.GetPart(paket.GetRelationship("rId1").TargetUri)
            Assert.Equal("application/vnd.openxmlformats-officedocument.wordprocessingml.document.main+xml", teil.ContentType)
            Dim w As XNamespace = "http://schemas.openxmlformats.org/wordprocessingml/2006/main"
            Dim absaetze = XDocument.Load(teil.GetStream(FileMode.Open, FileAccess.Read)).Descendants(w + "p").Select(Function(p) p.Value)
            Assert.Equal({"Erste Zeile", "Zweite Zeile"}, absaetze)
        End Using
    End Sub

End Class
