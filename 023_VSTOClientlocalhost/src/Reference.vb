Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="ProductsSoap", [Namespace]:="http://devhost.example/webservice")>  _
Partial Public Class Products
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Completion delegate, created on the first asynchronous call and reused afterwards, so every
    ''' asynchronous call reports back through OnGetActualDataOperationCompleted.
    ''' </summary>
    Private GetActualDataOperationCompleted As System.Threading.SendOrPostCallback
    
    Public Sub New()
        MyBase.New
        ' Default endpoint on the local machine; assign Url before calling to reach another host,
        ' because each request is sent to the current Url value.
        Me.Url = "http://localhost/NorthwindService/Products.asmx"
    End Sub
    
    ''' <summary>
    ''' Raised when an asynchronous call ends, whether it succeeded, failed or was cancelled.
    ''' </summary>
    Public Event GetActualDataCompleted As GetActualDataCompletedEventHandler
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://devhost.example/webservice/GetActualData", RequestNamespace:="http://devhost.example/webservice", ResponseNamespace:="http://devhost.example/webservice", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetActualData() As ActualData
        ' The operation takes no parameters, so an empty argument array is sent; Invoke blocks
        ' until the reply arrives and throws on a SOAP fault or transport failure.
        Dim results() As Object = Me.Invoke("GetActualData", New Object(-1) {})
        ' The single return value sits at index 0 of the deserialized results.
        Return CType(results(0),ActualData)
    End Function
    
    Public Overloads Sub GetActualDataAsync()
        ' With Nothing as user state, the completed event reports UserState as Nothing.
        Me.GetActualDataAsync(Nothing)
    End Sub
    
    Public Overloads Sub GetActualDataAsync(ByVal userState As Object)
        If (Me.GetActualDataOperationCompleted Is Nothing) Then
            Me.GetActualDataOperationCompleted = AddressOf Me.OnGetActualDataOperationCompleted
        End If
        ' Returns at once; the same userState must be passed to CancelAsync to cancel this call,
        ' and it comes back in the completed event.
        Me.InvokeAsync("GetActualData", New Object(-1) {}, Me.GetActualDataOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetActualDataOperationCompleted(ByVal arg As Object)
        ' GetActualDataCompletedEvent is the event's hidden backing field, which is Nothing while
        ' no handler is attached, so the event is raised only when someone listens.
        If (Not (Me.GetActualDataCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results are passed on unread, so a failure or cancellation surfaces only when a
            ' handler reads Result.
            RaiseEvent GetActualDataCompleted(Me, New GetActualDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        ' Cancels the pending call that was started with the same userState; its completed event
        ' then reports Cancelled.
        MyBase.CancelAsync(userState)
    End Sub
End Class

''' <summary>
''' The XML namespace must match the service's namespace, or the serializer will not map the
''' response elements onto this type.
''' </summary>
<System.Serializable(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://devhost.example/webservice")>  _
Public Class ActualData
    
    ''' <summary>
    ''' Holds 0 unless the response sets intRecords.
    ''' </summary>
    Private intRecordsField As Integer
    
    ''' <summary>
    ''' Nothing unless the response carries xmlInfo.
    ''' </summary>
    Private xmlInfoField As System.Data.DataSet
    
    <System.Diagnostics.DebuggerNonUserCode()>  _
    Public Sub New()
        ' XmlSerializer needs a public parameterless constructor to create instances while reading
        ' a response.
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' The property names are the XML element names, so renaming them breaks the mapping to the
    ''' service's response.
    ''' </summary>
    Public Property intRecords() As Integer
        Get
            Return Me.intRecordsField
        End Get
        Set
            Me.intRecordsField = value
        End Set
    End Property
    
    Public Property xmlInfo() As System.Data.DataSet
        Get
            Return Me.xmlInfoField
        End Get
        Set
            Me.xmlInfoField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetActualDataCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Raw results of the call; only index 0, the ActualData return value, is read.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Friend, so only code in this assembly, such as the proxy's completion handler, can build
    ''' these arguments.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As ActualData
        Get
            ' Throws when the call failed or was cancelled, so check Error and Cancelled
            ' before reading the result, or this getter throws instead of returning.
            Me.RaiseExceptionIfNecessary
            ' Reached only after a successful, uncancelled call, so index 0 holds the returned
            ' value.
            Return CType(Me.results(0),ActualData)
        End Get
    End Property
End Class

''' <summary>
''' Handlers receive the Products proxy that raised the event as sender.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
Public Delegate Sub GetActualDataCompletedEventHandler(ByVal sender As Object, ByVal e As GetActualDataCompletedEventArgs)
