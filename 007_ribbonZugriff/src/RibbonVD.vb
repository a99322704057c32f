''' <summary>
''' Handles the clicks of designer controls and adds a code-created button to Menu1 when the menu
''' loads its items. Each click handler shows its own message box. btn exists once per ribbon
''' instance, so every ItemsLoading reuses the same button object.
''' </summary>
Public Class RibbonVD
    Private WithEvents btn As New Microsoft.Office.Tools.Ribbon.RibbonButton
    Private Sub Ribbon2_Load(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonUIEventArgs) Handles MyBase.Load

    End Sub

    Private Sub Menu1_ItemsLoading(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Menu1.ItemsLoading
        btn.Label = "Button"
        ' The Contains check stops a later ItemsLoading from adding the same button a second time.
        If Not Menu1.Items.Contains(btn) Then
            Menu1.Items.Add(btn)
        End If
    End Sub

    Private Sub SplitButton1_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles SplitButton1.Click
        MsgBox("Klick 3")
    End Sub
    Private Sub btn_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles btn.Click
        MsgBox("Klick 2")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles Button1.Click
        MsgBox("Klick 1")
    End Sub
End Class
