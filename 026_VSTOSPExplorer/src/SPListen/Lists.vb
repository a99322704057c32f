Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols

Namespace SPListen

    ''' <summary>
    ''' The web reference to a site's lists.asmx: the two operations SPExplorer calls.
    ''' </summary>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ListsSoap", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
    Public Class Lists
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' The service address comes from the application settings when the proxy is built. Invoke
        ''' posts to whatever Url holds at call time, so a caller can point an instance at another
        ''' site before calling.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = Global.VSTO_SPExplorer.MySettings.Default.VSTO_SPExplorer_SPListen_Lists
        End Sub

        ''' <summary>
        ''' Document/literal, wrapped: the request is sent with this URI as its SOAPAction, and its
        ''' body is one GetListCollection element in the SharePoint SOAP namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetListCollection", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetListCollection() As System.Xml.XmlNode
            ' The operation takes no arguments, so an array with upper bound -1 (zero elements) is
            ' passed. Invoke returns the response's values with the return value first.
            Dim results() As Object = Me.Invoke("GetListCollection", New Object(-1) {})
            Return CType(results(0),System.Xml.XmlNode)
        End Function

        ''' <summary>
        ''' The wrapper element is GetListItems, and the seven parameters become its child elements
        ''' under the same namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetListItems", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetListItems(ByVal listName As String, ByVal viewName As String, ByVal query As System.Xml.XmlNode, ByVal viewFields As System.Xml.XmlNode, ByVal rowLimit As String, ByVal queryOptions As System.Xml.XmlNode, ByVal webID As String) As System.Xml.XmlNode
            ' Invoke matches the argument array to the method's parameters by position, so the
            ' order here must follow the parameter list exactly.
            Dim results() As Object = Me.Invoke("GetListItems", New Object() {listName, viewName, query, viewFields, rowLimit, queryOptions, webID})
            Return CType(results(0),System.Xml.XmlNode)
        End Function
    End Class
End Namespace
