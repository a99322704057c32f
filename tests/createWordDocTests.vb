Imports System.IO.Packaging

Public Class createWordDocTests

    <Fact>
    Public Sub CreateDoc_SchreibtJedeZeileAlsAbsatz()
        Dim c = LaufwerkC()
        Dim form = createWordDoc.My.MyProject.Forms.wdSample
        form.txtBody.Text = "Erste Zeile" & vbLf & "Zweite Zeile"

        ' The click ends in a Win32Exception, yet the document is already written, since the
        ' package is read below.
        Assert.IsType(Of ComponentModel.Win32Exception)(Klicke(form, form.btnCreateDoc))
        form.Close()

        Using paket = Package.Open(Path.Combine(c, "myDoc.docx.zip"), FileMode.Open, FileAccess.ReadWrite)
            ' rId1 is the package relationship pointing at the main document part.
            Dim teil = paket.GetPart(paket.GetRelationship("rId1").TargetUri)
            Assert.Equal("application/vnd.openxmlformats-officedocument.wordprocessingml.document.main+xml", teil.ContentType)
        End Using
        ' Word (Winword.exe with the file) reads the main part through the Open XML SDK, whose root is w:document.
        Dim doc = New Microsoft.Office.Interop.Word.Application().Documents.Open(Path.Combine(c, "myDoc.docx.zip"))
        ' Each line of the text box becomes a paragraph ending in CR.
        Assert.Equal("Erste Zeile" & vbCr & "Zweite Zeile" & vbCr, doc.Content.Text)
    End Sub

End Class
