Imports System.Windows.Forms
Imports Excel_2007_XML_Toolbox
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' 010 as OfficeHost loads the add-in into the Excel stand-in: its ribbon commands, clicked in the
''' window's command bar, with the dialogs and forms they open answered in turn. Mono's WebBrowser
''' shows nothing, so the viewer's file is read while the viewer is open.
''' </summary>
Public Class Excel2007XMLToolboxTests

    ''' <summary>
    ''' Bestellung.xsd and Bestellung.xml live here next to the test assembly; tests copy them into
    ''' fresh folders before deleting or rewriting them, so every test sees the originals.
    ''' </summary>
    Private Shared ReadOnly Beispiele As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Beispiele")
    ''' <summary>
    ''' Target namespace of Bestellung.xsd: mapped XPaths reach it through the prefix ns1, and the
    ''' map's document property stores it after the schema path and a '|'.
    ''' </summary>
    Private Shared ReadOnly Ns As String = "urn:beispiel:bestellung"

    ''' <summary>A new workbook with the add-in; zuordnen maps B1 (Kunde) and B2 (Datum) and selects B1 first.</summary>
    Private Shared Function Laden(Optional zuordnen As Boolean = False) As Excel.Workbook
        ' The lambda is passed as InExcel's vorher, so the mapping and selection exist before the
        ' customization loads; without zuordnen it returns at once and the add-in starts on an
        ' empty new workbook.
        Return InExcel(GetType(Globals), Nothing, Nothing,
                       Sub(mappe)
                           If Not zuordnen Then Return
                           ' The map added from the schema is the one later looked up by the name
                           ' "Bestellung_Map".
                           Dim karte = mappe.XmlMaps.Add(Path.Combine(Beispiele, "Bestellung.xsd"))
                           Dim blatt = mappe.Worksheets(1)
                           ' A single cell bound with SetValue is not repeating, which is why
                           ' rangeProps later reports "False" for B1.
                           blatt.Range("B1").XPath.SetValue(karte, "/ns1:Bestellung/ns1:Kunde")
                           blatt.Range("B2").XPath.SetValue(karte, "/ns1:Bestellung/ns1:Datum")
                           blatt.Range("B1").Value = "Muster GmbH"
                           ' A valid date for the schema's Datum; tests later overwrite it with
                           ' "morgen" to make validation and export fail.
                           blatt.Range("B2").Value = "2026-12-01"
                           ' Selected last so that commands working on the active cell
                           ' (rangeProps, validateData, validationOnOff) start on a mapped cell.
                           blatt.Range("B1").Select()
                       End Sub)
    End Function

    Private Shared Sub Klick(mappe As Excel.Workbook, id As String)
        mappe.Application.Fenster.Befehle.Items(id).PerformClick()
    End Sub

    Private Shared Function Aktiv() As Excel.Workbook
        ' Commands that open a file show it in a new workbook that becomes active, so results are
        ' read here and not from the test's own workbook.
        Return Globals.ThisAddIn.Application.ActiveWorkbook
    End Function

    Private Shared Function Neu(endung As String) As String
        ' A new GUID folder per call means the returned file never exists yet, which lets the
        ' export tests assert that nothing was written.
        Dim ordner = Path.Combine(Path.GetTempPath(), "Enterprise.Tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(ordner)
        Return Path.Combine(ordner, "datei" & endung)
    End Function

    ''' <summary>A step that reads the viewer's file (temp.xml) and closes the viewer.</summary>
    Private Shared Function Betrachter(inhalt As List(Of String)) As Action(Of Form)
        Return Sub(f)
                   Assert.IsType(Of showXML)(f)
                   ' Read before Close, because temp.xml is gone once the viewer has closed.
                   inhalt.Add(File.ReadAllText(Path.Combine(Path.GetTempPath(), "temp.xml")))
                   f.Close()
               End Sub
    End Function

    <Fact>
    Public Sub BereichUndMappe_AlsXmlTabelleZeigenSpeichernUndOeffnen()
        Dim mappe = Laden()
        Try
            Dim blatt = mappe.Worksheets(1)
            blatt.Range("A1").Value = "Schraube"
            blatt.Range("B1").Value = 100
            ' showRange shows only the selected cells, here the text A1 and the number B1.
            blatt.Range("A1:B1").Select()
            Dim gezeigt As New List(Of String)
            MitDialogen(Sub() Klick(mappe, "showRange"), Betrachter(gezeigt))
            Assert.Contains("<!--<?mso-application progid=""Excel.Sheet""?>-->", gezeigt(0))
            Assert.Contains("<Data ss:Type=""Number"">100</Data>", gezeigt(0))
            ' Closing the viewer removes its temp.xml.
            Assert.False(File.Exists(Path.Combine(Path.GetTempPath(), "temp.xml")))

            Dim ziel = Neu(".xml")
            ' saveAsXml writes the same spreadsheet XML for the workbook into the chosen file.
            MitDialogen(Sub() Klick(mappe, "saveAsXml"), Datei(ziel))
            Assert.Contains("<Data ss:Type=""String"">Schraube</Data>", File.ReadAllText(ziel))

            ' Opened again (the style sheet try fails, the open without one works): the cells come back.
            MitDialogen(Sub() Klick(mappe, "loadOpenXml"), Datei(ziel))
            Assert.NotSame(mappe, Aktiv())
            Assert.Equal("Schraube", Aktiv().Worksheets(1).Range("A1").Value)
            ' The number comes back as a Double, so the expected value must be 100.0; an Integer
            ' 100 would not be equal for Assert.Equal.
            Assert.Equal(100.0, Aktiv().Worksheets(1).Range("B1").Value)
        Finally
            mappe.Application.Quit()
        End Try
    End Sub

    <Fact>
    Public Sub XmlOeffnen_AlsListeAlsMappeNurZuordnungUndMitNachfrage()
        Dim mappe = Laden()
        Dim daten = Path.Combine(Beispiele, "Bestellung.xml")
        Try
            ' The import creates a new workbook whose list starts at A1, whatever cell is selected
            ' here.
            mappe.Worksheets(1).Range("C5").Select()
            MitDialogen(Sub() Klick(mappe, "loadImportToList"), Datei(daten))
            Dim liste = Aktiv().Worksheets(1)
            ' Value of a multi-cell range is a two-dimensional array; Cast flattens it row by row:
            ' the header row, then the two positions, with numbers as Doubles.
            Assert.Equal({"Nr", "Artikel", "Menge", "Preis", 1.0, "Schraube", 100.0, 0.05, 2.0, "Mutter", 200.0, 0.03},
                         CType(liste.Range("A1:D3").Value, Array).Cast(Of Object)())
            ' B3 is the second data row of the Artikel column, bound to the repeating Artikel
            ' element.
            Assert.Equal("/ns1:Bestellung/ns1:Positionen/ns1:Position/ns1:Artikel", liste.Range("B3").XPath.Value)
            Assert.True(liste.Range("B3").XPath.Repeating)
            ' The new list's sheet has its own active cell (A1, mapped), not the old workbook's C5.
            Dim gespeichert = Neu(".xml")
            MitDialogen(Sub() Klick(mappe, "saveAsXmlData"), Datei(gespeichert))
            ' Position is looked up with the schema namespace; a name without it would count zero
            ' elements.
            Assert.Equal(2, XDocument.Load(gespeichert).Descendants(XNamespace.Get(Ns) + "Position").Count())

            ' Flat rows: the values that do not repeat (Kunde, Datum) stand on each row.
            MitDialogen(Sub() Klick(mappe, "loadOpenXml"), Datei(daten))
            ' Opened without a schema, the header cells hold unprefixed XPaths and each row
            ' repeats Kunde and Datum; Convert.ToString makes numbers such as 1.0 compare as "1".
            Assert.Equal({"/Bestellung/Kunde", "/Bestellung/Datum", "/Bestellung/Positionen/Position/@Nr", "/Bestellung/Positionen/Position/Artikel",
                          "Muster GmbH", "2026-12-01", "1", "Schraube", "Muster GmbH", "2026-12-01", "2", "Mutter"},
                         CType(Aktiv().Worksheets(1).Range("A1:D3").Value, Array).Cast(Of Object)().Select(Function(w) Convert.ToString(w)))

            ' loadMapXml only adds the map to a new workbook and fills no cell, so A1 stays empty.
            MitDialogen(Sub() Klick(mappe, "loadMapXml"), Datei(daten))
            Assert.Equal("Bestellung_Map", Aktiv().XmlMaps(1).Name)
            Assert.Null(Aktiv().Worksheets(1).Range("A1").Value)

            ' Asked how to open it, the answer "read-only workbook" opens the flat rows.
            MitDialogen(Sub() Klick(mappe, "loadWithPrompt"), Datei(daten),
                        Sub(f)
                            ' Inside the prompt's first container the second RadioButton is the
                            ' read-only workbook choice; AcceptButton then confirms as Enter
                            ' would.
                            f.Controls(0).Controls.OfType(Of RadioButton)().ElementAt(1).Checked = True
                            f.AcceptButton.PerformClick()
                        End Sub)
            ' A header XPath in A1 shows the flat-row workbook was opened.
            Assert.Equal("/Bestellung/Kunde", Aktiv().Worksheets(1).Range("A1").Value)
        Finally
            mappe.Application.Quit()
        End Try
    End Sub

    <Fact>
    Public Sub SchemaLaden_MerktDenPfadUndLaedtDieZuordnungNeu()
        Dim mappe = Laden()
        ' A copy, because the test deletes the schema later.
        Dim schema = Neu(".xsd")
        File.Copy(Path.Combine(Beispiele, "Bestellung.xsd"), schema)
        Try
            MitDialogen(Sub() Klick(mappe, "reloadSchema"),
                        Sub(f) CType(f, reloadSchema).btnLoad.PerformClick(), Datei(schema))
            Dim karte = mappe.XmlMaps("Bestellung_Map")
            ' Loading records the schema path and namespace, joined by '|', in a custom document
            ' property named after the map.
            Assert.Equal(schema & "|" & Ns, mappe.CustomDocumentProperties("Bestellung_Map").Value)

            ' Saved and opened again, the map comes back with the workbook, so the form lists it.
            Dim gesichert = Neu(".xlsx")
            ' Saved as .xlsx and reopened, so the map and its property must survive the file;
            ' mappe now refers to the reopened workbook.
            mappe.SaveAs(gesichert)
            mappe = mappe.Application.Workbooks.Open(gesichert)
            karte = mappe.XmlMaps("Bestellung_Map")

            Dim liste As String() = Nothing
            Dim raum As String = Nothing
            MitDialogen(Sub() Klick(mappe, "reloadSchema"),
                        Sub(f)
                            Dim form = CType(f, reloadSchema)
                            ' Read before btnReload so the list and the namespace label show the
                            ' state of the reopened workbook.
                            liste = form.ListBox1.Items.Cast(Of String)().ToArray()
                            raum = form.lblNamespace.Text
                            form.btnReload.PerformClick()
                        End Sub)
            Assert.Equal({"Bestellung_Map"}, liste)
            Assert.Equal(Ns, raum)
            Assert.Equal(1, mappe.XmlMaps.Count)
            ' Reloading replaces the map with a new object from the recorded schema, so the count
            ' stays 1 while the identity changes.
            Assert.NotSame(karte, mappe.XmlMaps("Bestellung_Map"))

            ' A schema moved away is reported, and the map stays.
            File.Delete(schema)
            Dim meldungen As New List(Of String)
            ' btnReload with the schema file deleted shows exactly one message and keeps the old
            ' map.
            MitDialogen(Sub() Klick(mappe, "reloadSchema"), Sub(f) CType(f, reloadSchema).btnReload.PerformClick(), MeldungLesen(meldungen))
            Assert.Single(meldungen)
            Assert.Equal(1, mappe.XmlMaps.Count)

            ' A property whose map is gone is removed when the form lists them.
            mappe.XmlMaps(1).Delete()
            ' Closing the form unused is enough: the property is removed while the list is filled.
            MitDialogen(Sub() Klick(mappe, "reloadSchema"), Sub(f) f.Close())
            ' CustomDocumentProperties is late-bound; casting through IEnumerable gives typed
            ' properties whose names can be queried.
            Assert.DoesNotContain("Bestellung_Map", CType(mappe.CustomDocumentProperties, IEnumerable).Cast(Of Microsoft.Office.Core.DocumentProperty)().Select(Function(p) p.Name))
        Finally
            mappe.Application.Quit()
        End Try
    End Sub

    <Fact>
    Public Sub SchemaNeuLaden_BindetAlleListenUndZellenDerZuordnungNeu()
        Dim mappe = Laden(zuordnen:=True)
        Try
            ' Stored as the reload expects it, schema path '|' namespace, without linking it to
            ' content.
            CType(mappe.CustomDocumentProperties, Microsoft.Office.Core.DocumentProperties).Add("Bestellung_Map", False,
                Microsoft.Office.Core.MsoDocProperties.msoPropertyTypeString, Path.Combine(Beispiele, "Bestellung.xsd") & "|" & Ns)
            Dim blatt = mappe.Worksheets(1)
            Dim karte = mappe.XmlMaps("Bestellung_Map")
            ' Two lists, at D1 and G1, check that reloading rebinds list columns as well as the
            ' single cells B1 and B2.
            For Each kopf In {"D1", "G1"}
                ' The range from the header to one row down and one column right covers two
                ' columns and two rows, for example D1:E2.
                blatt.ListObjects.Add(Excel.XlListObjectSourceType.xlSrcRange, blatt.Range(kopf, blatt.Range(kopf).Offset(1, 1)))
                blatt.Range(kopf).XPath.SetValue(karte, "/ns1:Bestellung/ns1:Positionen/ns1:Position/@Nr")
                blatt.Range(kopf).Offset(0, 1).XPath.SetValue(karte, "/ns1:Bestellung/ns1:Positionen/ns1:Position/ns1:Artikel")
            Next
            MitDialogen(Sub() Klick(mappe, "reloadSchema"), Sub(f) CType(f, reloadSchema).btnReload.PerformClick())
            Dim neu = mappe.XmlMaps("Bestellung_Map")
            Assert.NotSame(karte, neu)
            ' Every mapped cell, single or in a list, must point to the new map object.
            Assert.All({"B1", "B2", "D1", "E1", "G1", "H1"}, Sub(a) Assert.Same(neu, blatt.Range(a).XPath.Map))
            ' The XPaths stay as they were after the rebind.
            Assert.Equal({"/ns1:Bestellung/ns1:Kunde", "/ns1:Bestellung/ns1:Positionen/ns1:Position/@Nr", "/ns1:Bestellung/ns1:Positionen/ns1:Position/ns1:Artikel"},
                         {blatt.Range("B1").XPath.Value, blatt.Range("G1").XPath.Value, blatt.Range("H1").XPath.Value})
        Finally
            mappe.Application.Quit()
        End Try
    End Sub

    <Fact>
    Public Sub ZugeordneteZelle_EigenschaftenSchemaPruefenUndSchalter()
        Dim mappe = Laden(zuordnen:=True)
        Try
            Dim texte As New List(Of String)
            MitDialogen(Sub() Klick(mappe, "rangeProps"),
                        Sub(f)
                            Dim form = CType(f, rangeProps)
                            ' Mono raises Activated only where a window manager activates the window: here the test does.
                            GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {EventArgs.Empty})
                            ' Read after the activation that fills the labels.
                            texte.AddRange({form.lblActiveCell.Text, form.lblMap.Text, form.lblNamespace.Text, form.lblRepeating.Text, form.lblXPath.Text})
                            ' Button1 puts the cell's XPath on the clipboard; that is why the
                            ' XPath is expected twice.
                            form.Button1.PerformClick()
                            texte.Add(Clipboard.GetText())
                            form.Button2.PerformClick()
                            Assert.Contains("<Data ss:Type=""String"">Muster GmbH</Data>", Clipboard.GetText())
                            form.Close()
                        End Sub)
            ' The active cell label holds the address with workbook and sheet, and Repeating is
            ' "False" for the single mapped B1.
            Assert.Equal({"[Mappe1]Tabelle1!$B$1", "Bestellung_Map", Ns, "False", "/ns1:Bestellung/ns1:Kunde", "/ns1:Bestellung/ns1:Kunde"}, texte)

            Dim gezeigt As New List(Of String)
            MitDialogen(Sub() Klick(mappe, "viewSchema"), Betrachter(gezeigt))
            Assert.Contains("<xs:element name=""Bestellung"">", gezeigt(0))

            Dim meldungen As New List(Of String)
            ' Valid data gives "Alles OK.".
            MitDialogen(Sub() Klick(mappe, "validateData"), MeldungLesen(meldungen))
            ' Invalid data: Excel shows the schema's message itself, the add-in nothing more.
            mappe.Worksheets(1).Range("B2").Value = "morgen"
            MitDialogen(Sub() Klick(mappe, "validateData"), MeldungLesen(meldungen))
            mappe.Worksheets(1).Range("A5").Select()
            ' A5 has no mapping: validateData answers "Nichts zu zeigen." and the following
            ' saveAsXmlData asks for a mapped cell.
            MitDialogen(Sub() Klick(mappe, "validateData"), MeldungLesen(meldungen))
            MitDialogen(Sub() Klick(mappe, "saveAsXmlData"), MeldungLesen(meldungen))
            Assert.Contains("morgen", meldungen(1))
            ' The index filter skips Excel's own message at position 1, whose wording is checked
            ' only for the bad value.
            Assert.Equal({"Alles OK.", "Nichts zu zeigen.", "Bitte eine Zelle mit XML-Zuordnung auswählen."}, meldungen.Where(Function(m, i) i <> 1))

            ' The switch was enabled at the start (B1 is mapped) and sets the map's validation.
            Dim schalter = CType(mappe.Application.Fenster.Befehle.Items("validationOnOff"), ToolStripButton)
            Assert.True(schalter.Enabled)
            mappe.Worksheets(1).Range("B1").Select()
            schalter.PerformClick()
            Assert.True(schalter.Checked)
            ' Switching it on sets the map's own validation flag for import and export.
            Assert.True(mappe.XmlMaps(1).ShowImportExportValidationErrors)
        Finally
            mappe.Application.Quit()
        End Try
    End Sub

    <Fact>
    Public Sub ExportUndImport_PruefenGegenDasSchema()
        Dim mappe = Laden(zuordnen:=True)
        Try
            Dim meldungen As New List(Of String)
            Dim gespeichert = Neu(".xml")
            MitDialogen(Sub() Klick(mappe, "saveAsXmlData"), Datei(gespeichert))
            ' The export writes the mapped cells as elements in the schema namespace below the
            ' root.
            Assert.Equal("Muster GmbH", XDocument.Load(gespeichert).Root.Element(XNamespace.Get(Ns) + "Kunde").Value)

            Dim ziel = Neu(".xml")
            ' exportData asks for the file, then confirms with one message.
            MitDialogen(Sub() Klick(mappe, "exportData"), Datei(ziel), MeldungLesen(meldungen))
            Assert.Equal({"Die Daten wurden erfolgreich exportiert."}, meldungen)
            Assert.Equal("2026-12-01", XDocument.Load(ziel).Root.Element(XNamespace.Get(Ns) + "Datum").Value)

            ' Data the schema refuses: its error is shown, the export is cancelled and writes nothing.
            mappe.Worksheets(1).Range("B2").Value = "morgen"
            Dim abgelehnt = Neu(".xml")
            meldungen.Clear()
            MitDialogen(Sub() Klick(mappe, "exportData"), Datei(abgelehnt), MeldungLesen(meldungen))
            ' Assert.Single returns the only message, which must name the refused value.
            Assert.Contains("morgen", Assert.Single(meldungen))
            Assert.False(File.Exists(abgelehnt))

            Dim daten = Neu(".xml")
            ' A copy, because the refresh test rewrites this file.
            File.Copy(Path.Combine(Beispiele, "Bestellung.xml"), daten)
            MitDialogen(Sub() Klick(mappe, "importData"), Datei(daten))
            Assert.Equal("2026-12-01", mappe.Worksheets(1).Range("B2").Value)

            ' A file the schema refuses: its error is shown and the import cancelled.
            Dim falsch = Neu(".xml")
            ' Changing Kunde as well as Datum shows that nothing of the refused file reaches the
            ' sheet: B1 keeps "Muster GmbH".
            File.WriteAllText(falsch, File.ReadAllText(daten).Replace("2026-12-01", "gestern").Replace("Muster GmbH", "Falsch AG"))
            meldungen.Clear()
            MitDialogen(Sub() Klick(mappe, "importData"), Datei(falsch), MeldungLesen(meldungen))
            Assert.Single(meldungen)
            Assert.Equal("Muster GmbH", mappe.Worksheets(1).Range("B1").Value)

            ' Refresh reads the imported file again.
            File.WriteAllText(daten, File.ReadAllText(daten).Replace("Muster GmbH", "Neu AG"))
            ' refreshAllData opens no window, so it needs no MitDialogen.
            Klick(mappe, "refreshAllData")
            ' Refresh reads the file last imported again, now with the changed Kunde.
            Assert.Equal("Neu AG", mappe.Worksheets(1).Range("B1").Value)

            Dim karten As String = Nothing
            Dim zellen As String() = Nothing
            MitDialogen(Sub() Klick(mappe, "listAllMappings"),
                        Sub(f)
                            Dim form = CType(f, listAllMappings)
                            ' The map label shows the prefix and the namespace as "ns1:" followed
                            ' by the URI.
                            karten = form.lblMapInfo.Text
                            ' Each row joins a mapped cell's address and its XPath.
                            zellen = form.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Convert.ToString(r.Cells(0).Value) & " " & Convert.ToString(r.Cells(1).Value)).ToArray()
                            form.Close()
                        End Sub)
            Assert.Equal("ns1:" & Ns, karten)
            Assert.Equal({"Tabelle1!$B$1 /ns1:Bestellung/ns1:Kunde", "Tabelle1!$B$2 /ns1:Bestellung/ns1:Datum"}, zellen)
        Finally
            mappe.Application.Quit()
        End Try
    End Sub

    <Fact>
    Public Sub AlleZuordnungen_ZeigtDieSpaltenEinerListe()
        Dim mappe = Laden()
        Try
            MitDialogen(Sub() Klick(mappe, "loadImportToList"), Datei(Path.Combine(Beispiele, "Bestellung.xml")))
            Dim liste As String = Nothing
            Dim spalten As String() = Nothing
            MitDialogen(Sub() Klick(mappe, "listAllMappings"),
                        Sub(f)
                            Dim form = CType(f, listAllMappings)
                            ' The combo box names the list as sheet\list, and the label adds its
                            ' prefix and namespace.
                            liste = form.cboListObjects.Text & " " & form.lblListObjectInfo.Text
                            spalten = form.DataGridView2.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Convert.ToString(r.Cells(0).Value) & " " & Convert.ToString(r.Cells(1).Value)).ToArray()
                            form.Close()
                        End Sub)
            Assert.Equal("Tabelle1\Tabelle1 ns1:" & Ns, liste)
            ' A column range covers the header and both data rows.
            Assert.Equal("$A$1:$A$3 /ns1:Bestellung/ns1:Positionen/ns1:Position/@Nr", spalten(0))
            ' One row for each of the four list columns.
            Assert.Equal(4, spalten.Length)
        Finally
            mappe.Application.Quit()
        End Try
    End Sub

    <Fact>
    Public Sub CustomXml_HinzufuegenZeigenAendernEntfernen()
        Dim mappe = Laden()
        Try
            ' The file is added to the workbook as a custom XML part in the schema namespace.
            MitDialogen(Sub() Klick(mappe, "addCustomXml"), Datei(Path.Combine(Beispiele, "Bestellung.xml")))
            Assert.Equal(Ns, mappe.CustomXMLParts(1).NamespaceURI)

            Dim knoten As String() = Nothing
            Dim neu As String = Nothing
            MitDialogen(Sub() Klick(mappe, "changeCustomXml"),
                        Sub(f)
                            Dim form = CType(f, changeCustomXml)
                            ' The list holds the XPaths of the root's child nodes, with the prefix
                            ' ns0 and position indexes.
                            knoten = form.ListBox1.Items.Cast(Of String)().ToArray()
                            form.txtXML.Text = form.txtXML.Text.Replace("Muster GmbH", "Neu AG")
                            ' btnChange writes the edited text back into the part; the part's XML
                            ' is checked afterwards.
                            form.btnChange.PerformClick()
                            neu = form.txtXML.Text
                            form.Close()
                        End Sub)
            Assert.Equal({"/ns0:Bestellung[1]/ns0:Kunde[1]", "/ns0:Bestellung[1]/ns0:Datum[1]", "/ns0:Bestellung[1]/ns0:Positionen[1]"}, knoten)
            Assert.Contains(">Neu AG</Kunde>", neu)
            Assert.Contains(">Neu AG</Kunde>", mappe.CustomXMLParts(1).XML)

            Dim gezeigt As String = Nothing
            Dim uebrig As Integer = -1
            MitDialogen(Sub() Klick(mappe, "showCustomXml"),
                        Sub(f)
                            Dim form = CType(f, showCustomXml)
                            ' The form writes the part to temp.xml while it is open.
                            gezeigt = File.ReadAllText(Path.Combine(Path.GetTempPath(), "temp.xml"))
                            ' btnRemove deletes the shown part and its combo box entry, leaving
                            ' none.
                            form.btnRemove.PerformClick()
                            uebrig = form.ComboBox1.Items.Count
                            form.Close()
                        End Sub)
            Assert.Contains("Neu AG", gezeigt)
            Assert.Equal(0, uebrig)
            Assert.Equal(0, mappe.CustomXMLParts.Count)
        Finally
            mappe.Application.Quit()
        End Try
    End Sub

End Class
