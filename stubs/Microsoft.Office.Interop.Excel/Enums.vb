' Stand-in for the Microsoft Office primary interop assemblies (Microsoft.Office.Interop.Excel and
' Microsoft.Office.Core): the enumerations their callers name, with Excel's numbers. Written from
' the callers in this code; the workbooks are read and written by the NuGet package ClosedXML 0.95.4.
Namespace Microsoft.Office.Interop.Excel

    Public Enum XlHAlign As Integer
        xlHAlignCenter = -4108
        xlHAlignLeft = -4131
        xlHAlignRight = -4152
    End Enum

    Public Enum XlVAlign As Integer
        xlVAlignCenter = -4108
        xlVAlignTop = -4160
        xlVAlignBottom = -4107
    End Enum

    Public Enum XlDVType As Integer
        xlValidateList = 3
        xlValidateTextLength = 6
        xlValidateCustom = 7
    End Enum

    Public Enum XlDVAlertStyle As Integer
        xlValidAlertStop = 1
        xlValidAlertInformation = 3
    End Enum

    Public Enum XlFormatConditionOperator As Integer
        xlBetween = 1
        xlEqual = 3
        xlLessEqual = 8
    End Enum

    Public Enum XlFileFormat As Integer
        xlOpenXMLWorkbook = 51
        xlOpenXMLWorkbookMacroEnabled = 52
        xlExcel8 = 56
    End Enum

    Public Enum XlFixedFormatType As Integer
        xlTypePDF = 0
    End Enum

    Public Enum XlFixedFormatQuality As Integer
        xlQualityStandard = 0
    End Enum

End Namespace

Namespace Microsoft.Office.Core

    Public Enum MsoTextOrientation As Integer
        msoTextOrientationHorizontal = 1
    End Enum

    Public Enum MsoTriState As Integer
        msoTrue = -1
        msoFalse = 0
    End Enum

    Public Enum MsoLineStyle As Integer
        msoLineSingle = 1
        msoLineThinThin = 2
    End Enum

End Namespace
