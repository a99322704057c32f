' Builds one small XML list of two workshops and then reads, filters and reshapes it. Three create
' buttons each produce the same document, with elements and an ep:level attribute in the ep
' namespace, save it to c:\workshopsLinq.xml and open it in the browser. The Select level one
' button reads that file back, so one of the create buttons must run first. The Transform button
' works from an embedded resource instead and turns each workshop into a row of a spreadsheet XML
' workbook. The file-level Imports decide which namespace the names in the XML literals and axis
' properties belong to.
Imports System.Xml
Imports System.Xml.Linq
Imports <xmlns="urn:schemas-microsoft-com:office:spreadsheet">
Imports <xmlns:ep="urn:ep:dev2007:workshops:linq">

Public Class Form1

    Private Sub btnByElements_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnByElements.Click
        Dim trainer As String = "Max"
        ' Converting the string gives an XNamespace, and ep + "name" builds names in that
        ' namespace, the level attributes too, as "Select level one" reads ep:level.
        Dim ep As XNamespace = "urn:ep:dev2007:workshops:linq"
        ' The XAttribute constructor writes the integer in its XML string form, "1" or "2". That
        ' text is what btnSelectLevelOne_Click compares against.
        Dim attLevel1 As XAttribute = New XAttribute(ep + "level", 1)
        Dim attLevel2 As XAttribute = New XAttribute(ep + "level", 2)
        ' The root holds two workshop elements. Each has a level attribute and tag, thema, trainer
        ' and uhrzeit children, in that order, and both share the same trainer variable.
        Dim xdoc As New XDocument(
                New XElement(ep + "workshops",
                    New XElement(ep + "workshop",
                        attLevel1,
                        New XElement(ep + "tag", "heute"),
                        New XElement(ep + "thema", "XML 1"),
                        New XElement(ep + "trainer", trainer),
                        New XElement(ep + "uhrzeit", "11:00")),
                    New XElement(ep + "workshop",
                        attLevel2,
                        New XElement(ep + "tag", "heute"),
                        New XElement(ep + "thema", "XML 2"),
                        New XElement(ep + "trainer", trainer),
                        New XElement(ep + "uhrzeit", "15:00"))
                )
            )
        ' All three create buttons write this same path. Whichever ran last decides what
        ' btnSelectLevelOne_Click reads, and an existing file is overwritten.
        xdoc.Save("c:\workshopsLinq.xml")
        ' Process.Start returns as soon as the browser is launched. It does not wait for the file
        ' to be viewed.
        Diagnostics.Process.Start("iexplore.exe", "c:\workshopsLinq.xml")
    End Sub

    ''' <summary>
    ''' Yields the same tree and file as btnByElements_Click. The only difference is that each level
    ''' attribute is created inline inside its workshop instead of beforehand.
    ''' </summary>
    Private Sub btnByHierarchy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnByHierarchy.Click
        Dim trainer As String = "Max"
        Dim ep As XNamespace = "urn:ep:dev2007:workshops:linq"
        Dim xdoc As New XDocument(
                New XElement(ep + "workshops",
                    New XElement(ep + "workshop",
                        New XAttribute(ep + "level", 1),
                        New XElement(ep + "tag", "heute"),
                        New XElement(ep + "thema", "XML 1"),
                        New XElement(ep + "trainer", trainer),
                        New XElement(ep + "uhrzeit", "11:00")),
                    New XElement(ep + "workshop",
                        New XAttribute(ep + "level", 2),
                        New XElement(ep + "tag", "heute"),
                        New XElement(ep + "thema", "XML 2"),
                        New XElement(ep + "trainer", trainer),
                        New XElement(ep + "uhrzeit", "15:00"))
                )
            )
        xdoc.Save("c:\workshopsLinq.xml")
        Diagnostics.Process.Start("iexplore.exe", "c:\workshopsLinq.xml")
    End Sub

    Private Sub btnByTags_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnByTags.Click
        ' The ep prefix comes from the file-level Imports, so the saved file declares it. As with
        ' the other two create buttons, level here is the namespaced ep:level.
        Dim doc As XDocument = <?xml version="1.0"?>
                               <ep:workshops>
                                   <ep:workshop ep:level="1">
                                       <ep:tag>heute</ep:tag>
                                       <ep:thema>XML 1</ep:thema>
                                       <ep:trainer>Max</ep:trainer>
                                       <ep:uhrzeit>11:00</ep:uhrzeit>
                                   </ep:workshop>
                                   <ep:workshop ep:level="2">
                                       <ep:tag>heute</ep:tag>
                                       <ep:thema>XML 2</ep:thema>
                                       <ep:trainer>Max</ep:trainer>
                                       <ep:uhrzeit>15:00</ep:uhrzeit>
                                   </ep:workshop>
                               </ep:workshops>
        ' Saves to the same path as the other two create buttons, so any of the three can feed
        ' btnSelectLevelOne_Click.
        doc.Save("c:\workshopsLinq.xml")
        Diagnostics.Process.Start("iexplore.exe", "c:\workshopsLinq.xml")
    End Sub

    ''' <summary>
    ''' Depends on c:\workshopsLinq.xml already existing, so one of the create buttons has to have
    ''' run. Loading fails when the file is absent.
    ''' </summary>
    Private Sub btnSelectLevelOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectLevelOne.Click
        Dim wsReader As New XmlTextReader("c:\workshopsLinq.xml")
        ' With no resolver, external references such as a DTD are not fetched while the file is
        ' read.
        wsReader.XmlResolver = Nothing
        Dim wsDoc As XDocument = XDocument.Load(wsReader)
        ' The whole tree is in memory after Load, so the reader can be closed here. This releases
        ' the file so a create button can overwrite it later.
        wsReader.Close()
        ' The ... descendant axis finds ep:workshop elements at any depth. ws.@ep:level gives the
        ' attribute text, or Nothing when the attribute is missing, and Nothing never equals "1",
        ' so such workshops are dropped. With the two saved workshops, only the 11:00 one with
        ' level "1" ends up under the new root.
        Dim level_1 As XElement = <ep:workshops>
                                      <%= From ws In wsDoc...<ep:workshop>
                                          Where ws.@ep:level = "1"
                                          Select ws %>
                                  </ep:workshops>
        ' ToString writes the element without an XML declaration. False replaces any earlier
        ' content of the file instead of appending to it.
        My.Computer.FileSystem.WriteAllText("c:\workshopsLinqLevel1.xml", level_1.ToString, False)
        Diagnostics.Process.Start("iexplore.exe", "c:\workshopsLinqLevel1.xml")
    End Sub

    Private Sub btnTransform_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransform.Click
        ' The resource is parsed from a string, so no file is needed. Its root must be
        ' ep:workshops, or the queries below match nothing and the sheet gets only its heading
        ' row.
        Dim doc As XDocument = XDocument.Load(XmlReader.Create(New System.IO.StringReader(My.Resources.workshopsWithNamespace.ToString)))
        ' The query is deferred and runs when rows is embedded into the workbook below. Each
        ' workshop becomes one Row whose five cells follow the heading order: level, tag, thema,
        ' trainer, uhrzeit. The level cell is typed Number and the rest String. If a child element
        ' is missing, .Value yields Nothing and that Data element stays empty.
        Dim rows = From workshop In doc.<ep:workshops>.<ep:workshop>
                   Select <Row xmlns:ss="urn:schemas-microsoft-com:office:spreadsheet">
                              <Cell>
                                  <Data ss:Type="Number"><%= workshop.@ep:level %></Data>
                              </Cell>
                              <Cell>
                                  <Data ss:Type="String"><%= workshop.<ep:tag>.Value %></Data>
                              </Cell>
                              <Cell>
                                  <Data ss:Type="String"><%= workshop.<ep:thema>.Value %></Data>
                              </Cell>
                              <Cell>
                                  <Data ss:Type="String"><%= workshop.<ep:trainer>.Value %></Data>
                              </Cell>
                              <Cell>
                                  <Data ss:Type="String"><%= workshop.<ep:uhrzeit>.Value %></Data>
                              </Cell>
                          </Row> 'catch the rows in XElement-collection result
        ' The processing instruction marks the file as a spreadsheet workbook. ExpandedRowCount is
        ' the workshop count plus one for the heading row, so two workshops give 3, and
        ' ExpandedColumnCount 5 matches the five cells per row. Both counts come from the same doc
        ' query that builds rows, so they agree with the rows actually emitted. The heading row
        ' uses the myHeading style defined in Styles, which adds bold to the default font.
        Dim book As XDocument = <?xml version="1.0"?>
                                <?mso-application progid="Excel.Sheet"?>
                                <Workbook xmlns="urn:schemas-microsoft-com:office:spreadsheet"
                                    xmlns:o="urn:schemas-microsoft-com:office:office"
                                    xmlns:x="urn:schemas-microsoft-com:office:excel"
                                    xmlns:html="http://www.w3.org/TR/REC-html40"
                                    xmlns:ss="urn:schemas-microsoft-com:office:spreadsheet">
                                    <!-- <DocumentProperties xmlns="urn:schemas-microsoft-com:office:office">
                                   <Author>Dr. Bririfen Solmelix</Author>
                                   <LastAuthor>Dr. Bririfen Solmelix</LastAuthor>
                                   <Created><%= Now %></Created>
                                   <Company>Entwicklung - Beratung - Training</Company>
                                   <Version>12.00</Version>
                               </DocumentProperties>
                               <ExcelWorkbook xmlns="urn:schemas-microsoft-com:office:excel">
                                   <WindowHeight>10170</WindowHeight>
                                   <WindowWidth>21135</WindowWidth>
                                   <WindowTopX>240</WindowTopX>
                                   <WindowTopY>15</WindowTopY>
                                   <ProtectStructure>False</ProtectStructure>
                                   <ProtectWindows>False</ProtectWindows>
                               </ExcelWorkbook>-->
                                    <Styles>
                                        <Style ss:ID="Default" ss:Name="Normal">
                                            <Alignment ss:Vertical="Bottom"/>
                                            <Borders/>
                                            <Font ss:FontName="Calibri" x:Family="Swiss" ss:Size="11" ss:Color="#000000"/>
                                            <Interior/>
                                            <NumberFormat/>
                                            <Protection/>
                                        </Style>
                                        <Style ss:ID="myHeading">
                                            <Font ss:FontName="Calibri" x:Family="Swiss" ss:Size="11" ss:Color="#000000" ss:Bold="1"/>
                                        </Style>
                                    </Styles>
                                    <Worksheet ss:Name="Unsere Workshops">
                                        <Table ss:ExpandedColumnCount="5" ss:ExpandedRowCount=<%= doc.<ep:workshops>.<ep:workshop>.Count + 1 %> ss:DefaultRowHeight="15">
                                            <Row ss:StyleID="myHeading">
                                                <Cell>
                                                    <Data ss:Type="String">Level</Data>
                                                </Cell>
                                                <Cell>
                                                    <Data ss:Type="String">Tag</Data>
                                                </Cell>
                                                <Cell>
                                                    <Data ss:Type="String">Thema</Data>
                                                </Cell>
                                                <Cell>
                                                    <Data ss:Type="String">Trainer</Data>
                                                </Cell>
                                                <Cell>
                                                    <Data ss:Type="String">Uhrzeit</Data>
                                                </Cell>
                                            </Row>
                                            <%= rows %>
                                        </Table>
                                        <!--<WorksheetOptions xmlns="urn:schemas-microsoft-com:office:excel">
                                       <PageSetup>
                                           <Header x:Margin="0.3"/>
                                           <Footer x:Margin="0.3"/>
                                           <PageMargins x:Bottom="0.78740157499999996" x:Left="0.7" x:Right="0.7"
                                               x:Top="0.78740157499999996"/>
                                       </PageSetup>
                                       <Unsynced/>
                                       <Print>
                                           <ValidPrinterInfo/>
                                           <PaperSizeIndex>9</PaperSizeIndex>
                                           <HorizontalResolution>300</HorizontalResolution>
                                           <VerticalResolution>300</VerticalResolution>
                                       </Print>
                                       <Selected/>
                                       <ProtectObjects>False</ProtectObjects>
                                       <ProtectScenarios>False</ProtectScenarios>
                                   </WorksheetOptions>-->
                                    </Worksheet>
                                </Workbook>
        ' Writes the workbook with its declaration and processing instruction to a fixed path,
        ' overwriting any earlier run's output.
        book.Save("C:\data.xml")
        ' Hands the saved file to excel.exe as its argument and returns without waiting.
        Diagnostics.Process.Start("excel.exe", "C:\data.xml")
    End Sub

End Class
