Imports System.IO
Imports System.Text
Imports System.Xml

Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging

Imports <xmlns:cp="http://schemas.openxmlformats.org/package/2006/metadata/core-properties">
Imports <xmlns:ep="urn:ep:dev2007:workshops:openXml">


''' <summary>
''' Form with one button per demo. The handlers use fixed file paths, and the relative ones (docs\,
''' pictures\) resolve against the process's current directory. Every handler except
''' btnGetProps_Click then starts winword.exe on the file it wrote or changed.
''' </summary>
Public Class wordprocessingDocuments

  ' this code only works with .docx and .docm documents
  Private Sub btnCreateWordDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateSimpleWordDoc.Click

    ' Using closes the package at End Using, so it is saved before Process.Start hands the file to
    ' Word.
    Using myDoc As WordprocessingDocument = WordprocessingDocument.Create("c:\test.docx", WordprocessingDocumentType.Document)

      ' As all document parts contain at least one main document part 
      ' we create the MainDocumentPart ( document.xml ) first
      Dim mainDocPart As MainDocumentPart = myDoc.AddMainDocumentPart()

      ' Create the document structure and add some text.
      Dim xmlDoc As XDocument = <?xml version="1.0" encoding="UTF-8" standalone="yes"?>
                                <w:document xmlns:w="http://schemas.openxmlformats.org/wordprocessingml/2006/main">
                                  <w:body>
                                    <w:p>
                                      <w:r>
                                        <w:t>Hallo, Welt!</w:t>
                                      </w:r>
                                    </w:p>
                                  </w:body>
                                </w:document>

      ' put it into the stream of the mainDocumentPart
      Dim partStream As Stream = mainDocPart.GetStream()
      ' XDocument.ToString() omits the XML declaration from the literal, and this encoder writes
      ' no byte order mark. The part therefore holds plain UTF-8 without a declaration, which XML
      ' parsers read as UTF-8 by default.
      Dim utf As UTF8Encoding = New UTF8Encoding()
      Dim stringArray() As Byte = utf.GetBytes(xmlDoc.ToString())
      partStream.Write(stringArray, 0, stringArray.Length)

    End Using

    ' and open the result
    Process.Start("winword.exe", "c:\test.docx")

  End Sub

  Private Sub btnGetProps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetProps.Click
    ' open a docX package 
    Using myDoc As WordprocessingDocument = WordprocessingDocument.Open("docs\testDokument.docx", True)
    ' The package must contain a core properties part, otherwise corePropsPart is Nothing and
    ' GetStream fails.
    Dim corePropsPart As CoreFilePropertiesPart = myDoc.CoreFilePropertiesPart

    Dim coreXmlDoc As New Xml.XmlDocument
    coreXmlDoc.Load(corePropsPart.GetStream())

    Dim nsMgr As New Xml.XmlNamespaceManager(coreXmlDoc.NameTable)
    ' XPath prefixes come only from this manager, not from the prefixes used in the file. Without
    ' the cp entry the query matches nothing.
    nsMgr.AddNamespace("cp", "http://schemas.openxmlformats.org/package/2006/metadata/core-properties")

    ' Selects only the direct children of the root element. The * also matches children in other
    ' namespaces, such as dc and dcterms.
    Dim props As XmlNodeList = coreXmlDoc.SelectNodes("cp:coreProperties/*", nsMgr)
    ' prop.Name includes the prefix (for example "dc:title"), while the second loop prints
    ' LocalName without it.
    For Each prop As Xml.XmlNode In props
      Console.WriteLine(prop.Name + " " + prop.InnerText)
    Next

    ' props2 is a non-generic IEnumerable, so the For Each below casts each item to XElement.
    Dim props2 As IEnumerable

    Dim xr As XmlReader = XmlReader.Create(corePropsPart.GetStream())
    Dim xdoc As XDocument = XDocument.Load(xr)

    ' The cp prefix comes from the Imports at the top of the file. Descendants returns all nested
    ' elements, which for the flat core properties is the same set the XPath query returns.
    props2 = From prop As XElement In xdoc.<cp:coreProperties>.Descendants


    For Each prop As XElement In props2
      Console.WriteLine(prop.Name.LocalName + " " + prop.Value)
    Next


    ' there must not be any changes in the document structure after End Using, which closes it
    End Using

  End Sub

  ''' <summary>
  ''' The explicit id "myId" becomes the relationship id of the header part, so GetIdOfPart below
  ''' returns "myId". The header part is written before the main part so that the id is known when
  ''' the body is built.
  ''' </summary>
  Private Sub btnHeader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHeader.Click

    'create a simple word document
    Dim myDoc As WordprocessingDocument = WordprocessingDocument.Create("c:\test.docx", WordprocessingDocumentType.Document)

    ' add the mainDocumentPart
    Dim mainDocPart As MainDocumentPart = myDoc.AddMainDocumentPart

    ' now create a HeaderPart
    Dim headerPart As HeaderPart = mainDocPart.AddNewPart(Of HeaderPart)("myId")

    ' create the content of the header
    Dim header As XElement = <w:hdr xmlns:w="http://schemas.openxmlformats.org/wordprocessingml/2006/main">
                               <w:p>
                                 <w:pPr>
                                   <w:pStyle w:val="Kopfzeile"/>
                                 </w:pPr>
                                 <w:r>
                                   <w:t>Meine Kopfzeile</w:t>
                                 </w:r>
                               </w:p>
                             </w:hdr>

    ' put the file content into the IO stream of the part
    Dim partStream As Stream = headerPart.GetStream()
    Dim utf As UTF8Encoding = New UTF8Encoding()
    Dim stringArray() As Byte = utf.GetBytes(header.ToString())
    partStream.Write(stringArray, 0, stringArray.Length)

    ' get the Id of the HeaderPart ot the MainDocumentPart
    Dim headerPartId As String = mainDocPart.GetIdOfPart(headerPart)

    ' create a simple document
    ' and insert the sectionProperties containing the headerReference to the 
    ' newly created header
    Dim simpledoc As XElement = <w:document xmlns:w="http://schemas.openxmlformats.org/wordprocessingml/2006/main">
                                  <w:body>
                                    <w:p>
                                      <w:r>
                                        <w:t>Hallo, Welt!</w:t>
                                      </w:r>
                                    </w:p>
                                    <w:sectPr>
                                      <w:headerReference w:type="default" r:id=<%= headerPartId %> xmlns:r="http://schemas.openxmlformats.org/officeDocument/2006/relationships"/>
                                    </w:sectPr>
                                  </w:body>
                                </w:document>

    ' put it in the mainDocumentPartstream and save it to disk
    partStream = mainDocPart.GetStream()
    ' The headerReference written here must carry the id that GetIdOfPart returned for the header
    ' part. Any other value leaves the header unlinked. sectPr stays the last child of w:body.
    stringArray = utf.GetBytes(simpledoc.ToString())
    partStream.Write(stringArray, 0, stringArray.Length)

    ' Close saves the package and must come before Process.Start, or Word opens an incomplete
    ' file.
    myDoc.Close()

    ' finished so take a look at the complete structure
    Process.Start("winword.exe", "c:\test.docx")

  End Sub

  Private Sub btnCreateWordDocWithPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateWordDocWithPic.Click

    ' The document type is given explicitly, so the .zip extension does not change what gets
    ' created. The same path is passed to Word below.
    Using myDoc As WordprocessingDocument = WordprocessingDocument.Create("c:\test.docx.zip", WordprocessingDocumentType.Document)

    ' As all document parts contain at least one main document part 
    ' we create the MainDocumentPart ( document.xml ) first
    Dim mainPart As MainDocumentPart = myDoc.AddMainDocumentPart()

    ' Generate the content of the mainPart
    createComplexMainPartContent(mainPart, "pictures\winter.jpg")

    ' now save and show the result
    End Using
    Process.Start("winword.exe", "c:\test.docx.zip")

  End Sub

  ''' <summary>
  ''' imageFileName must be a JPEG, because the part is created as ImagePartType.Jpeg. The image
  ''' part is added first so its relationship id exists before the drawing XML references it.
  ''' </summary>
  Private Sub createComplexMainPartContent(ByVal myPart As MainDocumentPart, ByVal imageFileName As String)
    Dim thePartId As String

    ' add an imagePart
    Dim imagePart As ImagePart = myPart.AddImagePart(ImagePartType.Jpeg)
    ' FileMode.Open throws if the picture is missing. The package has already been created at that
    ' point.
    Using imageStream As New FileStream(imageFileName, FileMode.Open)
      imagePart.FeedData(imageStream)
    End Using

    ' get the Id of the ImagePart
    thePartId = myPart.GetIdOfPart(imagePart)

    ' Create the document structure and add some text.
    ' the picture reference uses the Id derived from the GetIdOfPart(imagePart) method
    Dim content As String = createImageParagraph(thePartId)

    ' and insert the created content into the mainPart's stream
    Dim partStream As Stream = myPart.GetStream()
    Dim utf As UTF8Encoding = New UTF8Encoding()
    Dim stringArray() As Byte = utf.GetBytes(content)
    partStream.Write(stringArray, 0, stringArray.Length)

  End Sub

  ''' <summary>
  ''' The extent values are in EMUs (914400 per inch, 360000 per cm): 5760720 x 4320540 is 6.3 x
  ''' 4.725 inches, about 16.0 x 12.0 cm, a 4:3 ratio. wp:extent and a:ext carry the same size and
  ''' must be changed together. The id must be the relationship id of an image part owned by the
  ''' part this XML goes into, or r:embed points nowhere.
  ''' </summary>
  Public Function createImageParagraph(ByVal id As String) As String
    ' create a new word document via xml composition
    ' the first paragraph contains some text,
    ' the second one the picture reference
    ' note the xml here refers to several namespaces ("w", "wp", "a", "pic" and "r")
    ' the elements and attributes are assigned to the right namespace to fulfill the schema requirements
    Dim document As XElement = <w:document xmlns:w="http://schemas.openxmlformats.org/wordprocessingml/2006/main" xmlns:wp="http://schemas.openxmlformats.org/drawingml/2006/wordprocessingDrawing">
                                 <w:body>
                                   <w:p>
                                     <w:r>
                                       <w:t>Hallo, Welt!</w:t>
                                     </w:r>
                                   </w:p>
                                   <w:p>
                                     <w:r>
                                       <w:rPr>
                                         <w:noProof/>
                                       </w:rPr>
                                       <w:drawing>
                                         <wp:inline distT="0" distB="0" distL="0" distR="0">
                                           <wp:extent cx="5760720" cy="4320540"/>
                                           <wp:effectExtent l="19050" t="0" r="0" b="0"/>
                                           <wp:docPr id="1" name="Grafik 0" descr="Winter.jpg"/>
                                           <wp:cNvGraphicFramePr>
                                             <a:graphicFrameLocks xmlns:a="http://schemas.openxmlformats.org/drawingml/2006/main" noChangeAspect="1"/>
                                           </wp:cNvGraphicFramePr>
                                           <a:graphic xmlns:a="http://schemas.openxmlformats.org/drawingml/2006/main">
                                             <a:graphicData uri="http://schemas.openxmlformats.org/drawingml/2006/picture">
                                               <pic:pic xmlns:pic="http://schemas.openxmlformats.org/drawingml/2006/picture">
                                                 <pic:nvPicPr>
                                                   <pic:cNvPr id="0" name="Winter.jpg"/>
                                                   <pic:cNvPicPr/>
                                                 </pic:nvPicPr>
                                                 <pic:blipFill>
                                                   <a:blip r:embed=<%= id %> xmlns:r="http://schemas.openxmlformats.org/officeDocument/2006/relationships"/>
                                                   <a:stretch>
                                                     <a:fillRect/>
                                                   </a:stretch>
                                                 </pic:blipFill>
                                                 <pic:spPr>
                                                   <a:xfrm>
                                                     <a:off x="0" y="0"/>
                                                     <a:ext cx="5760720" cy="4320540"/>
                                                   </a:xfrm>
                                                   <a:prstGeom prst="rect">
                                                     <a:avLst/>
                                                   </a:prstGeom>
                                                 </pic:spPr>
                                               </pic:pic>
                                             </a:graphicData>
                                           </a:graphic>
                                         </wp:inline>
                                       </w:drawing>
                                     </w:r>
                                   </w:p>
                                 </w:body>
                               </w:document>

    ' and return the contents as string
    Dim result As XElement = document
    ' result only aliases document. ToString() returns the XML without a declaration.
    Return result.ToString()

  End Function

  Private Sub btnChangePicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangePicture.Click

    Using myDoc As WordprocessingDocument = WordprocessingDocument.Open("docs\mitBild.docx", True)
    Dim mainPart As MainDocumentPart = myDoc.MainDocumentPart

    ' we search for a certain image part
    ' to exchange its content with the content from a new file

    For Each imagePart As ImagePart In mainPart.ImageParts
      ' Only the part whose relationship id is "rId4" is replaced. If none has it, the document is
      ' closed unchanged and still opened in Word.
      Dim partId As String = mainPart.GetIdOfPart(imagePart)

      ' lets assume the part has Id rId4
      If partId = "rId4" Then
        ' load the content from disc into the imagePart
        Using imageStream As New FileStream("pictures/Sonnenuntergang.jpg", FileMode.Open)
          imagePart.FeedData(imageStream)
        End Using
        ' Relationship ids are unique within the main part, so at most one part can match.
        Exit For
      End If
    Next

    ' End Using closes the package and writes the new image data before Word opens the file.
    End Using

    Process.Start("winword.exe", "docs\mitBild.docx")

  End Sub

  ''' <summary>
  ''' aWorkshop.xml is read twice: into customXmlDocument to fill the initial sdt text, and raw into
  ''' the part. Both reads must see the same file so the shown values match the bound data.
  ''' </summary>
  Private Sub btnCustomXml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomXml.Click

    Using myDoc As WordprocessingDocument = WordprocessingDocument.Create("c:\customXml.docx", WordprocessingDocumentType.Document)
    Dim mainPart As MainDocumentPart = myDoc.AddMainDocumentPart()

    ' load an existing custom xml part from disk to avoid messing with the namespace
    Dim customXmlDocument As XDocument = XDocument.Load("docs\aWorkshop.xml")

    ' Add a CustomXmlPart to the Package.
    Dim customXmlPart As CustomXmlPart = mainPart.AddNewPart(Of CustomXmlPart)("application/xml", Nothing)

    ' and add the xml content from disk
    Using xmlStream As New FileStream("docs\aWorkshop.xml", FileMode.Open)
      ' FeedData takes the bytes as they are, so the namespace declarations of the file reach the
      ' part unchanged.
      customXmlPart.FeedData(xmlStream)
    End Using


    ' Create the document structure and add some text.

    ' create a simple document with
    ' the first paragraph contains several runs, the text is combined from the custom xml data and some static text
    ' the sdt elements are bound to the entries of the custom xml part
    ' a second paragraph with the bound topic
    ' and a third paragraph with a TextRun with a child structured document tag
    Dim xDoc As XElement = <w:document xmlns:w="http://schemas.openxmlformats.org/wordprocessingml/2006/main">
                             <w:body>
                               <w:p>
                                 <w:r>
                                   <w:t xml:space="preserve">Sehr geehrte Damen und Herren, zum Workshop am </w:t>
                                 </w:r>
                                 <w:sdt>
                                   <w:sdtPr>
                                     <w:dataBinding w:xpath="/ep:workshops/ep:workshop/ep:tag" w:prefixMapping="xmlns:ep='urn:ep:dev2007:workshops:openXml'"/>
                                     <w:text/>
                                   </w:sdtPr>
                                   <w:sdtContent>
                                     <w:r>
                                       <w:t><%= From workshop In customXmlDocument...<ep:workshop> Select workshop.<ep:tag>.Value %></w:t>
                                     </w:r>
                                   </w:sdtContent>
                                 </w:sdt>
                                 <w:r>
                                   <w:t xml:space="preserve"> um </w:t>
                                 </w:r>
                                 <w:sdt>
                                   <w:sdtPr>
                                     <w:dataBinding w:xpath="/ep:workshops/ep:workshop/ep:uhrzeit" w:prefixMapping="xmlns:ep='urn:ep:dev2007:workshops:openXml'"/>
                                     <w:text/>
                                   </w:sdtPr>
                                   <w:sdtContent>
                                     <w:r>
                                       <w:t><%= From workshop In customXmlDocument...<ep:workshop> Select workshop.<ep:uhrzeit>.Value %></w:t>
                                     </w:r>
                                   </w:sdtContent>
                                 </w:sdt>
                                 <w:r>
                                   <w:t xml:space="preserve"> zum Thema</w:t>
                                 </w:r>
                               </w:p>
                               <w:p>
                                 <w:pPr>
                                   <w:ind w:firstLine="708"/>
                                   <w:outlineLvl w:val="0"/>
                                 </w:pPr>
                                 <w:sdt>
                                   <w:sdtPr>
                                     <w:dataBinding w:xpath="/ep:workshops/ep:workshop/ep:thema" w:prefixMapping="xmlns:ep='urn:ep:dev2007:workshops:openXml'"/>
                                     <w:text/>
                                   </w:sdtPr>
                                   <w:sdtContent>
                                     <w:r>
                                       <w:rPr>
                                         <w:b/>
                                       </w:rPr>
                                       <w:t><%= From workshop In customXmlDocument...<ep:workshop> Select workshop.<ep:thema>.Value %></w:t>
                                     </w:r>
                                   </w:sdtContent>
                                 </w:sdt>
                               </w:p>
                               <w:p>
                                 <w:r>
                                   <w:t xml:space="preserve">mit </w:t>
                                 </w:r>
                                 <w:sdt>
                                   <w:sdtPr>
                                     <w:dataBinding w:xpath="/ep:workshops/ep:workshop/ep:trainer" w:prefixMapping="xmlns:ep='urn:ep:dev2007:workshops:openXml'"/>
                                     <w:text/>
                                   </w:sdtPr>
                                   <w:sdtContent>
                                     <w:r>
                                       <w:t><%= From workshop In customXmlDocument...<ep:workshop> Select workshop.<ep:trainer>.Value %></w:t>
                                     </w:r>
                                   </w:sdtContent>
                                 </w:sdt>
                                 <w:r>
                                   <w:t xml:space="preserve"> laden wir herzlich ein.</w:t>
                                 </w:r>
                               </w:p>
                             </w:body>
                           </w:document>

    ' put it in the mainDocumentPartstream and save it to disk
    Dim partStream As Stream = mainPart.GetStream()
    Dim utf As UTF8Encoding = New UTF8Encoding()
    ' Each embedded LINQ query returns one string per ep:workshop, and all of them are
    ' concatenated into a single w:t. The dataBinding XPath resolves only the first match, so the
    ' initial text agrees with the binding only when the file holds exactly one workshop. With no
    ' workshop the text is empty. The ep prefix in w:prefixMapping must name the same namespace as
    ' the ep import at the top of the file.
    Dim stringArray() As Byte = utf.GetBytes(xDoc.ToString())
    partStream.Write(stringArray, 0, stringArray.Length)

    ' End Using closes the package and writes the main part and the custom XML part before Word opens the file.
    End Using

    ' finished so take a look at the complete structure
    Process.Start("winword.exe", "c:\customXml.docx")
  End Sub
End Class
