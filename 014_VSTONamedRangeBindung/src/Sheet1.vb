Imports VSTONamedRangeBindung.NwDsTableAdapters
Imports System.Data.SqlClient
Imports System.IO.Stream

Public Class Sheet1

    Private Sub Sheet1_Startup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Startup
        ' Wenn Sie Code initialisieren möchten, der direkt nach dem Start ausgeführt werden soll, platzieren Sie ihn nach diesem Kommentar.
        ' Die folgende Zeile von Code stellt einen Dummyaufruf für den Blattname dar.
        Me.Name = Me.Name     'This line of code creates a 'dummy' invocation of Sheet1's Name.  Place any code to be executed on sheet initialization following this comment
        ' Application-wide setting: it turns off Excel's number-as-text check for every open
        ' workbook.
        Me.Application.ErrorCheckingOptions.NumberAsText = False


    End Sub

    Private Sub Sheet1_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shutdown
        ' Wenn Sie Code ausführen möchten, der ausgeführt wird, wenn dieses Arbeitsblatt geschlossen wird, nehmen Sie ihn in diesem Ereignishandler vor.
    End Sub

    Public taEmpl As New NwDsTableAdapters.EmployeesTableAdapter()
    Public Sub ImportOrders()
        ' This local hides the field of the same name; only the local is filled and disposed.
        Dim taEmpl As New NwDsTableAdapters.EmployeesTableAdapter()

        Dim dt As NwDs.EmployeesDataTable = taEmpl.GetData()

        taEmpl.Dispose()
        taEmpl = Nothing

        'Daten ausfüllen'
        Dim rw As NwDs.EmployeesRow
        Dim intRow As Integer = 0
        Dim intCell As Integer = 0
        For Each rw In dt.Rows
            ' Employee n goes to row n.
            intRow = intRow + 1
            intCell = 0
            Me.Range("A" & intRow).Value = rw.LastName()
            Me.Range("B" & intRow).Value = rw.FirstName()
        Next


        ' Runs after the loop, so these values go in the row after the last employee.
        Me.Range("A" & (intRow + 1)).Value = "Max"
        Me.Range("B" & (intRow + 1)).Value = "Mustermann"

    End Sub
End Class
