Imports System.Windows.Forms
Imports VSTO_SPExplorer
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' The SharePoint explorer (026 with 031's settings and sitedata types, 003's views types) as
''' OfficeHost loads the add-in into the Excel stand-in: its task pane against the SharePoint
''' stand-in, which .ci/run serves on 127.0.0.1:8031 (stubs/SharePoint's Site.xml).
''' </summary>
Public Class VSTOSPExplorerTests

    ''' <summary>
    ''' Base URL of the site; service paths such as /_vti_bin/sitedata.asmx are appended to it.
    ''' </summary>
    Private Const Seite = "http://127.0.0.1:8031/websites/site1"

    ''' <summary>A new workbook with the add-in; the pane with the site's URL typed in.</summary>
    Private Shared Function Bereich(ByRef mappe As Excel.Workbook) As SPExplorer
        ' Nothing as the file opens a new workbook; the add-in's pane is found among the window's
        ' task pane controls and pointed at the local site.
        mappe = InExcel(GetType(Globals), Nothing)
        Dim pane = mappe.Application.Fenster.Aufgabenbereich.Controls.OfType(Of SPExplorer)().Single()
        pane.tbURL.Text = Seite
        Return pane
    End Function

    <Fact>
    Public Sub Bereich_ZeigtVorgabenUndVerbindenListetListen()
        Dim mappe As Excel.Workbook = Nothing
        Dim elemente As List(Of Object) = Nothing
        mappe = InExcel(GetType(Globals), Nothing, elemente)
        Try
            Dim pane = mappe.Application.Fenster.Aufgabenbereich.Controls.OfType(Of SPExplorer)().Single()
            ' Checks the defaults before any input: a preset user name, a masked and empty
            ' password field, and a preset site URL that the test then replaces.
            Assert.Equal({"Administrator", "*", "", "http://sharepoint.example/websites/site1"},
                         {pane.tbBenutzername.Text, pane.tbKennwort.PasswordChar.ToString(), pane.tbKennwort.Text, pane.tbURL.Text})
            pane.tbURL.Text = Seite
            pane.tbKennwort.Text = "geheim"
            ' An empty message list means the connection succeeded without an error box.
            Assert.Empty(MitMeldungen(Sub() pane.bnVerbinden.PerformClick()))
            Assert.Equal({"Aufgaben", "Kontakte", "Freigegebene Dokumente"}, pane.liListen.Items.Cast(Of String)())
        Finally
            ' Beenden unloads the add-in with the objects collected at load, before the window
            ' closes.
            OfficeHost.Anpassung.Beenden(elemente)
            mappe.Application.Fenster.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Verbinden_OhneServerMeldetSystemfehler()
        Dim mappe As Excel.Workbook = Nothing
        Dim pane = Bereich(mappe)
        Try
            ' Nothing listens on port 1, so connecting fails with a single system-error message
            ' box and the list stays empty.
            pane.tbURL.Text = "http://127.0.0.1:1/websites/site1"
            Dim meldungen = MitMeldungen(Sub() pane.bnVerbinden.PerformClick())
            Assert.StartsWith("System-Error:", Assert.Single(meldungen))
            Assert.Empty(pane.liListen.Items)
        Finally
            mappe.Application.Fenster.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ListeWaehlen_ZeigtAnsichtenUndUebernehmenSchreibtTitelInsBlatt()
        Dim mappe As Excel.Workbook = Nothing
        Dim pane = Bereich(mappe)
        Try
            pane.bnVerbinden.PerformClick()
            ' Selecting a list loads its views without showing any message.
            Assert.Empty(MitMeldungen(Sub() pane.liListen.SelectedIndex = 0))
            Assert.Equal({"Alle Aufgaben", "Meine Aufgaben"}, pane.liViews.Items.Cast(Of String)())

            Dim blatt As Excel.Worksheet = mappe.Worksheets(1)
            ' Uebernehmen writes from the selected cell down: the list title in B3, then one item
            ' title per row, leaving B7 empty after the last item.
            blatt.Range("B3").Select()
            pane.bnUebernehmen.PerformClick()
            Assert.Equal({"Aufgaben", "Angebot schreiben", "Kunden anrufen", "Rechnung prüfen", ""},
                         {"B3", "B4", "B5", "B6", "B7"}.Select(Function(a) Convert.ToString(blatt.Range(a).Value)))
        Finally
            mappe.Application.Fenster.Close()
        End Try
    End Sub

    <Fact>
    Public Sub GetWebIDUndGetListItems_AlsOeffentlicheAufrufe()
        Dim mappe As Excel.Workbook = Nothing
        Dim pane = Bereich(mappe)
        Try
            ' GetWebID is public and answers without a prior connect; the expected ID is the same
            ' one SiteData_GetWeb returns as WebID in braces.
            Assert.Equal(New Guid("5c8a7e2d-3f41-4b6a-9d0e-1a2b3c4d5e6f"), pane.GetWebID(Nothing))
            pane.bnVerbinden.PerformClick()
            ' The entry that does not exist is added for the failure case below; selecting
            ' Kontakte first reads a real list's items.
            pane.liListen.Items.Add("Gibt es nicht")
            pane.liListen.SelectedItem = "Kontakte"
            ' local-name() matches the row elements whatever namespace prefix they carry.
            Dim zeilen = pane.GetListItems().SelectNodes("//*[local-name()='row']").Cast(Of Xml.XmlNode)()
            Assert.Equal({"Müller", "Schmidt"}, zeilen.Select(Function(z) z.Attributes("ows_LinkTitleNoMenu").Value))

            ' An unknown list: the service's fault comes wrapped.
            MitMeldungen(Sub() pane.liListen.SelectedItem = "Gibt es nicht")
            ' GetListItems wraps the service's SoapException in a SystemException with a fixed
            ' message.
            Dim fehler = Assert.Throws(Of SystemException)(Function() pane.GetListItems())
            Assert.Equal("Fehler in GetListItems", fehler.Message)
            Assert.IsType(Of Web.Services.Protocols.SoapException)(fehler.InnerException)

            ' With an unreachable URL, GetWebID fails in the same way with its own message.
            pane.tbURL.Text = "http://127.0.0.1:1/websites/site1"
            Assert.Equal("Fehler in GetWebID", Assert.Throws(Of SystemException)(Function() pane.GetWebID(Nothing)).Message)
        Finally
            mappe.Application.Fenster.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SiteData_GetWebLiefertWebUndListen()
        ' Calls the SiteData web service directly, without the pane.
        Dim dienst As New SPSiteData.SiteData() With {.Url = Seite & "/_vti_bin/sitedata.asmx"}
        Dim meta As SPSiteData._sWebMetadata = Nothing
        Dim webs As SPSiteData._sWebWithTime() = Nothing
        Dim listen As SPSiteData._sListWithTime() = Nothing
        Dim urls As SPSiteData._sFPUrl() = Nothing
        Dim rollen As String = Nothing
        Dim benutzer As String() = Nothing
        Dim gruppen As String() = Nothing
        ' GetWeb returns 0 and fills all its ByRef arguments; only the metadata and the lists are
        ' checked.
        Assert.Equal(0UI, dienst.GetWeb(meta, webs, listen, urls, rollen, benutzer, gruppen))
        Assert.Equal({"Site1", "{5c8a7e2d-3f41-4b6a-9d0e-1a2b3c4d5e6f}"}, {meta.Title, meta.WebID})
        ' IsEmpty comes back once per list in the service's order, and only the third list is
        ' empty.
        Assert.Equal({False, False, True}, listen.Select(Function(l) l.IsEmpty))
    End Sub
End Class
