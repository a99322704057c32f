' Stand-in for Microsoft.Office.Interop.Excel: XML Spreadsheet 2003, the XML form of cells that
' Range.Value(xlRangeValueXMLSpreadsheet) and SaveAs(xlXMLSpreadsheet) write and OpenXML reads.
Imports System.Globalization
Imports System.Xml.Linq
Imports NPOI.XSSF.UserModel

Friend Module Tabelle2003
    ReadOnly Ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
    ReadOnly Datum As String = "yyyy-MM-dd\THH:mm:ss.fff"

    ''' <summary>A workbook document with a worksheet for each range, holding its cells.</summary>
    Function Schreiben(bereiche As IEnumerable(Of Range)) As String
        ' With ss declared before the default namespace, elements take the default and attributes ss:.
        Dim mappe As New XElement(Ss + "Workbook", New XAttribute(XNamespace.Xmlns + "ss", Ss.NamespaceName),
                                  New XAttribute(XNamespace.Xmlns + "o", "urn:schemas-microsoft-com:office:office"),
                                  New XAttribute(XNamespace.Xmlns + "x", "urn:schemas-microsoft-com:office:excel"),
                                  New XAttribute(XNamespace.Xmlns + "html", "http://www.w3.org/TR/REC-html40"),
                                  New XAttribute("xmlns", Ss.NamespaceName))
        For Each bereich In bereiche
            Dim tabelle As New XElement(Ss + "Table")
            For z = bereich.Zeile1 To bereich.Zeile2
                Dim zeile As New XElement(Ss + "Row", New XAttribute(Ss + "Index", z - bereich.Zeile1 + 1))
                For s = bereich.Spalte1 To bereich.Spalte2
                    Dim wert = New Range(bereich.Worksheet, z, s, z, s).Value
                    If wert Is Nothing Then Continue For
                    ' Formulas and styles are not written, only each cell's computed value, unlike
                    ' Excel's XML Spreadsheet, which keeps ss:Formula and a Styles section.
                    Dim typ = If(TypeOf wert Is Double, "Number", If(TypeOf wert Is Boolean, "Boolean", If(TypeOf wert Is Date, "DateTime", "String")))
                    Dim text = If(TypeOf wert Is Double, CDbl(wert).ToString("R", CultureInfo.InvariantCulture),
                               If(TypeOf wert Is Boolean, If(CBool(wert), "1", "0"),
                               If(TypeOf wert Is Date, CDate(wert).ToString(Datum, CultureInfo.InvariantCulture), CStr(wert))))
                    zeile.Add(New XElement(Ss + "Cell", New XAttribute(Ss + "Index", s - bereich.Spalte1 + 1),
                                           New XElement(Ss + "Data", New XAttribute(Ss + "Type", typ), text)))
                Next
                If zeile.HasElements Then tabelle.Add(zeile)
            Next
            mappe.Add(New XElement(Ss + "Worksheet", New XAttribute(Ss + "Name", bereich.Worksheet.Name), tabelle))
        Next
        Return "<?xml version=""1.0""?>" & vbCrLf & "<?mso-application progid=""Excel.Sheet""?>" & vbCrLf & mappe.ToString()
    End Function

    Function IstTabelle(dokument As XDocument) As Boolean
        Return dokument.Root.Name = Ss + "Workbook"
    End Function

    ''' <summary>A new workbook with the document's worksheets and cells.</summary>
    Function Lesen(app As Application, dokument As XDocument) As Workbook
        Dim npoi As New XSSFWorkbook()
        For Each blatt In dokument.Root.Elements(Ss + "Worksheet")
            Dim sheet = npoi.CreateSheet(blatt.Attribute(Ss + "Name").Value)
            Dim z = -1
            For Each zeile In blatt.Elements(Ss + "Table").Elements(Ss + "Row")
                z = If(zeile.Attribute(Ss + "Index") Is Nothing, z + 1, CInt(zeile.Attribute(Ss + "Index").Value) - 1)
                Dim reihe = sheet.CreateRow(z)
                Dim s = -1
                For Each zelle In zeile.Elements(Ss + "Cell")
                    s = If(zelle.Attribute(Ss + "Index") Is Nothing, s + 1, CInt(zelle.Attribute(Ss + "Index").Value) - 1)
                    Dim daten = zelle.Element(Ss + "Data")
                    If daten Is Nothing Then Continue For
                    Dim c = reihe.CreateCell(s)
                    Select Case daten.Attribute(Ss + "Type")?.Value
                        Case "Number" : c.SetCellValue(Double.Parse(daten.Value, CultureInfo.InvariantCulture))
                        Case "Boolean" : c.SetCellValue(daten.Value = "1")
                        ' The date goes in as a plain number without a date format, so the cell
                        ' shows a serial number, and an ss:Formula attribute is not read, unlike
                        ' Excel.
                        Case "DateTime" : c.SetCellValue(Date.Parse(daten.Value, CultureInfo.InvariantCulture))
                        Case Else : c.SetCellValue(daten.Value)
                    End Select
                Next
            Next
        Next
        If npoi.NumberOfSheets = 0 Then npoi.CreateSheet("Tabelle1")
        Return New Workbook(app, npoi, Nothing)
    End Function
End Module
