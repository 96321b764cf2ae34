Imports System.IO
Imports System.Threading

' The forms share one display, so the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' What the tests share: the speech stand-in's output and a message pump for the forms' timers.
Public Module Ui

    Private ReadOnly Gesprochen As New StringWriter()

    ''' <summary>Everything the speech stand-in has said since the last call, one line each.</summary>
    Public Function Speech() As String
        SyncLock Gesprochen
            Dim s As String = Gesprochen.ToString()
            Gesprochen.GetStringBuilder().Clear()
            Return s
        End SyncLock
    End Function

    Public Sub ListenToSpeech()
        Console.SetOut(TextWriter.Synchronized(Gesprochen))
        Speech()
    End Sub

    ''' <summary>Runs the forms' messages and timers until the condition holds or the time is up.</summary>
    Public Function Pump(ByVal seconds As Double, Optional ByVal until As Func(Of Boolean) = Nothing) As Boolean
        Dim ende As Date = Date.Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            If until IsNot Nothing AndAlso until() Then Return True
            Thread.Sleep(10)
        Loop While Date.Now < ende
        Return until Is Nothing
    End Function

    ''' <summary>Closes what a test left open, so that no timer of it runs on into the next test.</summary>
    Public Sub CloseForms()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
    End Sub
End Module
