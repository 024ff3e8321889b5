Imports Microsoft.Office.Interop
Imports System.IO.Ports
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
    Private Declare Function BringWindowToTop Lib "user32" (ByVal hWnd As Integer) As Integer

    Private ExcelRowNumber As Integer                'Tracks the next available row

    'Operational modes
    Private OperationalMode As Short    'Mode of operation

    Private Const MODE_DISABLED As Short = 0   'When SiS is stopped
    Private Const MODE_ENABLED As Short = 1    'When SiS is started
    ''' <summary>
    ''' Paused is -1, distinct from stopped (0) and started (1).
    ''' </summary>
    Private Const MODE_PAUSED As Short = -1    'When SiS is paused


    'Data storage array
    Private ExcelRow(1, 256) As String

    Private InBuffer As String 'Stores incoming data from COM port
    Private BytesReceived As Integer                    'Tracks the number of characters received

    'Error codes
    Private Const RPC_E_CALL_REJECTED As Integer = -2147418111

    'Access routine for ComPort data
    Private Function ReadComPort() As String
        ReadComPort = ""
    End Function

    'Required by Windows Form Designer
    Public Sub New()
        MyBase.New()        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdStart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStart.Click
        Try
            SerialPort1.Open()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Start")
            Exit Sub
        End Try

        If appExcelForUs Is Nothing Then
            OpenWorkbookForUser()
            ' Rows already in an opened spreadsheet are kept: logging goes on below them.
            ExcelRowNumber = 1
            Do While CStr(wbForUser.Worksheets(1).Cells(ExcelRowNumber, 1).Value) <> ""
                ExcelRowNumber = ExcelRowNumber + 1
            Loop
        End If

        OperationalMode = MODE_ENABLED
        cmdStart.Enabled = False
        cmdComPorts.Enabled = False
        cmdPause.Enabled = True
        cmdStop.Enabled = True
        cmdPause.BringToFront()
        panComPort.BackColor = System.Drawing.Color.Lime
        panComPort.Refresh()
        panExcel.BackColor = System.Drawing.Color.Lime
        panExcel.Refresh()
        panStatus.Text = "Ready"
        panStatus.Refresh()
    End Sub

    'The stopping that Stop and closing share. Excel and the workbook stay open.
    Private Sub SharedStop()
        If SerialPort1.IsOpen Then
            SerialPort1.Close()
        End If
        cmdStart.Enabled = True
        cmdComPorts.Enabled = True
        cmdPause.Enabled = False
        cmdResume.Enabled = False
        cmdStop.Enabled = False
        cmdPause.BringToFront()
        panComPort.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
        panComPort.Refresh()
        panExcel.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
        panExcel.Refresh()
        panStatus.Text = "Stopped"
        panStatus.Refresh()
    End Sub

    Private Sub cmdComPorts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdComPorts.Click
        Me.SerialPort1.PortName = frmComPort.GetPort()
        Me.lblComPort.Text = Me.SerialPort1.PortName
        Me.lblComPort.Refresh()
    End Sub

    Private Sub cmdPause_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPause.Click
        ' Pause does nothing unless a transfer is running, and Resume does nothing unless it is
        ' paused.
        If OperationalMode = MODE_ENABLED Then
            OperationalMode = MODE_PAUSED
            cmdPause.Enabled = False
            cmdResume.Enabled = True
            ' Pause and Resume sit at the same location, so the one brought to the front is the
            ' one the user sees.
            cmdResume.BringToFront()
            panComPort.BackColor = System.Drawing.Color.Yellow
            panComPort.Refresh()
            panExcel.BackColor = System.Drawing.Color.Yellow
            panExcel.Refresh()
            panStatus.Text = "Paused"
            panStatus.Refresh()
        End If
    End Sub

    Private Sub cmdResume_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdResume.Click
        If OperationalMode = MODE_PAUSED Then
            cmdResume.Enabled = False
            cmdPause.Enabled = True
            cmdPause.BringToFront()
            panComPort.BackColor = System.Drawing.Color.Lime
            panComPort.Refresh()
            panExcel.BackColor = System.Drawing.Color.Lime
            panExcel.Refresh()
            ' Shows "Ready" before any data arrives, otherwise a count such as "Bytes Received:
            ' 42".
            panStatus.Text = IIf((BytesReceived = 0), "Ready", "Bytes Received: " & BytesReceived.ToString)
            panStatus.Refresh()
            ' The mode is switched last, so incoming lines are processed only once the lights show
            ' running.
            OperationalMode = MODE_ENABLED
        End If
    End Sub

    Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
        OperationalMode = MODE_DISABLED
        InBuffer = ""
        ' The buffer and count are cleared so a later Start begins from zero.
        BytesReceived = 0
        SharedStop()
    End Sub

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Text = Application.ProductName & " v" & Application.ProductVersion
        Me.Icon = frmAbout.Icon
        Me.Left = 0
        ' Places the form a quarter of the free screen height from the top. For example, a 1080 px
        ' screen and a 300 px form give (1080 - 300) / 4 = 195 px.
        Me.Top = VB6.TwipsToPixelsY((VB6.PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height()) - VB6.PixelsToTwipsY(Me.Height)) / 4)

        ' Falls back to COM1 when no port has been saved yet.
        SerialPort1.PortName = GetSetting(My.Application.Info.Title, "Communication", "ComPort", "COM1")
        lblComPort.Text = SerialPort1.PortName
        lblComPort.Refresh()
    End Sub

    Private Sub frmMain_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If OperationalMode = MODE_ENABLED Then
            Me.cmdStop_Click(cmdStop, New System.EventArgs())
        End If

        ' The port is written to settings only here, so a choice made with Select COM port is kept
        ' only if the form closes normally.
        SaveSetting(My.Application.Info.Title, "Communication", "ComPort", SerialPort1.PortName)

        'Make sure MS Excel is closed up
        If Not appExcelForUs Is Nothing Then
            appExcelForUs.Quit()
            wbForUser = Nothing
            appExcelForUs = Nothing
        End If
        frmAbout.Close()
    End Sub

    Public Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
        frmAbout.ShowForm()
    End Sub
    'Check for control characters and LF,CR and Tab
    Private Function CharsFound(ByVal strTemp As String) As Boolean

        Dim Character As String
        Dim intIndex As Integer

        For intIndex = 1 To Len(strTemp)
            Character = Mid(strTemp, intIndex, 1)
            If Character Like vbCr Then
                CharsFound = True
                Exit Function
            ElseIf Character Like vbLf Then
                CharsFound = True
                Exit Function
            ElseIf Char.IsControl(Character, 0) Then
                CharsFound = True
                Exit Function
            End If
        Next intIndex

        CharsFound = False

    End Function
    'Purpose : Tokenizer function. Operates like strtok() of C++, splitting
    '          a line of text into space-delimited tokens.
    Private Function getNextToken(ByRef sRaw As String, ByRef sToken As String) As Boolean

        Dim iPos As Short

        ' Runs of spaces collapse. "12  34" gives "12", then "34", then False. Tabs are not
        ' delimiters.
        sRaw = Trim(sRaw)                 'Trim Spaces
        iPos = InStr(sRaw, " ")           'Find position of Delimiter

        ' Returns False only when sRaw is empty or all spaces.
        If (iPos > 0) Or Len(sRaw) > 0 Then  'Delimiter Found or End of String Reached
            If iPos > 0 Then
                sToken = Strings.Left(sRaw, iPos - 1)  'Get Token.
                sRaw = Mid(sRaw, iPos + 1)     'Shorten String
                getNextToken = True
            Else
                sToken = sRaw        'Get Token
                sRaw = ""               'No More Tokens Exist
                getNextToken = True
            End If
        Else
            sToken = ""                      'Done Tokenizing
            getNextToken = False
        End If

    End Function
    'Writes the received line in InBuffer to the next row: the time, then its space-delimited values.
    Private Sub ProcessInBuffer()
        Dim sRaw As String
        Dim sToken As String = ""
        Dim iCol As Short

        ' Null characters are dropped, as the port's DiscardNull would (Mono's SerialPort lacks it).
        InBuffer = Replace(InBuffer, vbNullChar, "")
        BytesReceived = BytesReceived + Len(InBuffer)
        panStatus.Text = "Bytes Received: " & BytesReceived.ToString
        panStatus.Refresh()

        sRaw = Replace(Replace(InBuffer, vbCr, ""), vbLf, "")
        InBuffer = ""

        ExcelRow(1, 1) = CStr(getDecimalTimeSinceMidnight())
        iCol = 1
        Do While iCol < 256
            If Not getNextToken(sRaw, sToken) Then Exit Do
            iCol = iCol + 1
            ExcelRow(1, iCol) = sToken
        Loop
        ' A blank line has no values and writes no row.
        If iCol = 1 Then Exit Sub

        For intIndex As Short = 1 To iCol
            wbForUser.Worksheets(1).Cells(ExcelRowNumber, intIndex).Value = ExcelRow(1, intIndex)
        Next intIndex
        ExcelRowNumber = ExcelRowNumber + 1
    End Sub

    'Handle Communication port events

    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        Dim sp As SerialPort = DirectCast(sender, SerialPort)
        ' ReadLine blocks until the port's NewLine arrives and strips it, so the line feed is put
        ' back here. Lines read while paused or stopped are still consumed, then dropped.
        InBuffer = sp.ReadLine()
        InBuffer = InBuffer & vbLf

        If OperationalMode = MODE_ENABLED Then
            'to receive data until current buffer is cleared
            If Len(InBuffer) > 0 Then
                ' DataReceived is raised on a worker thread, so processing is marshalled onto the
                ' UI thread.
                If Me.InvokeRequired Then
                    Me.Invoke(New MethodInvoker(AddressOf ProcessInBuffer))
                Else
                    ProcessInBuffer()
                End If
            End If
        End If
    End Sub

End Class
