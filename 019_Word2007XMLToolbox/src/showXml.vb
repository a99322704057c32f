''' <summary>
''' Shows the XML file fileToOpen in the browser; the callers write it first.
''' </summary>
Public Class showXml

    Public Property fileToOpen As String

    Private Sub showXml_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WebBrowser1.Navigate(fileToOpen)
    End Sub

End Class
