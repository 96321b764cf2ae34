' Manages the form's target display, the serial-device startup and the text-to-speech feedback.
' init sizes a square PictureBox from the form height and derives zoom and the centre. LP, LG and
' löschen then rebuild a fresh bitmap, point the shared Graphics g at it and draw the target and
' ring numbers, so every later drawing call writes into that bitmap. Timer1 runs a startup
' countdown that sends a version-specific start command over SerialPort1 and then enables RX_data.
' Settings come from configSM.ini, and clearall resets all score, series and global shot state.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '####################################################################
    '####################################################################

    Sub LP()
        ' Targetcheck 1 makes init pick MuniLP, and makes löschen and writetext take their LP
        ' branches.
        Targetcheck = 1


        init()


        ' The size comes from init, which runs just before; g keeps drawing into this bitmap until
        ' the next rebuild.
        bmp = New Bitmap(Wx, Wy)
        PictureBox1.Image = bmp
        g = Graphics.FromImage(bmp)
        PictureBox1.CreateGraphics()
        PictureBox1.BackColor = Color.Gray
        LPScheibe()
        ' When ischuss is 0, the index ischuss - 1 is -1 and the error is skipped, so no shot is
        ' drawn.
        On Error Resume Next
        g.FillEllipse(myBrush, schussx(ischuss - 1), schussy(ischuss - 1), Muni, Muni)
        PictureBox1.Refresh()
        zahlanz_LP()
    End Sub
    Sub LG()

        Targetcheck = 2
        init()


        bmp = New Bitmap(Wx, Wy)
        PictureBox1.Image = bmp
        g = Graphics.FromImage(bmp)
        PictureBox1.CreateGraphics()
        PictureBox1.BackColor = Color.Gray
        LGScheibe()
        On Error Resume Next
        ' No shot is drawn until at least one has been counted.
        If ischuss > 0 Then
            g.FillEllipse(myBrush, schussx(ischuss), schussy(ischuss), Muni, Muni)
            PictureBox1.Refresh()
        End If
        zahlanz_LG()
    End Sub


    ''' <summary>
    ''' Redraws an empty target of the current type and clears the direction text; the shot counters
    ''' are not touched, which only clearall does.
    ''' </summary>
    Sub löschen()
        init()
        neupos()

        bmp = New Bitmap(Wx, Wy)
        PictureBox1.Image = bmp
        g = Graphics.FromImage(bmp)
        PictureBox1.CreateGraphics()
        PictureBox1.BackColor = Color.Gray
        If Targetcheck = 1 Then LPScheibe()
        If Targetcheck = 2 Then LGScheibe()
        PictureBox1.Refresh()

        Label8.Text = ""
    End Sub

    Sub LPScheibe()

    End Sub

    Sub LGScheibe()

    End Sub

    ''' <summary>
    ''' Example: a form Height of 680 gives a 680x680 image, zoom = 680/170/2 = 2 (ring-number font
    ''' 12 in zahlanz_LP) and a centre of Sx = Sy = 340.
    ''' </summary>
    Sub init()
        If Targetcheck = 1 Then Muni = MuniLP
        If Targetcheck = 2 Then Muni = MuniLG

        ' Both sides are taken from Height, so the image is always square.
        Wx = Me.Height
        Wy = Me.Height
        zoom = Wx / 170 / 2
        Sx = Wx / 2
        Sy = Wy / 2

        PictureBox1.Width = Wx
        PictureBox1.Height = Wy
        PictureBox1.Refresh()

    End Sub
    ''' <summary>
    ''' The ring numbers are drawn with the zoom from init, and only then is zoom set to 8; LP, LG
    ''' and löschen call init again and recompute it. The spoken notice is given only when
    ''' Seriennummer is set.
    ''' </summary>
    Private Sub rez()

        ' The speech object is created again through late-bound COM on every resize.
        SAPI = CreateObject("SAPI.spvoice")
        löschen()

        If Targetcheck = 1 Then
            zahlanz_LP()
        Else
            zahlanz_LG()
        End If


        If Seriennummer <> "" Then SAPI.Speak("clear display")

        Scheibe()
        zoom = 8
        ball()

    End Sub
    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        rez()
    End Sub

    ''' <summary>
    ''' Resetting dcon lets Timer1 speak the COM prompt again, and startseq = 0 restarts Timer1's
    ''' startup countdown.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click


        dcon = 0

        initCom()
        initCom()
        startseq = 0

        leer.Focus()
    End Sub

    Sub cleardisplay()
        SAPI.Speak("clear display")
        löschen()
        If Targetcheck = 1 Then zahlanz_LP()
        If Targetcheck = 2 Then zahlanz_LG()
        L1 = 0
    End Sub
    ''' <summary>
    ''' Example for V2: at tick 22 "#SMAS" is sent, and at tick 24 RX_data is enabled if Label2
    ''' reads "connected". Counting stops at 25. For any other version text, startTick stays 0 and
    ''' no command is sent, but RX_data can still be enabled at tick 2.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim startTick As Integer
        If VIASS_Version.Text = "V1" Then startTick = 10
        If VIASS_Version.Text = "V2" Then startTick = 22

        ' While no port is known, initCom is retried on every tick. Otherwise dcon makes the
        ' spoken port prompt play only once.
        If anzcom = 0 Then
            initCom()
        Else
            Button3.Visible = True
            ComboBox1.Visible = True

            If dcon = 0 Then
                SAPI.Speak("Please select COM Port. press, up and down for select and enter")
                dcon = 1
                ComboBox1.Focus()
            End If
        End If
        If Tracking = 1 Then Button4.BackColor = Color.Green
        If Tracking = 0 Then Button4.BackColor = Control.DefaultBackColor


        ' Serial write errors, such as a closed port, are skipped so the countdown still advances.
        On Error Resume Next
        If startseq < 25 Then
            startseq = startseq + 1
            If startseq = startTick Then
                If VIASS_Version.Text = "V1" Then SerialPort1.Write("4002,1" & vbCr)
                If VIASS_Version.Text = "V2" Then SerialPort1.Write("#SMAS" & vbLf)
            End If
            If startseq = startTick + 2 And Label2.Text = "connected" Then
                RX_data.Enabled = True
                SAPI.Speak("shootingmaster Start")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Tracking toggles between 0 and 1, and any other value is left unchanged. Switching it off
    ''' also calls ball.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If Tracking = 0 Then
            Tracking = 1
            SAPI.Speak("Tracking on")
        Else
            If Tracking = 1 Then
                Tracking = 0
                SAPI.Speak("Tracking off")
                ball()
            Else
            End If
        End If
        leer.Focus()
    End Sub

    ''' <summary>
    ''' Opening the port list closes the port and stops RX_data, so another port can be chosen
    ''' before Button3 restarts the sequence.
    ''' </summary>
    Private Sub ComboBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.Click
        RX_data.Enabled = False
        Button3.BackColor = Color.LightGray
        SerialPort1.Close()
        Label2.Text = "disconnect"
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        SAPI.Speak("clear all")
        clearall()
        leer.Focus()
    End Sub

    ''' <summary>
    ''' Resets counters, series totals, labels and global shot lists. The board is redrawn through
    ''' LP only when Targetcheck is 1, and Scheibe and ball are always called.
    ''' </summary>
    Sub clearall()

        vshoot = 0
        delshoot = ""
        Resultlist.Clear()
        shootingnr.Text = "0"
        Result.Text = "0.0"
        Serie1 = 0
        Serie2 = 0
        Serie3 = 0
        Serie4 = 0
        Serie5 = 0
        Serie6 = 0
        Endergebnis = 0
        zaehler = 0
        eschuss = 0
        ischuss = 0

        zaehler = 0
        Label3.Text = ""
        Label4.Text = "0.0"
        Endergebnis = 0
        Label8.Text = ""
        Label3.Text = Serie1 & " | " & Serie2 & " | " & Serie3 & " | " & Serie4 & " | " & Serie5 & " | " & Serie6
        If Targetcheck = 1 Then LP()
        L1 = 0


        B_Serie1.Text = "Serie 1" & vbCrLf & "0,0"
        B_Serie2.Text = "Serie 2" & vbCrLf & "0,0"
        B_Serie3.Text = "Serie 3" & vbCrLf & "0,0"
        B_Serie4.Text = "Serie 4" & vbCrLf & "0,0"
        B_Serie5.Text = "Serie 5" & vbCrLf & "0,0"
        B_Serie6.Text = "Serie 6" & vbCrLf & "0,0"

        global_shoot_akt = 0
        global_ball_i = 0
        global_bullet = 0
        ' The active series window goes back to shots 1 to 60.
        global_serie_von = 1
        global_serie_bis = 60
        global_L_res_list.Clear()
        global_shoot.Clear()
        Scheibe()
        ball()
    End Sub

    ''' <summary>
    ''' Writes the ring numbers 9 down to 1 on both sides of the centre, stepping Ringfaktor * zoom
    ''' pixels each time. Example at zoom 2: the left run starts at Width/2 - 56 and the right run
    ''' at Width/2 + 10, both at Height/2 - 8.
    ''' </summary>
    Sub zahlanz_LP()
        Dim grice As Integer
        Dim lang As Integer = 146 * zoom
        ' This local Sx hides the form-level centre Sx inside this method.
        Dim Sx As Integer
        Dim y1 As Integer
        Dim y2 As Integer
        Dim zi As Integer

        ' Only zoom 1 to 3 set a font size and positions; for any other zoom no numbers are
        ' written.
        If zoom = 1 Then grice = 8
        If zoom = 2 Then grice = 12
        If zoom = 3 Then grice = 18
        If grice = 0 Then Exit Sub


        If zoom = 3 Then
            Sx = PictureBox1.Width / 2 - 24 * zoom
            y1 = PictureBox1.Width / 2 + 9 * zoom
            y2 = PictureBox1.Height / 2 - 10

        End If

        If zoom = 2 Then
            Sx = PictureBox1.Width / 2 - 28 * zoom
            y1 = PictureBox1.Width / 2 + 5 * zoom
            y2 = PictureBox1.Height / 2 - 8

        End If

        If zoom = 1 Then
            Sx = PictureBox1.Width / 2 - 42 * zoom
            y1 = PictureBox1.Width / 2 - 6 * zoom
            y2 = PictureBox1.Height / 2 - 5
        End If

        ' The left run puts 9 nearest the centre and moves outward by decreasing x.
        lang = Sx
        For zi = 9 To 1 Step -1
            writetext(lang, y2, zi, grice)
            lang = lang - Ringfaktor * zoom
        Next zi


        ' The right run mirrors it, with 9 nearest the centre and x increasing.
        lang = y1
        For zi = 9 To 1 Step -1
            writetext(lang, y2, zi, grice)
            lang = lang + Ringfaktor * zoom

        Next zi

    End Sub
    Sub zahlanz_LG()
    End Sub

    ''' <summary>
    ''' Draws one number into g. With Targetcheck 1, 7 to 9 are white and the rest black; otherwise
    ''' 4 and above are white. The font, brush and format are created and disposed on every call.
    ''' </summary>
    Sub writetext(x As Integer, y As Integer, zahl As Integer, groesse As Integer)
        Dim MeinString As String = zahl
        Dim Brush
        Dim Schrift As New Font("Arial", groesse)
        If Targetcheck = 1 Then
            If zahl > 6 Then Brush = New SolidBrush(Color.White)
            If zahl < 7 Then Brush = New SolidBrush(Color.Black)
        Else
            If zahl > 3 Then Brush = New SolidBrush(Color.White)
            If zahl < 4 Then Brush = New SolidBrush(Color.Black)

        End If
        ' The box is a fixed 50x50 whatever the font size, and with centre alignment the digit
        ' sits at x + 25, not at x.
        Dim h As Single = 50
        Dim w As Single = 50

        Dim rectF As New RectangleF(x, y, w, h)
        Dim strFormat As New StringFormat
        strFormat.Alignment = StringAlignment.Center

        g.DrawString(MeinString, Schrift, Brush, rectF, strFormat)
        Schrift.Dispose()
        Brush.Dispose()
        strFormat.Dispose()

        '------------------------------------------------------------------
        PictureBox1.Refresh()

    End Sub


    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        SAPI.Speak("show the last " & anzlinienanz & " lines")
        showlines()
    End Sub
    ''' <summary>
    ''' Each Linien(1..lastlinie) entry holds "x1,y1,x2,y2" and is drawn as a green segment of width
    ''' LineW. A parse error jumps to L0, which drops the remaining lines but still refreshes.
    ''' </summary>
    Sub showlines()
        Dim Punkte As Object()
        Dim DiePunkte As Point()
        Dim D1 As Point
        Dim D2 As Point

        On Error GoTo L0

        For i = 1 To lastlinie

            Punkte = Linien(i).Split(",")
            D1 = New Point(Punkte(0), Punkte(1))
            D2 = New Point(Punkte(2), Punkte(3))
            DiePunkte = New Point() {D1, D2}
            Dim p1 As New Pen(Color.LightGreen, LineW)
            g.DrawLines(p1, DiePunkte)
            p1.Dispose()
        Next i
L0:
        PictureBox1.Refresh()

    End Sub

    Private Sub ausschalter_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ausschalter.Tick

    End Sub

    ''' <summary>
    ''' While comstartok is 1 and no serial number is known, "4004,1" is sent on every tick. Once
    ''' Seriennummer is set, the timer turns itself off. startlesen is set to 1 on every tick.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        On Error Resume Next

        If comstartok = 1 Then
            If Seriennummer = "" Then
                If comstartok = 1 Then SerialPort1.Write("4004,1" & vbCr)
            Else
                Timer2.Enabled = False
            End If
        End If
        startlesen = 1
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        leer.Focus()
        Form2.Show()
        SAPI.Speak("Start Config")

    End Sub
    ''' <summary>
    ''' When the file is missing, a default is written but laden is not called, so those defaults
    ''' take effect only on the next call.
    ''' </summary>
    Sub einlesen()
        Dim file As String = "configSM.ini"
        If System.IO.File.Exists(file) = True Then
            laden()
        Else
            Dim objWriter As System.IO.StreamWriter = System.IO.File.CreateText(file)
            objWriter.NewLine = vbCrLf
            ' Line order matches laden: mynr, anzlinienanz, anzaftershott, direktdruck, voranz,
            ' nachAnz.
            objWriter.WriteLine("")
            objWriter.WriteLine("250")
            objWriter.WriteLine("50")
            objWriter.WriteLine("0")
            objWriter.WriteLine("2")
            objWriter.WriteLine("10")
            objWriter.Close()
        End If
    End Sub

    ''' <summary>
    ''' Pieces are mapped by position: 0 mynr, 1 anzlinienanz, 2 anzaftershott, 3 direktdruck, 4
    ''' voranz, 5 nachAnz, 6 LineW. Because of On Error Resume Next, a missing or unconvertible
    ''' piece leaves that setting as it was.
    ''' </summary>
    Sub laden()
        On Error Resume Next
        Dim i As Integer = 0
        Dim Zeile(100)
        For Each Z As String In System.IO.File.ReadAllText("configSM.ini").Split(vbCr)
            Zeile(i) = Z
            i += 1
        Next
        mynr = Zeile(0)
        anzlinienanz = CInt(Zeile(1))
        anzaftershott = CInt(Zeile(2))
        direktdruck = CInt(Zeile(3))
        Label7.Text = CStr(mynr)
        voranz = CInt(Zeile(4))
        nachAnz = CInt(Zeile(5))
        LineW = CInt(Zeile(6))

    End Sub
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Simulates pressing F2 in the active window, then returns focus to leer. Buttons 11 and
        ' 12 do the same with F3 and F4.
        SendKeys.Send("{F2}")
        leer.Focus()

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        SendKeys.Send("{F3}")
        leer.Focus()

    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        SendKeys.Send("{F4}")
        leer.Focus()


    End Sub

    Private Sub Label5_DoubleClick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label5.DoubleClick
        ' Form3 opens only when a serial number is set and the typed text equals a fixed string.
        If Seriennummer <> "" Then
            Dim instr As String = InputBox("info", " enter")
            If instr = "kldfj46C" Then
                Form3.Show()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Turns vwinkel, in degrees growing clockwise from 12 o'clock, into a spoken clock hour and
    ''' one of the P_ texts in Label8. Example: 95 falls in the 80-100 band, so it reads 3 o'clock
    ''' and shows P_R.
    ''' </summary>
    Sub winkel()


        Dim dx As Double
        Dim dy As Double

        Dim nxy As Double
        Dim nx As Double

        dx = global_b_x2
        dy = global_b_y2

        nxy = Math.Sqrt(dx ^ 2 + dy ^ 2)
        nx = Math.Asin(dx / nxy) * 180 / Math.PI

        If vwinkel >= 0 And vwinkel <= 10 Then
            SAPI.Speak(" - on 12 o clock")
            Label8.Text = P_O
        End If

        If vwinkel >= 340 And vwinkel <= 360 Then
            SAPI.Speak(" - on 12 o clock")
            Label8.Text = P_O
        End If

        If vwinkel >= 10 And vwinkel <= 50 Then
            SAPI.Speak(" - on 1 o clock")
            Label8.Text = P_RO
        End If

        If vwinkel >= 50 And vwinkel <= 80 Then
            SAPI.Speak(" - on 2 o clock")
            Label8.Text = P_RO
        End If

        If vwinkel >= 80 And vwinkel <= 100 Then
            SAPI.Speak(" - on 3 o clock")
            Label8.Text = P_R
        End If

        If vwinkel >= 100 And vwinkel <= 130 Then
            SAPI.Speak(" - on 4 o clock")
            Label8.Text = P_RU
        End If

        If vwinkel >= 130 And vwinkel <= 170 Then
            SAPI.Speak(" - on 5 o clock")
            Label8.Text = P_RU
        End If


        If vwinkel >= 170 And vwinkel <= 190 Then
            SAPI.Speak(" - on 6 o clock")
            Label8.Text = P_U
        End If

        If vwinkel >= 190 And vwinkel <= 220 Then
            SAPI.Speak(" - on 7 clock")
            Label8.Text = P_LU
        End If

        If vwinkel >= 220 And vwinkel <= 260 Then
            SAPI.Speak(" - on 8 o clock")
            Label8.Text = P_LU
        End If

        If vwinkel >= 260 And vwinkel <= 280 Then
            SAPI.Speak(" - on 9 o clock")
            Label8.Text = P_L
        End If

        If vwinkel >= 280 And vwinkel <= 310 Then
            SAPI.Speak(" - on 10 o clock")
            Label8.Text = P_LO
        End If

        If vwinkel >= 310 And vwinkel <= 340 Then
            SAPI.Speak(" - on 11 o clock")
            Label8.Text = P_LO
        End If

    End Sub

End Class
