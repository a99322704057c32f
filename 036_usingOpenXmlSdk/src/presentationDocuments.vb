' Builds a minimal PowerPoint package from scratch with the Open XML SDK when a button is clicked,
' then opens it in PowerPoint. The handler first creates the package parts and their
' relationships: presentation, slide, slide master, theme and slide layout. It then builds each
' part's XML with VB XML literals and writes the UTF-8 bytes into the part streams. The
' relationship ids chosen while adding parts must match the r:id values inside the XML. Closing
' the package in the Finally block comes before launching PowerPoint on the finished file.
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports System.IO
Imports System.Text
''' <summary>
''' Form class whose only shown member is the button handler that writes the sample presentation.
''' </summary>
Public Class presentationDocuments

    ''' <summary>
    ''' Writes c:\pres.pptx, overwriting the package there, and runs powerpnt.exe with that path
    ''' only if every step before it succeeded, because an exception skips the launch after Finally
    ''' runs.
    ''' </summary>
    Private Sub btnSimplest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSimplest.Click
        
        Dim pptxPackage As PresentationDocument

        ' The Try starts after Create, so a failure to create the file has no package to close.
        pptxPackage = PresentationDocument.Create("c:\pres.pptx", PresentationDocumentType.Presentation)
        ' Everything after Create sits in Try so the package is closed even when a later step,
        ' such as loading the theme file, throws.
        Try

        ' needs a presentation part
        Dim ppPart As PresentationPart = pptxPackage.AddPresentationPart

        ' needs at least one slide part, related to the presentation part
        Dim slidePart As SlidePart = ppPart.AddNewPart(Of SlidePart)("rId1")
        ' needs a slide master part
        Dim slideMaster1Part As SlideMasterPart = _
            ppPart.AddNewPart(Of SlideMasterPart)("rId2")
        ' add a theme part
        Dim slideThemePart As ThemePart = _
            ppPart.AddNewPart(Of ThemePart)("rId3")
        ' and the lowest level parts
        Dim slideLayoutPart As SlideLayoutPart = _
            slidePart.AddNewPart(Of SlideLayoutPart)("rId4")
        ' Relates the layout back to the master, so the layout part has a relationship to the
        ' master part.
        slideLayoutPart.AddPart(slideMaster1Part)
        ' and the infamous master layout part
        Dim slideMasterLayout1Part As SlideLayoutPart = _
            slideMaster1Part.AddPart(slideLayoutPart)
        ' The id the master uses for its layout is read back here, not fixed in advance, and is
        ' written into the master's sldLayoutIdLst below.
        Dim relid = slideMaster1Part.GetIdOfPart(slideMasterLayout1Part)
        ' Relates the theme to the master as well as to the presentation part.
        slideMaster1Part.AddPart(slideThemePart)
            
        ' Empty group shape tree with zeroed offsets and extents, used as the slide's content.
        Dim spTree As XElement = _
            <p:spTree xmlns:a="http://schemas.openxmlformats.org/drawingml/2006/main"
              xmlns:p="http://schemas.openxmlformats.org/presentationml/2006/main">
                <p:nvGrpSpPr>
                    <p:cNvPr id="1" name=""/>
                    <p:cNvGrpSpPr/>
                    <p:nvPr/>
                </p:nvGrpSpPr>
                <p:grpSpPr>
                    <a:xfrm>
                        <a:off x="0" y="0"/>
                        <a:ext cx="0" cy="0"/>
                        <a:chOff x="0" y="0"/>
                        <a:chExt cx="0" cy="0"/>
                    </a:xfrm>
                </p:grpSpPr>
            </p:spTree>

        Dim aShape = _
            <p:sp xmlns:a="http://schemas.openxmlformats.org/drawingml/2006/main"
          xmlns:p="http://schemas.openxmlformats.org/presentationml/2006/main">
                <p:nvSpPr>
                    <p:cNvPr id="2" name="myRectangle"/>
                    <p:cNvSpPr/>
                    <p:nvPr/>
                </p:nvSpPr>
                <p:spPr>
                    <a:xfrm>
                        <a:off x="1000100" y="714356"/>
                        <a:ext cx="1643074" cy="785818"/>
                    </a:xfrm>
                    <a:prstGeom prst="rect">
                        <a:avLst/>
                    </a:prstGeom>
                </p:spPr>
                <p:style>
                    <a:lnRef idx="2">
                        <a:schemeClr val="accent1">
                            <a:shade val="50000"/>
                        </a:schemeClr>
                    </a:lnRef>
                    <a:fillRef idx="1">
                        <a:schemeClr val="dk2"/>
                    </a:fillRef>
                    <a:effectRef idx="0">
                        <a:schemeClr val="accent1"/>
                    </a:effectRef>
                    <a:fontRef idx="minor">
                        <a:schemeClr val="lt1"/>
                    </a:fontRef>
                </p:style>
                <p:txBody>
                    <a:bodyPr/>
                    <a:p>
                        <a:pPr algn="ctr"/>
                        <a:r>
                            <a:t>Etwas Text</a:t>
                        </a:r>
                    </a:p>
                </p:txBody>
            </p:sp>
        ' Shape tree holding one body placeholder (type body, idx 1), shared by both the master
        ' and the layout.
        Dim spTreeWithPlaceholder As XElement = _
            <p:spTree xmlns:a="http://schemas.openxmlformats.org/drawingml/2006/main"
              xmlns:p="http://schemas.openxmlformats.org/presentationml/2006/main">
                <p:nvGrpSpPr>
                    <p:cNvPr id="1" name=""/>
                    <p:cNvGrpSpPr/>
                    <p:nvPr/>
                </p:nvGrpSpPr>
                <p:grpSpPr>
                    <a:xfrm>
                        <a:off x="0" y="0"/>
                        <a:ext cx="0" cy="0"/>
                        <a:chOff x="0" y="0"/>
                        <a:chExt cx="0" cy="0"/>
                    </a:xfrm>
                </p:grpSpPr>
                <!-- <%= aShape %>-->
                <p:sp>
                    <p:nvSpPr>
                        <p:cNvPr id="1" name="aha"/>
                        <p:cNvSpPr/>
                        <p:nvPr>
                            <p:ph type="body" idx="1"/>
                        </p:nvPr>
                    </p:nvSpPr>
                    <p:spPr/>
                </p:sp>
            </p:spTree>
        ' Slide XML; the spTree element is embedded through the expression hole.
        Dim newDoc = _
            <p:sld xmlns:a="http://schemas.openxmlformats.org/drawingml/2006/main"
              xmlns:p="http://schemas.openxmlformats.org/presentationml/2006/main">
                <p:cSld>
                    <%= spTree %>
                </p:cSld>
            </p:sld>
        ' Master XML; relid fills the r:id of its single layout entry, tying this XML to the
        ' relationship made above.
        Dim masterDoc = _
            <p:sldMaster xmlns:a="http://schemas.openxmlformats.org/drawingml/2006/main"
         xmlns:p="http://schemas.openxmlformats.org/presentationml/2006/main"
         xmlns:r="http://schemas.openxmlformats.org/officeDocument/2006/relationships">
                <p:cSld name="myMaster">
                    <%= spTreeWithPlaceholder %>
                </p:cSld>
                <p:clrMap bg1="lt1" tx1="dk1" bg2="lt2" tx2="dk2" accent1="accent1" accent2="accent2" accent3="accent3" accent4="accent4" accent5="accent5" accent6="accent6" hlink="hlink" folHlink="folHlink"/>
                <p:sldLayoutIdLst>
                    <p:sldLayoutId id="2147483649" r:id=<%= relid %>/>
                </p:sldLayoutIdLst>
            </p:sldMaster>
        ' Layout XML with the same placeholder tree as the master.
        Dim layoutDoc = _
            <p:sldLayout xmlns:a="http://schemas.openxmlformats.org/drawingml/2006/main"
         xmlns:r="http://schemas.openxmlformats.org/officeDocument/2006/relationships"
         xmlns:p="http://schemas.openxmlformats.org/presentationml/2006/main" preserve="1">
                <p:cSld name="Empty Slide">
                    <%= spTreeWithPlaceholder %>
                </p:cSld>
            </p:sldLayout>

        ' Relative path, resolved against the process's current directory; if the file is missing,
        ' Load throws and only the Finally block runs.
        Dim themeDoc = _
          XDocument.Load("docs\myTheme.xml")

        ' The r:id values rId2 and rId1 must equal the ids passed to AddNewPart for the master and
        ' the slide. sldSz is in EMUs, 914400 per inch, so 9144000 by 6858000 is a 10 by 7.5 inch
        ' slide.
        Dim presentationDoc = _
          <p:presentation xmlns:a="http://schemas.openxmlformats.org/drawingml/2006/main"
          xmlns:r="http://schemas.openxmlformats.org/officeDocument/2006/relationships"
          xmlns:p="http://schemas.openxmlformats.org/presentationml/2006/main" saveSubsetFonts="1">
              <p:sldMasterIdLst>
                  <p:sldMasterId id="2147483648" r:id="rId2"/>
              </p:sldMasterIdLst>
              <p:sldIdLst>
                  <p:sldId id="256" r:id="rId1"/>
              </p:sldIdLst>
              <p:sldSz cx="9144000" cy="6858000"/>
              <p:notesSz cx="6858000" cy="9144000"/>
          </p:presentation>

        ' done creating the XML structure 

        Dim encoding As New UTF8Encoding
        ' Each part is filled the same way: get its stream, turn the XML string into UTF-8 bytes,
        ' and write all of them from offset 0.
        Dim slidePartStream As Stream = ppPart.GetStream()
        ' ToString serializes the element without an XML declaration.
        Dim xmlBytes As Byte() = encoding.GetBytes(presentationDoc.ToString)
        slidePartStream.Write(xmlBytes, 0, xmlBytes.Length)

        ' The variable is reused for each part's stream, and no stream is closed on its own before
        ' the package is closed.
        slidePartStream = slidePart.GetStream()
        xmlBytes = encoding.GetBytes(newDoc.ToString)
        slidePartStream.Write(xmlBytes, 0, xmlBytes.Length)

        slidePartStream = slideLayoutPart.GetStream()
        xmlBytes = encoding.GetBytes(layoutDoc.ToString)
        slidePartStream.Write(xmlBytes, 0, xmlBytes.Length)

        slidePartStream = slideMaster1Part.GetStream()
        xmlBytes = encoding.GetBytes(masterDoc.ToString)
        slidePartStream.Write(xmlBytes, 0, xmlBytes.Length)

        slidePartStream = slideThemePart.GetStream()
        ' The theme is copied as loaded, so its content must already be a valid theme part.
        xmlBytes = encoding.GetBytes(themeDoc.ToString)
        slidePartStream.Write(xmlBytes, 0, xmlBytes.Length)

        Finally
        ' Closing the package flushes the part streams and relationships to the file, so
        ' PowerPoint must not open it before this point.
        pptxPackage.Close()
        End Try
        ' Needs powerpnt.exe to be found by the system, and runs only when no exception came from
        ' the Try block.
        Process.Start("powerpnt.exe", "c:\pres.pptx")
    End Sub
End Class
