' A Windows Forms dialog that shows and edits the XML element nodes of a Word document. On load it
' picks the XML node around the current selection, or else the document's first XML node. It then
' selects that node's range in Word and fills labels, text boxes and an attribute grid from it.
' The navigation buttons replace the shared current node with its parent, first child or a
' sibling, then reselect and redisplay it. The apply buttons write placeholder text, a custom
' validation error or attribute values back to that node. activeDocument must be set before the
' form loads.
Imports Microsoft.Office.Interop.Word
Imports Word = Microsoft.Office.Interop.Word

Public Class nodeProperties
    Private mActiveDocument As Word.Document
    ''' <summary>
    ''' The node being shown; every handler reads it and the navigation handlers replace it.
    ''' </summary>
    Private ndActual As Word.XMLNode

    Public WriteOnly Property activeDocument() As Word.Document
        Set(ByVal value As Word.Document)
            mActiveDocument = value
        End Set
    End Property

    Private Sub nodeProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' XMLParentNode is the innermost XML element containing the selection, or Nothing when
            ' the selection lies outside every element.
            ndActual = mActiveDocument.Application.Selection.Range.XMLParentNode

            If Not ndActual Is Nothing Then
                ndActual.Range.Select()
                Call actualizeInfos(ndActual)
            Else
                ' XMLNodes is a 1-based collection, so index 1 is the document's first XML node;
                ' any exception in this handler is shown in a message box.
                ndActual = mActiveDocument.XMLNodes(1)

                If Not ndActual Is Nothing Then
                    ndActual.Range.Select()
                    Call actualizeInfos(ndActual)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Every field is read from ndActual rather than nd; each caller passes ndActual, so the two
    ''' refer to the same node.
    ''' </summary>
    Private Sub actualizeInfos(ByVal nd As Word.XMLNode)
        Me.lblBaseName.Text = ndActual.BaseName
        Me.lblNamespaceURI.Text = ndActual.NamespaceURI
        Me.lblText.Text = ndActual.Text

        ' Only the Custom and OK statuses get a spelled-out name; every other status shows its
        ' ToString result.
        Select Case ndActual.ValidationStatus
            Case WdXMLValidationStatus.wdXMLValidationStatusCustom
                Me.lblValidationStatus.Text = "wdXMLValidationStatusCustom"
            Case WdXMLValidationStatus.wdXMLValidationStatusOK
                Me.lblValidationStatus.Text = "wdXMLValidationStatusOK"
            Case Else
                Me.lblValidationStatus.Text = ndActual.ValidationStatus.ToString()
        End Select

        ' A level not matched below leaves the label with whatever text it already had.
        Select Case ndActual.Level
            Case WdXMLNodeLevel.wdXMLNodeLevelCell
                lblLevel.Text = "wdXMLNodeLevelCell"
            Case WdXMLNodeLevel.wdXMLNodeLevelInline
                lblLevel.Text = "wdXMLNodeLevelInline"
            Case WdXMLNodeLevel.wdXMLNodeLevelParagraph
                lblLevel.Text = "wdXMLNodeLevelParagraph"
            Case WdXMLNodeLevel.wdXMLNodeLevelRow
                lblLevel.Text = "wdXMLNodeLevelRow"
        End Select

        Dim mXpath As String = ""
        Dim ndTemp As Word.XMLNode
        ' Prepends each ancestor's base name up to the root, so an item under order under root
        ' gives "/root/order/item"; it has no positional indexes or namespace prefixes.
        mXpath = "/" & ndActual.BaseName
        ndTemp = ndActual.ParentNode
        Do While Not ndTemp Is Nothing
            mXpath = "/" & ndTemp.BaseName & mXpath
            ndTemp = ndTemp.ParentNode
        Loop

        lblXPath.Text = mXpath

        txtPlaceholderText.Text = ndActual.PlaceholderText

        txtValidationErrorText.Text = ndActual.ValidationErrorText

        ' Clearing first keeps attributes of the previously shown node out of the grid.
        DataGridView1.Rows.Clear()

        Dim ndA As Word.XMLNode
        Dim mIndex As Integer = 0
        For Each ndA In ndActual.Attributes
            ' Rows.Add returns the new row's index, so grid row i holds attribute i + 1, the
            ' pairing btnApplyAttributes relies on.
            mIndex = DataGridView1.Rows.Add()
            DataGridView1.Rows.Item(mIndex).Cells(colAttribute.Name).Value = ndA.BaseName
            DataGridView1.Rows.Item(mIndex).Cells(colValue.Name).Value = ndA.NodeValue
        Next

    End Sub

    Private Sub btnParentNode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParentNode.Click
        If Not ndActual Is Nothing Then
            Try
                ndActual = ndActual.ParentNode

                ' At the root ParentNode is Nothing, so the display falls back to the document's
                ' first node; errors here are ignored.
                If ndActual Is Nothing Then
                    ndActual = mActiveDocument.XMLNodes(1)
                End If

                If Not ndActual Is Nothing Then
                    ndActual.Range.Select()
                    Call actualizeInfos(ndActual)
                End If
            Catch ex As Exception
                'nothing to do

            End Try
        End If
    End Sub

    Private Sub btnCildNode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCildNode.Click
        If Not ndActual Is Nothing Then
            ' With no children the node stays the same and is only reselected and refreshed.
            If ndActual.ChildNodes.Count > 0 Then
                ndActual = ndActual.ChildNodes(1)
            End If

            ndActual.Range.Select()
            Call actualizeInfos(ndActual)

        End If
    End Sub

    Private Sub btnNextNode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextNode.Click
        If Not ndActual Is Nothing Then
            If Not ndActual.NextSibling Is Nothing Then
                ndActual = ndActual.NextSibling
                ndActual.Range.Select()
                Call actualizeInfos(ndActual)

            End If
        End If

    End Sub

    Private Sub btnPreviousNode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviousNode.Click
        If Not ndActual Is Nothing Then
            If Not ndActual.PreviousSibling Is Nothing Then
                ndActual = ndActual.PreviousSibling
                ndActual.Range.Select()
                Call actualizeInfos(ndActual)

            End If
        End If
    End Sub

    Private Sub btnApplyPlaceholderText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyPlaceholderText.Click
        If Not ndActual Is Nothing Then
            ndActual.PlaceholderText = txtPlaceholderText.Text
        End If
    End Sub

    Private Sub btnApplyValdationErrortext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyValdationErrortext.Click
        If Not ndActual Is Nothing Then
            ' Gives the node a custom validation status with the typed text as its error message.
            ndActual.SetValidationError(WdXMLValidationStatus.wdXMLValidationStatusCustom, txtValidationErrorText.Text.ToString, True)
        End If
    End Sub

    Private Sub btnCopyXPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyXPath.Click
        ' Copies the path as it is displayed, built by actualizeInfos.
        Clipboard.SetDataObject(lblXPath.Text)
    End Sub

    Private Sub btnApplyAttributes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyAttributes.Click
        Dim dvr As DataGridViewRow
        For Each dvr In DataGridView1.Rows
            ' Grid rows are 0-based and Attributes is 1-based, hence the + 1; each row's value
            ' goes to the attribute it was filled from.
            ndActual.Attributes(dvr.Index + 1).NodeValue = dvr.Cells(colValue.Name).Value.ToString
        Next
    End Sub
End Class
