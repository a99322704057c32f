' Holds one shared reference each to the Tabelle1 sheet and the ThisWorkbook object, so other
' code, such as the sheet's startup handler, can reach them; each getter returns Nothing until
' assigned.
Option Explicit On
<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
Friend NotInheritable Class Globals

    Private Shared _Tabelle1 As Global.Kreditrechner2005.Tabelle1

    Private Shared _ThisWorkbook As Global.Kreditrechner2005.ThisWorkbook

    Friend Shared Property Tabelle1() As Global.Kreditrechner2005.Tabelle1
        Get
            Return _Tabelle1
        End Get
        Set(ByVal value As Global.Kreditrechner2005.Tabelle1)
            ' Write-once: the first assignment sticks, and any later one, even with the same
            ' object, throws NotSupportedException.
            If (_Tabelle1 Is Nothing) Then
                _Tabelle1 = value
            Else
                Throw New System.NotSupportedException()
            End If
        End Set
    End Property

    Friend Shared Property ThisWorkbook() As Global.Kreditrechner2005.ThisWorkbook
        Get
            Return _ThisWorkbook
        End Get
        Set(ByVal value As Global.Kreditrechner2005.ThisWorkbook)
            ' Same write-once rule as Tabelle1.
            If (_ThisWorkbook Is Nothing) Then
                _ThisWorkbook = value
            Else
                Throw New System.NotSupportedException()
            End If
        End Set
    End Property

End Class
