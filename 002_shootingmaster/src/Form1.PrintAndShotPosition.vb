' Scores shots and prints the results. LG_Anzeige and LP_Anzeige take a reading (distance v,
' offsets kx and ky) and call APunkt, which with msCoord turns the offsets into a marker position
' p1/p2. Each then looks up the score in the table filled by LGINIT or LPINIT and passes it to
' Schussspeichern, which stores the shot at index ischuss and adds it to one of six ten-shot
' series. The print buttons redraw the target and call drucken, whose PrintPage handler lays out
' the picture, the shot list and the series sums. The calibration and target buttons change
' offsets and the target type held in shared form fields, and every action is announced through
' SAPI.
Imports System.Drawing.Printing
Imports System.Threading
Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' The last stored shot (ischuss - 1) is the reference point. Offsets are computed only while
    ''' the button is not green and korx is non-zero. For each axis, "p" or "m" picks the order of
    ''' subtraction, and Muni / 2 shifts from the stored top-left corner to the marker centre.
    ''' Example: schussx 300, korx 280, Muni 10 and "p" give 300 - 280 + 5 = 25.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Label8.Text = ""


        If Button8.BackColor <> Color.Green Then
            If korx <> 0 Then
                If offsetvzx = "p" Then
                    offsetx = schussx(ischuss - 1) - korx + Muni / 2
                End If
                If offsetvzx = "m" Then
                    offsetx = korx - schussx(ischuss - 1) - Muni / 2
                End If

                If offsetvzy = "p" Then
                    offsety = schussy(ischuss - 1) - kory + Muni / 2
                End If
                If offsetvzy = "m" Then
                    offsety = kory - schussy(ischuss - 1) - Muni / 2
                End If
                ' The green colour is the flag: once it is set, later clicks only speak the
                ' refusal in the outer Else.
                Button8.BackColor = Color.Green
                SAPI.Speak("calibration ok")
            Else
                SAPI.Speak("no, calibration point set")
            End If
        Else
            SAPI.Speak("no, change, calibration ist set")

        End If
    End Sub

    '''''''''''''''''      DRUCKEN   ''''''''''''''
    Sub drucken()

        ' direktdruck 1 prints at once and 0 opens the preview; any other value does nothing.
        If direktdruck = 1 Then PrintDocument1.Print()
        If direktdruck = 0 Then PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim g As Graphics = e.Graphics
        Dim Schriftart As New Font("Arial Black", 28, FontStyle.Italic)
        Dim Schriftart1 As New Font("Arial Black", 18)
        Dim Schriftart2 As New Font("Arial", 14)
        Dim Schriftart4 As New Font("Arial Black", 14)
        Dim ResultTotal As Double
        g.DrawString("VIASS PRO", Schriftart, Brushes.Black, 550, 60)
        g.DrawString("   Shootingmaster", Schriftart1, Brushes.Black, 550, 100)
        g.DrawString(auswahl.Label2.Text, Schriftart1, Brushes.Black, 725, 140)

        ' From here on, any runtime error, for example from a PictureBox1 without an image, is
        ' skipped and drawing goes on with the next statement.
        On Error Resume Next
        e.Graphics.DrawImage(PictureBox1.Image, 50, 100, 750, 750)
        Dim x As Integer
        Dim y As Integer
        ' Six rows of ten cells are drawn 40 apart, starting at y 890. Row n reads entries 10(n-1)
        ' to 10n-1 of global_L_res_list, and its label and sum appear only when that series is
        ' positive. After ten steps of 55, x is 700, so the sum sits at 710, raised 7 to suit the
        ' larger font.
        y = 890
        If Serie1 > 0 Then
            g.DrawString("Serie 1", Schriftart4, Brushes.Black, 50, y)
        End If
        x = 150
        For i = 1 To 10  'Serie 1
            g.DrawString(global_L_res_list(i - 1), Schriftart2, Brushes.Black, x, y)


            x = x + 55
        Next
        If Serie1 > 0 Then
            g.DrawString(Serie1, Schriftart1, Brushes.Black, x + 10, y - 7)
        End If

        y = y + 40
        If Serie2 > 0 Then
            g.DrawString("Serie 2", Schriftart4, Brushes.Black, 50, y)
        End If
        x = 150
        For i = 11 To 20    'Serie 2
            g.DrawString(global_L_res_list(i - 1), Schriftart2, Brushes.Black, x, y)
            x = x + 55
        Next
        If Serie2 > 0 Then
            g.DrawString(Serie2, Schriftart1, Brushes.Black, x + 10, y - 7)
        End If

        y = y + 40
        If Serie3 > 0 Then
            g.DrawString("Serie 3", Schriftart4, Brushes.Black, 50, y)
        End If
        x = 150
        For i = 21 To 30 ' Serie 3
            g.DrawString(global_L_res_list(i - 1), Schriftart2, Brushes.Black, x, y)
            x = x + 55
        Next
        If Serie3 > 0 Then
            g.DrawString(Serie3, Schriftart1, Brushes.Black, x + 10, y - 7)
        End If

        y = y + 40
        If Serie4 > 0 Then
            g.DrawString("Serie 4", Schriftart4, Brushes.Black, 50, y)
        End If
        x = 150
        For i = 31 To 40 'Serie 4
            g.DrawString(global_L_res_list(i - 1), Schriftart2, Brushes.Black, x, y)
            x = x + 55
        Next
        If Serie4 > 0 Then
            g.DrawString(Serie4, Schriftart1, Brushes.Black, x + 10, y - 7)
        End If

        y = y + 40
        If Serie5 > 0 Then
            g.DrawString("Serie 5", Schriftart4, Brushes.Black, 50, y)
        End If
        x = 150
        For i = 41 To 50 'Serie 5
            g.DrawString(global_L_res_list(i - 1), Schriftart2, Brushes.Black, x, y)
            x = x + 55
        Next
        If Serie5 > 0 Then
            g.DrawString(Serie5, Schriftart1, Brushes.Black, x + 10, y - 7)
        End If


        y = y + 40
        If Serie6 > 0 Then
            g.DrawString("Serie 6", Schriftart4, Brushes.Black, 50, y)
        End If
        x = 150
        For i = 51 To 60 'Serie 6
            g.DrawString(global_L_res_list(i - 1), Schriftart2, Brushes.Black, x, y)
            x = x + 55
        Next
        If Serie6 > 0 Then
            g.DrawString(Serie6, Schriftart1, Brushes.Black, x + 10, y - 7)
        End If

        ResultTotal = Serie1 + Serie2 + Serie3 + Serie4 + Serie5 + Serie6
        If ResultTotal > 0 Then
            g.DrawString(ResultTotal, Schriftart, Brushes.Black, 50, 50)
            g.DrawString("Total score", Schriftart1, Brushes.Black, 50, 100)
        End If

        ' The line about Label10 is printed only when Label10 is not empty.
        If Label10.Text <> "" Then g.DrawString("DEL shoot nr: " + Label10.Text, Schriftart4, Brushes.Black, 50, 130)
        Schriftart.Dispose()
        Schriftart1.Dispose()
        Schriftart2.Dispose()
        Schriftart4.Dispose()
        ' Once the page is drawn, the screen target is rebuilt with StringToDraw cleared, which
        ' removes the caption that Button14 sets.
        StringToDraw = ""
        Scheibe()
        ball()
    End Sub
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        ' zoom is reset to 10 and the target is rebuilt before printing, so the PictureBox image
        ' the print handler copies always has the same scale. ball() runs again after the range 1
        ' to 60 and the caption are set.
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
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        zoom = 10
        Scheibe_clear()
        Scheibe()
        ball()
        SAPI.Speak("print screen")
        drucken()
    End Sub

    ''' <summary>
    ''' Ti counts ticks. At tick voranz, L1 is copied to LL1; at tick nachAnz, the timer stops and
    ''' ball() redraws. The increment comes after the reset, so Ti is 1, not 0, when the timer is
    ''' next enabled.
    ''' </summary>
    Private Sub showl_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showl.Tick

        If Ti = voranz Then
            LL1 = L1
            leer.Focus()
        End If

        If Ti = nachAnz Then
            showl.Enabled = False

            ball()

            leer.Focus()
            Ti = 0
        End If

        Ti = Ti + 1
    End Sub

    Private Sub LG_check_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LG_check.CheckedChanged
        ' Ignored until comstartok is 1. With Targetcheck 1 only alle() runs; otherwise LP() runs
        ' first.
        If comstartok = 1 Then
            If Targetcheck = 1 Then
                alle()
            Else
                LP()
                alle()
            End If
        End If
    End Sub
    ' LP und LG destimmen
    Sub LGINIT()
        ' Rifle table for indices 0 to 39: the threshold LGS(i) is i and the score falls 0.24 per
        ' step, so i 1 gives 10.66 and i 39 gives 1.54.
        For i = 0 To 39
            LGSN(i) = 10.9 - i * 0.24
            LGS(i) = i
        Next
    End Sub
    ' LP und LG destimmen

    Sub LPINIT()
        Dim i As Integer
        Dim j As Double
        Dim x As Double
        Dim y As Double
        ' Pistol table for indices 1 to 100: thresholds 1, 2.6, 4.2 up to 159.4, with scores from
        ' 10.9 down to 1.0 in steps of 0.1.
        j = 1
        y = 10.9
        For x = 1 To 159.4 Step 1.6
            ' Assigning to the Integer i rounds, so x is snapped to three decimals and y to one.
            ' Because x is also the loop variable, the stored values do not carry rounding error
            ' built up over the steps.
            i = x * 1000
            x = i / 1000
            i = y * 10
            y = i / 10
            LPS(j) = x
            LPSN(j) = y
            j = j + 1
            y = y - 0.1
        Next
    End Sub
    '''''''''''''''''''''   Light Gun Anzeige '''''''''''''''''''''''''''''''''''
    Sub LG_Anzeige(ByVal Ashoot As Integer, ByVal v As Double, ByVal LGx As Integer, ByVal LGy As Integer)
        Dim onlyInTwoDecimals As Double
        Dim i As Integer
        Logbox1.Text += Ashoot & ":" & v & " " & LGx & "/" & LGy & vbCrLf
        ' APunkt must run first: it sets p1/p2 for Schussspeichern and, through msCoord, the LG10
        ' used below.
        APunkt()
        If v > 1 Then
            ' The last match wins. LGS rises with i, so the result is the largest threshold below
            ' v, and entries equal to zero are skipped. Example: v 3.5 matches up to i 3, which
            ' gives 10.9 - 0.72 = 10.18, spoken as "10.2".
            For i = 1 To 100
                If v > LGS(i) And LGS(i) > 0 Then onlyInTwoDecimals = LGSN(i)
            Next

        Else
            ' For v up to 1 the score is computed directly. v 0.4 gives CInt 4, then (10 - 4) / 10
            ' + 10 = 10.6. v 0 gives 11, which is capped to 10.9.
            onlyInTwoDecimals = CInt(v * 10)
            onlyInTwoDecimals = (10 - onlyInTwoDecimals) / 10 + 10
            If onlyInTwoDecimals > 10.9 Then onlyInTwoDecimals = 10.9
        End If



        If onlyInTwoDecimals < 1 Then onlyInTwoDecimals = 0
        ' Near the centre the score is LG10, which msCoord leaves at 10 unless its random branch
        ' ran.
        If kx + ky < 2 Then onlyInTwoDecimals = LG10
        Schussspeichern(onlyInTwoDecimals)

        Dim Ergebnis As Object
        ' The format may produce a comma under some cultures, so it is replaced to keep a dot in
        ' the spoken and shown text.
        Ergebnis = String.Format("{0:0.0}", onlyInTwoDecimals)
        Ergebnis = Ergebnis.Replace(",", ".")

        SAPI.Speak("shoot " & Ashoot)
        ' This 300 ms pause between the two announcements blocks the UI thread.
        Thread.Sleep(300)
        SAPI.Speak(Ergebnis)
        Resultlist.SelectionAlignment = HorizontalAlignment.Right
        Resultlist.Text += Ergebnis & vbCrLf
        Result.Text = Ergebnis
        shootingnr.Text = Ashoot
        winkel()
        Resultlist.SelectionStart = Resultlist.TextLength
        Resultlist.ScrollToCaret()
    End Sub
    '''''''''''''''''''''End Light Gun Anzeige ''''''''''''''''''''''''''''''''''''''''''''''''

    '''''''''''''''''''''   Light Point Anzeige '''''''''''''''''''''''''''''''''''
    Sub LP_Anzeige(ByVal Ashoot As Integer, ByVal v As Double, ByVal LGx As Integer, ByVal LGy As Integer)
        Dim onlyInTwoDecimals As Double
        Dim i As Integer
        Logbox1.Text += Ashoot & ":" & v & " " & LGx & "/" & LGy & vbCrLf

        APunkt()
        ' The same lookup as in LG_Anzeige, over the LPINIT table. Example: v 5 is above 1, 2.6
        ' and 4.2, so the score is LPSN(3) = 10.7.
        If v > 1 Then
            For i = 1 To 100
                If v > LPS(i) And LPS(i) > 0 Then onlyInTwoDecimals = LPSN(i)
            Next

        Else
            onlyInTwoDecimals = CInt(v * 10)
            onlyInTwoDecimals = (10 - onlyInTwoDecimals) / 10 + 10
            If onlyInTwoDecimals > 10.9 Then onlyInTwoDecimals = 10.9
        End If

        If onlyInTwoDecimals < 1 Then onlyInTwoDecimals = 0
        ' A shot at zero offset on both axes scores 10.9.
        If kx = 0 And ky = 0 Then onlyInTwoDecimals = 10.9

        Schussspeichern(onlyInTwoDecimals)


        Dim Ergebnis As Object
        Ergebnis = String.Format("{0:0.0}", onlyInTwoDecimals)
        Ergebnis = Ergebnis.Replace(",", ".")
        If Ergebnis.Contains(".") = False Then Ergebnis = Ergebnis + ".0"


        SAPI.Speak("shoot " & Ashoot)
        Thread.Sleep(300)
        SAPI.Speak(Ergebnis)
        Resultlist.SelectionAlignment = HorizontalAlignment.Right
        Resultlist.Text += Ergebnis & vbCrLf
        Result.Text = Ergebnis
        shootingnr.Text = Ashoot
        winkel()
        Resultlist.SelectionStart = Resultlist.TextLength
        Resultlist.ScrollToCaret()
    End Sub
    '''''''''''''''''''''End Light Point Anzeige ''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''Schusslage
    Sub Schussspeichern(ByVal Schusswert As Double)

        ' The position arrays wrap, so index 499 is reused as 0. ischuss is read here but never
        ' changed.
        If ischuss = 499 Then ischuss = 0
        schussx(ischuss) = p1
        schussy(ischuss) = p2
        Schussergebnis(ischuss) = Schusswert
        schusserg(ischuss) = Schusswert
        Endergebnis = Endergebnis + Schusswert

        Label4.Text = Endergebnis
        Label4.Text = Label4.Text.Replace(",", ".")

        If Label4.Text.Contains(".") = False Then Label4.Text = Label4.Text + ".0"

        ' The series is chosen by index: 1-10 go to Serie1 and so on up to 51-60 for Serie6. Index
        ' 0 and indexes above 60 count only toward Endergebnis. Example: ischuss 15 adds to
        ' Serie2.
        If ischuss > 0 And ischuss < 11 Then Serie1 = Serie1 + Schusswert
        If ischuss > 10 And ischuss < 21 Then Serie2 = Serie2 + Schusswert
        If ischuss > 20 And ischuss < 31 Then Serie3 = Serie3 + Schusswert
        If ischuss > 30 And ischuss < 41 Then Serie4 = Serie4 + Schusswert
        If ischuss > 40 And ischuss < 51 Then Serie5 = Serie5 + Schusswert
        If ischuss > 50 And ischuss < 61 Then Serie6 = Serie6 + Schusswert
        ' The separator goes before the first result of each new block of ten, because the caller
        ' appends the result after this call.
        If ischuss = 11 Or ischuss = 21 Or ischuss = 31 Or ischuss = 41 Or ischuss = 51 Or ischuss = 61 Then
            Resultlist.Text += "---------------" & vbCrLf

        End If
        Label3.Text = Serie1 & " | " & Serie2 & " | " & Serie3 & " | " & Serie4 & " | " & Serie5 & " | " & Serie6
        Resultlist.SelectionStart = Resultlist.TextLength
        Resultlist.ScrollToCaret()
    End Sub
    ' '''''''''
    'Berechnen der punktkoordinaten und zeichnen
    '''''''''''''''''''''''

    Sub msCoord(ByVal val As Object, ByVal hlen As Object)
        ' val is an angle in degrees, clockwise from straight up, and hlen is a radius in pixels
        ' around the centre Sx, Sy.
        Dim arr(1) As Integer
        Dim realxy2 As Integer
        Dim realxy1 As Integer
        Dim Zufall2 As New Random

        realxy1 = Sx
        realxy2 = Sy

        Dim bb As Double
        ' Near the centre on target type 2, random values replace the angle (1 to 359) and the raw
        ' radius (0 to 9). A raw 0 becomes 28 pixels and any other value is multiplied by 3. bb
        ' keeps the raw value for LG10.
        If kx + ky < 2 And Targetcheck = 2 Then
            val = Zufall2.Next(1, 360)
            hlen = Zufall2.Next(0, 10)
            bb = hlen
            If hlen = 0 Then
                hlen = 28
            Else
                hlen = hlen * 3
            End If

        End If
        ' For x, both branches truncate toward the centre, because Int rounds down and the second
        ' branch negates twice. Example: val 90 and hlen 28 give (Sx + 28, Sy).
        If val >= 0 And val <= 180 Then
            arr(0) = realxy1 + Int(hlen * Math.Sin(Math.PI * val / 180))
            arr(1) = realxy2 - Int(hlen * Math.Cos(Math.PI * val / 180))
        Else
            arr(0) = realxy1 - Int(hlen * -Math.Sin(Math.PI * val / 180))
            arr(1) = realxy2 - Int(hlen * Math.Cos(Math.PI * val / 180))
        End If
        'daten holen
        vwinkel = val
        ' bb 0 gives 10; otherwise the value is 10 + (10 - bb) / 10, so bb 4 gives 10.6.
        LG10 = (10 - bb) / 10 + 10
        If bb = 0 Then LG10 = 10
        ' Subtracting Muni / 2 turns the centre into the top-left corner used by FillEllipse and
        ' stored by Schussspeichern.
        p1 = arr(0) - Muni / 2
        p2 = arr(1) - Muni / 2

        If vshoot = 1 Then


            g.FillEllipse(myBrush, p1, p2, Muni, Muni)



            ' The previous shot's marker is repainted with myBrush2, which sets it apart from the
            ' new one.
            If ischuss > 0 Then

                g.FillEllipse(myBrush2, schussx(ischuss - 1), schussy(ischuss - 1), Muni, Muni)
                lastlinie = L1
            End If

            PictureBox1.Refresh()
        End If

    End Sub
    ''' <summary>
    ''' Converts kx and ky to an angle and a pixel radius for msCoord. Dividing by ky as Double
    ''' gives infinity when ky is 0 and kx is not, so aw becomes ±90.
    ''' </summary>
    Sub APunkt()
        Dim ax As Integer
        Dim ay As Integer
        Dim aw As Double
        Dim mnv As Double
        Dim mnx As Double

        ax = kx
        ay = ky

        mnx = 180 / Math.PI
        aw = Math.Atan(ax / ay) * mnx
        ' The radius is scaled by target type. Type 1 uses radius × zoom + Muni / 2 - 20; type 2
        ' uses radius × 4 × zoom + Muni / 2, so kx 3, ky 4 and zoom 10 give 200 + Muni / 2.
        mnv = Math.Sqrt(ax ^ 2 + ay ^ 2)
        Dim xa As Double
        If Targetcheck = 1 Then
            mnv = mnv * zoom + Muni / 2 - 20
        End If
        If Targetcheck = 2 Then
            mnv = mnv * 4 * zoom + Muni / 2
        End If

        ' Atan only covers -90 to 90, so sektor picks the quadrant: "mm" gives 360 - aw, "pp"
        ' gives 180 - aw, "pm" gives aw and "mp" gives 180 + aw. Any other value leaves xa at 0.
        ' Example: "pm" with kx 3 and ky 4 gives about 36.87.
        Dim Sektor1 As Integer
        If sektor = "mm" Then Sektor1 = 360
        If sektor = "pm" Then Sektor1 = 180
        If sektor = "mp" Then Sektor1 = 180
        If sektor = "pp" Then Sektor1 = 180
        If sektor = "mm" Then xa = Sektor1 - aw ' 90 Grad Differenz
        If sektor = "pp" Then xa = Sektor1 - aw
        If sektor = "pm" Then xa = aw
        If sektor = "mp" Then xa = 180 + aw

        msCoord(xa, mnv)

    End Sub


    Sub changeTarget()
        ' Does nothing until comstartok is 1. Type 1 calls LG() and any other type calls LP();
        ' both then run alle(), relabel Button15, clear with clearall() and announce the change.
        If comstartok = 1 Then
            If Targetcheck = 1 Then
                LG()
                alle()
                Button15.Text = " F12 LG Target"
                clearall()
                SAPI.Speak("rifle target")
                leer.Focus()
            Else
                LP()
                alle()

                Button15.Text = " F12 LP Target"
                clearall()
                SAPI.Speak("pistol target")
                leer.Focus()
            End If

        End If
    End Sub
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        '1 Target mit rifle
        ' 2 pistole

        changeTarget()
        ' After the switch, zoom goes back to 10 and the target is redrawn.
        zoom = 10
        Scheibe_clear()
        Scheibe()
        Resultlist.Focus()

    End Sub

End Class
