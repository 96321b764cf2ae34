' Receives shot and aim-position records from a serial link on a timer, draws the target and shot
' markers onto a bitmap shown in PictureBox1, and keeps the result list and series totals.
' RX_data_Tick reads data while Timer10 is off and splits it into records. Each record either
' stores a finished shot in global_shoot, turns a live position into screen coordinates through
' berechne_p, or runs a command such as delete last, clear all, speak results or read the serial
' number. ball rebuilds the picture from global_shoot: Scheibe_clear and Scheibe repaint the
' target first, and Scheibe sets glo_d_MP_X/Y, which berechne_p needs to place each shot on the
' drawn centre. The series buttons set global_serie_von/bis and StringToDraw, then call ball and
' RLANZ so that only that range is drawn and listed.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form



    Sub dellshoot()
        ' Acts only when Resultlist has more than two lines; for example, Lines.Length 3 gives
        ' linze 2, so the shot is removed.
        Dim linze As Integer = Resultlist.Lines.Length - 1
        If linze > 1 Then
            SAPI.Speak("delete last shoot ")
            ' delshoot collects the removed shot numbers as a comma-separated list, such as
            ' "7,6,". Lowering ischuss makes refresch stop summing before the removed value in
            ' schusserg.
            delshoot = delshoot & ischuss & ","
            Label10.Text = delshoot
            ischuss = ischuss - 1
            shootingnr.Text = ischuss
            Label8.Text = ""
            refresch()
            alle()
        End If

        ' Scrolling runs whether or not a shot was removed, so the newest line stays in view.
        Resultlist.SelectionStart = Resultlist.TextLength
        Resultlist.ScrollToCaret()
    End Sub

    Private Sub deletelastshoot()
        On Error Resume Next
        ' Resetting global_serie_von to 1 makes the following ball redraw draw from shot 1 again.
        global_serie_von = 1
        If global_shoot.Count > 0 Then
            ' Both lists lose their last entry together, so global_shoot(n) and
            ' global_L_res_list(n) keep referring to the same shot.
            global_shoot.RemoveAt(global_shoot.Count - 1) 'from kugeln liste ein wert rauswerfen
            global_L_res_list.RemoveAt(global_L_res_list.Count - 1) 'from resultliste ein wert rauswerfen
            ball()
            Result.Text = "0.0"
            SAPI.Speak("clear last shoot")
            resultlist_refresch()
            r()

            ' When the result list has just become empty, index -1 raises an error. On Error
            ' Resume Next skips it, Result keeps "0.0" and the next test sets shootingnr to "0".
            Result.Text = global_L_res_list(global_L_res_list.Count - 1)
            If global_L_res_list.Count = 0 Then
                shootingnr.Text = "0"
            End If
        End If
    End Sub

    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        deletelastshoot()


    End Sub

    Sub refresch()
        ' Rebuilds every total from schusserg(1..ischuss). Endergebnis goes to Label4, each shot
        ' value goes to Resultlist with a separator after every tenth shot, and six ten-shot
        ' series sums go to Label3.
        Endergebnis = 0
        Serie1 = 0
        Serie2 = 0
        Serie3 = 0
        Serie4 = 0
        Serie5 = 0
        Serie6 = 0
        Resultlist.Clear()

        Dim I2 As Integer
        Dim UbNr As Integer
        For I2 = 1 To ischuss
            Endergebnis = Endergebnis + schusserg(I2)
            Label4.Text = Endergebnis
        Next


        ' A comma decimal separator from the current culture becomes "."; a whole total gets ".0",
        ' so 95 shows as "95.0".
        Label4.Text = Label4.Text.Replace(",", ".")
        If Label4.Text.Contains(".") = False Then
            Label4.Text = Label4.Text & ".0"
        End If
        Result.Text = schusserg(ischuss)
        Result.Text = Result.Text.Replace(",", ".")
        For I2 = 1 To ischuss
            ' Assigning to an Integer rounds to one decimal: 9.46 becomes 94.6, which rounds to
            ' 95, and 95 / 10 gives "9.5". Only a one-character result such as "9" gets ".0".
            UbNr = schusserg(I2) * 10
            Dim shostr As String
            shostr = UbNr / 10
            If (shostr.Length = 1) Then
                shostr = shostr & ".0"
            End If

            Resultlist.Text += shostr & vbNewLine


            ' Shots 1-10 add to Serie1, 11-20 to Serie2 and so on up to 60; a shot past 60 counts
            ' in Endergebnis but in no series.
            If (I2 > 0) And (I2 < 11) Then Serie1 = Serie1 + schusserg(I2)
            If I2 > 10 And I2 < 21 Then
                Serie2 = Serie2 + schusserg(I2)
            End If
            If I2 > 20 And I2 < 31 Then
                Serie3 = Serie3 + schusserg(I2)
            End If
            If I2 > 30 And I2 < 41 Then
                Serie4 = Serie4 + schusserg(I2)
            End If
            If I2 > 40 And I2 < 51 Then
                Serie5 = Serie5 + schusserg(I2)
            End If
            If I2 > 50 And I2 < 61 Then
                Serie6 = Serie6 + schusserg(I2)
            End If

            If I2 = 10 Or I2 = 20 Or I2 = 30 Or I2 = 40 Or I2 = 50 Or I2 = 60 Then
                Resultlist.Text += "---------------" & vbNewLine
            End If


            ' Label3 is rewritten on every pass, so after the loop it holds all six sums.
            Label3.Text = Serie1 & " | " & Serie2 & " | " & Serie3 & " | " & Serie4 & " | " & Serie5 & " | " & Serie6


            Label3.Text = Label3.Text.Replace(",", ".")
            Resultlist.Text = Resultlist.Text.Replace(",", ".")

        Next
    End Sub

    Private Sub RX_data_Tick(sender As Object, e As EventArgs) Handles RX_data.Tick
        Dim bx As Integer
        Dim by As Integer
        Dim Fields() As String
        Dim Records() As String
        Dim RecordFieldCount As Integer

        ' V1 records must have 9 comma fields and V2 records 10. Any other version text leaves the
        ' count at 0, so no ">" record matches.
        If VIASS_Version.Text = "V1" Then
            RecordFieldCount = 9
        End If
        If VIASS_Version.Text = "V2" Then
            RecordFieldCount = 10
        End If

        ' While Timer10 runs, no new data is read and the loop works on whatever RxData still
        ' holds.
        If Timer10.Enabled = False Then
            RxData = ReceiveSerialData()
        End If


        Dim LinePoints() As Point
        Dim FromPoint As Point
        Dim ToPoint As Point
        ' From here on, errors such as reading Fields(1) from a record without commas are skipped.
        On Error Resume Next
        ' Wraps the trace-line index back to 0 once it passes maxline.
        If L1 > maxline Then
            L1 = 0
        End If
        ' Zerlegen in Befehl und data werte
        Records = RxData.Split("<")

        Dim ix As Integer
        For ix = 0 To Records.Count - 1
            ' Splitting on "<" removes that character, so a shot record "<>,12,5,p,m,1,..."
            ' becomes ">,12,5,p,m,1,..." and Fields(0) is ">".
            Fields = Records(ix).Split(",")


            ' A position or shot is accepted only when it has exactly the expected field count, no
            ' RX delay is set and Timer10 is off.
            If Fields(0) = ">" And Fields.Count = RecordFieldCount And global_RX_delay = 0 And Timer10.Enabled = False Then

                ' Field 5 = "1" marks a fired shot. Its fields are held in TB_P1..TB_P7, the trace
                ' index is saved to lastlinie and reset, RxData is emptied, and Timer10 starts so
                ' no further records are taken until it stops.
                If Fields(5) = "1" Then
                    global_RX_delay = 1
                    TB_P1.Text = Fields(0)
                    TB_P2.Text = Fields(1)
                    TB_P3.Text = Fields(2)
                    TB_P4.Text = Fields(3)
                    TB_P5.Text = Fields(4)
                    TB_P6.Text = Fields(5)
                    TB_P7.Text = Fields(6)
                    TextBox2.Text = "shoot"
                    lastlinie = L1
                    L1 = 0
                    Timer10.Enabled = True
                    RxData = ""

                Else

                ' Any other complete record is an aim position: fields 1-4 are the x and y offsets
                ' and their sign flags, which berechne_p turns into global_x/global_y.
                global_b_x2 = Fields(1)
                global_b_y2 = Fields(2)
                global_d_mp_x = Fields(3)
                global_d_mp_y = Fields(4)
                berechne_p()
                global_bullet = bullet * zoom

                End If
            End If


            ' Command records end in a line break, so each comparison includes vbNewLine. "DL"
            ' also starts Timer10 so the same data is not handled twice.
            If Fields(0) = "DL" & vbNewLine And Timer10.Enabled = False Then
                deletelastshoot()
                Timer10.Enabled = True
            End If

            If Fields(0) = "#9" Or Fields(0) = "F3" & vbNewLine Then
                Fields(0) = ""
                clearall()
                SAPI.Speak("clear all - Start")
                Scheibe()
            End If

            If Fields(0) = "#8" Or Fields(0) = "F2" & vbNewLine Then
                Fields(0) = ""
                SP_lastshoot()
                SP_Serien()
                SP_Total()
            End If

            If Fields(0) = "4004" Then
                ' The serial number is field 1 up to the first carriage return.
                Seriennummer = Fields(1).Split(vbCr)(0)
            End If

        Next


        Dim shotRecord As String
        ' The captured shot is stored once, as the first six fields joined by commas, for example
        ' ">,12,5,p,m,1", which is the layout ball splits. Setting TB_P6 to "0" keeps the next
        ' tick from adding it again.
        If TB_P1.Text = ">" And TB_P6.Text = "1" Then
            shotRecord = TB_P1.Text & "," & TB_P2.Text & "," & TB_P3.Text & "," & TB_P4.Text & "," & TB_P5.Text & "," & TB_P6.Text

            global_shoot.Add(shotRecord)
            TB_P6.Text = "0"
            ball()
            global_Ansage = 1
            r()

        End If


        '###################### Schuss #################################

        If Fields(0) = ">" And Tracking = 1 And Fields.Count = RecordFieldCount Then 'Linien Tracking on? alle punkte werden verbunden

            ' Tracking uses Fields from the last record of the loop. bx and by are computed only
            ' when Targetcheck is 2; otherwise they stay 0.
            If Targetcheck = 2 Then
                berechne_p()
                ' The point is the marker's top-left corner, the centre minus global_bullet.
                bx = global_x - global_bullet
                by = global_y - global_bullet
            End If

            FromPoint = New Point(lastposx, lastposy)


            ToPoint = New Point(bx, by)
            ' Each segment is saved as "x1,y1,x2,y2,". L1 wraps from 9999 to 0.
            Linien(L1) = lastposx & "," & lastposy & "," & bx & "," & by & ","

            If L1 < 9999 Then
                L1 = L1 + 1
            Else
                L1 = 0
            End If

            ' After more than anzlinienanz segments, ball repaints the target and shots, which
            ' removes the trace drawn so far.
            If Linez > anzlinienanz Then
                ball()
                Linez = 0

            End If

            Linez = Linez + 1


            LinePoints = {FromPoint, ToPoint}

            ' The pen is disposed after each segment. Refresh is needed because drawing goes to
            ' the bitmap, not to the screen.
            Dim pen As New Pen(Color.LightGreen, LineW)

            g.DrawLines(pen, LinePoints)
            pen.Dispose()
            PictureBox1.Refresh()

            lastposx = bx
            lastposy = by
        End If

    End Sub

    Sub rest()
        Dim XY As Double
        Dim Resulta() As String
        Dim Resultb() As String


        XY = 0

        ' Resultb(0) is the first comma field of RxData before any backslash. It decides below
        ' whether the trace is extended.
        Resulta = RxData.Split("\")
        Resultb = Resulta(0).Split(",")


        ' sektor joins the two sign flags, for example "pm".
        sektor = TB_P4.Text & TB_P5.Text


        kx = TB_P2.Text
        ky = TB_P3.Text

        ' kx = 3 and ky = 4 give 5. The Integer round trip through xx keeps three decimals.
        XY = Math.Sqrt(kx * kx + ky * ky)

        Dim xx As Integer

        xx = XY * 1000
        XY = xx / 1000

        If XY < 0 Then
            XY = XY * -1

        End If

        '############## Schussanzeige ####################################

        If TB_P1.Text = "<>" And TB_P6.Text = "1" Then   ' Schuss Anzeigen
            ' Clearing the shot flag first keeps the same shot from being counted twice.
            ' Targetcheck 1 uses LP_Anzeige and 2 uses LG_Anzeige.
            TB_P6.Text = "0"
            ischuss = ischuss + 1

            If Tracking = 1 Then
                showl.Enabled = True
            End If

            vshoot = 1
            If Targetcheck = 1 Then
                LP_Anzeige(ischuss, XY, kx, ky)

            End If

            If Targetcheck = 2 Then
                LG_Anzeige(ischuss, XY, kx, ky)
            End If

        Else

            ' Any other data is treated as movement: vshoot 0 and APunkt records the path.
            vshoot = 0

            APunkt() 'Aufzeichnung des weges
        End If


        '############ Linien tracken ######################

        If Resultb(0) = "<>" And Tracking = 1 Then

            If Targetcheck = 1 Then
                ' For Targetcheck 1, the traced point moves 3*zoom right and down before it is
                ' drawn.
                p1 = p1 + (3 * zoom)
                p2 = p2 + (3 * zoom)

            End If

            Dim FromPoint As Point
            Dim ToPoint As Point


            FromPoint = New Point(lastposx, lastposy)
            ToPoint = New Point(p1, p2)


            'speichere Trace
            Linien(L1) = lastposx & "," & lastposy & "," & p1 & "," & p2 & ","

            If L1 < 9999 Then
                L1 = L1 + 1

            Else
                L1 = 0
            End If




            ' Past maxline segments, the drawing is cleared and the ring numbers for the current
            ' target type are redrawn.
            If Linez > maxline Then
                löschen()
                If Targetcheck = 1 Then zahlanz_LP()
                If Targetcheck = 2 Then zahlanz_LG()
                Linez = 0

            End If

            Linez = Linez + 1

            Dim LinePoints() As Point

            LinePoints = {FromPoint, ToPoint}


            Dim pen As New Pen(Color.LightGreen, LineW)
            g.DrawLines(pen, LinePoints)
            pen.Dispose()
            PictureBox1.Refresh()


            lastposx = p1
            lastposy = p2

        End If
    End Sub


    Sub Scheibe()
        Dim i As Integer = 0

        ' Draws the target centred in PictureBox1. With zoom 10, the black disc has radius 257,
        ' and the rings have radii 2.5, 45, 87.5 and so on in steps of 42.5 up to 385. Rings 1-6
        ' fall inside the disc and are white; rings 7-9 fall outside and are black.
        Dim Blackbrush As New SolidBrush(Color.Black)

        off = PictureBox1.Width / 2 'mp0
        offY = PictureBox1.Height / 2




        Dim rduer As Double   'Ring kugel
        rduer = 25.7 * zoom
        Dim Rundx As Integer


        ' Integer conversion rounds the corner and size to whole pixels.
        Dim x4 As Integer = off - rduer
        Dim y4 As Integer = offY - rduer
        Rundx = rduer * 2
        g.FillEllipse(Blackbrush, x4, y4, Rundx, Rundx)
        Blackbrush.Dispose()


        '######################
        Dim rduer2 As Double   'Ring kugel
        rduer2 = 0.25 * zoom
        Dim Rundx2 As Integer


        Dim x43 As Integer = off - rduer2
        Dim y43 As Integer = offY - rduer2
        Rundx2 = rduer2 * 2
        g.DrawEllipse(System.Drawing.Pens.White, x43, y43, Rundx2, Rundx2)
        ' The top-left of the centre ring's box becomes the centre reference for berechne_p, so
        ' Scheibe must run before any shot is positioned.
        glo_d_MP_X = x43
        glo_d_MP_Y = y43

        Dim u As Integer
        For u = 1 To 9
            rduer2 = rduer2 + (4.25 * zoom)
            x43 = off - rduer2
            y43 = offY - rduer2
            Rundx2 = rduer2 * 2
            If u < 7 Then g.DrawEllipse(System.Drawing.Pens.White, x43, y43, Rundx2, Rundx2)
            If u > 6 Then g.DrawEllipse(System.Drawing.Pens.Black, x43, y43, Rundx2, Rundx2)

        Next


        PictureBox1.Refresh()

    End Sub


    Sub Scheibe_clear()

        ' A new bitmap of Wx by Wy replaces the image and g, which discards everything drawn
        ' before. Scheibe then sets off back to the exact centre.
        bmp = New Bitmap(Wx, Wy)
        PictureBox1.Image = bmp
        g = Graphics.FromImage(bmp)

        PictureBox1.CreateGraphics()

        PictureBox1.BackColor = Color.Gray
        off = PictureBox1.Width / 2 - 200
        offY = PictureBox1.Height / 2
    End Sub

    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        zoom = zoom + 5
        Scheibe_clear()
        Scheibe()
        ball()
    End Sub

    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        ' Zoom changes in steps of 5 and never goes below 5.
        If zoom > 5 Then
            zoom = zoom - 5
            Scheibe_clear()
            Scheibe()
            ball()
        End If
    End Sub

    Sub umr()

        ' Turns a signed offset into a coordinate around 200: flag "m" subtracts and any other
        ' flag adds, so 12 with "m" gives 188.
        If global_d_mp_x = "m" Then
            global_b_x = 200 - global_b_x2
        Else
            global_b_x = 200 + global_b_x2
        End If

        If global_d_mp_y = "m" Then
            global_b_y = 200 - global_b_y2
        Else
            global_b_y = 200 + global_b_y2
        End If

    End Sub

    Sub berechne_p()

        ' Scales the distance from 200 by zoom, adds 0.5*zoom on the positive side, then shifts by
        ' glo_d_MP_X - 200. With zoom 10 and b_x 188, x = 200 - 120 = 80; with glo_d_MP_X 398, the
        ' result is 278.
        umr()

        If global_b_x <= 200 Then
            global_x = 200 + ((200 - global_b_x) * -1 * zoom)
        Else
            global_x = (0.5 * zoom) + 200 + ((global_b_x - 200) * 1 * zoom)
        End If


        If global_b_y <= 200 Then
            global_y = 200 + ((200 - global_b_y) * -1 * zoom)
        Else
            global_y = (0.5 * zoom) + 200 + ((global_b_y - 200) * 1 * zoom)
        End If

        If glo_d_MP_X >= 200 Then
            global_x = global_x + (glo_d_MP_X - 200)
        Else
            global_x = global_x - (200 - glo_d_MP_X)
        End If


        If glo_d_MP_Y >= 200 Then
            global_y = global_y + (glo_d_MP_Y - 200)
        Else
            global_y = global_y - (200 - glo_d_MP_Y)

        End If

        ' An exact centre hit, 0,0, moves by the centre ring's radius onto that ring's centre,
        ' since glo_d_MP is the ring box's top-left corner.
        If global_b_x2 = 0 And global_b_y2 = 0 Then
            global_x = global_x + (0.25 * zoom)
            global_y = global_y + (0.25 * zoom)
        End If

    End Sub

    Sub F_Schuss()
        ' Starts a new view when the total shot count is the first shot of a group: 1, 6, 11...
        ' for 5 shots, and 1, 11, 21... for 10, running to shot 60. It tests the total count, not
        ' the shot being drawn.
        If ComboBox2.Text = "5 shoot" Then
            Dim I As Integer
            For I = 1 To 60 Step 5
                If global_shoot.Count = I Then ''<<,-32,-7,p,p,1,
                    global_serie_von = I
                    global_serie_bis = 60

                    Scheibe_clear()
                    Scheibe()
                End If
            Next
        End If


        If ComboBox2.Text = "10 shoot" Then
            Dim I As Integer
            For I = 1 To 60 Step 10
                If global_shoot.Count = I Then ''<<,-32,-7,p,p,1,
                    global_serie_von = I
                    global_serie_bis = 60

                    Scheibe_clear()
                    Scheibe()
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Redraws the target and all stored shots from global_shoot. Only shots numbered
    ''' global_serie_von up to global_serie_bis are drawn; for example, 11 and 20 draw shots 11 to 20.
    ''' </summary>
    Sub ball()


        Scheibe_clear()
        Scheibe()

        Dim x1 As Integer
        Dim y1 As Integer

        Dim rduer2 As Integer

        Dim pt3() As String
        Dim greenBrush As SolidBrush
        Dim redBrush As SolidBrush

        '##########################################

        Dim title As Font = New Font("Arial", 20)


        Dim xs As Integer = 50
        Dim ys As Integer = 40

        ' The title is drawn before the shots, so markers can cover it.
        g.DrawString(StringToDraw, title, Brushes.Black, xs, ys)

        greenBrush = New SolidBrush(Color.Green)
        redBrush = New SolidBrush(Color.Red)

        global_ball_i = 0
        For Each global_shoot_each_one As String In global_shoot

            global_ball_i = global_ball_i + 1   'used for delete last shoot display

            ' Set on every pass, but the result is always the total count.
            shootingnr.Text = global_shoot.Count     'display number of last shoot

            F_Schuss()


            ' Fields 1-5 are x, y, x flag, y flag and shot flag; field 0 is not used here.
            pt3 = global_shoot_each_one.Split(",")
            global_b_x2 = pt3(1)   'x
            global_b_y2 = pt3(2)   'y
            global_d_mp_x = pt3(3)   'm= - p=+
            global_d_mp_y = pt3(4)
            global_shoot_akt = pt3(5)

            berechne_p()


            global_bullet = bullet * zoom   'Kugelgrösse
            x1 = global_x - global_bullet
            y1 = global_y - global_bullet


            ' The marker diameter is 2*bullet*zoom.
            rduer2 = global_bullet * 2


            'check if ball have to be refresch and repaint or not

            If global_ball_i >= global_serie_von And global_ball_i <= global_serie_bis Then


                ' In-range shots are green with a blue outline, except the last stored one, which
                ' is filled red; it is red only if it lies inside the selected range.
                If global_ball_i < global_shoot.Count Then
                    g.FillEllipse(greenBrush, x1, y1, rduer2, rduer2)
                    g.DrawEllipse(Pens.Blue, x1, y1, rduer2, rduer2)
                Else

                    g.FillEllipse(redBrush, x1, y1, rduer2, rduer2)
                End If

            End If
        Next
        title.Dispose()
        greenBrush.Dispose()
        redBrush.Dispose()


        PictureBox1.Refresh()
    End Sub

    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Lists results global_serie_von to global_serie_bis. The list index is zero-based, so shot n
    ''' is global_L_res_list(n - 1). The list stops at the last stored result.
    ''' </summary>
    Private Sub RLANZ()
        On Error Resume Next
        'paint list left
        Dim ai As Integer

        Resultlist.Clear()
        ' Math.Min stops the list at the last stored result, for example at index 14 when 15
        ' results exist and shots 11-20 are chosen.
        For ai = global_serie_von - 1 To (Math.Min(global_serie_bis, global_L_res_list.Count) - 1)
            Resultlist.Text += "[" & ai + 1 & "] " & global_L_res_list(ai) & vbNewLine
            ' ischuss ends at the last listed shot number; separators follow shots 10, 20 and so
            ' on up to 60.
            ischuss = ai + 1
            If ischuss = 10 Or ischuss = 20 Or ischuss = 30 Or ischuss = 40 Or ischuss = 50 Or ischuss = 60 Then Resultlist.Text += "-------------" & vbNewLine
        Next

        Resultlist.SelectionStart = Resultlist.TextLength
        Resultlist.ScrollToCaret()

    End Sub

    Private Sub B_Serie1_Click(sender As Object, e As EventArgs) Handles B_Serie1.Click
        ' Each series button selects ten shots; B_Serie_all selects 1-60.
        global_serie_von = 1
        global_serie_bis = 10
        StringToDraw = "Serie 1"
        ball()
        RLANZ()

    End Sub

    Private Sub B_Serie2_Click(sender As Object, e As EventArgs) Handles B_Serie2.Click
        global_serie_von = 11
        global_serie_bis = 20
        StringToDraw = "Serie 2"
        ball()
        RLANZ()

    End Sub

    Private Sub B_Serie3_Click(sender As Object, e As EventArgs) Handles B_Serie3.Click
        global_serie_von = 21
        global_serie_bis = 30
        StringToDraw = "Serie 3"
        ball()
        RLANZ()
    End Sub

    Private Sub B_Serie4_Click(sender As Object, e As EventArgs) Handles B_Serie4.Click
        global_serie_von = 31
        global_serie_bis = 40
        StringToDraw = "Serie 4"
        ball()
        RLANZ()

    End Sub

    Private Sub B_Serie5_Click(sender As Object, e As EventArgs) Handles B_Serie5.Click
        global_serie_von = 41
        global_serie_bis = 50
        StringToDraw = "Serie 5"
        ball()
        RLANZ()
    End Sub

    Private Sub B_Serie6_Click(sender As Object, e As EventArgs) Handles B_Serie6.Click
        global_serie_von = 51
        global_serie_bis = 60
        StringToDraw = "Serie 6"
        ball()
        RLANZ()
    End Sub

    Private Sub B_Serie_all_Click(sender As Object, e As EventArgs) Handles B_Serie_all.Click
        global_serie_von = 1
        global_serie_bis = 60
        StringToDraw = "Serie 1-6"
        ball()
        RLANZ()
    End Sub

    Private Sub Button24_Click(sender As Object, e As EventArgs)
        ' Builds a record in the layout ball reads, with "<<" in field 0, the x and y values typed
        ' in the boxes, plus signs for both axes and shot flag 1.
        global_shoot.Add("<<," & TextBox2.Text & "," & TextBox3.Text & ",p,p,1")

        global_b_x2 = TextBox2.Text
        global_b_y2 = TextBox3.Text
        ball()

        r()
    End Sub
End Class
