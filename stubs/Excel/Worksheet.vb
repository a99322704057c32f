' Stand-in for Microsoft.Office.Interop.Excel: a worksheet over an NPOI sheet, with the events
' that selecting and typing raise.
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports NPOI.XSSF.UserModel

Public Class Worksheet

    Public ReadOnly Property Parent As Workbook
    Friend ReadOnly Blatt As ISheet

    Public Event SelectionChange(Target As Range)
    Public Event Change(Target As Range)
    ''' <summary>For the stand-in's window: a cell's value or the selection changed.</summary>
    Friend Event Geaendert()

    Friend Sub New(mappe As Workbook, blatt As ISheet)
        Parent = mappe
        Me.Blatt = blatt
    End Sub

    Public ReadOnly Property Application As Application
        Get
            Return Parent.Application
        End Get
    End Property

    Public Property Name As String
        Get
            Return Blatt.SheetName
        End Get
        Set(value As String)
            Parent.Mappe.SetSheetName(Parent.Mappe.GetSheetIndex(Blatt), value)
        End Set
    End Property

    ''' <summary>A range by address ("A10", "A1:C3", "$B$3") or defined name, or spanning two ranges.</summary>
    Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
        Get
            Dim erster = Bereich(Cell1)
            If Cell2 Is Nothing OrElse TypeOf Cell2 Is Global.System.Reflection.Missing Then Return erster
            Dim zweiter = Bereich(Cell2)
            Return New Range(Me, Math.Min(erster.Zeile1, zweiter.Zeile1), Math.Min(erster.Spalte1, zweiter.Spalte1),
                             Math.Max(erster.Zeile2, zweiter.Zeile2), Math.Max(erster.Spalte2, zweiter.Spalte2))
        End Get
    End Property

    Private Function Bereich(zelle As Object) As Range
        If TypeOf zelle Is Range Then Return CType(zelle, Range)
        Dim text = CStr(zelle)
        If Parent.Mappe.GetName(text) IsNot Nothing Then Return Parent.Names.Item(text).RefersToRange
        Dim adresse = CellRangeAddress.ValueOf(text.Replace("$", ""))
        Return New Range(Me, adresse.FirstRow, adresse.FirstColumn, adresse.LastRow, adresse.LastColumn)
    End Function

    Public ReadOnly Property Cells As Range
        Get
            Return New Range(Me, 0, 0, 1048575, 16383)
        End Get
    End Property

    Public ReadOnly Property ListObjects As New ListObjects(Me)

    ''' <summary>The names it adds refer to this sheet.</summary>
    Public ReadOnly Property Names As Names
        Get
            Return New Names(Parent, Me)
        End Get
    End Property

    Friend ReadOnly Diagramme As New List(Of ChartObject)
    Friend ReadOnly Formen As New List(Of Zeichnung)

    ''' <summary>The sheet's charts, or the one with the index (from 1).</summary>
    Public Function ChartObjects(Optional Index As Object = Nothing) As Object
        If Index Is Nothing Then Return New ChartObjects(Me)
        ' Only a numeric Index works here because CInt turns a chart's name into an
        ' InvalidCastException, while Excel also accepts a name as Index; Pictures does the same
        ' below.
        Return Diagramme(CInt(Index) - 1)
    End Function

    Public ReadOnly Property Shapes As New Shapes(Me)

    Public Function Pictures(Optional Index As Object = Nothing) As Object
        If Index Is Nothing Then Return New Pictures(Me)
        Return Formen.OfType(Of Picture)().ElementAt(CInt(Index) - 1)
    End Function

    ''' <summary>The cells from A1 to the last row and column that hold anything.</summary>
    Public ReadOnly Property UsedRange As Range
        Get
            Dim zeilen = Enumerable.Range(0, Blatt.LastRowNum + 1).Select(Function(z) Blatt.GetRow(z)).Where(Function(z) z IsNot Nothing).ToList()
            ' The range here always starts at A1, unlike Excel, whose UsedRange starts at the
            ' first used row and column.
            Return New Range(Me, 0, 0, Blatt.LastRowNum, Math.Max(0, If(zeilen.Count = 0, 0, zeilen.Max(Function(z) CInt(z.LastCellNum)) - 1)))
        End Get
    End Property

    Public Sub Activate()
        Parent.AktivesBlatt = Me
        Parent.Mappe.SetActiveSheet(Parent.Mappe.GetSheetIndex(Blatt))
        ' Raises no Activate or Deactivate event, unlike Excel.
        RaiseEvent Geaendert()
    End Sub

    Friend Sub Ausgewaehlt(ziel As Range)
        RaiseEvent SelectionChange(ziel)
        RaiseEvent Geaendert()
    End Sub

    Friend Sub Veraendert(ziel As Range)
        Parent.Neuberechnen()
        RaiseEvent Change(ziel)
        RaiseEvent Geaendert()
    End Sub
End Class
