Imports System.Diagnostics
Imports System.IO

' The serial line and the device stand-in for one test, as stubs/start.sh joins them: socat links the
' program's end as /dev/ttyUSB0, and the stand-in, fresh for each test, opens the other end.
Public Class DeviceLine
    Implements IDisposable

    Private ReadOnly Socat As Process
    Private ReadOnly Geraet As Process
    Private ReadOnly Ausgabe As New List(Of String)
    Private Const Ende As String = "/tmp/viass-test"

    Public Sub New(ParamArray ByVal settings() As String)
        File.Delete(Ende)
        Socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=/dev/ttyUSB0 pty,raw,echo=0,link=" & Ende) With {.UseShellExecute = False})
        Pump(5, Function() File.Exists(Ende) And File.Exists("/dev/ttyUSB0"))
        Dim Start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Device.exe") & """ " & Ende & " " & String.Join(" ", settings))
        Start.UseShellExecute = False
        Start.RedirectStandardInput = True
        Start.RedirectStandardOutput = True
        Geraet = Process.Start(Start)
        AddHandler Geraet.OutputDataReceived, Sub(s, e)
                                                  SyncLock Ausgabe
                                                      If e.Data IsNot Nothing Then Ausgabe.Add(e.Data)
                                                  End SyncLock
                                              End Sub
        Geraet.BeginOutputReadLine()
        Assert.True(WaitFor("device ready"), "the device stand-in did not start: " & String.Join("|", Printed()))
    End Sub

    ''' <summary>What a person does on the device: a line on its standard input.</summary>
    Public Sub Type(ByVal line As String)
        Geraet.StandardInput.WriteLine(line)
        Geraet.StandardInput.Flush()
    End Sub

    ''' <summary>Pumps the forms until the stand-in has printed a line that contains the text.</summary>
    Public Function WaitFor(ByVal text As String, Optional ByVal seconds As Double = 10) As Boolean
        Return Pump(seconds, Function() Printed().Any(Function(l) l.Contains(text)))
    End Function

    Public Function Printed() As String()
        SyncLock Ausgabe
            Return Ausgabe.ToArray()
        End SyncLock
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Geraet.Kill()
        Socat.Kill()
        Geraet.WaitForExit()
        Socat.WaitForExit()
    End Sub
End Class
