' Stand-in for Microsoft.Office.Interop.Excel: charts (on chart sheets and embedded in a sheet), their
' series and points, text boxes and pictures on a sheet. They hold what the code sets and reads back
' (types, sources and values, colours, fonts, positions and sizes); nothing is drawn.
Imports Microsoft.Office.Core

''' <summary>The chart sheets of a workbook.</summary>
Public Class Charts
    ReadOnly Mappe As Workbook
    Friend ReadOnly Liste As New List(Of Chart)

    Friend Sub New(mappe As Workbook)
        Me.Mappe = mappe
    End Sub

    ''' <summary>
    ''' Before, After and Count are ignored, so each call adds one chart sheet. Excel adds Count
    ''' sheets at the place given.
    ''' </summary>
    Public Function Add(Optional Before As Object = Nothing, Optional After As Object = Nothing, Optional Count As Object = Nothing) As Chart
        Dim neu As New Chart(Mappe)
        Liste.Add(neu)
        Return neu
    End Function
End Class

Public Class Chart
    ReadOnly Mappe As Workbook
    Friend ReadOnly Reihen As New List(Of Series)
    Public Property ChartType As XlChartType
    Public Property HasTitle As Boolean
    Public ReadOnly Property ChartTitle As New ChartTitle()
    Public ReadOnly Property Legend As New Legend()

    Friend Sub New(mappe As Workbook)
        Me.Mappe = mappe
    End Sub

    ''' <summary>The collection of series, or the series with the index (from 1).</summary>
    Public Function SeriesCollection(Optional Index As Object = Nothing) As Object
        If Index Is Nothing Then Return New SeriesCollection(Me)
        ' Only a number is taken here. Excel also finds a series by its name.
        Return Reihen(CInt(Index) - 1)
    End Function

    ''' <summary>A series a row of the range, or a column where it has more rows than columns.</summary>
    Public Sub SetSourceData(Source As Range, Optional PlotBy As Object = Nothing)
        Reihen.Clear()
        ' PlotBy is ignored and only the shape of the range decides. Excel follows xlRows or
        ' xlColumns when they are given.
        Dim nachSpalten = Source.Zeile2 - Source.Zeile1 > Source.Spalte2 - Source.Spalte1
        For i = 0 To If(nachSpalten, Source.Spalte2 - Source.Spalte1, Source.Zeile2 - Source.Zeile1)
            Dim teil = If(nachSpalten, New Range(Source.Worksheet, Source.Zeile1, Source.Spalte1 + i, Source.Zeile2, Source.Spalte1 + i),
                          New Range(Source.Worksheet, Source.Zeile1 + i, Source.Spalte1, Source.Zeile1 + i, Source.Spalte2))
            Reihen.Add(New Series() With {.Name = "Reihe" & (i + 1), .Values = teil.Cast(Of Range)().Select(Function(z) z.Value2).ToArray()})
        Next
    End Sub

    Public Sub ChartWizard(Optional Source As Object = Nothing, Optional Gallery As Object = Nothing, Optional Format As Object = Nothing,
                           Optional PlotBy As Object = Nothing, Optional CategoryLabels As Object = Nothing, Optional SeriesLabels As Object = Nothing,
                           Optional HasLegend As Object = Nothing, Optional Title As Object = Nothing, Optional CategoryTitle As Object = Nothing,
                           Optional ValueTitle As Object = Nothing, Optional ExtraTitle As Object = Nothing)
        ' Only Source and Title take effect. Excel also applies the gallery, format, PlotBy,
        ' legend and axis titles.
        If TypeOf Source Is Range Then SetSourceData(CType(Source, Range))
        If TypeOf Title Is String Then
            HasTitle = True
            ChartTitle.Text = CStr(Title)
        End If
    End Sub

    ''' <summary>Moves a chart sheet's chart into the named sheet, as a chart object.</summary>
    Public Function Location(Where As XlChartLocation, Optional Name As Object = Nothing) As Chart
        ' xlLocationAsNewSheet leaves the chart as it is, while Excel moves an embedded chart onto
        ' a new chart sheet. As an object, the chart gets a fixed place and size here.
        If Where = XlChartLocation.xlLocationAsObject Then
            Mappe.Charts.Liste.Remove(Me)
            Mappe.Worksheets(Name).Diagramme.Add(New ChartObject(Me) With {.Left = 48, .Top = 15, .Width = 360, .Height = 216})
        End If
        Return Me
    End Function
End Class

Public Class SeriesCollection
    ReadOnly Diagramm As Chart

    Friend Sub New(diagramm As Chart)
        Me.Diagramm = diagramm
    End Sub

    Public Function NewSeries() As Series
        Dim neu As New Series() With {.Name = "Reihe" & (Diagramm.Reihen.Count + 1)}
        Diagramm.Reihen.Add(neu)
        Return neu
    End Function

    Public Function Item(Index As Object) As Series
        Return Diagramm.Reihen(CInt(Index) - 1)
    End Function

    Public ReadOnly Property Count As Integer
        Get
            Return Diagramm.Reihen.Count
        End Get
    End Property
End Class

Public Class Series
    Public Property Name As String
    Public Property Values As Object
    Public ReadOnly Property Fill As New FillFormat()
    Public ReadOnly Property Interior As New Interior()
    Public ReadOnly Property Border As New Border()
    Public Property MarkerStyle As XlMarkerStyle
    Public Property MarkerSize As Integer
    Public Property MarkerForegroundColorIndex As Integer
    Public Property MarkerBackgroundColorIndex As Integer
    Dim Punkte As List(Of Point)

    ''' <summary>A point a value.</summary>
    Public ReadOnly Property Points As IEnumerable
        Get
            ' The points are made once, from the values at the first read, so a later change to
            ' Values does not change their number, unlike Excel.
            If Punkte Is Nothing Then Punkte = CType(Values, IEnumerable).Cast(Of Object)().Select(Function(w) New Point()).ToList()
            Return Punkte
        End Get
    End Property
End Class

Public Class Point
    ''' <summary>The picture that marks the point.</summary>
    Friend Bild As Drawing.Image

    ''' <summary>Puts the picture on the clipboard as the point's marker; without one, Excel refuses.</summary>
    Public Sub Paste()
        Bild = Clipboard.GetImage()
        If Bild Is Nothing Then Throw New Global.System.Runtime.InteropServices.COMException("Die Zwischenablage enthält kein Bild.")
    End Sub
End Class

Public Class ChartTitle
    Public Property Text As String = ""
    Public ReadOnly Property Font As New Font()
End Class

Public Class Legend
    Public ReadOnly Property Font As New Font()
End Class

Public Class Border
    Public Property Weight As XlBorderWeight = XlBorderWeight.xlThin
    Public Property ColorIndex As Object = XlColorIndex.xlColorIndexAutomatic
End Class

''' <summary>A fill: solid or a two-colour gradient, with its colours.</summary>
Public Class FillFormat
    Public ReadOnly Property ForeColor As New ColorFormat()
    Public ReadOnly Property BackColor As New ColorFormat()
    Friend Verlauf As MsoGradientStyle
    Friend Sichtbar As Boolean

    Public Sub Solid()
        Sichtbar = True
        Verlauf = Nothing
    End Sub

    ''' <summary>
    ''' Variant is ignored here. Excel uses it to pick the variant of the gradient.
    ''' </summary>
    Public Sub TwoColorGradient(Style As MsoGradientStyle, [Variant] As Integer)
        Sichtbar = True
        Verlauf = Style
    End Sub
End Class

Public Class ColorFormat
    Public Property RGB As Integer
    Public Property SchemeColor As Integer
End Class

Public Class LineFormat
    Public Property Visible As MsoTriState = MsoTriState.msoTrue
End Class

''' <summary>What a chart object, a shape and a picture share: their place on the sheet, in points.</summary>
Public MustInherit Class Zeichnung
    Public Property Left As Double
    Public Property Top As Double
    Public Property Width As Double
    Public Property Height As Double
End Class

Public Class ChartObjects
    ReadOnly Blatt As Worksheet

    Friend Sub New(blatt As Worksheet)
        Me.Blatt = blatt
    End Sub

    Public Function Add(Left As Double, Top As Double, Width As Double, Height As Double) As ChartObject
        Dim neu As New ChartObject(New Chart(Blatt.Parent)) With {.Left = Left, .Top = Top, .Width = Width, .Height = Height}
        Blatt.Diagramme.Add(neu)
        Return neu
    End Function

    Public ReadOnly Property Count As Integer
        Get
            Return Blatt.Diagramme.Count
        End Get
    End Property
End Class

Public Class ChartObject
    Inherits Zeichnung

    Public ReadOnly Property Chart As Chart
    Public ReadOnly Property Interior As New Interior()

    Friend Sub New(diagramm As Chart)
        Chart = diagramm
    End Sub

    Public ReadOnly Property ShapeRange As ShapeRange
        Get
            Return New ShapeRange(Me)
        End Get
    End Property
End Class

''' <summary>A drawing object as a shape: its place and size.</summary>
Public Class ShapeRange
    ReadOnly Objekt As Zeichnung

    Friend Sub New(objekt As Zeichnung)
        Me.Objekt = objekt
    End Sub

    Public Property Left As Double
        Get
            Return Objekt.Left
        End Get
        Set(value As Double)
            Objekt.Left = value
        End Set
    End Property

    Public Property Top As Double
        Get
            Return Objekt.Top
        End Get
        Set(value As Double)
            Objekt.Top = value
        End Set
    End Property

    Public Property Width As Double
        Get
            Return Objekt.Width
        End Get
        Set(value As Double)
            Objekt.Width = value
        End Set
    End Property

    Public Property Height As Double
        Get
            Return Objekt.Height
        End Get
        Set(value As Double)
            Objekt.Height = value
        End Set
    End Property
End Class

Public Class Shapes
    ReadOnly Blatt As Worksheet

    Friend Sub New(blatt As Worksheet)
        Me.Blatt = blatt
    End Sub

    Public Function AddTextbox(Orientation As MsoTextOrientation, Left As Single, Top As Single, Width As Single, Height As Single) As Shape
        ' Orientation is ignored. Excel sets the text direction from it.
        Dim neu As New Shape() With {.Left = Left, .Top = Top, .Width = Width, .Height = Height}
        Blatt.Formen.Add(neu)
        Return neu
    End Function
End Class

Public Class Shape
    Inherits Zeichnung

    Public ReadOnly Property TextFrame As New TextFrame()
    Public ReadOnly Property Fill As New FillFormat()
    Public ReadOnly Property Line As New LineFormat()
End Class

Public Class TextFrame
    Friend Text As String = ""
    ''' <summary>The formatted stretches: start (from 1), length and font.</summary>
    Friend ReadOnly Formate As New List(Of Tuple(Of Integer, Integer, Font))
    Public Property HorizontalAlignment As Object = Constants.xlLeft

    ''' <summary>The text from Start (from 1; less counts as 1) for Length characters, or all of it.</summary>
    Public Function Characters(Optional Start As Object = Nothing, Optional Length As Object = Nothing) As Characters
        Dim von = If(Start Is Nothing, 1, Math.Max(1, CInt(Start)))
        Return New Characters(Me, von, If(Length Is Nothing, -1, CInt(Length)))
    End Function
End Class

Public Class Characters
    ReadOnly Rahmen As TextFrame
    ReadOnly Von, Laenge As Integer

    Friend Sub New(rahmen As TextFrame, von As Integer, laenge As Integer)
        Me.Rahmen = rahmen
        Me.Von = von
        Me.Laenge = laenge
    End Sub

    Public Property Text As String
        Get
            Dim rest = Rahmen.Text.Substring(Math.Min(Von - 1, Rahmen.Text.Length))
            Return If(Laenge < 0, rest, rest.Substring(0, Math.Min(Laenge, rest.Length)))
        End Get
        Set(value As String)
            Dim vorn = Rahmen.Text.Substring(0, Math.Min(Von - 1, Rahmen.Text.Length))
            Rahmen.Text = vorn & value & If(Laenge < 0, "", Rahmen.Text.Substring(Math.Min(vorn.Length + Laenge, Rahmen.Text.Length)))
        End Set
    End Property

    Public ReadOnly Property Font As Font
        Get
            ' A font is kept only for this exact start and length, so a different or overlapping
            ' stretch reads a new default font. Excel reports the font those characters actually
            ' have.
            Dim format = Rahmen.Formate.FirstOrDefault(Function(f) f.Item1 = Von AndAlso f.Item2 = Laenge)
            If format Is Nothing Then
                format = Tuple.Create(Von, Laenge, New Font())
                Rahmen.Formate.Add(format)
            End If
            Return format.Item3
        End Get
    End Property
End Class

Public Class Pictures
    ReadOnly Blatt As Worksheet

    Friend Sub New(blatt As Worksheet)
        Me.Blatt = blatt
    End Sub

    ''' <summary>The picture file at its size in points (96 dpi), at the top left of the sheet.</summary>
    Public Function Insert(Filename As String, Optional Converter As Object = Nothing) As Picture
        Dim neu As New Picture() With {.Datei = Filename}
        Using bild = Drawing.Image.FromFile(Filename)
            neu.Width = bild.Width * 0.75
            neu.Height = bild.Height * 0.75
        End Using
        Blatt.Formen.Add(neu)
        Return neu
    End Function
End Class

Public Class Picture
    Inherits Zeichnung

    Friend Datei As String
End Class

Public Enum XlChartType
    xlLineMarkers = 65
    xl3DColumn = -4100
End Enum

Public Enum XlChartLocation
    xlLocationAsNewSheet = 1
    xlLocationAsObject = 2
End Enum

Public Enum XlMarkerStyle
    xlMarkerStyleCircle = 8
End Enum

Public Enum XlBorderWeight
    xlThin = 2
    xlMedium = -4138
End Enum

Public Enum XlColorIndex
    xlColorIndexAutomatic = -4105
    xlColorIndexNone = -4142
End Enum

Public Enum Constants
    xlLeft = -4131
    xlCenter = -4108
End Enum
