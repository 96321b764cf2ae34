' Stand-in for two behaviours of the .NET Framework's SerialPort that Mono's lacks, so that the programs
' read the device under Mono as they do on Windows:
' - Mono never raises DataReceived (its internal OnDataReceived has no caller). Under Mono this port
'   watches BytesToRead while it is open and raises DataReceived through that internal method, on its
'   own thread as the runtime would; where the runtime raises the event itself, it adds nothing. Close
'   disposes a SerialPort and Open may follow, so the watching goes on for the program's life.
' - Mono's ReadExisting waits up to ReadTimeout for data when none is there; the .NET Framework's
'   returns at once with what has arrived, which may be nothing.
Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Reflection
Imports System.Threading

Public Class MonoSerialPort
    Inherits SerialPort

    Public Sub New(ByVal container As IContainer)
        MyBase.New(container)
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            Dim watcher As New Thread(AddressOf Watch)
            watcher.IsBackground = True
            watcher.Start()
        End If
    End Sub

    Public Shadows Function ReadExisting() As String
        If BytesToRead = 0 Then Return ""
        Return MyBase.ReadExisting()
    End Function

    Private Sub Watch()
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim raise As MethodInfo = GetType(SerialPort).GetMethod("OnDataReceived", flags, Nothing, {GetType(SerialDataReceivedEventArgs)}, Nothing)
        Dim args As Object = Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), flags, Nothing, {SerialData.Chars}, Nothing)
        Do
            Thread.Sleep(20)
            Try
                If IsOpen AndAlso BytesToRead > 0 Then raise.Invoke(Me, {args})
            Catch ex As Exception
                ' The port was closed while it was being read; the next round finds it closed.
            End Try
        Loop
    End Sub
End Class
