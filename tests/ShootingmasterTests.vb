Imports System.Drawing
Imports System.IO

' Each job of part 002 from its keys and buttons, against the device stand-in.
Public Class ShootingmasterTests
    Inherits FormTest

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test starts from this same seven-line
    ''' configSM.ini in the working folder; the FormTest constructor has already run and is
    ''' capturing the console as speech.
    ''' </summary>
    Public Sub New()
        File.WriteAllText("configSM.ini", "1" & vbCrLf & "250" & vbCrLf & "50" & vbCrLf & "0" & vbCrLf & "2" & vbCrLf & "10" & vbCrLf & "1" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Reads the shot counter before typing each line, so n is the number that shot must show; a
    ''' line the device drops or the form ignores fails within 5 seconds and names the missing shot.
    ''' </summary>
    Private Shared Sub Shots(ByVal device As DeviceLine, ByVal f As Global.shootingmaster.Form1, ParamArray ByVal lines() As String)
        For Each line As String In lines
            Dim n As Integer = CInt(f.shootingnr.Text) + 1
            device.Type(line)
            Assert.True(Pump(5, Function() f.shootingnr.Text = CStr(n)), "shot " & n & " not shown")
        Next
    End Sub

    ' Aiming points one after another, as the device sends them while the shooter aims.
    Private Shared Sub Aims(ByVal device As DeviceLine, ParamArray ByVal lines() As String)
        ' Aiming points change no counter that could be waited on, so each one gets a fixed 0.3
        ' seconds of pumping for the form to read and draw it.
        For Each line As String In lines
            device.Type(line)
            Pump(0.3)
        Next
    End Sub

    ''' <summary>
    ''' Calls the form's protected OnKeyDown through reflection, so the form's KeyDown handlers run
    ''' as if the key had been pressed while it had focus.
    ''' </summary>
    Private Shared Sub Key(ByVal f As Form, ByVal k As Keys)
        Raise(f, "OnKeyDown", New KeyEventArgs(k))
    End Sub

    ' How many pixels of the target picture have this colour.
    Private Shared Function Pixels(ByVal f As Global.shootingmaster.Form1, ByVal c As Color) As Integer
        ' Locks the whole image as 32-bit ARGB so each pixel is one Integer. It copies
        ' Width*Height values from Scan0 and counts exact matches with c.ToArgb(), so pixels
        ' blended into other shades are not counted.
        Dim bild As Bitmap = f.PictureBox1.Image
        Dim daten = bild.LockBits(New Rectangle(0, 0, bild.Width, bild.Height), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
        Dim werte(bild.Width * bild.Height - 1) As Integer
        Runtime.InteropServices.Marshal.Copy(daten.Scan0, werte, 0, werte.Length)
        bild.UnlockBits(daten)
        Return werte.Count(Function(v) v = c.ToArgb())
    End Function

    <Fact>
    Public Sub Series_TenShotsEachWithTheirViewsAndTotal()
        Using device As New DeviceLine()
            Dim f = ConnectTests.Connect002()
            Shots(device, f, "shot 0 0", "shot 0 0", "shot 0 0", "shot 0 0", "shot 0 0", "shot 0 0", "shot 0 0", "shot 0 0", "shot 0 0", "shot 0 0")
            ' Empties the speech buffer so the next assertion sees only what the eleventh shot
            ' says.
            Speech()
            Shots(device, f, "shot 40 -30")
            ' The point 40,-30 lies 50 from the centre, and the form shows its score as 0.0.
            Assert.Equal("0.0", f.Result.Text)
            Assert.Contains("SAPI: shoot 11" & vbLf & "SAPI: 0", Speech().Replace(vbCr, ""))
            Shots(device, f, "shot -2 0")
            ' Ten centre shots of 10.9 each make 109.0 for series 1.
            Assert.Equal("Serie 1" & vbCrLf & "109.0", f.B_Serie1.Text)
            Assert.StartsWith("Serie 2" & vbCrLf & "10.", f.B_Serie2.Text)
            ' Turns every LF into CRLF and then folds CR CRLF back into CRLF, so the text compares
            ' the same whichever line ending the list uses; the dashed line divides shot 10 from
            ' shot 11.
            Assert.Contains("[10] 10.9" & vbCrLf & "-----------" & vbCrLf & "[11] 0.0" & vbCrLf & "[12] 10.", f.Resultlist.Text.Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf))
            ' The total is 109 from series 1 plus the two series-2 shots; shot 11 adds 0.0, so the
            ' total is 109 plus the last result.
            Assert.Equal((109 + CDbl(f.Result.Text)).ToString("0.0"), f.Label4.Text)

            f.B_Serie_all.PerformClick()
            Assert.Contains("[1] 10.9", f.Resultlist.Text)
            Assert.Contains("[12] ", f.Resultlist.Text)
            Assert.Single(f.Resultlist.Lines, Function(l) l.StartsWith("---"))
            ' The green count with every shot shown is the upper bound for the series-2 view
            ' below, which must draw some shots but fewer.
            Dim alle As Integer = Pixels(f, Color.Green)
            f.B_Serie2.PerformClick()
            Assert.DoesNotContain("[1] ", f.Resultlist.Text)
            Assert.Contains("[11] 0.0", f.Resultlist.Text)
            Assert.Contains("[12] ", f.Resultlist.Text)
            Assert.InRange(Pixels(f, Color.Green), 1, alle - 1)
            ' Serie 2 is shots 11 to 20: the newest, shot 22, is not drawn.
            f.B_Serie_all.PerformClick()
            ' These are shots 13 to 22.
            Shots(device, f, "shot 9 9", "shot 9 9", "shot 9 9", "shot 9 9", "shot 9 9", "shot 9 9", "shot 9 9", "shot 9 9", "shot 9 9", "shot 9 9")
            f.B_Serie2.PerformClick()
            Assert.True(Pixels(f, Color.Green) > 0)
            ' The series-2 view now holds only older shots: some green and no red.
            Assert.Equal(0, Pixels(f, Color.Red))
        End Using
    End Sub

    <Fact>
    Public Sub FiveShotView_StartsAFreshViewAtTheSixthShot()
        Using device As New DeviceLine()
            Dim f = ConnectTests.Connect002()
            Shots(device, f, "shot 1 1", "shot 5 5", "shot -5 5", "shot 5 -5", "shot -5 -5")
            ' Drawing can lag behind the counter, so this pumps for up to a second before
            ' counting.
            Assert.True(Pump(1, Function() Pixels(f, Color.Green) > 0))
            ' The sixth shot opens a fresh five-shot view. No earlier shot stays green, and only
            ' the new one is drawn, in red.
            Shots(device, f, "shot 9 0")
            Assert.Equal(0, Pixels(f, Color.Green))
            Assert.True(Pixels(f, Color.Red) > 0)
            ' With the ten-shot view chosen, the next shot keeps the earlier shots of this view in
            ' green.
            f.ComboBox2.Text = "10 shoot"
            Shots(device, f, "shot 0 9")
            Assert.True(Pixels(f, Color.Green) > 0)
        End Using
    End Sub

    <Fact>
    Public Sub SpeechKeys_AndTheDevicesButtons_SayTheResults()
        Using device As New DeviceLine()
            Dim f = ConnectTests.Connect002()
            ' Two centre shots give 10.9 each, so the series and the total are both 21.8.
            Shots(device, f, "shot 0 0", "shot 0 0")
            Speech()
            Key(f, Keys.F2)
            Assert.Equal("SAPI: shoot 2 . 10.9", Speech().Trim())
            Key(f, Keys.F3)
            Assert.Equal("SAPI: Serie 1 21.8", Speech().Trim())
            Key(f, Keys.F4)
            Key(f, Keys.Enter)
            Assert.Equal("SAPI: total score. 21.8" & vbLf & "SAPI: total score. 21.8", Speech().Replace(vbCr, "").Trim())
            ' The device's two button lines each make the program say the last shot, the series
            ' and the total, in that order. That speech can arrive over several pumps, so it is
            ' gathered until the total appears and only then compared as a whole.
            For Each button As String In {"#8,", "F2"}
                device.Type(button)
                Dim said As String = ""
                Assert.True(Pump(5, Function()
                                        said &= Speech().Replace(vbCr, "")
                                        Return said.Contains("SAPI: total score. 21.8")
                                    End Function), button)
                Assert.Equal("SAPI: shoot 2 . 10.9" & vbLf & "SAPI: Serie 1 21.8" & vbLf & "SAPI: total score. 21.8", said.Trim())
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ClearAll_ByKeyAndByTheDevice()
        Using device As New DeviceLine()
            Dim f = ConnectTests.Connect002()
            ' The three clear actions run in turn on one form. Each round first adds two shots, so
            ' there is always something to clear.
            For Each clear As Action In {Sub() Key(f, Keys.F5), Sub() device.Type("#9,"), Sub() device.Type("F3")}
                Shots(device, f, "shot 0 0", "shot 3 4")
                clear()
                Assert.True(Pump(5, Function() f.shootingnr.Text = "0"))
                Assert.Equal("", f.Resultlist.Text)
                Assert.Equal("0.0", f.Label4.Text)
                ' The cleared series button is expected to show "0,0" with a comma, while the
                ' filled text uses a point.
                Assert.Equal("Serie 1" & vbCrLf & "0,0", f.B_Serie1.Text)
                Assert.Equal(0, Pixels(f, Color.Red))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub DeleteLastShot_ByKeyAndByTheDevice()
        Using device As New DeviceLine()
            Dim f = ConnectTests.Connect002()
            ' Scores are 10.9 at the centre, then a shot 5 from the centre (3-4-5 triangle), then
            ' one at 30.
            Shots(device, f, "shot 0 0", "shot 3 4", "shot 30 0")
            Key(f, Keys.F12)
            Assert.Equal("2", f.shootingnr.Text)
            ' After F12 removes shot 3, the result shows shot 2, whose distance of 5 gives a score
            ' between 9.6 and 9.8.
            Assert.InRange(CDbl(f.Result.Text), 9.6, 9.8)
            Assert.DoesNotContain("[3]", f.Resultlist.Text)
            Assert.Contains("SAPI: clear last shoot", Speech())
            ' The device's delete line removes shot 2 as well, so the result and the total come
            ' back to the first shot's 10.9.
            device.Type("DL")
            Assert.True(Pump(5, Function() f.shootingnr.Text = "1"))
            Assert.Equal("10.9", f.Result.Text)
            Assert.StartsWith("10.9", f.Label4.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Tracking_DrawsTheAimAndShowsTheLastLines()
        Using device As New DeviceLine()
            Dim f = ConnectTests.Connect002()
            Key(f, Keys.F1)
            Assert.Contains("SAPI: Tracking on", Speech())
            ' Four corners of a 40 by 40 square draw a closed light-green trace of well over 100
            ' pixels.
            Aims(device, "aim 20 20", "aim -20 20", "aim -20 -20", "aim 20 -20")
            Assert.True(Pump(5, Function() Pixels(f, Color.LightGreen) > 100))
            Shots(device, f, "shot 0 0")
            Key(f, Keys.F1)
            Assert.Contains("SAPI: Tracking off", Speech())
            ' Turning tracking off wipes the trace.
            Assert.Equal(0, Pixels(f, Color.LightGreen))
            ' F8 draws the stored trace again.
            Key(f, Keys.F8)
            Assert.True(Pixels(f, Color.LightGreen) > 100)
        End Using
    End Sub

    <Fact>
    Public Sub Config_LineWidthIsUsedByTheNextTrace()
        Using device As New DeviceLine()
            Dim f = ConnectTests.Connect002()
            Dim breite As New List(Of Integer)
            ' One trace is drawn for each line width. Each round saves the width through the
            ' config form, draws two aiming points 60 apart, lets the drawing settle for 0.5
            ' seconds and then counts the light-green pixels.
            For Each width As String In {"1", "7"}
                Key(f, Keys.F9)
                Dim config = Global.shootingmaster.My.MyProject.Forms.Form2
                config.Linienbreite.Text = width
                config.Speichern.PerformClick()
                config.Close()
                Key(f, Keys.F1)
                Aims(device, "aim 30 " & width, "aim -30 " & width)
                Assert.True(Pump(5, Function() Pixels(f, Color.LightGreen) > 0))
                Pump(0.5)
                breite.Add(Pixels(f, Color.LightGreen))
                Key(f, Keys.F1)
            Next
            ' A 7-pixel line over the same span covers about seven times the pixels of a 1-pixel
            ' line, so "more than four times" leaves room for the line's rounded ends and edges.
            Assert.True(breite(1) > 4 * breite(0), String.Join(",", breite))
        End Using
    End Sub

    <Fact>
    Public Sub Zoom_RedrawsLargerAndSmaller()
        Dim f = Global.shootingmaster.My.MyProject.Forms.Form1
        f.Show()
        ' The black area of the target picture stands in for its size, so each zoom step is
        ' checked by counting black pixels.
        Dim schwarz As Func(Of Integer) = Function() Pixels(f, Color.Black)
        Dim start As Integer = schwarz()
        Key(f, Keys.F6)
        Assert.True(schwarz() > start)
        Key(f, Keys.F7)
        ' One step in and one step out return to exactly the starting picture.
        Assert.Equal(start, schwarz())
        f.Button20.PerformClick()
        Dim klein As Integer = schwarz()
        Assert.True(klein < start)
        ' Zoom goes down only while it is above 5.
        f.Button2.PerformClick()
        ' Empties the speech buffer so that any "Zoom minus" below could only come from this F7.
        Speech()
        Key(f, Keys.F7)
        Assert.Equal(klein, schwarz())
        Assert.DoesNotContain("Zoom minus", Speech())
        f.Button19.PerformClick()
        ' Button19 brings the zoom back to the start from its lowest step.
        Assert.Equal(start, schwarz())
        f.Button1.PerformClick()
        Assert.True(schwarz() > start)
    End Sub

    <Fact>
    Public Sub Print_ToTheDefaultPrinterOrAsPreview()
        ' The fourth line is 1 here, where the class constructor writes 0. With it, Button14 is
        ' expected to print straight to the default printer, which writes a PDF.
        File.WriteAllText("configSM.ini", "1" & vbCrLf & "250" & vbCrLf & "50" & vbCrLf & "1" & vbCrLf & "2" & vbCrLf & "10" & vbCrLf & "1" & vbCrLf)
        Dim f = Global.shootingmaster.My.MyProject.Forms.Form1
        f.Show()
        Dim pdf As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Directory.CreateDirectory(pdf)
        ' Counts the PDFs already there, so that files from earlier runs cannot satisfy the wait.
        Dim vorher As Integer = Directory.GetFiles(pdf, "*.pdf").Length
        f.Button14.PerformClick()
        Assert.True(Pump(30, Function() Directory.GetFiles(pdf, "*.pdf").Length > vorher), "no PDF from the printer")

        Key(f, Keys.F9)
        Global.shootingmaster.My.MyProject.Forms.Form2.Direktdruck.Text = "0"
        Global.shootingmaster.My.MyProject.Forms.Form2.Speichern.PerformClick()
        Dim vorschau As Form = Nothing
        ' The preview is shown modally inside the F11 key handler. The Windows Forms timer still
        ' ticks in that modal loop, finds the PrintPreviewDialog and closes it, which lets Key
        ' return.
        Dim t As New Windows.Forms.Timer()
        t.Interval = 200
        AddHandler t.Tick, Sub()
                               vorschau = Application.OpenForms.OfType(Of PrintPreviewDialog)().FirstOrDefault()
                               If vorschau IsNot Nothing Then t.Dispose() : vorschau.Close()
                           End Sub
        t.Start()
        Key(f, Keys.F11)
        ' The variable is set only if the timer saw the dialog while it was open.
        Assert.NotNull(vorschau)
    End Sub

    <Fact>
    Public Sub ServiceForm_OpensWithTheSerialNumberKnownAndThePassword()
        Using device As New DeviceLine()
            Dim f = ConnectTests.Connect002()
            ' The timer answers the modal password box that the double-click opens. A wrong answer
            ' must leave Form3 closed.
            AnswerDialog("wrong")
            Raise(f.Label5, "OnDoubleClick")
            Assert.False(Application.OpenForms.OfType(Of Global.shootingmaster.Form3)().Any())
            AnswerDialog("kldfj46C")
            Raise(f.Label5, "OnDoubleClick")
            Assert.True(Application.OpenForms.OfType(Of Global.shootingmaster.Form3)().Any())
        End Using
    End Sub

    <Fact>
    Public Sub Exit_ByKeyAndByClose()
        Dim f = Global.shootingmaster.My.MyProject.Forms.Form1
        f.Show()
        ' The E key and Button22 must each dispose the form. My.Forms then hands out a new Form1
        ' for the second check, because the old one is disposed.
        Key(f, Keys.E)
        Assert.True(f.IsDisposed)
        f = Global.shootingmaster.My.MyProject.Forms.Form1
        f.Show()
        f.Button22.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub
End Class
