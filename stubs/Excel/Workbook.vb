' Stand-in for Microsoft.Office.Interop.Excel: workbooks, their sheets and names, held by NPOI.
Imports System.IO
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports NPOI.XSSF.UserModel
Imports NPOI.OpenXml4Net.OPC

Public Class Workbooks
    Implements IEnumerable

    ReadOnly App As Application
    ReadOnly Liste As New List(Of Workbook)
    Friend Aktiv As Workbook

    Friend Sub New(app As Application)
        Me.App = app
    End Sub

    ''' <summary>A new workbook with the sheets Tabelle1 to Tabelle3.</summary>
    Public Function Add(Optional Template As Object = Nothing) As Workbook
        Dim npoi As New XSSFWorkbook()
        For i = 1 To 3
            npoi.CreateSheet("Tabelle" & i)
        Next
        Return Aufnehmen(New Workbook(App, npoi, Nothing))
    End Function

    Public Function Open(Filename As String) As Workbook
        Dim voll = Path.GetFullPath(Filename)
        Return Aufnehmen(New Workbook(App, New XSSFWorkbook(New MemoryStream(File.ReadAllBytes(voll))), voll))
    End Function

    Private Function Aufnehmen(mappe As Workbook) As Workbook
        Liste.Add(mappe)
        Aktiv = mappe
        Return mappe
    End Function

    Default Public ReadOnly Property Item(Index As Object) As Workbook
        Get
            If TypeOf Index Is String Then Return Liste.First(Function(m) m.Name.Equals(CStr(Index), StringComparison.OrdinalIgnoreCase))
            Return Liste(CInt(Index) - 1)
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return Liste.Count
        End Get
    End Property

    Friend Sub Entfernen(mappe As Workbook)
        Liste.Remove(mappe)
        If Aktiv Is mappe Then Aktiv = Liste.LastOrDefault()
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.GetEnumerator()
    End Function
End Class

Public Class Workbook

    Public ReadOnly Property Application As Application
    Friend ReadOnly Mappe As XSSFWorkbook
    Friend ReadOnly Rechner As IFormulaEvaluator
    Private Datei As String
    Private ReadOnly Blaetter As New Dictionary(Of ISheet, Worksheet)
    Friend AktivesBlatt As Worksheet

    ''' <summary>Raised before the workbook is saved; Cancel stops the save.</summary>
    Public Event BeforeSave(SaveAsUI As Boolean, ByRef Cancel As Boolean)

    ''' <summary>The stand-in's own store for the VSTO data cache, saved as a part of the package.</summary>
    Public Property DatenCache As String

    Private Shared ReadOnly CacheTeil As PackagePartName = PackagingUriHelper.CreatePartName("/customXml/vstoDataCache.xml")

    Friend Sub New(app As Application, mappe As XSSFWorkbook, datei As String)
        Me.Application = app
        Me.Mappe = mappe
        Me.Datei = datei
        Rechner = mappe.GetCreationHelper().CreateFormulaEvaluator()
        If mappe.Package.ContainPart(CacheTeil) Then
            Using leser As New StreamReader(mappe.Package.GetPart(CacheTeil).GetInputStream())
                DatenCache = leser.ReadToEnd()
            End Using
        End If
        AktivesBlatt = Blatt(mappe.GetSheetAt(mappe.ActiveSheetIndex))
        Neuberechnen()
    End Sub

    Friend Function Blatt(sheet As ISheet) As Worksheet
        Dim ws As Worksheet = Nothing
        If Not Blaetter.TryGetValue(sheet, ws) Then
            ws = New Worksheet(Me, sheet)
            Blaetter(sheet) = ws
        End If
        Return ws
    End Function

    Friend Sub Neuberechnen()
        Rechner.ClearAllCachedResultValues()
        Rechner.EvaluateAll()
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return If(Datei Is Nothing, "Mappe1", Global.System.IO.Path.GetFileName(Datei))
        End Get
    End Property

    Public ReadOnly Property FullName As String
        Get
            Return If(Datei, Name)
        End Get
    End Property

    ''' <summary>The workbook's folder; empty while it has not been saved.</summary>
    Public ReadOnly Property Path As String
        Get
            Return If(Datei Is Nothing, "", Global.System.IO.Path.GetDirectoryName(Datei))
        End Get
    End Property

    Public ReadOnly Property Worksheets As New Sheets(Me)

    Public ReadOnly Property Sheets As Sheets
        Get
            Return Worksheets
        End Get
    End Property

    Public ReadOnly Property ActiveSheet As Worksheet
        Get
            Return AktivesBlatt
        End Get
    End Property

    Public ReadOnly Property Names As New Names(Me)

    Public ReadOnly Property XmlMaps As New XmlMaps(Me)

    Public Sub Save()
        If Datei Is Nothing Then Throw New InvalidOperationException("The workbook has no file name yet: use SaveAs.")
        SaveAs(Datei)
    End Sub

    Public Sub SaveAs(Filename As Object)
        Dim abbrechen = False
        RaiseEvent BeforeSave(False, abbrechen)
        If abbrechen Then Return
        If Mappe.Package.ContainPart(CacheTeil) Then Mappe.Package.RemovePart(CacheTeil)
        If Not String.IsNullOrEmpty(DatenCache) Then
            Dim teil = Mappe.Package.CreatePart(CacheTeil, "application/xml")
            Using schreiber As New StreamWriter(teil.GetOutputStream())
                schreiber.Write(DatenCache)
            End Using
        End If
        Datei = Global.System.IO.Path.GetFullPath(CStr(Filename))
        Dim puffer As New MemoryStream()
        Mappe.Write(puffer, True)
        File.WriteAllBytes(Datei, puffer.ToArray())
    End Sub

    Public Sub Close(Optional SaveChanges As Object = Nothing)
        If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then Save()
        Application.Workbooks.Entfernen(Me)
    End Sub
End Class

Public Class Sheets
    Implements IEnumerable

    ReadOnly Mappe As Workbook

    Friend Sub New(mappe As Workbook)
        Me.Mappe = mappe
    End Sub

    Default Public ReadOnly Property Item(Index As Object) As Worksheet
        Get
            Dim sheet = If(TypeOf Index Is String, Mappe.Mappe.GetSheet(CStr(Index)), Mappe.Mappe.GetSheetAt(CInt(Index) - 1))
            If sheet Is Nothing Then Throw New ArgumentException("No sheet " & CStr(Index))
            Return Mappe.Blatt(sheet)
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return Mappe.Mappe.NumberOfSheets
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Enumerable.Range(1, Count).Select(Function(i) Item(i)).GetEnumerator()
    End Function
End Class

Public Class Names
    ReadOnly Mappe As Workbook

    Friend Sub New(mappe As Workbook)
        Me.Mappe = mappe
    End Sub

    Default Public ReadOnly Property Item(Index As Object) As Name
        Get
            Dim n = If(TypeOf Index Is String, Mappe.Mappe.GetName(CStr(Index)), Mappe.Mappe.GetNameAt(CInt(Index) - 1))
            If n Is Nothing Then Throw New ArgumentException("No name " & CStr(Index))
            Return New Name(Mappe, n)
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return Mappe.Mappe.NumberOfNames
        End Get
    End Property
End Class

Public Class Name
    ReadOnly Mappe As Workbook
    ReadOnly Eintrag As IName

    Friend Sub New(mappe As Workbook, eintrag As IName)
        Me.Mappe = mappe
        Me.Eintrag = eintrag
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return Eintrag.NameName
        End Get
    End Property

    Public ReadOnly Property RefersTo As String
        Get
            Return "=" & Eintrag.RefersToFormula
        End Get
    End Property

    Public ReadOnly Property RefersToRange As Range
        Get
            Dim bereich As New AreaReference(Eintrag.RefersToFormula, Mappe.Mappe.SpreadsheetVersion)
            Dim blatt = Mappe.Blatt(Mappe.Mappe.GetSheet(bereich.FirstCell.SheetName))
            Return New Range(blatt, bereich.FirstCell.Row, bereich.FirstCell.Col, bereich.LastCell.Row, bereich.LastCell.Col)
        End Get
    End Property
End Class
