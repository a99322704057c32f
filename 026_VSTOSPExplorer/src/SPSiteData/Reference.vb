' Defines the data shapes exchanged with a SOAP web service, and the typed wrappers for the
' results of its asynchronous calls. The first group of classes are plain records: XmlSerializer
' maps each public read/write property to an element of the same name in the namespace given by
' the class's XmlTypeAttribute. The second group derive from AsyncCompletedEventArgs. Each takes
' an Object array of results plus the error, cancellation flag and user state, and exposes every
' array slot by fixed position as a typed read-only property. Each of those getters calls
' RaiseExceptionIfNecessary first, so a failed or cancelled call throws rather than returning
' stale or empty values. The record classes travel inside those result slots: for example,
' GetSiteCompletedEventArgs carries a _sSiteMetadata and an array of _sWebWithTime.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SPSiteData
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
    Partial Public Class _sSiteMetadata
        
        ''' <summary>
        ''' Holds one site's metadata as carried in a response and returned by
        ''' GetSiteCompletedEventArgs.sSiteMetadata. Every property below only stores or returns its
        ''' backing field, with no checks, so any value is accepted, including Nothing for the
        ''' Strings. When an element is missing from the XML, its field keeps the type default:
        ''' Date.MinValue for the two Date fields and False for the Booleans. Because of the
        ''' Serializable attribute, binary serialization copies these private fields directly,
        ''' bypassing the properties.
        ''' </summary>
        Private lastModifiedField As Date
        
        ''' <summary>
        ''' Set independently of lastModifiedField; nothing in this class compares the two or
        ''' requires one to be later than the other.
        ''' </summary>
        Private lastModifiedForceRecrawlField As Date
        
        Private smallSiteField As Boolean
        
        ''' <summary>
        ''' A plain String rather than System.Uri, so no URL parsing or validation happens during
        ''' deserialization, and malformed text reaches callers unchanged.
        ''' </summary>
        Private portalUrlField As String
        
        ''' <summary>
        ''' Kept as String rather than System.Guid, so a caller that needs a Guid must parse it and
        ''' handle Nothing or empty text itself.
        ''' </summary>
        Private userProfileGUIDField As String
        
        Private validSecurityInfoField As Boolean
        
        ''' <summary>
        ''' XmlSerializer reads and writes this through the Date type, so the element text must be
        ''' in xsd:dateTime form; text that does not parse makes deserialization throw instead of
        ''' leaving the property unset.
        ''' </summary>
        Public Property LastModified() As Date
            Get
                Return Me.lastModifiedField
            End Get
            Set
                Me.lastModifiedField = value
            End Set
        End Property
        
        Public Property LastModifiedForceRecrawl() As Date
            Get
                Return Me.lastModifiedForceRecrawlField
            End Get
            Set
                Me.lastModifiedForceRecrawlField = value
            End Set
        End Property
        
        ''' <summary>
        ''' For Boolean elements XmlSerializer accepts true, false, 1 or 0; any other text fails
        ''' deserialization, and an absent element leaves False.
        ''' </summary>
        Public Property SmallSite() As Boolean
            Get
                Return Me.smallSiteField
            End Get
            Set
                Me.smallSiteField = value
            End Set
        End Property
        
        Public Property PortalUrl() As String
            Get
                Return Me.portalUrlField
            End Get
            Set
                Me.portalUrlField = value
            End Set
        End Property
        
        Public Property UserProfileGUID() As String
            Get
                Return Me.userProfileGUIDField
            End Get
            Set
                Me.userProfileGUIDField = value
            End Set
        End Property
        
        Public Property ValidSecurityInfo() As Boolean
            Get
                Return Me.validSecurityInfoField
            End Get
            Set
                Me.validSecurityInfoField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
    Partial Public Class _sList
        
        ''' <summary>
        ''' One entry of the list collection returned by GetListCollectionCompletedEventArgs.vLists.
        ''' Unlike _sListMetadata, every descriptive value here is a String, LastModified included,
        ''' so no date parsing happens on the way in. An unparseable timestamp therefore reaches the
        ''' caller as text instead of failing the whole response.
        ''' </summary>
        Private internalNameField As String
        
        Private titleField As String
        
        Private descriptionField As String
        
        Private baseTypeField As String
        
        Private baseTemplateField As String
        
        Private defaultViewUrlField As String
        
        ''' <summary>
        ''' String here, but Date in _sListMetadata, _sListWithTime and the site and web records.
        ''' Code comparing timestamps across these types must first convert this one, for example
        ''' with XmlConvert.ToDateTime, and must handle Nothing.
        ''' </summary>
        Private lastModifiedField As String
        
        ''' <summary>
        ''' Stored as opaque text; nothing in this class interprets or validates it.
        ''' </summary>
        Private permIdField As String
        
        Private inheritedSecurityField As Boolean
        
        Private allowAnonymousAccessField As Boolean
        
        Private anonymousViewListItemsField As Boolean
        
        ''' <summary>
        ''' An Integer whose default is 0 when the element is absent, so through this property alone
        ''' a 0 from the service cannot be told apart from a missing value.
        ''' </summary>
        Private readSecurityField As Integer
        
        ''' <summary>
        ''' The element name comes from the property name, because no XmlElementAttribute overrides
        ''' it. Renaming the property therefore changes the expected element, and XmlSerializer
        ''' skips unknown elements without error, leaving the value Nothing.
        ''' </summary>
        Public Property InternalName() As String
            Get
                Return Me.internalNameField
            End Get
            Set
                Me.internalNameField = value
            End Set
        End Property
        
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property BaseType() As String
            Get
                Return Me.baseTypeField
            End Get
            Set
                Me.baseTypeField = value
            End Set
        End Property
        
        Public Property BaseTemplate() As String
            Get
                Return Me.baseTemplateField
            End Get
            Set
                Me.baseTemplateField = value
            End Set
        End Property
        
        Public Property DefaultViewUrl() As String
            Get
                Return Me.defaultViewUrlField
            End Get
            Set
                Me.defaultViewUrlField = value
            End Set
        End Property
        
        Public Property LastModified() As String
            Get
                Return Me.lastModifiedField
            End Get
            Set
                Me.lastModifiedField = value
            End Set
        End Property
        
        Public Property PermId() As String
            Get
                Return Me.permIdField
            End Get
            Set
                Me.permIdField = value
            End Set
        End Property
        
        Public Property InheritedSecurity() As Boolean
            Get
                Return Me.inheritedSecurityField
            End Get
            Set
                Me.inheritedSecurityField = value
            End Set
        End Property
        
        Public Property AllowAnonymousAccess() As Boolean
            Get
                Return Me.allowAnonymousAccessField
            End Get
            Set
                Me.allowAnonymousAccessField = value
            End Set
        End Property
        
        Public Property AnonymousViewListItems() As Boolean
            Get
                Return Me.anonymousViewListItemsField
            End Get
            Set
                Me.anonymousViewListItemsField = value
            End Set
        End Property
        
        Public Property ReadSecurity() As Integer
            Get
                Return Me.readSecurityField
            End Get
            Set
                Me.readSecurityField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
    Partial Public Class _sProperty
        
        ''' <summary>
        ''' A name, title and type triple; GetListCompletedEventArgs.vProperties returns an array of
        ''' these. All three are unvalidated Strings, and each is Nothing when its element is
        ''' missing.
        ''' </summary>
        Private nameField As String
        
        Private titleField As String
        
        Private typeField As String
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        Public Property Type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
    Partial Public Class _sListMetadata
        
        ''' <summary>
        ''' Detailed metadata for one list, returned by GetListCompletedEventArgs.sListMetadata
        ''' together with that call's vProperties array. It shares several property names with
        ''' _sList, but it types LastModified as Date and adds LastModifiedForceRecrawl, Author,
        ''' ValidSecurityInfo and Permissions. The two classes are unrelated types, so converting
        ''' one into the other means copying properties one at a time.
        ''' </summary>
        Private titleField As String
        
        Private descriptionField As String
        
        Private baseTypeField As String
        
        Private baseTemplateField As String
        
        Private defaultViewUrlField As String
        
        ''' <summary>
        ''' Date rather than String as in _sList; an element that is absent leaves Date.MinValue,
        ''' which callers can test for to detect a missing timestamp.
        ''' </summary>
        Private lastModifiedField As Date
        
        Private lastModifiedForceRecrawlField As Date
        
        Private authorField As String
        
        Private validSecurityInfoField As Boolean
        
        Private inheritedSecurityField As Boolean
        
        Private allowAnonymousAccessField As Boolean
        
        Private anonymousViewListItemsField As Boolean
        
        ''' <summary>
        ''' The same Integer type as _sList.ReadSecurity, so values from both records can be
        ''' compared directly without conversion.
        ''' </summary>
        Private readSecurityField As Integer
        
        ''' <summary>
        ''' A single String; any structure inside it is left for callers to parse.
        ''' </summary>
        Private permissionsField As String
        
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property BaseType() As String
            Get
                Return Me.baseTypeField
            End Get
            Set
                Me.baseTypeField = value
            End Set
        End Property
        
        Public Property BaseTemplate() As String
            Get
                Return Me.baseTemplateField
            End Get
            Set
                Me.baseTemplateField = value
            End Set
        End Property
        
        Public Property DefaultViewUrl() As String
            Get
                Return Me.defaultViewUrlField
            End Get
            Set
                Me.defaultViewUrlField = value
            End Set
        End Property
        
        Public Property LastModified() As Date
            Get
                Return Me.lastModifiedField
            End Get
            Set
                Me.lastModifiedField = value
            End Set
        End Property
        
        Public Property LastModifiedForceRecrawl() As Date
            Get
                Return Me.lastModifiedForceRecrawlField
            End Get
            Set
                Me.lastModifiedForceRecrawlField = value
            End Set
        End Property
        
        Public Property Author() As String
            Get
                Return Me.authorField
            End Get
            Set
                Me.authorField = value
            End Set
        End Property
        
        Public Property ValidSecurityInfo() As Boolean
            Get
                Return Me.validSecurityInfoField
            End Get
            Set
                Me.validSecurityInfoField = value
            End Set
        End Property
        
        Public Property InheritedSecurity() As Boolean
            Get
                Return Me.inheritedSecurityField
            End Get
            Set
                Me.inheritedSecurityField = value
            End Set
        End Property
        
        Public Property AllowAnonymousAccess() As Boolean
            Get
                Return Me.allowAnonymousAccessField
            End Get
            Set
                Me.allowAnonymousAccessField = value
            End Set
        End Property
        
        Public Property AnonymousViewListItems() As Boolean
            Get
                Return Me.anonymousViewListItemsField
            End Get
            Set
                Me.anonymousViewListItemsField = value
            End Set
        End Property
        
        Public Property ReadSecurity() As Integer
            Get
                Return Me.readSecurityField
            End Get
            Set
                Me.readSecurityField = value
            End Set
        End Property
        
        Public Property Permissions() As String
            Get
                Return Me.permissionsField
            End Get
            Set
                Me.permissionsField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
    Partial Public Class _sFPUrl
        
        ''' <summary>
        ''' One URL entry with a timestamp and a folder flag. Both GetWebCompletedEventArgs.vFPUrls
        ''' and EnumerateFolderCompletedEventArgs.vUrls return arrays of this type, so code handling
        ''' either result can share one routine.
        ''' </summary>
        Private urlField As String
        
        Private lastModifiedField As Date
        
        ''' <summary>
        ''' False when the element is missing, which reads the same as an explicit False from the
        ''' service.
        ''' </summary>
        Private isFolderField As Boolean
        
        Public Property Url() As String
            Get
                Return Me.urlField
            End Get
            Set
                Me.urlField = value
            End Set
        End Property
        
        Public Property LastModified() As Date
            Get
                Return Me.lastModifiedField
            End Get
            Set
                Me.lastModifiedField = value
            End Set
        End Property
        
        Public Property IsFolder() As Boolean
            Get
                Return Me.isFolderField
            End Get
            Set
                Me.isFolderField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
    Partial Public Class _sListWithTime
        
        ''' <summary>
        ''' A lighter list record than _sList, holding only the internal name, a Date timestamp and
        ''' a flag; GetWebCompletedEventArgs.vLists returns these. InternalName is the only property
        ''' that has both the same name and the same type in both classes, since LastModified is a
        ''' String in _sList.
        ''' </summary>
        Private internalNameField As String
        
        Private lastModifiedField As Date
        
        ''' <summary>
        ''' A plain data flag read from the response; it says nothing about whether the array
        ''' holding these entries is empty.
        ''' </summary>
        Private isEmptyField As Boolean
        
        Public Property InternalName() As String
            Get
                Return Me.internalNameField
            End Get
            Set
                Me.internalNameField = value
            End Set
        End Property
        
        Public Property LastModified() As Date
            Get
                Return Me.lastModifiedField
            End Get
            Set
                Me.lastModifiedField = value
            End Set
        End Property
        
        Public Property IsEmpty() As Boolean
            Get
                Return Me.isEmptyField
            End Get
            Set
                Me.isEmptyField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
    Partial Public Class _sWebMetadata
        
        ''' <summary>
        ''' The largest record here: one web's identity, descriptive text, language, timestamps,
        ''' security flags and category fields. GetWebCompletedEventArgs.sWebMetadata returns it
        ''' alongside arrays of _sWebWithTime, _sListWithTime and _sFPUrl.
        ''' </summary>
        Private webIDField As String
        
        Private titleField As String
        
        Private descriptionField As String
        
        Private authorField As String
        
        ''' <summary>
        ''' UInteger maps to an unsigned XML integer, so negative text in this element makes
        ''' deserialization fail; a missing element leaves 0.
        ''' </summary>
        Private languageField As UInteger
        
        Private lastModifiedField As Date
        
        Private lastModifiedForceRecrawlField As Date
        
        ''' <summary>
        ''' Typed as String rather than Boolean, so whatever text the service sends is kept as is,
        ''' and callers decide how to interpret it.
        ''' </summary>
        Private noIndexField As String
        
        Private validSecurityInfoField As Boolean
        
        Private inheritedSecurityField As Boolean
        
        Private allowAnonymousAccessField As Boolean
        
        Private anonymousViewListItemsField As Boolean
        
        Private permissionsField As String
        
        Private externalSecurityField As Boolean
        
        ''' <summary>
        ''' The category fields are independent Strings. Nothing here checks that CategoryIdPath
        ''' contains CategoryId or that either matches CategoryName.
        ''' </summary>
        Private categoryIdField As String
        
        Private categoryNameField As String
        
        Private categoryIdPathField As String
        
        Private isBucketWebField As Boolean
        
        Private usedInAutocatField As Boolean
        
        Private categoryBucketIDField As String
        
        ''' <summary>
        ''' Kept as a String, so any comparison with an ID held as a Guid elsewhere needs parsing
        ''' first; GetURLSegmentsCompletedEventArgs.strWebID is also a String and can be compared
        ''' directly.
        ''' </summary>
        Public Property WebID() As String
            Get
                Return Me.webIDField
            End Get
            Set
                Me.webIDField = value
            End Set
        End Property
        
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property Author() As String
            Get
                Return Me.authorField
            End Get
            Set
                Me.authorField = value
            End Set
        End Property
        
        Public Property Language() As UInteger
            Get
                Return Me.languageField
            End Get
            Set
                Me.languageField = value
            End Set
        End Property
        
        Public Property LastModified() As Date
            Get
                Return Me.lastModifiedField
            End Get
            Set
                Me.lastModifiedField = value
            End Set
        End Property
        
        Public Property LastModifiedForceRecrawl() As Date
            Get
                Return Me.lastModifiedForceRecrawlField
            End Get
            Set
                Me.lastModifiedForceRecrawlField = value
            End Set
        End Property
        
        Public Property NoIndex() As String
            Get
                Return Me.noIndexField
            End Get
            Set
                Me.noIndexField = value
            End Set
        End Property
        
        Public Property ValidSecurityInfo() As Boolean
            Get
                Return Me.validSecurityInfoField
            End Get
            Set
                Me.validSecurityInfoField = value
            End Set
        End Property
        
        Public Property InheritedSecurity() As Boolean
            Get
                Return Me.inheritedSecurityField
            End Get
            Set
                Me.inheritedSecurityField = value
            End Set
        End Property
        
        Public Property AllowAnonymousAccess() As Boolean
            Get
                Return Me.allowAnonymousAccessField
            End Get
            Set
                Me.allowAnonymousAccessField = value
            End Set
        End Property
        
        Public Property AnonymousViewListItems() As Boolean
            Get
                Return Me.anonymousViewListItemsField
            End Get
            Set
                Me.anonymousViewListItemsField = value
            End Set
        End Property
        
        Public Property Permissions() As String
            Get
                Return Me.permissionsField
            End Get
            Set
                Me.permissionsField = value
            End Set
        End Property
        
        Public Property ExternalSecurity() As Boolean
            Get
                Return Me.externalSecurityField
            End Get
            Set
                Me.externalSecurityField = value
            End Set
        End Property
        
        Public Property CategoryId() As String
            Get
                Return Me.categoryIdField
            End Get
            Set
                Me.categoryIdField = value
            End Set
        End Property
        
        Public Property CategoryName() As String
            Get
                Return Me.categoryNameField
            End Get
            Set
                Me.categoryNameField = value
            End Set
        End Property
        
        Public Property CategoryIdPath() As String
            Get
                Return Me.categoryIdPathField
            End Get
            Set
                Me.categoryIdPathField = value
            End Set
        End Property
        
        Public Property IsBucketWeb() As Boolean
            Get
                Return Me.isBucketWebField
            End Get
            Set
                Me.isBucketWebField = value
            End Set
        End Property
        
        Public Property UsedInAutocat() As Boolean
            Get
                Return Me.usedInAutocatField
            End Get
            Set
                Me.usedInAutocatField = value
            End Set
        End Property
        
        Public Property CategoryBucketID() As String
            Get
                Return Me.categoryBucketIDField
            End Get
            Set
                Me.categoryBucketIDField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/sharepoint/soap/")>  _
    Partial Public Class _sWebWithTime
        
        ''' <summary>
        ''' A child web reduced to its URL and timestamp. GetSiteCompletedEventArgs.vWebs and
        ''' GetWebCompletedEventArgs.vWebs both return arrays of it.
        ''' </summary>
        Private urlField As String
        
        Private lastModifiedField As Date
        
        Public Property Url() As String
            Get
                Return Me.urlField
            End Get
            Set
                Me.urlField = value
            End Set
        End Property
        
        Public Property LastModified() As Date
            Get
                Return Me.lastModifiedField
            End Get
            Set
                Me.lastModifiedField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetSiteAndWebCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result slots are read by fixed position: index 0 is Result, 1 is strSite and 2 is
        ''' strWeb. The array given to the constructor must hold at least three entries in that
        ''' order, or a getter throws IndexOutOfRangeException. The class is marked
        ''' DebuggerStepThrough, so the debugger steps over these getters unless a breakpoint is set
        ''' inside one.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can create the object. The exception, cancelled
        ''' flag and user state go to AsyncCompletedEventArgs, which exposes them as Error,
        ''' Cancelled and UserState; only the results array stays in this class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UInteger
            Get
                ' If Error is set, RaiseExceptionIfNecessary throws a TargetInvocationException
                ' wrapping it; if Cancelled is True, it throws InvalidOperationException. Either
                ' way results is never indexed after a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' CType from Object to UInteger converts the slot's contents. Nothing gives 0, a
                ' boxed Integer 5 gives 5, a boxed -1 throws OverflowException, and text that is
                ' not a number throws InvalidCastException.
                Return CType(Me.results(0),UInteger)
            End Get
        End Property
        
        Public ReadOnly Property strSite() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' CType to String leaves Nothing as Nothing, so unlike the UInteger slot there is
                ' no default value and callers must check for it.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        Public ReadOnly Property strWeb() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Index 2 is the highest slot this class reads; any further entries in the array
                ' are ignored.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetSiteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Six slots are read: 0 Result, 1 sSiteMetadata, 2 vWebs, 3 strUsers, 4 strGroups and 5
        ''' vGroups. For example, reading vGroups from a five-entry array throws
        ''' IndexOutOfRangeException at results(5), while the first five getters still work.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UInteger
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UInteger)
            End Get
        End Property
        
        Public ReadOnly Property sSiteMetadata() As _sSiteMetadata
            Get
                Me.RaiseExceptionIfNecessary
                ' CType to a class type is a reference cast. Nothing stays Nothing, an object of
                ' any other type throws InvalidCastException, and no copy is made, so changes made
                ' through the returned object are seen by every reader of these event args.
                Return CType(Me.results(1),_sSiteMetadata)
            End Get
        End Property
        
        Public ReadOnly Property vWebs() As _sWebWithTime()
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast returns the same array instance held in the slot. An array of a
                ' different element type throws InvalidCastException, and an empty array simply
                ' yields no elements.
                Return CType(Me.results(2),_sWebWithTime())
            End Get
        End Property
        
        Public ReadOnly Property strUsers() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        Public ReadOnly Property strGroups() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' strGroups is one String and vGroups a String array in a separate slot; nothing
                ' here keeps the two consistent with each other.
                Return CType(Me.results(4),String)
            End Get
        End Property
        
        Public ReadOnly Property vGroups() As String()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(5),String())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetWebCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The widest result shape in this file, with eight slots: 0 Result, 1 sWebMetadata, 2
        ''' vWebs, 3 vLists, 4 vFPUrls, 5 strRoles, 6 vRolesUsers and 7 vRolesGroups. Reading
        ''' vRolesGroups requires results(7) to exist.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UInteger
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UInteger)
            End Get
        End Property
        
        Public ReadOnly Property sWebMetadata() As _sWebMetadata
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),_sWebMetadata)
            End Get
        End Property
        
        Public ReadOnly Property vWebs() As _sWebWithTime()
            Get
                Me.RaiseExceptionIfNecessary
                ' Same element type as GetSiteCompletedEventArgs.vWebs, so both calls' child-web
                ' arrays can be processed by the same code.
                Return CType(Me.results(2),_sWebWithTime())
            End Get
        End Property
        
        Public ReadOnly Property vLists() As _sListWithTime()
            Get
                Me.RaiseExceptionIfNecessary
                ' Element type is _sListWithTime, not the _sList returned by
                ' GetListCollectionCompletedEventArgs.vLists; the two arrays cannot be cast to
                ' each other.
                Return CType(Me.results(3),_sListWithTime())
            End Get
        End Property
        
        Public ReadOnly Property vFPUrls() As _sFPUrl()
            Get
                Me.RaiseExceptionIfNecessary
                ' Shares the _sFPUrl element type with EnumerateFolderCompletedEventArgs.vUrls.
                Return CType(Me.results(4),_sFPUrl())
            End Get
        End Property
        
        Public ReadOnly Property strRoles() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(5),String)
            End Get
        End Property
        
        Public ReadOnly Property vRolesUsers() As String()
            Get
                Me.RaiseExceptionIfNecessary
                ' vRolesUsers and vRolesGroups are separate arrays in slots 6 and 7; nothing here
                ' ensures they have the same length or line up index by index.
                Return CType(Me.results(6),String())
            End Get
        End Property
        
        Public ReadOnly Property vRolesGroups() As String()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(7),String())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Three slots: 0 Result, 1 sListMetadata and 2 vProperties.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UInteger
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UInteger)
            End Get
        End Property
        
        Public ReadOnly Property sListMetadata() As _sListMetadata
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),_sListMetadata)
            End Get
        End Property
        
        Public ReadOnly Property vProperties() As _sProperty()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),_sProperty())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetListItemsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' A single slot: Result is the String at index 0. There is no separate UInteger status as
        ''' in the other result classes, so success is judged only by Error and Cancelled together
        ''' with the returned text.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class EnumerateFolderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two slots: 0 Result and 1 vUrls, an array of _sFPUrl.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UInteger
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UInteger)
            End Get
        End Property
        
        Public ReadOnly Property vUrls() As _sFPUrl()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),_sFPUrl())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetAttachmentsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two slots: 0 Result and 1 vAttachments, a plain String array with one String per entry.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UInteger
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UInteger)
            End Get
        End Property
        
        Public ReadOnly Property vAttachments() As String()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetURLSegmentsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Five slots: a Boolean Result at 0, then strWebID, strBucketID, strListID and strItemID
        ''' at 1 through 4.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' CType from Object to Boolean maps Nothing to False, a nonzero number to True, 0
                ' to False and the text True or False to its value; any other text throws
                ' InvalidCastException.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
        
        Public ReadOnly Property strWebID() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        Public ReadOnly Property strBucketID() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        Public ReadOnly Property strListID() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        Public ReadOnly Property strItemID() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(4),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetListCollectionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two slots: 0 Result and 1 vLists.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UInteger
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UInteger)
            End Get
        End Property
        
        Public ReadOnly Property vLists() As _sList()
            Get
                Me.RaiseExceptionIfNecessary
                ' Element type is _sList, whose LastModified is a String, whereas
                ' GetWebCompletedEventArgs.vLists holds _sListWithTime entries with a Date.
                Return CType(Me.results(1),_sList())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetContentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two String slots: 0 Result and 1 lastItemIdOnPage; either reads as Nothing if its slot
        ''' holds Nothing.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property lastItemIdOnPage() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetSiteUrlCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Three slots: a UInteger Result at 0, then siteUrl and siteId as Strings at 1 and 2.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UInteger
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UInteger)
            End Get
        End Property
        
        Public ReadOnly Property siteUrl() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        Public ReadOnly Property siteId() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetChangesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Four slots: 0 Result as String, 1 LastChangeId, 2 CurrentChangeId, and 3 moreChanges as
        ''' Boolean.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property LastChangeId() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        ''' <summary>
        ''' LastChangeId and CurrentChangeId are separate Strings; nothing here compares or orders
        ''' them.
        ''' </summary>
        Public ReadOnly Property CurrentChangeId() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        Public ReadOnly Property moreChanges() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing slot converts to False, which is indistinguishable from an explicit
                ' False sent by the service.
                Return CType(Me.results(3),Boolean)
            End Get
        End Property
    End Class
End Namespace
