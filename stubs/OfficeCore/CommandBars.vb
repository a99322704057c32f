' Stand-in for office.dll (Microsoft.Office.Core): the application's command bars, found by name.
Public Class CommandBars
    ReadOnly Leisten As New Dictionary(Of String, CommandBar)(StringComparer.OrdinalIgnoreCase)

    Default Public ReadOnly Property Item(Index As Object) As CommandBar
        Get
            Dim name = CStr(Index)
            If Not Leisten.ContainsKey(name) Then Leisten(name) = New CommandBar(name)
            Return Leisten(name)
        End Get
    End Property
End Class

Public Class CommandBar
    Public ReadOnly Property Name As String
    Public Property Visible As Boolean

    Public Sub New(name As String)
        Me.Name = name
    End Sub
End Class
