Public Class ThisAddIn

    ''' <summary>
    ''' Shows the SharePoint explorer in a task pane of Excel's window.
    ''' </summary>
    Private Sub ThisAddIn_Startup(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Startup
        Me.CustomTaskPanes.Add(New SPExplorer(), "SharePoint-Explorer").Visible = True
    End Sub

End Class
