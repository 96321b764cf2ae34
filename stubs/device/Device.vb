' Stand-in for the shooting-training device (there is no device here): a console program that opens
' the other end of the serial line, keeps the device's state in memory and answers the commands of
' the protocol as the programs speak it. It prints each command it receives.
'
' Start: mono Device.exe <port> [firmware=V1.31] [bootloader=1.02] [serial=VS000000001]
'        [offset=0;0] [set=<19 values ;-separated>]
' Standard input is what a person does on the device:
'   shot X Y / aim X Y   a shot or an aiming point at the signed offsets X, Y (sent while started)
'   tilt N               the tilt sensor turns to N degrees and reports it at once
'   anything else        sent to the program as typed, with CRLF (the device's buttons: DL, F2, #8, ...)
' End of input does not stop it.
' Images uploaded with #1 ... #& follow a convention of this stand-in: a line "Bootloader: x" in the
' image sets the bootloader, a line "VIASS Version: y" installs firmware y.
Imports System.IO.Ports
Imports System.Threading

Module Device

    Dim Port As SerialPort
    Dim Firmware As String = "V1.31"
    Dim Bootloader As String = "1.02"
    Dim Serial As String = "VS000000001"
    Dim Offset As String = "0;0"
    Dim Setup As String = "50;50;50;50;50;50;50;10;10;0;0;10;100;0;10;10;50;0;0"
    Dim Angle As Integer = 0
    Dim Started As Boolean = False
    Dim Uploading As Boolean = False

    Sub Main(ByVal args() As String)
        For Each Arg As String In args.Skip(1)
            Dim kv() As String = Arg.Split({"="c}, 2)
            Select Case kv(0)
                Case "firmware" : Firmware = kv(1)
                Case "bootloader" : Bootloader = kv(1)
                Case "serial" : Serial = kv(1)
                Case "offset" : Offset = kv(1)
                Case "set" : Setup = kv(1)
            End Select
        Next
        Port = New SerialPort(args(0), 115200)
        Port.Open()
        Console.WriteLine("device ready on " & args(0))
        Dim Leser As New Thread(AddressOf Lesen)
        Leser.IsBackground = True
        Leser.Start()
        Do
            Dim Zeile As String = Console.ReadLine()
            If Zeile Is Nothing Then Thread.Sleep(Timeout.Infinite)
            Person(Zeile.Trim())
        Loop
    End Sub

    ' What a person does on the device.
    Sub Person(ByVal Zeile As String)
        Dim w() As String = Zeile.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        If w.Length = 3 AndAlso (w(0) = "shot" Or w(0) = "aim") Then
            If Started Then Record(CInt(w(1)), CInt(w(2)), If(w(0) = "shot", 1, 0))
        ElseIf w.Length = 2 AndAlso w(0) = "tilt" Then
            Angle = CInt(w(1))
            Record(0, 0, 0)
        ElseIf Zeile <> "" Then
            Senden(Zeile)
        End If
    End Sub

    Sub Record(ByVal x As Integer, ByVal y As Integer, ByVal shot As Integer)
        Senden("<>," & Math.Abs(x) & "," & Math.Abs(y) & "," & If(x < 0, "m", "p") & "," & If(y < 0, "m", "p") & "," & shot & ",0,0," & Angle & ",0")
    End Sub

    Sub Senden(ByVal Text As String)
        SyncLock Port
            Port.Write(Text & vbCrLf)
        End SyncLock
    End Sub

    ' Collects what the program sends. Commands that end with CR or LF, and "#;x;&", are taken at once;
    ' those with no end mark (#2,..., #3,...) when the line has been quiet for 100 ms.
    Sub Lesen()
        Dim Puffer As String = ""
        Dim Ruhe As Integer = 0
        Do
            Thread.Sleep(20)
            Dim Neu As String = If(Port.BytesToRead > 0, Port.ReadExisting(), "")
            If Neu <> "" Then
                Puffer &= Neu
                Ruhe = 0
                Puffer = Befehle(Puffer, False)
            ElseIf Puffer <> "" Then
                Ruhe += 1
                If Ruhe = 5 Then Puffer = Befehle(Puffer, True)
            End If
        Loop
    End Sub

    ' Takes the complete commands from the front of Text and returns what is left.
    Function Befehle(ByVal Text As String, ByVal Alles As Boolean) As String
        Do While Text <> ""
            Dim Ende As Integer = Text.IndexOfAny({ChrW(13), ChrW(10)})
            If Text.StartsWith("#;") AndAlso Text.Contains("&") Then Ende = Text.IndexOf("&") + 1
            If Ende < 0 Then
                If Not Alles Then Return Text
                Ende = Text.Length
            End If
            Befehl(Text.Substring(0, Ende))
            Text = Text.Substring(Ende).TrimStart(ChrW(13), ChrW(10))
        Loop
        Return ""
    End Function

    Sub Befehl(ByVal Cmd As String)
        Console.WriteLine("received: " & Cmd)
        If Uploading Then
            If Cmd = "#&" Then
                Uploading = False
            ElseIf Cmd.StartsWith("Bootloader: ") Then
                Bootloader = Cmd.Substring(12).Trim()
            ElseIf Cmd.StartsWith("VIASS Version: ") Then
                Firmware = Cmd.Substring(15).Trim()
            End If
        ElseIf Cmd = "#;R;&" Then
            If Firmware <> "" Then Senden("VIASS Version: " & Firmware)
            Senden("Bootloader: " & Bootloader)
            Senden("SER: " & Serial)
            Senden("OFF: " & Offset)
            If Firmware <> "" Then Senden("SET: " & Setup) Else Senden("No Firmware")
        ElseIf Cmd = "#;D;&" Then
            Firmware = ""
        ElseIf Cmd = "#;S;&" Then
            Started = False
        ElseIf Cmd = "#1" Then
            Uploading = True
        ElseIf Cmd.StartsWith("#2,") Then
            Setup = Cmd.Substring(3)
        ElseIf Cmd.StartsWith("#3,") Then
            Offset = Cmd.Substring(3)
        ElseIf Cmd.StartsWith("#SMAS") Or Cmd = "4002,1" Then
            Started = True
        ElseIf Cmd = "4004,1" Then
            Senden("4004," & Serial)
        End If
    End Sub
End Module
