' Stand-in for Word's window (part of the stand-in for Microsoft.Office.Interop.Word): the host
' window with the active document's text, or with its XML tags where the markup is shown. Typing
' changes the document; selecting text selects it in the document.
Public Class Textfenster
    Inherits Microsoft.Office.Core.Hostfenster

    ReadOnly App As Application
    Friend ReadOnly Textfeld As New TextBox() With {.Multiline = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Both, .HideSelection = False}
    Dim Zeigt As Boolean

    Public Sub New(app As Application)
        MyBase.New("Word")
        Me.App = app
        Dokument.Controls.Add(Textfeld)
        app.CommandBars.Leiste = Befehle
        AddHandler Textfeld.TextChanged, AddressOf Getippt
        AddHandler Textfeld.MouseUp, AddressOf Markiert
        AddHandler Textfeld.KeyUp, AddressOf Markiert
    End Sub

    Private ReadOnly Property Doc As Document
        Get
            Return App.Documents.Aktiv
        End Get
    End Property

    ''' <summary>Shows the active document.</summary>
    Friend Sub Zeigen()
        Zeigt = True
        Text = "Word - " & If(Doc?.Name, "")
        Textfeld.ReadOnly = Doc Is Nothing OrElse Doc.ActiveWindow.View.ShowXMLMarkup <> 0
        Textfeld.Text = If(Doc Is Nothing, "", Doc.Anzeige().Replace(vbCr, vbCrLf))
        Zeigt = False
        Markieren()
    End Sub

    ''' <summary>Shows the document's selection.</summary>
    Friend Sub Markieren()
        If Textfeld.ReadOnly Then Return
        Zeigt = True
        Textfeld.Select(Feld(App.Selection.Start), Feld(App.Selection.Ende) - Feld(App.Selection.Start))
        Zeigt = False
    End Sub

    ''' <summary>The text box's position of a document position: each paragraph mark is a line break of two characters.</summary>
    Private Function Feld(stelle As Integer) As Integer
        Return stelle + Doc.Text.Take(stelle).Count(Function(z) z = ControlChars.Cr)
    End Function

    Private Function Stelle(feld As Integer) As Integer
        Return feld - Textfeld.Text.Take(feld).Count(Function(z) z = ControlChars.Lf)
    End Function

    ''' <summary>What was typed replaces the stretch of the document that differs.</summary>
    Private Sub Getippt(sender As Object, e As EventArgs)
        If Zeigt OrElse Doc Is Nothing Then Return
        Dim alt = Doc.Text
        Dim neu = Textfeld.Text.Replace(vbCrLf, vbCr)
        Dim vorn = 0
        While vorn < alt.Length AndAlso vorn < neu.Length AndAlso alt(vorn) = neu(vorn)
            vorn += 1
        End While
        Dim hinten = 0
        While hinten < alt.Length - vorn AndAlso hinten < neu.Length - vorn AndAlso alt(alt.Length - 1 - hinten) = neu(neu.Length - 1 - hinten)
            hinten += 1
        End While
        Doc.Ersetzen(vorn, alt.Length - hinten, neu.Substring(vorn, neu.Length - hinten - vorn))
    End Sub

    Private Sub Markiert(sender As Object, e As EventArgs)
        If Zeigt OrElse Doc Is Nothing OrElse Textfeld.ReadOnly Then Return
        Dim von = Stelle(Textfeld.SelectionStart)
        Doc.Range(von, Stelle(Textfeld.SelectionStart + Textfeld.SelectionLength)).Select()
    End Sub
End Class
