' At startup, loads the Employees rows through a table adapter into one DataTable, wraps that
' table in a BindingSource and binds the Value2 of four named ranges to its columns. The ranges
' then show the current row. The buttons move the current position or write changes back. The
' click handlers depend on Startup having assigned Bs, DaEmp and TaEmp first.
Imports Excel = Microsoft.Office.Interop.Excel

Public NotInheritable Class Tabelle1
    Dim Bs As BindingSource
    Dim DaEmp As NwDsTableAdapters.EmployeesTableAdapter
    ''' <summary>
    ''' The same table serves as the binding data and as the argument to Update, so row changes made
    ''' through the bindings are the ones sent back.
    ''' </summary>
    Dim TaEmp As DataTable

    Private Sub Tabelle1_Startup(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Startup
        ' datengebunden Bs erzeugen
        Bs = New BindingSource
        ' Instanz der Adapterklasse erzeugen
        DaEmp = New NwDsTableAdapters.EmployeesTableAdapter
        ' Daten abrufen
        TaEmp = DaEmp.GetData
        ' Bindingsource datengebunden an das TA 
        Bs.DataSource = TaEmp
        ' Inhalte der Felder an die benannten Bereiche binden
        Vorname.DataBindings.Add("Value2", Bs, "FirstName", False)
        Nachname.DataBindings.Add("Value2", Bs, "LastName", False)
        GebDatum.DataBindings.Add("Value2", Bs, "BirthDate", False)
        ' Only City is bound with formatting enabled; the other three ranges take raw values.
        Stadt.DataBindings.Add("Value2", Bs, "City", True)
    End Sub

    Private Sub Tabelle1_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown

    End Sub

    Private Sub bnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnNext.Click
        ' Moving the position updates every bound range to the new current row; at the last row
        ' the position does not change.
        Bs.MoveNext()
    End Sub

    Private Sub bnMovePrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnMovePrev.Click
        Bs.MovePrevious()
    End Sub

    Private Sub bnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnUpdate.Click
        Dim UpdateCount As Integer
        ' Update returns the number of rows it wrote back, as shown in the message.
        UpdateCount = DaEmp.Update(TaEmp)
        MessageBox.Show(UpdateCount & " Datensätze aktualisiert.")
    End Sub

End Class
