' Stand-in for office.dll (Microsoft.Office.Core): the application's command bars, found by name, and
' the built-in commands the host program registers, found by id.
Public Class CommandBars
    ReadOnly Leisten As New Dictionary(Of String, CommandBar)(StringComparer.OrdinalIgnoreCase)
    ReadOnly Befehle As New List(Of CommandBarButton)

    Default Public ReadOnly Property Item(Index As Object) As CommandBar
        Get
            Dim name = CStr(Index)
            If Not Leisten.ContainsKey(name) Then Leisten(name) = New CommandBar(name)
            Return Leisten(name)
        End Get
    End Property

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

Public Class CommandBar
    Public ReadOnly Property Name As String
    Public Property Visible As Boolean

    Public Sub New(name As String)
        Me.Name = name
    End Sub
End Class

Public MustInherit Class CommandBarControl
    Public ReadOnly Property Id As Integer
    Friend ReadOnly IdMso As String
    ReadOnly Aktiv As Func(Of Boolean)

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

    Public MustOverride Sub Execute()
End Class

Public Class CommandBarButton
    Inherits CommandBarControl

    ReadOnly Ausfuehren As Action

    Friend Sub New(id As Integer, idMso As String, ausfuehren As Action, aktiv As Func(Of Boolean))
        MyBase.New(id, idMso, aktiv)
        Me.Ausfuehren = ausfuehren
    End Sub

    ''' <summary>Runs the command as a click does, if it is enabled.</summary>
    Public Overrides Sub Execute()
        If Enabled Then Ausfuehren()
    End Sub
End Class
