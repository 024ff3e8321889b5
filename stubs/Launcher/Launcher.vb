' Stand-in for Windows' serial event thread: Mono never raises SerialPort.DataReceived. This launcher
' starts SiSNET.exe's Main and, while it runs, raises DataReceived (through SerialPort's internal
' OnDataReceived) for each open SerialPort of the open forms that has bytes waiting.
Imports System.IO
Imports System.Linq
Imports System.IO.Ports
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

Public Module Launcher
    Private ReadOnly OnDataReceived As MethodInfo =
        GetType(SerialPort).GetMethod("OnDataReceived", BindingFlags.Instance Or BindingFlags.NonPublic, Nothing,
                                     New Type() {GetType(SerialDataReceivedEventArgs)}, Nothing)
    Private ReadOnly CharsReceived As Object =
        Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), BindingFlags.Instance Or BindingFlags.NonPublic,
                                 Nothing, New Object() {SerialData.Chars}, Nothing)

    Public Sub Main()
        ' A domain of its own makes SiSNET.exe the entry assembly, whose title names its settings.
        Dim program As AppDomain = AppDomain.CreateDomain("SiSNET", Nothing, AppDomain.CurrentDomain.SetupInformation)
        program.DoCallBack(AddressOf StartEventThread)
        program.ExecuteAssembly(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SiSNET.exe"))
    End Sub

    Private Sub StartEventThread()
        Dim events As New Thread(AddressOf RaiseDataReceived) With {.IsBackground = True}
        events.Start()
    End Sub

    ''' <summary>Runs for good, as the serial event thread does: call it on a background thread.</summary>
    Public Sub RaiseDataReceived()
        Do
            Dim forms As Form() = {}
            Try
                forms = Application.OpenForms.Cast(Of Form).ToArray()
            Catch ex As InvalidOperationException ' the forms changed while they were copied
            End Try
            For Each openForm As Form In forms
                For Each field As FieldInfo In openForm.GetType().GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
                    Dim port As SerialPort = TryCast(field.GetValue(openForm), SerialPort)
                    Try
                        If port IsNot Nothing AndAlso port.IsOpen AndAlso port.BytesToRead > 0 Then
                            OnDataReceived.Invoke(port, New Object() {CharsReceived})
                        End If
                    Catch ex As Exception ' the port closed, or its form went, while it was read
                        Console.Error.WriteLine(ex.GetBaseException().Message)
                    End Try
                Next
            Next
            Thread.Sleep(20)
        Loop
    End Sub
End Module
