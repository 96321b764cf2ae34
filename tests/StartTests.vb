Imports System.Drawing
Imports System.IO
Imports System.IO.Ports

''' <summary>
''' Each test shows a program's main form without a device line and checks what it reads or writes
''' at start-up.
''' </summary>
Public Class StartTests
    Inherits FormTest

    <Fact>
    Public Sub VIESW_LoadsAndListsTheSerialPorts()
        Dim f = Global.VIESW.My.MyProject.Forms.Form1
        f.Show()
        ' Gives the form's load work half a second to fill the port list.
        Pump(0.5)
        ' The combo box must list exactly the system's serial ports, in the same order, with the
        ' first one chosen.
        Assert.Equal(SerialPort.GetPortNames(), f.ComboBox1.Items.Cast(Of String)())
        Assert.Equal(SerialPort.GetPortNames()(0), f.ComboBox1.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Shootingmaster_ReadsConfigAndDrawsTheTarget()
        ' The first config line is expected in Label7 and the second at the end of Button7's text.
        File.WriteAllText("configSM.ini", "7" & vbCrLf & "321" & vbCrLf & "50" & vbCrLf & "0" & vbCrLf & "2" & vbCrLf & "10" & vbCrLf & "3" & vbCrLf)
        Dim f = Global.shootingmaster.My.MyProject.Forms.Form1
        f.Show()
        Pump(0.5)
        Assert.EndsWith("321", f.Button7.Text)
        Assert.Equal("7", f.Label7.Text)
        ' A pixel 40 to the right of the centre checks that the target was drawn at load time.
        Dim bild As Bitmap = f.PictureBox1.Image
        ' The black disc around the centre ring; the ring itself is white.
        Assert.Equal(Color.Black.ToArgb(), bild.GetPixel(bild.Width \ 2 + 40, bild.Height \ 2).ToArgb())
        f.Close()
    End Sub

    <Fact>
    Public Sub Shootingmaster_WritesDefaultConfigWithCrLf()
        File.Delete("configSM.ini")
        Dim f = Global.shootingmaster.My.MyProject.Forms.Form1
        f.Show()
        Pump(0.2)
        f.Close()
        ' With no config file, the form writes six values, each ended by CRLF, and the first value
        ' is empty.
        Assert.Equal(vbCrLf & "250" & vbCrLf & "50" & vbCrLf & "0" & vbCrLf & "2" & vbCrLf & "10" & vbCrLf, File.ReadAllText("configSM.ini"))
    End Sub

    <Fact>
    Public Sub Shootingmaster_ConfigFormSavesAndTheProgramTakesIt()
        File.WriteAllText("configSM.ini", "1" & vbCrLf & "250" & vbCrLf & "50" & vbCrLf & "0" & vbCrLf & "2" & vbCrLf & "10" & vbCrLf & "1" & vbCrLf)
        Dim f = Global.shootingmaster.My.MyProject.Forms.Form1
        f.Show()
        Pump(0.2)
        f.Button9.PerformClick()
        Dim config = Global.shootingmaster.My.MyProject.Forms.Form2
        Assert.Equal("250", config.Linien.Text)
        config.Linien.Text = "77"
        config.Linienbreite.Text = "4"
        Speech()
        config.Speichern.PerformClick()
        ' The edited values land on the second line (Linien) and the seventh line (Linienbreite).
        ' The other lines are written back unchanged.
        Assert.Equal("1" & vbCrLf & "77" & vbCrLf & "50" & vbCrLf & "0" & vbCrLf & "2" & vbCrLf & "10" & vbCrLf & "4" & vbCrLf, File.ReadAllText("configSM.ini"))
        f.Button7.PerformClick()
        ' Button7 uses the newly saved line count without a restart.
        Assert.Contains("SAPI: show the last 77 lines", Speech())
        config.Close()
        f.Close()
    End Sub
End Class
