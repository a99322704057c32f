' Wraps the ListsSoap SOAP contract in a WCF client built on ClientBase. Most operations appear as
' a pair of members. One implements the interface and forwards a whole request message to the
' channel that ClientBase creates. The other is a public overload that takes plain arguments,
' packs them into a new request and body, calls the first member through the interface, and
' returns the result field from the response body. Callers pick a constructor, which fixes the
' endpoint, and then call the plain overloads. Every call on one instance shares the same
' underlying channel.
Imports System
Imports System.ServiceModel
Imports System.Xml


''' <summary>
''' Gets its channel management from ClientBase and also implements ListsSoap itself, so an instance
''' can be passed wherever the contract is expected while still offering argument-style overloads.
''' DebuggerStepThrough makes the debugger step over these members rather than into them. A WCF
''' channel that has hit a communication error is left faulted, so after such an error a new
''' instance is needed for further calls.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class ListsSoapClient
    Inherits System.ServiceModel.ClientBase(Of VSTO_SPExplorer.SPListen.ListsSoap)
    Implements VSTO_SPExplorer.SPListen.ListsSoap
    
    ''' <summary>
    ''' Uses the endpoint configured for the ListsSoap contract in the application configuration.
    ''' ClientBase throws if it finds no usable endpoint, or more than one, for the contract.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Selects a named endpoint element from configuration, which is required when several
    ''' endpoints exist for this contract.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String)
        MyBase.New(endpointConfigurationName)
    End Sub
    
    ''' <summary>
    ''' Takes the binding and behaviours from the named endpoint but replaces its address with the
    ''' given string. A malformed address string fails when ClientBase turns it into an
    ''' EndpointAddress.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' Same as the string-address overload, but takes an already built EndpointAddress, which can
    ''' carry identity or headers along with the URI.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' Builds the client entirely in code and reads no configuration entry. Settings such as
    ''' security or message size limits must therefore already be set on the binding object passed
    ''' in.
    ''' </summary>
    Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(binding, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' Forwards the wrapped request unchanged to the channel and returns its response. Reading
    ''' Channel creates and opens the channel on first use, so the first call on an instance pays
    ''' that cost. The member has a prefixed name, but the Implements clause wires it to
    ''' ListsSoap.GetList, which is why the plain GetList below can reach it only through an
    ''' interface cast.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function SPListen_ListsSoap_GetList(ByVal request As VSTO_SPExplorer.SPListen.GetListRequest) As VSTO_SPExplorer.SPListen.GetListResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.GetList
        Return MyBase.Channel.GetList(request)
    End Function
    
    ''' <summary>
    ''' Builds a fresh request and body on every call, so requests never share state between calls.
    ''' listName is passed through without any check; a rejection by the service surfaces as an
    ''' exception from the channel call, not as a return value.
    ''' </summary>
    Public Function GetList(ByVal listName As String) As System.Xml.XmlElement
        Dim inValue As VSTO_SPExplorer.SPListen.GetListRequest = New VSTO_SPExplorer.SPListen.GetListRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.GetListRequestBody
        inValue.Body.listName = listName
        ' The cast to ListsSoap routes the call through the interface map to
        ' SPListen_ListsSoap_GetList. The class has no public GetList that takes a request object,
        ' so calling GetList on Me with inValue would not compile.
        Dim retVal As VSTO_SPExplorer.SPListen.GetListResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).GetList(inValue)
        ' Unwraps the XML element held in the response body. If a response arrived without a body,
        ' this line would throw NullReferenceException rather than return Nothing.
        Return retVal.Body.GetListResult
    End Function
    
    ''' <summary>
    ''' Unlike GetList, this interface member keeps the operation's own name. It therefore overloads
    ''' the string version below by parameter type, and EditorBrowsable Advanced hides it from basic
    ''' IntelliSense listings.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function GetListAndView(ByVal request As VSTO_SPExplorer.SPListen.GetListAndViewRequest) As VSTO_SPExplorer.SPListen.GetListAndViewResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.GetListAndView
        Return MyBase.Channel.GetListAndView(request)
    End Function
    
    ''' <summary>
    ''' Sends the list and view names together in one body and returns the single result element
    ''' taken from the response body.
    ''' </summary>
    Public Function GetListAndView(ByVal listName As String, ByVal viewName As String) As System.Xml.XmlElement
        Dim inValue As VSTO_SPExplorer.SPListen.GetListAndViewRequest = New VSTO_SPExplorer.SPListen.GetListAndViewRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.GetListAndViewRequestBody
        inValue.Body.listName = listName
        inValue.Body.viewName = viewName
        ' The request overload is public here, so the cast is not needed to find it. It still
        ' keeps this wrapper on the same interface path as the others.
        Dim retVal As VSTO_SPExplorer.SPListen.GetListAndViewResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).GetListAndView(inValue)
        Return retVal.Body.GetListAndViewResult
    End Function
    
    ''' <summary>
    ''' Carries the same prefix as the GetList member, so the string DeleteList overload cannot call
    ''' it by name and uses the interface cast instead.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function SPListen_ListsSoap_DeleteList(ByVal request As VSTO_SPExplorer.SPListen.DeleteListRequest) As VSTO_SPExplorer.SPListen.DeleteListResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.DeleteList
        Return MyBase.Channel.DeleteList(request)
    End Function
    
    ''' <summary>
    ''' Returns nothing to the caller. The channel call still blocks until the response arrives, so
    ''' a failure is thrown from this method, and a normal return means a response came back.
    ''' </summary>
    Public Sub DeleteList(ByVal listName As String)
        Dim inValue As VSTO_SPExplorer.SPListen.DeleteListRequest = New VSTO_SPExplorer.SPListen.DeleteListRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.DeleteListRequestBody
        inValue.Body.listName = listName
        Dim retVal As VSTO_SPExplorer.SPListen.DeleteListResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).DeleteList(inValue)
    End Sub
    
    ''' <summary>
    ''' Request-level entry point for AddList. A caller that already holds a built AddListRequest
    ''' can use it directly and skip the argument packing done by the overload below.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function AddList(ByVal request As VSTO_SPExplorer.SPListen.AddListRequest) As VSTO_SPExplorer.SPListen.AddListResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.AddList
        Return MyBase.Channel.AddList(request)
    End Function
    
    ''' <summary>
    ''' Packs the name, description and an integer template number into the body. templateID is
    ''' copied with no range check, so zero or negative values reach the service unchanged.
    ''' </summary>
    Public Function AddList(ByVal listName As String, ByVal description As String, ByVal templateID As Integer) As System.Xml.XmlElement
        Dim inValue As VSTO_SPExplorer.SPListen.AddListRequest = New VSTO_SPExplorer.SPListen.AddListRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.AddListRequestBody
        inValue.Body.listName = listName
        inValue.Body.description = description
        inValue.Body.templateID = templateID
        Dim retVal As VSTO_SPExplorer.SPListen.AddListResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).AddList(inValue)
        Return retVal.Body.AddListResult
    End Function
    
    ''' <summary>
    ''' Message-level form of AddListFromFeature, handed to the channel as is.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function AddListFromFeature(ByVal request As VSTO_SPExplorer.SPListen.AddListFromFeatureRequest) As VSTO_SPExplorer.SPListen.AddListFromFeatureResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.AddListFromFeature
        Return MyBase.Channel.AddListFromFeature(request)
    End Function
    
    ''' <summary>
    ''' Like AddList, but the body also carries a feature Guid. Guid is a value type and cannot be
    ''' Nothing, so the body always carries some featureID value.
    ''' </summary>
    Public Function AddListFromFeature(ByVal listName As String, ByVal description As String, ByVal featureID As System.Guid, ByVal templateID As Integer) As System.Xml.XmlElement
        Dim inValue As VSTO_SPExplorer.SPListen.AddListFromFeatureRequest = New VSTO_SPExplorer.SPListen.AddListFromFeatureRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.AddListFromFeatureRequestBody
        inValue.Body.listName = listName
        inValue.Body.description = description
        inValue.Body.featureID = featureID
        inValue.Body.templateID = templateID
        Dim retVal As VSTO_SPExplorer.SPListen.AddListFromFeatureResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).AddListFromFeature(inValue)
        Return retVal.Body.AddListFromFeatureResult
    End Function
    
    ''' <summary>
    ''' Passes a fully built UpdateListRequest straight to the channel.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function UpdateList(ByVal request As VSTO_SPExplorer.SPListen.UpdateListRequest) As VSTO_SPExplorer.SPListen.UpdateListResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.UpdateList
        Return MyBase.Channel.UpdateList(request)
    End Function
    
    ''' <summary>
    ''' Sends the list's schema changes as a properties element, three separate field fragments for
    ''' new, updated and deleted fields, and a version string. Each XmlElement is stored in the body
    ''' as the reference it was passed as, and Nothing is stored as Nothing. The method returns the
    ''' element found in UpdateListResult.
    ''' </summary>
    Public Function UpdateList(ByVal listName As String, ByVal listProperties As System.Xml.XmlElement, ByVal newFields As System.Xml.XmlElement, ByVal updateFields As System.Xml.XmlElement, ByVal deleteFields As System.Xml.XmlElement, ByVal listVersion As String) As System.Xml.XmlElement
        Dim inValue As VSTO_SPExplorer.SPListen.UpdateListRequest = New VSTO_SPExplorer.SPListen.UpdateListRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.UpdateListRequestBody
        inValue.Body.listName = listName
        inValue.Body.listProperties = listProperties
        inValue.Body.newFields = newFields
        inValue.Body.updateFields = updateFields
        inValue.Body.deleteFields = deleteFields
        ' listVersion travels as plain text and is neither parsed nor validated here.
        inValue.Body.listVersion = listVersion
        Dim retVal As VSTO_SPExplorer.SPListen.UpdateListResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).UpdateList(inValue)
        Return retVal.Body.UpdateListResult
    End Function
    
    ''' <summary>
    ''' Forwards the collection request to the channel. This request has no parameter fields of its
    ''' own.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function GetListCollection(ByVal request As VSTO_SPExplorer.SPListen.GetListCollectionRequest) As VSTO_SPExplorer.SPListen.GetListCollectionResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.GetListCollection
        Return MyBase.Channel.GetListCollection(request)
    End Function
    
    ''' <summary>
    ''' Takes no arguments, but a request and a body are still created so the outgoing message has
    ''' the body part the contract defines, even though no body field is set.
    ''' </summary>
    Public Function GetListCollection() As System.Xml.XmlElement
        Dim inValue As VSTO_SPExplorer.SPListen.GetListCollectionRequest = New VSTO_SPExplorer.SPListen.GetListCollectionRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.GetListCollectionRequestBody
        Dim retVal As VSTO_SPExplorer.SPListen.GetListCollectionResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).GetListCollection(inValue)
        Return retVal.Body.GetListCollectionResult
    End Function
    
    ''' <summary>
    ''' Message-level GetListItems, for sending a request whose body was built or reused elsewhere.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function GetListItems(ByVal request As VSTO_SPExplorer.SPListen.GetListItemsRequest) As VSTO_SPExplorer.SPListen.GetListItemsResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.GetListItems
        Return MyBase.Channel.GetListItems(request)
    End Function
    
    ''' <summary>
    ''' Copies seven query parameters into the body. rowLimit is typed String, so a limit of 100 is
    ''' passed as "100" and is never converted or range-checked here. query, viewFields and
    ''' queryOptions are XML fragments placed in the body by reference.
    ''' </summary>
    Public Function GetListItems(ByVal listName As String, ByVal viewName As String, ByVal query As System.Xml.XmlElement, ByVal viewFields As System.Xml.XmlElement, ByVal rowLimit As String, ByVal queryOptions As System.Xml.XmlElement, ByVal webID As String) As System.Xml.XmlElement
        Dim inValue As VSTO_SPExplorer.SPListen.GetListItemsRequest = New VSTO_SPExplorer.SPListen.GetListItemsRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.GetListItemsRequestBody
        inValue.Body.listName = listName
        inValue.Body.viewName = viewName
        inValue.Body.query = query
        inValue.Body.viewFields = viewFields
        inValue.Body.rowLimit = rowLimit
        inValue.Body.queryOptions = queryOptions
        ' webID is forwarded as given, so Nothing simply leaves that body field as Nothing.
        inValue.Body.webID = webID
        Dim retVal As VSTO_SPExplorer.SPListen.GetListItemsResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).GetListItems(inValue)
        Return retVal.Body.GetListItemsResult
    End Function
    
    ''' <summary>
    ''' Hands GetListItemChanges requests to the channel without change.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function GetListItemChanges(ByVal request As VSTO_SPExplorer.SPListen.GetListItemChangesRequest) As VSTO_SPExplorer.SPListen.GetListItemChangesResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.GetListItemChanges
        Return MyBase.Channel.GetListItemChanges(request)
    End Function
    
    ''' <summary>
    ''' since is typed String, so the caller must already format a point in time as text. This
    ''' method performs no date conversion.
    ''' </summary>
    Public Function GetListItemChanges(ByVal listName As String, ByVal viewFields As System.Xml.XmlElement, ByVal since As String, ByVal contains As System.Xml.XmlElement) As System.Xml.XmlElement
        Dim inValue As VSTO_SPExplorer.SPListen.GetListItemChangesRequest = New VSTO_SPExplorer.SPListen.GetListItemChangesRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.GetListItemChangesRequestBody
        inValue.Body.listName = listName
        inValue.Body.viewFields = viewFields
        inValue.Body.since = since
        inValue.Body.contains = contains
        Dim retVal As VSTO_SPExplorer.SPListen.GetListItemChangesResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).GetListItemChanges(inValue)
        Return retVal.Body.GetListItemChangesResult
    End Function
    
    ''' <summary>
    ''' Hands the token-based change request to the channel without change.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function GetListItemChangesSinceToken(ByVal request As VSTO_SPExplorer.SPListen.GetListItemChangesSinceTokenRequest) As VSTO_SPExplorer.SPListen.GetListItemChangesSinceTokenResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.GetListItemChangesSinceToken
        Return MyBase.Channel.GetListItemChangesSinceToken(request)
    End Function
    
    ''' <summary>
    ''' Extends the GetListItems parameter set with a change token and a contains filter.
    ''' changeToken is copied as an opaque string, and this class neither reads, stores nor updates
    ''' it between calls. A caller that wants incremental reads must therefore keep the token
    ''' itself.
    ''' </summary>
    Public Function GetListItemChangesSinceToken(ByVal listName As String, ByVal viewName As String, ByVal query As System.Xml.XmlElement, ByVal viewFields As System.Xml.XmlElement, ByVal rowLimit As String, ByVal queryOptions As System.Xml.XmlElement, ByVal changeToken As String, ByVal contains As System.Xml.XmlElement) As System.Xml.XmlElement
        Dim inValue As VSTO_SPExplorer.SPListen.GetListItemChangesSinceTokenRequest = New VSTO_SPExplorer.SPListen.GetListItemChangesSinceTokenRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.GetListItemChangesSinceTokenRequestBody
        inValue.Body.listName = listName
        inValue.Body.viewName = viewName
        inValue.Body.query = query
        inValue.Body.viewFields = viewFields
        inValue.Body.rowLimit = rowLimit
        inValue.Body.queryOptions = queryOptions
        inValue.Body.changeToken = changeToken
        inValue.Body.contains = contains
        Dim retVal As VSTO_SPExplorer.SPListen.GetListItemChangesSinceTokenResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).GetListItemChangesSinceToken(inValue)
        Return retVal.Body.GetListItemChangesSinceTokenResult
    End Function
    
    ''' <summary>
    ''' Message-level UpdateListItems, forwarded to the channel.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function UpdateListItems(ByVal request As VSTO_SPExplorer.SPListen.UpdateListItemsRequest) As VSTO_SPExplorer.SPListen.UpdateListItemsResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.UpdateListItems
        Return MyBase.Channel.UpdateListItems(request)
    End Function
    
    ''' <summary>
    ''' All item changes travel in the single updates element. The method adds nothing to that
    ''' element and returns the result element from the response unchanged.
    ''' </summary>
    Public Function UpdateListItems(ByVal listName As String, ByVal updates As System.Xml.XmlElement) As System.Xml.XmlElement
        Dim inValue As VSTO_SPExplorer.SPListen.UpdateListItemsRequest = New VSTO_SPExplorer.SPListen.UpdateListItemsRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.UpdateListItemsRequestBody
        inValue.Body.listName = listName
        inValue.Body.updates = updates
        Dim retVal As VSTO_SPExplorer.SPListen.UpdateListItemsResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).UpdateListItems(inValue)
        Return retVal.Body.UpdateListItemsResult
    End Function
    
    ''' <summary>
    ''' Hands AddDiscussionBoardItem requests to the channel without change.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function AddDiscussionBoardItem(ByVal request As VSTO_SPExplorer.SPListen.AddDiscussionBoardItemRequest) As VSTO_SPExplorer.SPListen.AddDiscussionBoardItemResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.AddDiscussionBoardItem
        Return MyBase.Channel.AddDiscussionBoardItem(request)
    End Function
    
    ''' <summary>
    ''' message is raw bytes rather than text. The array is placed in the body as given, and .NET
    ''' XML serialization writes byte arrays as base64 on the wire.
    ''' </summary>
    Public Function AddDiscussionBoardItem(ByVal listName As String, ByVal message As Byte()) As System.Xml.XmlElement
        Dim inValue As VSTO_SPExplorer.SPListen.AddDiscussionBoardItemRequest = New VSTO_SPExplorer.SPListen.AddDiscussionBoardItemRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.AddDiscussionBoardItemRequestBody
        inValue.Body.listName = listName
        inValue.Body.message = message
        Dim retVal As VSTO_SPExplorer.SPListen.AddDiscussionBoardItemResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).AddDiscussionBoardItem(inValue)
        Return retVal.Body.AddDiscussionBoardItemResult
    End Function
    
    ''' <summary>
    ''' Hands version-collection requests to the channel without change.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function GetVersionCollection(ByVal request As VSTO_SPExplorer.SPListen.GetVersionCollectionRequest) As VSTO_SPExplorer.SPListen.GetVersionCollectionResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.GetVersionCollection
        Return MyBase.Channel.GetVersionCollection(request)
    End Function
    
    ''' <summary>
    ''' Each parameter name matches its body field name, including the str prefix. All three
    ''' parameters are strings, so a value such as 5 must be passed as the text "5".
    ''' </summary>
    Public Function GetVersionCollection(ByVal strlistID As String, ByVal strlistItemID As String, ByVal strFieldName As String) As System.Xml.XmlElement
        Dim inValue As VSTO_SPExplorer.SPListen.GetVersionCollectionRequest = New VSTO_SPExplorer.SPListen.GetVersionCollectionRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.GetVersionCollectionRequestBody
        inValue.Body.strlistID = strlistID
        inValue.Body.strlistItemID = strlistItemID
        inValue.Body.strFieldName = strFieldName
        Dim retVal As VSTO_SPExplorer.SPListen.GetVersionCollectionResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).GetVersionCollection(inValue)
        Return retVal.Body.GetVersionCollectionResult
    End Function
    
    ''' <summary>
    ''' Hands AddAttachment requests to the channel without change.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function AddAttachment(ByVal request As VSTO_SPExplorer.SPListen.AddAttachmentRequest) As VSTO_SPExplorer.SPListen.AddAttachmentResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.AddAttachment
        Return MyBase.Channel.AddAttachment(request)
    End Function
    
    ''' <summary>
    ''' Returns a String, the text of AddAttachmentResult, rather than an XML element. The whole
    ''' attachment byte array is held in memory and sent in a single message.
    ''' </summary>
    Public Function AddAttachment(ByVal listName As String, ByVal listItemID As String, ByVal fileName As String, ByVal attachment As Byte()) As String
        Dim inValue As VSTO_SPExplorer.SPListen.AddAttachmentRequest = New VSTO_SPExplorer.SPListen.AddAttachmentRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.AddAttachmentRequestBody
        inValue.Body.listName = listName
        inValue.Body.listItemID = listItemID
        inValue.Body.fileName = fileName
        inValue.Body.attachment = attachment
        Dim retVal As VSTO_SPExplorer.SPListen.AddAttachmentResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).AddAttachment(inValue)
        Return retVal.Body.AddAttachmentResult
    End Function
    
    ''' <summary>
    ''' Hands GetAttachmentCollection requests to the channel without change.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function GetAttachmentCollection(ByVal request As VSTO_SPExplorer.SPListen.GetAttachmentCollectionRequest) As VSTO_SPExplorer.SPListen.GetAttachmentCollectionResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.GetAttachmentCollection
        Return MyBase.Channel.GetAttachmentCollection(request)
    End Function
    
    ''' <summary>
    ''' Identifies the item by list name plus an item ID string, and returns the collection element
    ''' from the response body.
    ''' </summary>
    Public Function GetAttachmentCollection(ByVal listName As String, ByVal listItemID As String) As System.Xml.XmlElement
        Dim inValue As VSTO_SPExplorer.SPListen.GetAttachmentCollectionRequest = New VSTO_SPExplorer.SPListen.GetAttachmentCollectionRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.GetAttachmentCollectionRequestBody
        inValue.Body.listName = listName
        inValue.Body.listItemID = listItemID
        Dim retVal As VSTO_SPExplorer.SPListen.GetAttachmentCollectionResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).GetAttachmentCollection(inValue)
        Return retVal.Body.GetAttachmentCollectionResult
    End Function
    
    ''' <summary>
    ''' This interface member has no prefix. The Sub overload below shares its name and differs only
    ''' by parameter list.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function DeleteAttachment(ByVal request As VSTO_SPExplorer.SPListen.DeleteAttachmentRequest) As VSTO_SPExplorer.SPListen.DeleteAttachmentResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.DeleteAttachment
        Return MyBase.Channel.DeleteAttachment(request)
    End Function
    
    ''' <summary>
    ''' Like DeleteList, this returns nothing. A normal return means the channel delivered a
    ''' response, and failures come out as exceptions from the channel call.
    ''' </summary>
    Public Sub DeleteAttachment(ByVal listName As String, ByVal listItemID As String, ByVal url As String)
        Dim inValue As VSTO_SPExplorer.SPListen.DeleteAttachmentRequest = New VSTO_SPExplorer.SPListen.DeleteAttachmentRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.DeleteAttachmentRequestBody
        inValue.Body.listName = listName
        inValue.Body.listItemID = listItemID
        inValue.Body.url = url
        Dim retVal As VSTO_SPExplorer.SPListen.DeleteAttachmentResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).DeleteAttachment(inValue)
    End Sub
    
    ''' <summary>
    ''' Hands CheckOutFile requests to the channel without change.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function CheckOutFile(ByVal request As VSTO_SPExplorer.SPListen.CheckOutFileRequest) As VSTO_SPExplorer.SPListen.CheckOutFileResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.CheckOutFile
        Return MyBase.Channel.CheckOutFile(request)
    End Function
    
    ''' <summary>
    ''' checkoutToLocal and lastmodified are typed String, so the caller supplies them already as
    ''' text. Nothing here converts Boolean or Date values.
    ''' </summary>
    Public Function CheckOutFile(ByVal pageUrl As String, ByVal checkoutToLocal As String, ByVal lastmodified As String) As Boolean
        Dim inValue As VSTO_SPExplorer.SPListen.CheckOutFileRequest = New VSTO_SPExplorer.SPListen.CheckOutFileRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.CheckOutFileRequestBody
        inValue.Body.pageUrl = pageUrl
        inValue.Body.checkoutToLocal = checkoutToLocal
        inValue.Body.lastmodified = lastmodified
        Dim retVal As VSTO_SPExplorer.SPListen.CheckOutFileResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).CheckOutFile(inValue)
        ' Returns the Boolean carried in the response body. A False result arrives as a normal
        ' return, while transport or SOAP errors are thrown instead.
        Return retVal.Body.CheckOutFileResult
    End Function
    
    ''' <summary>
    ''' Carries the prefix, so UndoCheckOut(String) reaches this member only through the interface
    ''' cast.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function SPListen_ListsSoap_UndoCheckOut(ByVal request As VSTO_SPExplorer.SPListen.UndoCheckOutRequest) As VSTO_SPExplorer.SPListen.UndoCheckOutResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.UndoCheckOut
        Return MyBase.Channel.UndoCheckOut(request)
    End Function
    
    ''' <summary>
    ''' Sends only the page URL and returns the Boolean from the response body.
    ''' </summary>
    Public Function UndoCheckOut(ByVal pageUrl As String) As Boolean
        Dim inValue As VSTO_SPExplorer.SPListen.UndoCheckOutRequest = New VSTO_SPExplorer.SPListen.UndoCheckOutRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.UndoCheckOutRequestBody
        inValue.Body.pageUrl = pageUrl
        Dim retVal As VSTO_SPExplorer.SPListen.UndoCheckOutResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).UndoCheckOut(inValue)
        Return retVal.Body.UndoCheckOutResult
    End Function
    
    ''' <summary>
    ''' Hands CheckInFile requests to the channel without change.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function CheckInFile(ByVal request As VSTO_SPExplorer.SPListen.CheckInFileRequest) As VSTO_SPExplorer.SPListen.CheckInFileResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.CheckInFile
        Return MyBase.Channel.CheckInFile(request)
    End Function
    
    ''' <summary>
    ''' CheckinType is typed String, so any code the operation takes must be passed as text. The
    ''' value is not validated here.
    ''' </summary>
    Public Function CheckInFile(ByVal pageUrl As String, ByVal comment As String, ByVal CheckinType As String) As Boolean
        Dim inValue As VSTO_SPExplorer.SPListen.CheckInFileRequest = New VSTO_SPExplorer.SPListen.CheckInFileRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.CheckInFileRequestBody
        inValue.Body.pageUrl = pageUrl
        inValue.Body.comment = comment
        inValue.Body.CheckinType = CheckinType
        Dim retVal As VSTO_SPExplorer.SPListen.CheckInFileResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).CheckInFile(inValue)
        Return retVal.Body.CheckInFileResult
    End Function
    
    ''' <summary>
    ''' Hands requests for a list's content types to the channel without change.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function GetListContentTypes(ByVal request As VSTO_SPExplorer.SPListen.GetListContentTypesRequest) As VSTO_SPExplorer.SPListen.GetListContentTypesResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.GetListContentTypes
        Return MyBase.Channel.GetListContentTypes(request)
    End Function
    
    ''' <summary>
    ''' Plural operation, returning one element from GetListContentTypesResult. contentTypeId is
    ''' sent alongside the list name exactly as given.
    ''' </summary>
    Public Function GetListContentTypes(ByVal listName As String, ByVal contentTypeId As String) As System.Xml.XmlElement
        Dim inValue As VSTO_SPExplorer.SPListen.GetListContentTypesRequest = New VSTO_SPExplorer.SPListen.GetListContentTypesRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.GetListContentTypesRequestBody
        inValue.Body.listName = listName
        inValue.Body.contentTypeId = contentTypeId
        Dim retVal As VSTO_SPExplorer.SPListen.GetListContentTypesResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).GetListContentTypes(inValue)
        Return retVal.Body.GetListContentTypesResult
    End Function
    
    ''' <summary>
    ''' Hands single content type requests to the channel without change.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function GetListContentType(ByVal request As VSTO_SPExplorer.SPListen.GetListContentTypeRequest) As VSTO_SPExplorer.SPListen.GetListContentTypeResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.GetListContentType
        Return MyBase.Channel.GetListContentType(request)
    End Function
    
    ''' <summary>
    ''' Takes the same two string arguments as GetListContentTypes but calls the singular operation.
    ''' Because the signatures match, mixing the two up still compiles, so check the method name
    ''' when changing callers.
    ''' </summary>
    Public Function GetListContentType(ByVal listName As String, ByVal contentTypeId As String) As System.Xml.XmlElement
        Dim inValue As VSTO_SPExplorer.SPListen.GetListContentTypeRequest = New VSTO_SPExplorer.SPListen.GetListContentTypeRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.GetListContentTypeRequestBody
        inValue.Body.listName = listName
        inValue.Body.contentTypeId = contentTypeId
        Dim retVal As VSTO_SPExplorer.SPListen.GetListContentTypeResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).GetListContentType(inValue)
        Return retVal.Body.GetListContentTypeResult
    End Function
    
    ''' <summary>
    ''' Hands CreateContentType requests to the channel without change.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function CreateContentType(ByVal request As VSTO_SPExplorer.SPListen.CreateContentTypeRequest) As VSTO_SPExplorer.SPListen.CreateContentTypeResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.CreateContentType
        Return MyBase.Channel.CreateContentType(request)
    End Function
    
    ''' <summary>
    ''' Returns the String from CreateContentTypeResult rather than an element. addToView is typed
    ''' String and is sent as text. fields and contentTypeProperties are XML fragments placed in the
    ''' body by reference.
    ''' </summary>
    Public Function CreateContentType(ByVal listName As String, ByVal displayName As String, ByVal parentType As String, ByVal fields As System.Xml.XmlElement, ByVal contentTypeProperties As System.Xml.XmlElement, ByVal addToView As String) As String
        Dim inValue As VSTO_SPExplorer.SPListen.CreateContentTypeRequest = New VSTO_SPExplorer.SPListen.CreateContentTypeRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.CreateContentTypeRequestBody
        inValue.Body.listName = listName
        inValue.Body.displayName = displayName
        inValue.Body.parentType = parentType
        inValue.Body.fields = fields
        inValue.Body.contentTypeProperties = contentTypeProperties
        inValue.Body.addToView = addToView
        Dim retVal As VSTO_SPExplorer.SPListen.CreateContentTypeResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).CreateContentType(inValue)
        Return retVal.Body.CreateContentTypeResult
    End Function
    
    ''' <summary>
    ''' Hands UpdateContentType requests to the channel without change.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function UpdateContentType(ByVal request As VSTO_SPExplorer.SPListen.UpdateContentTypeRequest) As VSTO_SPExplorer.SPListen.UpdateContentTypeResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.UpdateContentType
        Return MyBase.Channel.UpdateContentType(request)
    End Function
    
    ''' <summary>
    ''' Follows UpdateList's pattern of separate new, update and delete field fragments, but targets
    ''' the single content type named by contentTypeId within listName.
    ''' </summary>
    Public Function UpdateContentType(ByVal listName As String, ByVal contentTypeId As String, ByVal contentTypeProperties As System.Xml.XmlElement, ByVal newFields As System.Xml.XmlElement, ByVal updateFields As System.Xml.XmlElement, ByVal deleteFields As System.Xml.XmlElement, ByVal addToView As String) As System.Xml.XmlElement
        Dim inValue As VSTO_SPExplorer.SPListen.UpdateContentTypeRequest = New VSTO_SPExplorer.SPListen.UpdateContentTypeRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.UpdateContentTypeRequestBody
        inValue.Body.listName = listName
        inValue.Body.contentTypeId = contentTypeId
        inValue.Body.contentTypeProperties = contentTypeProperties
        inValue.Body.newFields = newFields
        inValue.Body.updateFields = updateFields
        inValue.Body.deleteFields = deleteFields
        inValue.Body.addToView = addToView
        Dim retVal As VSTO_SPExplorer.SPListen.UpdateContentTypeResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).UpdateContentType(inValue)
        Return retVal.Body.UpdateContentTypeResult
    End Function
    
    ''' <summary>
    ''' Hands DeleteContentType requests to the channel without change.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function DeleteContentType(ByVal request As VSTO_SPExplorer.SPListen.DeleteContentTypeRequest) As VSTO_SPExplorer.SPListen.DeleteContentTypeResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.DeleteContentType
        Return MyBase.Channel.DeleteContentType(request)
    End Function
    
    ''' <summary>
    ''' Unlike DeleteList, this returns an element taken from DeleteContentTypeResult, so callers
    ''' can inspect the reply.
    ''' </summary>
    Public Function DeleteContentType(ByVal listName As String, ByVal contentTypeId As String) As System.Xml.XmlElement
        Dim inValue As VSTO_SPExplorer.SPListen.DeleteContentTypeRequest = New VSTO_SPExplorer.SPListen.DeleteContentTypeRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.DeleteContentTypeRequestBody
        inValue.Body.listName = listName
        inValue.Body.contentTypeId = contentTypeId
        Dim retVal As VSTO_SPExplorer.SPListen.DeleteContentTypeResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).DeleteContentType(inValue)
        Return retVal.Body.DeleteContentTypeResult
    End Function
    
    ''' <summary>
    ''' Hands UpdateContentTypeXmlDocument requests to the channel without change.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function UpdateContentTypeXmlDocument(ByVal request As VSTO_SPExplorer.SPListen.UpdateContentTypeXmlDocumentRequest) As VSTO_SPExplorer.SPListen.UpdateContentTypeXmlDocumentResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.UpdateContentTypeXmlDocument
        Return MyBase.Channel.UpdateContentTypeXmlDocument(request)
    End Function
    
    ''' <summary>
    ''' Sends a replacement document element for one content type. The element goes into the body by
    ''' reference.
    ''' </summary>
    Public Function UpdateContentTypeXmlDocument(ByVal listName As String, ByVal contentTypeId As String, ByVal newDocument As System.Xml.XmlElement) As System.Xml.XmlElement
        Dim inValue As VSTO_SPExplorer.SPListen.UpdateContentTypeXmlDocumentRequest = New VSTO_SPExplorer.SPListen.UpdateContentTypeXmlDocumentRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.UpdateContentTypeXmlDocumentRequestBody
        inValue.Body.listName = listName
        inValue.Body.contentTypeId = contentTypeId
        inValue.Body.newDocument = newDocument
        Dim retVal As VSTO_SPExplorer.SPListen.UpdateContentTypeXmlDocumentResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).UpdateContentTypeXmlDocument(inValue)
        Return retVal.Body.UpdateContentTypeXmlDocumentResult
    End Function
    
    ''' <summary>
    ''' Hands UpdateContentTypesXmlDocument requests to the channel without change.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function UpdateContentTypesXmlDocument(ByVal request As VSTO_SPExplorer.SPListen.UpdateContentTypesXmlDocumentRequest) As VSTO_SPExplorer.SPListen.UpdateContentTypesXmlDocumentResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.UpdateContentTypesXmlDocument
        Return MyBase.Channel.UpdateContentTypesXmlDocument(request)
    End Function
    
    ''' <summary>
    ''' Plural variant with no contentTypeId, sending only the list name and one document element.
    ''' Its name differs from the singular method above only by the s in ContentTypes.
    ''' </summary>
    Public Function UpdateContentTypesXmlDocument(ByVal listName As String, ByVal newDocument As System.Xml.XmlElement) As System.Xml.XmlElement
        Dim inValue As VSTO_SPExplorer.SPListen.UpdateContentTypesXmlDocumentRequest = New VSTO_SPExplorer.SPListen.UpdateContentTypesXmlDocumentRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.UpdateContentTypesXmlDocumentRequestBody
        inValue.Body.listName = listName
        inValue.Body.newDocument = newDocument
        Dim retVal As VSTO_SPExplorer.SPListen.UpdateContentTypesXmlDocumentResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).UpdateContentTypesXmlDocument(inValue)
        Return retVal.Body.UpdateContentTypesXmlDocumentResult
    End Function
    
    ''' <summary>
    ''' Hands DeleteContentTypeXmlDocument requests to the channel without change.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function DeleteContentTypeXmlDocument(ByVal request As VSTO_SPExplorer.SPListen.DeleteContentTypeXmlDocumentRequest) As VSTO_SPExplorer.SPListen.DeleteContentTypeXmlDocumentResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.DeleteContentTypeXmlDocument
        Return MyBase.Channel.DeleteContentTypeXmlDocument(request)
    End Function
    
    ''' <summary>
    ''' Identifies the document by a documentUri string for one content type. The URI is neither
    ''' parsed nor checked here.
    ''' </summary>
    Public Function DeleteContentTypeXmlDocument(ByVal listName As String, ByVal contentTypeId As String, ByVal documentUri As String) As System.Xml.XmlElement
        Dim inValue As VSTO_SPExplorer.SPListen.DeleteContentTypeXmlDocumentRequest = New VSTO_SPExplorer.SPListen.DeleteContentTypeXmlDocumentRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.DeleteContentTypeXmlDocumentRequestBody
        inValue.Body.listName = listName
        inValue.Body.contentTypeId = contentTypeId
        inValue.Body.documentUri = documentUri
        Dim retVal As VSTO_SPExplorer.SPListen.DeleteContentTypeXmlDocumentResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).DeleteContentTypeXmlDocument(inValue)
        Return retVal.Body.DeleteContentTypeXmlDocumentResult
    End Function
    
    ''' <summary>
    ''' Hands ApplyContentTypeToList requests to the channel without change.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Function ApplyContentTypeToList(ByVal request As VSTO_SPExplorer.SPListen.ApplyContentTypeToListRequest) As VSTO_SPExplorer.SPListen.ApplyContentTypeToListResponse Implements VSTO_SPExplorer.SPListen.ListsSoap.ApplyContentTypeToList
        Return MyBase.Channel.ApplyContentTypeToList(request)
    End Function
    
    ''' <summary>
    ''' Parameter order differs from the other list calls: webUrl comes first and listName last, so
    ''' positional callers must follow this order. This is the only operation in the class that
    ''' takes a web URL as well as a list name.
    ''' </summary>
    Public Function ApplyContentTypeToList(ByVal webUrl As String, ByVal contentTypeId As String, ByVal listName As String) As System.Xml.XmlElement
        Dim inValue As VSTO_SPExplorer.SPListen.ApplyContentTypeToListRequest = New VSTO_SPExplorer.SPListen.ApplyContentTypeToListRequest
        inValue.Body = New VSTO_SPExplorer.SPListen.ApplyContentTypeToListRequestBody
        inValue.Body.webUrl = webUrl
        inValue.Body.contentTypeId = contentTypeId
        inValue.Body.listName = listName
        Dim retVal As VSTO_SPExplorer.SPListen.ApplyContentTypeToListResponse = CType(Me,VSTO_SPExplorer.SPListen.ListsSoap).ApplyContentTypeToList(inValue)
        Return retVal.Body.ApplyContentTypeToListResult
    End Function
End Class
