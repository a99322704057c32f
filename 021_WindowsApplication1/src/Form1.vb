' Builds a minimal Open XML spreadsheet file on disk with a workbook part that lists two sheets
' and two worksheet parts. The first worksheet is empty and the second holds two text cells. The
' button handler passes a fixed path to CreateExcelDoc. That method opens a package, writes each
' part's XML through a StreamWriter, and then links the parts with relationships. The relationship
' ids must equal the id attributes written into the workbook XML. Closing the package at the end
' commits everything to the file.
Imports System.IO
Imports System.IO.Packaging
Imports System.Xml


Public Class Form1

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateEmptyBook.Click
        ' The path is fixed, and the package is opened with FileMode.Create, so each click
        ' replaces any file already there.
        Call CreateExcelDoc("c:\my.xlsx")
    End Sub

    Private Sub CreateExcelDoc(ByVal filepath As String)

        Dim docNamespace As String = "http://schemas.openxmlformats.org/spreadsheetml/2006/main"
        Dim contentTypeWorkbook As String = "application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml"
        Dim contentTypeWorksheet As String = "application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml"
        Dim packageRelationshipsNamespace As String = "http://schemas.openxmlformats.org/officeDocument/2006/relationships"
        Dim officeDocumentRelationshipType As String = "http://schemas.openxmlformats.org/officeDocument/2006/relationships/officeDocument"
        Dim worksheetRelationshipType As String = "http://schemas.openxmlformats.org/officeDocument/2006/relationships/worksheet"

        Dim newDoc As Package
        Dim relationshipToPart As PackageRelationship

        Dim partUri As Uri
        Dim workbookPart As PackagePart
        Dim worksheetPart As PackagePart

        ' These ids tie the two halves together: the sheet ids are written into each sheet
        ' element's id attribute and then reused when the workbook part's relationships are
        ' created. If they differ, a sheet entry points at no part.
        Dim workbookRelationshipId As String = "myBook"
        Dim sheet1RelationshipId As String = "mySheet1"
        Dim sheet2RelationshipId As String = "mySheet2"

        newDoc = Package.Open(filepath, FileMode.Create, FileAccess.ReadWrite)

        'workbook.xml
        Dim workbook As New XmlDocument
        Dim workbookElement = workbook.CreateElement("workbook", docNamespace)
        Dim sheetsElement = workbook.CreateElement("sheets", docNamespace)
        Dim sheetElement = workbook.CreateElement("sheet", docNamespace)

        sheetElement.Attributes.Append(workbook.CreateAttribute("name"))
        sheetElement.Attributes("name").Value = "Sheet1"
        sheetElement.Attributes.Append(workbook.CreateAttribute("sheetId"))
        sheetElement.Attributes("sheetId").Value = "1"
        ' Created in the relationships namespace, this becomes the r:id that is resolved through
        ' the workbook part's own relationships, not the package-level ones.
        sheetElement.Attributes.Append(workbook.CreateAttribute("id", packageRelationshipsNamespace))
        sheetElement.Attributes("id").Value = sheet1RelationshipId

        sheetsElement.AppendChild(sheetElement)

        sheetElement = workbook.CreateElement("sheet", docNamespace)

        sheetElement.Attributes.Append(workbook.CreateAttribute("name"))
        sheetElement.Attributes("name").Value = "Sheet2"
        sheetElement.Attributes.Append(workbook.CreateAttribute("sheetId"))
        sheetElement.Attributes("sheetId").Value = "2"
        sheetElement.Attributes.Append(workbook.CreateAttribute("id", packageRelationshipsNamespace))
        sheetElement.Attributes("id").Value = sheet2RelationshipId
        sheetsElement.AppendChild(sheetElement)

        workbookElement.AppendChild(sheetsElement)
        workbook.AppendChild(workbookElement)
        ' Part URIs are package-rooted paths, and CreatePart fails if a part with the same URI
        ' already exists in the package.
        partUri = New Uri("/xl/workbook.xml", UriKind.RelativeOrAbsolute)
        workbookPart = newDoc.CreatePart(partUri, contentTypeWorkbook)
        Dim writer As New StreamWriter(workbookPart.GetStream(FileMode.Create, FileAccess.Write))

        workbook.Save(writer)
        ' Closing the writer flushes the XML into the part stream before the next part is written.
        writer.Close()
        ' The package-level relationship of the officeDocument type marks the workbook as the
        ' package's main part.
        relationshipToPart = newDoc.CreateRelationship(partUri, TargetMode.Internal, officeDocumentRelationshipType, workbookRelationshipId)

        'sheet1.xml
        Dim sheet1 As New XmlDocument
        Dim worksheetSheet1Element = sheet1.CreateElement("worksheet", docNamespace)
        Dim sheetDataElementSheet1 = sheet1.CreateElement("sheetData", docNamespace)

        worksheetSheet1Element.AppendChild(sheetDataElementSheet1)
        sheet1.AppendChild(worksheetSheet1Element)

        partUri = New Uri("/xl/worksheets/sheet1.xml", UriKind.Relative)
        worksheetPart = newDoc.CreatePart(partUri, contentTypeWorksheet)
        writer = New StreamWriter(worksheetPart.GetStream(FileMode.Create, FileAccess.Write))

        sheet1.Save(writer)
        writer.Close()


        'sheet2.xml
        Dim ns As XNamespace = docNamespace
        ' Each cell uses t="inlineStr" and carries its text in is/t, so no shared strings part is
        ' needed. Row r="2" with cell r="B2" places the first text at column B, row 2.
        Dim sheet2 As New XDocument( _
            New XElement(ns + "worksheet", _
                New XElement(ns + "sheetData", _
                    New XElement(ns + "row", New XAttribute("r", "2"), _
                        New XElement(ns + "c", New XAttribute("r", "B2"), New XAttribute("t", "inlineStr"), _
                            New XElement(ns + "is", _
                                New XElement(ns + "t", "Sample Text") _
                            ) _
                        ) _
                    ), _
                    New XElement(ns + "row", New XAttribute("r", "3"), _
                        New XElement(ns + "c", New XAttribute("r", "B3"), New XAttribute("t", "inlineStr"), _
                            New XElement(ns + "is", _
                                New XElement(ns + "t", "Another Sample Text") _
                            ) _
                        ) _
                    ) _
                ) _
            ) _
        )
        partUri = New Uri("/xl/worksheets/sheet2.xml", UriKind.Relative)
        worksheetPart = newDoc.CreatePart(partUri, contentTypeWorksheet)
        writer = New StreamWriter(worksheetPart.GetStream(FileMode.Create, FileAccess.Write))

        sheet2.Save(writer)
        writer.Close()

        ' Create relationships to the worksheets 
        partUri = New Uri("worksheets/sheet1.xml", UriKind.RelativeOrAbsolute)
        relationshipToPart = workbookPart.CreateRelationship(partUri, TargetMode.Internal, worksheetRelationshipType, sheet1RelationshipId)

        partUri = New Uri("worksheets/sheet2.xml", UriKind.RelativeOrAbsolute)
        relationshipToPart = workbookPart.CreateRelationship(partUri, TargetMode.Internal, worksheetRelationshipType, sheet2RelationshipId)

        ' Closing the package writes the relationship parts and content types to the file. Until
        ' this call, the file is incomplete.
        newDoc.Close()

    End Sub
End Class
