Imports System.Windows.Forms
Imports System.Xml.Linq
Imports Word_2007_XML_Toolbox
Imports Word = Microsoft.Office.Interop.Word

''' <summary>
''' 019 as OfficeHost loads the add-in into the Word stand-in, with the sample Workshops.xml (and its
''' schema) open: its ribbon commands, clicked in the window's command bar, with the dialogs and forms
''' they open answered in turn. The viewers' file c:\dummyWordML.xml lands below the test's drive
''' folder, where it is read while the viewer is open (Mono's WebBrowser shows nothing).
''' </summary>
Public Class Word2007XMLToolboxTests

    ''' <summary>
    ''' Every element of the sample lives in this namespace, so the trainer lookups in the viewer
    ''' output combine it with the local name.
    ''' </summary>
    Private Shared ReadOnly Ns As XNamespace = "urn:beispiel:workshops"
    ''' <summary>
    ''' Laden sets this folder and Betrachter reads it, so Laden must run before any viewer step
    ''' reads the viewer's file.
    ''' </summary>
    Dim Laufwerk As String

    ''' <summary>The sample and its schema copied to a fresh folder, opened with the add-in.</summary>
    Private Function Laden() As Word.Application
        ' Each test gets its own folder here, and the viewers write their file below it.
        Laufwerk = LaufwerkC()
        Dim ordner = Path.Combine(Laufwerk, "Beispiele")
        ' File.Copy does not create the target folder and throws if the target already exists, so
        ' the folder is made first and Laden runs once per test.
        Directory.CreateDirectory(ordner)
        For Each name In {"Workshops.xml", "Workshops.xsd"}
            ' The schema is copied next to the sample because the reload test expects the schema
            ' location to be this copy and rewrites the copy there.
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Beispiele", name), Path.Combine(ordner, name))
        Next
        ' InWord receives the add-in's Globals type together with the sample path and hands back
        ' the Word application the tests drive.
        Return InWord(GetType(Globals), Path.Combine(ordner, "Workshops.xml"))
    End Function

    ''' <summary>
    ''' Each command is found by its ribbon id among the window's command-bar items. For an unknown
    ''' id, the string indexer of ToolStripItemCollection returns Nothing, and the click then fails
    ''' with a NullReferenceException.
    ''' </summary>
    Private Shared Sub Klick(app As Word.Application, id As String)
        app.Fenster.Befehle.Items(id).PerformClick()
    End Sub

    ''' <summary>A step that reads the viewer's file and closes the viewer.</summary>
    Private Function Betrachter(inhalt As List(Of String)) As Action(Of Form)
        ' Each call of the returned step appends one entry, so the list keeps the order of the
        ' clicks: index 0 holds the first viewer.
        Return Sub(f)
                   Assert.IsType(Of showXml)(f)
                   ' Every viewer writes the same file, so its content has to be taken inside its
                   ' own step, before the next click overwrites it.
                   inhalt.Add(File.ReadAllText(Path.Combine(Laufwerk, "dummyWordML.xml")))
                   f.Close()
               End Sub
    End Function

    ''' <summary>
    ''' Single throws when the command shows no message or more than one, so every command checked
    ''' this way must answer with exactly one message box.
    ''' </summary>
    Private Shared Function Meldung(app As Word.Application, id As String) As String
        Dim texte As New List(Of String)
        MitDialogen(Sub() Klick(app, id), MeldungLesen(texte))
        Return texte.Single()
    End Function

    <Fact>
    Public Sub WordML_AnzeigenSpeichernUndOeffnen()
        Dim app = Laden()
        Try
            Dim doc = app.ActiveDocument
            ' XMLNodes is 1-based and in document order (workshops, workshop, thema, trainer, and
            ' so on), so index 4 is the first workshop's trainer.
            doc.XMLNodes(4).Range.Select()
            Dim gezeigt As New List(Of String)
            ' The three viewers are opened in the order selection, body, whole document, which
            ' puts them in gezeigt(0), (1) and (2).
            MitDialogen(Sub() Klick(app, "currentSelection"), Betrachter(gezeigt))
            MitDialogen(Sub() Klick(app, "bodyOnly"), Betrachter(gezeigt))
            MitDialogen(Sub() Klick(app, "entireDocument"), Betrachter(gezeigt))
            ' The selection view holds only the selected trainer: it carries the commented
            ' processing instruction but not the first thema's text.
            Assert.Contains("<!--<?mso-application progid=""Word.Document""?>-->", gezeigt(0))
            ' XDocument.Parse throws on malformed input, so this also checks that the selection
            ' view is well-formed XML containing exactly one trainer.
            Assert.Equal({"Anna Muster"}, XDocument.Parse(gezeigt(0)).Descendants(Ns + "trainer").Select(Function(e) e.Value))
            Assert.DoesNotContain("XML in Word", gezeigt(0))
            ' The body view begins at the w:body element instead of a complete document, so it is
            ' not parsed.
            Assert.StartsWith("<w:body", gezeigt(1))
            ' The whole-document view holds both workshops, and the last trainer in document order
            ' belongs to the second one.
            Assert.Equal("Bernd Beispiel", XDocument.Parse(gezeigt(2)).Descendants(Ns + "trainer").Last().Value)

            Dim ziel = Path.Combine(Laufwerk, "Gespeichert.xml")
            ' After saving, the same document object carries the new file name.
            MitDialogen(Sub() Klick(app, "saveAsXmlFile"), Datei(ziel))
            Assert.Equal("Gespeichert.xml", doc.Name)
            ' Opening the saved file yields a document object different from the one that was
            ' saved.
            MitDialogen(Sub() Klick(app, "openFile"), Datei(ziel))
            Assert.NotSame(doc, app.ActiveDocument)
            ' The reopened file keeps all nine elements in document order: the root followed by
            ' two workshops, each with thema, trainer and tage.
            Assert.Equal({"workshops", "workshop", "thema", "trainer", "tage", "workshop", "thema", "trainer", "tage"},
                         app.ActiveDocument.XMLNodes.Cast(Of Word.XMLNode)().Select(Function(k) k.BaseName))
            ' Node 2 is the first workshop; its first attribute is nr, and its value must survive
            ' the round trip.
            Assert.Equal("1", app.ActiveDocument.XMLNodes(2).Attributes(1).NodeValue)
            ' Node 7 is the second workshop's thema.
            Assert.Equal("Custom XML Parts", app.ActiveDocument.XMLNodes(7).Text)
        Finally
            ' Closing in Finally keeps a failed assertion from leaving Word running for the tests
            ' that follow.
            app.Beenden()
        End Try
    End Sub

    <Fact>
    Public Sub OpenXml_AnzeigenUndXmlEinfuegen()
        Dim app = Laden()
        Try
            Dim doc = app.ActiveDocument
            ' This is the WordprocessingML main namespace behind the w: prefix in the Open XML
            ' output.
            Dim w As XNamespace = "http://schemas.openxmlformats.org/wordprocessingml/2006/main"
            ' Node 7 is the second workshop's thema, which becomes the selection shown first.
            doc.XMLNodes(7).Range.Select()
            Dim gezeigt As New List(Of String)
            ' The order here differs from the WordML test: selection, whole document, then body,
            ' giving gezeigt(0), (1) and (2).
            MitDialogen(Sub() Klick(app, "selectionOpenXML"), Betrachter(gezeigt))
            MitDialogen(Sub() Klick(app, "entireDocumentOpenXML"), Betrachter(gezeigt))
            MitDialogen(Sub() Klick(app, "bodyOpenXML"), Betrachter(gezeigt))
            ' Open XML wraps custom elements in w:customXml with a w:element attribute naming
            ' them. Descendants lists ancestors before their children, so the last match is the
            ' innermost element, the thema.
            Dim thema = XDocument.Parse(gezeigt(0)).Descendants(w + "customXml").Last()
            Assert.Equal({"thema", "Custom XML Parts"}, {thema.Attribute(w + "element").Value, thema.Value})
            ' Attributes show up as w:attr elements with a w:name, and the first one in the
            ' document is the first workshop's nr.
            Assert.Equal("nr", XDocument.Parse(gezeigt(1)).Descendants(w + "attr").First().Attribute(w + "name").Value)
            Assert.StartsWith("<w:body", gezeigt(2))

            ' Inserted at the end of the first trainer, the element is its child.
            doc.Range(doc.XMLNodes(4).Range.End, doc.XMLNodes(4).Range.End).Select()
            ' The inserted fragment declares the sample's namespace, so the new element belongs to
            ' the same schema as the trainer around it.
            MitDialogen(Sub() Klick(app, "insertXml"),
                        Sub(f)
                            Dim form = CType(f, insertXml)
                            form.txtXml.Text = "<bemerkung xmlns=""urn:beispiel:workshops""> (neu)</bemerkung>"
                            form.btnInsert.PerformClick()
                        End Sub)
            ' The inserted element's text joins the trainer's text, because the element sits
            ' inside the trainer.
            Assert.Equal("Anna Muster (neu)", doc.XMLNodes(4).Text)
            ' ChildNodes is 1-based, so index 1 is the trainer's first child: the inserted
            ' element.
            Assert.Equal("bemerkung", doc.XMLNodes(4).ChildNodes(1).BaseName)
            ' The schema does not allow the new child, so validation reports the trainer. Each
            ' error line begins with the element's base name followed by " - ".
            Assert.StartsWith("trainer - ", Meldung(app, "validate"))
        Finally
            app.Beenden()
        End Try
    End Sub

    <Fact>
    Public Sub Optionen_TagsSchemaNeuLadenUndValidieren()
        Dim app = Laden()
        Try
            Dim doc = app.ActiveDocument
            ' With the unchanged schema, validation shows only the no-violation message.
            Assert.Equal("Keine Schema-Verletzungen gefunden.", Meldung(app, "validate"))

            MitDialogen(Sub() Klick(app, "showOptionsDialog"),
                        Sub(f)
                            ' The options dialog holds exactly one checkbox. Clearing it and
                            ' accepting turns off the document's automatic validation.
                            f.Controls.OfType(Of CheckBox)().Single().Checked = False
                            f.AcceptButton.PerformClick()
                        End Sub)
            Assert.False(doc.XMLSchemaReferences.AutomaticValidation)

            ' The first toggle shows the tags inline in the window text, and the second hides them
            ' again. The text then starts with the first thema's content followed by CRLF.
            Klick(app, "toggleXmlTagView")
            Assert.Contains("<thema>XML in Word</thema>", app.Fenster.Textfeld.Text)
            Klick(app, "toggleXmlTagView")
            Assert.StartsWith("XML in Word" & vbCrLf, app.Fenster.Textfeld.Text)

            ' The schema changed on disk counts once it is reloaded: trainer is now a number, nr a
            ' truth value, which the second workshop's 2 is not: an error of that workshop.
            Dim schema = Path.Combine(Laufwerk, "Beispiele", "Workshops.xsd")
            ' Both Replace calls match the attribute text literally. If the xsd were written
            ' differently, nothing would change, and the error counts below would not be reached.
            File.WriteAllText(schema, File.ReadAllText(schema).Replace("name=""trainer"" type=""xs:string""", "name=""trainer"" type=""xs:int""").
                              Replace("name=""nr"" type=""xs:int""", "name=""nr"" type=""xs:boolean"""))
            ' The reload dialog lists the single namespace and the location of the copied schema,
            ' and its Reload button reads the changed file.
            MitDialogen(Sub() Klick(app, "reloadSchema"),
                        Sub(f)
                            Dim form = CType(f, schemaReferences)
                            Assert.Equal({"urn:beispiel:workshops"}, form.ListBox1.Items.Cast(Of String)())
                            Assert.Equal(schema, form.lblLocation.Text)
                            Assert.Equal("Reload Schema", form.Text)
                            form.btnReload.PerformClick()
                        End Sub)
            ' Traced: neither trainer value is an int, giving two trainer errors. nr 1 is a valid
            ' boolean but 2 is not, giving one workshop error. The root has no error.
            Dim verletzungen = Meldung(app, "validate")
            ' Each message line ends with a newline, so empty entries are dropped before counting.
            Dim zeilen = verletzungen.Split({vbNewLine}, StringSplitOptions.RemoveEmptyEntries)
            Assert.Equal(2, zeilen.Count(Function(z) z.StartsWith("trainer - ")))
            Assert.Contains("'nr'", Assert.Single(zeilen, Function(z) z.StartsWith("workshop - ")))
            Assert.DoesNotContain(zeilen, Function(z) z.StartsWith("workshops - "))
            ' Reloading the schema does not switch automatic validation back on after the options
            ' dialog turned it off.
            Assert.False(doc.XMLSchemaReferences.AutomaticValidation)
        Finally
            app.Beenden()
        End Try
    End Sub

    <Fact>
    Public Sub Knoteneigenschaften_ZeigenWandernUndSetzen()
        Dim app = Laden()
        Try
            Dim doc = app.ActiveDocument
            ' Node 3 is the first workshop's thema, where the properties form starts.
            doc.XMLNodes(3).Range.Select()
            Dim gesehen As New List(Of String)
            MitDialogen(Sub() Klick(app, "viewNodeProperties"),
                        Sub(f)
                            Dim form = CType(f, nodeProperties)
                            ' zeigen records one line per visited node, joining the base name,
                            ' XPath, level and validation status with spaces, to be compared with
                            ' the four expected entries below.
                            Dim zeigen = Sub() gesehen.Add(form.lblBaseName.Text & " " & form.lblXPath.Text & " " & form.lblLevel.Text & " " & form.lblValidationStatus.Text)
                            zeigen()
                            ' Next goes from thema to its sibling trainer, and Parent then goes up
                            ' to the workshop.
                            form.btnNextNode.PerformClick()
                            zeigen()
                            form.btnParentNode.PerformClick()
                            zeigen()
                            ' The attribute grid's first row is nr. The edited value is written
                            ' back to the document only on Apply, which the assertion after the
                            ' form closes confirms.
                            Assert.Equal("nr", form.DataGridView1.Rows(0).Cells(0).Value)
                            form.DataGridView1.Rows(0).Cells(1).Value = "7"
                            form.btnApplyAttributes.PerformClick()
                            ' Child goes from the workshop down to its first child, the thema,
                            ' which receives the error text and the placeholder.
                            form.btnCildNode.PerformClick()
                            form.txtValidationErrorText.Text = "zu kurz"
                            form.btnApplyValdationErrortext.PerformClick()
                            form.txtPlaceholderText.Text = "[Thema]"
                            form.btnApplyPlaceholderText.PerformClick()
                            ' These moves end on the root, which is the fourth recorded line.
                            form.btnPreviousNode.PerformClick()
                            form.btnParentNode.PerformClick()
                            form.btnParentNode.PerformClick()
                            form.btnParentNode.PerformClick()
                            zeigen()
                            f.Close()
                        End Sub)
            Assert.Equal({"thema /workshops/workshop/thema wdXMLNodeLevelParagraph wdXMLValidationStatusOK",
                          "trainer /workshops/workshop/trainer wdXMLNodeLevelParagraph wdXMLValidationStatusOK",
                          "workshop /workshops/workshop wdXMLNodeLevelParagraph wdXMLValidationStatusOK",
                          "workshops /workshops wdXMLNodeLevelParagraph wdXMLValidationStatusOK"}, gesehen)
            Assert.Equal("7", doc.XMLNodes(2).Attributes(1).NodeValue)
            Assert.Equal("[Thema]", doc.XMLNodes(3).PlaceholderText)
            ' The custom error text becomes thema's only validation message.
            Assert.Equal("thema - zu kurz" & vbNewLine, Meldung(app, "validate"))
            ' Navigating in the form moves Word's selection, leaving it at the root.
            Assert.Same(doc.XMLNodes(1), app.Selection.Range.XMLParentNode)
        Finally
            app.Beenden()
        End Try
    End Sub

    <Fact>
    Public Sub EventMonitor_ProtokolliertDieXmlEreignisse()
        Dim app = Laden()
        Try
            Dim doc = app.ActiveDocument
            ' The monitor opens without a dialog step, so it is found among the open forms; Single
            ' requires exactly one.
            Klick(app, "eventMonitor")
            Dim monitor = Application.OpenForms.OfType(Of eventMonitor)().Single()
            ' Without a window manager Mono raises no Activated; the form binds Word's events there.
            GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(monitor, {EventArgs.Empty})
            ' Moving the selection from thema to trainer raises the first event. The collapse to
            ' the trainer's end adds no row, as the count of four shows.
            doc.XMLNodes(4).Range.Select()
            doc.Range(doc.XMLNodes(4).Range.End, doc.XMLNodes(4).Range.End).Select()
            ' The insertion raises both the after-insert event and a validation error on the
            ' trainer.
            MitDialogen(Sub() Klick(app, "insertXml"),
                        Sub(f)
                            CType(f, insertXml).txtXml.Text = "<bemerkung xmlns=""urn:beispiel:workshops"">!</bemerkung>"
                            CType(f, insertXml).btnInsert.PerformClick()
                        End Sub)
            ' Typed away in the window with the character before it, the element goes.
            app.Fenster.Textfeld.Text = app.Fenster.Textfeld.Text.Replace("Anna Muster!", "Anna Muste")
            ' Each grid row is flattened to its ID, event name and details, separated by spaces.
            Dim zeilen = monitor.DataGridView1.Rows.Cast(Of DataGridViewRow)().
                Select(Function(r) r.Cells("ID").Value & " " & r.Cells("EventName").Value & " " & r.Cells("Details").Value).ToList()
            Assert.Equal("1 XMLSelectionChange OldXMLNode: thema, NewXMLNode: trainer, Reason: Move", zeilen(0))
            Assert.Equal("2 XMLAfterInsert NewXMLNode: bemerkung, ", zeilen(1))
            Assert.StartsWith("3 XMLValidationError XMLNode: trainer, Reason: ", zeilen(2))
            Assert.Equal("4 XMLBeforeDelete OldXMLNode: bemerkung, ", zeilen(3))
            ' The Level column names the application and the document the event came from.
            Assert.Equal("Application [Workshops.xml]", monitor.DataGridView1.Rows(0).Cells("Level").Value)
            Assert.Equal(4, zeilen.Count)

            ' Clear empties the grid completely.
            monitor.btnClear.PerformClick()
            Assert.Equal(0, monitor.DataGridView1.Rows.Count)
            ' Quitting Word hides the monitor.
            app.Beenden()
            Assert.False(monitor.Visible)
        Finally
            app.Beenden()
        End Try
    End Sub

    <Fact>
    Public Sub CustomXml_HinzufuegenZeigenAendernUndEntfernen()
        Dim app = Laden()
        Try
            Dim doc = app.ActiveDocument
            ' The copied sample itself serves as the data for the new custom XML part.
            Dim daten = Path.Combine(Laufwerk, "Beispiele", "Workshops.xml")
            ' The file dialog is answered with the sample path, which adds exactly one part.
            MitDialogen(Sub() Klick(app, "addCustomXml"), Datei(daten))
            Assert.Equal(1, doc.CustomXMLParts.Count)

            Dim eintraege As String() = Nothing
            MitDialogen(Sub() Klick(app, "changeCustomXml"),
                        Sub(f)
                            Dim form = CType(f, Word_2007_XML_Toolbox.changeCustomXml)
                            ' The list shows each workshop as an XPath with the ns0 prefix. Index
                            ' 1 is the second workshop, which the new fragment replaces.
                            eintraege = form.ListBox1.Items.Cast(Of String)().ToArray()
                            form.ListBox1.SelectedIndex = 1
                            form.txtXML.Text = "<workshop nr=""9"" xmlns=""urn:beispiel:workshops""><thema>Neu</thema><trainer>N. N.</trainer><tage>3</tage></workshop>"
                            form.btnChange.PerformClick()
                        End Sub)
            Assert.Equal({"/ns0:workshops[1]/ns0:workshop[1]", "/ns0:workshops[1]/ns0:workshop[2]"}, eintraege)
            ' Only the second workshop changed: its nr is now 9, while the first keeps 1. e.@nr is
            ' VB's attribute axis.
            Assert.Equal({"1", "9"}, XDocument.Parse(doc.CustomXMLParts(1).XML).Root.Elements().Select(Function(e) e.@nr))

            ' The show form lists the part's namespace and writes the part into the viewer's file,
            ' which is read before Remove deletes the part.
            MitDialogen(Sub() Klick(app, "showCustomXml"),
                        Sub(f)
                            Dim form = CType(f, Word_2007_XML_Toolbox.showCustomXml)
                            Assert.Equal({"urn:beispiel:workshops"}, form.ComboBox1.Items.Cast(Of String)())
                            Assert.Contains("N. N.", File.ReadAllText(Path.Combine(Laufwerk, "dummyWordML.xml")))
                            form.btnRemove.PerformClick()
                            f.Close()
                        End Sub)
            Assert.Equal(0, doc.CustomXMLParts.Count)
        Finally
            app.Beenden()
        End Try
    End Sub
End Class
