' Stand-in for Microsoft.Office.Interop.PowerPoint: presentations (read from .pptx with
' DocumentFormat.OpenXml 2.20.0: each slide's layout, name and whether it is hidden), slides with
' their labels, the command bars, and one plain window that lists the active presentation's slides.
Imports System.Runtime.InteropServices
Imports DocumentFormat.OpenXml.Packaging
Imports Microsoft.Office.Core
Imports P = DocumentFormat.OpenXml.Presentation

<ProgId("PowerPoint.Application")>
Public Class Application
    Public ReadOnly Property Name As String = "Microsoft PowerPoint"
    Public ReadOnly Property CommandBars As New CommandBars()
    Public ReadOnly Property Presentations As Presentations
    Private _Fenster As Hostfenster
    Friend ReadOnly Liste As New ListBox() With {.Dock = DockStyle.Fill}

    Public Sub New()
        Presentations = New Presentations(Me)
    End Sub

    ''' <summary>The active presentation; without one PowerPoint refuses.</summary>
    Public ReadOnly Property ActivePresentation As Presentation
        Get
            If Presentations.Aktiv Is Nothing Then Throw New COMException("Es ist keine Präsentation geöffnet.")
            Return Presentations.Aktiv
        End Get
    End Property

    Public ReadOnly Property Fenster As Hostfenster
        Get
            If _Fenster Is Nothing Then
                _Fenster = New Hostfenster("PowerPoint")
                _Fenster.Dokument.Controls.Add(Liste)
                CommandBars.Leiste = _Fenster.Befehle
            End If
            Return _Fenster
        End Get
    End Property

    Public Property Visible As MsoTriState
        Get
            Return If(_Fenster IsNot Nothing AndAlso _Fenster.Visible, MsoTriState.msoTrue, MsoTriState.msoFalse)
        End Get
        Set(value As MsoTriState)
            Fenster.Visible = value <> MsoTriState.msoFalse
            Anzeigen()
        End Set
    End Property

    ''' <summary>The slides in the window: number, name, layout, hidden or not, and the labels' texts.</summary>
    Friend Sub Anzeigen()
        If _Fenster Is Nothing Then Return
        Liste.Items.Clear()
        If Presentations.Aktiv Is Nothing Then Return
        _Fenster.Text = "PowerPoint - " & Presentations.Aktiv.Name
        For Each folie As Slide In Presentations.Aktiv.Slides
            Liste.Items.Add(folie.SlideIndex & ": " & folie.Name & " (" & folie.Layout.ToString() & ")" &
                            If(folie.SlideShowTransition.Hidden = MsoTriState.msoTrue, " ausgeblendet", "") &
                            String.Concat(folie.Shapes.Liste.Select(Function(f) " | " & f.TextFrame.TextRange.Text.Replace(vbCrLf, " "))))
        Next
    End Sub
End Class

Public Class Presentations
    ReadOnly App As Application
    ReadOnly Liste As New List(Of Presentation)
    Friend Aktiv As Presentation

    Friend Sub New(app As Application)
        Me.App = app
    End Sub

    Public Function Add(Optional WithWindow As Object = Nothing) As Presentation
        Return Aufnehmen(New Presentation(App, "Präsentation" & (Liste.Count + 1)))
    End Function

    ''' <summary>Reads a .pptx: its slides in order, each with the type of its layout, hidden or not.</summary>
    Public Function Open(FileName As String, Optional [ReadOnly] As Object = Nothing, Optional Untitled As Object = Nothing, Optional WithWindow As Object = Nothing) As Presentation
        Dim neu As New Presentation(App, IO.Path.GetFileName(FileName))
        Using paket = PresentationDocument.Open(FileName, False)
            Dim teil = paket.PresentationPart
            For Each kennung In teil.Presentation.SlideIdList.Elements(Of P.SlideId)()
                Dim folie = CType(teil.GetPartById(kennung.RelationshipId), SlidePart)
                Dim art = If(folie.SlideLayoutPart?.SlideLayout.Type?.Value, P.SlideLayoutValues.Custom)
                Dim layout = If(art = P.SlideLayoutValues.Title, PpSlideLayout.ppLayoutTitle, If(art = P.SlideLayoutValues.Object, PpSlideLayout.ppLayoutObject,
                             If(art = P.SlideLayoutValues.TitleOnly, PpSlideLayout.ppLayoutTitleOnly, If(art = P.SlideLayoutValues.Blank, PpSlideLayout.ppLayoutBlank,
                             If(art = P.SlideLayoutValues.TwoObjects, PpSlideLayout.ppLayoutTwoObjects, PpSlideLayout.ppLayoutCustom)))))
                Dim verborgen = folie.Slide.Show IsNot Nothing AndAlso Not folie.Slide.Show.Value
                neu.Slides.Liste.Add(New Slide(neu, layout) With {.Name = "Folie" & (neu.Slides.Count + 1)})
                neu.Slides.Liste.Last().SlideShowTransition.Hidden = If(verborgen, MsoTriState.msoTrue, MsoTriState.msoFalse)
            Next
        End Using
        Return Aufnehmen(neu)
    End Function

    Private Function Aufnehmen(neu As Presentation) As Presentation
        Liste.Add(neu)
        Aktiv = neu
        App.Anzeigen()
        Return neu
    End Function

    Public ReadOnly Property Count As Integer
        Get
            Return Liste.Count
        End Get
    End Property
End Class

Public Class Presentation
    Friend ReadOnly App As Application
    Public ReadOnly Property Name As String
    Public ReadOnly Property Slides As Slides

    Friend Sub New(app As Application, name As String)
        Me.App = app
        Me.Name = name
        Slides = New Slides()
    End Sub
End Class

Public Class Slides
    Implements IEnumerable

    Friend ReadOnly Liste As New List(Of Slide)

    Public ReadOnly Property Count As Integer
        Get
            Return Liste.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Object) As Slide
        Get
            Return Liste(CInt(Index) - 1)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.GetEnumerator()
    End Function
End Class

Public Class Slide
    ReadOnly Praesentation As Presentation
    Public Property Name As String
    Public ReadOnly Property Layout As PpSlideLayout
    Public ReadOnly Property SlideShowTransition As SlideShowTransition
    Public ReadOnly Property Shapes As Shapes

    Friend Sub New(praesentation As Presentation, layout As PpSlideLayout)
        Me.Praesentation = praesentation
        Me.Layout = layout
        SlideShowTransition = New SlideShowTransition(praesentation.App)
        Shapes = New Shapes(praesentation.App)
    End Sub

    Public ReadOnly Property SlideIndex As Integer
        Get
            Return Praesentation.Slides.Liste.IndexOf(Me) + 1
        End Get
    End Property
End Class

Public Class SlideShowTransition
    ReadOnly App As Application
    Dim Verborgen As MsoTriState = MsoTriState.msoFalse

    Friend Sub New(app As Application)
        Me.App = app
    End Sub

    ''' <summary>Whether the slide is left out of the slide show.</summary>
    Public Property Hidden As MsoTriState
        Get
            Return Verborgen
        End Get
        Set(value As MsoTriState)
            Verborgen = value
            App.Anzeigen()
        End Set
    End Property
End Class

Public Class Shapes
    ReadOnly App As Application
    Friend ReadOnly Liste As New List(Of Shape)

    Friend Sub New(app As Application)
        Me.App = app
    End Sub

    Public Function AddLabel(Orientation As MsoTextOrientation, Left As Single, Top As Single, Width As Single, Height As Single) As Shape
        Dim neu As New Shape(App) With {.Left = Left, .Top = Top, .Width = Width, .Height = Height}
        Liste.Add(neu)
        Return neu
    End Function
End Class

Public Class Shape
    Public Property Left As Single
    Public Property Top As Single
    Public Property Width As Single
    Public Property Height As Single
    Public ReadOnly Property TextFrame As TextFrame

    Friend Sub New(app As Application)
        TextFrame = New TextFrame(app)
    End Sub
End Class

Public Class TextFrame
    Public ReadOnly Property TextRange As TextRange

    Friend Sub New(app As Application)
        TextRange = New TextRange(app)
    End Sub
End Class

Public Class TextRange
    ReadOnly App As Application
    Dim _Text As String = ""

    Friend Sub New(app As Application)
        Me.App = app
    End Sub

    Public Property Text As String
        Get
            Return _Text
        End Get
        Set(value As String)
            _Text = value
            App.Anzeigen()
        End Set
    End Property
End Class

Public Enum PpSlideLayout
    ppLayoutTitle = 1
    ppLayoutTitleOnly = 11
    ppLayoutBlank = 12
    ppLayoutObject = 16
    ppLayoutTwoObjects = 29
    ppLayoutCustom = 32
End Enum
