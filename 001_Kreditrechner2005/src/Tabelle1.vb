Option Explicit On

Imports System
Imports System.Runtime.InteropServices

Imports Excel = Microsoft.Office.Interop.Excel


Partial Public NotInheritable Class Tabelle1

Inherits Microsoft.Office.Tools.Excel.Worksheet

''' <summary>
''' Assigned in Tabelle1_Startup. Every cell handler below uses it without a check, so it
''' must be set before the first Change, Selected or Deselected event.
''' </summary>
Private ctl As Kreditrechner

    Private Sub Tabelle1_Startup(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Startup

        'ctl ist eine Control-Object-Variable der UserControll-Klasse "Kreditrechner"
'es ist eine komfortable Art und Weise, von der Worksheet-Klasse per
'Code auf die Objekte und den Inhalt der UserSteuerung zuzugreifen
        ctl = Globals.ThisWorkbook.ActionsPane.Controls("Kreditrechner")

        ' Selecting Laufzeit first means the next line is a real change of selection even if
        ' Kreditsumme was already active. Its Deselected then hides grpLaufzeit again, and
        ' Kreditsumme_Selected shows only grpKreditsumme.
        Laufzeit.Select()
        Kreditsumme.Select()

    End Sub

    Private Sub Tabelle1_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown

    End Sub

    '<summary>
    'die Ereignisse (Change, Deselected, Selected) der Zelle "Kreditsumme" aktualisieren die Kreditsumme in der Steuerung bzw. blenden deren Gruppe ein und aus
    '</summary>
    Private Sub Kreditsumme_Change(ByVal Target As Excel.Range) Handles Kreditsumme.Change
        ' Value2 returns the plain number without Excel's Date or Currency conversion.
        ' "Currency" formats with the current culture, so 1500 becomes "1.500,00 €" under
        ' German settings.
        ctl.txtKreditsumme.Text = Format(Kreditsumme.Value2, "Currency")
    End Sub
    Private Sub Kreditsumme_Deselected(ByVal Target As Excel.Range) Handles Kreditsumme.Deselected
        ' Each input group is visible only while its own cell is selected.
        ctl.grpKreditsumme.Visible = False
    End Sub
    Private Sub Kreditsumme_Selected(ByVal Target As Excel.Range) Handles Kreditsumme.Selected
        ctl.grpKreditsumme.Visible = True
    End Sub

    Private Sub Laufzeit_Deselected(ByVal Target As Excel.Range) Handles Laufzeit.Deselected
        ctl.grpLaufzeit.Visible = False
    End Sub
    Private Sub Laufzeit_Selected(ByVal Target As Excel.Range) Handles Laufzeit.Selected
        ctl.grpLaufzeit.Visible = True
    End Sub

    Private Sub Tilgungssatz_Deselected(ByVal Target As Excel.Range) Handles Tilgungssatz.Deselected
        ctl.grpTilgungssatz.Visible = False
    End Sub
    Private Sub Tilgungssatz_Selected(ByVal Target As Excel.Range) Handles Tilgungssatz.Selected
        ctl.grpTilgungssatz.Visible = True
    End Sub

    Private Sub ExportsSelected(ByVal target As Excel.Range) Handles Belastung.Selected, Effektivzins.Selected, Restschuld.Selected
        ctl.grpExport.Visible = True
    End Sub

    ''' <summary>
    ''' target is compared by its Address string, so a selection of more than one cell never
    ''' matches and the export group is hidden.
    ''' </summary>
    Private Sub ExportsDeSelected(ByVal target As Excel.Range) Handles Belastung.Deselected, Effektivzins.Deselected, Restschuld.Deselected
        'Menü vorhanden lassen, weil auch Kategoriewechsel in der Tabelle über Button ausgeführt werden
        If (target.Address = Me.Belastung.Address Or _
            target.Address = Me.Effektivzins.Address Or _
            target.Address = Me.Restschuld.Address) Then

            ' Moving between Belastung, Effektivzins and Restschuld keeps the export group
            ' shown.
            ctl.grpExport.Visible = True
        Else
            ctl.grpExport.Visible = False
        End If

    End Sub

End Class
