Public Class ThisAddIn

    ''' <summary>
    ''' The add-in's commands are the ribbon XML of XMLToolbox.
    ''' </summary>
    Protected Overrides Function CreateRibbonExtensibilityObject() As Microsoft.Office.Core.IRibbonExtensibility
        Return New XMLToolbox()
    End Function

End Class
