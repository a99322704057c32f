' Shows the XML map name, namespace, repeating flag and XPath of a caller-supplied cell, and
' copies its XPath or XML Spreadsheet value to the clipboard; activeCell must be set before the
' form activates.
Imports Microsoft.Office.Interop

Public Class rangeProps
    Private mActiveCell As Excel.Range
    Public Property activeCell() As Excel.Range
        Get
            Return mActiveCell
        End Get
        Set(ByVal value As Excel.Range)
            mActiveCell = value
        End Set
    End Property

    Private Sub rangeProps_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The address is read outside the Try, so a missing cell fails here.
        lblActiveCell.Text = mActiveCell.Address(, , Excel.XlReferenceStyle.xlA1, True)
        ' Clearing first means a failed lookup below leaves blanks, not earlier values; labels set
        ' before the failure keep their new text.
        lblMap.Text = ""
        lblNamespace.Text = ""
        lblRepeating.Text = ""
        lblXPath.Text = ""
        Try
            Dim xmlMap As Excel.XmlMap = mActiveCell.XPath.Map
            lblMap.Text = xmlMap.Name
            lblNamespace.Text = xmlMap.RootElementNamespace.Uri
            lblRepeating.Text = mActiveCell.XPath.Repeating.ToString
            lblXPath.Text = mActiveCell.XPath.Value
        Catch ex As Exception
            ' do nothing
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Clipboard.SetText(mActiveCell.XPath.Value)
        Catch ex As Exception
            ' On failure the clipboard is emptied rather than left holding older content.
            Clipboard.Clear()
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' This value type returns the range contents as XML Spreadsheet markup.
            Clipboard.SetText(mActiveCell.Value(Excel.XlRangeValueDataType.xlRangeValueXMLSpreadsheet).ToString)
        Catch ex As Exception
            Clipboard.Clear()
        End Try

    End Sub
End Class
