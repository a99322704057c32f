' Stand-in for Word's window (part of the stand-in for Microsoft.Office.Interop.Word): the host
' window with the active document's text, or with its XML tags where the markup is shown. Typing
' changes the document; selecting text selects it in the document.
Public Class Textfenster
    Inherits Microsoft.Office.Core.Hostfenster

    Friend ReadOnly App As Application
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
        ' Keys sent to Word (SendKeys) reach the window, those typed its text: both pass here first.
        KeyPreview = True
        AddHandler KeyDown, AddressOf Taste
    End Sub

    ''' <summary>Enter behind "=rand()" or "=rand(p,s)" fills the paragraph with p paragraphs of s sentences of sample text, as Word does.</summary>
    Private Sub Taste(sender As Object, e As KeyEventArgs)
        If e.KeyCode <> Keys.Enter OrElse Doc Is Nothing OrElse Textfeld.ReadOnly Then Return
        Dim stelle = Me.Stelle(Textfeld.SelectionStart)
        Dim absatz = Doc.Absaetze().First(Function(p) p.Item2 > stelle OrElse p.Item2 = Doc.Text.Length)
        Dim ende = If(Doc.Text(absatz.Item2 - 1) = ControlChars.Cr, absatz.Item2 - 1, absatz.Item2)
        Dim aufruf = Global.System.Text.RegularExpressions.Regex.Match(Doc.Text.Substring(absatz.Item1, ende - absatz.Item1), "^=rand\((\d*)\s*,?\s*(\d*)\)$", Global.System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        If Not aufruf.Success Then Return
        e.SuppressKeyPress = True
        Dim absaetze = If(aufruf.Groups(1).Value = "", 3, CInt(aufruf.Groups(1).Value))
        Dim saetze = If(aufruf.Groups(2).Value = "", 3, CInt(aufruf.Groups(2).Value))
        Dim muster = {"Mit Formatvorlagen erhalten Überschriften und Absätze ein einheitliches Aussehen.",
                      "Tabellen, Grafiken und Felder lassen sich an jeder Stelle des Dokuments einfügen.",
                      "Kopf- und Fußzeilen wiederholen sich auf jeder Seite des Abschnitts.",
                      "Die Rechtschreibprüfung markiert unbekannte Wörter während der Eingabe.",
                      "Ein Seriendruck verbindet ein Hauptdokument mit einer Datenquelle."}
        Dim beispiel = String.Join(vbCr, Enumerable.Range(0, absaetze).Select(Function(a) String.Join(" ", Enumerable.Range(0, saetze).Select(Function(s) muster((a * saetze + s) Mod muster.Length)))))
        Doc.Ersetzen(absatz.Item1, ende, beispiel)
        Doc.Application.Selection.Setzen(Doc, absatz.Item1 + beispiel.Length, absatz.Item1 + beispiel.Length)
    End Sub

    Private ReadOnly Property Doc As Document
        Get
            Return App.Documents.Aktiv
        End Get
    End Property

    Const Zellende = "¦"
    Const Bild = "□"

    ''' <summary>The text as the window shows it: paragraph marks as line breaks, cell ends and pictures as a sign each.</summary>
    Private Shared Function Sichtbar(text As String) As String
        Return text.Replace(vbCr, vbCrLf).Replace(ChrW(7), Zellende).Replace(ChrW(1), Bild)
    End Function

    ''' <summary>Shows the active document.</summary>
    Friend Sub Zeigen()
        Zeigt = True
        Text = "Word - " & If(Doc?.Name, "")
        Textfeld.ReadOnly = Doc Is Nothing OrElse Doc.ActiveWindow.View.ShowXMLMarkup <> 0
        Textfeld.Text = If(Doc Is Nothing, "", Sichtbar(Doc.Anzeige()))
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
        Dim neu = Textfeld.Text.Replace(vbCrLf, vbCr).Replace(Zellende, ChrW(7)).Replace(Bild, ChrW(1))
        Dim vorn = 0
        While vorn < alt.Length AndAlso vorn < neu.Length AndAlso alt(vorn) = neu(vorn)
            vorn += 1
        End While
        Dim hinten = 0
        While hinten < alt.Length - vorn AndAlso hinten < neu.Length - vorn AndAlso alt(alt.Length - 1 - hinten) = neu(neu.Length - 1 - hinten)
            hinten += 1
        End While
        Doc.Ersetzen(vorn, alt.Length - hinten, neu.Substring(vorn, neu.Length - hinten - vorn), True)
    End Sub

    Private Sub Markiert(sender As Object, e As EventArgs)
        If Zeigt OrElse Doc Is Nothing OrElse Textfeld.ReadOnly Then Return
        Dim von = Stelle(Textfeld.SelectionStart)
        Doc.Range(von, Stelle(Textfeld.SelectionStart + Textfeld.SelectionLength)).Select()
    End Sub
End Class
