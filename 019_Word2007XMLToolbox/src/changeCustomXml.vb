''' <summary>
''' A form that lets the user pick one custom XML part of a Word document, pick one of its top-level
''' element children, edit that element's XML in txtXML and write it back into the part. The
''' activeDocument property must be set before the form loads, because loading fills ComboBox1 with
''' each part's namespace URI from that document. Choosing a part stores it in custom and fills
''' ListBox1 with the XPath of each element child of the part's root. Choosing an XPath stores that
''' node in nd and shows its XML, which btnChange then writes back and closes the form.
''' </summary>
Public Class changeCustomXml

    Private mActivedocument As Microsoft.Office.Interop.Word.Document
    Public WriteOnly Property activeDocument() As Microsoft.Office.Interop.Word.Document
        Set(ByVal value As Microsoft.Office.Interop.Word.Document)
            mActivedocument = value
        End Set
    End Property

    Dim custom As Microsoft.Office.Core.CustomXMLPart
    Dim nd As Microsoft.Office.Core.CustomXMLNode

    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        Try
            ' For these four namespaces the edited XML is parsed and only its concatenated text
            ' content is assigned to the node; for any other namespace the whole subtree is
            ' replaced. If no node is selected, nd is Nothing, and the resulting exception is
            ' shown in the message box.
            If nd.NamespaceURI = "http://schemas.openxmlformats.org/officeDocument/2006/extended-properties" Or _
                nd.NamespaceURI = "http://schemas.openxmlformats.org/package/2006/metadata/core-properties" Or _
                nd.NamespaceURI = "http://purl.org/dc/elements/1.1/" Or _
                nd.NamespaceURI = "http://schemas.microsoft.com/office/2006/coverPageProps" Then
                Dim doc = New System.Xml.XmlDocument
                doc.LoadXml(txtXML.Text)
                nd.Text = doc.InnerText
            Else
                custom.DocumentElement.ReplaceChildSubtree(txtXML.Text, nd)
            End If

            txtXML.Text = nd.XML
            Me.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub changeCustomXml_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.ComboBox1.Items.Clear()
            For Each item As Microsoft.Office.Core.CustomXMLPart In mActivedocument.CustomXMLParts
                Me.ComboBox1.Items.Add(item.NamespaceURI)
            Next
            If Me.ComboBox1.Items.Count > 0 Then Me.ComboBox1.SelectedIndex = 0

        Catch ex As Exception
        End Try

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            ' CustomXMLParts is indexed from 1 while SelectedIndex starts at 0, so the first combo
            ' entry maps to part 1.
            custom = mActivedocument.CustomXMLParts(Me.ComboBox1.SelectedIndex + 1)
            ' Dropping the previous node keeps an element of the previously chosen part from being
            ' edited.
            nd = Nothing

            Me.ListBox1.Items.Clear()
            For Each item As Microsoft.Office.Core.CustomXMLNode In custom.DocumentElement.ChildNodes
                If item.NodeType = Microsoft.Office.Core.MsoCustomXMLNodeType.msoCustomXMLNodeElement Then
                    Me.ListBox1.Items.Add(item.XPath)
                End If
            Next
            If Me.ListBox1.Items.Count > 0 Then Me.ListBox1.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Clearing ListBox1 raises this event with no selection, so the lookup is skipped then.
        If Me.ListBox1.SelectedItem Is Nothing Then Exit Sub
        nd = custom.DocumentElement.SelectSingleNode(Me.ListBox1.SelectedItem.ToString)
        txtXML.Text = nd.XML
    End Sub
End Class
