''' <summary>
''' Runs the program's entry point and the main window's Close button, checking the title, the
''' default port, and what Close stops, quits and saves.
''' </summary>
Public Class ProgramTests
    Inherits WindowTest

    <Fact>
    Public Sub StartShowsTheTitleAndCOM1WhenNoPortIsSaved()
        Try
            ' With no saved port, the label must fall back to COM1.
            DeleteSetting("SiSNET", "Communication")
        Catch ex As ArgumentException ' nothing saved yet
        End Try
        Dim title As String = "", port As String = ""
        ' Main blocks in the window's message loop, so a timer started first reads the window from
        ' inside that loop and closes it to let Main return.
        Dim timer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                timer.Dispose()
                title = Global.SiSNET.My.MyProject.Forms.frmMain.Text
                port = Global.SiSNET.My.MyProject.Forms.frmMain.lblComPort.Text
                Global.SiSNET.My.MyProject.Forms.frmMain.Close()
            End Sub
        timer.Start()

        modMain.Main() ' returns when the window closes

        Assert.Equal("SiSNET v1.0.0", title)
        Assert.Equal("COM1", port)
    End Sub

    <Fact>
    Public Sub CloseStopsTheTransferQuitsExcelAndSavesThePort()
        Dim main As frmMain = ShowMain()
        main.SerialPort1.PortName = Port
        main.cmdStart.PerformClick()

        main.cmdClose.PerformClick()

        Assert.Equal("Stopped", main.panStatus.Text)
        Assert.Null(modMain.appExcelForUs)
        Assert.Equal(Port, GetSetting("SiSNET", "Communication", "ComPort"))
        ' The closed window's default instance is made anew, so the new window's label must show
        ' the saved port.
        Assert.Equal(Port, ShowMain().lblComPort.Text)
    End Sub
End Class
