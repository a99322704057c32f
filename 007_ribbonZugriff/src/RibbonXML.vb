' Returns ribbon markup from a resource and answers the callbacks that markup names, through
' IRibbonExtensibility. onLoad must run first, because it stores the IRibbonUI, the current image
' and the pressed state that later callbacks read. A two-item control gets its count, labels, tips
' and images by index. onAction picks the image for the chosen index and invalidates the control
' named by id, and getImage returns the stored image. The toggle state lives in blnPressed and is
' reported through getPressed.
Imports Office = Microsoft.Office.Core

''' <summary>
''' COM visibility lets Office call these public callbacks by name.
''' </summary>
<System.Runtime.InteropServices.ComVisible(True)> _
Public Class RibbonXML
    Implements Office.IRibbonExtensibility

    Dim ribbon As Office.IRibbonUI
    Dim img As stdole.IPictureDisp
    Dim blnPressed As Boolean
#Region "IRibbonExtensibility Members"

    Public Function GetCustomUI(ByVal ribbonID As String) As String Implements Office.IRibbonExtensibility.GetCustomUI
        Return My.Resources.RibbonXML
    End Function

#End Region

    ''' <summary>
    ''' Until this runs, ribbon is Nothing, so an earlier onAction would throw
    ''' NullReferenceException.
    ''' </summary>
    Public Sub onLoad(ByVal ribbonUI As Office.IRibbonUI)
        ribbon = ribbonUI
        img = imageConverter.GetIPictureDispFromPicture(My.Resources.Image1)
        blnPressed = True
    End Sub

    Public Function getButtonImage(ByVal c As Office.IRibbonControl) As stdole.IPictureDisp
        Return imageConverter.GetIPictureDispFromPicture(My.Resources.Image2)
    End Function


    Public Function getImage(ByVal c As Office.IRibbonControl) As stdole.IPictureDisp
        Return img
    End Function
    ''' <summary>
    ''' Fixed at 2, matching cases 0 and 1 below. Any other index falls through to Nothing or "".
    ''' </summary>
    Public Function getItemCount(ByVal c As Office.IRibbonControl) As Integer
        Return 2
    End Function
    Public Function getItemImage(ByVal c As Office.IRibbonControl, ByVal index As Integer) As stdole.IPictureDisp
        Select Case index
            Case 0
                Return imageConverter.GetIPictureDispFromPicture(My.Resources.Image1)
            Case 1
                Return imageConverter.GetIPictureDispFromPicture(My.Resources.Image2)
        End Select
        Return Nothing
    End Function
    Public Function getItemSupertip(ByVal c As Office.IRibbonControl, ByVal index As Integer) As String
        Select Case index
            Case 0
                Return "Das ist Item 1"
            Case 1
                Return "Das ist Item 2"
        End Select
        Return ""
    End Function
    Public Function getItemLabel(ByVal c As Office.IRibbonControl, ByVal index As Integer) As String
        Select Case index
            Case 0
                Return "Item 1"
            Case 1
                Return "Item 2"
        End Select
        Return ""
    End Function
    ''' <summary>
    ''' For example, ind = 1 sets img to Image2, and the next getImage call returns Image2. Any
    ''' index other than 0 or 1 leaves img unchanged.
    ''' </summary>
    Public Sub onAction(ByVal c As Office.IRibbonControl, ByVal id As String, ByVal ind As Integer)
        ribbon.InvalidateControl(id)
        Select Case ind
            Case 0
                img = imageConverter.GetIPictureDispFromPicture(My.Resources.Image1)
            Case 1
                img = imageConverter.GetIPictureDispFromPicture(My.Resources.Image2)
        End Select
    End Sub
    ''' <summary>
    ''' Storing isPressed keeps getPressed consistent with the last click.
    ''' </summary>
    Public Sub onToggleButton(ByVal control As Office.IRibbonControl, ByVal isPressed As Boolean)
        blnPressed = isPressed
        If isPressed Then
            MessageBox.Show("Gedrückt")
        Else
            MessageBox.Show("Losgelassen")
        End If
    End Sub

    Public Function getPressed(ByVal c As Office.IRibbonControl) As Boolean
        Return blnPressed
    End Function
End Class
