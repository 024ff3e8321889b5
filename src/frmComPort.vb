Imports System.IO.Ports

Partial Friend Class frmComPort
    Inherits System.Windows.Forms.Form

    'Lists the serial ports and returns the one chosen; Cancel, or OK with none selected, keeps the
    'current port.
    Public Function GetPort() As String
        Dim sCurrentPort As String = frmMain.SerialPort1.PortName

        lstPorts.Items.Clear()
        lstPorts.Items.AddRange(SerialPort.GetPortNames())
        lstPorts.SelectedItem = sCurrentPort

        If Me.ShowDialog() = System.Windows.Forms.DialogResult.OK And lstPorts.SelectedIndex >= 0 Then
            GetPort = CStr(lstPorts.SelectedItem)
        Else
            GetPort = sCurrentPort
        End If
    End Function

End Class
