' Shows a workbook's XML mappings in a form. On load it fills one dropdown with the names of the
' XML maps and another with "sheet\table" entries for the tables on every worksheet, then selects
' the first entry of each. Choosing a map lists each cell in its connection's ranges, with that
' cell's XPath, in the first grid. Choosing a table shows its map's root namespace and each
' column's address and XPath in the second grid. The workbook must be assigned through
' activeWorkbook before the form loads, because every handler reads it.
Imports Excel = Microsoft.Office.Interop.Excel

Public Class listAllMappings
    Dim mActiveWorkbook As Excel.Workbook

    ''' <summary>
    ''' Write-only. If it is still unset at Load, the loops throw, the empty Catch blocks swallow
    ''' the error, and both lists stay empty.
    ''' </summary>
    Public WriteOnly Property activeWorkbook() As Excel.Workbook
        Set(ByVal value As Excel.Workbook)
            mActiveWorkbook = value
        End Set
    End Property


    Private Sub listAllMappings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim xmlMap As Excel.XmlMap
        Dim ws As Excel.Worksheet
        Dim lo As Excel.ListObject

        Me.cboMaps.Items.Clear()
        Me.lblMapInfo.Text = ""
        Me.cboListObjects.Items.Clear()
        Me.lblListObjectInfo.Text = ""
        Try
            For Each xmlMap In mActiveWorkbook.XmlMaps
                Me.cboMaps.Items.Add(xmlMap.Name)
            Next
            ' Setting the index raises SelectedIndexChanged, so the first map's details appear
            ' without a click.
            If Me.cboMaps.Items.Count > 0 Then Me.cboMaps.SelectedIndex = 0
        Catch ex As Exception

        End Try
        Try
            For Each ws In mActiveWorkbook.Worksheets
                For Each lo In ws.ListObjects
                    ' The backslash joins the sheet and table names so that
                    ' cboListObjects_SelectedIndexChanged can split them apart again.
                    Me.cboListObjects.Items.Add(ws.Name & "\" & lo.DisplayName)

                Next
            Next
            If Me.cboListObjects.Items.Count > 0 Then Me.cboListObjects.SelectedIndex = 0
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cboMaps_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMaps.SelectedIndexChanged
        ' display the mapping information
        Dim xmlMap As Excel.XmlMap

        xmlMap = mActiveWorkbook.XmlMaps(Me.cboMaps.SelectedItem.ToString)
        Me.lblMapInfo.Text = xmlMap.RootElementNamespace.Prefix & ":" & xmlMap.RootElementNamespace.Uri
        Me.DataGridView1.Rows.Clear()
        Dim xmlCon As Excel.WorkbookConnection
        Try
            If xmlMap.WorkbookConnection IsNot Nothing Then
                xmlCon = xmlMap.WorkbookConnection
                Dim idx As Integer
                For idx = 1 To xmlCon.Ranges.Count
                    Dim destinationInfo() As String
                    Dim destinationRanges() As String
                    ' The external address takes a form such as
                    ' "[Book.xlsx]Sheet1!$A$1:$B$2,$D$4". Splitting at "!" gives
                    ' "[Book.xlsx]Sheet1" and "$A$1:$B$2,$D$4", and the comma split then yields
                    ' two areas.
                    destinationInfo = Split(xmlCon.Ranges(idx).Address(External:=True), "!")
                    destinationRanges = Split(destinationInfo(1), ",")
                    Dim idx2 As Integer
                    For idx2 = 0 To destinationRanges.Count - 1
                        Dim myRange As Excel.Range
                        myRange = Globals.ThisAddIn.Application.Range(destinationInfo(0) & "!" & destinationRanges(idx2))
                        ' Enumerating the range visits single cells, so a two-by-two area adds
                        ' four grid rows.
                        For Each c As Excel.Range In myRange
                            Dim rowIdx As Integer
                            rowIdx = Me.DataGridView1.Rows.Add
                            Dim aRow As DataGridViewRow
                            aRow = Me.DataGridView1.Rows(rowIdx)
                            aRow.Cells(Me.Address.Name).Value = c.Worksheet.Name & "!" & c.Address
                            aRow.Cells(Me.XPath.Name).Value = c.XPath.Value
                        Next
                    Next
                Next
            End If
        Catch ex As Exception
            ' Rows added before the error stay in the grid.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub cboListObjects_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboListObjects.SelectedIndexChanged
        'display listobjects and any bound tables
        Dim wsName() As String
        ' Turns "Sheet1\Table1" back into the sheet name at index 0 and the table display name at
        ' index 1, which are then used as lookup keys.
        wsName = Split(Me.cboListObjects.SelectedItem.ToString, "\")
        Dim ws As Excel.Worksheet
        ws = mActiveWorkbook.Worksheets(wsName(0))
        Dim lo As Excel.ListObject
        lo = ws.ListObjects(wsName(1))
        If lo.XmlMap IsNot Nothing Then
            Me.lblListObjectInfo.Text = lo.XmlMap.RootElementNamespace.Prefix & ":" & lo.XmlMap.RootElementNamespace.Uri
            Me.DataGridView2.Rows.Clear()
            For Each lc As Excel.ListColumn In lo.ListColumns
                Dim rowIdx As Integer
                rowIdx = Me.DataGridView2.Rows.Add

                Dim aRow As DataGridViewRow
                aRow = Me.DataGridView2.Rows(rowIdx)
                aRow.Cells(Me.ListAddress.Name).Value = lc.Range.Address
                aRow.Cells(Me.ListXPath.Name).Value = lc.XPath.Value
            Next
        Else
            ' A table without an XML map gets this text and an empty grid.
            Me.lblListObjectInfo.Text = "no map"
            Me.DataGridView2.Rows.Clear()
        End If


    End Sub

End Class
