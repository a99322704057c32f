' Stand-in for the VSTO 3.0 designer ribbons (Microsoft.Office.Tools.Ribbon): OfficeRibbon with its
' tabs, groups and controls, their events, and the collection a customization reads them from. The
' host (OfficeHost) creates the ribbons and shows their controls.
Imports System.ComponentModel
Imports System.Drawing

Namespace Microsoft.Office.Tools.Ribbon

    Public Class RibbonControlEventArgs
        Inherits EventArgs

        Public ReadOnly Property Control As RibbonControl

        Public Sub New(control As RibbonControl)
            Me.Control = control
        End Sub
    End Class

    Public Class RibbonUIEventArgs
        Inherits EventArgs
    End Class

    Public Enum RibbonControlIdType
        Custom
        Office
    End Enum

    Public Class RibbonControlId
        Public Property ControlIdType As RibbonControlIdType
        Public Property OfficeId As String
    End Class

    ''' <summary>The children of a tab, group, split button or menu; an item stands in it once.</summary>
    Public Class RibbonComponentCollection(Of T)
        Inherits ObjectModel.Collection(Of T)

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            If Not Contains(item) Then MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public MustInherit Class RibbonComponent
        Inherits Component

        Public Property Name As String
        Public Property Label As String

        ''' <summary>
        ''' Empty in this stub, so nothing is deferred, and ResumeLayout and PerformLayout below
        ''' have nothing to apply; in VSTO a ribbon component's SuspendLayout suspends its layout
        ''' logic until ResumeLayout is called.
        ''' </summary>
        Public Sub SuspendLayout()
        End Sub

        Public Sub ResumeLayout(Optional performLayout As Boolean = True)
        End Sub

        Public Sub PerformLayout()
        End Sub
    End Class

    Public MustInherit Class RibbonControl
        Inherits RibbonComponent
    End Class

    Public Class RibbonTab
        Inherits RibbonComponent

        Public ReadOnly Property ControlId As New RibbonControlId()
        Public ReadOnly Property Groups As New RibbonComponentCollection(Of RibbonGroup)
    End Class

    Public Class RibbonGroup
        Inherits RibbonComponent

        Public ReadOnly Property Items As New RibbonComponentCollection(Of RibbonControl)
    End Class

    Public Class RibbonButton
        Inherits RibbonControl

        Public Property Image As Image
        Public Property ShowImage As Boolean
        Public Event Click As EventHandler(Of RibbonControlEventArgs)

        ''' <summary>What the host does when the button is clicked.</summary>
        Public Sub PerformClick()
            RaiseEvent Click(Me, New RibbonControlEventArgs(Me))
        End Sub
    End Class

    Public Class RibbonSplitButton
        Inherits RibbonControl

        Public Property Image As Image
        Public ReadOnly Property Items As New RibbonComponentCollection(Of RibbonControl)
        Public Event Click As EventHandler(Of RibbonControlEventArgs)

        Public Sub PerformClick()
            RaiseEvent Click(Me, New RibbonControlEventArgs(Me))
        End Sub
    End Class

    Public Class RibbonMenu
        Inherits RibbonControl

        Public Property Dynamic As Boolean
        Public ReadOnly Property Items As New RibbonComponentCollection(Of RibbonControl)
        Public Event ItemsLoading As EventHandler(Of RibbonControlEventArgs)

        ''' <summary>What the host does when a dynamic menu opens.</summary>
        Public Sub LoadItems()
            If Dynamic Then RaiseEvent ItemsLoading(Me, New RibbonControlEventArgs(Me))
        End Sub
    End Class

    Public Class RibbonDropDown
        Inherits RibbonControl

        Public ReadOnly Property Items As New RibbonComponentCollection(Of RibbonDropDownItem)
    End Class

    Public Class RibbonDropDownItem
        Inherits RibbonComponent
    End Class

    Public Class OfficeRibbon
        Inherits Component

        Public Property Name As String
        Public Property RibbonType As String
        Public ReadOnly Property Tabs As New RibbonComponentCollection(Of RibbonTab)
        Public Event Load As EventHandler(Of RibbonUIEventArgs)

        ''' <summary>The ribbons the host has created for the running customization.</summary>
        Public Shared ReadOnly Property Geladen As New List(Of OfficeRibbon)

        ''' <summary>
        ''' As on RibbonComponent, these three do nothing in this stub, whereas VSTO's OfficeRibbon
        ''' suspends and resumes its layout logic with them.
        ''' </summary>
        Public Sub SuspendLayout()
        End Sub

        Public Sub ResumeLayout(Optional performLayout As Boolean = True)
        End Sub

        Public Sub PerformLayout()
        End Sub

        ''' <summary>What the host does once it shows the ribbon.</summary>
        Public Sub OnLoad()
            RaiseEvent Load(Me, New RibbonUIEventArgs())
        End Sub
    End Class

    ''' <summary>The ribbons of a customization (Globals.Ribbons).</summary>
    Public Class RibbonReadOnlyCollection
        Public Sub New()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return OfficeRibbon.Geladen.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As OfficeRibbon
            Get
                Return OfficeRibbon.Geladen(index)
            End Get
        End Property

        Public Function GetRibbon(Of T As OfficeRibbon)() As T
            Return OfficeRibbon.Geladen.OfType(Of T)().FirstOrDefault()
        End Function
    End Class
End Namespace
