''' <summary>
''' Shows the three forms: the spreadsheet and presentation forms beside the Word form, whose closing
''' ends the program.
''' </summary>
Module Start

  Sub Main()
    Application.EnableVisualStyles()
    Call New spreadsheetDocuments().Show()
    Call New presentationDocuments().Show()
    Application.Run(New wordprocessingDocuments())
  End Sub

End Module
