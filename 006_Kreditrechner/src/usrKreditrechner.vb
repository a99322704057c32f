''' <summary>
''' Wizard user control that writes credit inputs into named cells of Tabelle1 and exports them as
''' XML. Load places the step groups at one left position and shows only the credit-sum group. The
''' Next and Back handlers only select named ranges on the sheet. The input handlers write straight
''' into those ranges: the text box, the term radio buttons and the repayment list. Export first
''' validates through the workbook's first XML map and writes data.xml only if that succeeds.
''' </summary>
Public Class usrKreditrechner

    ''' <summary>
    ''' Set in Load; every other handler dereferences it, so none may run before Load.
    ''' </summary>
    Private tb As Tabelle1

    Private Sub Kreditrechner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.tb = Globals.Tabelle1
        Me.grpKreditsumme.Visible = True
        Me.grpLaufzeit.Visible = False
        Me.grpTilgungssatz.Visible = False
        Me.grpExport.Visible = False
        ' Aligning all groups to the credit-sum group makes each step occupy the same spot.
        Me.grpLaufzeit.Left = Me.grpKreditsumme.Left
        Me.grpTilgungssatz.Left = Me.grpKreditsumme.Left
        Me.grpExport.Left = Me.grpKreditsumme.Left
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("http://de.wikipedia.org/wiki/Kredit")
    End Sub

    Private Sub btnNext1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext1.Click
        ' Raw text goes to the cell; the TextChanged check below keeps this button disabled unless
        ' the text is numeric.
        Me.tb.Kreditsumme.Value2 = Me.txtKreditsumme.Text
        Me.tb.Laufzeit.Select()
    End Sub

    Private Sub Laufzeit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt5.Click, opt10.Click, opt15.Click
        Dim opt As RadioButton = CType(sender, RadioButton)
        ' Keeps the first space-separated word of the option caption, e.g. "10 Jahre" gives "10".
        Me.tb.Laufzeit.Value2 = opt.Text.Trim.Split(" "c)(0)
    End Sub

    Private Sub grpKreditsumme_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpKreditsumme.VisibleChanged
        ' Runs on both showing and hiding; an empty cell yields "", which IsNumeric rejects,
        ' disabling Next.
        Me.txtKreditsumme.Text = Convert.ToString(Me.tb.Kreditsumme.Value)
    End Sub

    Private Sub btnNext2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext2.Click
        Me.tb.Tilgungssatz.Select()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTilgung.SelectedIndexChanged
        Me.tb.Tilgungssatz.Value2 = Me.lstTilgung.SelectedItem
    End Sub

    Private Sub btnBack2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack2.Click
        Me.tb.Kreditsumme.Select()
    End Sub

    Private Sub btnNext3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext3.Click
        Me.tb.Belastung.Select()
    End Sub

    Private Sub btBack3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBack3.Click
        Me.tb.Laufzeit.Select()
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Dim map As Microsoft.Office.Interop.Excel.XmlMap
        ' Index 1 is the first XML map of the workbook.
        map = Globals.ThisWorkbook.XmlMaps.Item(1)

        Dim res As Microsoft.Office.Interop.Excel.XlXmlExportResult
        Dim s As String = ""

        Globals.ThisWorkbook.Application.DisplayAlerts = False
        Try
        map.ShowImportExportValidationErrors = True

        ' This export into a string only validates; its text is discarded.
        res = map.ExportXml(s)

        If res = Microsoft.Office.Interop.Excel.XlXmlExportResult.xlXmlExportSuccess Then
            ' True overwrites an existing data.xml next to the workbook.
            map.Export(Globals.ThisWorkbook.Path & "\" & "data.xml", True)
            MsgBox("Daten exportiert.")
        Else
            MsgBox("Validierung fehlgeschlagen.")
        End If
        Finally
        ' Finally restores alerts even when the export throws.
        Globals.ThisWorkbook.Application.DisplayAlerts = True
        End Try

    End Sub

    Private Sub btnBack4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack4.Click
        Me.tb.Tilgungssatz.Select()
    End Sub

    Private Sub txtKreditsumme_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKreditsumme.TextChanged
        If IsNumeric(Me.txtKreditsumme.Text) = False Then
            Me.ErrorProvider1.SetError(Me.txtKreditsumme, "Nicht numerisch!")
            btnNext1.Enabled = False
        Else
            Me.ErrorProvider1.SetError(Me.txtKreditsumme, "")
            btnNext1.Enabled = True
        End If
    End Sub
End Class
