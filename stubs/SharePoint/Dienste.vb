' Stand-in for a SharePoint site's web services (lists.asmx, views.asmx, sitedata.asmx in the
' SharePoint SOAP namespace): the operations GetListCollection, GetListItems, GetViewCollection and
' GetWeb, answered from the site file Site.xml beside the site's _vti_bin folder. It asks for no
' sign-in, so it accepts whatever credentials a client brings.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml

''' <summary>The site the request goes to, read from its Site.xml.</summary>
Module Seite
    Public Const Soap = "http://schemas.microsoft.com/sharepoint/soap/"

    Public Function Laden(dienst As WebService) As XmlDocument
        Dim site As New XmlDocument()
        site.Load(dienst.Server.MapPath("../Site.xml"))
        Return site
    End Function

    ''' <summary>A list by its title or its ID, as SharePoint takes either.</summary>
    Public Function Liste(site As XmlDocument, listName As String) As XmlElement
        For Each l As XmlElement In site.DocumentElement.SelectNodes("List")
            If String.Equals(l.GetAttribute("Title"), listName, StringComparison.OrdinalIgnoreCase) OrElse
               String.Equals(l.GetAttribute("ID"), listName, StringComparison.OrdinalIgnoreCase) Then Return l
        Next
        Throw New SoapException("Die Liste ist nicht vorhanden: " & listName, SoapException.ServerFaultCode)
    End Function

    ''' <summary>An element in the SOAP namespace with the attributes of the site file's element.</summary>
    Public Function Kopie(antwort As XmlDocument, name As String, quelle As XmlElement) As XmlElement
        Dim e = antwort.CreateElement(name, Soap)
        For Each a As XmlAttribute In quelle.Attributes
            e.SetAttribute(a.Name, a.Value)
        Next
        Return e
    End Function
End Module

<WebService([Namespace]:=Seite.Soap)>
Public Class Lists
    Inherits WebService

    <WebMethod()>
    Public Function GetListCollection() As XmlNode
        Dim site = Seite.Laden(Me)
        Dim antwort As New XmlDocument()
        Dim listen = antwort.AppendChild(antwort.CreateElement("Lists", Seite.Soap))
        For Each l As XmlElement In site.DocumentElement.SelectNodes("List")
            Dim e = Seite.Kopie(antwort, "List", l)
            e.SetAttribute("ItemCount", l.SelectNodes("Item").Count.ToString())
            listen.AppendChild(e)
        Next
        Return listen
    End Function

    ''' <summary>
    ''' The list's items as a rowset, each with its ID, Title and LinkTitleNoMenu. The view, when
    ''' named, must be one of the list's; the web, when named, the site's; a row limit takes the
    ''' first rows. The query, view fields and options take no part here.
    ''' </summary>
    <WebMethod()>
    Public Function GetListItems(listName As String, viewName As String, query As XmlNode, viewFields As XmlNode, rowLimit As String,
                                 queryOptions As XmlNode, webID As String) As XmlNode
        Dim site = Seite.Laden(Me)
        If Not String.IsNullOrEmpty(webID) AndAlso New Guid(webID) <> New Guid(site.DocumentElement.GetAttribute("WebID")) Then
            Throw New SoapException("Das Web ist nicht vorhanden: " & webID, SoapException.ServerFaultCode)
        End If
        Dim l = Seite.Liste(site, listName)
        If Not String.IsNullOrEmpty(viewName) AndAlso l.SelectSingleNode("View[@DisplayName='" & viewName.Replace("'", "") & "']") Is Nothing Then
            Throw New SoapException("Die Ansicht ist nicht vorhanden: " & viewName, SoapException.ServerFaultCode)
        End If
        Dim eintraege = l.SelectNodes("Item").Cast(Of XmlElement)()
        Dim grenze As Integer
        If Integer.TryParse(rowLimit, grenze) AndAlso grenze > 0 Then eintraege = eintraege.Take(grenze)

        Dim antwort As New XmlDocument()
        Const Rowset = "urn:schemas-microsoft-com:rowset", Zeilen = "#RowsetSchema"
        Dim liste = antwort.AppendChild(antwort.CreateElement("listitems", Seite.Soap))
        liste.Attributes.Append(antwort.CreateAttribute("xmlns:rs", "http://www.w3.org/2000/xmlns/")).Value = Rowset
        liste.Attributes.Append(antwort.CreateAttribute("xmlns:z", "http://www.w3.org/2000/xmlns/")).Value = Zeilen
        Dim daten = CType(liste.AppendChild(antwort.CreateElement("rs", "data", Rowset)), XmlElement)
        daten.SetAttribute("ItemCount", eintraege.Count().ToString())
        Dim nummer = 0
        For Each eintrag In eintraege
            nummer += 1
            Dim zeile = CType(daten.AppendChild(antwort.CreateElement("z", "row", Zeilen)), XmlElement)
            zeile.SetAttribute("ows_ID", nummer.ToString())
            zeile.SetAttribute("ows_Title", eintrag.GetAttribute("Title"))
            zeile.SetAttribute("ows_LinkTitleNoMenu", eintrag.GetAttribute("Title"))
        Next
        Return liste
    End Function
End Class

<WebService([Namespace]:=Seite.Soap)>
Public Class Views
    Inherits WebService

    <WebMethod()>
    Public Function GetViewCollection(listName As String) As XmlNode
        Dim l = Seite.Liste(Seite.Laden(Me), listName)
        Dim antwort As New XmlDocument()
        Dim ansichten = antwort.AppendChild(antwort.CreateElement("Views", Seite.Soap))
        For Each v As XmlElement In l.SelectNodes("View")
            ansichten.AppendChild(Seite.Kopie(antwort, "View", v))
        Next
        Return ansichten
    End Function
End Class

<WebService([Namespace]:=Seite.Soap)>
Public Class SiteData
    Inherits WebService

    ''' <summary>The web's metadata (its ID and title) and its lists; no sub-webs, folders or roles.</summary>
    <WebMethod()>
    Public Function GetWeb(<Runtime.InteropServices.Out()> ByRef sWebMetadata As _sWebMetadata,
                           <Runtime.InteropServices.Out()> ByRef vWebs() As _sWebWithTime,
                           <Runtime.InteropServices.Out()> ByRef vLists() As _sListWithTime,
                           <Runtime.InteropServices.Out()> ByRef vFPUrls() As _sFPUrl,
                           <Runtime.InteropServices.Out()> ByRef strRoles As String,
                           <Runtime.InteropServices.Out()> ByRef vRolesUsers() As String,
                           <Runtime.InteropServices.Out()> ByRef vRolesGroups() As String) As UInteger
        Dim site = Seite.Laden(Me).DocumentElement
        sWebMetadata = New _sWebMetadata() With {.WebID = site.GetAttribute("WebID"), .Title = site.GetAttribute("Title")}
        vLists = site.SelectNodes("List").Cast(Of XmlElement)().
            Select(Function(l) New _sListWithTime() With {.InternalName = l.GetAttribute("ID"), .IsEmpty = l.SelectSingleNode("Item") Is Nothing}).ToArray()
        vWebs = {}
        vFPUrls = {}
        strRoles = ""
        vRolesUsers = {}
        vRolesGroups = {}
        Return 0
    End Function
End Class

Public Class _sWebMetadata
    Public WebID As String
    Public Title As String
End Class

Public Class _sWebWithTime
    Public Url As String
End Class

Public Class _sListWithTime
    Public InternalName As String
    Public IsEmpty As Boolean
End Class

Public Class _sFPUrl
    Public Url As String
End Class
