' Declares XML-serializable data shapes and typed result wrappers for calls to a SOAP web service
' whose types all share the one XML namespace named in each XmlType attribute. XmlSerializer fills
' the data classes from a response by matching each public read/write property to an element of
' the same name. Each property only reads or writes its private backing field. Each
' completed-event-args class receives a positional Object array and exposes slot n through a
' read-only typed property that first checks for error or cancellation. Option Strict Off lets
' this file use implicit narrowing conversions and late binding, while Option Explicit On still
' requires declared variables.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SPSiteData
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
    Partial Public Class _sSiteMetadata
        
        ''' <summary>
        ''' Holds site-level values. Every field keeps its type default until the serializer or a
        ''' caller sets it. An element missing from the XML therefore leaves both Dates at
        ''' Date.MinValue, both Booleans False and both strings Nothing. The Serializable attribute
        ''' lets runtime serializers persist these private fields directly. DebuggerStepThrough
        ''' makes the debugger step over these accessors instead of into them.
        ''' </summary>
        Private lastModifiedField As Date
        
        ''' <summary>
        ''' Stored independently of LastModified. No code here compares or orders the two Dates, so
        ''' they can hold any relation to each other.
        ''' </summary>
        Private lastModifiedForceRecrawlField As Date
        
        ''' <summary>
        ''' XmlSerializer reads this as an xs:boolean, accepting "true", "false", "1" or "0". Other
        ''' text makes deserialization fail rather than default to False.
        ''' </summary>
        Private smallSiteField As Boolean
        
        ''' <summary>
        ''' Kept as a plain String with no URI parsing. Relative, empty or malformed text passes
        ''' through unchanged, and callers must validate it before building requests from it.
        ''' </summary>
        Private portalUrlField As String
        
        ''' <summary>
        ''' Typed as String rather than Guid, so the serializer accepts any text here and does no
        ''' format check. Code that needs a Guid must parse it and handle failure itself.
        ''' </summary>
        Private userProfileGUIDField As String
        
        ''' <summary>
        ''' Defaults to False when the element is absent. A False here cannot tell "sent as false"
        ''' apart from "not sent at all".
        ''' </summary>
        Private validSecurityInfoField As Boolean
        
        '''<remarks/>
        Public Property LastModified() As Date
            Get
                ' Every property in these data classes has this shape. The getter returns the
                ' backing field, and the setter stores the value with no validation or change
                ' notification. Nothing, empty strings and extreme Dates are therefore kept
                ' exactly as given.
                Return Me.lastModifiedField
            End Get
            Set
                Me.lastModifiedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastModifiedForceRecrawl() As Date
            Get
                Return Me.lastModifiedForceRecrawlField
            End Get
            Set
                Me.lastModifiedForceRecrawlField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SmallSite() As Boolean
            Get
                Return Me.smallSiteField
            End Get
            Set
                Me.smallSiteField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PortalUrl() As String
            Get
                Return Me.portalUrlField
            End Get
            Set
                Me.portalUrlField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserProfileGUID() As String
            Get
                Return Me.userProfileGUIDField
            End Get
            Set
                Me.userProfileGUIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ValidSecurityInfo() As Boolean
            Get
                Return Me.validSecurityInfoField
            End Get
            Set
                Me.validSecurityInfoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
    Partial Public Class _sList
        
        ''' <summary>
        ''' Describes one list in the array exposed by GetListCollectionCompletedEventArgs.vLists.
        ''' Unlike the other classes here, its LastModified is a String. The serializer copies that
        ''' element's text verbatim and never fails on its format, but callers that need a Date must
        ''' parse it and cope with parse errors.
        ''' </summary>
        Private internalNameField As String
        
        Private titleField As String
        
        ''' <summary>
        ''' Description may be Nothing when the element is omitted and empty when it is present but
        ''' blank. Code that displays it should treat both cases.
        ''' </summary>
        Private descriptionField As String
        
        Private baseTypeField As String
        
        Private baseTemplateField As String
        
        Private defaultViewUrlField As String
        
        ''' <summary>
        ''' String, so it is not interchangeable with the Date-typed LastModified of _sListMetadata
        ''' or _sListWithTime. Comparing them requires parsing this text first.
        ''' </summary>
        Private lastModifiedField As String
        
        ''' <summary>
        ''' Opaque text; nothing here parses or checks it.
        ''' </summary>
        Private permIdField As String
        
        ''' <summary>
        ''' This and the next two Booleans default to False when missing, so an absent flag reads
        ''' the same as an explicit false.
        ''' </summary>
        Private inheritedSecurityField As Boolean
        
        Private allowAnonymousAccessField As Boolean
        
        Private anonymousViewListItemsField As Boolean
        
        ''' <summary>
        ''' Parsed as an xs:int, so the text must fit Int32 (-2147483648 to 2147483647) or
        ''' deserialization fails. It reads 0 when the element is missing.
        ''' </summary>
        Private readSecurityField As Integer
        
        '''<remarks/>
        Public Property InternalName() As String
            Get
                Return Me.internalNameField
            End Get
            Set
                Me.internalNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BaseType() As String
            Get
                Return Me.baseTypeField
            End Get
            Set
                Me.baseTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BaseTemplate() As String
            Get
                Return Me.baseTemplateField
            End Get
            Set
                Me.baseTemplateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DefaultViewUrl() As String
            Get
                Return Me.defaultViewUrlField
            End Get
            Set
                Me.defaultViewUrlField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastModified() As String
            Get
                ' Returns the raw element text untouched. Two values that denote the same instant
                ' in different textual forms still compare unequal as strings.
                Return Me.lastModifiedField
            End Get
            Set
                Me.lastModifiedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PermId() As String
            Get
                Return Me.permIdField
            End Get
            Set
                Me.permIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InheritedSecurity() As Boolean
            Get
                Return Me.inheritedSecurityField
            End Get
            Set
                Me.inheritedSecurityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AllowAnonymousAccess() As Boolean
            Get
                Return Me.allowAnonymousAccessField
            End Get
            Set
                Me.allowAnonymousAccessField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AnonymousViewListItems() As Boolean
            Get
                Return Me.anonymousViewListItemsField
            End Get
            Set
                Me.anonymousViewListItemsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReadSecurity() As Integer
            Get
                Return Me.readSecurityField
            End Get
            Set
                Me.readSecurityField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
    Partial Public Class _sProperty
        
        ''' <summary>
        ''' One named property description, delivered in the array
        ''' GetListCompletedEventArgs.vProperties. All three members are strings. Type is held as
        ''' text and is never mapped to a .NET type here.
        ''' </summary>
        Private nameField As String
        
        Private titleField As String
        
        ''' <summary>
        ''' Backing field of the property named Type. Inside this class, an unqualified Type refers
        ''' to that property rather than to System.Type.
        ''' </summary>
        Private typeField As String
        
        '''<remarks/>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
    Partial Public Class _sListMetadata
        
        ''' <summary>
        ''' Per-list details delivered in slot 1 of GetListCompletedEventArgs. It shares the
        ''' descriptive and security members with _sList, but LastModified here is a
        ''' serializer-parsed Date. It adds LastModifiedForceRecrawl, Author, ValidSecurityInfo and
        ''' Permissions and omits InternalName and PermId. No code here converts between the two
        ''' classes.
        ''' </summary>
        Private titleField As String
        
        Private descriptionField As String
        
        Private baseTypeField As String
        
        Private baseTemplateField As String
        
        Private defaultViewUrlField As String
        
        ''' <summary>
        ''' Parsed as an XML date-time, so unparsable text fails deserialization. A missing element
        ''' leaves Date.MinValue, which callers can test for to detect "not supplied".
        ''' </summary>
        Private lastModifiedField As Date
        
        Private lastModifiedForceRecrawlField As Date
        
        ''' <summary>
        ''' Plain text; no lookup or formatting of the author value happens here.
        ''' </summary>
        Private authorField As String
        
        Private validSecurityInfoField As Boolean
        
        Private inheritedSecurityField As Boolean
        
        Private allowAnonymousAccessField As Boolean
        
        Private anonymousViewListItemsField As Boolean
        
        ''' <summary>
        ''' Same xs:int range and missing-element default of 0 as _sList.ReadSecurity.
        ''' </summary>
        Private readSecurityField As Integer
        
        ''' <summary>
        ''' Permissions stays an unparsed String. Any structure inside it must be decoded by the
        ''' caller.
        ''' </summary>
        Private permissionsField As String
        
        '''<remarks/>
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BaseType() As String
            Get
                Return Me.baseTypeField
            End Get
            Set
                Me.baseTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BaseTemplate() As String
            Get
                Return Me.baseTemplateField
            End Get
            Set
                Me.baseTemplateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DefaultViewUrl() As String
            Get
                Return Me.defaultViewUrlField
            End Get
            Set
                Me.defaultViewUrlField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastModified() As Date
            Get
                Return Me.lastModifiedField
            End Get
            Set
                Me.lastModifiedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastModifiedForceRecrawl() As Date
            Get
                Return Me.lastModifiedForceRecrawlField
            End Get
            Set
                Me.lastModifiedForceRecrawlField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Author() As String
            Get
                Return Me.authorField
            End Get
            Set
                Me.authorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ValidSecurityInfo() As Boolean
            Get
                Return Me.validSecurityInfoField
            End Get
            Set
                Me.validSecurityInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InheritedSecurity() As Boolean
            Get
                Return Me.inheritedSecurityField
            End Get
            Set
                Me.inheritedSecurityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AllowAnonymousAccess() As Boolean
            Get
                Return Me.allowAnonymousAccessField
            End Get
            Set
                Me.allowAnonymousAccessField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AnonymousViewListItems() As Boolean
            Get
                Return Me.anonymousViewListItemsField
            End Get
            Set
                Me.anonymousViewListItemsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReadSecurity() As Integer
            Get
                Return Me.readSecurityField
            End Get
            Set
                Me.readSecurityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Permissions() As String
            Get
                Return Me.permissionsField
            End Get
            Set
                Me.permissionsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
    Partial Public Class _sFPUrl
        
        ''' <summary>
        ''' One entry of the URL arrays returned as GetWebCompletedEventArgs.vFPUrls and
        ''' EnumerateFolderCompletedEventArgs.vUrls. Url is text only, with no check that it is
        ''' absolute or well formed.
        ''' </summary>
        Private urlField As String
        
        Private lastModifiedField As Date
        
        ''' <summary>
        ''' Defaults to False, so an entry whose XML omits this element is treated as a non-folder
        ''' by any code that branches on it.
        ''' </summary>
        Private isFolderField As Boolean
        
        '''<remarks/>
        Public Property Url() As String
            Get
                Return Me.urlField
            End Get
            Set
                Me.urlField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastModified() As Date
            Get
                Return Me.lastModifiedField
            End Get
            Set
                Me.lastModifiedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsFolder() As Boolean
            Get
                Return Me.isFolderField
            End Get
            Set
                Me.isFolderField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
    Partial Public Class _sListWithTime
        
        ''' <summary>
        ''' One entry of GetWebCompletedEventArgs.vLists. It carries only a name, a parsed Date and
        ''' a flag, unlike the fuller _sList returned by GetListCollection.
        ''' </summary>
        Private internalNameField As String
        
        Private lastModifiedField As Date
        
        ''' <summary>
        ''' IsEmpty defaults to False when absent. The name is used as it stands, and nothing here
        ''' relates it to the list's contents.
        ''' </summary>
        Private isEmptyField As Boolean
        
        '''<remarks/>
        Public Property InternalName() As String
            Get
                Return Me.internalNameField
            End Get
            Set
                Me.internalNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastModified() As Date
            Get
                Return Me.lastModifiedField
            End Get
            Set
                Me.lastModifiedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsEmpty() As Boolean
            Get
                Return Me.isEmptyField
            End Get
            Set
                Me.isEmptyField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
    Partial Public Class _sWebMetadata
        
        ''' <summary>
        ''' Web-level details delivered in slot 1 of GetWebCompletedEventArgs. It is the largest
        ''' class here, with twenty properties, and mixes identity strings, two Dates, one UInteger,
        ''' several security Booleans and a group of category strings. Each property independently
        ''' takes its type default when its element is missing.
        ''' </summary>
        Private webIDField As String
        
        Private titleField As String
        
        Private descriptionField As String
        
        Private authorField As String
        
        ''' <summary>
        ''' Language is a UInteger, read as xs:unsignedInt. Valid values run 0 to 4294967295, and
        ''' negative or larger text fails deserialization. A missing element leaves 0.
        ''' </summary>
        Private languageField As UInteger
        
        Private lastModifiedField As Date
        
        Private lastModifiedForceRecrawlField As Date
        
        ''' <summary>
        ''' Typed as String rather than Boolean. The serializer keeps whatever text arrives, and
        ''' callers must interpret it themselves.
        ''' </summary>
        Private noIndexField As String
        
        Private validSecurityInfoField As Boolean
        
        Private inheritedSecurityField As Boolean
        
        Private allowAnonymousAccessField As Boolean
        
        Private anonymousViewListItemsField As Boolean
        
        ''' <summary>
        ''' Unparsed text, like Permissions on _sListMetadata.
        ''' </summary>
        Private permissionsField As String
        
        ''' <summary>
        ''' Defaults to False like every other Boolean here when its element is missing.
        ''' </summary>
        Private externalSecurityField As Boolean
        
        ''' <summary>
        ''' CategoryId, CategoryName, CategoryIdPath and CategoryBucketID are all plain strings.
        ''' Nothing here checks that they agree with one another or with IsBucketWeb.
        ''' </summary>
        Private categoryIdField As String
        
        Private categoryNameField As String
        
        Private categoryIdPathField As String
        
        Private isBucketWebField As Boolean
        
        ''' <summary>
        ''' Stored without interpretation; the name is used as it stands.
        ''' </summary>
        Private usedInAutocatField As Boolean
        
        Private categoryBucketIDField As String
        
        '''<remarks/>
        Public Property WebID() As String
            Get
                Return Me.webIDField
            End Get
            Set
                Me.webIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Author() As String
            Get
                Return Me.authorField
            End Get
            Set
                Me.authorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Language() As UInteger
            Get
                Return Me.languageField
            End Get
            Set
                Me.languageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastModified() As Date
            Get
                Return Me.lastModifiedField
            End Get
            Set
                Me.lastModifiedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastModifiedForceRecrawl() As Date
            Get
                Return Me.lastModifiedForceRecrawlField
            End Get
            Set
                Me.lastModifiedForceRecrawlField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NoIndex() As String
            Get
                Return Me.noIndexField
            End Get
            Set
                Me.noIndexField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ValidSecurityInfo() As Boolean
            Get
                Return Me.validSecurityInfoField
            End Get
            Set
                Me.validSecurityInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InheritedSecurity() As Boolean
            Get
                Return Me.inheritedSecurityField
            End Get
            Set
                Me.inheritedSecurityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AllowAnonymousAccess() As Boolean
            Get
                Return Me.allowAnonymousAccessField
            End Get
            Set
                Me.allowAnonymousAccessField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AnonymousViewListItems() As Boolean
            Get
                Return Me.anonymousViewListItemsField
            End Get
            Set
                Me.anonymousViewListItemsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Permissions() As String
            Get
                Return Me.permissionsField
            End Get
            Set
                Me.permissionsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExternalSecurity() As Boolean
            Get
                Return Me.externalSecurityField
            End Get
            Set
                Me.externalSecurityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CategoryId() As String
            Get
                Return Me.categoryIdField
            End Get
            Set
                Me.categoryIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CategoryName() As String
            Get
                Return Me.categoryNameField
            End Get
            Set
                Me.categoryNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CategoryIdPath() As String
            Get
                Return Me.categoryIdPathField
            End Get
            Set
                Me.categoryIdPathField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsBucketWeb() As Boolean
            Get
                Return Me.isBucketWebField
            End Get
            Set
                Me.isBucketWebField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UsedInAutocat() As Boolean
            Get
                Return Me.usedInAutocatField
            End Get
            Set
                Me.usedInAutocatField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CategoryBucketID() As String
            Get
                Return Me.categoryBucketIDField
            End Get
            Set
                Me.categoryBucketIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
    Partial Public Class _sWebWithTime
        
        ''' <summary>
        ''' Pairs a Url string with a parsed Date. Arrays of it come back in slot 2 of both
        ''' GetSiteCompletedEventArgs and GetWebCompletedEventArgs.
        ''' </summary>
        Private urlField As String
        
        Private lastModifiedField As Date
        
        '''<remarks/>
        Public Property Url() As String
            Get
                Return Me.urlField
            End Get
            Set
                Me.urlField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastModified() As Date
            Get
                Return Me.lastModifiedField
            End Get
            Set
                Me.lastModifiedField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetSiteAndWebCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Positional values from the completed call, held as the array reference passed in. Slot 0
        ''' is Result, 1 strSite and 2 strWeb, and whoever fills the array must keep that order.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can build these args. The exception, cancelled
        ''' flag and userState go to AsyncCompletedEventArgs, which exposes them as Error, Cancelled
        ''' and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As UInteger
            Get
                ' Runs before any slot is read. It throws InvalidOperationException if the call
                ' was cancelled, or TargetInvocationException wrapping Error if the call failed. A
                ' failed or cancelled call therefore never returns a possibly empty slot.
                Me.RaiseExceptionIfNecessary
                ' CType converts slot 0 under VB rules. A Nothing slot yields 0, another numeric
                ' type converts if it fits and raises OverflowException if not, and an
                ' unconvertible object raises InvalidCastException.
                Return CType(Me.results(0),UInteger)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property strSite() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing slot returns Nothing rather than an empty string, so callers should
                ' test for both.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property strWeb() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Reading slot 2 needs at least three elements. A shorter array raises
                ' IndexOutOfRangeException, and a Nothing array raises NullReferenceException.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetSiteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Six slots in fixed order: 0 Result, 1 sSiteMetadata, 2 vWebs, 3 strUsers, 4 strGroups, 5
        ''' vGroups. For example, reading vWebs returns results(2) cast to _sWebWithTime(). If that
        ''' slot held a String array instead, the cast would raise InvalidCastException.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As UInteger
            Get
                Me.RaiseExceptionIfNecessary
                ' Each property repeats the error check. Reading several properties after a
                ' failure raises on the first one touched, whichever it is.
                Return CType(Me.results(0),UInteger)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property sSiteMetadata() As _sSiteMetadata
            Get
                Me.RaiseExceptionIfNecessary
                ' A reference cast with no conversion. It returns the very object in the slot, so
                ' edits made through it are seen by every other holder of that object.
                Return CType(Me.results(1),_sSiteMetadata)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property vWebs() As _sWebWithTime()
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the same array instance on every read. Changing an element through one
                ' read changes what later reads return.
                Return CType(Me.results(2),_sWebWithTime())
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property strUsers() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' strUsers and strGroups are single strings, while vGroups in slot 5 is an array.
                ' No splitting or parsing of these strings happens here.
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property strGroups() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(4),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property vGroups() As String()
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 5 is the last one read, so the array must hold at least six elements for
                ' this property to succeed.
                Return CType(Me.results(5),String())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetWebCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Eight slots: 0 Result, 1 sWebMetadata, 2 vWebs, 3 vLists, 4 vFPUrls, 5 strRoles, 6
        ''' vRolesUsers, 7 vRolesGroups. Every property checks for error or cancellation before
        ''' indexing.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As UInteger
            Get
                Me.RaiseExceptionIfNecessary
                ' Same UInteger conversion as the other Result properties, with Nothing read as 0.
                Return CType(Me.results(0),UInteger)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property sWebMetadata() As _sWebMetadata
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),_sWebMetadata)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property vWebs() As _sWebWithTime()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),_sWebWithTime())
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property vLists() As _sListWithTime()
            Get
                Me.RaiseExceptionIfNecessary
                ' Casts to _sListWithTime(), not _sList(). The shorter list shape is what this
                ' slot must hold.
                Return CType(Me.results(3),_sListWithTime())
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property vFPUrls() As _sFPUrl()
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 4 holds _sFPUrl entries, the same element type that EnumerateFolder returns
                ' in its slot 1.
                Return CType(Me.results(4),_sFPUrl())
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property strRoles() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' strRoles is a single string, while slots 6 and 7 hold string arrays. Nothing
                ' here pairs their elements with one another.
                Return CType(Me.results(5),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property vRolesUsers() As String()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(6),String())
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property vRolesGroups() As String()
            Get
                Me.RaiseExceptionIfNecessary
                ' The highest index read by any args class here. The array must have at least
                ' eight elements.
                Return CType(Me.results(7),String())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Three slots: 0 Result, 1 sListMetadata, 2 vProperties. Metadata and the property array
        ''' are returned separately and not linked by this class.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As UInteger
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UInteger)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property sListMetadata() As _sListMetadata
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),_sListMetadata)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property vProperties() As _sProperty()
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the _sProperty array as stored. A Nothing slot gives Nothing, not an
                ' empty array.
                Return CType(Me.results(2),_sProperty())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetListItemsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' A single slot. Result here is a String rather than the UInteger most other calls use, so
        ''' slot 0 must hold text or Nothing.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class EnumerateFolderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two slots: 0 Result, 1 vUrls.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As UInteger
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UInteger)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property vUrls() As _sFPUrl()
            Get
                Me.RaiseExceptionIfNecessary
                ' Each element is an _sFPUrl whose IsFolder flag lets callers separate folders
                ' from other entries.
                Return CType(Me.results(1),_sFPUrl())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetAttachmentsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two slots: 0 Result, 1 vAttachments as a plain String array.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As UInteger
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UInteger)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property vAttachments() As String()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetURLSegmentsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Five slots: 0 Result, 1 strWebID, 2 strBucketID, 3 strListID, 4 strItemID. Result is a
        ''' Boolean here, unlike the numeric Result of most other calls.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' CType to Boolean follows VB rules. Nothing gives False, a nonzero number gives
                ' True, and a String must read as a Boolean or number or InvalidCastException is
                ' raised.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property strWebID() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property strBucketID() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property strListID() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' strListID and strItemID are independent strings, and nothing here ensures either
                ' is set when the other is.
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property strItemID() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(4),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetListCollectionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two slots: 0 Result, 1 vLists, typed as the full _sList rather than _sListWithTime.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As UInteger
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UInteger)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property vLists() As _sList()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),_sList())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetContentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two slots, both strings: 0 Result, 1 lastItemIdOnPage.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property lastItemIdOnPage() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Returned as text exactly as stored. Nothing here converts it to a number or
                ' compares it.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetSiteUrlCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Three slots: 0 Result, 1 siteUrl, 2 siteId, both of the latter as strings.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As UInteger
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UInteger)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property siteUrl() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property siteId() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' siteId is plain text, not a Guid, so no format check applies here.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetChangesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Four slots: 0 Result, 1 LastChangeId, 2 CurrentChangeId, 3 moreChanges. Both change ids
        ''' are opaque strings that nothing here compares or parses.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property LastChangeId() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property CurrentChangeId() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property moreChanges() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing slot converts to False, so a missing value reads the same as an
                ' explicit false.
                Return CType(Me.results(3),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub EnumerateFolderCompletedEventHandler(ByVal sender As Object, ByVal e As EnumerateFolderCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetAttachmentsCompletedEventHandler(ByVal sender As Object, ByVal e As GetAttachmentsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetChangesCompletedEventHandler(ByVal sender As Object, ByVal e As GetChangesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetContentCompletedEventHandler(ByVal sender As Object, ByVal e As GetContentCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetListCollectionCompletedEventHandler(ByVal sender As Object, ByVal e As GetListCollectionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetListCompletedEventHandler(ByVal sender As Object, ByVal e As GetListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetListItemsCompletedEventHandler(ByVal sender As Object, ByVal e As GetListItemsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetSiteAndWebCompletedEventHandler(ByVal sender As Object, ByVal e As GetSiteAndWebCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetSiteCompletedEventHandler(ByVal sender As Object, ByVal e As GetSiteCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetSiteUrlCompletedEventHandler(ByVal sender As Object, ByVal e As GetSiteUrlCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetURLSegmentsCompletedEventHandler(ByVal sender As Object, ByVal e As GetURLSegmentsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub GetWebCompletedEventHandler(ByVal sender As Object, ByVal e As GetWebCompletedEventArgs)
    
End Namespace
