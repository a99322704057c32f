''' <summary>
''' Holds shared static references to the worksheet, the workbook and the ribbon collection so other
''' code can reach them without passing instances around. The worksheet and workbook references are
''' assigned once during startup, as Tabelle1.Initialize does for the sheet. Any later assignment
''' throws NotSupportedException. The ribbon collection is created on first read and the same
''' instance is returned afterwards.
''' </summary>
<System.Diagnostics.DebuggerNonUserCodeAttribute()> _
Friend NotInheritable Class Globals

    Private Shared _Tabelle1 As Global.Kreditrechner.Tabelle1

    Private Shared _ThisWorkbook As Global.Kreditrechner.ThisWorkbook

    Private Shared _ThisRibbonCollection As Global.Kreditrechner.ThisRibbonCollection

    Friend Shared Property Tabelle1() As Global.Kreditrechner.Tabelle1
        Get
            Return _Tabelle1
        End Get
        Set(ByVal value As Global.Kreditrechner.Tabelle1)
            ' Write-once: only the first assignment is kept, and reassigning even the same
            ' instance throws.
            If (_Tabelle1 Is Nothing) Then
                _Tabelle1 = value
            Else
                Throw New System.NotSupportedException()
            End If
        End Set
    End Property

    Private Sub New()
    End Sub

    Friend Shared Property ThisWorkbook() As Global.Kreditrechner.ThisWorkbook
        Get
            Return _ThisWorkbook
        End Get
        Set(ByVal value As Global.Kreditrechner.ThisWorkbook)
            If (_ThisWorkbook Is Nothing) Then
                _ThisWorkbook = value
            Else
                Throw New System.NotSupportedException()
            End If
        End Set
    End Property

    Friend Shared ReadOnly Property Ribbons() As Global.Kreditrechner.ThisRibbonCollection
        Get
            ' Created on first access rather than at type load, so reading Ribbons never returns
            ' Nothing.
            If (_ThisRibbonCollection Is Nothing) Then
                _ThisRibbonCollection = New Global.Kreditrechner.ThisRibbonCollection()
            End If
            Return _ThisRibbonCollection
        End Get
    End Property
End Class
