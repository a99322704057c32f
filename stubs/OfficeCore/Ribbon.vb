' Stand-in for office.dll (Microsoft.Office.Core): the ribbon interfaces between Office and an
' add-in's ribbon XML and callbacks.
Imports System.Runtime.InteropServices

<ComVisible(True)>
Public Interface IRibbonExtensibility
    Function GetCustomUI(RibbonID As String) As String
End Interface

<ComVisible(True)>
Public Interface IRibbonUI
    Sub Invalidate()
    Sub InvalidateControl(ControlID As String)
End Interface

<ComVisible(True)>
Public Interface IRibbonControl
    ReadOnly Property Id As String
    ReadOnly Property Context As Object
    ReadOnly Property Tag As String
End Interface
