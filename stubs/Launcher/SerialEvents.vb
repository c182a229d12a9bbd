' Stand-in for the event thread that Windows runs for a SerialPort.
'
' Mono never raises SerialPort.DataReceived. Launcher runs TestPort.exe in an AppDomain of its
' own (ApplicationBase and configuration file TestPort.exe's, so TestPort.exe is the entry
' assembly there), and SerialEvents.Start, called in that domain, watches the SerialPort fields of
' the open forms: when an open port has bytes waiting that were not there before, it raises
' DataReceived (SerialData.Chars) on that port through Mono's internal OnDataReceived, as Windows
' does on its event thread. PinChanged and ErrorReceived stay unraised: the port here is a
' pseudo-terminal, which has no modem lines and no framing errors.
Imports System.IO
Imports System.IO.Ports
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

Public Module Launcher

    Public Function Main(ByVal args() As String) As Integer
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TestPort.exe")
        Dim setup As New AppDomainSetup With {
            .ApplicationBase = Path.GetDirectoryName(exe),
            .ConfigurationFile = exe & ".config"}
        Dim domain As AppDomain = AppDomain.CreateDomain("TestPort", Nothing, setup)
        domain.DoCallBack(AddressOf SerialEvents.Start)
        Return domain.ExecuteAssembly(exe, args)
    End Function

End Module

Public Class SerialEvents

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>
    ''' Starts the watch in the calling AppDomain.
    ''' </summary>
    Public Shared Sub Start()
        Dim watcher As New Thread(AddressOf Watch) With {.IsBackground = True, .Name = "SerialEvents"}
        watcher.Start()
    End Sub

    Private Shared Sub Watch()
        Dim raise As MethodInfo = GetType(SerialPort).GetMethod("OnDataReceived", Flags, Nothing,
                                                                 {GetType(SerialDataReceivedEventArgs)}, Nothing)
        Dim chars As Object = GetType(SerialDataReceivedEventArgs).GetConstructor(Flags, Nothing,
                                                                  {GetType(SerialData)}, Nothing).Invoke({SerialData.Chars})
        ' bytes seen waiting on each port after its last event
        Dim seen As New Dictionary(Of SerialPort, Integer)
        Do
            Thread.Sleep(5)
            For Each port As SerialPort In OpenPorts()
                Try
                    Dim waiting As Integer = port.BytesToRead
                    If waiting > 0 AndAlso (Not seen.ContainsKey(port) OrElse seen(port) <> waiting) Then
                        raise.Invoke(port, {chars})
                        waiting = port.BytesToRead
                    End If
                    seen(port) = waiting
                Catch ex As Exception
                    ' the port closed while it was read
                End Try
            Next
        Loop
    End Sub

    ' the open SerialPorts held in fields of the open forms
    Private Shared Function OpenPorts() As List(Of SerialPort)
        Dim ports As New List(Of SerialPort)
        Try
            For Each form As Form In Application.OpenForms
                For Each field As FieldInfo In form.GetType.GetFields(Flags)
                    Dim port As SerialPort = TryCast(field.GetValue(form), SerialPort)
                    If port IsNot Nothing AndAlso port.IsOpen Then ports.Add(port)
                Next
            Next
        Catch ex As Exception
            ' a form opened or closed during the walk (Mono may then hand out Nothing or throw
            ' InvalidOperationException); the next pass sees it
        End Try
        Return ports
    End Function

End Class
