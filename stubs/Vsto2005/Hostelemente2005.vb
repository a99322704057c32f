' Stand-in for the VSTO 2005 host items (Microsoft.Office.Tools.Excel): Workbook and Worksheet over the
' Excel stand-in's objects, created with the runtime's services, with Startup and a public OnShutdown.
Imports System.ComponentModel
Imports Microsoft.VisualStudio.Tools.Applications.Runtime
Imports ExcelInterop = Microsoft.Office.Interop.Excel

Namespace Microsoft.Office.Tools.Excel

    Public MustInherit Class Hostelement2005
        Inherits Component
        Implements ISupportInitialize

        Protected ReadOnly HostItemProvider As IHostItemProvider
        ReadOnly RuntimeServiceProvider As IRuntimeServiceProvider
        ReadOnly PrimaryCookie As String

        Public Event Startup As EventHandler
        Public Event Shutdown As EventHandler

        Protected Sub New(hostItemProvider As IHostItemProvider, runtimeServiceProvider As IRuntimeServiceProvider, primaryCookie As String, container As Object, identifier As String)
            Me.HostItemProvider = hostItemProvider
            Me.RuntimeServiceProvider = runtimeServiceProvider
            Me.PrimaryCookie = primaryCookie
        End Sub

        Protected Function Ziel(typ As Type) As Object
            Return HostItemProvider.GetHostObject(typ, PrimaryCookie)
        End Function

        Protected Sub OnStartup()
            RaiseEvent Startup(Me, EventArgs.Empty)
        End Sub

        Public Overridable Sub OnShutdown()
            RaiseEvent Shutdown(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' This stub gives the workbook only ActionsPane, Application, XmlMaps and Path, while VSTO
    ''' 2005's Workbook host item also exposes Excel's other workbook members, such as Worksheets
    ''' and Save.
    ''' </summary>
    Public Class Workbook
        Inherits Hostelement2005

        Private _ActionsPane As ActionsPane

        Public Sub New(hostItemProvider As IHostItemProvider, runtimeServiceProvider As IRuntimeServiceProvider, primaryCookie As String, container As Object, identifier As String)
            MyBase.New(hostItemProvider, runtimeServiceProvider, primaryCookie, container, identifier)
        End Sub

        Private ReadOnly Property Mappe As ExcelInterop.Workbook
            Get
                Return CType(Ziel(GetType(ExcelInterop.Workbook)), ExcelInterop.Workbook)
            End Get
        End Property

        ''' <summary>The document's task pane (in VSTO 2005 a member of the workbook).</summary>
        Public ReadOnly Property ActionsPane As ActionsPane
            Get
                If _ActionsPane Is Nothing Then _ActionsPane = New ActionsPane(HostItemProvider, Nothing, "ActionsPane", Me, "ActionsPane")
                Return _ActionsPane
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
    End Class

    ''' <summary>
    ''' Adds nothing to the base class in this stub, while VSTO 2005's Worksheet host item exposes
    ''' Excel's worksheet members, such as Range and Cells, and its Controls collection.
    ''' </summary>
    Public Class Worksheet
        Inherits Hostelement2005

        Public Sub New(hostItemProvider As IHostItemProvider, runtimeServiceProvider As IRuntimeServiceProvider, primaryCookie As String, container As Object, identifier As String)
            MyBase.New(hostItemProvider, runtimeServiceProvider, primaryCookie, container, identifier)
        End Sub
    End Class
End Namespace
