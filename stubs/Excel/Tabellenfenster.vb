' Stand-in for Excel's window: the active sheet's cells as a grid. Selecting cells selects their
' rectangle's Range, typing into one sets its value; the tool strip and task pane come from the Hostfenster.
Imports System.Globalization
Imports Microsoft.Office.Core
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Public Class Tabellenfenster
    Inherits Hostfenster

    Friend ReadOnly App As Application
    ReadOnly Gitter As New DataGridView() With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
                                                 .SelectionMode = DataGridViewSelectionMode.CellSelect, .MultiSelect = True}
    Dim Blatt As Worksheet
    Dim Intern As Boolean

    Public Sub New(app As Application)
        MyBase.New("Excel")
        Me.App = app
        Dokument.Controls.Add(Gitter)
        ' The grid shows only columns A to L and rows 1 to 40, far fewer than an Excel sheet, so
        ' cells outside them are never displayed here.
        For s = 0 To 11
            Gitter.Columns.Add(CellReference.ConvertNumToColString(s), CellReference.ConvertNumToColString(s))
        Next
        Gitter.Rows.Add(40)
        For z = 0 To 39
            Gitter.Rows(z).HeaderCell.Value = (z + 1).ToString()
        Next
        app.CommandBars.Leiste = Befehle
        Dim speichern As New ToolStripButton("Speichern")
        AddHandler speichern.Click, Sub() app.ActiveWorkbook?.Save()
        Befehle.Items.Add(speichern)
        AddHandler Gitter.SelectionChanged, AddressOf ZelleGewaehlt
        AddHandler Gitter.CellEndEdit, AddressOf ZelleGeschrieben
        AddHandler Gitter.CellBeginEdit, Sub(s, e) Gitter.CurrentCell.Value = Blatt?.Range(Adresse(e.RowIndex, e.ColumnIndex)).Formula
    End Sub

    Protected Overrides Sub OnVisibleChanged(e As EventArgs)
        MyBase.OnVisibleChanged(e)
        If Visible Then Anzeigen()
    End Sub

    Private Shared Function Adresse(zeile As Integer, spalte As Integer) As String
        Return New CellReference(zeile, spalte).FormatAsString()
    End Function

    ''' <summary>Shows the active sheet's cells and selection.</summary>
    Friend Sub Anzeigen()
        Dim aktiv = App.ActiveSheet
        If aktiv Is Nothing Then Return
        If aktiv IsNot Blatt Then
            If Blatt IsNot Nothing Then RemoveHandler Blatt.Geaendert, AddressOf Anzeigen
            Blatt = aktiv
            AddHandler Blatt.Geaendert, AddressOf Anzeigen
        End If
        Text = "Excel - " & Blatt.Parent.Name & " - " & Blatt.Name
        Dim format As New DataFormatter(CultureInfo.CurrentCulture)
        Intern = True
        For z = 0 To Gitter.RowCount - 1
            Dim zeile = Blatt.Blatt.GetRow(z)
            For s = 0 To Gitter.ColumnCount - 1
                Dim c = If(zeile Is Nothing, Nothing, zeile.GetCell(s))
                Gitter(s, z).Value = If(c Is Nothing, "", format.FormatCellValue(c, Blatt.Parent.Rechner))
            Next
        Next
        ' The sheet's selection (A1 where it has none), unless the grid shows it already, or the grid's own
        ' selection waits to be taken and the application's is still the one shown before.
        Dim auswahl = If(App.Auswahl IsNot Nothing AndAlso App.Auswahl.Worksheet Is Blatt, App.Auswahl, Blatt.Range("A1"))
        Dim zeile2 = Math.Min(auswahl.Zeile2, Gitter.RowCount - 1), spalte2 = Math.Min(auswahl.Spalte2, Gitter.ColumnCount - 1)
        Dim gewaehlt = Gitter.SelectedCells.Cast(Of DataGridViewCell)().ToList()
        If (Not Wartet OrElse App.Auswahl IsNot Gezeigt) AndAlso auswahl.Zeile1 < Gitter.RowCount AndAlso auswahl.Spalte1 < Gitter.ColumnCount AndAlso
            (gewaehlt.Count <> (zeile2 - auswahl.Zeile1 + 1) * (spalte2 - auswahl.Spalte1 + 1) OrElse
             gewaehlt.Any(Function(c) c.RowIndex < auswahl.Zeile1 OrElse c.RowIndex > zeile2 OrElse c.ColumnIndex < auswahl.Spalte1 OrElse c.ColumnIndex > spalte2)) Then
            Gitter.ClearSelection()
            Gitter.CurrentCell = Gitter(auswahl.Spalte1, auswahl.Zeile1)
            For z = auswahl.Zeile1 To zeile2
                For s = auswahl.Spalte1 To spalte2
                    Gitter(s, z).Selected = True
                Next
            Next
        End If
        Gezeigt = App.Auswahl
        Intern = False
    End Sub

    ''' <summary>Selects the rectangle of the selected cells, once the grid has changed its selection.</summary>
    Private Sub ZelleGewaehlt(sender As Object, e As EventArgs)
        If Intern OrElse Blatt Is Nothing OrElse Wartet Then Return
        Wartet = True
        BeginInvoke(New Action(Sub()
                                   Wartet = False
                                   Dim zellen = Gitter.SelectedCells.Cast(Of DataGridViewCell)().ToList()
                                   If zellen.Count = 0 Then Return
                                   Blatt.Range(Adresse(zellen.Min(Function(c) c.RowIndex), zellen.Min(Function(c) c.ColumnIndex)),
                                               Adresse(zellen.Max(Function(c) c.RowIndex), zellen.Max(Function(c) c.ColumnIndex))).Select()
                               End Sub))
    End Sub

    Dim Wartet As Boolean
    Dim Gezeigt As Range

    Private Sub ZelleGeschrieben(sender As Object, e As DataGridViewCellEventArgs)
        If Blatt Is Nothing Then Return
        Dim text = Convert.ToString(Gitter(e.ColumnIndex, e.RowIndex).Value)
        BeginInvoke(New Action(Sub() Blatt.Range(Adresse(e.RowIndex, e.ColumnIndex)).Formula = text))
    End Sub
End Class
