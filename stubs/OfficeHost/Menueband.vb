' Stand-in for Office's ribbon: shows an add-in's designer ribbons and its ribbon XML in the host
' window's tool strip, and calls the XML's callbacks by name, as Office does through IDispatch.
Imports System.Drawing
Imports System.Reflection
Imports System.Xml.Linq
Imports Microsoft.Office.Core
Imports Microsoft.Office.Tools.Ribbon

Public Class Menueband
    Implements IRibbonUI

    Shared ReadOnly Ui As XNamespace = "http://schemas.microsoft.com/office/2006/01/customui"
    ReadOnly Erweiterung As Object
    ReadOnly Elemente As New Dictionary(Of String, KeyValuePair(Of XElement, ToolStripItem))
    ReadOnly Ungueltig As New HashSet(Of String)
    Dim ImRueckruf As Boolean

    ''' <summary>Shows the designer ribbons' tabs, groups and controls and raises their Load.</summary>
    Public Shared Sub Zeigen(leiste As ToolStrip, ribbon As OfficeRibbon)
        For Each karte In ribbon.Tabs
            For Each gruppe In karte.Groups
                For Each steuerelement In gruppe.Items
                    leiste.Items.Add(Eintrag(steuerelement))
                Next
            Next
        Next
        ribbon.OnLoad()
    End Sub

    Private Shared Function Eintrag(steuerelement As RibbonControl) As ToolStripItem
        If TypeOf steuerelement Is RibbonSplitButton Then
            Dim teilen = CType(steuerelement, RibbonSplitButton)
            Dim knopf As New ToolStripSplitButton(teilen.Label, teilen.Image) With {.Name = teilen.Name}
            AddHandler knopf.ButtonClick, Sub() teilen.PerformClick()
            For Each kind In teilen.Items
                knopf.DropDownItems.Add(Eintrag(kind))
            Next
            Return knopf
        ElseIf TypeOf steuerelement Is RibbonDropDown Then
            Dim liste = CType(steuerelement, RibbonDropDown)
            Dim knopf As New ToolStripDropDownButton(liste.Label) With {.Name = liste.Name}
            knopf.DropDownItems.Add("")
            AddHandler knopf.DropDownOpening, Sub()
                                                  knopf.DropDownItems.Clear()
                                                  For Each punkt In liste.Items
                                                      knopf.DropDownItems.Add(punkt.Label)
                                                  Next
                                              End Sub
            Return knopf
        ElseIf TypeOf steuerelement Is RibbonMenu Then
            Dim menue = CType(steuerelement, RibbonMenu)
            Dim knopf As New ToolStripDropDownButton(menue.Label) With {.Name = menue.Name}
            knopf.DropDownItems.Add("")
            AddHandler knopf.DropDownOpening, Sub()
                                                  menue.LoadItems()
                                                  knopf.DropDownItems.Clear()
                                                  For Each kind In menue.Items
                                                      knopf.DropDownItems.Add(Eintrag(kind))
                                                  Next
                                              End Sub
            Return knopf
        Else
            Dim taste = CType(steuerelement, RibbonButton)
            Dim knopf As New ToolStripButton(taste.Label, If(taste.ShowImage, taste.Image, Nothing)) With {.Name = taste.Name}
            AddHandler knopf.Click, Sub() taste.PerformClick()
            Return knopf
        End If
    End Function

    ''' <summary>Shows the controls of the markup GetCustomUI returns and calls its onLoad.</summary>
    Public Shared Sub Zeigen(leiste As ToolStrip, erweiterung As IRibbonExtensibility, ribbonId As String)
        Dim band As New Menueband(leiste, erweiterung, ribbonId)
    End Sub

    Private Sub New(leiste As ToolStrip, erweiterung As IRibbonExtensibility, ribbonId As String)
        Me.Erweiterung = erweiterung
        Dim markup = XDocument.Parse(erweiterung.GetCustomUI(ribbonId)).Root
        For Each gruppe In markup.Descendants(Ui + "group")
            For Each element In gruppe.Elements()
                Dim knopf = Aufbauen(element)
                If knopf Is Nothing Then Continue For
                knopf.Name = element.@id
                leiste.Items.Add(knopf)
                Elemente(element.@id) = New KeyValuePair(Of XElement, ToolStripItem)(element, knopf)
            Next
        Next
        If markup.@onLoad IsNot Nothing Then Rufe(markup.@onLoad, Me)
        For Each id In Elemente.Keys
            Auffrischen(id)
        Next
    End Sub

    Private Function Aufbauen(element As XElement) As ToolStripItem
        Dim steuer As New Steuerelement(element.@id, element.@tag)
        Select Case element.Name.LocalName
            Case "button"
                Dim knopf As New ToolStripButton(element.@label)
                AddHandler knopf.Click, Sub() Aktion(element, steuer)
                Return knopf
            Case "toggleButton"
                Dim knopf As New ToolStripButton(element.@label)
                AddHandler knopf.Click, Sub() Aktion(element, steuer, Not knopf.Checked)
                Return knopf
            Case "gallery", "dropDown", "comboBox"
                Dim knopf As New ToolStripDropDownButton(element.@label)
                knopf.DropDownItems.Add("")
                AddHandler knopf.DropDownOpening, Sub() Auswahl(element, steuer, knopf)
                Return knopf
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>The items of a gallery or drop-down: its item elements, then those its callbacks give.</summary>
    Private Sub Auswahl(element As XElement, steuer As Steuerelement, knopf As ToolStripDropDownButton)
        knopf.DropDownItems.Clear()
        Dim eintraege = element.Elements(Ui + "item").Select(Function(i) New With {.id = i.@id, .label = i.@label, .tip = i.@supertip, .bild = CObj(Nothing)}).ToList()
        If element.@getItemCount IsNot Nothing Then
            For i = 0 To CInt(If(Rufe(element.@getItemCount, steuer), 0)) - 1
                eintraege.Add(New With {
                    .id = CStr(If(element.@getItemID Is Nothing, steuer.Id, Rufe(element.@getItemID, steuer, i))),
                    .label = CStr(Rufe(element.@getItemLabel, steuer, i)),
                    .tip = CStr(Rufe(element.@getItemSupertip, steuer, i)),
                    .bild = Rufe(element.@getItemImage, steuer, i)})
            Next
        End If
        For i = 0 To eintraege.Count - 1
            Dim nummer = i
            Dim eintrag = eintraege(i)
            Dim punkt = knopf.DropDownItems.Add(eintrag.label, TryCast(eintrag.bild, Image), Sub() Aktion(element, steuer, eintrag.id, nummer))
            punkt.ToolTipText = eintrag.tip
        Next
    End Sub

    ''' <summary>The control's onAction with its arguments; then what the callback invalidated is queried again.</summary>
    Private Sub Aktion(element As XElement, steuer As Steuerelement, ParamArray weitere As Object())
        If element.@onAction IsNot Nothing Then Rufe(element.@onAction, New Object() {steuer}.Concat(weitere).ToArray())
        If element.Name.LocalName = "toggleButton" Then Ungueltig.Add(steuer.Id)
        Abarbeiten()
    End Sub

    ''' <summary>Queries a control's label, image, enabled state and pressed state through its callbacks.</summary>
    Private Sub Auffrischen(id As String)
        Dim paar As KeyValuePair(Of XElement, ToolStripItem) = Nothing
        If Not Elemente.TryGetValue(id, paar) Then Return
        Dim element = paar.Key
        Dim knopf = paar.Value
        Dim steuer As New Steuerelement(id, element.@tag)
        If element.@getLabel IsNot Nothing Then knopf.Text = CStr(Rufe(element.@getLabel, steuer))
        If element.@getImage IsNot Nothing Then knopf.Image = TryCast(Rufe(element.@getImage, steuer), Image)
        If element.@getEnabled IsNot Nothing Then knopf.Enabled = CBool(If(Rufe(element.@getEnabled, steuer), True))
        If element.@getPressed IsNot Nothing AndAlso TypeOf knopf Is ToolStripButton Then
            CType(knopf, ToolStripButton).Checked = CBool(If(Rufe(element.@getPressed, steuer), False))
        End If
    End Sub

    Private Sub Abarbeiten()
        For Each id In Ungueltig.ToList()
            Auffrischen(id)
        Next
        Ungueltig.Clear()
    End Sub

    ''' <summary>Calls a callback by name; like Office, it goes on when the callback fails.</summary>
    Private Function Rufe(name As String, ParamArray argumente As Object()) As Object
        If name Is Nothing Then Return Nothing
        Dim methode = Erweiterung.GetType().GetMethod(name, BindingFlags.Public Or BindingFlags.Instance)
        If methode Is Nothing Then
            Console.Error.WriteLine("Ribbon: no callback " & name)
            Return Nothing
        End If
        Dim vorher = ImRueckruf
        ImRueckruf = True
        Try
            Return methode.Invoke(Erweiterung, argumente)
        Catch ex As TargetInvocationException
            Console.Error.WriteLine("Ribbon: " & name & ": " & ex.InnerException.Message)
            Return Nothing
        Finally
            ImRueckruf = vorher
        End Try
    End Function

    Public Sub Invalidate() Implements IRibbonUI.Invalidate
        Ungueltig.UnionWith(Elemente.Keys)
        If Not ImRueckruf Then Abarbeiten()
    End Sub

    Public Sub InvalidateControl(ControlID As String) Implements IRibbonUI.InvalidateControl
        Ungueltig.Add(ControlID)
        If Not ImRueckruf Then Abarbeiten()
    End Sub

    Private Class Steuerelement
        Implements IRibbonControl

        ReadOnly _Id, _Tag As String

        Public Sub New(id As String, tag As String)
            _Id = id
            _Tag = tag
        End Sub

        Public ReadOnly Property Id As String Implements IRibbonControl.Id
            Get
                Return _Id
            End Get
        End Property

        Public ReadOnly Property Context As Object Implements IRibbonControl.Context
            Get
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property Tag As String Implements IRibbonControl.Tag
            Get
                Return _Tag
            End Get
        End Property
    End Class
End Class
