' A step-by-step Windows form for a loan calculator that is backed by an Excel workbook. Each step
' writes the user's input into a named range on Tabelle1, and the Back and Next buttons move
' between steps by selecting the previous or next range. The step group boxes start hidden and are
' aligned to one left edge. The last step validates the workbook's first XML map and writes its
' data to a file.
Imports Microsoft.Office.Interop.Excel
Public Class Kreditrechner

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the page in the system's default browser.
        System.Diagnostics.Process.Start("http://www.homepage.example")
    End Sub

    Private Sub btnNext1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext1.Click
        ' Copies the entered amount into the Kreditsumme range, then moves on to the term step.
        Globals.Tabelle1.Kreditsumme.Value2 = txtKreditsumme.Text
        Globals.Tabelle1.Laufzeit.Select()
    End Sub

    Private Sub Kreditrechner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All step groups are hidden at load, and each shares the amount group's left edge, so
        ' every step appears in the same place.
        grpKreditsumme.Visible = False
        grpLaufzeit.Visible = False
        grpTilgungssatz.Visible = False
        grpExport.Visible = False
        grpLaufzeit.Left = grpKreditsumme.Left
        grpTilgungssatz.Left = grpKreditsumme.Left
        grpExport.Left = grpKreditsumme.Left
    End Sub

    Private Sub Laufzeit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt5.Click, opt15.Click, opt10.Click
        ' One shared, late-bound handler serves all three options. The clicked option's caption
        ' text is stored unchanged as the term.
        Globals.Tabelle1.Laufzeit.Value2 = sender.text
    End Sub

    Private Sub grpKreditsumme_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpKreditsumme.Enter

    End Sub

    Private Sub grpKreditsumme_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpKreditsumme.VisibleChanged
        ' Runs on both show and hide. It reloads the amount from the cell, formatted as currency
        ' for the current culture.
        txtKreditsumme.Text = Format(Globals.Tabelle1.Kreditsumme.Value2, "Currency")
    End Sub

    Private Sub btnBack2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack2.Click
        Globals.Tabelle1.Kreditsumme.Select()
    End Sub

    Private Sub btnNext2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext2.Click
        Globals.Tabelle1.Tilgungssatz.Select()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Runs on every selection change, so the cell always holds the last item picked.
        Globals.Tabelle1.Tilgungssatz.Value2 = ListBox1.SelectedItem
    End Sub

    Private Sub btBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBack3.Click
        Globals.Tabelle1.Laufzeit.Select()
    End Sub

    Private Sub btnNext3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext3.Click
        Globals.Tabelle1.Belastung.Select()
    End Sub

    Private Sub btnBack4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack4.Click
        Globals.Tabelle1.Tilgungssatz.Select()
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Dim sFile As String = ""
        Dim res As Microsoft.Office.Interop.Excel.XlXmlExportResult

        With Globals.ThisWorkbook
            ' Alerts stay off only during the export so that Excel does not prompt, for example
            ' before overwriting. The Finally block turns them back on even if an exception is
            ' thrown.
            .Application.DisplayAlerts = False
            Try
            .XmlMaps(1).ShowImportExportValidationErrors = True
            ' Exports the map into a string only to get the validation result. The file is written
            ' only when this returns success.
            res = .XmlMaps(1).ExportXml(sFile)
            If res = Microsoft.Office.Interop.Excel.XlXmlExportResult.xlXmlExportSuccess Then
                ' Writes data.xml into the workbook's own folder and replaces any earlier file.
                .XmlMaps(1).Export(Filename:=.Path & "\data.xml", Overwrite:=True)
                MsgBox("Daten exportiert.")
            Else
                MsgBox("Validierung fehlgeschlagen.")
            End If
            Finally
            .Application.DisplayAlerts = True
            End Try
        End With

    End Sub
End Class
