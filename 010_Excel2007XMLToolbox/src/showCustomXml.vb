' Lists the workbook's custom XML parts by namespace URI in a combo box, shows the selected part
' in a web browser control and can delete it. Combo box entry i stands for CustomXMLParts item
' i+1, because the Office collection counts from one. For that reason the list must stay in the
' same order as the parts. The caller sets activeWorkbook before the form loads.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop


Public Class showCustomXml


    Dim mActiveWorkbook As Excel.Workbook

    Public WriteOnly Property activeWorkbook() As Excel.Workbook
        Set(ByVal value As Excel.Workbook)
            mActiveWorkbook = value
        End Set
    End Property

    Private Sub showCustomXml_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ComboBox1.Items.Clear()
            For Each customXml As Microsoft.Office.Core.CustomXMLPart In mActiveWorkbook.CustomXMLParts
                ComboBox1.Items.Add(customXml.NamespaceURI)
            Next
            If ComboBox1.Items.Count > 0 Then
                ' Selecting the last part raises SelectedIndexChanged, which displays it; an error
                ' while loading silently leaves the list empty or partly filled.
                ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
            End If

        Catch ex As Exception

        End Try

    End Sub


    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Removing the shown part raises this event with nothing selected.
        If ComboBox1.SelectedIndex = -1 Then Exit Sub
        Try
            Dim custXml As Microsoft.Office.Core.CustomXMLPart = mActiveWorkbook.CustomXMLParts.Item(ComboBox1.SelectedIndex + 1)
            ' XML als temporäre Datei speichern wegen web.browser 
            Dim tempPfad As String = IO.Path.Combine(IO.Path.GetTempPath(), "temp.xml")
            ' Each selection overwrites the same temp.xml file before the browser is pointed at
            ' it.
            Dim objTexWrit As IO.StreamWriter = New IO.StreamWriter(tempPfad)
            objTexWrit.Write(CType(custXml, Microsoft.Office.Core._CustomXMLPart).XML)
            objTexWrit.Close()
            ' temp.xml laden
            WebBrowser1.Navigate(tempPfad)
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If ComboBox1.SelectedIndex > -1 Then
            Try
                Dim custXml As Microsoft.Office.Core.CustomXMLPart = mActiveWorkbook.CustomXMLParts.Item(ComboBox1.SelectedIndex + 1)
                ' After the delete, removing the combo entry at the same index keeps the remaining
                ' entries aligned with their parts.
                CType(custXml, Microsoft.Office.Core._CustomXMLPart).Delete()
                ' combobox aktualisieren
                ComboBox1.Items.RemoveAt(ComboBox1.SelectedIndex)
                ' leere seite laden
                WebBrowser1.Navigate("about:blank")
            Catch ex As Exception
                MsgBox(Err.Description)
            End Try
        End If

    End Sub
End Class
