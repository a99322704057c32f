Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols

Namespace SPViews

    ''' <summary>
    ''' The web reference to a site's views.asmx: the operation SPExplorer calls.
    ''' </summary>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ViewsSoap", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
    Public Class Views
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' The endpoint is read from the application settings at construction. Setting Url before a
        ''' call targets another site's views service.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = Global.VSTO_SPExplorer.MySettings.Default.VSTO_SPExplorer_SPViews_Views
        End Sub

        ''' <summary>
        ''' Document/literal, wrapped: this URI is the SOAPAction, and listName travels as a child
        ''' of a GetViewCollection element in the SharePoint namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.microsoft.com/sharepoint/soap/GetViewCollection", RequestNamespace:="http://schemas.microsoft.com/sharepoint/soap/", ResponseNamespace:="http://schemas.microsoft.com/sharepoint/soap/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetViewCollection(ByVal listName As String) As System.Xml.XmlNode
            ' Invoke takes the single argument by position and returns the response's values, with
            ' the return value as element 0.
            Dim results() As Object = Me.Invoke("GetViewCollection", New Object() {listName})
            Return CType(results(0),System.Xml.XmlNode)
        End Function
    End Class
End Namespace
