Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Xml.Linq

Public Class linkToXmlTests

    Private Shared ReadOnly ep As XNamespace = "urn:ep:dev2007:workshops:linq"

    <Theory>
    <InlineData("btnByElements")>
    <InlineData("btnByHierarchy")>
    <InlineData("btnByTags")>
    Public Sub ErstellenUndSelectLevelOne_LiefertDenWorkshopDerStufeEins(knopf As String)
        Dim c = LaufwerkC()
        Dim form As New linkToXml.Form1()

        ' The button is found by name. Each of the three ends in a Win32Exception after writing
        ' workshopsLinq.xml.
        Assert.IsType(Of Win32Exception)(Klicke(form, CType(form.Controls(knopf), Button)))
        Dim workshops = XDocument.Load(Path.Combine(c, "workshopsLinq.xml")).Root.Elements(ep + "workshop")
        ' Two workshops are written, with levels 1 and 2.
        Assert.Equal({"1", "2"}, workshops.Select(Function(w) w.Attribute(ep + "level").Value))
        Assert.IsType(Of Win32Exception)(Klicke(form, form.btnSelectLevelOne))
        form.Close()

        ' Only the level-1 workshop reaches the filtered file.
        Dim stufeEins = XDocument.Load(Path.Combine(c, "workshopsLinqLevel1.xml")).Root.Elements(ep + "workshop")
        Assert.Equal({"XML 1"}, stufeEins.Select(Function(w) w.Element(ep + "thema").Value))
    End Sub

    <Fact>
    Public Sub SelectLevelOne_OhneErstelltesDokument_WirftFileNotFound()
        ' The fresh folder has no workshopsLinq.xml, so the selection cannot find its input.
        LaufwerkC()
        Using form As New linkToXml.Form1()
            Assert.IsType(Of FileNotFoundException)(Klicke(form, form.btnSelectLevelOne))
        End Using
    End Sub

    <Fact>
    Public Sub TransformToSpreadsheetML_SchreibtJedenWorkshopAlsZeile()
        Dim c = LaufwerkC()
        Dim form As New linkToXml.Form1()

        Assert.IsType(Of Win32Exception)(Klicke(form, form.btnTransform))
        form.Close()

        Dim ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
        Dim tabelle = XDocument.Load(Path.Combine(c, "data.xml")).Descendants(ss + "Table").Single()
        ' ExpandedRowCount 4 counts the header row plus three workshops.
        Assert.Equal("4", tabelle.Attribute(ss + "ExpandedRowCount").Value)
        ' Each row is joined from its Data values with "|".
        Dim zeilen = tabelle.Elements(ss + "Row").Select(Function(r) String.Join("|", r.Descendants(ss + "Data").Select(Function(d) d.Value)))
        Assert.Equal({"Level|Tag|Thema|Trainer|Uhrzeit", "1|Montag|XML-Grundlagen|Max|09:00", "2|Dienstag|LINQ to XML|Moritz|11:00", "3|Mittwoch|SpreadsheetML|Max|14:00"}, zeilen)

        ' Excel (excel.exe c:\data.xml) opens the file as a workbook.
        Dim blatt = New Microsoft.Office.Interop.Excel.Application().Workbooks.Open(Path.Combine(c, "data.xml")).Worksheets(1)
        ' A1 holds the first header and B4 the last row's day.
        Assert.Equal({"Level", "Mittwoch"}, {blatt.Range("A1").Value, blatt.Range("B4").Value})
    End Sub

End Class
