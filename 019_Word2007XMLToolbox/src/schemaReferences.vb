Imports Word = Microsoft.Office.Interop.Word

''' <summary>
''' Lists the schemas attached to the document; btnReload, which the caller shows, loads the selected
''' one again.
''' </summary>
Public Class schemaReferences

    ''' <summary>
    ''' Holds the document that the caller sets through activeDocument before showing the form; Load
    ''' and both handlers use it without a null check.
    ''' </summary>
    Dim mActiveDocument As Word.Document

    ''' <summary>
    ''' Write-only, so the caller can hand the document in but cannot read it back through the form.
    ''' </summary>
    Public WriteOnly Property activeDocument() As Word.Document
        Set(ByVal value As Word.Document)
            mActiveDocument = value
        End Set
    End Property

    ''' <summary>
    ''' The list is cleared and refilled on every load, so it mirrors the document's schema
    ''' references in their collection order.
    ''' </summary>
    Private Sub schemaReferences_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListBox1.Items.Clear()
        ' Only the namespace URI is listed, so a list position is the sole link back to its
        ' reference, one index higher in the collection.
        For Each schemaRef As Word.XMLSchemaReference In mActiveDocument.XMLSchemaReferences
            ListBox1.Items.Add(schemaRef.NamespaceURI)
        Next
        ' Selecting the first entry raises SelectedIndexChanged, which fills lblLocation; with no
        ' schemas the label keeps its designer text.
        If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = 0
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Word collections count from 1 and the list from 0, so list entry 0 reads schema
        ' reference 1.
        lblLocation.Text = mActiveDocument.XMLSchemaReferences(ListBox1.SelectedIndex + 1).Location
    End Sub

    Private Sub btnReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReload.Click
        ' With nothing selected no reload is tried, yet the form still closes below.
        If ListBox1.SelectedIndex > -1 Then
            Try
                ' A failed reload is reported in a message box, and the form then closes just the
                ' same.
                mActiveDocument.XMLSchemaReferences(ListBox1.SelectedIndex + 1).Reload()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
        Close()
    End Sub

End Class
