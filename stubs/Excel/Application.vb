' Stand-in for Microsoft.Office.Interop.Excel (Excel's object model): the application with its
' workbooks, held by NPOI, and one plain window for the active sheet (Tabellenfenster).
Imports System.Runtime.InteropServices

<ProgId("Excel.Application")>
Public Class Application

    Public ReadOnly Property Workbooks As New Workbooks(Me)
    Public Property DisplayAlerts As Boolean = True
    Public ReadOnly Property ErrorCheckingOptions As New ErrorCheckingOptions()
    Public ReadOnly Property CommandBars As New Microsoft.Office.Core.CommandBars()
    Private _Fenster As Tabellenfenster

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
        End Set
    End Property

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
