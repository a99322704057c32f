' A form that lists the document's custom XML parts by namespace URI and shows one of them in a
' web browser. Load fills the combo box and selects the last entry, which raises
' SelectedIndexChanged. That handler writes the part's XML to fileToOpen and navigates the browser
' to that file. Combo index i stands for part i+1, because the parts collection is 1-based, and
' removal deletes the part and its list entry together to keep that match.
Imports Microsoft.Office.Core
Imports Word = Microsoft.Office.Interop.Word

''' <summary>
''' Shows the custom XML parts of the document, one at a time, through the file fileToOpen.
''' </summary>
Public Class showCustomXml

    Dim mActiveDocument As Word.Document

    Public WriteOnly Property activeDocument() As Word.Document
        Set(ByVal value As Word.Document)
            mActiveDocument = value
        End Set
    End Property

    Public Property fileToOpen As String

    Private Sub showCustomXml_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.Items.Clear()
        ' Both activeDocument and fileToOpen must be set before the form loads, because Load and
        ' the selection handler read them.
        For Each customXml As CustomXMLPart In mActiveDocument.CustomXMLParts
            ComboBox1.Items.Add(customXml.NamespaceURI)
        Next
        ' With no parts the index stays -1, nothing is shown, and the remove button does nothing.
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' When the selection is cleared, as after a removal, the index -1 asks for part 0; the
        ' failure is caught and the browser is left as it is.
        Try
            ' XML als Datei speichern wegen web.browser
            IO.File.WriteAllText(fileToOpen, mActiveDocument.CustomXMLParts(ComboBox1.SelectedIndex + 1).XML)
            WebBrowser1.Navigate(fileToOpen)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If ComboBox1.SelectedIndex > -1 Then
            Try
                ' The part is deleted before the list entry, so the index still points at the
                ' part; for example, index 2 deletes part 3.
                mActiveDocument.CustomXMLParts(ComboBox1.SelectedIndex + 1).Delete()
                ComboBox1.Items.RemoveAt(ComboBox1.SelectedIndex)
                ' leere seite laden
                WebBrowser1.Navigate("about:blank")
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

End Class
