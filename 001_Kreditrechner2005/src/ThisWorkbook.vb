Option Explicit On

Partial Public NotInheritable Class ThisWorkbook

Inherits Microsoft.Office.Tools.Excel.Workbook

    Private Sub ThisWorkbook_Startup(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Startup
        ' Tabelle1_Startup looks the calculator up in the pane by its name "Kreditrechner".
        Me.ActionsPane.Controls.Add(New Kreditrechner)
    End Sub

    Private Sub ThisWorkbook_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown

    End Sub

End Class
