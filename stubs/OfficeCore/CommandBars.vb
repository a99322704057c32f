' Stand-in for office.dll (Microsoft.Office.Core): the application's command bars, found by name, with
' the buttons the code adds (shown in the host window's tool strip), and the built-in commands the host
' program registers, found by id.
Public Class CommandBars
    ReadOnly Leisten As New Dictionary(Of String, CommandBar)(StringComparer.OrdinalIgnoreCase)
    ReadOnly Befehle As New List(Of CommandBarButton)

    ''' <summary>For the host: the window's tool strip, where the buttons the code adds show.</summary>
    Public Property Leiste As ToolStrip

    Default Public ReadOnly Property Item(Index As Object) As CommandBar
        Get
            Dim name = CStr(Index)
            If Not Leisten.ContainsKey(name) Then Leisten(name) = New CommandBar(name, Me)
            Return Leisten(name)
        End Get
    End Property

    ''' <summary>A new bar (the one of the name, if there is one).</summary>
    Public Function Add(Optional Name As Object = Nothing, Optional Position As Object = Nothing, Optional MenuBar As Object = Nothing, Optional Temporary As Object = Nothing) As CommandBar
        Return Item(Name)
    End Function

    ''' <summary>Whether the bar is there (Item makes it when asked for).</summary>
    Friend Function Hat(name As String) As Boolean
        Return Leisten.ContainsKey(name)
    End Function

    Friend Sub Entfernen(leiste As CommandBar)
        Leisten.Remove(leiste.Name)
    End Sub

    ''' <summary>For the host: a built-in command, its control id, its name (idMso), what it does and when it is enabled.</summary>
    Public Sub Eintragen(id As Integer, idMso As String, ausfuehren As Action, aktiv As Func(Of Boolean))
        Befehle.Add(New CommandBarButton(id, idMso, ausfuehren, aktiv))
    End Sub

    ''' <summary>The built-in command with the control id; Nothing if the host has none.</summary>
    Public Function FindControl(Optional Type As Object = Nothing, Optional Id As Object = Nothing, Optional Tag As Object = Nothing,
                                Optional Visible As Object = Nothing, Optional Recursive As Object = Nothing) As CommandBarControl
        Return Befehle.FirstOrDefault(Function(b) Id IsNot Nothing AndAlso b.Id = CInt(Id))
    End Function

    Public Function GetEnabledMso(idMso As String) As Boolean
        Dim befehl = Befehle.FirstOrDefault(Function(b) b.IdMso = idMso)
        Return befehl IsNot Nothing AndAlso befehl.Enabled
    End Function
End Class

Public Enum MsoControlType
    msoControlButton = 1
End Enum

Public Class CommandBar
    Public ReadOnly Property Name As String
    Public Property Visible As Boolean
    Public ReadOnly Property Controls As CommandBarControls
    Friend ReadOnly Leisten As CommandBars

    Friend Sub New(name As String, leisten As CommandBars)
        Me.Name = name
        Me.Leisten = leisten
        Controls = New CommandBarControls(Me)
    End Sub

    ''' <summary>Takes the bar and its controls away.</summary>
    Public Sub Delete()
        For Each c In Controls.Liste.ToList()
            c.Delete()
        Next
        Leisten.Entfernen(Me)
    End Sub

    ''' <summary>The first of the bar's controls with the given id and tag.</summary>
    Public Function FindControl(Optional Type As Object = Nothing, Optional Id As Object = Nothing, Optional Tag As Object = Nothing,
                                Optional Visible As Object = Nothing, Optional Recursive As Object = Nothing) As CommandBarControl
        Return Controls.Liste.FirstOrDefault(Function(c) (Id Is Nothing OrElse c.Id = CInt(Id)) AndAlso (Tag Is Nothing OrElse c.Tag = CStr(Tag)))
    End Function
End Class

Public Class CommandBarControls
    ReadOnly Leiste As CommandBar
    Friend ReadOnly Liste As New List(Of CommandBarControl)

    Friend Sub New(leiste As CommandBar)
        Me.Leiste = leiste
    End Sub

    ''' <summary>A new button at the end of the bar.</summary>
    Public Function Add(Optional Type As Object = Nothing, Optional Id As Object = Nothing, Optional Parameter As Object = Nothing,
                        Optional Before As Object = Nothing, Optional Temporary As Object = Nothing) As CommandBarControl
        Dim neu As New CommandBarButton(Leiste)
        Liste.Add(neu)
        Return neu
    End Function
End Class

Public MustInherit Class CommandBarControl
    Public ReadOnly Property Id As Integer
    Friend ReadOnly IdMso As String
    ReadOnly Aktiv As Func(Of Boolean)
    Public Property Tag As String = ""
    Friend Leiste As CommandBar
    Friend Knopf As ToolStripButton

    Protected Sub New(id As Integer, idMso As String, aktiv As Func(Of Boolean))
        Me.Id = id
        Me.IdMso = idMso
        Me.Aktiv = aktiv
    End Sub

    Public ReadOnly Property Enabled As Boolean
        Get
            Return Aktiv()
        End Get
    End Property

    Dim _Caption As String = ""

    Public Property Caption As String
        Get
            Return _Caption
        End Get
        Set(value As String)
            _Caption = value
            If Knopf IsNot Nothing Then Knopf.Text = value
        End Set
    End Property

    Public MustOverride Sub Execute()

    ''' <summary>Takes the control off its bar and out of the window.</summary>
    Public Sub Delete(Optional Temporary As Object = Nothing)
        Leiste?.Controls.Liste.Remove(Me)
        Knopf?.Dispose()
        Knopf = Nothing
    End Sub
End Class

Public Class CommandBarButton
    Inherits CommandBarControl

    ReadOnly Ausfuehren As Action

    Public Event Click(Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)

    Friend Sub New(id As Integer, idMso As String, ausfuehren As Action, aktiv As Func(Of Boolean))
        MyBase.New(id, idMso, aktiv)
        Me.Ausfuehren = ausfuehren
    End Sub

    ''' <summary>A button the code adds: shown in the window's tool strip, a click raises Click.</summary>
    Friend Sub New(leiste As CommandBar)
        MyBase.New(1, Nothing, Function() True)
        Me.Leiste = leiste
        Ausfuehren = Sub() RaiseEvent Click(Me, False)
        If leiste.Leisten.Leiste Is Nothing Then Return
        Knopf = New ToolStripButton()
        AddHandler Knopf.Click, Sub() Execute()
        leiste.Leisten.Leiste.Items.Add(Knopf)
    End Sub

    ''' <summary>Runs the command as a click does, if it is enabled.</summary>
    Public Overrides Sub Execute()
        If Enabled Then Ausfuehren()
    End Sub
End Class
