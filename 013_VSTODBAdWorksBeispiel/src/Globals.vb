''' <summary>
''' Keeps one shared reference each to the workbook host object and the Tabelle1 worksheet host
''' object, so other code can reach them through Globals without passing them around. Each object
''' stores itself here from its own Initialize. A second non-Nothing assignment to either property
''' throws NotSupportedException. Ribbons creates an empty ThisRibbonCollection on its first read
''' and returns that same instance on every later read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
 System.Diagnostics.DebuggerNonUserCode()> _
Friend NotInheritable Class Globals

    Private Shared _Tabelle1 As Tabelle1

    Private Shared _ThisWorkbook As ThisWorkbook

    Private Shared _ThisRibbonCollection As ThisRibbonCollection

    Private Sub New()
        MyBase.New()
    End Sub

    Friend Shared Property Tabelle1() As Tabelle1
        Get
            Return _Tabelle1
        End Get
        Set(ByVal value As Tabelle1)
            ' Only an empty slot accepts a value, so each reference is write-once. Assigning
            ' Nothing while the slot is empty leaves it empty, and a later real value is still
            ' accepted.
            If (_Tabelle1 Is Nothing) Then
                _Tabelle1 = value
            Else
                Throw New System.NotSupportedException()
            End If
        End Set
    End Property

    Friend Shared Property ThisWorkbook() As ThisWorkbook
        Get
            Return _ThisWorkbook
        End Get
        Set(ByVal value As ThisWorkbook)
            ' Same write-once rule as Tabelle1: a second Initialize of a workbook object in the
            ' same process would throw here.
            If (_ThisWorkbook Is Nothing) Then
                _ThisWorkbook = value
            Else
                Throw New System.NotSupportedException()
            End If
        End Set
    End Property

    Friend Shared ReadOnly Property Ribbons() As ThisRibbonCollection
        Get
            ' The collection is created on first read rather than in a constructor, because the
            ' class has only a private constructor and is never instantiated.
            If (_ThisRibbonCollection Is Nothing) Then
                _ThisRibbonCollection = New ThisRibbonCollection()
            End If
            Return _ThisRibbonCollection
        End Get
    End Property

End Class

<System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
 System.Diagnostics.DebuggerNonUserCode()> _
Friend NotInheritable Class ThisRibbonCollection
    Inherits Microsoft.Office.Tools.Ribbon.RibbonReadOnlyCollection

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
    End Sub

End Class
