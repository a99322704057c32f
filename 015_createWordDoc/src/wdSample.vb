' Turns the text box contents into a minimal WordprocessingML document, saves it as an Open
' Packaging Conventions package and opens it in Word. The XML tree is built in memory first, then
' written into one package part, which a package-level relationship marks as the main document.
Imports System.IO.Packaging
Imports System.IO
Imports System.Xml

Public Class wdSample

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateDoc.Click
        CreateWordDoc("c:\myDoc.docx.zip", txtBody.Text)
    End Sub
    Private Sub CreateWordDoc(ByVal fileFullPath As String, ByVal input As String)
        Dim wordmlNameSpace As String = "http://schemas.openxmlformats.org/wordprocessingml/2006/main"
        Dim mainDocumentPackageRelationshipType As String = "http://schemas.openxmlformats.org/officeDocument/2006/relationships/officeDocument"

        'This is the content type for “regular” Word documents with no macros
        '   Example documents with macros would have a Content Type of
        '   application/vnd.ms-word.document.macroEnabled.main+xml
        Dim mainDocumentContentType As String = "application/vnd.openxmlformats-officedocument.wordprocessingml.document.main+xml"

        Dim xmlDoc As XmlDocument
        xmlDoc = New XmlDocument()
        Dim wordDoc As XmlElement = xmlDoc.CreateElement("w:document", wordmlNameSpace)
        xmlDoc.AppendChild(wordDoc)

        Dim body As XmlNode = xmlDoc.CreateElement("w:body", wordmlNameSpace)

        ' Splitting only on line feed leaves any carriage return at the end of each piece. Each
        ' piece, including an empty one, becomes one paragraph holding one run.
        Dim arrLineStrings() As String = input.Split(New Char() {Chr(10)})
        For i As Integer = 0 To arrLineStrings.Length - 1
            Dim p As XmlNode = xmlDoc.CreateElement("w:p", wordmlNameSpace)
            Dim r As XmlNode = xmlDoc.CreateElement("w:r", wordmlNameSpace)
            Dim t As XmlNode = xmlDoc.CreateElement("w:t", wordmlNameSpace)
            t.InnerText = arrLineStrings(i)
            r.AppendChild(t)
            p.AppendChild(r)
            body.AppendChild(p)
        Next

        wordDoc.AppendChild(body)

        'Create Package
        Dim wordPackage As Package = Package.Open(fileFullPath, FileMode.Create, FileAccess.ReadWrite)

        Dim u As Uri = New Uri("/document.xml", UriKind.Relative)
        Dim packagePart As PackagePart = wordPackage.CreatePart(u, mainDocumentContentType)

        Dim wordDocStream As StreamWriter = New StreamWriter(packagePart.GetStream(FileMode.Create, FileAccess.Write))

        xmlDoc.Save(wordDocStream)
        ' Closing the writer flushes the XML into the part before the package is closed.
        wordDocStream.Close()

        'Write the relationship item
        Dim mainDocumentRelationship As PackageRelationship = wordPackage.CreateRelationship(u, _
                   TargetMode.Internal, mainDocumentPackageRelationshipType, "rId1")

        ' Closing the package writes the part and the relationship to disk, so Word starts only
        ' after the file is complete.
        wordPackage.Close()

        Process.Start("Winword.exe", fileFullPath)

    End Sub

    ''' <summary>
    ''' Creates or truncates the file and closes it at once, leaving it empty.
    ''' </summary>
    Public Sub Demo()
        Dim fileStream As FileStream = File.Open _
          ("c:\aha.txt", FileMode.Create, FileAccess.ReadWrite)

        fileStream.Close()

    End Sub
End Class
