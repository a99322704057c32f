' Stand-in for the smart tags of VSTO 3.0 (Microsoft.Office.Tools.Excel): a tag with its terms and
' actions. Once the workbook holds a tag, selecting a cell whose text holds one of its terms offers
' the tag's actions in the host window's tool strip; choosing one raises its Click.
Imports System.Collections.Specialized
Imports System.Text.RegularExpressions
Imports ExcelInterop = Microsoft.Office.Interop.Excel

Namespace Microsoft.Office.Tools.Excel

    Public Delegate Sub ActionClickEventHandler(sender As Object, e As ActionEventArgs)

    Public Class ActionEventArgs
        Inherits EventArgs

        ''' <summary>The recognized term.</summary>
        Public ReadOnly Property Text As String
        Public ReadOnly Property Range As ExcelInterop.Range

        Public Sub New(range As ExcelInterop.Range, text As String)
            Me.Range = range
            Me.Text = text
        End Sub
    End Class

    Public Class Action
        Public Property Caption As String
        Public Event Click As ActionClickEventHandler

        Public Sub New(caption As String)
            Me.Caption = caption
        End Sub

        Friend Sub Ausloesen(range As ExcelInterop.Range, text As String)
            RaiseEvent Click(Me, New ActionEventArgs(range, text))
        End Sub
    End Class

    Public Class SmartTag
        Public ReadOnly Property SmartTagType As String
        Public ReadOnly Property Caption As String
        Public ReadOnly Property Terms As New StringCollection()
        Public Property Actions As Action()

        Public Sub New(smartTagType As String, caption As String)
            Me.SmartTagType = smartTagType
            Me.Caption = caption
        End Sub
    End Class

    Public Class SmartTagCollection
        ReadOnly Mappe As ExcelInterop.Workbook
        ReadOnly Tags As New List(Of SmartTag)
        Dim Angebot As ToolStripDropDownButton

        Friend Sub New(mappe As ExcelInterop.Workbook)
            Me.Mappe = mappe
        End Sub

        Public Sub Add(smartTag As SmartTag)
            If Angebot Is Nothing Then
                Angebot = New ToolStripDropDownButton() With {.Visible = False}
                Mappe.Application.Fenster.Befehle.Items.Add(Angebot)
                For Each blatt As ExcelInterop.Worksheet In Mappe.Worksheets
                    AddHandler blatt.SelectionChange, AddressOf Gewaehlt
                Next
            End If
            Tags.Add(smartTag)
        End Sub

        ''' <summary>Offers the actions of the first tag one of whose terms stands in the cell.</summary>
        Private Sub Gewaehlt(Target As ExcelInterop.Range)
            Angebot.DropDownItems.Clear()
            Dim text = Convert.ToString(Target.Value2)
            Dim treffer = (From tag In Tags From begriff In tag.Terms.Cast(Of String)()
                           Where Regex.IsMatch(text, "\b" & Regex.Escape(begriff) & "\b", RegexOptions.IgnoreCase)
                           Select New With {tag, begriff}).FirstOrDefault()
            Angebot.Visible = treffer IsNot Nothing
            If treffer Is Nothing Then Return
            Angebot.Text = treffer.tag.Caption & ": " & treffer.begriff
            For Each aktion In treffer.tag.Actions
                Dim a = aktion
                Angebot.DropDownItems.Add(a.Caption, Nothing, Sub() a.Ausloesen(Target, treffer.begriff))
            Next
        End Sub
    End Class
End Namespace
