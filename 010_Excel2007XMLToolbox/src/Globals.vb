''' <summary>
''' Shared access point to the add-in.
''' </summary>
<System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "9.0.0.0"), _
 System.Diagnostics.DebuggerNonUserCode()> _
Friend NotInheritable Class Globals

    Private Shared _ThisAddIn As ThisAddIn

    Private Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Can be set only once; a second assignment throws NotSupportedException.
    ''' </summary>
    Friend Shared Property ThisAddIn() As ThisAddIn
        Get
            Return _ThisAddIn
        End Get
        Set(ByVal value As ThisAddIn)
            If (_ThisAddIn Is Nothing) Then
                _ThisAddIn = value
            Else
                Throw New System.NotSupportedException()
            End If
        End Set
    End Property
End Class
