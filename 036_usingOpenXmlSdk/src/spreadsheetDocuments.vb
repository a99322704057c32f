' Both creation handlers build an .xlsx package part by part with the Open XML SDK. They do not
' use the SDK's typed element classes: they write SpreadsheetML as VB XML literals, encoding each
' as UTF-8 bytes and writing it into the matching part stream. Parts are linked only by
' relationship ids, so the id given when a part is added must equal the r:id used in its parent's
' XML. The third handler opens an existing workbook and shows the raw XML of its shared string
' parts.
Imports System.Text
Imports System.Xml
Imports System.Xml.Linq
Imports DocumentFormat.OpenXml
Imports Dso = DocumentFormat.OpenXml
Imports System.IO
Imports Op = DocumentFormat.OpenXml.Packaging

Public Class spreadsheetDocuments
    ''' <summary>
    ''' Builds a one-sheet workbook where the first cell holds 2 and the second holds the formula
    ''' A1*3, which Excel shows as 6 once it calculates.
    ''' </summary>
    Private Sub btnCreateSimpleWb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateSimpleWb.Click
        Dim objSpreadsheetDocument As Op.SpreadsheetDocument = Op.SpreadsheetDocument.Create("c:\wb.xlsx", Dso.SpreadsheetDocumentType.Workbook)
        Dim objWkbkPart As Op.WorkbookPart = objSpreadsheetDocument.AddWorkbookPart
        ' The id "rId1" is what the sheet element in the workbook XML points to; changing one
        ' without the other leaves the sheet unresolved.
        Dim objWorksheetPart As Op.WorksheetPart = objWkbkPart.AddNewPart(Of Op.WorksheetPart)("rId1")
        Dim objDoc As XElement
        Dim xml = _
        <worksheet xmlns='http://schemas.openxmlformats.org/spreadsheetml/2006/main'>
            <sheetData>
                <row>
                    <c>
                        <v>2</v>
                    </c>
                    <c>
                        <f>A1*3</f>
                    </c>
                </row>
            </sheetData>
        </worksheet>
        objDoc = xml
        Dim s As Stream
        Dim sUtf8 As New UTF8Encoding
        s = objWorksheetPart.GetStream
        ' The XElement is serialised to text and encoded as UTF-8 before being written.
        Dim b() As Byte = sUtf8.GetBytes(objDoc.ToString)
        s.Write(b, 0, b.Length)

        xml = _
        <workbook xmlns="http://schemas.openxmlformats.org/spreadsheetml/2006/main" xmlns:r="http://schemas.openxmlformats.org/officeDocument/2006/relationships">
            <sheets>
                <sheet name="Testblatt" sheetId="1" r:id="rId1"/>
            </sheets>
        </workbook>

        objDoc = xml
        s = objWkbkPart.GetStream
        b = sUtf8.GetBytes(objDoc.ToString)
        s.Write(b, 0, b.Length)
        ' Closing saves the package, so Excel is started only after the file is complete.
        objSpreadsheetDocument.Close()
        Process.Start("excel.exe", "c:\wb.xlsx")
    End Sub


    Private Sub btnSharedStrings_Click(sender As Object, e As EventArgs) Handles btnSharedStrings.Click
        ' The file is opened in editable mode, though this handler only reads from it.
        Dim objSpreadsheetDocument = Op.SpreadsheetDocument.Open("docs\sharedStrings.xlsx", True)
        For Each objShStrPart In objSpreadsheetDocument.WorkbookPart.GetPartsOfType(Of Op.SharedStringTablePart)
            Dim objReader As New XmlTextReader(objShStrPart.GetStream)
            ' With no resolver, any external entities or DTDs referenced in the part are not
            ' fetched while loading.
            objReader.XmlResolver = Nothing
            Dim objXDoc As XDocument = XDocument.Load(objReader)
            MsgBox(objXDoc.ToString())
        Next
        objSpreadsheetDocument.Close()
    End Sub


    Private Sub btnWithTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWithTable.Click
        Dim objSpreadsheetDocument As Op.SpreadsheetDocument = Op.SpreadsheetDocument.Create("c:\wb.xlsx", Dso.SpreadsheetDocumentType.Workbook)
        Dim objWkbkPart As Op.WorkbookPart = objSpreadsheetDocument.AddWorkbookPart
        Dim objWorksheetPart As Op.WorksheetPart = objWkbkPart.AddNewPart(Of Op.WorksheetPart)("rId1")
        ' The table part is added under the worksheet part, so "rId2" is a relationship of the
        ' worksheet and must match the tablePart r:id below.
        Dim objTableDefPart As Op.TableDefinitionPart = objWorksheetPart.AddNewPart(Of Op.TableDefinitionPart)("rId2")
        Dim objDoc As XElement

        ' The range B2:C4 is two columns wide, matching the two tableColumns, whose names equal
        ' the header texts written in B2 and C2.
        Dim xml = _
            <table xmlns="http://schemas.openxmlformats.org/spreadsheetml/2006/main" id="1" name="myList" displayName="meineListe" ref="B2:C4">
                <tableColumns count="2">
                    <tableColumn id="1" name="Thema"></tableColumn>
                    <tableColumn id="2" name="Trainer"></tableColumn>
                </tableColumns>
                <tableStyleInfo name="TableStyleLight8" showFirstColumn="0" showLastColumn="0" showRowStripes="1" showColumnStripes="0"/>
            </table>

        objDoc = xml
        Dim s As Stream
        Dim sUtf8 As New UTF8Encoding
        s = objTableDefPart.GetStream
        Dim b() As Byte = sUtf8.GetBytes(objDoc.ToString)
        s.Write(b, 0, b.Length)

        ' Inline strings keep the header text inside the cells, so no shared string part is
        ' needed. The spans value 2:3 covers columns B to C.
        xml = _
        <worksheet xmlns='http://schemas.openxmlformats.org/spreadsheetml/2006/main' xmlns:r="http://schemas.openxmlformats.org/officeDocument/2006/relationships">
            <sheetData>
                <row r="2" spans="2:3">
                    <c r="B2" t="inlineStr">
                        <is>
                            <t>Thema</t>
                        </is>
                    </c>
                    <c r="C2" t="inlineStr">
                        <is>
                            <t>Trainer</t>
                        </is>
                    </c>
                </row>
            </sheetData>
            <tableParts count="1">
                <tablePart r:id="rId2" ></tablePart>
            </tableParts>
        </worksheet>
        objDoc = xml
        s = objWorksheetPart.GetStream
        b = sUtf8.GetBytes(objDoc.ToString)
        s.Write(b, 0, b.Length)

        ' The workbook XML is written last and points at the worksheet through rId1.
        xml = _
        <workbook xmlns="http://schemas.openxmlformats.org/spreadsheetml/2006/main" xmlns:r="http://schemas.openxmlformats.org/officeDocument/2006/relationships">
            <sheets>
                <sheet name="Test" sheetId="1" r:id="rId1"/>
            </sheets>
        </workbook>

        objDoc = xml
        s = objWkbkPart.GetStream
        b = sUtf8.GetBytes(objDoc.ToString)
        s.Write(b, 0, b.Length)
        objSpreadsheetDocument.Close()
        Process.Start("excel.exe", "c:\wb.xlsx")
    End Sub

End Class
