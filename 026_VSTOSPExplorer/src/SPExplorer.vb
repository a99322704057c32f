''' <summary>
''' Windows form that signs in to a SharePoint site's web services with the entered user name and
''' password, lists the site's lists and the views of the selected list, and writes the titles of
''' the selected list's items into the active Excel sheet. The Load handler creates one shared
''' credential object and the list and view proxies before any other handler runs. The connect
''' button fills that credential and the proxies' URLs, so it must run before a list can be chosen.
''' Applying a list calls GetListItems, which first calls GetWebID through the site-data service. It
''' then writes the list name to the active cell and the item titles into the cells below it.
''' </summary>
Public Class SPExplorer
    ''' <summary>
    ''' Shared by the list, view and site-data proxies; its user name and password are set only in
    ''' the connect handler.
    ''' </summary>
    Dim SPCred As System.Net.NetworkCredential
    Dim SPLists As SPListen.Lists
    Dim SPViews As SPViews.Views

    Private Sub bnVerbinden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnVerbinden.Click
        Try
            Dim SPVieNode As Xml.XmlNode
            Dim SPListNode As Xml.XmlNode
            SPCred.UserName = tbBenutzername.Text
            SPCred.Password = tbKennwort.Text
            ' The service URL is the site URL plus a fixed path, e.g. a site at ".../site1" gives
            ' ".../site1/_vti_bin/lists.asmx".
            SPLists.Url = tbURL.Text + "/_vti_bin/lists.asmx"
            SPViews.Url = tbURL.Text + "/_vti_bin/views.asmx"
            SPLists.Credentials = SPCred
            SPLists.Timeout = 10000
            SPViews.Credentials = SPCred
            SPViews.Timeout = 1000

            'Lists hinzufügen
            SPVieNode = SPLists.GetListCollection
            ' Clearing first makes a repeated connect replace the list titles rather than append
            ' to them.
            Me.liListen.Items.Clear()
            For Each SPListNode In SPVieNode.ChildNodes
                ' The Title shown here is the name later passed to the view and item calls.
                Me.liListen.Items.Add(SPListNode.Attributes("Title").InnerText)
            Next
        Catch SPXmlExep As Xml.XmlException
            ' XmlException derives from SystemException, so it must be caught first to get its own
            ' message.
            MessageBox.Show("Xml-Error:" + SPXmlExep.Message, My.Application.Info.Title)
        Catch SPSystemExep As SystemException
            MessageBox.Show("System-Error:" + SPSystemExep.Message, My.Application.Info.Title)
        End Try
    End Sub

    Private Sub SPExplorer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SPCred = New System.Net.NetworkCredential
        SPLists = New SPListen.Lists()
        SPViews = New SPViews.Views

        tbBenutzername.Text = "Administrator"
        tbKennwort.PasswordChar = "*"c
        tbKennwort.Text = ""
        tbURL.Text = "http://sharepoint.example/websites/site1"
    End Sub

    Private Sub liListen_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles liListen.SelectedIndexChanged
        Dim SPNode As Xml.XmlNode
        Try
            ' SelectedItem is one of the title strings added in the connect handler.
            SPNode = SPViews.GetViewCollection(liListen.SelectedItem)
            Dim SPListNode As Xml.XmlNode
            Me.liViews.Items.Clear()
            For Each SPListNode In SPNode.ChildNodes
                Me.liViews.Items.Add(SPListNode.Attributes("DisplayName").InnerText)
            Next
        Catch SPWebExep As Net.WebException
            MessageBox.Show("Web-Error:" + SPWebExep.Message, My.Application.Info.Title)
        Catch SPSystemExep As SystemException
            MessageBox.Show("System-Error:" + SPSystemExep.Message, My.Application.Info.Title)
        End Try
    End Sub

    Private Sub bnUebernehmen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnUebernehmen.Click
        Dim SPListItems As Xml.XmlNode
        Dim SPColumn As List(Of String)

        ' Errors from this call are reported here and end the handler.
        Try
            ' GetListItems wraps any SystemException, so every failure there is shown here and
            ' nothing is written to the sheet.
            SPListItems = GetListItems()
        Catch SPSystemExep As SystemException
            MessageBox.Show("System-Error:" + SPSystemExep.Message, My.Application.Info.Title)
            Exit Sub
        End Try

        SPColumn = New List(Of String)
        'alle Items in Einzelbestandteile zerhacken und ausgeben
        Try
            Dim SPitRows As Xml.XmlNode
            Dim SPiRows As Integer
            Dim SPTitle As String
            'Columns füllen
            For Each SPitRows In SPListItems
                For SPiRows = 0 To SPitRows.ChildNodes.Count - 1
                    If SPitRows.ChildNodes.Item(SPiRows).Name = "z:row" Then
                        'nur bei Rows die Titles füllen
                        SPTitle = SPitRows.ChildNodes.Item(SPiRows).Attributes("ows_LinkTitleNoMenu").Value
                        SPColumn.Add(SPTitle)
                    End If
                Next
            Next
        Catch SPSystemExep As SystemException
            MessageBox.Show("System-Error:" + SPSystemExep.Message, My.Application.Info.Title)
            Exit Sub
        End Try

        Dim SPRange As Microsoft.Office.Interop.Excel.Range
        Dim SPi As Integer
        SPRange = Globals.ThisAddIn.Application.ActiveCell
        SPi = 2

        ' The active cell receives the list name as a header.
        SPRange.Value = liListen.Text

        For Each SPColWert As String In SPColumn
            ' Cells(n) counts from the active cell itself, so a header in B3 puts the titles in
            ' B4, B5 and so on.
            SPRange.Cells(SPi).Value = SPColWert
            SPi = SPi + 1
        Next
    End Sub

    Public Function GetWebID(ByVal SPPfad As String) As Guid
        Dim SPsData As New SPSiteData.SiteData
        Dim SPReturn As Integer
        Dim SPListen() As SPSiteData._sListWithTime
        Dim SPMeta As SPSiteData._sWebMetadata
        Dim SPWebs() As SPSiteData._sWebWithTime
        Dim SPFPB() As SPSiteData._sFPUrl
        Dim SPName() As String
        Dim SPURL As String
        Dim SPPerm() As String

        Try
            SPsData.Credentials = SPCred
            SPsData.Url = tbURL.Text + "/_vti_bin/sitedata.asmx"
            ' GetWeb fills all the ByRef arguments, but only the web metadata is used afterwards.
            SPReturn = SPsData.GetWeb(SPMeta, SPWebs, SPListen, SPFPB, SPURL, SPPerm, SPName)
            ' A WebID that is not in GUID format throws here, and the catch below wraps that
            ' error.
            Dim SPGuid As New Guid(SPMeta.WebID)
            Return SPGuid
        Catch e As SystemException
            ' The original error stays available as the InnerException.
            Throw New SystemException("Fehler in GetWebID", e)
        End Try
    End Function

    Public Function GetListItems() As Xml.XmlNode
        ' This local proxy hides the field, so the connect handler's timeout does not apply to it.
        Dim SPLists As New SPListen.Lists

        Try
            SPLists.Url = tbURL.Text + "/_vti_bin/lists.asmx"
            SPLists.Credentials = SPCred

            Dim SPGuid As Guid
            Dim SPQNode As Xml.XmlNode
            Dim SPQVFN As Xml.XmlNode
            Dim SPQOptsN As Xml.XmlNode
            Dim SPQueryDoc As New Xml.XmlDocument

            ' One scratch document supplies the empty Query, ViewFields and QueryOptions elements
            ' passed to the service.
            SPQueryDoc.LoadXml("<Document><Query/><ViewFields/><QueryOptions/></Document>")
            SPQNode = SPQueryDoc.SelectSingleNode("//Query")
            SPQVFN = SPQueryDoc.SelectSingleNode("//ViewFields")
            SPQOptsN = SPQueryDoc.SelectSingleNode("//QueryOptions")

            SPGuid = GetWebID(tbURL.Text)
            Dim SPSystem As Xml.XmlNode
            ' The list is addressed by its displayed title, with empty strings for the view name
            ' and the row limit.
            SPSystem = SPLists.GetListItems(liListen.Text, String.Empty, SPQNode, SPQVFN, String.Empty, SPQOptsN, SPGuid.ToString)
            Return SPSystem
        Catch SPSystemExep As SystemException
            Throw New SystemException("Fehler in GetListItems", SPSystemExep)
        End Try
    End Function
End Class
