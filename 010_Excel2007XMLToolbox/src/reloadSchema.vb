' Lets the user add XML maps to an Excel workbook from a schema or data file, and later rebuild a
' chosen map from that file while keeping the cells bound to it. Each map this form adds is
' recorded as a custom document property named after the map. The property holds the source path
' and the root namespace joined by "|". The list box shows only maps that have such a record, and
' the reload step reads the path back from it. The caller must set activeWorkbook before the form
' loads.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Public Class reloadSchema

    ''' <summary>
    ''' Set by the caller through activeWorkbook; every handler uses it without a null check.
    ''' </summary>
    Dim mActiveWorkbook As Workbook

    Public WriteOnly Property activeWorkbook() As Workbook
        Set(ByVal value As Workbook)
            mActiveWorkbook = value
        End Set
    End Property

    Private Sub reloadSchema_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        actualizeProps()
        ' Selecting the first entry raises SelectedIndexChanged, which fills the namespace label;
        ' with no entries the label is cleared instead.
        If ListBox1.Items.Count > 0 Then
            ListBox1.SelectedIndex = 0
        Else
            lblNamespace.Text = ""
        End If
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Dim ofd As OpenFileDialog = New OpenFileDialog
        ofd.Filter = "XML-Schema (*.xsd)|*.xsd|XML-Data (*.xml)|*.xml"
        ofd.ShowDialog()
        ' A cancelled dialog leaves FileName empty, so nothing is added.
        If ofd.FileName <> "" Then
            Dim xmlMapNew As XmlMap = Nothing
            Try
                xmlMapNew = mActiveWorkbook.XmlMaps.Add(ofd.FileName)
                ' The property is named after the map, which is how actualizeProps and btnReload
                ' find it again; its value looks like "schema.xsd|urn:example", with the path
                ' before the bar.
                Dim docProp As Microsoft.Office.Core.DocumentProperty = CType(mActiveWorkbook.CustomDocumentProperties, Microsoft.Office.Core.DocumentProperties).Add(xmlMapNew.Name, False, Microsoft.Office.Core.MsoDocProperties.msoPropertyTypeString, ofd.FileName & "|" & xmlMapNew.RootElementNamespace.Uri)
                Close()
            Catch ex As Exception
                If xmlMapNew IsNot Nothing Then
                    ' Removing the just-added map means a map is never left behind without its
                    ' property.
                    xmlMapNew.Delete()
                End If
                MessageBox.Show(ex.Message)
            Finally
                ' This also runs on success, after Close; it selects the last entry, and with an
                ' empty list the index becomes -1.
                actualizeProps()
                ListBox1.SelectedIndex = ListBox1.Items.Count - 1
            End Try

        End If


    End Sub

    
    ''' <summary>
    ''' Rebuilds the list from custom properties whose value contains "|", adding the name of the
    ''' map each one points to. Looking up a map that no longer exists throws, and that property is
    ''' then deleted, so records of maps removed elsewhere are dropped.
    ''' </summary>
    Private Sub actualizeProps()
        ListBox1.Items.Clear()
        For Each dokProp As Microsoft.Office.Core.DocumentProperty In CType(mActiveWorkbook.CustomDocumentProperties, Microsoft.Office.Core.DocumentProperties)
            If dokProp.Value.ToString.Contains("|") Then
                Try
                    Dim xmlMap As XmlMap = mActiveWorkbook.XmlMaps(dokProp.Name)
                    ListBox1.Items.Add(xmlMap.Name)
                Catch ex As Exception
                    dokProp.Delete()
                End Try
            End If
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Errors, such as having no item selected, are ignored and leave the label unchanged.
        Try
            Dim xmlMap As XmlMap = mActiveWorkbook.XmlMaps(ListBox1.SelectedItem.ToString)
            ' Any non-empty URI compares greater than the empty string.
            If xmlMap.RootElementNamespace.Uri > "" Then
                lblNamespace.Text = xmlMap.RootElementNamespace.Uri
            Else
                lblNamespace.Text = "no namespace used"
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Replaces the selected map with a fresh one, loaded from its stored path and given the same
    ''' name. When cells are bound to the map, their XPaths are saved and cleared, then set again on
    ''' the new map.
    ''' </summary>
    Private Sub btnReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReload.Click
        Try
        If (ListBox1.SelectedItems.Count = 1) Then

            Dim selection As String = CType(ListBox1.SelectedItem, String)
            Dim mapSingle As Excel.XmlMap = mActiveWorkbook.XmlMaps(selection)

            ' suchen ob eine XML Map aktiv ist
            Dim fileExists As Boolean = False
            ' zulöschende Variablen aufsammeln upd XPaths aktualieren
            ' The header cells of each list bound to the map, and the cells mapped to it singly.
            Dim hRange As New List(Of Excel.Range)
            For Each objSheet As Excel.Worksheet In mActiveWorkbook.Worksheets
                For Each objList As Excel.ListObject In objSheet.ListObjects
                    If (objList.XmlMap IsNot Nothing AndAlso objList.XmlMap.Name = selection) Then
                        ' Only the header row of the list is collected; its cells get their XPaths
                        ' reapplied below.
                        hRange.AddRange(objList.HeaderRowRange.Cast(Of Excel.Range)())
                    End If
                Next
                For Each objCell As Excel.Range In objSheet.UsedRange
                    ' AndAlso stops at an empty XPath, so Map is read only for mapped cells;
                    ' repeating cells belong to lists, which are handled by their header row.
                    If objCell.XPath.Value <> "" AndAlso Not objCell.XPath.Repeating AndAlso objCell.XPath.Map.Name = selection Then
                        hRange.Add(objCell)
                    End If
                Next
            Next
            If hRange.Count > 0 Then
                ' Map ist aktiv
                ' neue Map wieder in Workbook einfügen
                Dim props As Microsoft.Office.Core.DocumentProperties = mActiveWorkbook.CustomDocumentProperties
                Dim prop As Microsoft.Office.Core.DocumentProperty = props.Item(selection)
                Dim pfad As String = CType(prop.Value, String)
                ' Keeps the part before the bar, so "schema.xsd|urn:example" gives "schema.xsd"; a
                ' value without a bar makes Substring throw, and the outer Catch reports it.
                pfad = pfad.Substring(0, pfad.IndexOf("|"))
                Dim xmlMapNew As XmlMap = mActiveWorkbook.XmlMaps.Add(pfad)
                Dim nameXPath As New Collection
                ' aktuelle XPaths merken und entfernen
                For Each objCell As Excel.Range In hRange
                    ' Keyed by cell address with workbook and sheet, which is unique, so
                    ' every cell gets its own XPath back after the map is replaced.
                    nameXPath.Add(objCell.XPath.Value, objCell.Address(External:=True))
                    ' Each XPath is saved before the old map is deleted, because the saved values
                    ' are needed to rebind the cells.
                    objCell.XPath.Clear()
                Next
                '  aktuelllen Map aus Workbook entfernen
                mapSingle.Delete()
                ' Taking the old name keeps the custom property, which is keyed by map name,
                ' linked to the new map.
                xmlMapNew.Name = selection
                ' XPaths zu den Spalten hinzufügen
                For Each objCell As Excel.Range In hRange
                    ' The address key is built the same way as when saving, so each cell gets back
                    ' its own entry.
                    objCell.XPath.SetValue(xmlMapNew, nameXPath(objCell.Address(External:=True)).ToString)
                Next
                ' Map gefunden
                fileExists = True
            End If

            ' No cell uses the map, so it is only deleted and loaded again from the stored path.
            If (fileExists = False) Then
                ' kein ListObject vorhanden
                Dim props As Microsoft.Office.Core.DocumentProperties = mActiveWorkbook.CustomDocumentProperties
                Dim prop As Microsoft.Office.Core.DocumentProperty = props.Item(selection)
                Dim pfad As String = CType(prop.Value, String)
                pfad = pfad.Substring(0, pfad.IndexOf("|"))

                ' neues schema laden 
                Dim xmlMapNew As XmlMap = mActiveWorkbook.XmlMaps.Add(pfad)
                ' Deleted only after the new map has loaded, so a file that fails to load leaves
                ' the old map in place.
                mapSingle.Delete()
                xmlMapNew.Name = selection
            End If

        End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' The form closes whether the reload succeeded, failed or had nothing selected.
        Close()
        ' beenden
    End Sub

End Class
