' Keeps shared references to the worksheet, the workbook and the ribbon collection so other code
' can reach them through the class. The worksheet and workbook properties are write-once: the
' first non-Nothing value stays, and any later assignment throws NotSupportedException. The ribbon
' collection is created on its first read.
Option Strict On
Option Explicit On


<System.Diagnostics.DebuggerNonUserCode(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0")> _
Friend NotInheritable Class Globals
    
    Private Shared _Tabelle1 As Tabelle1
    Private Shared _ThisWorkbook As ThisWorkbook
    Private Shared _ThisRibbonCollection As ThisRibbonCollection

    Friend Shared Property Tabelle1() As Tabelle1
        Get
            Return _Tabelle1
        End Get
        Set(ByVal value As Tabelle1)
            ' Setting Nothing while the field is still Nothing leaves it open, so a real object
            ' can still be assigned afterwards.
            If (_Tabelle1 Is Nothing) Then
                _Tabelle1 = value
            Else
                Throw New System.NotSupportedException()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The private constructor blocks instantiation, since every member is shared.
    ''' </summary>
    Private Sub New()
    End Sub
    
    Friend Shared Property ThisWorkbook() As ThisWorkbook
        Get
            Return _ThisWorkbook
        End Get
        Set(ByVal value As ThisWorkbook)
            If (_ThisWorkbook Is Nothing) Then
                _ThisWorkbook = value
            Else
                Throw New System.NotSupportedException()
            End If
        End Set
    End Property
    
    Friend Shared ReadOnly Property Ribbons() As ThisRibbonCollection
        Get
            ' Built on the first read; every later read returns the same instance.
            If (_ThisRibbonCollection Is Nothing) Then
                _ThisRibbonCollection = New ThisRibbonCollection()
            End If
            Return _ThisRibbonCollection
        End Get
    End Property
End Class
