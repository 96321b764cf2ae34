Imports System.Drawing
Imports System.IO

' Each job of part 001 from its button, against the device stand-in.
Public Class VieswTests
    Inherits FormTest

    ' Connects, waits for the first good read and shortens the update's wait as well.
    Private Shared Function Connected() As Global.VIESW.Form1
        ' Connect001 opens the line. The shorter Timer7 speeds up the update step. Each poll of
        ' Speech() empties the buffer, so speech from before the "OK" is dropped.
        Dim f = ConnectTests.Connect001()
        f.Timer7.Interval = 100
        Assert.True(Pump(15, Function() Speech().Contains("SAPI: OK")), "no good read")
        Return f
    End Function

    Private Shared Sub ReadAgain(ByVal f As Global.VIESW.Form1)
        ' Button10 asks the device for its values again, and the "OK" speech marks the read as
        ' done.
        f.Button10.PerformClick()
        Assert.True(Pump(15, Function() Speech().Contains("SAPI: OK")), "no good read")
    End Sub

    <Fact>
    Public Sub WriteSetup_SendsDigitsOnlyAndTheDeviceKeepsThem()
        Using device As New DeviceLine()
            Dim f = Connected()
            ' Non-digits are stripped before sending, so "7x5" goes out as 75 in the second field
            ' and 33 in the fifth. Reading back proves the device kept both values.
            f.Innerten2.Text = "7x5"
            f.BasicTone.Text = "33"
            f.Button5.PerformClick()
            Assert.True(device.WaitFor("received: #2,50;75;50;50;33;"))
            ReadAgain(f)
            Assert.Equal("75", f.Innerten2.Text)
            Assert.Equal("33", f.BasicTone.Text)
        End Using
    End Sub

    <Fact>
    Public Sub WriteOffset_OnlyWhenBothAreFilled()
        Using device As New DeviceLine()
            Dim f = Connected()
            f.m_x.Text = "5"
            f.m_y.Text = ""
            ' With m_y empty, this click must send nothing. The count of "#3," lines below is 1,
            ' which proves it.
            f.Button7.PerformClick()
            f.m_y.Text = "-7"
            f.Button7.PerformClick()
            Assert.True(device.WaitFor("received: #3,5;-7"))
            Assert.Equal(1, device.Printed().Count(Function(l) l.StartsWith("received: #3,")))
            ReadAgain(f)
            Assert.Equal("5", f.m_x.Text)
            Assert.Equal("-7", f.m_y.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TiltAndBeep_SetWhatWriteSendsAndSetAngleTakesTheOnlineAngle()
        Using device As New DeviceLine()
            Dim f = Connected()
            ' The check boxes have no PerformClick, so OnClick is raised directly, and each click
            ' sets its text field to 1.
            Raise(f.c_tilt, "OnClick")
            Raise(f.c_beep, "OnClick")
            Assert.Equal("1", f.tiltsensor.Text)
            Assert.Equal("1", f.t_beep.Text)
            ' The device reports a tilt of 35, which the form shows as the online angle.
            device.Type("tilt 35")
            Assert.True(Pump(5, Function() f.AngelSetup.Text = "35"))
            f.Button12.PerformClick()
            Assert.Equal("35", f.angle1.Text)
            f.Button5.PerformClick()
            ' The written setup carries the set angle of 35 and the flags that were switched on.
            Assert.True(device.WaitFor("received: #2,50;50;50;50;50;50;50;10;10;35;0;10;100;1;10;10;50;1;0"))
            ' A second click on the tilt box sets its field back to 0.
            Raise(f.c_tilt, "OnClick")
            Assert.Equal("0", f.tiltsensor.Text)
        End Using
    End Sub

    Private Shared Function UpdateFile(ByVal name As String, ByVal f As Global.VIESW.Form1, ByVal image1 As String, ByVal image2 As String) As String
        ' A folder with "_" in its name, as the program's own folder has.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "update_files")
        Directory.CreateDirectory(folder)
        Dim datei As String = Path.Combine(folder, name)
        ' Each line is encrypted with the program's own Encrypt, so the file is one the program
        ' can decrypt and check.
        File.WriteAllText(datei, f.Encrypt(image1) & vbCrLf & f.Encrypt(image2) & vbCrLf)
        Return datei
    End Function

    Private Shared Sub Choose(ByVal f As Global.VIESW.Form1, ByVal datei As String)
        ' Button6 opens a modal file dialog, so the answer timer must be started before the click.
        ' The timer then fills in the path and accepts the dialog.
        AnswerDialog(datei)
        f.Button6.PerformClick()
        Pump(0.2)
    End Sub

    <Fact>
    Public Sub ChooseUpdateFile_ComparesItsVersionsWithTheDevice()
        Using device As New DeviceLine()
            Dim f = Connected()
            Choose(f, UpdateFile("VIASS_1_02_V1_31.bin", f, "Bootloader: 1.02", "VIASS Version: V1.31"))
            Assert.Equal("1.02", f.t_bootF.Text)
            Assert.Equal("V1.31", f.t_firmF.Text)
            ' This file's bootloader 1.02 and firmware V1.31 match what the default device
            ' reports, so both fields turn green.
            Assert.Equal(Color.Green, f.t_b.BackColor)
            Assert.Equal(Color.Green, f.t_f.BackColor)
            Assert.Contains("SAPI: The file version is the same as on the VIASS Pro device", Speech())
            Choose(f, UpdateFile("VIASS_1_03_V1_32.bin", f, "Bootloader: 1.03", "VIASS Version: V1.32"))
            ' Different versions turn both fields red and keep the update button hidden.
            Assert.Equal(Color.Red, f.t_b.BackColor)
            Assert.Equal(Color.Red, f.t_f.BackColor)
            Assert.Contains("Please delete the old version and update the new Version", Speech())
            Assert.False(f.Button3.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ChooseUpdateFile_WithNoFirmwareOffersTheRightUpdate()
        ' "firmware=" starts the device with no firmware.
        Using device As New DeviceLine("firmware=")
            Dim f = Connected()
            Choose(f, UpdateFile("VIASS_1_03_V1_32.bin", f, "Bootloader: 1.03", "VIASS Version: V1.32"))
            ' The file's bootloader 1.03 differs from the device's, so the bootloader update is
            ' offered first.
            Assert.Contains("SAPI: wrong Bootloader, please update bootloader first", Speech())
            Assert.Equal("Bootloader Update", f.Button3.Text)
            Assert.True(f.Button3.Visible)
            ' With the bootloader matching, the firmware update is offered.
            Choose(f, UpdateFile("VIASS_1_02_V1_32.bin", f, "Bootloader: 1.02", "VIASS Version: V1.32"))
            Assert.Contains("SAPI: No Firmware, please update now", Speech())
            Assert.Equal("Firmware Update", f.Button3.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Update_SendsTheDecryptedImageAndReadsTheNewVersion()
        Using device As New DeviceLine("firmware=")
            Dim f = Connected()
            Choose(f, UpdateFile("VIASS_1_02_V1_32.bin", f, "Bootloader: 1.02", "VIASS Version: V1.32"))
            Pump(2, Function() f.Button3.Enabled)
            ' The device unplugged: the upload is not reported as finished.
            f.SerialPort1.Close()
            f.Button3.PerformClick()
            Assert.DoesNotContain("update is finish", Speech())
            Assert.EndsWith("ERROR, no connection...", f.RichTextBox2.Text)
            f.SerialPort1.Open()
            Assert.True(Pump(15, Function() Speech().Contains("SAPI: OK")), "no good read")
            f.Button3.PerformClick()
            Assert.True(device.WaitFor("received: #&"))
            ' A full upload ends with "#1", the decrypted firmware line and "#&" as the last three
            ' lines the device received.
            Assert.Equal({"received: #1", "received: VIASS Version: V1.32", "received: #&"}, device.Printed().Skip(device.Printed().Length - 3))
            Assert.True(Pump(15, Function() f.t_firmware.Text = "V1.32"))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteSoftware_ThenTheReadShowsNoFirmware()
        Using device As New DeviceLine()
            Dim f = Connected()
            ' Button11 sends the delete sequence. The read after it finds no firmware and empties
            ' the firmware field.
            f.Button11.PerformClick()
            Assert.True(device.WaitFor("received: #;D;&"))
            Assert.True(Pump(15, Function() Speech().Contains("SAPI: VIASS, no Firmware")))
            Assert.Equal("", f.t_firmware.Text)
            Assert.Contains("No Firmware", f.RichTextBox2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub HardDelete_ConnectsAndDeletesUntilAGoodRead()
        Using device As New DeviceLine()
            Dim f = Global.VIESW.My.MyProject.Forms.Form1
            f.Show()
            f.ComboBox1.Text = "/dev/ttyUSB0"
            ' Shorter timers let the repeated delete and read finish within the wait.
            f.Timer6.Interval = 100
            f.Timer8.Interval = 100
            ' The double-click starts without a prior Connect click. It deletes and reads again
            ' until a good read, and then stops Timer8. More than one delete line in the device's
            ' output proves the repetition.
            Raise(f.GroupBox1, "OnDoubleClick")
            Assert.True(Pump(15, Function() Speech().Contains("SAPI: OK")))
            Assert.False(f.Timer8.Enabled)
            Assert.True(device.Printed().Count(Function(l) l = "received: #;D;&") > 1)
            Assert.Equal("1.02", f.t_bootloader.Text)
            Assert.Equal("", f.t_firmware.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveAndLoadSetup_BringTheValuesAndProfileBack()
        Using device As New DeviceLine()
            Dim f = Connected()
            f.name2.Text = "lane_3"
            f.Innerten1.Text = "11"
            f.m_y.Text = "-2"
            f.t_beep.Text = "1"
            ' Button17 saves into the program's own folder under the profile name. The file starts
            ' with that name, then Innerten1.
            f.Button17.PerformClick()
            Dim datei As String = Path.Combine(Global.VIESW.My.MyProject.Application.Info.DirectoryPath, "lane_3.sav")
            Assert.StartsWith("lane_3" & vbCrLf & "11" & vbCrLf, File.ReadAllText(datei))
            ' The fields are emptied so the load below must bring every value back.
            f.name2.Text = ""
            f.Innerten1.Text = ""
            f.m_y.Text = ""
            f.t_beep.Text = ""
            AnswerDialog(datei)
            f.Button16.PerformClick()
            Assert.Equal("lane_3", f.name2.Text)
            Assert.Equal("11", f.Innerten1.Text)
            Assert.Equal("-2", f.m_y.Text)
            Assert.Equal("1", f.t_beep.Text)
            ' From another folder, the profile is the file's name.
            Dim anderswo As String = Path.Combine(Path.GetTempPath(), "lane_3.sav")
            File.Copy(datei, anderswo, True)
            AnswerDialog(anderswo)
            f.Button16.PerformClick()
            Assert.Equal("lane_3", f.name2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ServiceForms_OpenOnlyWhenConnectedWithThePassword()
        Dim f = Global.VIESW.My.MyProject.Forms.Form1
        f.Show()
        ' The timer keeps running until it finds a modal form. It is still enabled after the
        ' click, which shows that no password box opened while disconnected. It is then disposed
        ' so it cannot answer a later dialog.
        Dim unanswered As Windows.Forms.Timer = AnswerDialog("<service-password>")
        Raise(f.Label2, "OnClick")
        Pump(0.3)
        Assert.True(unanswered.Enabled, "no connection, no password box")
        unanswered.Dispose()
        Using device As New DeviceLine()
            f.ComboBox1.Text = "/dev/ttyUSB0"
            ' Button1 connects through the device line before the password checks.
            f.Button1.PerformClick()
            AnswerDialog("wrong")
            Raise(f.Label4, "OnDoubleClick")
            Assert.False(Application.OpenForms.OfType(Of Global.VIESW.Form3)().Any())
            AnswerDialog("<service-password>")
            Raise(f.Label4, "OnDoubleClick")
            ' The password also opens Form2 through Label2, now that the port is connected.
            Assert.True(Application.OpenForms.OfType(Of Global.VIESW.Form3)().Any())
            AnswerDialog("<service-password>")
            Raise(f.Label2, "OnClick")
            Assert.True(Application.OpenForms.OfType(Of Global.VIESW.Form2)().Any())
        End Using
    End Sub

    <Fact>
    Public Sub Close_ClosesThePortAndEndsTheProgram()
        Using device As New DeviceLine()
            Dim f = ConnectTests.Connect001()
            Assert.True(f.SerialPort1.IsOpen)
            f.Button4.PerformClick()
            ' Gives the close half a second to finish before the port and the form are checked.
            Pump(0.3)
            Assert.False(f.SerialPort1.IsOpen)
            Assert.True(f.IsDisposed)
        End Using
    End Sub
End Class
