' Stand-in for the VSTO 3.0 host items (Microsoft.Office.Tools.Excel, Microsoft.Office.Tools):
' Workbook and Worksheet over the Excel stand-in's objects, and the application add-in, with their
' entry points.
Imports System.ComponentModel
Imports Microsoft.VisualStudio.Tools.Applications.Runtime
Imports Microsoft.VisualStudio.Tools.Office
Imports ExcelInterop = Microsoft.Office.Interop.Excel

Namespace Microsoft.Office.Tools.Excel

    ''' <summary>What Workbook and Worksheet share: the entry points and the runtime's services.</summary>
    Public MustInherit Class Hostelement
        Inherits Component
        Implements IOfficeEntryPoint, ISupportInitialize

        ReadOnly PrimaryCookie As String
        Friend ReadOnly Bezeichner As String
        Private _HostContext As IServiceProvider

        Public Event Startup As EventHandler
        Public Event Shutdown As EventHandler

        Protected Sub New(primaryCookie As String, identifier As String)
            Me.PrimaryCookie = primaryCookie
            Bezeichner = identifier
        End Sub

        Protected ReadOnly Property HostContext As IServiceProvider
            Get
                Return _HostContext
            End Get
        End Property

        Protected ReadOnly Property ItemProvider As IHostItemProvider
            Get
                Return CType(_HostContext.GetService(GetType(IHostItemProvider)), IHostItemProvider)
            End Get
        End Property

        Protected ReadOnly Property DataHost As ICachedDataProvider
            Get
                Return CType(_HostContext.GetService(GetType(ICachedDataProvider)), ICachedDataProvider)
            End Get
        End Property

        Protected Function GetHostItem(Of T)(primaryType As Type, primaryCookie As String) As T
            Return CType(ItemProvider.GetHostObject(primaryType, primaryCookie), T)
        End Function

        Friend MustOverride ReadOnly Property Typ As Type

        Friend ReadOnly Property Ziel As Object
            Get
                Return ItemProvider.GetHostObject(Typ, PrimaryCookie)
            End Get
        End Property

        Private Sub Einstieg(hostContext As IServiceProvider) Implements IOfficeEntryPoint.Initialize
            _HostContext = hostContext
            TryCast(DataHost, VstoLaufzeit)?.Anmelden(Me)
            Initialize()
        End Sub

        Private Sub Bindungen() Implements IOfficeEntryPoint.InitializeDataBindings
            InitializeDataBindings()
        End Sub

        Private Sub Abschluss() Implements IOfficeEntryPoint.FinishInitialization
            FinishInitialization()
        End Sub

        Private Sub Ende() Implements IOfficeEntryPoint.OnShutdown
            OnShutdown()
        End Sub

        Protected Overridable Sub Initialize()
        End Sub

        Protected Overridable Sub InitializeDataBindings()
        End Sub

        Protected Overridable Sub FinishInitialization()
        End Sub

        Protected Overridable Sub OnStartup()
            RaiseEvent Startup(Me, EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnShutdown()
            RaiseEvent Shutdown(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class Workbook
        Inherits Hostelement

        Public Sub New(primaryCookie As String, identifier As String)
            MyBase.New(primaryCookie, identifier)
        End Sub

        Friend Overrides ReadOnly Property Typ As Type
            Get
                Return GetType(ExcelInterop.Workbook)
            End Get
        End Property

        Private ReadOnly Property Mappe As ExcelInterop.Workbook
            Get
                Return CType(Ziel, ExcelInterop.Workbook)
            End Get
        End Property

        Public ReadOnly Property Application As ExcelInterop.Application
            Get
                Return Mappe.Application
            End Get
        End Property

        Public ReadOnly Property XmlMaps As ExcelInterop.XmlMaps
            Get
                Return Mappe.XmlMaps
            End Get
        End Property

        Public ReadOnly Property Path As String
            Get
                Return Mappe.Path
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return Mappe.Name
            End Get
        End Property

        Private _VstoSmartTags As SmartTagCollection

        Public ReadOnly Property VstoSmartTags As SmartTagCollection
            Get
                If _VstoSmartTags Is Nothing Then _VstoSmartTags = New SmartTagCollection(Mappe)
                Return _VstoSmartTags
            End Get
        End Property

        Public ReadOnly Property Worksheets As ExcelInterop.Sheets
            Get
                Return Mappe.Worksheets
            End Get
        End Property

        Public Sub Save()
            Mappe.Save()
        End Sub
    End Class

    Public Class Worksheet
        Inherits Hostelement

        Public Sub New(primaryCookie As String, identifier As String)
            MyBase.New(primaryCookie, identifier)
        End Sub

        Friend Overrides ReadOnly Property Typ As Type
            Get
                Return GetType(ExcelInterop.Worksheet)
            End Get
        End Property

        Private ReadOnly Property Blatt As ExcelInterop.Worksheet
            Get
                Return CType(Ziel, ExcelInterop.Worksheet)
            End Get
        End Property

        Public Property Name As String
            Get
                Return Blatt.Name
            End Get
            Set(value As String)
                Blatt.Name = value
            End Set
        End Property

        Public ReadOnly Property Application As ExcelInterop.Application
            Get
                Return Blatt.Application
            End Get
        End Property

        Private _BindingContext As BindingContext

        ''' <summary>The binding context the sheet's host controls share.</summary>
        Public Property BindingContext As BindingContext
            Get
                If _BindingContext Is Nothing Then _BindingContext = New BindingContext()
                Return _BindingContext
            End Get
            Set(value As BindingContext)
                _BindingContext = value
            End Set
        End Property

        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As ExcelInterop.Range
            Get
                Return Blatt.Range(Cell1, Cell2)
            End Get
        End Property
    End Class
End Namespace
