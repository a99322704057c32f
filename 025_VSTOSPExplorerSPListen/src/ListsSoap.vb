' The service contract ListsSoap of lists.asmx and the messages of its operations, beside the client
' in Reference.vb, as the service reference generates them: each request and response is an
' unwrapped message contract whose body is a data contract in the SharePoint SOAP namespace, with the
' members the client sets or reads, in the order of the operation's parameters.

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.ServiceContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", ConfigurationName:="SPListen.ListsSoap")>  _
Public Interface ListsSoap
    ''' <summary>
    ''' The Action string is what the client sends as the request's SOAP action, and ReplyAction "*"
    ''' does not tie the reply to one fixed action. GetList sends one list name and hands the list
    ''' back as a raw XmlElement for the caller to read.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/GetList", ReplyAction:="*")>  _
    Function GetList(ByVal request As VSTO_SPExplorer.SPListen.GetListRequest) As VSTO_SPExplorer.SPListen.GetListResponse
    
    ''' <summary>
    ''' Takes a list name and a view name and returns list and view together in a single XmlElement.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/GetListAndView", ReplyAction:="*")>  _
    Function GetListAndView(ByVal request As VSTO_SPExplorer.SPListen.GetListAndViewRequest) As VSTO_SPExplorer.SPListen.GetListAndViewResponse
    
    ''' <summary>
    ''' DeleteListResponse has no members, so a successful call yields an empty object, and a
    ''' failure can only reach the caller as an exception from the call.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/DeleteList", ReplyAction:="*")>  _
    Function DeleteList(ByVal request As VSTO_SPExplorer.SPListen.DeleteListRequest) As VSTO_SPExplorer.SPListen.DeleteListResponse
    
    ''' <summary>
    ''' Sends a name, a description and an Integer template id, and returns the created list as XML.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/AddList", ReplyAction:="*")>  _
    Function AddList(ByVal request As VSTO_SPExplorer.SPListen.AddListRequest) As VSTO_SPExplorer.SPListen.AddListResponse
    
    ''' <summary>
    ''' Carries the same members as AddList, with a Guid feature id placed between the description
    ''' and the template id.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/AddListFromFeature", ReplyAction:="*")>  _
    Function AddListFromFeature(ByVal request As VSTO_SPExplorer.SPListen.AddListFromFeatureRequest) As VSTO_SPExplorer.SPListen.AddListFromFeatureResponse
    
    ''' <summary>
    ''' Takes the list name, four XmlElement fragments for the properties and the new, changed and
    ''' removed fields, and the list version as a string.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/UpdateList", ReplyAction:="*")>  _
    Function UpdateList(ByVal request As VSTO_SPExplorer.SPListen.UpdateListRequest) As VSTO_SPExplorer.SPListen.UpdateListResponse
    
    ''' <summary>
    ''' The request body has no members, so only the bare operation element is sent; the whole
    ''' collection returns as one XmlElement.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/GetListCollection", ReplyAction:="*")>  _
    Function GetListCollection(ByVal request As VSTO_SPExplorer.SPListen.GetListCollectionRequest) As VSTO_SPExplorer.SPListen.GetListCollectionResponse
    
    ''' <summary>
    ''' Query, view fields and query options travel as XmlElement fragments built by the caller,
    ''' while the row limit and web id are passed as text.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/GetListItems", ReplyAction:="*")>  _
    Function GetListItems(ByVal request As VSTO_SPExplorer.SPListen.GetListItemsRequest) As VSTO_SPExplorer.SPListen.GetListItemsResponse
    
    ''' <summary>
    ''' since is sent as a string, so the caller formats the point in time itself before the call.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/GetListItemChanges", ReplyAction:="*")>  _
    Function GetListItemChanges(ByVal request As VSTO_SPExplorer.SPListen.GetListItemChangesRequest) As VSTO_SPExplorer.SPListen.GetListItemChangesResponse
    
    ''' <summary>
    ''' Repeats GetListItems' first six members in the same order, then adds a change token and a
    ''' contains fragment.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/GetListItemChangesSinceToken", ReplyAction:="*")>  _
    Function GetListItemChangesSinceToken(ByVal request As VSTO_SPExplorer.SPListen.GetListItemChangesSinceTokenRequest) As VSTO_SPExplorer.SPListen.GetListItemChangesSinceTokenResponse
    
    ''' <summary>
    ''' Every change goes in one updates XmlElement, and the outcome of each comes back together in
    ''' a single XML result.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/UpdateListItems", ReplyAction:="*")>  _
    Function UpdateListItems(ByVal request As VSTO_SPExplorer.SPListen.UpdateListItemsRequest) As VSTO_SPExplorer.SPListen.UpdateListItemsResponse
    
    ''' <summary>
    ''' The message is a Byte array, which the data contract serializer writes as base64 text inside
    ''' its element.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/AddDiscussionBoardItem", ReplyAction:="*")>  _
    Function AddDiscussionBoardItem(ByVal request As VSTO_SPExplorer.SPListen.AddDiscussionBoardItemRequest) As VSTO_SPExplorer.SPListen.AddDiscussionBoardItemResponse
    
    ''' <summary>
    ''' The three request members keep their str prefixes because member names become element names
    ''' in the body.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/GetVersionCollection", ReplyAction:="*")>  _
    Function GetVersionCollection(ByVal request As VSTO_SPExplorer.SPListen.GetVersionCollectionRequest) As VSTO_SPExplorer.SPListen.GetVersionCollectionResponse
    
    ''' <summary>
    ''' The file content goes as a Byte array, and unlike most operations here the result is a
    ''' String rather than XML.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/AddAttachment", ReplyAction:="*")>  _
    Function AddAttachment(ByVal request As VSTO_SPExplorer.SPListen.AddAttachmentRequest) As VSTO_SPExplorer.SPListen.AddAttachmentResponse
    
    ''' <summary>
    ''' Takes a list name and an item id as text and returns the item's attachments as one
    ''' XmlElement.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/GetAttachmentCollection", ReplyAction:="*")>  _
    Function GetAttachmentCollection(ByVal request As VSTO_SPExplorer.SPListen.GetAttachmentCollectionRequest) As VSTO_SPExplorer.SPListen.GetAttachmentCollectionResponse
    
    ''' <summary>
    ''' DeleteAttachmentResponse is empty, so the call returns nothing to read on success.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/DeleteAttachment", ReplyAction:="*")>  _
    Function DeleteAttachment(ByVal request As VSTO_SPExplorer.SPListen.DeleteAttachmentRequest) As VSTO_SPExplorer.SPListen.DeleteAttachmentResponse
    
    ''' <summary>
    ''' All three request members are strings, checkoutToLocal included, and the reply is a single
    ''' Boolean.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/CheckOutFile", ReplyAction:="*")>  _
    Function CheckOutFile(ByVal request As VSTO_SPExplorer.SPListen.CheckOutFileRequest) As VSTO_SPExplorer.SPListen.CheckOutFileResponse
    
    ''' <summary>
    ''' Needs only the page URL and, like CheckOutFile, answers with a Boolean.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/UndoCheckOut", ReplyAction:="*")>  _
    Function UndoCheckOut(ByVal request As VSTO_SPExplorer.SPListen.UndoCheckOutRequest) As VSTO_SPExplorer.SPListen.UndoCheckOutResponse
    
    ''' <summary>
    ''' The check-in type is sent as a string under the member name CheckinType, capital C included,
    ''' as the element name requires.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/CheckInFile", ReplyAction:="*")>  _
    Function CheckInFile(ByVal request As VSTO_SPExplorer.SPListen.CheckInFileRequest) As VSTO_SPExplorer.SPListen.CheckInFileResponse
    
    ''' <summary>
    ''' Takes a list name and a content type id and returns the list's content types as one
    ''' XmlElement.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/GetListContentTypes", ReplyAction:="*")>  _
    Function GetListContentTypes(ByVal request As VSTO_SPExplorer.SPListen.GetListContentTypesRequest) As VSTO_SPExplorer.SPListen.GetListContentTypesResponse
    
    ''' <summary>
    ''' Has the same request members as GetListContentTypes but its own request and response types
    ''' and action.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/GetListContentType", ReplyAction:="*")>  _
    Function GetListContentType(ByVal request As VSTO_SPExplorer.SPListen.GetListContentTypeRequest) As VSTO_SPExplorer.SPListen.GetListContentTypeResponse
    
    ''' <summary>
    ''' Field definitions and properties go as XmlElement fragments, and the answer is a String
    ''' rather than XML.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/CreateContentType", ReplyAction:="*")>  _
    Function CreateContentType(ByVal request As VSTO_SPExplorer.SPListen.CreateContentTypeRequest) As VSTO_SPExplorer.SPListen.CreateContentTypeResponse
    
    ''' <summary>
    ''' Names the content type by id and, like UpdateList, sends new, changed and removed fields as
    ''' separate fragments.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/UpdateContentType", ReplyAction:="*")>  _
    Function UpdateContentType(ByVal request As VSTO_SPExplorer.SPListen.UpdateContentTypeRequest) As VSTO_SPExplorer.SPListen.UpdateContentTypeResponse
    
    ''' <summary>
    ''' Identifies the content type by list name and id and returns the outcome as XML.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/DeleteContentType", ReplyAction:="*")>  _
    Function DeleteContentType(ByVal request As VSTO_SPExplorer.SPListen.DeleteContentTypeRequest) As VSTO_SPExplorer.SPListen.DeleteContentTypeResponse
    
    ''' <summary>
    ''' Replaces one XML document on one content type, named by its id, with newDocument.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/UpdateContentTypeXmlDocument", ReplyAction:="*")>  _
    Function UpdateContentTypeXmlDocument(ByVal request As VSTO_SPExplorer.SPListen.UpdateContentTypeXmlDocumentRequest) As VSTO_SPExplorer.SPListen.UpdateContentTypeXmlDocumentResponse
    
    ''' <summary>
    ''' Has no content type id, so the one newDocument is sent for the list as a whole.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/UpdateContentTypesXmlDocument", ReplyAction:="*")>  _
    Function UpdateContentTypesXmlDocument(ByVal request As VSTO_SPExplorer.SPListen.UpdateContentTypesXmlDocumentRequest) As VSTO_SPExplorer.SPListen.UpdateContentTypesXmlDocumentResponse
    
    ''' <summary>
    ''' The document to remove is named by documentUri, a plain string.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/DeleteContentTypeXmlDocument", ReplyAction:="*")>  _
    Function DeleteContentTypeXmlDocument(ByVal request As VSTO_SPExplorer.SPListen.DeleteContentTypeXmlDocumentRequest) As VSTO_SPExplorer.SPListen.DeleteContentTypeXmlDocumentResponse
    
    ''' <summary>
    ''' webUrl leads and listName comes last here, the reverse of the other requests, and the Order
    ''' values must keep that sequence.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://schemas.microsoft.com/sharepoint/soap/ApplyContentTypeToList", ReplyAction:="*")>  _
    Function ApplyContentTypeToList(ByVal request As VSTO_SPExplorer.SPListen.ApplyContentTypeToListRequest) As VSTO_SPExplorer.SPListen.ApplyContentTypeToListResponse
End Interface

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class GetListRequest
    
    ''' <summary>
    ''' With the contract unwrapped, this member's Name becomes the body element itself, so the
    ''' request fields appear directly inside GetList.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetList", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.GetListRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class GetListRequestBody
    
    ''' <summary>
    ''' EmitDefaultValue False leaves the element out when listName is Nothing, rather than sending
    ''' it as nil.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public listName As String
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class GetListResponse
    
    ''' <summary>
    ''' The reply body element is read under the name GetListResponse; a body under another name
    ''' would not fill this member.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetListResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.GetListResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class GetListResponseBody
    
    ''' <summary>
    ''' If the reply lacks this element the field stays Nothing, so callers have to check it before
    ''' reading nodes.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public GetListResult As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class GetListAndViewRequest
    
    ''' <summary>
    ''' Names the GetListAndView body element that wraps both request strings.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetListAndView", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.GetListAndViewRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class GetListAndViewRequestBody
    
    ''' <summary>
    ''' Order 0 puts the list name ahead of the view name in the serialized body.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public listName As String
    
    ''' <summary>
    ''' Left as Nothing, the view name is omitted entirely from the message.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public viewName As String
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class GetListAndViewResponse
    
    ''' <summary>
    ''' Maps the reply element GetListAndViewResponse onto the body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetListAndViewResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.GetListAndViewResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class GetListAndViewResponseBody
    
    ''' <summary>
    ''' Holds the combined list and view XML, or Nothing when the reply has no such element.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public GetListAndViewResult As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class DeleteListRequest
    
    ''' <summary>
    ''' Names the DeleteList body element, which holds only the list name.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="DeleteList", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.DeleteListRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class DeleteListRequestBody
    
    ''' <summary>
    ''' Nothing here means the body goes out with no list name element at all.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public listName As String
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class DeleteListResponse
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class AddListRequest
    
    ''' <summary>
    ''' Names the AddList body element that holds the three creation values.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="AddList", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.AddListRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class AddListRequestBody
    
    ''' <summary>
    ''' Serialized first, by Order 0.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public listName As String
    
    ''' <summary>
    ''' Omitted when Nothing, so a missing description sends no element.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public description As String
    
    ''' <summary>
    ''' Without EmitDefaultValue False this Integer is always written, so an unset field goes out as
    ''' 0.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
    Public templateID As Integer
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class AddListResponse
    
    ''' <summary>
    ''' Maps the AddListResponse element onto its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="AddListResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.AddListResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class AddListResponseBody
    
    ''' <summary>
    ''' Receives the new list's XML, or Nothing if the element is missing from the reply.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public AddListResult As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class AddListFromFeatureRequest
    
    ''' <summary>
    ''' Names the AddListFromFeature body element holding four values.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="AddListFromFeature", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.AddListFromFeatureRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class AddListFromFeatureRequestBody
    
    ''' <summary>
    ''' First member of the body, by Order 0.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public listName As String
    
    ''' <summary>
    ''' Sent only when set; Nothing drops the element.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public description As String
    
    ''' <summary>
    ''' A Guid is a value type and EmitDefaultValue is not turned off, so it is always written.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
    Public featureID As System.Guid
    
    ''' <summary>
    ''' Always written, like featureID, and comes last in the body.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
    Public templateID As Integer
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class AddListFromFeatureResponse
    
    ''' <summary>
    ''' Reads the AddListFromFeatureResponse element into its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="AddListFromFeatureResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.AddListFromFeatureResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class AddListFromFeatureResponseBody
    
    ''' <summary>
    ''' Stays Nothing when the reply carries no result element.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public AddListFromFeatureResult As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class UpdateListRequest
    
    ''' <summary>
    ''' Names the UpdateList body element holding all six update members.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="UpdateList", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.UpdateListRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class UpdateListRequestBody
    
    ''' <summary>
    ''' Serialized first; the five members after it follow in Order 1 to 5.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public listName As String
    
    ''' <summary>
    ''' An XmlElement member carries the caller's fragment inside its own element; Nothing leaves it
    ''' out.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public listProperties As System.Xml.XmlElement
    
    ''' <summary>
    ''' Leaving this Nothing sends no new-fields element at all, rather than an empty one.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>  _
    Public newFields As System.Xml.XmlElement
    
    ''' <summary>
    ''' Optional like the other fragments; only the parts set by the caller are serialized.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=3)>  _
    Public updateFields As System.Xml.XmlElement
    
    ''' <summary>
    ''' Order 4 puts this fragment after updateFields and before listVersion.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=4)>  _
    Public deleteFields As System.Xml.XmlElement
    
    ''' <summary>
    ''' The version travels as text and is dropped from the body when Nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=5)>  _
    Public listVersion As String
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class UpdateListResponse
    
    ''' <summary>
    ''' Maps UpdateListResponse onto its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="UpdateListResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.UpdateListResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class UpdateListResponseBody
    
    ''' <summary>
    ''' Holds the XML the reply returns for the update, or Nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public UpdateListResult As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class GetListCollectionRequest
    
    ''' <summary>
    ''' The body type has no members, so this writes an empty GetListCollection element.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetListCollection", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.GetListCollectionRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class GetListCollectionRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class GetListCollectionResponse
    
    ''' <summary>
    ''' Reads the GetListCollectionResponse element into its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetListCollectionResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.GetListCollectionResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class GetListCollectionResponseBody
    
    ''' <summary>
    ''' All lists come back inside this one element, to be walked by the caller.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public GetListCollectionResult As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class GetListItemsRequest
    
    ''' <summary>
    ''' Names the GetListItems body element holding seven members.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetListItems", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.GetListItemsRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class GetListItemsRequestBody
    
    ''' <summary>
    ''' First of seven members written in Order 0 to 6.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public listName As String
    
    ''' <summary>
    ''' Omitted when Nothing, so the call can go out without a view name.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public viewName As String
    
    ''' <summary>
    ''' The query is passed as an XmlElement the caller builds; Nothing sends no query element.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>  _
    Public query As System.Xml.XmlElement
    
    ''' <summary>
    ''' Optional fragment naming the fields to return, written after the query.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=3)>  _
    Public viewFields As System.Xml.XmlElement
    
    ''' <summary>
    ''' A String, not a number, so a limit such as 100 is sent as the text "100".
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=4)>  _
    Public rowLimit As String
    
    ''' <summary>
    ''' Optional XmlElement written after rowLimit, by Order 5.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=5)>  _
    Public queryOptions As System.Xml.XmlElement
    
    ''' <summary>
    ''' Last member; omitted from the body when Nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=6)>  _
    Public webID As String
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class GetListItemsResponse
    
    ''' <summary>
    ''' Maps GetListItemsResponse onto its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetListItemsResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.GetListItemsResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class GetListItemsResponseBody
    
    ''' <summary>
    ''' Carries the returned items as XML, or Nothing if the reply has no result element.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public GetListItemsResult As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class GetListItemChangesRequest
    
    ''' <summary>
    ''' Names the GetListItemChanges body element.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetListItemChanges", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.GetListItemChangesRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class GetListItemChangesRequestBody
    
    ''' <summary>
    ''' First of four members, by Order 0.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public listName As String
    
    ''' <summary>
    ''' Optional fragment written second; Nothing drops it.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public viewFields As System.Xml.XmlElement
    
    ''' <summary>
    ''' Sent as text in whatever form the caller supplies, since the member is a String.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>  _
    Public since As String
    
    ''' <summary>
    ''' Final optional fragment, by Order 3.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=3)>  _
    Public contains As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class GetListItemChangesResponse
    
    ''' <summary>
    ''' Reads GetListItemChangesResponse into its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetListItemChangesResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.GetListItemChangesResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class GetListItemChangesResponseBody
    
    ''' <summary>
    ''' Stays Nothing when the reply lacks the result element.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public GetListItemChangesResult As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class GetListItemChangesSinceTokenRequest
    
    ''' <summary>
    ''' Names the GetListItemChangesSinceToken body element holding eight members.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetListItemChangesSinceToken", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.GetListItemChangesSinceTokenRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class GetListItemChangesSinceTokenRequestBody
    
    ''' <summary>
    ''' Orders 0 to 5 match those of GetListItemsRequestBody, member for member.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public listName As String
    
    ''' <summary>
    ''' Omitted when Nothing, as with every String member here.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public viewName As String
    
    ''' <summary>
    ''' Caller-built query fragment, sent only when set.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>  _
    Public query As System.Xml.XmlElement
    
    ''' <summary>
    ''' Optional fragment written after query.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=3)>  _
    Public viewFields As System.Xml.XmlElement
    
    ''' <summary>
    ''' A row limit as text, the same as in GetListItems.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=4)>  _
    Public rowLimit As String
    
    ''' <summary>
    ''' Optional fragment, by Order 5.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=5)>  _
    Public queryOptions As System.Xml.XmlElement
    
    ''' <summary>
    ''' The token is a plain string, written after queryOptions by Order 6.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=6)>  _
    Public changeToken As String
    
    ''' <summary>
    ''' Last member, by Order 7; left out when Nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=7)>  _
    Public contains As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class GetListItemChangesSinceTokenResponse
    
    ''' <summary>
    ''' Maps GetListItemChangesSinceTokenResponse onto its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetListItemChangesSinceTokenResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.GetListItemChangesSinceTokenResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class GetListItemChangesSinceTokenResponseBody
    
    ''' <summary>
    ''' Holds the reply's XML, or Nothing when the element is absent.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public GetListItemChangesSinceTokenResult As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class UpdateListItemsRequest
    
    ''' <summary>
    ''' Names the UpdateListItems body element.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="UpdateListItems", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.UpdateListItemsRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class UpdateListItemsRequestBody
    
    ''' <summary>
    ''' Written first, by Order 0.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public listName As String
    
    ''' <summary>
    ''' All changes travel in this single fragment; Nothing sends no updates element.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public updates As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class UpdateListItemsResponse
    
    ''' <summary>
    ''' Reads UpdateListItemsResponse into its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="UpdateListItemsResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.UpdateListItemsResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class UpdateListItemsResponseBody
    
    ''' <summary>
    ''' The outcome of every change comes back together in this one element.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public UpdateListItemsResult As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class AddDiscussionBoardItemRequest
    
    ''' <summary>
    ''' Names the AddDiscussionBoardItem body element.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="AddDiscussionBoardItem", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.AddDiscussionBoardItemRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class AddDiscussionBoardItemRequestBody
    
    ''' <summary>
    ''' Written first; omitted when Nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public listName As String
    
    ''' <summary>
    ''' A Nothing array is left out, while a set array is written as base64 text.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public message As Byte()
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class AddDiscussionBoardItemResponse
    
    ''' <summary>
    ''' Maps AddDiscussionBoardItemResponse onto its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="AddDiscussionBoardItemResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.AddDiscussionBoardItemResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class AddDiscussionBoardItemResponseBody
    
    ''' <summary>
    ''' Holds the created item's XML, or Nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public AddDiscussionBoardItemResult As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class GetVersionCollectionRequest
    
    ''' <summary>
    ''' Names the GetVersionCollection body element.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetVersionCollection", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.GetVersionCollectionRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class GetVersionCollectionRequestBody
    
    ''' <summary>
    ''' Written first, by Order 0, under the element name strlistID.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public strlistID As String
    
    ''' <summary>
    ''' Written second; left out when Nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public strlistItemID As String
    
    ''' <summary>
    ''' Third and last member, by Order 2.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>  _
    Public strFieldName As String
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class GetVersionCollectionResponse
    
    ''' <summary>
    ''' Reads GetVersionCollectionResponse into its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetVersionCollectionResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.GetVersionCollectionResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class GetVersionCollectionResponseBody
    
    ''' <summary>
    ''' Holds the versions as XML, or Nothing when absent.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public GetVersionCollectionResult As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class AddAttachmentRequest
    
    ''' <summary>
    ''' Names the AddAttachment body element holding four members.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="AddAttachment", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.AddAttachmentRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class AddAttachmentRequestBody
    
    ''' <summary>
    ''' First of four members, by Order 0.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public listName As String
    
    ''' <summary>
    ''' The item id goes as a string, so a number is passed as its text.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public listItemID As String
    
    ''' <summary>
    ''' Written third; Nothing drops the element.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>  _
    Public fileName As String
    
    ''' <summary>
    ''' The file bytes are written as base64; a Nothing array sends no element.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=3)>  _
    Public attachment As Byte()
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class AddAttachmentResponse
    
    ''' <summary>
    ''' Maps AddAttachmentResponse onto its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="AddAttachmentResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.AddAttachmentResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class AddAttachmentResponseBody
    
    ''' <summary>
    ''' A plain String result, Nothing if the reply omits it.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public AddAttachmentResult As String
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class GetAttachmentCollectionRequest
    
    ''' <summary>
    ''' Names the GetAttachmentCollection body element.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetAttachmentCollection", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.GetAttachmentCollectionRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class GetAttachmentCollectionRequestBody
    
    ''' <summary>
    ''' Written first, by Order 0.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public listName As String
    
    ''' <summary>
    ''' The item id travels as text, by Order 1.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public listItemID As String
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class GetAttachmentCollectionResponse
    
    ''' <summary>
    ''' Reads GetAttachmentCollectionResponse into its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetAttachmentCollectionResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.GetAttachmentCollectionResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class GetAttachmentCollectionResponseBody
    
    ''' <summary>
    ''' Holds the attachments as XML, or Nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public GetAttachmentCollectionResult As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class DeleteAttachmentRequest
    
    ''' <summary>
    ''' Names the DeleteAttachment body element holding three strings.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="DeleteAttachment", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.DeleteAttachmentRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class DeleteAttachmentRequestBody
    
    ''' <summary>
    ''' First of three members.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public listName As String
    
    ''' <summary>
    ''' Item id as text, written second.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public listItemID As String
    
    ''' <summary>
    ''' The attachment is named by this URL string, written last.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>  _
    Public url As String
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class DeleteAttachmentResponse
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class CheckOutFileRequest
    
    ''' <summary>
    ''' Names the CheckOutFile body element.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="CheckOutFile", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.CheckOutFileRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class CheckOutFileRequestBody
    
    ''' <summary>
    ''' Written first; omitted when Nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public pageUrl As String
    
    ''' <summary>
    ''' Typed as String, so the caller sends the flag as text.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public checkoutToLocal As String
    
    ''' <summary>
    ''' The last-modified value also goes as text, by Order 2.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>  _
    Public lastmodified As String
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class CheckOutFileResponse
    
    ''' <summary>
    ''' Maps CheckOutFileResponse onto its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="CheckOutFileResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.CheckOutFileResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class CheckOutFileResponseBody
    
    ''' <summary>
    ''' With no EmitDefaultValue setting, a reply without this element leaves it False, so an absent
    ''' element and an explicit false look the same.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
    Public CheckOutFileResult As Boolean
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class UndoCheckOutRequest
    
    ''' <summary>
    ''' Names the UndoCheckOut body element.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="UndoCheckOut", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.UndoCheckOutRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class UndoCheckOutRequestBody
    
    ''' <summary>
    ''' The only request member; Nothing sends an empty UndoCheckOut element.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public pageUrl As String
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class UndoCheckOutResponse
    
    ''' <summary>
    ''' Reads UndoCheckOutResponse into its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="UndoCheckOutResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.UndoCheckOutResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class UndoCheckOutResponseBody
    
    ''' <summary>
    ''' Stays False when the reply lacks the element, the same as an explicit false.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
    Public UndoCheckOutResult As Boolean
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class CheckInFileRequest
    
    ''' <summary>
    ''' Names the CheckInFile body element holding three strings.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="CheckInFile", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.CheckInFileRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class CheckInFileRequestBody
    
    ''' <summary>
    ''' Written first, by Order 0.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public pageUrl As String
    
    ''' <summary>
    ''' Optional text written second; Nothing drops the element.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public comment As String
    
    ''' <summary>
    ''' Written last under the name CheckinType, which must match the expected element exactly.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>  _
    Public CheckinType As String
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class CheckInFileResponse
    
    ''' <summary>
    ''' Maps CheckInFileResponse onto its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="CheckInFileResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.CheckInFileResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class CheckInFileResponseBody
    
    ''' <summary>
    ''' Falls back to False when the element is missing from the reply.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
    Public CheckInFileResult As Boolean
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class GetListContentTypesRequest
    
    ''' <summary>
    ''' Names the GetListContentTypes body element.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetListContentTypes", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.GetListContentTypesRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class GetListContentTypesRequestBody
    
    ''' <summary>
    ''' Written first, by Order 0.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public listName As String
    
    ''' <summary>
    ''' Written second; omitted when Nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public contentTypeId As String
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class GetListContentTypesResponse
    
    ''' <summary>
    ''' Reads GetListContentTypesResponse into its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetListContentTypesResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.GetListContentTypesResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class GetListContentTypesResponseBody
    
    ''' <summary>
    ''' Holds the content types as XML, or Nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public GetListContentTypesResult As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class GetListContentTypeRequest
    
    ''' <summary>
    ''' Names the GetListContentType body element.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetListContentType", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.GetListContentTypeRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class GetListContentTypeRequestBody
    
    ''' <summary>
    ''' Written first, by Order 0.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public listName As String
    
    ''' <summary>
    ''' Written second, by Order 1.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public contentTypeId As String
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class GetListContentTypeResponse
    
    ''' <summary>
    ''' Maps GetListContentTypeResponse onto its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetListContentTypeResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.GetListContentTypeResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class GetListContentTypeResponseBody
    
    ''' <summary>
    ''' Holds the one content type as XML, or Nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public GetListContentTypeResult As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class CreateContentTypeRequest
    
    ''' <summary>
    ''' Names the CreateContentType body element holding six members.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="CreateContentType", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.CreateContentTypeRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class CreateContentTypeRequestBody
    
    ''' <summary>
    ''' First of six members, by Order 0.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public listName As String
    
    ''' <summary>
    ''' Written second; Nothing drops it.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public displayName As String
    
    ''' <summary>
    ''' The parent is named by a string, written third.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>  _
    Public parentType As String
    
    ''' <summary>
    ''' Field definitions travel as one caller-built fragment.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=3)>  _
    Public fields As System.Xml.XmlElement
    
    ''' <summary>
    ''' Optional properties fragment, by Order 4.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=4)>  _
    Public contentTypeProperties As System.Xml.XmlElement
    
    ''' <summary>
    ''' A text value written last, by Order 5.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=5)>  _
    Public addToView As String
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class CreateContentTypeResponse
    
    ''' <summary>
    ''' Reads CreateContentTypeResponse into its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="CreateContentTypeResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.CreateContentTypeResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class CreateContentTypeResponseBody
    
    ''' <summary>
    ''' Comes back as a String, not XML; Nothing if missing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public CreateContentTypeResult As String
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class UpdateContentTypeRequest
    
    ''' <summary>
    ''' Names the UpdateContentType body element holding seven members.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="UpdateContentType", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.UpdateContentTypeRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class UpdateContentTypeRequestBody
    
    ''' <summary>
    ''' Written first, by Order 0.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public listName As String
    
    ''' <summary>
    ''' Selects the content type to change, by Order 1.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public contentTypeId As String
    
    ''' <summary>
    ''' Optional properties fragment, written third.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>  _
    Public contentTypeProperties As System.Xml.XmlElement
    
    ''' <summary>
    ''' Optional fragment of fields to add.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=3)>  _
    Public newFields As System.Xml.XmlElement
    
    ''' <summary>
    ''' Optional fragment of fields to change, by Order 4.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=4)>  _
    Public updateFields As System.Xml.XmlElement
    
    ''' <summary>
    ''' Optional fragment of fields to remove, by Order 5.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=5)>  _
    Public deleteFields As System.Xml.XmlElement
    
    ''' <summary>
    ''' Text written last, by Order 6.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=6)>  _
    Public addToView As String
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class UpdateContentTypeResponse
    
    ''' <summary>
    ''' Maps UpdateContentTypeResponse onto its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="UpdateContentTypeResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.UpdateContentTypeResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class UpdateContentTypeResponseBody
    
    ''' <summary>
    ''' Holds the reply's XML, or Nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public UpdateContentTypeResult As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class DeleteContentTypeRequest
    
    ''' <summary>
    ''' Names the DeleteContentType body element.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="DeleteContentType", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.DeleteContentTypeRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class DeleteContentTypeRequestBody
    
    ''' <summary>
    ''' Written first, by Order 0.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public listName As String
    
    ''' <summary>
    ''' Names the content type to delete, written second.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public contentTypeId As String
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class DeleteContentTypeResponse
    
    ''' <summary>
    ''' Reads DeleteContentTypeResponse into its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="DeleteContentTypeResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.DeleteContentTypeResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class DeleteContentTypeResponseBody
    
    ''' <summary>
    ''' Holds the reply's XML, or Nothing if the element is absent.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public DeleteContentTypeResult As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class UpdateContentTypeXmlDocumentRequest
    
    ''' <summary>
    ''' Names the UpdateContentTypeXmlDocument body element.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="UpdateContentTypeXmlDocument", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.UpdateContentTypeXmlDocumentRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class UpdateContentTypeXmlDocumentRequestBody
    
    ''' <summary>
    ''' Written first, by Order 0.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public listName As String
    
    ''' <summary>
    ''' Picks the content type whose document is replaced.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public contentTypeId As String
    
    ''' <summary>
    ''' The replacement document travels as an XmlElement; Nothing sends no element.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>  _
    Public newDocument As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class UpdateContentTypeXmlDocumentResponse
    
    ''' <summary>
    ''' Maps UpdateContentTypeXmlDocumentResponse onto its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="UpdateContentTypeXmlDocumentResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.UpdateContentTypeXmlDocumentResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class UpdateContentTypeXmlDocumentResponseBody
    
    ''' <summary>
    ''' Holds the reply's XML, or Nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public UpdateContentTypeXmlDocumentResult As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class UpdateContentTypesXmlDocumentRequest
    
    ''' <summary>
    ''' Names the UpdateContentTypesXmlDocument body element.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="UpdateContentTypesXmlDocument", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.UpdateContentTypesXmlDocumentRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class UpdateContentTypesXmlDocumentRequestBody
    
    ''' <summary>
    ''' Written first; this request has no content type id.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public listName As String
    
    ''' <summary>
    ''' The document fragment, written second.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public newDocument As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class UpdateContentTypesXmlDocumentResponse
    
    ''' <summary>
    ''' Reads UpdateContentTypesXmlDocumentResponse into its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="UpdateContentTypesXmlDocumentResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.UpdateContentTypesXmlDocumentResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class UpdateContentTypesXmlDocumentResponseBody
    
    ''' <summary>
    ''' Holds the reply's XML, or Nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public UpdateContentTypesXmlDocumentResult As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class DeleteContentTypeXmlDocumentRequest
    
    ''' <summary>
    ''' Names the DeleteContentTypeXmlDocument body element.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="DeleteContentTypeXmlDocument", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.DeleteContentTypeXmlDocumentRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class DeleteContentTypeXmlDocumentRequestBody
    
    ''' <summary>
    ''' Written first, by Order 0.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public listName As String
    
    ''' <summary>
    ''' Content type id as text, written second.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public contentTypeId As String
    
    ''' <summary>
    ''' Names the document to remove by a plain string, written last.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>  _
    Public documentUri As String
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class DeleteContentTypeXmlDocumentResponse
    
    ''' <summary>
    ''' Maps DeleteContentTypeXmlDocumentResponse onto its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="DeleteContentTypeXmlDocumentResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.DeleteContentTypeXmlDocumentResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class DeleteContentTypeXmlDocumentResponseBody
    
    ''' <summary>
    ''' Holds the reply's XML, or Nothing.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public DeleteContentTypeXmlDocumentResult As System.Xml.XmlElement
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class ApplyContentTypeToListRequest
    
    ''' <summary>
    ''' Names the ApplyContentTypeToList body element.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="ApplyContentTypeToList", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.ApplyContentTypeToListRequestBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class ApplyContentTypeToListRequestBody
    
    ''' <summary>
    ''' Unlike the other requests, this body begins with the web URL, not the list name.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public webUrl As String
    
    ''' <summary>
    ''' The content type id is written in the middle, by Order 1.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>  _
    Public contentTypeId As String
    
    ''' <summary>
    ''' The list name comes last, by Order 2.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>  _
    Public listName As String
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>  _
Partial Public Class ApplyContentTypeToListResponse
    
    ''' <summary>
    ''' Reads ApplyContentTypeToListResponse into its body type.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="ApplyContentTypeToListResponse", [Namespace]:="http://schemas.microsoft.com/sharepoint/soap/", Order:=0)>  _
    Public Body As VSTO_SPExplorer.SPListen.ApplyContentTypeToListResponseBody
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
Partial Public Class ApplyContentTypeToListResponseBody
    
    ''' <summary>
    ''' Holds the reply's XML, or Nothing when the reply carries no result element.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>  _
    Public ApplyContentTypeToListResult As System.Xml.XmlElement
End Class
