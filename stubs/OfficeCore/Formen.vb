' Stand-in for office.dll (Microsoft.Office.Core): the enumerations of shapes, fills and lines.
Public Enum MsoTriState
    msoFalse = 0
    msoCTrue = 1
    msoTrue = -1
End Enum

Public Enum MsoTextOrientation
    msoTextOrientationHorizontal = 1
End Enum

Public Enum MsoGradientStyle
    msoGradientHorizontal = 1
End Enum
