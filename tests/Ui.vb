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

    ''' <summary>
    ''' Answers the next modal dialog (the password box, a file dialog) as a person would: types the
    ''' text into its input field and presses its accept button.
    ''' </summary>
    Public Function AnswerDialog(ByVal text As String) As Windows.Forms.Timer
        Dim t As New Windows.Forms.Timer()
        t.Interval = 100
        AddHandler t.Tick, Sub()
                               Dim d As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                               If d Is Nothing Then Return
                               t.Dispose()
                               d.Controls.Cast(Of Control)().First(Function(c) TypeOf c Is TextBox OrElse (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle <> ComboBoxStyle.DropDownList)).Text = text
                               CType(d.AcceptButton, Button).PerformClick()
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>A person's click, double-click or key on a control that has no PerformClick.</summary>
    Public Sub Raise(ByVal c As Control, ByVal onEvent As String, Optional ByVal args As EventArgs = Nothing)
        c.GetType().GetMethod(onEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {If(args, EventArgs.Empty)})
    End Sub

    ''' <summary>Closes what a test left open, so that no timer of it runs on into the next test.</summary>
    Public Sub CloseForms()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
    End Sub
End Module

' What each test class does around each test: listens to the speech stand-in, and closes the forms
' the test left open.
Public MustInherit Class FormTest
    Implements IDisposable

    Protected Sub New()
        ListenToSpeech()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseForms()
    End Sub
End Class
