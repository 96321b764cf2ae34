' Runs the main form of a shooting-score display: function keys announce results through a speech
' voice, change zoom, print, clear and exit, while the load handler fills the port list, lays out
' the controls and draws the empty target. The serial link is opened by initCom, polled with
' senden and read back through ReceiveSerialData; the label text "connected" that initCom sets is
' the only state that lets reading happen. Drawing always runs Scheibe_clear, then Scheibe, then
' ball, with zoom scaling every radius in kreis and fkreis, and alle draws the target type chosen
' by Targetcheck with all stored shots.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.End Or e.KeyCode = Keys.F1) Then
            ' End and F1 toggle Tracking between 0 and 1; any other value of Tracking is left
            ' unchanged and nothing is spoken.
            If Tracking = 0 Then
                Tracking = 1
                SAPI.Speak("Tracking on")
            ElseIf Tracking = 1 Then
                Tracking = 0
                SAPI.Speak("Tracking off")
                ' Turning tracking off redraws the shots through ball.
                ball()
            Else

            End If
        Else
        End If
        If e.KeyCode = Keys.F2 Then
            SP_lastshoot()
        End If
        If e.KeyCode = Keys.F3 Then
            SP_Serien()

        End If
        If (e.KeyCode = Keys.Enter Or e.KeyCode = Keys.F4) Then
            SP_Total()
        End If
        If e.KeyCode = Keys.F5 Then
            SAPI.Speak("clear all")
            clearall()
        End If
        If e.KeyCode = Keys.F6 Then
            SAPI.Speak("Zoom plus")
            ' Zoom grows in steps of 5 with no upper bound, and the target is redrawn in the fixed
            ' clear, target, shots order.
            zoom = zoom + 5
            Scheibe_clear()
            Scheibe()
            ball()
        End If
        If e.KeyCode = Keys.F7 Then
            ' F7 only shrinks while zoom is above 5, so from the default 10 one press reaches 5
            ' and further presses do nothing.
            If zoom > 5 Then
                SAPI.Speak("Zoom minus")
                zoom = zoom - 5
                Scheibe_clear()
                Scheibe()
                ball()
            End If
        End If
        If e.KeyCode = Keys.F8 Then
            SAPI.Speak("show the last " & anzlinienanz & " lines")

            showlines()
        End If
        If e.KeyCode = Keys.F9 Then
            Form2.Show()
            SAPI.Speak("Start Config")

        End If
        If e.KeyCode = Keys.F10 Then
            ' Print all resets zoom to 10 and widens the series range to 1 through 60 before the
            ' shots are drawn again and printed.
            zoom = 10
            Scheibe_clear()
            Scheibe()
            ball()
            global_serie_von = 1
            global_serie_bis = 60
            StringToDraw = "Serie 1-6"
            ball()
            SAPI.Speak("print all")
            drucken()
        End If
        If e.KeyCode = Keys.F11 Then
            zoom = 10
            Scheibe_clear()
            Scheibe()
            ball()
            SAPI.Speak("print screen")
            drucken()
        End If
        If e.KeyCode = Keys.F12 Then
            deletelastshoot()

        End If
        If e.KeyCode = Keys.E Then
            Application.Exit()
        End If

    End Sub


    Private Sub SP_lastshoot()
        Dim point, resultText As String

        resultText = Result.Text
        ' With late binding the text is compared numerically, so only a non-negative result is
        ' spoken; a decimal comma becomes the word point, so "9,5" is read as "9 point 5".
        If resultText >= 0 Then
            point = resultText.Replace(",", " point ")
            SAPI.Speak("shoot " + shootingnr.Text + " . " + point + global_Text_Winkel)
        End If


    End Sub
    Private Sub SP_Serien()
        Dim Serieres, point As String
        ' Each series value is turned to text in the current culture; a series at 0 is skipped, so
        ' only series with score are read out.
        Serieres = Convert.ToString(Me.Serie1)
        If Serieres > 0 Then
            point = Serieres.Replace(",", " point ")
            SAPI.Speak("Serie 1 " + point)

        End If
        Serieres = Convert.ToString(Me.Serie2)
        If Serieres > 0 Then
            point = Serieres.Replace(",", " point ")
            SAPI.Speak("Serie 2 " + point)

        End If
        Serieres = Convert.ToString(Me.Serie3)
        If Serieres > 0 Then
            point = Serieres.Replace(",", " point ")
            SAPI.Speak("Serie 3 " + point)

        End If
        Serieres = Convert.ToString(Me.Serie4)
        If Serieres > 0 Then
            point = Serieres.Replace(",", " point ")
            SAPI.Speak("Serie 4 " + point)

        End If
        Serieres = Convert.ToString(Me.Serie5)
        If Serieres > 0 Then
            point = Serieres.Replace(",", " point ")
            SAPI.Speak("Serie 5 " + point)

        End If
        Serieres = Convert.ToString(Me.Serie6)
        If Serieres > 0 Then
            point = Serieres.Replace(",", " point ")
            SAPI.Speak("Serie 6 " + point)

        End If
    End Sub
    Private Sub SP_Total()
        Dim Serieres, point As String
        Serieres = Label4.Text
        ' Label4 starts as "0.0" in Form1_Load, so the total is not spoken until a score above
        ' zero is shown.
        If Serieres > 0 Then
            point = Serieres.Replace(",", " point ")
            SAPI.Speak("total score. " + point)

        End If
    End Sub

    Private Sub initCom()
        On Error GoTo ErrorHandler
        ' Closing first lets a second call reopen the port under a new name from ComboBox1.
        SerialPort1.Close()

        SerialPort1.PortName = ComboBox1.Text
        ' The link uses 115200 baud, 8 data bits, no parity, one stop bit and no handshake, with a
        ' 10 second read timeout.
        SerialPort1.BaudRate = 115200
        SerialPort1.DataBits = 8
        SerialPort1.Parity = IO.Ports.Parity.None
        SerialPort1.StopBits = IO.Ports.StopBits.One
        SerialPort1.Handshake = IO.Ports.Handshake.None
        SerialPort1.Encoding = System.Text.Encoding.Default
        SerialPort1.ReadTimeout = 10000
        SerialPort1.Open()
        Button3.BackColor = Color.Green
        Label2.Text = "connected"
        ' dcon makes the connected announcement play only on the first successful open.
        If dcon = 0 Then
            SAPI.Speak("VIASS is connected, please wait")

            dcon = 1
        End If
        comstartok = 1
        Exit Sub

ErrorHandler:

        ' The label is cleared first so each branch below sets its own text.
        Label2.Text = ""

        ' Error 57 leaves the port closed. Error 5 still names the port in the label, and startpc
        ' counts such errors up to 5. Once startpc is above 0, the no-connection messages are no
        ' longer spoken. Any other error shows no connection in the label.
        If Err.Number = 57 Then
            Label2.Text = "ERROR no connection"
            If startpc = 0 Then
                SAPI.Speak("ERROR no connection")
            End If
            SerialPort1.Close()


        ElseIf Err.Number = 5 Then
            Label2.Text = "connected on " & ComboBox1.Text
            If startpc < 5 Then
                startpc = startpc + 1

            End If

        Else
            Label2.Text = "ERROR no connection"
        End If

    End Sub
    Public Sub senden()


        ' The version label picks the command and its line ending: carriage return for V1, line
        ' feed for V2; any other text sends nothing.
        If VIASS_Version.Text = "V1" Then

            SerialPort1.Write("4002,1" & vbCr) 'V1
        End If
        If VIASS_Version.Text = "V2" Then
            SerialPort1.Write("#SMAS" & vbLf) 'V2
        End If
    End Sub
    Public Function ReceiveSerialData() As String
        Dim Raw As String

        ' Reading needs the label to be exactly "connected"; the "connected on" text from
        ' initCom's error 5 branch does not match, and then the function returns Nothing.
        If Label2.Text = "connected" Then
            Try ' read existing stuff
                ' ReadExisting returns whatever is already buffered; only a timeout is caught
                ' here, other exceptions reach the caller.
                Raw = SerialPort1.ReadExisting()
                If Raw Is Nothing Then

                    Return "no-data" & vbCrLf
                Else
                    Return Raw
                End If
            Catch ex As TimeoutException
                Return "Error: Serial Port timeout."
            End Try
        Else

        End If

    End Function

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        einlesen()
        LGINIT()
        LPINIT()
        ' KeyPreview lets Form1_KeyDown see the function keys even while a control such as
        ' Resultlist has focus.
        Me.KeyPreview = True
        SAPI = CreateObject("SAPI.spvoice")

        ' Errors from here on jump to Fehler; the speech object above is created before the
        ' handler is active.
        On Error GoTo Fehler
        myPort = IO.Ports.SerialPort.GetPortNames()

        ComboBox1.Items.AddRange(myPort)
        Me.BackColor = Color.LightGray

        ' UBound gives the highest index, one less than the number of ports found.
        anzcom = UBound(myPort)

        ' With no serial ports, indexing element 0 fails, which sends control to Fehler and closes
        ' the application.
        ComboBox1.Text = myPort(0)

        Label2.Text = ""

        Label3.Text = Serie1 & " | " & Serie2 & " | " & Serie3 & " | " & Serie4 & " | " & Serie5 & " | " & Serie6
        Label4.Text = "0.0"
        Label5.Text = ""

        Label10.Text = ""

        Label5.BackColor = Color.Gray
        Button7.Text = Button7.Text & anzlinienanz
        Result.Text = "0.0"
        shootingnr.Text = "0"
        neupos()

        Resultlist.AcceptsTab = True
        Resultlist.SelectionTabs = New Integer() {50, 100, 150}

        LG_check.Checked = True
        Button15.Text = " F12 LG Target"
        ' The jump skips the error block so a normal start continues at Weiter.
        GoTo Weiter

Fehler:
        If startpc = 0 Then
            SAPI.Speak("No viass pro found")
        End If
        SerialPort1.Close()

        Application.Exit()
        Exit Sub

Weiter:
        zoom = 10
        Scheibe_clear()
        Scheibe()
        Resultlist.Focus()

        ' The series values are kept as text with one decimal and shown under each series button.
        TSerie1 = Serie1.ToString("0.0")
        TSerie2 = Serie2.ToString("0.0")
        TSerie3 = Serie3.ToString("0.0")
        TSerie4 = Serie4.ToString("0.0")
        TSerie5 = Serie5.ToString("0.0")
        TSerie6 = Serie6.ToString("0.0")

        Me.B_Serie1.Text = "Serie 1" & vbCrLf & TSerie1
        Me.B_Serie2.Text = "Serie 2" & vbCrLf & TSerie2
        Me.B_Serie3.Text = "Serie 3" & vbCrLf & TSerie3
        Me.B_Serie4.Text = "Serie 4" & vbCrLf & TSerie4
        Me.B_Serie5.Text = "Serie 5" & vbCrLf & TSerie5
        Me.B_Serie6.Text = "Serie 6" & vbCrLf & TSerie6

        rez()

    End Sub


    Sub neupos()

        Dim ButtonColumnLeft As Integer, j1 As Integer

        Dim komp As Integer
        komp = -100


        ' Positions follow PictureBox1.Width shifted by komp; with a width of 800, Result sits at
        ' 770 and shootingnr at 870.
        Result.Left = PictureBox1.Width + 70 + komp
        shootingnr.Left = PictureBox1.Width + 170 + komp

        Resultlist.Left = PictureBox1.Width + 70 + komp
        ' Resultlist height uses PictureBox1's height before the next line resets it, and Label3
        ' and Label4 are placed below Resultlist from that height.
        Resultlist.Height = PictureBox1.Height - 400
        PictureBox1.Height = Me.Size.Height - 200
        Label3.Left = PictureBox1.Width + 70 + komp

        Label3.Top = Resultlist.Top + Resultlist.Height + 20

        Label4.Left = PictureBox1.Width + 130 + komp

        Label4.Top = Resultlist.Top + Resultlist.Height + 40

        Label5.Left = PictureBox1.Width - 120 + komp
        Label6.Left = PictureBox1.Width - 120 + komp
        Label7.Left = PictureBox1.Width - 120 + komp

        Label8.Left = Result.Left + komp + 100
        Label10.Top = Resultlist.Top + Resultlist.Height + 100
        Label10.Left = Result.Left + komp + 100

        ButtonColumnLeft = Resultlist.Left + Resultlist.Width + 50
        ComboBox2.Left = ButtonColumnLeft
        Button1.Left = ButtonColumnLeft
        Button2.Left = ButtonColumnLeft
        Button4.Left = ButtonColumnLeft
        Button10.Left = ButtonColumnLeft
        Button11.Left = ButtonColumnLeft
        Button12.Left = ButtonColumnLeft
        Button6.Left = ButtonColumnLeft
        Button7.Left = ButtonColumnLeft
        Button8.Left = ButtonColumnLeft
        Button9.Left = ButtonColumnLeft
        Button14.Left = ButtonColumnLeft
        Button13.Left = ButtonColumnLeft
        Button15.Left = ButtonColumnLeft
        Button17.Left = ButtonColumnLeft
        PictureBox2.Left = ButtonColumnLeft + 300

        ' PictureBox2 is placed from Button17's top before Button17 is moved to the bottom row
        ' below, so it follows the previous position.
        PictureBox2.Top = Button17.Top - 200

        Button19.Left = Resultlist.Left + Resultlist.Width - 260
        Button20.Left = Resultlist.Left + Resultlist.Width - 260

        Label1.Left = Resultlist.Left + Resultlist.Width - 450

        j1 = 120
        ' The series buttons and Button17 share one row 120 pixels above the form's bottom edge.
        B_Serie1.Top = Me.Size.Height - j1
        B_Serie2.Top = Me.Size.Height - j1
        B_Serie3.Top = Me.Size.Height - j1
        B_Serie4.Top = Me.Size.Height - j1
        B_Serie5.Top = Me.Size.Height - j1
        B_Serie6.Top = Me.Size.Height - j1
        B_Serie_all.Top = Me.Size.Height - j1
        Button17.Top = Me.Size.Height - j1


    End Sub
    Sub kreis(ByVal Kr)
        ' The radius is scaled by zoom and rounded, and the ellipse is given by its bounding box
        ' around Sx, Sy; radius 4.5 at zoom 10 gives 45 and a 90 pixel square.
        Kr = CInt(Kr * zoom)
        g.DrawEllipse(Pens.LightGray, Sx - Kr, Sy - Kr, Kr * 2, Kr * 2)
    End Sub
    Sub fkreis(ByVal Kr)
        Dim Brush As New SolidBrush(Color.Black)
        Kr = CInt(Kr * zoom)
        g.FillEllipse(Brush, Sx - Kr, Sy - Kr, Kr * 2, Kr * 2)
        ' The brush is disposed right after filling since a new one is made on each call.
        Brush.Dispose()
    End Sub
    Sub fkreis2(ByVal Kr)
        Kr = CInt(Kr * zoom)

    End Sub

    Sub alle()

        Dim j1 As Integer

        ' Targetcheck 1 draws the LP target with its shot size, 2 the LG target; any other value
        ' draws no target and keeps the previous Muni.
        If Targetcheck = 1 Then
            LP()

        End If
        If Targetcheck = 2 Then
            LG()

        End If
        If Targetcheck = 1 Then
            Muni = MuniLP
        End If

        If Targetcheck = 2 Then
            Muni = MuniLG
        End If


        ' Drawing errors, such as a shot index beyond the stored arrays, are skipped so the
        ' remaining shots and the refresh still happen.
        On Error Resume Next

        For j1 = 1 To ischuss
            ' Shots are stored from index 1; each coordinate is the top-left corner of a
            ' Muni-sized circle.
            g.FillEllipse(myBrush2, schussx(j1), schussy(j1), Muni, Muni)
        Next
        If ischuss > 0 Then
            ' The latest shot is drawn again with myBrush over its first fill so it stands out
            ' from the others.
            g.FillEllipse(myBrush, schussx(ischuss), schussy(ischuss), Muni, Muni)

        End If

        PictureBox1.Refresh()


    End Sub


End Class
