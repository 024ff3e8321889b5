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

    'Starts Excel and opens the user's spreadsheet in My Documents, or a new workbook when there is
    'none. The program's own folder stands in where My Documents can't be had.
    Public Sub OpenWorkbookForUser()
        Dim sFolder As String = My.Application.Info.DirectoryPath
        Dim sFile As String

        GetFolderPath(CSIDL_PERSONAL, sFolder)
        sFile = System.IO.Path.Combine(sFolder, sSpreadsheet)

        appExcelForUs = CreateObject("Excel.Application")
        appExcelForUs.Visible = True
        If System.IO.File.Exists(sFile) Then
            wbForUser = appExcelForUs.Workbooks.Open(sFile)
        Else
            wbForUser = appExcelForUs.Workbooks.Add()
        End If
    End Sub

    Public Function getDecimalTimeSinceMidnight() As Double
        Dim lSecondsSinceMidnight As Integer
        lSecondsSinceMidnight = CInt(DateAndTime.Timer)
        ' Timer counts seconds since midnight, rounded here to whole seconds; 45000 seconds gives
        ' 12.5 hours.
        getDecimalTimeSinceMidnight = lSecondsSinceMidnight / 3600
    End Function

End Module
