''' <summary>
''' Drives the port dialog through the main window's port button, checking that a chosen port
''' reaches the label and the serial port, and that Cancel or an empty selection keeps the old one.
''' </summary>
Public Class ComPortTests
    Inherits WindowTest

    Private ReadOnly main As frmMain = ShowMain()

    Private Sub SelectComPort(answer As Action(Of frmComPort))
        ' The handler is set before the click because ShowDialog holds the click until the dialog
        ' closes; the timer answers from inside that modal loop.
        WhenDialogOpens(Sub(dialog) answer(DirectCast(dialog, frmComPort)))
        main.cmdComPorts.PerformClick()
    End Sub

    <Fact>
    Public Sub TheChosenPortIsShownAndStartOpensIt()
        ' Starting from COM1 makes the later checks show the dialog's choice, not the old name.
        main.SerialPort1.PortName = "COM1"
        SelectComPort(Sub(dialog)
                          dialog.lstPorts.SelectedItem = Port
                          dialog.cmdOK.PerformClick()
                      End Sub)

        Assert.Equal(Port, main.lblComPort.Text)
        main.cmdStart.PerformClick()
        Assert.True(main.SerialPort1.IsOpen)
        Assert.Equal(Port, main.SerialPort1.PortName)
    End Sub

    <Fact>
    Public Sub CancelOrOKWithNothingSelectedKeepsThePort()
        main.SerialPort1.PortName = Port
        Dim listed As Object = Nothing
        SelectComPort(Sub(dialog)
                          listed = dialog.lstPorts.SelectedItem
                          ' Selecting the first entry before Cancel shows that a selection is
                          ' ignored when the dialog is cancelled.
                          dialog.lstPorts.SelectedIndex = 0
                          dialog.cmdCancel.PerformClick()
                      End Sub)
        Assert.Equal(Port, listed)
        Assert.Equal(Port, main.SerialPort1.PortName)

        SelectComPort(Sub(dialog)
                          dialog.lstPorts.SelectedIndex = -1
                          dialog.cmdOK.PerformClick()
                      End Sub)
        Assert.Equal(Port, main.SerialPort1.PortName)
        Assert.Equal(Port, main.lblComPort.Text)
    End Sub
End Class
