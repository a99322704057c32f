''' <summary>
''' Holds shared, process-wide references: the add-in instance, which is set once during startup,
''' and a ribbon collection that is created on its first read. The private constructor means Globals
''' is never instantiated, so all code reaches these values through its shared properties.
''' ThisRibbonCollection adds nothing to its read-only base collection.
''' </summary>
<System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
 System.Diagnostics.DebuggerNonUserCode()> _
Friend NotInheritable Class Globals

  Private Shared _ThisAddIn As ThisAddIn

  Private Shared _ThisRibbonCollection As ThisRibbonCollection

  Private Sub New()
    MyBase.New()
  End Sub

  Friend Shared Property ThisAddIn() As ThisAddIn

    Get

      Return _ThisAddIn

    End Get

    Set(ByVal value As ThisAddIn)

      ' Only the first assignment is stored. Any later one throws NotSupportedException, so the
      ' instance registered at startup stays in place for the rest of the process.
      If _ThisAddIn Is Nothing Then
        _ThisAddIn = value
      Else
        Throw New System.NotSupportedException()
      End If

    End Set

  End Property

  Friend Shared ReadOnly Property Ribbons() As ThisRibbonCollection

    Get

      If _ThisRibbonCollection Is Nothing Then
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
