Option Strict Off
Option Explicit On 

Imports Excel = Microsoft.Office.Interop.Excel 'imports the Office library object automation

Module modMain

    Public appExcelForUs As Excel.Application
    Private Const sSpreadsheet As String = "spreadsheet.xls"
    Public wbForUser As Excel.Workbook

    Public Sub Main()
        'load the form
        Application.Run(frmMain)
    End Sub

    Public Function getDecimalTimeSinceMidnight() As Double
        Dim sTime As String
        Dim lSecondsSinceMidnight As Integer
        sTime = TimeString
        lSecondsSinceMidnight = CInt(DateAndTime.Timer)
        ' Timer counts seconds since midnight, rounded here to whole seconds; 45000 seconds gives
        ' 12.5 hours.
        getDecimalTimeSinceMidnight = lSecondsSinceMidnight / 3600
    End Function

End Module
