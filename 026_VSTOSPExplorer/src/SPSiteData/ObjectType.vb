Option Strict Off
Option Explicit On

Namespace SPSiteData

    ''' <summary>The kinds of object GetContent and GetChanges take.</summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
    Public Enum ObjectType
        ''' <summary>
        ''' Each member is serialized by its name in the SharePoint namespace, so the spelling must
        ''' match the service's schema values.
        ''' </summary>
        VirtualServer
        ContentDatabase
        SiteCollection
        Site
        Folder
        List
        ListItem
        ListItemAttachments
    End Enum
End Namespace
