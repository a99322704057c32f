''' <summary>
''' Inserts the XML typed into the box at the selection of the active document.
''' </summary>
Public Class insertXml

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        Try
            Globals.ThisAddIn.Application.Selection.Range.InsertXML(txtXml.Text)
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
