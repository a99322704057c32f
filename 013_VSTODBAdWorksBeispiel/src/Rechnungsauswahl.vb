''' <summary>
''' A Windows Forms window looks up products through a typed table adapter, either by number or by
''' partial name, and writes chosen products as new rows into a list on the first worksheet. Each
''' search replaces the shared product table, and the list box is filled from that table in row
''' order, so a list index doubles as a row index for the tooltip, selection and insert handlers.
''' Inserting goes through one helper whether it is triggered by the button, a double-click or the
''' direct-insert button.
''' </summary>
Public Class Rechnungsauswahl

    Private TadProdQuery As VSTO_DB_AdWorksBeispiel.AwDsTableAdapters.ProductTableAdapter
    Private TaProdukte As AwDs.ProductDataTable
    Private AktuellesProdukt As AwDs.ProductRow

    Private Sub bnArtikelAbrufen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnArtikelAbrufen.Click

        Dim Artikelnr As Integer
        ' A failed parse leaves Artikelnr at 0, so only unparsable text exits here; a typed 0
        ' still reaches the query.
        If Not (Integer.TryParse(tbArtikelNr.Text, Artikelnr) Or Artikelnr <> 0) Then
            lbStatus.Text = "ArtikelNr als Zahl eingeben (z.B. 780)."
            Exit Sub
        End If

        ' The list is emptied because the table is about to be replaced, and the other handlers
        ' index that table by list position.
        liArtikel.Items.Clear()
        TadProdQuery = New VSTO_DB_AdWorksBeispiel.AwDsTableAdapters.ProductTableAdapter

        TaProdukte = TadProdQuery.GetProducByID(Artikelnr)
        If TaProdukte.Rows.Count > 0 Then
            tbArtikel.Text = TaProdukte.Rows(0)("Name")
            lbStatus.Text = "Abfrage wurde ausgeführt."
        Else
            lbStatus.Text = "Kein Ergebnis."
        End If

    End Sub


    Private Sub bnSuchen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnSuchen.Click

        If tbProduktName.Text = "" Then
            lbStatus.Text = "Produktname eingeben (z.B. 'helmet')."
            Exit Sub
        End If

        TadProdQuery = New VSTO_DB_AdWorksBeispiel.AwDsTableAdapters.ProductTableAdapter
        ' For "helmet" the adapter receives "%helmet%".
        TaProdukte = TadProdQuery.GetProductByName("%" & tbProduktName.Text & "%")

        If TaProdukte.Rows.Count > 0 Then
            liArtikel.Items.Clear()
            ' Rows are added in table order, which keeps list index i pointing at row i.
            For Each item In TaProdukte.Rows
                liArtikel.Items.Add(item.item("Name"))
            Next
            lbStatus.Text = TaProdukte.Rows.Count & " Artikel."
        Else
            liArtikel.Items.Clear()
            lbStatus.Text = "Kein Ergebnis."
        End If


    End Sub


    Private Sub liArtikel_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles liArtikel.MouseMove
        Dim index As Integer = liArtikel.IndexFromPoint(e.Location)
        If index <> -1 Then
            ' Hovering below the last entry yields -1 and clears the tooltip.
            ToolTip1.SetToolTip(Me.liArtikel, TaProdukte.Rows(index)("Name"))
        Else
            ToolTip1.SetToolTip(Me.liArtikel, "")
        End If
    End Sub

    Private Sub liArtikel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles liArtikel.SelectedIndexChanged
        Dim SelectedRow As Integer = liArtikel.SelectedIndex
        If SelectedRow <> -1 Then

            ' The list index is used directly as the row index, relying on the fill order.
            AktuellesProdukt = TaProdukte.Rows(SelectedRow)
            tbProductID.Text = AktuellesProdukt.ProductID
            tbProdName.Text = AktuellesProdukt.Name
            tbProductNumber.Text = AktuellesProdukt.ProductNumber
            ToolTip1.SetToolTip(Me.tbProdName, AktuellesProdukt.Name)

        End If
    End Sub

    Private Sub Rechnungsauswahl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Width = 220
        ' The number field starts filled so the number lookup can be tried at once.
        tbArtikelNr.Text = "680"
    End Sub

    Private Sub bnArtikelAusListeEinfuegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnArtikelAusListeEinfuegen.Click
        If Not liArtikel.SelectedIndex = -1 Then
            ArtikelDatenEinfügen(TaProdukte.Rows(liArtikel.SelectedIndex))
        Else
            lbStatus.Text = "Keine Artikeldaten vorhanden."
        End If
    End Sub

    Private Sub ArtikelDatenEinfügen(ByVal Prod As AwDs.ProductRow)
        ' Each call appends one row to the sheet's list; the first cell gets the product number
        ' and the next three columns get name, colour and list price.
        Dim NeueListenZeile = Globals.Tabelle1.liRechnung.ListRows.AddEx()
        With NeueListenZeile.Range(1)
            .Value2 = Prod.ProductNumber
            .Offset(, 1).Value2 = Prod.Name
            ' The null check comes first because the typed Color property throws on a database
            ' null.
            .Offset(, 2).Value2 = If(Prod.IsColorNull(), "", Prod.Color)
            .Offset(, 3).Value2 = Prod.ListPrice
        End With
    End Sub


    Private Sub bnArtikelDirektEinfuegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnArtikelDirektEinfuegen.Click
        ' Only a table with exactly one row is inserted; name searches with several hits must go
        ' through the list instead.
        If TaProdukte IsNot Nothing AndAlso TaProdukte.Rows.Count = 1 Then
            ArtikelDatenEinfügen(TaProdukte.Rows(0))
        Else
            lbStatus.Text = "Keine Artikeldaten vorhanden."
        End If

    End Sub

    Private Sub liArtikel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles liArtikel.DoubleClick
        If Not liArtikel.SelectedIndex = -1 Then
            ArtikelDatenEinfügen(TaProdukte.Rows(liArtikel.SelectedIndex))
        End If
    End Sub
End Class
