' Connect and read in both parts, through the device stand-in over the pseudo-terminal.
Public Class ConnectTests
    Inherits FormTest

    ''' <summary>
    ''' Shows VIESW's Form1, names the pseudo-terminal port and presses Button1. It returns without
    ''' waiting, so callers pump until the result they check for appears.
    ''' </summary>
    Friend Shared Function Connect001() As Global.VIESW.Form1
        Dim f = Global.VIESW.My.MyProject.Forms.Form1
        f.Show()
        f.ComboBox1.Text = "/dev/ttyUSB0"
        f.Timer6.Interval = 100
        f.Button1.PerformClick()
        Return f
    End Function

    ' Connects and waits until the program receives and knows the serial number.
    Friend Shared Function Connect002() As Global.shootingmaster.Form1
        Dim f = Global.shootingmaster.My.MyProject.Forms.Form1
        f.Show()
        ' With Timer1 at 20 ms, the V2 start command goes out at tick 22 (about 440 ms) and
        ' reception starts at tick 24 (about 480 ms). Timer2 resends 4004,1 every 200 ms until a
        ' serial number is known.
        f.Timer1.Interval = 20
        f.Timer2.Interval = 200
        f.Timer10.Interval = 50
        f.ComboBox1.Text = "/dev/ttyUSB0"
        f.Button3.PerformClick()
        ' RX_data turns on only at the end of Timer1's start sequence while Label2 reads
        ' connected. Timer2 switches itself off once Seriennummer is set, so both conditions
        ' together mean the connection is complete.
        Assert.True(Pump(5, Function() f.RX_data.Enabled AndAlso Not f.Timer2.Enabled), "not connected")
        Return f
    End Function

    <Fact>
    Public Sub VIESW_ConnectsAndReadsTheDevice()
        ' The device unplugged after the ports were listed: not reported as connected, nothing sent.
        Dim f = Global.VIESW.My.MyProject.Forms.Form1
        Using unplugged As New DeviceLine()
            f.Show()
        End Using
        f.ComboBox1.Text = "/dev/ttyUSB0"
        f.Button1.PerformClick()
        Assert.Equal("ERROR no connection", f.Label1.Text)
        Assert.False(f.Timer2.Enabled)
        ' The setup's last, reserved value is empty: its line ends with a semicolon.
        Using device As New DeviceLine("serial=VS123456789", "offset=3;-4", "set=50;50;50;50;50;50;50;10;10;0;0;10;100;0;10;10;50;0;")
            f = Connect001()
            Assert.True(Pump(15, Function() Speech().Contains("SAPI: OK")))
            Assert.Equal("connected on /dev/ttyUSB0", f.Label1.Text)
            ' Exactly one SET line shows the state was read once, not read again as in the
            ' bad-state test below.
            Assert.Single(f.RichTextBox2.Lines, Function(l) l.StartsWith("SET:"))
            Assert.Equal("V1.31", f.t_firmware.Text)
            Assert.Equal("1.02", f.t_bootloader.Text)
            Assert.Equal("VS123456789", f.t_serial.Text)
            ' The offset "3;-4" is split into its two signed values.
            Assert.Equal("3", f.m_x.Text)
            Assert.Equal("-4", f.m_y.Text)
            Assert.Equal("50", f.Innerten1.Text)
            Assert.Equal("100", f.t_exposure.Text)
            Assert.True(device.WaitFor("received: #AU"))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub VIESW_ReadsAgainAndGivesUpOnABadState()
        ' Twenty setup values, one more than the device's default of nineteen.
        Using device As New DeviceLine("set=1;2;3;4;5;6;7;8;9;10;11;12;13;14;15;16;17;18;19;20")
            Dim f = Connect001()
            Dim said As String = ""
            Assert.True(Pump(30, Function()
                                     said &= Speech()
                                     Return said.Contains("SAPI: VIASS connection error")
                                 End Function))
            Assert.DoesNotContain("SAPI: OK", said)
            ' The program reads the state three times before it gives up.
            Assert.Equal(3, device.Printed().Count(Function(l) l = "received: #;R;&"))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Shootingmaster_ConnectsAndScoresTheFirstShots()
        Using device As New DeviceLine("serial=VS987654321")
            Dim f = Connect002()
            Assert.Contains("SAPI: VIASS is connected, please wait", Speech())
            ' #SMAS is the start command Timer1 sends only when VIASS_Version reads V2.
            Assert.True(device.WaitFor("received: #SMAS"))
            Assert.Contains("received: #SMAS", device.Printed())
            ' 4004,1 is Timer2's request for the serial number.
            Assert.True(device.WaitFor("received: 4004,1"))
            ' Drains the speech collected so far, so the checks below see only what the shots
            ' cause.
            Speech()
            device.Type("shot 0 0")
            Assert.True(Pump(5, Function() f.Result.Text = "10.9"))
            Assert.Equal("1", f.shootingnr.Text)
            Assert.Contains("SAPI: shoot 1" & vbLf & "SAPI: 10.9", Speech().Replace(vbCr, ""))
            ' The device sends this as <>,3,4,p,p,1,0,0,0,0, a distance of 5 from the centre.
            device.Type("shot 3 4")
            Assert.True(Pump(5, Function() f.shootingnr.Text = "2"))
            Assert.InRange(CDbl(f.Result.Text), 9.6, 9.8)
            Dim said As String = Speech()
            Assert.Contains("SAPI: shoot 2", said)
            Assert.Contains("SAPI:  on 5 o clock", said)
            ' Off the centre, a score that rounds to 0.0 (one time in three here) is one result.
            For i As Integer = 1 To 15
                Dim n As Integer = CInt(f.shootingnr.Text) + 1
                device.Type("shot 45 5")
                Assert.True(Pump(5, Function() f.shootingnr.Text = CStr(n)))
                Assert.Contains("[" & n & "] 0.", f.Resultlist.Text)
                ' No entry numbered n+1 means each shot produced exactly one result.
                Assert.DoesNotContain("[" & n + 1 & "]", f.Resultlist.Text)
            Next
            f.Close()
        End Using
    End Sub
End Class
