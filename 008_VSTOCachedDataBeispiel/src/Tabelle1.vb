' On worksheet startup, makes sure the cached DataSet DsBuecher holds data, building a two-row
' book table when it is missing from the cache or null. It then binds that table to the list
' object and also writes it as plain cells starting at A10.
Imports System.Windows.Forms

Partial Public Class Tabelle1

    Private Sub Tabelle1_Startup(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Startup
        If Not Me.IsCached("DsBuecher") Then
            MessageBox.Show("DsBuecher ist nicht im Cache.", My.Application.Info.Title)
            DsBuecher = InitDs()
        End If

        ' Covers a cached entry that exists but holds no DataSet, so the Tables lookups below
        ' never dereference Nothing.
        If (DsBuecher Is Nothing) Then
            DsBuecher = InitDs()
        End If

        Me.List1.AutoSetDataBoundColumnHeaders = True
        Me.List1.DataSource = DsBuecher.Tables("Buecher")
        Me.List1.ShowAutoFilter = False
        Me.List1.ShowTotals = False

        DisplayTable(DsBuecher.Tables("Buecher"), Range("A10"))

    End Sub

    Private Sub Tabelle1_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown

    End Sub

    ''' <summary>
    ''' Writes the column names in the first row at R, then one row per data row beneath it; the two
    ''' books fill A10:C12 when R is A10.
    ''' </summary>
    Public Sub DisplayTable(ByVal Ta As DataTable, ByVal R As Microsoft.Office.Interop.Excel.Range)
        Dim Row As Integer = 0

        'Spaltennamen
        For i As Integer = 0 To Ta.Columns.Count - 1
            R.Offset(Row, i).Value = Ta.Columns(i).ColumnName
        Next

        Row += 1

        'Werte
        For Each datarow In Ta.Rows
            For i As Integer = 0 To Ta.Columns.Count - 1
                R.Offset(Row, i).Value = datarow.Item(i)
            Next
            Row += 1
        Next
    End Sub

    Public Function InitDs() As DataSet
        Dim Ds As New DataSet("Testdaten")

        Dim Tb As New DataTable("Buecher")
        Tb.Columns.Add("BuchNr", GetType(Integer))
        Tb.Columns.Add("Titel", GetType(String))
        Tb.Columns.Add("Autor", GetType(String))

        Dim r1, r2 As DataRow
        r1 = Tb.NewRow
        ' The ItemArray order must match the column order added above: BuchNr, Titel, Autor.
        r1.ItemArray = New Object() {1000, "Alles über VSTO", "Mustermann"}
        Tb.Rows.Add(r1)

        r2 = Tb.NewRow
        r2.ItemArray = New Object() {1001, "XML gekonnt und clever", "Dr. Schmidt"}
        Tb.Rows.Add(r2)

        ' Startup looks the table up as "Buecher", so it must be added under that name.
        Ds.Tables.Add(Tb)

        Return Ds
    End Function

End Class
