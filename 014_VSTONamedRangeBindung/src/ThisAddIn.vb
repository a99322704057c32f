''' <summary>
''' Declares the add-in class with no members or event handlers.
''' </summary>
Public Class ThisAddIn

End Class
