' Stand-in for Windows' SAPI speech (there is no COM here): CreateObject("SAPI.spvoice") finds this
' class by its ProgId, and what would be spoken is written as a line "SAPI: <text>" to standard output.
Imports System.Runtime.InteropServices

<ProgId("SAPI.spvoice")>
Public Class SpVoice

    Public Sub Speak(ByVal text As String)
        Console.WriteLine("SAPI: " & text)
    End Sub
End Class
