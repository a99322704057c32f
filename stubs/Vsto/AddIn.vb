' Stand-in for the VSTO 3.0 application add-in (Microsoft.Office.Tools): the AddIn host item with its
' entry points and ribbon, and its custom task panes, shown in the host window's task pane.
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

    ''' <summary>The add-in's task panes; created with the add-in.</summary>
    Public Class CustomTaskPaneCollection
        Inherits Component
        Implements ISupportInitialize

        ReadOnly Anbieter As IHostItemProvider

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub New(itemProvider As IHostItemProvider, hostContext As IServiceProvider, primaryCookie As String, container As Object, identifier As String)
            Anbieter = itemProvider
        End Sub

        ''' <summary>A pane with the control for the application's window, hidden until Visible is set.</summary>
        Public Function Add(control As UserControl, title As String) As CustomTaskPane
            Return New CustomTaskPane(control, CType(Anbieter.GetHostObject(GetType(Control), "Aufgabenbereich"), Panel))
        End Function
    End Class

    Public Class CustomTaskPane
        ReadOnly Control As UserControl
        ReadOnly Bereich As Panel

        Friend Sub New(control As UserControl, bereich As Panel)
            Me.Control = control
            Me.Bereich = bereich
        End Sub

        Public Property Visible As Boolean
            Get
                Return Bereich.Controls.Contains(Control)
            End Get
            Set(value As Boolean)
                If value Then
                    Control.Dock = DockStyle.Fill
                    Bereich.Controls.Add(Control)
                Else
                    Bereich.Controls.Remove(Control)
                    Bereich.Visible = Bereich.Controls.Count > 0
                End If
            End Set
        End Property
    End Class
End Namespace
