' Stand-in for what the VSTO runtimes (3.0 and 2005) share in Microsoft.VisualStudio.Tools.Applications.Runtime:
' the attributes and interfaces of a customization, and how a cookie names an Excel object. Compiled
' into both runtime stand-ins.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace Microsoft.VisualStudio.Tools.Applications.Runtime

    ''' <summary>Marks a host item the runtime creates at start, in the order of Index.</summary>
    <AttributeUsage(AttributeTargets.Class)>
    Public NotInheritable Class StartupObjectAttribute
        Inherits Attribute

        Public ReadOnly Property Index As Integer

        Public Sub New(index As Integer)
            Me.Index = index
        End Sub
    End Class

    ''' <summary>Marks a public member whose value the runtime keeps in the document.</summary>
    <AttributeUsage(AttributeTargets.Field Or AttributeTargets.Property)>
    Public NotInheritable Class CachedAttribute
        Inherits Attribute
    End Class

    Public Interface IHostItemProvider
        Function GetHostObject(primaryType As Type, primaryCookie As String) As Object
    End Interface

    Public Interface ICachedDataProvider
        ReadOnly Property IsCacheInitialized As Boolean
        Sub FillCachedData(hostItem As Object)
        Sub StartCaching(hostItem As Object, memberName As String)
        Sub StopCaching(hostItem As Object, memberName As String)
        Function IsCached(hostItem As Object, memberName As String) As Boolean
        Function NeedsFill(hostItem As Object, memberName As String) As Boolean
    End Interface

    Friend Module Hostobjekte

        ''' <summary>The Excel object a host item or host control stands on.</summary>
        Friend Function Suchen(Mappe As Excel.Workbook, primaryType As Type, primaryCookie As String) As Object
            If primaryType Is GetType(Excel.Application) Then Return Mappe.Application
            If primaryType Is GetType(Excel.Workbook) Then Return Mappe
            If primaryType Is GetType(Excel.Worksheet) Then Return Mappe.Worksheets(primaryCookie)
            If primaryType Is GetType(Excel.Range) Then Return Mappe.Names(primaryCookie).RefersToRange
            If primaryType Is GetType(Excel.ListObject) Then
                Dim teile = primaryCookie.Split(":"c)
                Return Mappe.Worksheets(teile(0)).ListObjects(teile(1))
            End If
            If primaryType Is GetType(Control) Then Return Mappe.Application.Fenster.Aufgabenbereich
            If primaryType Is GetType(ToolStrip) Then Return Mappe.Application.Fenster.Befehle
            Return Nothing
        End Function
    End Module
End Namespace
