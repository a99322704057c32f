' Stand-in for the Office application's window (part of the stand-in for office.dll,
' Microsoft.Office.Core): one plain window with a tool strip for the commands the code adds, the
' document in the middle and, on the right, the task pane (ActionsPane) once it holds a control.
Public Class Hostfenster
    Inherits Form

    Public ReadOnly Befehle As New ToolStrip()
    Public ReadOnly Dokument As New Panel() With {.Dock = DockStyle.Fill}
    Public ReadOnly Aufgabenbereich As New Panel() With {.Dock = DockStyle.Right, .Width = 320, .Visible = False, .AutoScroll = True}

    Public Sub New(titel As String)
        Text = titel
        Size = New Drawing.Size(1000, 640)
        Controls.Add(Dokument)
        Controls.Add(Aufgabenbereich)
        Controls.Add(Befehle)
        AddHandler Aufgabenbereich.ControlAdded, Sub() Aufgabenbereich.Visible = True
    End Sub
End Class
