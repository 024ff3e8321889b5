''' <summary>
''' Starts transfers on the test port and sends lines from the instrument's end, checking the
''' window's panels and buttons and the cells the received lines fill. Cell reads the program's
''' workbook between steps, and WaitFor pumps messages while the serial events arrive.
''' </summary>
Public Class TransferTests
    Inherits WindowTest

    Private ReadOnly main As frmMain = ShowMain()

    Private Sub StartOn(portName As String)
        main.SerialPort1.PortName = portName
        main.cmdStart.PerformClick()
    End Sub

    <Fact>
    Public Sub StartOpensThePortAndShowsItRunning()
        StartOn(Port)

        Assert.True(main.SerialPort1.IsOpen)
        Assert.Equal(Color.Lime, main.panComPort.BackColor)
        Assert.Equal(Color.Lime, main.panExcel.BackColor)
        Assert.Equal("Ready", main.panStatus.Text)
        Assert.False(main.cmdStart.Enabled)
        Assert.False(main.cmdComPorts.Enabled)
        Assert.True(main.cmdPause.Enabled)
        Assert.True(main.cmdStop.Enabled)
        ' A lower child index is higher in the z-order, so Pause is drawn in front of Resume.
        Assert.True(main.Controls.GetChildIndex(main.cmdPause) < main.Controls.GetChildIndex(main.cmdResume))
    End Sub

    <Fact>
    Public Sub StartOnAMissingPortShowsTheErrorAndChangesNothing()
        Dim shown As Boolean = False
        ' Registered before the click, since the error dialog's modal loop holds the click until
        ' the dialog is closed.
        WhenDialogOpens(Sub(dialog)
                            shown = True
                            dialog.Close()
                        End Sub)

        StartOn("/dev/ttySnoSuchPort")

        Assert.True(shown)
        Assert.False(main.SerialPort1.IsOpen)
        Assert.Null(modMain.appExcelForUs)
        Assert.Equal(Grey, main.panComPort.BackColor)
        Assert.True(main.cmdStart.Enabled)
        Assert.False(main.cmdStop.Enabled)
    End Sub

    <Fact>
    Public Sub ReceivedLinesBecomeRowsOfANewWorkbook()
        StartOn(Port)

        Send("12.5 7")
        Send("3  4 5")
        Send("")

        ' Each line gains CR LF, so 6+2, 6+2 and 0+2 bytes give 18.
        Assert.True(WaitFor(Function() main.panStatus.Text = "Bytes Received: 18"))
        Assert.True(modMain.appExcelForUs.Visible)
        ' Column 1 holds a number from 0 to 24 and the line's fields follow from column 2; the
        ' double space in the second line yields no empty cell, and the empty line adds no row.
        Assert.InRange(CDbl(Cell(1, 1)), 0, 24)
        Assert.Equal({"12.5", "7", Nothing}, {Cell(1, 2), Cell(1, 3), Cell(1, 4)})
        Assert.Equal({"3", "4", "5"}, {Cell(2, 2), Cell(2, 3), Cell(2, 4)})
        Assert.Null(Cell(3, 1))
    End Sub

    <Fact>
    Public Sub StartAppendsBelowTheRowsOfTheUsersSpreadsheet()
        ' Written as two tab-separated rows, the form that Workbooks.Open reads, so the first
        ' received line must land in row 3.
        File.WriteAllLines(Spreadsheet, {"10.1" & vbTab & "1", "10.2" & vbTab & "2"})
        StartOn(Port)

        Send("3")

        Assert.True(WaitFor(Function() Cell(3, 2) IsNot Nothing))
        Assert.Equal({"10.1", "1", "10.2", "2", "3"}, {Cell(1, 1), Cell(1, 2), Cell(2, 1), Cell(2, 2), Cell(3, 2)})
    End Sub

    <Fact>
    Public Sub LinesSentWhilePausedAreDropped()
        StartOn(Port)
        main.cmdPause.PerformClick()
        Assert.Equal(Color.Yellow, main.panComPort.BackColor)

        Send("1")
        Assert.True(WaitFor(Function() main.SerialPort1.BytesToRead = 0))
        Threading.Thread.Sleep(200) ' the read line reaches the paused check
        main.cmdResume.PerformClick()
        Send("2")

        Assert.True(WaitFor(Function() Cell(1, 2) IsNot Nothing))
        Assert.Equal("2", Cell(1, 2))
    End Sub

    <Fact>
    Public Sub StopClosesThePortAndALaterStartGoesOnBelow()
        StartOn(Port)
        Send("1")
        Assert.True(WaitFor(Function() Cell(1, 2) IsNot Nothing))

        main.cmdStop.PerformClick()

        Assert.False(main.SerialPort1.IsOpen)
        Assert.Equal(Grey, main.panComPort.BackColor)
        Assert.Equal(Grey, main.panExcel.BackColor)
        Assert.Equal("Stopped", main.panStatus.Text)
        Assert.True(main.cmdStart.Enabled)
        Assert.False(main.cmdPause.Enabled Or main.cmdResume.Enabled Or main.cmdStop.Enabled)
        main.cmdStart.PerformClick()
        Send("2")
        ' Row 2 after a restart shows that Start goes on below the row written before Stop instead
        ' of beginning again at row 1.
        Assert.True(WaitFor(Function() Cell(2, 2) IsNot Nothing))
        Assert.Equal("2", Cell(2, 2))
    End Sub
End Class
