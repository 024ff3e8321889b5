Imports System.Threading

' All tests share one thread, as the program's windows do.
<Assembly: CollectionBehavior(DisableTestParallelization:=True, MaxParallelThreads:=1)>

''' <summary>
''' Joins the tests to the program as the README's start command does: the pseudo-terminal pair that
''' the test command starts with socat, and the launcher's serial event thread.
''' </summary>
Module Harness
    Public Const Port As String = "/dev/ttySiSNETtest"
    Private Const InstrumentEnd As String = "/tmp/sisnet-test-instrument"
    Public ReadOnly Grey As Color = Color.FromArgb(192, 192, 192)
    Private events As Thread

    ''' <summary>Shows the program's main window, its default instance.</summary>
    Public Function ShowMain() As frmMain
        If events Is Nothing Then
            events = New Thread(AddressOf Launcher.RaiseDataReceived) With {.IsBackground = True}
            events.Start()
        End If
        Global.SiSNET.My.MyProject.Forms.frmMain.Show()
        Return Global.SiSNET.My.MyProject.Forms.frmMain
    End Function

    ''' <summary>Sends a line from the instrument's end, as the instrument does: CR LF last.</summary>
    Public Sub Send(line As String)
        Using instrument As New FileStream(InstrumentEnd, FileMode.Open, FileAccess.Write)
            Dim bytes As Byte() = Text.Encoding.ASCII.GetBytes(line & vbCrLf)
            instrument.Write(bytes, 0, bytes.Length)
        End Using
    End Sub

    ''' <summary>Handles the window's messages until the condition holds, or 5 seconds pass.</summary>
    Public Function WaitFor(condition As Func(Of Boolean)) As Boolean
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do Until condition() OrElse watch.ElapsedMilliseconds > 5000
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return condition()
    End Function

    ''' <summary>Hands the next modal dialog that opens to answer, which must close it.</summary>
    Public Sub WhenDialogOpens(answer As Action(Of Form))
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms
                    If dialog.Modal Then
                        timer.Dispose()
                        answer(dialog)
                        Exit Sub
                    End If
                Next
            End Sub
        timer.Start()
    End Sub

    Public Function Cell(row As Integer, column As Integer) As Object
        Return modMain.wbForUser.Worksheets(1).Cells(row, column).Value
    End Function

    Public ReadOnly Property Spreadsheet As String
        Get
            Return Path.Combine(Environment.GetEnvironmentVariable("HOME"), "spreadsheet.xls")
        End Get
    End Property
End Module

''' <summary>Closes the windows a test leaves open, which quits Excel, and removes the spreadsheet.</summary>
Public MustInherit Class WindowTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each openForm As Form In Application.OpenForms.Cast(Of Form).ToArray()
            openForm.Close()
        Next
        File.Delete(Spreadsheet)
    End Sub
End Class
