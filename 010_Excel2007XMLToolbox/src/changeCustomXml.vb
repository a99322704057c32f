''' <summary>
''' Lets the user view and edit the child elements of the active workbook's custom XML parts. Load
''' lists each part's namespace URI and selects the last one, which makes the combo handler list the
''' XPath of every element child of that part. Selecting an XPath puts the node's XML in the text
''' box, and the Change button writes the edited text back. The fields custom and nd carry the
''' chosen part and node between handlers, and activeWorkbook must be set before the form loads.
''' </summary>
Public Class changeCustomXml
    Private mActiveWorkbook As Microsoft.Office.Interop.Excel.Workbook
    Private custom As Microsoft.Office.Core.CustomXMLPart
    Private nd As Microsoft.Office.Core.CustomXMLNode

    Public WriteOnly Property activeWorkbook() As Microsoft.Office.Interop.Excel.Workbook
        Set(ByVal value As Microsoft.Office.Interop.Excel.Workbook)
            mActiveWorkbook = value
        End Set
    End Property

    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        Try
            If nd.NamespaceURI = "http://schemas.openxmlformats.org/officeDocument/2006/extended-properties" _
          Or nd.NamespaceURI = "http://schemas.openxmlformats.org/package/2006/metadata/core-properties" _
          Or nd.NamespaceURI = "http://purl.org/dc/elements/1.1/" _
          Or nd.NamespaceURI = "http://schemas.microsoft.com/office/2006/coverPageProps" Then
                Dim docProps As New Xml.XmlDocument
                ' Clearing the resolver stops LoadXml from fetching external DTDs or entities
                ' named in the pasted text.
                docProps.XmlResolver = Nothing
                docProps.LoadXml(txtXML.Text)
                ' For these property namespaces the markup is dropped and only the combined text
                ' content is stored. For example, "<a>x<b>y</b></a>" becomes "xy".
                nd.Text = docProps.InnerText

            Else
                ' The sibling is taken before the call because nd no longer stands for the
                ' inserted node afterwards.
                Dim prev As Microsoft.Office.Core.CustomXMLNode = nd.PreviousSibling
                custom.DocumentElement.ReplaceChildSubtree(txtXML.Text, nd)
                ' The old node is replaced, so the new one is found by its position and its listed
                ' XPath is updated before its XML is shown.
                If prev Is Nothing Then
                    nd = custom.DocumentElement.FirstChild
                Else
                    nd = prev.NextSibling
                End If
                ListBox1.Items(ListBox1.SelectedIndex) = nd.XPath
            End If
            txtXML.Text = nd.XML
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub changeCustomXml_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ComboBox1.Items.Clear()

            ' This loop variable hides the field of the same name, so the field is not set here.
            For Each custom As Microsoft.Office.Core.CustomXMLPart In mActiveWorkbook.CustomXMLParts
                ComboBox1.Items.Add(custom.NamespaceURI)
            Next

            If ComboBox1.Items.Count > 0 Then
                ' Setting the index raises ComboBox1_SelectedIndexChanged, which fills the list.
                ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            ' CustomXMLParts counts from 1, so combo index 0 maps to Item(1).
            custom = mActiveWorkbook.CustomXMLParts.Item(ComboBox1.SelectedIndex + 1)
            ' Me is needed because the local nd below hides the field.
            Me.nd = Nothing
            ListBox1.Items.Clear()
            Dim nd As Microsoft.Office.Core.CustomXMLNode

            For Each nd In custom.DocumentElement.ChildNodes
                ' Text, comment and other non-element children are not listed.
                If nd.NodeType = Microsoft.Office.Core.MsoCustomXMLNodeType.msoCustomXMLNodeElement Then
                    ListBox1.Items.Add(nd.XPath)
                End If
            Next

            If ListBox1.Items.Count > 0 Then
                ListBox1.SelectedIndex = 0
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Clearing the list raises this event with no selection, so nothing is looked up.
        If ListBox1.SelectedItem Is Nothing Then Exit Sub
        nd = custom.DocumentElement.SelectSingleNode(ListBox1.SelectedItem.ToString)
        txtXML.Text = nd.XML

    End Sub
End Class
