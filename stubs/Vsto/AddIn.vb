' Stand-in for the VSTO 3.0 application add-in (Microsoft.Office.Tools): the AddIn host item with its
' entry points and ribbon, and its (empty) custom task pane collection.
Imports System.ComponentModel
Imports Microsoft.VisualStudio.Tools.Applications.Runtime

Namespace Microsoft.Office.Tools

    Public Class AddIn
        Inherits Global.Microsoft.Office.Tools.Excel.Hostelement

        Public Sub New(primaryCookie As String, identifier As String)
            MyBase.New(primaryCookie, identifier)
        End Sub

        Friend Overrides ReadOnly Property Typ As Type
            Get
                Return GetType(Object)
            End Get
        End Property

        ''' <summary>The ribbon XML and its callbacks; Nothing leaves the designer ribbons.</summary>
        Protected Overridable Function CreateRibbonExtensibilityObject() As Global.Microsoft.Office.Core.IRibbonExtensibility
            Return Nothing
        End Function

        ''' <summary>For the host: the add-in's ribbon XML object, if it has one.</summary>
        Public Function Menueband() As Global.Microsoft.Office.Core.IRibbonExtensibility
            Return CreateRibbonExtensibilityObject()
        End Function
    End Class

    ''' <summary>The add-in's task panes; created with the add-in, none added here.</summary>
    Public Class CustomTaskPaneCollection
        Inherits Component
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub New(itemProvider As IHostItemProvider, hostContext As IServiceProvider, primaryCookie As String, container As Object, identifier As String)
        End Sub
    End Class
End Namespace
