''' <summary>
''' A form that logs Word XML events into DataGridView1, one row per event with a running ID, a
''' level naming the Application or the Document plus the document name, the event name and details.
''' Each activation hooks the Word application and its active document through the WithEvents
''' fields, and DocumentChange rebinds doc to the newly active document. Every logging handler
''' increments intCount, adds its row before its Try block, fills the cells inside it, and in
''' Finally writes the details, or the exception message, and highlights that row via
''' selectLastInsertedRow. Clearing empties the grid and restarts numbering.
''' </summary>
Public Class eventMonitor
    ''' <summary>
    ''' Running number shown in the ID column; it keeps counting across documents until btnClear
    ''' resets it.
    ''' </summary>
    Dim intCount As Integer = 0

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        DataGridView1.Rows.Clear()
        ' Resetting here makes the next logged event get ID 1.
        intCount = 0
    End Sub

    ''' <summary>
    ''' Assigning to these WithEvents fields rebinds the Handles methods to the new object, and
    ''' setting them to Nothing detaches them.
    ''' </summary>
    Private WithEvents doc As Microsoft.Office.Interop.Word.Document

    Private WithEvents app As Microsoft.Office.Interop.Word.Application

    ''' <summary>
    ''' Activated fires each time the form regains focus, so the hooks follow whichever document is
    ''' active then. If reading ActiveDocument throws, both fields are cleared, so no application
    ''' events are logged either.
    ''' </summary>
    Private Sub eventMonitor_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        Try
            app = Globals.ThisAddIn.Application
            doc = Globals.ThisAddIn.Application.ActiveDocument
        Catch ex As Exception
            app = Nothing
            doc = Nothing
        End Try
    End Sub

    Private Sub app_DocumentChange() Handles app.DocumentChange
        Try
            doc = Globals.ThisAddIn.Application.ActiveDocument
        Catch ex As Exception
            doc = Nothing
        End Try
    End Sub

    Private Sub app_DocumentOpen(ByVal openedDoc As Microsoft.Office.Interop.Word.Document) Handles app.DocumentOpen
        Try
            openedDoc = Globals.ThisAddIn.Application.ActiveDocument
        Catch ex As Exception
            openedDoc = Nothing
        End Try
    End Sub

    Private Sub app_Quit() Handles app.Quit
        ' Closing the form when Word quits stops the handlers from logging into a form whose
        ' application is gone.
        If Me.Visible Then Me.Close()
    End Sub

    Private Sub app_XMLSelectionChange(ByVal Sel As Microsoft.Office.Interop.Word.Selection, ByVal OldXMLNode As Microsoft.Office.Interop.Word.XMLNode, ByVal NewXMLNode As Microsoft.Office.Interop.Word.XMLNode, ByRef Reason As Integer) Handles app.XMLSelectionChange
        intCount += 1
        Dim strDetails As String = ""
        ' The row is added outside the Try so the Finally block can always write into it, even
        ' when doc is Nothing and reading doc.Name throws.
        Dim idxRow As Integer = DataGridView1.Rows.Add
        Dim Rowx As DataGridViewRow = DataGridView1.Rows(idxRow)
        Try
            Rowx.Cells("ID").Value = intCount
            Rowx.Cells("Level").Value = "Application [" + doc.Name + "]"
            Rowx.Cells("EventName").Value = "XMLSelectionChange"

            If Not OldXMLNode Is Nothing Then
                strDetails = "OldXMLNode: " + OldXMLNode.BaseName + ", "
            Else
                strDetails = "OldXMLNode: [Nothing], "
            End If
            If Not NewXMLNode Is Nothing Then
                strDetails += "NewXMLNode: " + NewXMLNode.BaseName + ", "
            Else
                strDetails += "NewXMLNode: [Nothing], "
            End If
            Dim strReason As String = ""
            ' For example, moving the selection from node a into node b with Reason 1 produces the
            ' details "OldXMLNode: a, NewXMLNode: b, Reason: Insert".
            Select Case Reason
                Case 2 : strReason = "Delete"
                Case 1 : strReason = "Insert"
                Case 0 : strReason = "Move"
                Case Else : strReason = "?"
            End Select

            strDetails += "Reason: " + strReason
        Catch ex As Exception
            ' Details built so far are discarded and replaced by the message, while cells already
            ' set, such as ID, stay in the row.
            strDetails = ex.Message
        Finally
            Rowx.Cells(Details.Name).Value = strDetails
            selectLastInsertedRow(idxRow)
        End Try
    End Sub

    Private Sub app_XMLValidationError(ByVal XMLNode As Microsoft.Office.Interop.Word.XMLNode) Handles app.XMLValidationError
        intCount += 1
        Dim strDetails As String = ""
        Dim idxRow As Integer = DataGridView1.Rows.Add
        Dim Rowx As DataGridViewRow = DataGridView1.Rows(idxRow)
        Try
            Rowx.Cells(ID.Name).Value = intCount
            Rowx.Cells(Level.Name).Value = "Application [" + doc.Name + "]"
            Rowx.Cells(EventName.Name).Value = "XMLValidationError"

            If XMLNode IsNot Nothing Then
                strDetails = "XMLNode: " + XMLNode.BaseName + ", "
                ' ValidationErrorText holds Word's validation message for this node; with no node
                ' the details end at the trailing comma and show no reason.
                strDetails += "Reason: " + XMLNode.ValidationErrorText

            Else
                strDetails = "XMLNode: [Nothing], "
            End If

        Catch ex As Exception
            strDetails = ex.Message
        Finally
            Rowx.Cells(Details.Name).Value = strDetails
            selectLastInsertedRow(idxRow)
        End Try
    End Sub

    Private Sub doc_XMLAfterInsert(ByVal NewXMLNode As Microsoft.Office.Interop.Word.XMLNode, ByVal InUndoRedo As Boolean) Handles doc.XMLAfterInsert
        intCount += 1
        Dim strDetails As String = ""
        Dim idxRow As Integer = DataGridView1.Rows.Add
        Dim Rowx As DataGridViewRow = DataGridView1.Rows(idxRow)
        Try
            Rowx.Cells(ID.Name).Value = intCount
            Rowx.Cells(Level.Name).Value = "Document [" + doc.Name + "]"
            Rowx.Cells(EventName.Name).Value = "XMLAfterInsert"

            ' strDetails starts empty, so the appended text is the whole detail, for example
            ' "NewXMLNode: para, ".
            If Not NewXMLNode Is Nothing Then
                strDetails += "NewXMLNode: " + NewXMLNode.BaseName + ", "
            Else
                strDetails += "NewXMLNode: [Nothing], "
            End If
        Catch ex As Exception
            strDetails = ex.Message
        Finally
            Rowx.Cells(Details.Name).Value = strDetails
            selectLastInsertedRow(idxRow)
        End Try
    End Sub

    Private Sub doc_XMLBeforeDelete(ByVal DeletedRange As Microsoft.Office.Interop.Word.Range, ByVal OldXMLNode As Microsoft.Office.Interop.Word.XMLNode, ByVal InUndoRedo As Boolean) Handles doc.XMLBeforeDelete
        intCount += 1
        Dim strDetails As String = ""
        Dim idxRow As Integer = DataGridView1.Rows.Add
        Dim Rowx As DataGridViewRow = DataGridView1.Rows(idxRow)
        Try
            Rowx.Cells(ID.Name).Value = intCount
            Rowx.Cells(Level.Name).Value = "Document [" + doc.Name + "]"
            Rowx.Cells(EventName.Name).Value = "XMLBeforeDelete"

            ' This event fires before the deletion, so OldXMLNode can still be read for its
            ' BaseName.
            If Not OldXMLNode Is Nothing Then
                strDetails += "OldXMLNode: " + OldXMLNode.BaseName + ", "
            Else
                strDetails += "OldXMLNode: [Nothing], "
            End If
        Catch ex As Exception
            strDetails = ex.Message
        Finally
            Rowx.Cells(Details.Name).Value = strDetails
            selectLastInsertedRow(idxRow)
        End Try
    End Sub

    ''' <summary>
    ''' Every row is deselected first so that only row i stays highlighted; this walks the whole
    ''' grid on each logged event.
    ''' </summary>
    Private Sub selectLastInsertedRow(ByVal i As Integer)
        For Each Rowx As DataGridViewRow In DataGridView1.Rows
            Rowx.Selected = False
        Next
        DataGridView1.Rows(i).Selected = True
    End Sub

End Class
