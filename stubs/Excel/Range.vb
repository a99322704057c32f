' Stand-in for Microsoft.Office.Interop.Excel: a rectangle of cells of one sheet. Values written as
' text are taken as Excel takes typed input; formulas are computed by NPOI.
Imports System.Globalization
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Public Class Range
    Implements IEnumerable

    Public ReadOnly Property Worksheet As Worksheet
    Friend ReadOnly Zeile1, Spalte1, Zeile2, Spalte2 As Integer
    ''' <summary>The areas of a union (Application.Union); Nothing for one rectangle.</summary>
    Friend Teile As Range()
    Dim Gesucht As Object

    Friend Sub New(blatt As Worksheet, zeile1 As Integer, spalte1 As Integer, zeile2 As Integer, spalte2 As Integer)
        Worksheet = blatt
        Me.Zeile1 = zeile1
        Me.Spalte1 = spalte1
        Me.Zeile2 = zeile2
        Me.Spalte2 = spalte2
    End Sub

    Public ReadOnly Property Application As Application
        Get
            Return Worksheet.Application
        End Get
    End Property

    Public ReadOnly Property Row As Integer
        Get
            Return Zeile1 + 1
        End Get
    End Property

    Public ReadOnly Property Column As Integer
        Get
            Return Spalte1 + 1
        End Get
    End Property

    ''' <summary>The number of cells; a union counts each area's, as Excel does.</summary>
    Public ReadOnly Property Count As Integer
        Get
            If Teile IsNot Nothing Then Return Teile.Sum(Function(t) t.Count)
            Return (Zeile2 - Zeile1 + 1) * (Spalte2 - Spalte1 + 1)
        End Get
    End Property

    Public ReadOnly Property Offset(Optional RowOffset As Object = Nothing, Optional ColumnOffset As Object = Nothing) As Range
        Get
            Dim z = If(RowOffset Is Nothing OrElse TypeOf RowOffset Is Global.System.Reflection.Missing, 0, CInt(RowOffset))
            Dim s = If(ColumnOffset Is Nothing OrElse TypeOf ColumnOffset Is Global.System.Reflection.Missing, 0, CInt(ColumnOffset))
            Return New Range(Worksheet, Zeile1 + z, Spalte1 + s, Zeile2 + z, Spalte2 + s)
        End Get
    End Property

    ''' <summary>A cell of the range, counted from 1: by row and column, or by one index along the rows.</summary>
    Default Public ReadOnly Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Range
        Get
            If ColumnIndex IsNot Nothing AndAlso Not TypeOf ColumnIndex Is Global.System.Reflection.Missing Then Return Cells(RowIndex, ColumnIndex)
            Dim breite = Spalte2 - Spalte1 + 1
            Dim i = CInt(RowIndex) - 1
            Return Cells(i \ breite + 1, i Mod breite + 1)
        End Get
    End Property

    ''' <summary>The cell in the given row and column of the range, counted from 1; without either, the range.</summary>
    Public ReadOnly Property Cells(Optional RowIndex As Object = Nothing, Optional ColumnIndex As Object = Nothing) As Range
        Get
            If RowIndex Is Nothing AndAlso ColumnIndex Is Nothing Then Return Me
            ' With only RowIndex given this stub takes that row's cell in the range's first
            ' column, unlike Excel, whose Cells with one index counts along the rows as Item does.
            Dim z = Zeile1 + If(RowIndex Is Nothing, 1, CInt(RowIndex)) - 1
            Dim s = Spalte1 + If(ColumnIndex Is Nothing, 1, CInt(ColumnIndex)) - 1
            Return New Range(Worksheet, z, s, z, s)
        End Get
    End Property

    Public ReadOnly Property Address(Optional RowAbsolute As Object = Nothing, Optional ColumnAbsolute As Object = Nothing,
                                     Optional ReferenceStyle As XlReferenceStyle = XlReferenceStyle.xlA1,
                                     Optional External As Object = Nothing, Optional RelativeTo As Object = Nothing) As String
        Get
            Dim zeileFest = Fest(RowAbsolute)
            Dim spalteFest = Fest(ColumnAbsolute)
            Dim zelle = Function(z As Integer, s As Integer)
                            ' R1C1 addresses here are always absolute and RelativeTo is ignored,
                            ' unlike Excel, which writes R[n]C[n] parts when RowAbsolute or
                            ' ColumnAbsolute is False.
                            If ReferenceStyle = XlReferenceStyle.xlR1C1 Then Return "R" & (z + 1) & "C" & (s + 1)
                            Return New CellReference(z, s, zeileFest, spalteFest).FormatAsString()
                        End Function
            Dim text = zelle(Zeile1, Spalte1)
            If Zeile2 <> Zeile1 OrElse Spalte2 <> Spalte1 Then text &= ":" & zelle(Zeile2, Spalte2)
            If Fest(External, False) Then text = "[" & Worksheet.Parent.Name & "]" & Worksheet.Name & "!" & text
            Return text
        End Get
    End Property

    Private Shared Function Fest(wert As Object, Optional vorgabe As Boolean = True) As Boolean
        If wert Is Nothing OrElse TypeOf wert Is Global.System.Reflection.Missing Then Return vorgabe
        Return CBool(wert)
    End Function

    ''' <summary>
    ''' The value: a single cell's, or a two-dimensional array (from 1) for several cells; with
    ''' xlRangeValueXMLSpreadsheet the cells as XML Spreadsheet 2003.
    ''' </summary>
    Public Property Value(Optional RangeValueDataType As Object = Nothing) As Object
        Get
            ' The XML written here holds cell values only, unlike Excel's, which also carries the
            ' cells' styles.
            If RangeValueDataType IsNot Nothing AndAlso Not TypeOf RangeValueDataType Is Global.System.Reflection.Missing AndAlso
                CInt(RangeValueDataType) = XlRangeValueDataType.xlRangeValueXMLSpreadsheet Then Return Tabelle2003.Schreiben({Me})
            Return Lesen(True)
        End Get
        Set(wert As Object)
            Schreiben(wert)
        End Set
    End Property

    ''' <summary>Like Value, but dates come as their serial numbers.</summary>
    Public Property Value2 As Object
        Get
            Return Lesen(False)
        End Get
        Set(wert As Object)
            Schreiben(wert)
        End Set
    End Property

    Public Property Formula As Object
        Get
            ' Only the first cell is read, so a range of several cells gives one formula, unlike
            ' Excel, which returns a two-dimensional array of formulas.
            Dim c = Zelle(Zeile1, Spalte1, False)
            If c Is Nothing Then Return ""
            If c.CellType = CellType.Formula Then Return "=" & c.CellFormula
            Return Convert.ToString(Lesen(False), CultureInfo.InvariantCulture)
        End Get
        Set(wert As Object)
            Dim text = CStr(wert)
            If text.StartsWith("=") Then
                For z = Zeile1 To Zeile2
                    For s = Spalte1 To Spalte2
                        ' The same formula text goes into each cell, unlike Excel, which shifts
                        ' relative references cell by cell: writing "=B1" to A1:A3 gives =B1, =B2
                        ' and =B3 in Excel, but =B1 three times here.
                        Zelle(z, s, True).SetCellFormula(text.Substring(1))
                    Next
                Next
                Worksheet.Veraendert(Me)
            Else
                Schreiben(wert)
            End If
        End Set
    End Property

    ''' <summary>The XML mapping of the range's first cell.</summary>
    Public ReadOnly Property XPath As XPath
        Get
            Return New XPath(New Range(Worksheet, Zeile1, Spalte1, Zeile1, Spalte1))
        End Get
    End Property

    ''' <summary>The text the cell shows.</summary>
    Public ReadOnly Property Text As Object
        Get
            Return New DataFormatter(CultureInfo.CurrentCulture).FormatCellValue(Zelle(Zeile1, Spalte1, False), Worksheet.Parent.Rechner)
        End Get
    End Property

    ''' <summary>The position of the range's top left corner on the sheet, in points.</summary>
    Public ReadOnly Property Left As Double
        Get
            Return Enumerable.Range(0, Spalte1).Sum(Function(sp) Worksheet.Blatt.GetColumnWidthInPixels(sp)) * 0.75
        End Get
    End Property

    Public ReadOnly Property Top As Double
        Get
            Return Enumerable.Range(0, Zeile1).Sum(Function(z) If(Worksheet.Blatt.GetRow(z)?.HeightInPoints, Worksheet.Blatt.DefaultRowHeightInPoints))
        End Get
    End Property

    Public ReadOnly Property Interior As Interior
        Get
            Return New Interior(Me)
        End Get
    End Property

    Public ReadOnly Property Font As Font
        Get
            Return New Font(Me)
        End Get
    End Property

    Public Property NumberFormat As Object
        Get
            Return Stil().GetDataFormatString()
        End Get
        Set(value As Object)
            Gestalten(Sub(st) st.DataFormat = Worksheet.Parent.Mappe.CreateDataFormat().GetFormat(CStr(value)))
        End Set
    End Property

    ''' <summary>The style of the first cell.</summary>
    Friend Function Stil() As ICellStyle
        Return Zelle(Zeile1, Spalte1, True).CellStyle
    End Function

    ''' <summary>Gives each cell a copy of its style, changed.</summary>
    Friend Sub Gestalten(aendern As Action(Of ICellStyle))
        For Each einzeln As Range In Me
            Dim c = Zelle(einzeln.Zeile1, einzeln.Spalte1, True)
            Dim neu = Worksheet.Parent.Mappe.CreateCellStyle()
            neu.CloneStyleFrom(c.CellStyle)
            aendern(neu)
            c.CellStyle = neu
        Next
        Worksheet.Veraendert(Me)
    End Sub

    ''' <summary>The first cell after After (or after the first cell), going on from the start, whose value is What.</summary>
    Public Function Find(What As Object, Optional After As Object = Nothing, Optional LookIn As Object = Nothing, Optional LookAt As Object = Nothing,
                         Optional SearchOrder As Object = Nothing, Optional SearchDirection As Object = Nothing, Optional MatchCase As Object = Nothing,
                         Optional MatchByte As Object = Nothing, Optional SearchFormat As Object = Nothing) As Range
        ' LookIn, LookAt, SearchOrder, SearchDirection and MatchCase are ignored, so a cell
        ' matches only when its whole value equals What, numerically or ignoring case, unlike
        ' Excel, which honours these options.
        Gesucht = What
        Dim zellen = Cast(Of Range)().ToList()
        Dim nach = TryCast(After, Range)
        Dim start = If(nach Is Nothing, 0, zellen.FindIndex(Function(z) z.Zeile1 = nach.Zeile1 AndAlso z.Spalte1 = nach.Spalte1))
        For i = 1 To zellen.Count
            Dim z = zellen((start + i) Mod zellen.Count)
            Dim w = z.Value2
            If w IsNot Nothing AndAlso If(TypeOf w Is Double AndAlso IsNumeric(What), CDbl(w) = CDbl(What), String.Equals(CStr(w), CStr(What), StringComparison.OrdinalIgnoreCase)) Then Return z
        Next
        Return Nothing
    End Function

    Public Function FindNext(Optional After As Object = Nothing) As Range
        Return Find(Gesucht, After)
    End Function

    Public Function [Select]() As Object
        If Worksheet.Parent.AktivesBlatt IsNot Worksheet Then Worksheet.Activate()
        Application.Auswahl = Me
        Worksheet.Ausgewaehlt(Me)
        Return True
    End Function

    Public Function Activate() As Object
        Return [Select]()
    End Function

    Public Function ClearContents() As Object
        Schreiben(Nothing)
        Return True
    End Function

    Public Function Schneidet(anderer As Range) As Boolean
        Return anderer IsNot Nothing AndAlso anderer.Worksheet Is Worksheet AndAlso
            anderer.Zeile1 <= Zeile2 AndAlso anderer.Zeile2 >= Zeile1 AndAlso anderer.Spalte1 <= Spalte2 AndAlso anderer.Spalte2 >= Spalte1
    End Function

    Friend Function Zelle(z As Integer, s As Integer, anlegen As Boolean) As ICell
        Dim zeile = Worksheet.Blatt.GetRow(z)
        If zeile Is Nothing Then
            If Not anlegen Then Return Nothing
            zeile = Worksheet.Blatt.CreateRow(z)
        End If
        Return If(anlegen, zeile.GetCell(s, MissingCellPolicy.CREATE_NULL_AS_BLANK), zeile.GetCell(s))
    End Function

    Private Function Lesen(mitDatum As Boolean) As Object
        If Zeile1 = Zeile2 AndAlso Spalte1 = Spalte2 Then Return Zellwert(Zelle(Zeile1, Spalte1, False), mitDatum)
        Dim werte(Zeile2 - Zeile1, Spalte2 - Spalte1) As Object
        For z = Zeile1 To Zeile2
            For s = Spalte1 To Spalte2
                werte(z - Zeile1, s - Spalte1) = Zellwert(Zelle(z, s, False), mitDatum)
            Next
        Next
        Dim feld = Array.CreateInstance(GetType(Object), {werte.GetLength(0), werte.GetLength(1)}, {1, 1})
        For z = 0 To werte.GetLength(0) - 1
            For s = 0 To werte.GetLength(1) - 1
                feld.SetValue(werte(z, s), z + 1, s + 1)
            Next
        Next
        Return feld
    End Function

    Private Function Zellwert(c As ICell, mitDatum As Boolean) As Object
        If c Is Nothing Then Return Nothing
        Dim typ = c.CellType
        If typ = CellType.Formula Then
            Dim ergebnis = Worksheet.Parent.Rechner.Evaluate(c)
            Select Case ergebnis.CellType
                Case CellType.Numeric : Return ergebnis.NumberValue
                Case CellType.String : Return ergebnis.StringValue
                Case CellType.Boolean : Return ergebnis.BooleanValue
                Case Else : Return Nothing
            End Select
        End If
        Select Case typ
            Case CellType.Numeric
                If mitDatum AndAlso DateUtil.IsCellDateFormatted(c) Then Return c.DateCellValue
                Return c.NumericCellValue
            Case CellType.String : Return c.StringCellValue
            Case CellType.Boolean : Return c.BooleanCellValue
            Case Else : Return Nothing
        End Select
    End Function

    Private Sub Schreiben(wert As Object)
        For z = Zeile1 To Zeile2
            For s = Spalte1 To Spalte2
                Dim w = wert
                If TypeOf wert Is Array Then
                    Dim feld = CType(wert, Array)
                    ' An array smaller than the range makes GetValue throw for the cells beyond
                    ' it, unlike Excel, which fills them with #N/A.
                    w = If(feld.Rank = 2, feld.GetValue(feld.GetLowerBound(0) + z - Zeile1, feld.GetLowerBound(1) + s - Spalte1), feld.GetValue(feld.GetLowerBound(0) + s - Spalte1))
                End If
                Setzen(Zelle(z, s, True), Eingabe(w))
            Next
        Next
        Worksheet.Veraendert(Me)
    End Sub

    Private Shared Sub Setzen(c As ICell, w As Object)
        ' NPOI keeps an inline string beside a new value, so the cell is emptied first.
        c.SetBlank()
        If w Is Nothing OrElse TypeOf w Is DBNull Then
            c.SetBlank()
        ElseIf TypeOf w Is String AndAlso CStr(w).StartsWith("=") Then
            c.SetCellFormula(CStr(w).Substring(1))
        ElseIf TypeOf w Is String Then
            c.SetCellValue(CStr(w))
        ElseIf TypeOf w Is Boolean Then
            c.SetCellValue(CBool(w))
        ElseIf TypeOf w Is Date Then
            c.SetCellValue(CDate(w))
        Else
            c.SetCellValue(Convert.ToDouble(w, CultureInfo.InvariantCulture))
        End If
    End Sub

    ''' <summary>Text as typed into a cell: a number (also with a currency sign, a percent sign or
    ''' blanks around it) or a truth value becomes that value; other text stays text.</summary>
    Friend Shared Function Eingabe(w As Object) As Object
        If Not TypeOf w Is String Then Return w
        Dim text = CStr(w).Trim()
        If text = "" Then Return Nothing
        Dim prozent = text.EndsWith("%")
        Dim zahl = text.TrimEnd("%"c).Trim()
        For Each kultur In {CultureInfo.CurrentCulture, CultureInfo.InvariantCulture}
            Dim d As Double
            If Double.TryParse(zahl.Replace(kultur.NumberFormat.CurrencySymbol, "").Replace("€", "").Replace("$", "").Trim(),
                               NumberStyles.Number, kultur, d) Then Return If(prozent, d / 100, d)
        Next
        Select Case text.ToUpperInvariant()
            Case "TRUE", "WAHR" : Return True
            Case "FALSE", "FALSCH" : Return False
        End Select
        ' Text that looks like a date stays text here, unlike Excel, which turns typed dates into
        ' date values.
        Return w
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        ' Only the rectangle from Zeile1, Spalte1 to Zeile2, Spalte2 is enumerated, not the areas
        ' in Teile, unlike Excel, which visits each area's cells of a union.
        Dim zellen As New List(Of Range)
        For z = Zeile1 To Zeile2
            For s = Spalte1 To Spalte2
                zellen.Add(New Range(Worksheet, z, s, z, s))
            Next
        Next
        Return zellen.GetEnumerator()
    End Function
End Class

''' <summary>A fill colour from the palette (ColorIndex); a range's is kept in its cells' style.</summary>
Public Class Interior
    ReadOnly Zellen As Range
    Dim Wert As Object = XlColorIndex.xlColorIndexNone

    Friend Sub New(Optional zellen As Range = Nothing)
        Me.Zellen = zellen
    End Sub

    Public Property ColorIndex As Object
        Get
            If Zellen Is Nothing Then Return Wert
            Dim stil = Zellen.Stil()
            Return If(stil.FillPattern = FillPattern.SolidForeground, stil.FillForegroundColor - 7, CInt(XlColorIndex.xlColorIndexNone))
        End Get
        Set(value As Object)
            If Zellen Is Nothing Then
                Wert = value
            Else
                ' The palette's colour n is NPOI's indexed colour n + 7.
                Zellen.Gestalten(Sub(st)
                                     st.FillForegroundColor = CShort(CInt(value) + 7)
                                     st.FillPattern = FillPattern.SolidForeground
                                 End Sub)
            End If
        End Set
    End Property
End Class

''' <summary>A font; a range's boldness is kept in its cells' style.</summary>
Public Class Font
    ReadOnly Zellen As Range
    Dim Fett As Boolean
    ''' <summary>
    ''' Size, ColorIndex and Underline live only in this object and start at 11, automatic and False
    ''' whatever the cells hold, unlike Excel, where they read and change the cells' font.
    ''' </summary>
    Public Property Size As Object = 11
    Public Property ColorIndex As Object = XlColorIndex.xlColorIndexAutomatic
    Public Property Underline As Object = False

    Friend Sub New(Optional zellen As Range = Nothing)
        Me.Zellen = zellen
    End Sub

    Public Property Bold As Object
        Get
            If Zellen Is Nothing Then Return Fett
            Return Zellen.Stil().GetFont(Zellen.Worksheet.Parent.Mappe).IsBold
        End Get
        Set(value As Object)
            If Zellen Is Nothing Then
                Fett = CBool(value)
            Else
                Dim schrift = Zellen.Worksheet.Parent.Mappe.CreateFont()
                schrift.IsBold = CBool(value)
                Zellen.Gestalten(Sub(st) st.SetFont(schrift))
            End If
        End Set
    End Property
End Class

Public Enum XlFindLookIn
    xlFormulas = -4123
    xlValues = -4163
End Enum

Public Enum XlSearchDirection
    xlNext = 1
    xlPrevious = 2
End Enum
