' Stand-in for Microsoft.Office.Interop.Excel: the tables (ListObjects) of a sheet, NPOI's XSSFTable,
' with their columns and the XML map they are mapped to.
Imports NPOI.SS.Util
Imports NPOI.XSSF.UserModel

Public Class ListObjects
    Implements IEnumerable

    ReadOnly Blatt As Worksheet

    Friend Sub New(blatt As Worksheet)
        Me.Blatt = blatt
    End Sub

    Private ReadOnly Property Tabellen As List(Of XSSFTable)
        Get
            Return CType(Blatt.Blatt, XSSFSheet).GetTables()
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Object) As ListObject
        Get
            Dim t = If(TypeOf Index Is String, Tabellen.First(Function(x) x.Name = CStr(Index) OrElse x.DisplayName = CStr(Index)), Tabellen(CInt(Index) - 1))
            Return New ListObject(Blatt, t)
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return Tabellen.Count
        End Get
    End Property

    ''' <summary>A table over the range (xlSrcRange), its first row the headers; an empty header cell gets a name.</summary>
    Public Function Add(Optional SourceType As Object = Nothing, Optional Source As Object = Nothing, Optional LinkSource As Object = Nothing,
                        Optional XlListObjectHasHeaders As Object = Nothing, Optional Destination As Object = Nothing) As ListObject
        ' SourceType and XlListObjectHasHeaders are ignored, and the first row always becomes the
        ' header row. Excel honours xlNo by adding headers above the data.
        Dim bereich = CType(Source, Range)
        Return Anlegen(bereich, Enumerable.Range(1, bereich.Spalte2 - bereich.Spalte1 + 1).
                       Select(Function(s) If(Convert.ToString(bereich.Cells(1, s).Value2), "") ).Select(Function(n, i) If(n = "", "Spalte" & (i + 1), n)).ToList())
    End Function

    ''' <summary>A new table over the range, its header row holding the column names.</summary>
    Friend Function Anlegen(bereich As Range, namen As IList(Of String)) As ListObject
        For s = 0 To namen.Count - 1
            bereich.Cells(1, s + 1).Value = namen(s)
        Next
        Dim tabelle = CType(Blatt.Blatt, XSSFSheet).CreateTable()
        tabelle.Name = "Tabelle" & Blatt.Parent.Worksheets.Cast(Of Worksheet)().Sum(Function(b) b.ListObjects.Count)
        tabelle.DisplayName = tabelle.Name
        tabelle.GetCTTable().tableColumns = New NPOI.OpenXmlFormats.Spreadsheet.CT_TableColumns() With {.count = CUInt(namen.Count),
            .tableColumn = namen.Select(Function(n, i) New NPOI.OpenXmlFormats.Spreadsheet.CT_TableColumn() With {.id = CUInt(i + 1), .name = n}).ToList()}
        Dim neu As New ListObject(Blatt, tabelle)
        neu.Resize(bereich)
        Return neu
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Tabellen.Select(Function(t) New ListObject(Blatt, t)).ToList().GetEnumerator()
    End Function
End Class

Public Class ListObject
    ReadOnly Blatt As Worksheet
    ReadOnly Tabelle As XSSFTable

    Friend Sub New(blatt As Worksheet, tabelle As XSSFTable)
        Me.Blatt = blatt
        Me.Tabelle = tabelle
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return Tabelle.Name
        End Get
    End Property

    Public ReadOnly Property DisplayName As String
        Get
            Return Tabelle.DisplayName
        End Get
    End Property

    Public ReadOnly Property Range As Range
        Get
            ' This area ends at the last data row. Excel's ListObject.Range also takes in a totals
            ' row that is shown.
            Return New Range(Blatt, Tabelle.StartRowIndex, Tabelle.StartColIndex, Tabelle.EndRowIndex, Tabelle.EndColIndex)
        End Get
    End Property

    ''' <summary>The XML map the table's columns are mapped to; Nothing for a table without one.</summary>
    Public ReadOnly Property XmlMap As XmlMap
        Get
            Return Blatt.Parent.XmlMaps.Liste.FirstOrDefault(Function(k) k.Zuordnungen.Any(Function(z) z.Tabelle Is Tabelle))
        End Get
    End Property

    Public ReadOnly Property ListColumns As ListColumns
        Get
            Return New ListColumns(Enumerable.Range(Tabelle.StartColIndex, Tabelle.EndColIndex - Tabelle.StartColIndex + 1).
                Select(Function(s) New ListColumn(Me, Tabelle.GetCTTable().tableColumns.tableColumn(s - Tabelle.StartColIndex), New Range(Blatt, Tabelle.StartRowIndex, s, Tabelle.EndRowIndex, s))).ToList())
        End Get
    End Property

    ''' <summary>The row below the table that shows the totals; Nothing without one.</summary>
    Public ReadOnly Property TotalsRowRange As Range
        Get
            If Not ShowTotals Then Return Nothing
            Return New Range(Blatt, Tabelle.EndRowIndex + 1, Tabelle.StartColIndex, Tabelle.EndRowIndex + 1, Tabelle.EndColIndex)
        End Get
    End Property

    Public ReadOnly Property HeaderRowRange As Range
        Get
            Return New Range(Blatt, Tabelle.StartRowIndex, Tabelle.StartColIndex, Tabelle.StartRowIndex, Tabelle.EndColIndex)
        End Get
    End Property

    Public Property ShowAutoFilter As Boolean
        Get
            Return Tabelle.GetCTTable().autoFilter IsNot Nothing
        End Get
        Set(value As Boolean)
            Tabelle.GetCTTable().autoFilter = If(value, New NPOI.OpenXmlFormats.Spreadsheet.CT_AutoFilter() With {.ref = Range.Address(False, False)}, Nothing)
        End Set
    End Property

    Public Property ShowTotals As Boolean
        Get
            Return Tabelle.IsHasTotalsRow
        End Get
        Set(value As Boolean)
            Tabelle.IsHasTotalsRow = value
        End Set
    End Property

    Public ReadOnly Property ListRows As ListRows
        Get
            Return New ListRows(Me)
        End Get
    End Property

    Friend ReadOnly Property Datenzeilen As Integer
        Get
            Return Tabelle.EndRowIndex - Tabelle.StartRowIndex
        End Get
    End Property

    ''' <summary>Gives the table a new area; its columns follow the header cells.</summary>
    Public Sub Resize(Range As Range)
        Dim spalten = Range.Spalte2 - Range.Spalte1 + 1
        ' Any area is accepted here. Excel refuses an area whose header row moves or that does not
        ' overlap the table.
        While Tabelle.ColumnCount < spalten
            Tabelle.CreateColumn("Spalte" & (Tabelle.ColumnCount + 1))
        End While
        While Tabelle.ColumnCount > spalten
            Tabelle.RemoveColumn(Tabelle.GetColumns().Last())
        End While
        Tabelle.SetCellReferences(New AreaReference(New CellReference(Range.Zeile1, Range.Spalte1), New CellReference(Range.Zeile2, Range.Spalte2), NPOI.SS.SpreadsheetVersion.EXCEL2007))
        Tabelle.UpdateHeaders()
        If ShowAutoFilter Then Tabelle.GetCTTable().autoFilter.ref = Range.Address(False, False)
        Blatt.Veraendert(Range)
    End Sub
End Class

Public Class ListRows
    ReadOnly Liste As ListObject

    Friend Sub New(liste As ListObject)
        Me.Liste = liste
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return Liste.Datenzeilen
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Object) As ListRow
        Get
            ' There is no range check: 0 gives the header row, and a number past the end gives a
            ' row below the table. Excel raises an error for both.
            Return New ListRow(Liste, CInt(Index))
        End Get
    End Property

    ''' <summary>A new row at the end of the table; a new table's one empty row is taken first.</summary>
    Public Function AddEx(Optional Position As Object = Nothing, Optional AlwaysInsert As Object = Nothing) As ListRow
        ' Position and AlwaysInsert are ignored, and the table just takes in the row below it.
        ' Excel inserts at Position and shifts the cells beneath it down.
        Dim letzte = Item(Count)
        If Count = 1 AndAlso letzte.Range.Cast(Of Range)().All(Function(z) z.Value2 Is Nothing) Then Return letzte
        Dim bereich = Liste.Range
        Liste.Resize(bereich.Worksheet.Range(bereich.Cells(1, 1), bereich.Cells(bereich.Zeile2 - bereich.Zeile1 + 2, bereich.Spalte2 - bereich.Spalte1 + 1)))
        Return Item(Count)
    End Function

    Public Function Add(Optional Position As Object = Nothing, Optional AlwaysInsert As Object = Nothing) As ListRow
        Return AddEx(Position, AlwaysInsert)
    End Function
End Class

Public Class ListRow
    ReadOnly Liste As ListObject

    Public ReadOnly Property Index As Integer

    Friend Sub New(liste As ListObject, index As Integer)
        Me.Liste = liste
        Me.Index = index
    End Sub

    Public ReadOnly Property Range As Range
        Get
            Dim tabelle = Liste.Range
            Return New Range(tabelle.Worksheet, tabelle.Zeile1 + Index, tabelle.Spalte1, tabelle.Zeile1 + Index, tabelle.Spalte2)
        End Get
    End Property
End Class

Public Class ListColumns
    Implements IEnumerable

    ReadOnly Liste As List(Of ListColumn)

    Friend Sub New(spalten As List(Of ListColumn))
        Liste = spalten
    End Sub

    ''' <summary>A column by number (from 1) or header.</summary>
    Default Public ReadOnly Property Item(Index As Object) As ListColumn
        Get
            If TypeOf Index Is String Then Return Liste.First(Function(s) s.Name = CStr(Index))
            Return Liste(CInt(Index) - 1)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.GetEnumerator()
    End Function
End Class

Public Class ListColumn
    ReadOnly Liste As ListObject
    ReadOnly Spalte As NPOI.OpenXmlFormats.Spreadsheet.CT_TableColumn
    ''' <summary>The column's cells, its header first.</summary>
    Public ReadOnly Property Range As Range

    Friend Sub New(liste As ListObject, spalte As NPOI.OpenXmlFormats.Spreadsheet.CT_TableColumn, range As Range)
        Me.Liste = liste
        Me.Spalte = spalte
        Me.Range = range
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return Spalte.name
        End Get
    End Property

    ''' <summary>The column's cell in the totals row.</summary>
    Public ReadOnly Property Total As Range
        Get
            Return Liste.TotalsRowRange.Cells(1, Range.Spalte1 - Liste.Range.Spalte1 + 1)
        End Get
    End Property

    ''' <summary>What the totals row shows for the column: SUBTOTAL over its data.</summary>
    Public Property TotalsCalculation As XlTotalsCalculation
        Get
            ' Only sum and average are told apart here, and any other totals function reads as
            ' none. Excel reports count, max and the others too.
            Select Case Spalte.totalsRowFunction
                Case NPOI.OpenXmlFormats.Spreadsheet.ST_TotalsRowFunction.sum : Return XlTotalsCalculation.xlTotalsCalculationSum
                Case NPOI.OpenXmlFormats.Spreadsheet.ST_TotalsRowFunction.average : Return XlTotalsCalculation.xlTotalsCalculationAverage
                Case Else : Return XlTotalsCalculation.xlTotalsCalculationNone
            End Select
        End Get
        Set(value As XlTotalsCalculation)
            Dim daten = New Range(Range.Worksheet, Range.Zeile1 + 1, Range.Spalte1, Range.Zeile2, Range.Spalte1).Address(False, False)
            Select Case value
                Case XlTotalsCalculation.xlTotalsCalculationSum
                    Spalte.totalsRowFunction = NPOI.OpenXmlFormats.Spreadsheet.ST_TotalsRowFunction.sum
                    ' Excel writes SUBTOTAL(109, …) with a reference to the table column. This
                    ' stub writes function 9 over a plain A1 address of the data cells, which also
                    ' counts rows hidden by hand.
                    Total.Formula = "=SUBTOTAL(9," & daten & ")"
                Case XlTotalsCalculation.xlTotalsCalculationAverage
                    Spalte.totalsRowFunction = NPOI.OpenXmlFormats.Spreadsheet.ST_TotalsRowFunction.average
                    Total.Formula = "=SUBTOTAL(1," & daten & ")"
                Case Else
                    Spalte.totalsRowFunction = NPOI.OpenXmlFormats.Spreadsheet.ST_TotalsRowFunction.none
                    Total.Formula = ""
            End Select
        End Set
    End Property

    Public ReadOnly Property XPath As XPath
        Get
            Return Range.XPath
        End Get
    End Property
End Class

Public Enum XlTotalsCalculation
    xlTotalsCalculationNone = 0
    xlTotalsCalculationSum = 1
    xlTotalsCalculationAverage = 2
End Enum

Public Enum XlListObjectSourceType
    xlSrcRange = 1
End Enum

Public Enum XlYesNoGuess
    xlGuess = 0
    xlYes = 1
    xlNo = 2
End Enum
