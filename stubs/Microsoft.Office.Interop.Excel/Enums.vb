' Stand-in for Excel's automation objects: the enums the forms name, with only the members used, at Excel's values.
Public Enum XlHAlign
    xlHAlignCenter = -4108
End Enum

Public Enum XlVAlign
    xlVAlignCenter = -4108
End Enum

Public Enum XlLineStyle
    xlContinuous = 1
End Enum

Public Enum XlDirection
    xlUp = -4162
End Enum

Public Enum XlFindLookIn
    xlValues = -4163
End Enum

Public Enum XlLookAt
    xlWhole = 1
End Enum

Public Enum XlSearchOrder
    xlByRows = 1
End Enum

Public Enum XlSearchDirection
    xlNext = 1
End Enum

Public Enum XlFileFormat
    xlWorkbookDefault = 51
End Enum

Public Enum XlSaveAsAccessMode
    xlNoChange = 1
End Enum
