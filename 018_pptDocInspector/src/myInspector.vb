' Implements the Office document inspector interface for PowerPoint, checking that slides use only
' the Object or Title layout. Inspect reports an issue if any visible slide uses another layout.
' Fix hides every such slide and, when a ribbon is loaded, lists each hidden slide's name in that
' ribbon's ddSlides drop-down. The two methods apply the same layout test, so after Fix, Inspect
' finds only hidden slides and reports the document clean.
Imports Microsoft.Office.Interop.PowerPoint

<System.Runtime.InteropServices.ProgIdAttribute("pptDocInspector.myInspector")> _
<System.Runtime.InteropServices.GuidAttribute("CDC27DF3-504F-4d72-98DE-3B6EB8E79E00")> _
Public Class myInspector
    Implements Microsoft.Office.Core.IDocumentInspector
    ''' <summary>
    ''' Supplies the name and description the inspector dialog shows for this module.
    ''' </summary>
    Public Sub GetInfo(ByRef Name As String, ByRef Desc As String) Implements Microsoft.Office.Core.IDocumentInspector.GetInfo
        Name = "Layout-Inspector"
        Desc = "Testet auf Einhaltung eines bestimmten Layouts"

    End Sub

    ''' <summary>
    ''' Hides every slide with a non-conforming layout, including slides that are already hidden,
    ''' then always reports clean.
    ''' </summary>
    Public Sub Fix(ByVal Doc As Object, ByVal Hwnd As Integer, ByRef Status As Microsoft.Office.Core.MsoDocInspectorStatus, ByRef Result As String) Implements Microsoft.Office.Core.IDocumentInspector.Fix
        Dim objPresentation As Presentation = CType(Doc, Presentation)
        Dim objSlide As Slide
        Dim myRibbon As Ribbon1 = Nothing
        Dim myList As New Microsoft.Office.Tools.Ribbon.RibbonDropDownItem()
        ' Only the first ribbon is used; with none loaded, slides are still hidden but not listed.
        If (Globals.Ribbons.Count > 0) Then myRibbon = Globals.Ribbons(0)
        For Each objSlide In objPresentation.Slides
            If (objSlide.Layout <> Microsoft.Office.Interop.PowerPoint.PpSlideLayout.ppLayoutObject) And (objSlide.Layout <> Microsoft.Office.Interop.PowerPoint.PpSlideLayout.ppLayoutTitle) Then
                objSlide.SlideShowTransition.Hidden = Microsoft.Office.Core.MsoTriState.msoTrue
                If Not myRibbon Is Nothing Then
                    ' A fresh item per slide keeps each hidden slide as its own drop-down entry.
                    myList = New Microsoft.Office.Tools.Ribbon.RibbonDropDownItem()
                    myRibbon.ddSlides.Items.Add(myList)
                    myList.Label = objSlide.Name.ToString
                End If
            End If
        Next

        Status = Microsoft.Office.Core.MsoDocInspectorStatus.msoDocInspectorStatusClean
        Result = "Folien mit nicht korrektem Layout wurden u. U. ausgeblendet."
    End Sub

    Public Sub Inspect(ByVal Doc As Object, ByRef Status As Microsoft.Office.Core.MsoDocInspectorStatus, ByRef Result As String, ByRef Action As String) Implements Microsoft.Office.Core.IDocumentInspector.Inspect
        Dim objPresentation As Presentation = CType(Doc, Presentation)
        Dim objSlide As Slide
        Dim bolInspect As Boolean = False
        For Each objSlide In objPresentation.Slides
            ' Hidden slides are skipped, since VB True (-1) equals msoTrue, so already-hidden
            ' slides don't trigger an issue.
            If (objSlide.Layout <> Microsoft.Office.Interop.PowerPoint.PpSlideLayout.ppLayoutObject) And (objSlide.Layout <> Microsoft.Office.Interop.PowerPoint.PpSlideLayout.ppLayoutTitle) And objSlide.SlideShowTransition.Hidden <> True Then
                Result = "Es gibt sichtbare Folien, die nicht das geforderte Layout haben."
                Action = "Betroffene Folien ausblenden"
                Status = Microsoft.Office.Core.MsoDocInspectorStatus.msoDocInspectorStatusIssueNeedsFixing
                bolInspect = True
                Exit For
            End If
        Next
        ' Also covers a presentation with no slides.
        If bolInspect = False Then
            Result = "Folien mit nicht korrektem Layout wurden u. U. ausgeblendet."
            Action = ""
            Status = Microsoft.Office.Core.MsoDocInspectorStatus.msoDocInspectorStatusClean
        End If
    End Sub
End Class
