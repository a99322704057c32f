' Stand-in for Microsoft.Office.Interop.Excel (Excel's object model): the application with its
' workbooks, held by NPOI, one plain window for the active sheet (Tabellenfenster), the file dialogs
' and the built-in XML export and import commands.
Imports System.Runtime.InteropServices

<ProgId("Excel.Application")>
Public Class Application

    Public ReadOnly Property Name As String = "Microsoft Excel"
    Public ReadOnly Property Workbooks As New Workbooks(Me)
    Public Property DisplayAlerts As Boolean = True
    Public ReadOnly Property ErrorCheckingOptions As New ErrorCheckingOptions()
    Public ReadOnly Property CommandBars As New Microsoft.Office.Core.CommandBars()
    Public Property EnableEvents As Boolean = True
    Private _Fenster As Tabellenfenster

    Public Sub New()
        Dim mitKarte = Function() ActiveWorkbook IsNot Nothing AndAlso ActiveWorkbook.XmlMaps.Count > 0
        CommandBars.Eintragen(7432, "XmlExport", AddressOf XmlExportieren, mitKarte)
        CommandBars.Eintragen(7433, "XmlImport", AddressOf XmlImportieren, mitKarte)
        CommandBars.Eintragen(0, "XmlMapProperties", Sub()
                                                         End Sub, Function() ActiveCell IsNot Nothing AndAlso ActiveCell.XPath.Value <> "")
    End Sub

    ''' <summary>The map of the active cell, else the workbook's first.</summary>
    Private Function Karte() As XmlMap
        Return If(ActiveCell.XPath.Map, ActiveWorkbook.XmlMaps(1))
    End Function

    ''' <summary>The built-in "Export XML": asks for the file and exports the map's data.</summary>
    Private Sub XmlExportieren()
        Dim datei = GetSaveAsFilename(Karte().Name & ".xml", "XML-Dateien,*.xml")
        If TypeOf datei Is String Then Karte().Export(CStr(datei), True)
    End Sub

    ''' <summary>The built-in "Import XML": asks for the file and imports it into the map.</summary>
    Private Sub XmlImportieren()
        Dim datei = GetOpenFilename("XML-Dateien,*.xml")
        If TypeOf datei Is String Then Karte().Import(CStr(datei), True)
    End Sub

    ''' <summary>The file chosen in an open dialog; False if it is cancelled.</summary>
    Public Function GetOpenFilename(Optional FileFilter As Object = Nothing, Optional FilterIndex As Object = Nothing, Optional Title As Object = Nothing,
                                    Optional ButtonText As Object = Nothing, Optional MultiSelect As Object = Nothing) As Object
        Using dialog As New OpenFileDialog() With {.Filter = Filter(FileFilter)}
            Return If(dialog.ShowDialog() = DialogResult.OK, CObj(dialog.FileName), False)
        End Using
    End Function

    ''' <summary>The file chosen in a save dialog; False if it is cancelled.</summary>
    Public Function GetSaveAsFilename(Optional InitialFilename As Object = Nothing, Optional FileFilter As Object = Nothing, Optional FilterIndex As Object = Nothing,
                                      Optional Title As Object = Nothing, Optional ButtonText As Object = Nothing) As Object
        Using dialog As New SaveFileDialog() With {.Filter = Filter(FileFilter), .FileName = If(TryCast(InitialFilename, String), "")}
            Return If(dialog.ShowDialog() = DialogResult.OK, CObj(dialog.FileName), False)
        End Using
    End Function

    ''' <summary>Excel's filter ("Text,*.txt,XML,*.xml") as a dialog's ("Text|*.txt|XML|*.xml").</summary>
    Private Shared Function Filter(text As Object) As String
        Return If(TypeOf text Is String, CStr(text).Replace(",", "|"), "Alle Dateien|*.*")
    End Function

    ''' <summary>The active cell: the first of the selection on the active sheet, else the sheet's A1.</summary>
    Public ReadOnly Property ActiveCell As Range
        Get
            If Auswahl IsNot Nothing AndAlso Auswahl.Worksheet Is ActiveSheet Then Return Auswahl.Cells(1, 1)
            Return ActiveSheet?.Range("A1")
        End Get
    End Property

    ''' <summary>A range of the active sheet, or of another sheet and workbook: "[Mappe.xlsx]Tabelle1!$A$1".</summary>
    Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
        Get
            Dim teile = Text.RegularExpressions.Regex.Match(CStr(Cell1), "^(?:(?:\[(?<mappe>[^\]]+)\])?'?(?<blatt>[^'!]+)'?!)?(?<adresse>.+)$")
            Dim mappe = If(teile.Groups("mappe").Success, Workbooks(teile.Groups("mappe").Value), ActiveWorkbook)
            Dim blatt = If(teile.Groups("blatt").Success, mappe.Worksheets(teile.Groups("blatt").Value), ActiveSheet)
            Return blatt.Range(teile.Groups("adresse").Value, Cell2)
        End Get
    End Property

    ''' <summary>The selected range; Range.Select sets it.</summary>
    Public ReadOnly Property Selection As Range
        Get
            Return Auswahl
        End Get
    End Property

    Friend Auswahl As Range

    Public ReadOnly Property ActiveWorkbook As Workbook
        Get
            Return Workbooks.Aktiv
        End Get
    End Property

    Public ReadOnly Property ActiveSheet As Worksheet
        Get
            Return If(ActiveWorkbook Is Nothing, Nothing, ActiveWorkbook.ActiveSheet)
        End Get
    End Property

    Public ReadOnly Property Worksheets As Sheets
        Get
            Return ActiveWorkbook.Worksheets
        End Get
    End Property

    Public ReadOnly Property Charts As Charts
        Get
            Return ActiveWorkbook.Charts
        End Get
    End Property

    ''' <summary>The ranges as one: its cells are those of each, counted in each (Excel keeps overlapping areas).</summary>
    Public Function Union(Arg1 As Range, Arg2 As Range) As Range
        Return New Range(Arg1.Worksheet, Arg1.Zeile1, Arg1.Spalte1, Arg1.Zeile2, Arg1.Spalte2) With {.Teile = {Arg1, Arg2}}
    End Function

    ''' <summary>The handle of the window.</summary>
    Public ReadOnly Property Hwnd As Integer
        Get
            Return Fenster.Handle.ToInt32()
        End Get
    End Property

    ''' <summary>The stand-in's window (not shown until Visible is set).</summary>
    Public ReadOnly Property Fenster As Tabellenfenster
        Get
            If _Fenster Is Nothing Then _Fenster = New Tabellenfenster(Me)
            Return _Fenster
        End Get
    End Property

    Public Property Visible As Boolean
        Get
            Return _Fenster IsNot Nothing AndAlso _Fenster.Visible
        End Get
        Set(value As Boolean)
            Fenster.Visible = value
            If value AndAlso Threading.Thread.CurrentThread.ManagedThreadId = 1 AndAlso Not Global.System.Windows.Forms.Application.MessageLoop AndAlso Not Bleibt Then
                ' Excel outlives the program that made it visible without a window loop of its own (a
                ' console program): when the program ends with the window open, the window stays.
                Bleibt = True
                AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                                    If Not _Fenster.IsDisposed AndAlso _Fenster.Visible Then Global.System.Windows.Forms.Application.Run(_Fenster)
                                                                End Sub
            End If
        End Set
    End Property

    Dim Bleibt As Boolean

    Public Sub Quit()
        If _Fenster IsNot Nothing AndAlso Not _Fenster.IsDisposed Then _Fenster.Close()
    End Sub
End Class

Public Class ErrorCheckingOptions
    Public Property NumberAsText As Boolean = True
End Class

Public Enum XlReferenceStyle
    xlA1 = 1
    xlR1C1 = -4150
End Enum

Public Enum XlXmlExportResult
    xlXmlExportSuccess = 0
    xlXmlExportValidationFailed = 1
End Enum

Public Enum XlRangeValueDataType
    xlRangeValueDefault = 10
    xlRangeValueXMLSpreadsheet = 11
    xlRangeValueMSPersistXML = 12
End Enum

Public Enum XlFileFormat
    xlXMLSpreadsheet = 46
    xlOpenXMLWorkbook = 51
End Enum

Public Enum XlXmlLoadOption
    xlXmlLoadPromptUser = 0
    xlXmlLoadOpenXml = 1
    xlXmlLoadImportToList = 2
    xlXmlLoadMapXml = 3
End Enum

Public Enum XlXmlImportResult
    xlXmlImportSuccess = 0
    xlXmlImportElementsTruncated = 1
    xlXmlImportValidationFailed = 2
End Enum
