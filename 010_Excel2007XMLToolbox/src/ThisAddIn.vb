Public Class ThisAddIn

    ''' <summary>
    ''' The add-in's commands are the ribbon XML of XMLToolbar.
    ''' </summary>
    Protected Overrides Function CreateRibbonExtensibilityObject() As Microsoft.Office.Core.IRibbonExtensibility
        Return New XMLToolbar()
    End Function

End Class
