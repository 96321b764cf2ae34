' Turns a hit position into a ring score, announces it by speech and keeps the shot list and its
' totals on the form. r works from global_b_x2/global_b_y2 and the sign flags read by winkel2, and
' only scores while global_Ansage is 1. It then resets that flag so one hit is scored once. After
' each call it rebuilds the series sums, the grand total and the numbered result list from
' global_L_res_list, the only store of scores. The zoom buttons redraw the target, and the combo
' box handlers reset the port setup or speak the chosen entry.
Imports System.IO.Ports
Imports System.Threading
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Late-bound speech object; every announcement here goes through its Speak method, so it must
    ''' be assigned before r or a ComboBox1 selection tries to speak.
    ''' </summary>
    Private SAPI As Object

    ''' <summary>
    ''' Scores the current hit: result = 10.9 - 0.24 * radius plus a random -0.1, 0 or 0.1, rounded
    ''' to one decimal. For example, radius 10 gives 10.9 - 2.4 = 8.5, so 8.4, 8.5 or 8.6.
    ''' </summary>
    Public Sub r()

        Dim rnd As New Random

        Dim k As Integer
        Dim k_fakW As Double

        Randomize()
        ' Distance of the hit from the centre; winkel2 must run after these coordinates are set so
        ' the spoken clock direction matches them.
        global_radius_value = Sqrt(global_b_x2 ^ 2 + global_b_y2 ^ 2)
        Call winkel2()
        ' Random.Next excludes its upper bound, so k is 1, 2 or 3, one per offset below.
        k = rnd.Next(1, 4)




        If k = 1 Then
            k_fakW = -0.1
        End If
        If k = 2 Then
            k_fakW = 0
        End If
        If k = 3 Then
            k_fakW = 0.1
        End If


        ' Only a pending hit is scored; each branch below clears the flag, so a repeated call adds
        ' no second entry.
        If global_Ansage = 1 Then


            If global_radius_value > 0 Then
                ' Skipped at radius 0, so global_result_value keeps its old text there; the centre
                ' case below is handled separately.
                global_result_value = (k_fakW + (10.9 - (global_radius_value * 0.24))).ToString("0.0")


            End If


            ' A radius of about 45.4 or more drives the score to zero or below; such a hit is
            ' stored and spoken as 0.0 with its direction.
            If CDbl(global_result_value) <= 0 And (Not (global_b_x2 = 0 And global_b_y2 = 0)) Then


                global_Ansage = 0

                global_L_res_list.Add("0.0")
                Result.Text = "0.0"



                SAPI.Speak("shoot " & global_shoot.Count)
                SAPI.Speak("0")

                SAPI.Speak(global_Text_Winkel)


            End If
            '---------------------------------------

            If (global_b_x2 = 0 And global_b_y2 = 0) Then

                ' A hit exactly at the centre always scores the maximum 10.9 and is spoken without
                ' a direction.
                global_Ansage = 0
                global_L_res_list.Add(10.9)
                Result.Text = "10.9"
                Resultlist.SelectionAlignment = HorizontalAlignment.Right
                Resultlist.Text += "10.9" & vbCrLf
                shootingnr.Text = global_shoot.Count

                SAPI.Speak("shoot " & global_shoot.Count)

                SAPI.Speak("10.9")

            Else

                ' After a zero score the flag is already 0, but this test still guards against
                ' storing a non-positive value twice.
                If CDbl(global_result_value) > 0 Then


                    global_L_res_list.Add(global_result_value)
                    Result.Text = global_result_value


                    global_Ansage = 0

                    Resultlist.SelectionAlignment = HorizontalAlignment.Right
                    Resultlist.Text += global_result_value & vbCrLf
                    shootingnr.Text = global_shoot.Count




                    SAPI.Speak("shoot " & global_shoot.Count)
                    SAPI.Speak(global_result_value)
                    SAPI.Speak(global_Text_Winkel)


                End If
            End If


        End If


        ' Runs whether or not a hit was scored, so totals and the list are always rebuilt from
        ' global_L_res_list; the refresh replaces the text appended above.
        Resultlist.SelectionStart = Resultlist.TextLength
        Resultlist.ScrollToCaret()
        Call berechne_serie()
        Call berechne_endresult()
        Call resultlist_refresch()
    End Sub

    ''' <summary>
    ''' Adds every stored score, whether it was stored as text or as a number, and shows the sum
    ''' with one decimal; an empty list gives 0.0.
    ''' </summary>
    Public Sub berechne_endresult()

        Dim result_ende As Double

        For i As Integer = 0 To (global_L_res_list.Count - 1)

            result_ende = result_ende + global_L_res_list(i)

        Next

        TEndergebnis = result_ende.ToString("0.0")
        Label4.Text = TEndergebnis


    End Sub

    ''' <summary>
    ''' Splits the shots into six series of ten by index: indices 0-9 go to Serie1, 10-19 to Serie2
    ''' and so on. Shots from the 61st on fall in no series but still count in berechne_endresult.
    ''' </summary>
    Public Sub berechne_serie()

        Serie1 = 0
        Serie2 = 0
        Serie3 = 0
        Serie4 = 0
        Serie5 = 0
        Serie6 = 0

        For i As Integer = 0 To (global_L_res_list.Count - 1)

            If i > -1 And i < 10 Then
                Serie1 = Serie1 + global_L_res_list(i)
            End If
            If i > 9 And i < 20 Then
                Serie2 = Serie2 + global_L_res_list(i)
            End If
            If i > 19 And i < 30 Then
                Serie3 = Serie3 + global_L_res_list(i)
            End If
            If i > 29 And i < 40 Then
                Serie4 = Serie4 + global_L_res_list(i)
            End If
            If i > 39 And i < 50 Then
                Serie5 = Serie5 + global_L_res_list(i)
            End If
            If i > 49 And i < 60 Then
                Serie6 = Serie6 + global_L_res_list(i)
            End If



        Next

        ' Each series is reset and recomputed in full on every call, so deleting scores from the
        ' list is reflected here.
        TSerie1 = Serie1.ToString("0.0")
        TSerie2 = Serie2.ToString("0.0")
        TSerie3 = Serie3.ToString("0.0")
        TSerie4 = Serie4.ToString("0.0")
        TSerie5 = Serie5.ToString("0.0")
        TSerie6 = Serie6.ToString("0.0")
        B_Serie1.Text = "Serie 1" & vbCrLf & TSerie1

        B_Serie2.Text = "Serie 2" & vbCrLf & TSerie2
        B_Serie3.Text = "Serie 3" & vbCrLf & TSerie3
        B_Serie4.Text = "Serie 4" & vbCrLf & TSerie4
        B_Serie5.Text = "Serie 5" & vbCrLf & TSerie5
        B_Serie6.Text = "Serie 6" & vbCrLf & TSerie6
        Label3.Text = TSerie1 & " | " & TSerie2 & " | " & TSerie3 & " | " & TSerie4 & " | " & TSerie5 & " | " & TSerie6

    End Sub

    ''' <summary>
    ''' Converts the hit position into a spoken clock direction, with alpha as the angle from the
    ''' horizontal axis and the quadrant taken from the "m"/"p" flags in global_d_mp_x and
    ''' global_d_mp_y.
    ''' </summary>
    Public Sub winkel2()


        Dim a As Double = global_b_y2
        Dim b As Double = global_b_x2


        Dim c As Double


        ' At the centre the sum is 0 and global_Text_Winkel is left unchanged.
        If (global_b_x2 + global_b_y2) > 0 Then


            c = Sqrt(a ^ 2 + b ^ 2)


            ' Example: x 4, y 3 gives c 5 and alpha = asin(0.6) ≈ 36.9, which is " on 10" for m/m
            ' or " on 2" for p/m.
            global_alpha = Asin(a / c) * 180 / PI

            'a = Gegenkathede ,b = Ankathete

            If global_alpha >= 0 And global_alpha <= 22 And global_d_mp_x = "m" And global_d_mp_y = "m" Then
                ' The bands share their edges (22, 45, 68). The tests run in sequence, so at an
                ' exact edge the later band wins; alpha 45 with m/m ends as " on 11".
                global_Text_Winkel = " on 9"
            End If

            If global_alpha >= 22 And global_alpha <= 45 And global_d_mp_x = "m" And global_d_mp_y = "m" Then
                global_Text_Winkel = " on 10"
            End If

            If global_alpha >= 45 And global_alpha <= 68 And global_d_mp_x = "m" And global_d_mp_y = "m" Then
                global_Text_Winkel = " on 11"
            End If

            If global_alpha >= 68 And global_alpha <= 90 And global_d_mp_x = "m" And global_d_mp_y = "m" Then
                global_Text_Winkel = " on 12"
            End If

            If global_alpha >= 0 And global_alpha <= 22 And global_d_mp_x = "p" And global_d_mp_y = "m" Then
                global_Text_Winkel = " on 3"
            End If

            If global_alpha >= 22 And global_alpha <= 45 And global_d_mp_x = "p" And global_d_mp_y = "m" Then
                global_Text_Winkel = " on 2"
            End If

            If global_alpha >= 45 And global_alpha <= 68 And global_d_mp_x = "p" And global_d_mp_y = "m" Then
                global_Text_Winkel = " on 1"
            End If

            If global_alpha >= 68 And global_alpha <= 90 And global_d_mp_x = "p" And global_d_mp_y = "m" Then
                global_Text_Winkel = " on 12"
            End If


            If global_alpha >= 0 And global_alpha <= 22 And global_d_mp_x = "p" And global_d_mp_y = "p" Then
                global_Text_Winkel = " on 3"
            End If

            If global_alpha >= 22 And global_alpha <= 45 And global_d_mp_x = "p" And global_d_mp_y = "p" Then
                global_Text_Winkel = " on 4"
            End If

            If global_alpha >= 45 And global_alpha <= 68 And global_d_mp_x = "p" And global_d_mp_y = "p" Then
                global_Text_Winkel = " on 5"
            End If

            If global_alpha >= 68 And global_alpha <= 90 And global_d_mp_x = "p" And global_d_mp_y = "p" Then
                global_Text_Winkel = " on 6"
            End If

            If global_alpha >= 0 And global_alpha <= 22 And global_d_mp_x = "m" And global_d_mp_y = "p" Then
                global_Text_Winkel = " on 9"
            End If

            If global_alpha >= 22 And global_alpha <= 45 And global_d_mp_x = "m" And global_d_mp_y = "p" Then
                global_Text_Winkel = " on 8"
            End If

            If global_alpha >= 45 And global_alpha <= 68 And global_d_mp_x = "m" And global_d_mp_y = "p" Then
                global_Text_Winkel = " on 7"
            End If

            If global_alpha >= 68 And global_alpha <= 90 And global_d_mp_x = "m" And global_d_mp_y = "p" Then
                global_Text_Winkel = " on 6"
            End If
            ' The suffix is appended whenever this block runs, even if no band matched.
            global_Text_Winkel += " o clock"
        End If

    End Sub
    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        B_Serie1.Text = "Serie 1" & vbCrLf & "9,6"

    End Sub

    ''' <summary>
    ''' Rewrites the whole list as "[n] score", numbered from 1, with a dashed line after shots 10,
    ''' 20, 30, 40, 50 and 60 to mark series ends. It then scrolls to the last line.
    ''' </summary>
    Public Sub resultlist_refresch()
        Dim i As Integer

        Resultlist.SelectionAlignment = HorizontalAlignment.Right
        Resultlist.Text = ""
        If global_L_res_list.Count > 0 Then


            For i = 0 To (global_L_res_list.Count - 1)

                Resultlist.Text = Resultlist.Text & "[" & i + 1 & "] " & global_L_res_list(i) & vbCrLf

                ischuss = i + 1
                If ischuss = 10 Or ischuss = 20 Or ischuss = 30 Or ischuss = 40 Or _
                    ischuss = 50 Or ischuss = 60 Then
                    Resultlist.Text = Resultlist.Text & "-----------" & vbCrLf

                End If
            Next
        End If
        ' Clears the receive delay counter each time the list is redrawn.
        global_RX_delay = 0
        Resultlist.SelectionStart = Resultlist.TextLength
        Resultlist.ScrollToCaret()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Each step changes zoom by 5, and the target and hit marker are redrawn in the order
        ' clear, Scheibe, ball.
        zoom = zoom + 5
        Scheibe_clear()
        Call Scheibe()
        Call ball()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Zooming out stops once zoom is 5 or less, so this button never takes it below 5 from a
        ' positive multiple of 5.
        If zoom > 5 Then
            zoom = zoom - 5
            Scheibe_clear()
            Call Scheibe()
            Call ball()

        End If

    End Sub


    Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress


        ' Typing in the port box resets dcon and startseq and reinitialises the port through
        ' initCom. Focus then moves to leer.
        dcon = 0
        initCom()
        initCom()
        startseq = 0
        leer.Focus()

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        ' The selected entry is spoken only while anzcom is non-zero.
        If anzcom <> 0 Then
            SAPI.Speak(ComboBox1.Text)


        End If


    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        leer.Focus()
    End Sub

    Private Sub Timer10_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer10.Tick
        ' Disables itself on the second tick and resets the counter, so once enabled it fires
        ' twice from t10 = 0.
        t10 = t10 + 1
        If t10 = 2 Then
            Timer10.Enabled = False
            t10 = 0
        End If
    End Sub

    Public Delegate Sub SetTextCallback(ByVal text As String)
End Class
