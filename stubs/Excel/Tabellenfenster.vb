' Stand-in for Excel's window: the active sheet's cells as a grid. Selecting a cell selects its
' Range, typing into one sets its value; the tool strip and task pane come from the Hostfenster.
Imports System.Globalization
Imports Microsoft.Office.Core
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Public Class Tabellenfenster
    Inherits Hostfenster

    Friend ReadOnly App As Application
    ReadOnly Gitter As New DataGridView() With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
                                                 .SelectionMode = DataGridViewSelectionMode.CellSelect, .MultiSelect = False}
    Dim Blatt As Worksheet
    Dim Intern As Boolean

    Public Sub New(app As Application)
        MyBase.New("Excel")
        Me.App = app
        Dokument.Controls.Add(Gitter)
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
        AddHandler Gitter.CurrentCellChanged, AddressOf ZelleGewaehlt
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
        Dim auswahl = App.Auswahl
        If auswahl IsNot Nothing AndAlso auswahl.Worksheet Is Blatt AndAlso auswahl.Zeile1 < Gitter.RowCount AndAlso auswahl.Spalte1 < Gitter.ColumnCount Then
            Gitter.CurrentCell = Gitter(auswahl.Spalte1, auswahl.Zeile1)
        End If
        Intern = False
    End Sub

    Private Sub ZelleGewaehlt(sender As Object, e As EventArgs)
        If Intern OrElse Blatt Is Nothing OrElse Gitter.CurrentCell Is Nothing Then Return
        Blatt.Range(Adresse(Gitter.CurrentCell.RowIndex, Gitter.CurrentCell.ColumnIndex)).Select()
    End Sub

    Private Sub ZelleGeschrieben(sender As Object, e As DataGridViewCellEventArgs)
        If Blatt Is Nothing Then Return
        Dim text = Convert.ToString(Gitter(e.ColumnIndex, e.RowIndex).Value)
        BeginInvoke(New Action(Sub() Blatt.Range(Adresse(e.RowIndex, e.ColumnIndex)).Formula = text))
    End Sub
End Class
