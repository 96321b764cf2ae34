Imports System.Text
Imports System.IO
Imports System.Security.Cryptography
Imports System.Threading
Imports System.Text.RegularExpressions

Public Class Form1

    ''' <summary>
    ''' Passphrase that Encrypt and Decrypt both derive the AES key and IV from. Both methods must
    ''' see the same value, or Decrypt cannot read what Encrypt produced. The encrypted lines that
    ''' fülle_bootloader and fülle_firmware read depend on this as well.
    ''' </summary>
    Private EncryptionKey As String = "<encryption-key>"

    ''' <summary>
    ''' Turns text into Base64 ciphertext. The string is taken as UTF-16 bytes and encrypted with
    ''' AES under a key and IV derived from EncryptionKey. The resulting bytes are then
    ''' Base64-encoded. Decrypt undoes each of these steps in reverse order.
    ''' </summary>
    Public Function Encrypt(ByVal clearText As String) As String
        Dim clearBytes As Byte() = Encoding.Unicode.GetBytes(clearText)
        Using encryptor As Aes = Aes.Create()
            ' Key and IV come from one derivation stream: the first 32 bytes become the AES-256
            ' key and the next 16 become the IV. Decrypt repeats the same passphrase, salt and
            ' read order. Swapping the two GetBytes calls in only one method would produce a
            ' different key and IV, and decryption would fail.
            Dim pdb As Rfc2898DeriveBytes = New Rfc2898DeriveBytes(EncryptionKey, New Byte() {&H0, &H0, &H0, &H0, _
                     &H0, &H0, &H0, &H0, &H0, &H0, _
                     &H0, &H0, &H0})
            encryptor.Key = pdb.GetBytes(32)
            encryptor.IV = pdb.GetBytes(16)
            Using ms As MemoryStream = New MemoryStream()
                Using cs As CryptoStream = New CryptoStream(ms, encryptor.CreateEncryptor(), CryptoStreamMode.Write)
                    cs.Write(clearBytes, 0, clearBytes.Length)
                    ' Closing the CryptoStream flushes the final padded block into ms. Reading
                    ' ms.ToArray before this point would lose that last block.
                    cs.Close()
                End Using
                ' With the default PKCS7 padding, even an empty input yields one 16-byte block,
                ' which is a 24-character Base64 string. The result is therefore never empty.
                clearText = Convert.ToBase64String(ms.ToArray())
            End Using
        End Using
        Return clearText
    End Function


    ''' <summary>
    ''' Reverses Encrypt and reads the decrypted bytes back as UTF-16. Input that is not valid
    ''' Base64 makes FromBase64String throw. Ciphertext made with another passphrase or salt
    ''' normally fails with a CryptographicException when the stream is closed.
    ''' </summary>
    Public Function Decrypt(ByVal cipherText As String) As String
        Dim cipherBytes As Byte() = Convert.FromBase64String(cipherText)
        Using encryptor As Aes = Aes.Create()
            Dim pdb As Rfc2898DeriveBytes = New Rfc2898DeriveBytes(EncryptionKey, New Byte() {&H0, &H0, &H0, &H0, _
             &H0, &H0, &H0, &H0, &H0, &H0, _
             &H0, &H0, &H0})
            encryptor.Key = pdb.GetBytes(32)
            encryptor.IV = pdb.GetBytes(16)
            Using ms As MemoryStream = New MemoryStream()
                Using cs As CryptoStream = New CryptoStream(ms, encryptor.CreateDecryptor(), CryptoStreamMode.Write)
                    cs.Write(cipherBytes, 0, cipherBytes.Length)
                    ' Close processes the last block and strips the padding. This is where a wrong
                    ' key or a truncated input usually raises.
                    cs.Close()
                End Using
                cipherText = Encoding.Unicode.GetString(ms.ToArray())
            End Using
        End Using
        Return cipherText
    End Function
    'Variablen
    Dim myPort As Array                      'Array of available serial ports
    ''' <summary>
    ''' Only entries 2, 3, 5 and 7 are read, in Form1_Load, and nothing in this class assigns to
    ''' them.
    ''' </summary>
    Dim cVar(50)

    ''' <summary>
    ''' Lets ReceivedText call itself again on the UI thread when data arrives from the serial
    ''' thread.
    ''' </summary>
    Public Delegate Sub SetTextCallback(ByVal [text] As String)
    Dim Schussgröße
    Dim Lastshoot As Integer
    Dim FaktorX, FaktorY, FaktorR As Object

    Dim viassread As Integer = 0
    ''' <summary>
    ''' Late-bound text-to-speech object created in Form1_Load. Every spoken status message goes
    ''' through its Speak method.
    ''' </summary>
    Dim SAPI
    Dim sz As Integer
    ''' <summary>
    ''' Set to 1 only after init has opened the port. The password prompts on the labels do nothing
    ''' unless it is 1.
    ''' </summary>
    Dim d_verbindung = 0
    Dim anzcom As Integer
    ''' <summary>
    ''' Guard for Timer1: it is 0 while waiting for the edit prompt and becomes 1 once "#PC" has
    ''' been sent, so the command is not sent twice.
    ''' </summary>
    Dim startSetup = 0
    ''' <summary>
    ''' Shared counter with two uses. Timer2 fires its one-time start step when this reaches 1, and
    ''' einfüllen also uses it as its For loop variable. Button1 and GroupBox1 reset it to 0 before
    ''' init so the Timer2 step runs again.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Full path of the chosen .bin file, set in Button6 and shown in TextBox1.
    ''' </summary>
    Dim Pfad As String
    Dim OnlineA = 0
    ''' <summary>
    ''' Tick counter for the Timer6 read sequence; lesen resets it to 0.
    ''' </summary>
    Dim ti As Integer = 0
    ''' <summary>
    ''' Tick counter for Timer7, reset to 0 each time an update or a delete starts.
    ''' </summary>
    Dim t7 As Integer = 0


    ''' <summary>
    ''' Hides the update button. FileN shows it again only when the device reports no firmware and a
    ''' file has been chosen.
    ''' </summary>
    Private Sub ausblenden()
        Button3.Visible = False

    End Sub

    ''' <summary>
    ''' Creates the speech object, lists the serial ports and preselects the first one. With no
    ''' ports, GetPortNames returns an empty array and myPort(0) raises. The handler then shows the
    ''' message, closes the port and exits the application. anzcom holds the highest port index, for
    ''' example 2 for three ports.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


        On Error GoTo Form1_Err
        SAPI = CreateObject("SAPI.spvoice")

        myPort = IO.Ports.SerialPort.GetPortNames()        'Get Portnames
        ComboBox1.Items.AddRange(myPort)
        anzcom = UBound(myPort)

        ComboBox1.Text = myPort(0)

        RichTextBox2.ReadOnly = 1

        Label1.Text = ""
        ' Copies cVar entries 2, 3, 5 and 7 into the shot-size and factor fields.
        Schussgröße = cVar(2)
        FaktorX = cVar(3)
        FaktorY = cVar(5)
        FaktorR = cVar(7)

        GoTo Form1_Exit
Form1_Err:
        MsgBox("Connection Error, No VIASS found")
        SerialPort1.Close()
        Application.Exit()
Form1_Exit:


        ausblenden()
    End Sub

    Private Sub ComboBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.Click


    End Sub
    ''' <summary>
    ''' Opens SerialPort1 on the port selected in ComboBox1 at 115200 baud with a 5000 ms read
    ''' timeout, then marks the connection. On success it enables Timer2, whose first tick starts
    ''' the read sequence. On any error it exits without enabling Timer2 and leaves d_verbindung
    ''' unchanged. Only error 57 closes the port and shows a status.
    ''' </summary>
    Private Sub init()

        On Error GoTo init_error  'Declaration of error handling entry
        SerialPort1.PortName = ComboBox1.Text    'PortName is set to the selected of the Combobox
        SerialPort1.BaudRate = 115200      'The selected baud rate is set
        SerialPort1.ReadTimeout = 5000            'ReadTimeout is set to 5 seconds
        SerialPort1.Open()                        'The connection will be opened

        ' Gives the device half a second after opening before the connection is marked usable.
        Thread.Sleep(500)
        d_verbindung = 1
        GoTo init_exit 'Leave error handling

init_error:     'Error
        If (Err.Number = 57) Then               'is evaluated if the selected port is already open
            Label1.Text = "ERROR no connection"  'A status output is displayed in label1
            SerialPort1.Close()
        End If

        If (Err.Number = 5) Then              'is evaluated if the selected baud rate is not accepted

        End If
        Exit Sub
init_exit:      'Leave error handling  
        Timer2.Enabled = True
        Label1.Text = "connected on " + ComboBox1.Text


    End Sub

    ''' <summary>
    ''' Starts a connection attempt. Resetting i to 0 lets Timer2's next tick send "#AU" and call
    ''' lesen once init succeeds.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        SAPI.Speak("VIASS Pro searching is running, please wait")
        i = 0
        init()



    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        SerialPort1.Close()
        Application.Exit()

    End Sub

    ''' <summary>
    ''' Runs on a serial worker thread whenever bytes arrive. ReadExisting returns whatever is
    ''' buffered, so one device message can arrive split across several calls. ReceivedText
    ''' therefore sees chunks, not whole lines.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        On Error Resume Next  'In case of error the program will continue

        Dim BeobachtungsVariable As String 'Variable as string 
        BeobachtungsVariable = SerialPort1.ReadExisting 'read data from serial port in variable BeobachtungsVariable 

        ReceivedText(BeobachtungsVariable)  'use to function ReceivedText, read value is setting into  BeobachtungsVariable
    End Sub
    ''' <summary>
    ''' Appends incoming text to RichTextBox2 on the UI thread. When called from the serial thread,
    ''' InvokeRequired is true and the call is re-dispatched through SetTextCallback; the Else
    ''' branch then runs on the UI thread. RichTextBox2 is the buffer that Timer1 and einfüllen
    ''' later search.
    ''' </summary>
    Private Sub ReceivedText(ByVal [text] As String) 'ReceivedText 

        If RichTextBox2.InvokeRequired Then
            ' Es wird zurück in die GUI (RichTextBox2) geschrieben
            Dim x As New SetTextCallback(AddressOf ReceivedText)
            Me.Invoke(x, New Object() {[text]})         'Rückgabe der Variablen
        Else

            On Error Resume Next                                ' Fall bei Error fortfahren
            Dim filter() As String = {",", ".", "!", "?", ";", ":", " "}  'Filter is Array 
            Dim Hilfsstring As String = [text]
            ' Splits on punctuation and spaces and drops empty pieces, so "<> a,b" gives "<>", "a"
            ' and "b". A chunk starting with "<>" is a setup message whose word at index 8 goes to
            ' AngelSetup. Because "." is a separator, a decimal value counts as two words. Missing
            ' words raise errors that On Error Resume Next passes over.
            Dim words() As String = Hilfsstring.Split(filter, StringSplitOptions.RemoveEmptyEntries) 'words is declared for string
            ' words is an array 
            If words(0) = "<>" Then                        ' setup
                ' Int rounds down to a whole number. The log is cleared so setup messages do not
                ' pile up in it.
                AngelSetup.Text = Int(words(8))                ' Toleranz
                RichTextBox2.Clear()

            Else
                RichTextBox2.Text &= [text]                       ' Anzeige in RichTextBox..
            End If
        End If

    End Sub
    ''' <summary>
    ''' Appends one line to the fixed log path, and only if that file already exists. Otherwise it
    ''' shows a message and writes nothing.
    ''' </summary>
    Public Sub save(ByVal stext As String)
        Dim DateiName As String
        DateiName = "c:\log\log.txt"
        If System.IO.File.Exists(DateiName) = True Then
            Dim ObjWriter As System.IO.StreamWriter
            ObjWriter = System.IO.File.AppendText(DateiName)
            ObjWriter.WriteLine(stext)

            ObjWriter.Close()
        Else
            MessageBox.Show("File Does Not Exist")

        End If
    End Sub

    Private Sub Label10_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

        If d_verbindung = 1 Then
            Dim temp = InputBox("Security Check", " Enter password")
            If temp = "<service-password>" Then
                Form3.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Polls the log for "To EDIT". Once it is found at a position above 0, the method sends "#PC"
    ''' with CR once, sets startSetup and stops its own timer. RichTextBox.Find returns -1 when the
    ''' text is absent. read_viass re-arms this timer.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If startSetup < 1 Then

            Dim index As Integer
            index = RichTextBox2.Find("To EDIT")
            If index > 0 Then
                SerialPort1.Write("#PC" & vbCr)
                startSetup = 1
                Timer1.Enabled = False
            End If

        End If

    End Sub
    ''' <summary>
    ''' Sends the image held in RichTextBox3: "#1", a 1 s pause, the whole text plus CR, a 3 s
    ''' pause, then "#&amp;". Callers must fill RichTextBox3 first with fülle_bootloader or
    ''' fülle_firmware, as Button3_Click does. A failed write jumps to laden_error, so the finish
    ''' text is neither added nor spoken.
    ''' </summary>
    Public Sub laden()
        On Error GoTo laden_error
        Dim tempfile As String = My.Computer.FileSystem.SpecialDirectories.Temp


        SerialPort1.Write("#1" & vbCr)
        Thread.Sleep(1000)
        SerialPort1.Write(RichTextBox3.Text & vbCr)
        Thread.Sleep(3000)
        SerialPort1.Write("#&" & vbCr)
        RichTextBox2.Text &= " <OK>"

        RichTextBox2.AppendText(vbCrLf & "Firmware update is finish, VIASs Pro 2 is restarted, please wait")
        SAPI.Speak("Firmware update is finish, VIASs Pro 2 is restarted, please wait")
        Exit Sub

laden_error:
        RichTextBox2.AppendText("ERROR, no connection...")

    End Sub
    ''' <summary>
    ''' Moves the caret to the end on every change so the log stays scrolled to the newest text.
    ''' </summary>
    Private Sub RichTextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox2.TextChanged
        RichTextBox2.SelectionStart = RichTextBox2.TextLength
        RichTextBox2.ScrollToCaret()
    End Sub
    ''' <summary>
    ''' Sends "#;S;&amp;" without a CR and arms Timer1 to wait for the edit prompt.
    ''' </summary>
    Public Sub read_viass()
        startSetup = 0
        SerialPort1.Write("#;S;&")

        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Timer2 is enabled by init and never disabled here. Only the tick on which i becomes 1 does
    ''' anything: it sends "#AU", waits 1 s and starts lesen. Later ticks only keep counting.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        i += 1
        If (i = 1) Then
            SerialPort1.Write("#AU" & vbCr)
            On Error Resume Next
            Thread.Sleep(1000)
            lesen()

        End If

    End Sub
    ''' <summary>
    ''' Sends the setup as "#2," followed by 18 control values joined by ';' plus a trailing 0,
    ''' making 19 fields. The order matches the indices value_füllen reads, and 19 is the count
    ''' einfüllen checks. CheckString removes everything except digits and ';', so "1.5" is sent as
    ''' "15" and "-3" as "3". No CR is appended.
    ''' </summary>
    Private Sub write()
        On Error GoTo write_error
        Dim string1 As String
        Dim text_file_incomingasstring As String = Innerten1.Text & ";" & Innerten2.Text & ";" & Innerten3.Text & ";" & Innerten4.Text & ";" & _
        BasicTone.Text & ";" & CenterTone.Text & ";" & MICSensitive.Text & ";" & inclination1.Text & ";" & inclination2.Text & ";" & _
        angle1.Text & ";" & angle2.Text & ";" & TonStep.Text & ";" & t_exposure.Text & ";" & _
        tiltsensor.Text & ";" & t_pixels_threshold.Text & ";" & t_area_threshold.Text & ";" & t_size.Text & ";" & t_beep.Text & ";0"

        string1 = CheckString(text_file_incomingasstring)
        If Len(string1) > 0 Then
            SerialPort1.Write("#2," + string1)
            Thread.Sleep(100)
        End If
        Exit Sub

write_error:
        RichTextBox2.AppendText("ERROR, no connection")
    End Sub
    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        write()
    End Sub

    ''' <summary>
    ''' Lets the user choose a .bin file. Opening the stream only confirms the file can be read, and
    ''' the stream is closed in Finally. The path is stored in Pfad and TextBox1, and FileN parses
    ''' versions from the name. Errors from opening or from FileN are caught and shown.
    ''' </summary>
    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Dim myStream As Stream = Nothing
        Dim openFileDialog1 As New OpenFileDialog()

        Dim DateiName As String
        DateiName = Application.StartupPath   'Filepfad
        openFileDialog1.InitialDirectory = DateiName
        openFileDialog1.Filter = "Import files (*.bin)|*.bin"
        openFileDialog1.FilterIndex = 0
        openFileDialog1.RestoreDirectory = True


        If (openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Try
                myStream = openFileDialog1.OpenFile()
                If (myStream IsNot Nothing) Then

                    Pfad = openFileDialog1.FileName
                    TextBox1.Text = Pfad  'Pfad in TextBox1 anzeigen()
                    FileN()
                End If
            Catch Ex As Exception
                MessageBox.Show("Cannot read file from disk. Original error: " & Ex.Message)
            Finally
                ' Check this again, since we need to make sure we didn't throw an exception on open.
                If (myStream IsNot Nothing) Then
                    myStream.Close()
                End If
            End Try
        End If


    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If (t_firmware.Text = "") And (t_bootloader.Text <> t_bootF.Text) Then

            fülle_bootloader()
            SAPI.Speak("Update bootloader start, please wait")

            laden()
            t7 = 0
            Timer7.Enabled = True
        End If

        If (t_firmware.Text = "") And (t_bootloader.Text = t_bootF.Text) Then

            fülle_firmware()
            SAPI.Speak("Update firmware start,, please wait")

            laden()
            t7 = 0
            Timer7.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Keeps Button3 enabled only while a file path is present.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        If TextBox1.Text = "" Then
            Button3.Enabled = False
        Else
            Button3.Enabled = True

        End If

    End Sub
    ''' <summary>
    ''' Resets the read state: clears the log and every version field, restores the colors and sets
    ''' ti to 0. It then enables Timer6, whose timed sequence ends in einfüllen. It is called from
    ''' Timer2, Button10, Timer7 and einfüllen's retry.
    ''' </summary>
    Private Sub lesen()


        ProgressBar1.Visible = True
        RichTextBox2.Clear()
        ProgressBar1.Value = 0
        t_bootloader.Text = ""
        t_firmware.Text = ""
        t_serial.Text = ""
        t_offset.Text = ""
        t_setup.Text = ""
        t_bootF.Text = ""
        t_firmF.Text = ""
        t_b.BackColor = Color.White
        t_f.BackColor = Color.White

        ti = 0
        t_bootloader.BackColor = Color.White
        t_bootloader.ForeColor = Color.Black
        t_firmware.BackColor = Color.White
        t_firmware.ForeColor = Color.Black
        Label10.Visible = True

        Timer6.Enabled = True

    End Sub
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        lesen()
        ausblenden()
    End Sub
    ''' <summary>
    ''' Sends the delete command "#;D;&amp;". Timer7 then re-reads the device after 15 ticks so the
    ''' result is shown.
    ''' </summary>
    Private Sub delFM()
        RichTextBox2.Clear()

        SerialPort1.Write("#;D;&")
        RichTextBox2.AppendText("Software delete is running, please wait")
        SAPI.Speak("Software delete is running, please wait")
        t7 = 0
        Timer7.Enabled = True
    End Sub
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        delFM()

    End Sub
    ''' <summary>
    ''' Keeps only digits and ';', so "12;a3 4" gives "12;34". Empty input returns an empty string.
    ''' </summary>
    Public Function CheckString(ByVal [text] As String) As String
        Return Regex.Replace([text], "[^0-9;]", String.Empty)
    End Function
    ''' <summary>
    ''' Counts ticks; on the 10th it stops, closes Info, speaks and resets i5 for the next run.
    ''' </summary>
    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        i5 += 1
        If i5 = 10 Then
            Timer5.Enabled = False
            Info.Close()
            SAPI.Speak("write finish")
            i5 = 0
        End If
    End Sub
    ''' <summary>
    ''' Shows Info without a border, 250 px right of and 150 px below this form's top-left corner,
    ''' and speaks a warning. No value is returned explicitly.
    ''' </summary>
    Function sinfo()
        Info.Show()
        Info.FormBorderStyle = FormBorderStyle.None
        Info.Left = Me.Left + 250
        Info.Top = Me.Top + 150

        SAPI.Speak("do not disconnect the VIASS during write, please wait")


    End Function

    ''' <summary>
    ''' Copies the offset and setup fields into the edit controls. einfüllen calls this before it
    ''' strips the leading character from t_offset and t_setup, so Mid(…, 2, …) removes that
    ''' character from field 0 here. The setup text needs at least 18 fields; fewer raise an error
    ''' that propagates to the caller.
    ''' </summary>
    Private Sub value_füllen()
        Dim value() As String
        value = t_offset.Text.Split(";")

        m_x.Text = Mid(value(0), 2, value(0).Length)
        m_y.Text = value(1)

        value = t_setup.Text.Split(";")
        Innerten1.Text = Mid(value(0), 2, value(0).Length)
        Innerten2.Text = value(1)
        Innerten3.Text = value(2)
        Innerten4.Text = value(3)
        BasicTone.Text = value(4)
        CenterTone.Text = value(5)
        MICSensitive.Text = value(6)
        inclination1.Text = value(7)
        inclination2.Text = value(8)
        angle1.Text = value(9)
        angle2.Text = value(10)
        TonStep.Text = value(11)
        t_exposure.Text = value(12)
        tiltsensor.Text = value(13)
        ' Int of "0" or "1" gives Unchecked or Checked; a 2 would give Indeterminate.
        c_tilt.CheckState = Int(value(13))
        t_pixels_threshold.Text = value(14)
        t_area_threshold.Text = value(15)
        t_size.Text = value(16)
        t_beep.Text = value(17)

        c_beep.CheckState = Int(value(17))
        ' All three thresholds at 0 are replaced with 10, 10 and 50 and written back to the device
        ' at once through write().
        If t_pixels_threshold.Text = "0" And t_area_threshold.Text = "0" And t_size.Text = "0" Then
            t_pixels_threshold.Text = "10"
            t_area_threshold.Text = "10"
            t_size.Text = "50"
            write()
        End If

        If c_tilt.Checked = True Then
            AngelSetup.Visible = True
            Label27.Visible = True
            Label25.Visible = True

        Else
            AngelSetup.Visible = False
            Label27.Visible = False
            Label25.Visible = False


        End If

        ' Mid from position 2 skips the leading character that is still present. When the firmware
        ' reads "V1.30", the threshold and beep controls are hidden.
        If Mid(t_firmware.Text, 2, 5) = "V1.30" Then
            t_pixels_threshold.Visible = False
            t_area_threshold.Visible = False
            t_size.Visible = False
            c_beep.Visible = False
            Label31.Visible = False
            Label32.Visible = False
            Label33.Visible = False
        Else
            t_pixels_threshold.Visible = True
            t_area_threshold.Visible = True
            t_size.Visible = True
            c_beep.Visible = True
            Label31.Visible = True
            Label32.Visible = True
            Label33.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Clears every setup control. Timer6 calls this at tick 2 so stale values do not survive a
    ''' failed read.
    ''' </summary>
    Private Sub value_del()
        m_x.Text = ""
        m_y.Text = ""

        Innerten1.Text = ""
        Innerten2.Text = ""
        Innerten3.Text = ""
        Innerten4.Text = ""
        BasicTone.Text = ""
        CenterTone.Text = ""
        MICSensitive.Text = ""
        inclination1.Text = ""
        inclination2.Text = ""
        angle1.Text = ""
        angle2.Text = ""
        TonStep.Text = ""
        t_exposure.Text = ""
        tiltsensor.Text = ""
        t_pixels_threshold.Text = ""
        t_area_threshold.Text = ""
        t_size.Text = ""
        t_beep.Text = ""
        c_beep.CheckState = CheckState.Unchecked
        c_tilt.CheckState = CheckState.Unchecked
        AngelSetup.Text = ""

    End Sub

    ''' <summary>
    ''' Parses the accumulated log into version, bootloader, serial, offset and setup fields,
    ''' validates them, and then retries or finishes. Each field comes from the last line starting
    ''' with its prefix, taking the text between the first and second ':'. nok marks an invalid
    ''' read; relo counts retries.
    ''' </summary>
    Private Sub einfüllen()
        Dim value() As String
        Dim value2() As String
        nok = 0

        For i = 0 To RichTextBox2.Lines.Count - 1

            If Mid(RichTextBox2.Lines(i), 1, 14) = "VIASS Version:" Then
                value = RichTextBox2.Lines(i).Split(":")
                t_firmware.Text = value(1)

            End If
        Next
        For i = 0 To RichTextBox2.Lines.Count - 1

            If Mid(RichTextBox2.Lines(i), 1, 4) = "Boot" Then
                value = RichTextBox2.Lines(i).Split(":")
                t_bootloader.Text = value(1)

            End If
        Next

        For i = 0 To RichTextBox2.Lines.Count - 1

            If Mid(RichTextBox2.Lines(i), 1, 3) = "SER" Then
                value = RichTextBox2.Lines(i).Split(":")
                t_serial.Text = value(1)

            End If
        Next


        For i = 0 To RichTextBox2.Lines.Count - 1

            If Mid(RichTextBox2.Lines(i), 1, 3) = "OFF" Then
                value = RichTextBox2.Lines(i).Split(":")
                t_offset.Text = value(1)

            End If
        Next

        For i = 0 To RichTextBox2.Lines.Count - 1

            If Mid(RichTextBox2.Lines(i), 1, 3) = "SET" Then
                value = RichTextBox2.Lines(i).Split(":")
                t_setup.Text = value(1)
                value_füllen()

            End If
        Next

        ' Drops the first character of each field, so a captured "x1234" becomes "1234".
        t_firmware.Text = Mid(t_firmware.Text, 2, t_firmware.Text.Length)
        t_bootloader.Text = Mid(t_bootloader.Text, 2, t_bootloader.Text.Length)
        t_serial.Text = Mid(t_serial.Text, 2, t_serial.Text.Length)
        t_offset.Text = Mid(t_offset.Text, 2, t_offset.Text.Length)
        t_setup.Text = Mid(t_setup.Text, 2, t_setup.Text.Length)


        ' A read is valid when the bootloader is exactly 4 characters, the firmware 5, and the
        ' serial 11 or 12. A serial of "000000" clears the flag. The offset (at least 2 ';'
        ' fields) and setup (exactly 19) checks run after that exception, so they can still set
        ' nok again.
        If (t_bootloader.Text.Length <> 4) Then
            nok = 1
        End If

        If (t_firmware.Text.Length <> 5) Then
            nok = 1
        End If
        If t_serial.Text.Length < 11 Or t_serial.Text.Length > 12 Then
            nok = 1
        End If
        If t_serial.Text = "000000" Then
            nok = 0
        End If


        value2 = t_offset.Text.Split(";")
        If (value2.Count < 2) Then
            nok = 1
        End If

        value2 = t_setup.Text.Split(";")
        If (value2.Count <> 19) Then
            nok = 1
        End If

        ' Any line starting with "No F" accepts the read regardless of the checks above.
        For i = 0 To RichTextBox2.Lines.Count - 1

            If Mid(RichTextBox2.Lines(i), 1, 4) = "No F" Then
                nok = 0

            End If
        Next
        ' A failed read restarts lesen while relo is below 3 (0→1→2→3). The error is spoken from
        ' the third failure on, and later failures are no longer retried. Success resets relo and
        ' stops Timer8's repeated delete.
        If nok = 1 And relo < 3 Then
            relo += 1
            lesen()

        End If
        If nok = 0 Then
            relo = 0

            allesok()
            SAPI.Speak("OK")
            Timer8.Enabled = False

        End If

        If relo > 2 Then
            SAPI.Speak("VIASS connection error")

        End If

        ' A file has been chosen (t_firmF set by an earlier FileN), but the device reports no
        ' firmware.
        If (t_firmware.Text = "") And (t_firmF.Text <> "") Then
            SAPI.Speak("VIASS no Firmware on the device")

        End If

        ' Re-runs FileN so the version colors and advice reflect the new read.
        FileN()


    End Sub

    ''' <summary>
    ''' Ends the read UI by hiding the progress bar and showing GroupBox6. It speaks success if the
    ''' setup has 19 fields and the no-firmware message if the setup is empty. Any other field count
    ''' speaks nothing.
    ''' </summary>
    Private Sub allesok()

        ProgressBar1.Visible = False
        Label10.Visible = False

        GroupBox6.Visible = True
        If t_setup.Text.Split(";").Count = 19 Then

            SAPI.Speak("VIASS reading ok")
        Else
            If t_setup.Text = "" Then

                SAPI.Speak("VIASS, no Firmware")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Clears the log and requests "#;S;&amp;"; a failed write logs the error.
    ''' </summary>
    Private Sub res()

        RichTextBox2.Clear()

        On Error GoTo res_error
        SerialPort1.Write("#;S;&")
        Exit Sub

res_error:
        RichTextBox2.AppendText("ERROR, no connection...")
    End Sub
    ''' <summary>
    ''' Reads the file named in TextBox1, splits it at CR and decrypts the first piece into
    ''' RichTextBox3 for laden. fülle_firmware uses the second piece, so a file without a CR makes
    ''' Zeilen(1) there raise.
    ''' </summary>
    Private Sub fülle_bootloader()
        RichTextBox3.Clear()

        If TextBox1.Text <> "" Then
            Dim Zeilen() As String = File.ReadAllText(TextBox1.Text).Split(vbCr)
            RichTextBox3.Text = Decrypt(Zeilen(0))
        End If

    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click


        fülle_bootloader()
    End Sub
    ''' <summary>
    ''' Runs the timed read sequence. Tick 1 sends "#;S;&amp;", tick 2 clears the fields, tick 21
    ''' sends "#;R;&amp;" and tick 24 calls einfüllen. The ticks in between give the device time to
    ''' answer, and the progress bar shows ti. Errors log a message but ti still advances, so the
    ''' sequence always finishes.
    ''' </summary>
    Private Sub Timer6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer6.Tick
        On Error GoTo Timer6_error
        Button10.Visible = False
        Button5.Visible = False
        GroupBox6.Visible = False
        GroupBox8.Visible = False

        If ti = 1 Then
            SerialPort1.Write("#;S;&")

        End If
        If ti = 2 Then value_del()

        If ti = 21 Then
            SerialPort1.Write("#;R;&")

        End If
        If ti = 24 Then
            einfüllen()

        End If
        ProgressBar1.Value = ti
        GoTo Timer6_exit

Timer6_error:
        RichTextBox2.AppendText("ERROR, no connection...")

Timer6_exit:
        ti += 1
        ' IEEERemainder rounds the quotient to the nearest even integer. So ti=1 gives 1, ti=3
        ' gives -1 (3-2*2) and ti=5 gives 1. A beep sounds at ti = 1, 5, 9 and so on, every fourth
        ' tick.
        If System.Math.IEEERemainder(ti, 2) = 1 Then
            Beep()
        End If
        ' Once ti reaches 25 the timer stops and the hidden controls return.
        If ti > 24 Then
            Timer6.Enabled = False
            Button10.Visible = True
            Button5.Visible = True
            GroupBox6.Visible = True
            GroupBox8.Visible = True
        End If
    End Sub

    Private Sub fülle_firmware()
        RichTextBox3.Clear()
        If TextBox1.Text <> "" Then
            Dim Zeilen() As String = File.ReadAllText(TextBox1.Text).Split(vbCr)
            RichTextBox3.Text = Decrypt(Zeilen(1))
        End If
    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        fülle_firmware()

    End Sub
    ''' <summary>
    ''' Derives the expected versions from the file name and compares them with the device. The name
    ''' after the last '\' or '/' is cut at its first '.' and split at '_'. For example,
    ''' "name_A_B_C_D.bin" gives bootloader "A.B" and firmware "C.D". Fewer than five '_' parts
    ''' raise an index error. Colors and advice apply only when the last read was valid (nok = 0).
    ''' </summary>
    Private Sub FileN()


        Dim value() As String
        Dim value2() As String
        Dim value3() As String

        If TextBox1.Text <> "" Then


            value = TextBox1.Text.Split("\"c, "/"c)

            value2 = value(value.Count - 1).Split(".")
            value3 = value2(0).Split("_")
            t_bootF.Text = value3(1) + "." + value3(2)
            t_firmF.Text = value3(3) + "." + value3(4)
            If nok = 0 Then
                If t_bootloader.Text = t_bootF.Text Then
                    t_b.BackColor = Color.Green
                Else
                    t_b.BackColor = Color.Red

                End If
                If t_firmware.Text = t_firmF.Text Then
                    t_f.BackColor = Color.Green
                Else
                    t_f.BackColor = Color.Red

                End If

                ' When both versions match, Button3 is hidden and TextBox1 is cleared, so Timer3
                ' disables Button3 and a file must be chosen again. Otherwise the caption names
                ' the update Button3_Click will perform, and Button3 is shown only when the device
                ' has no firmware.
                If t_bootF.Text <> "" Then
                    If t_bootloader.Text = t_bootF.Text And t_firmware.Text = t_firmF.Text Then
                        SAPI.Speak("The file version is the same as on the VIASS Pro device")
                        Button3.Visible = False
                        TextBox1.Text = ""

                    Else
                        If t_firmware.Text = "" And t_bootloader.Text = t_bootF.Text Then
                            SAPI.Speak("No Firmware, please update now")
                            Button3.Text = "Firmware Update"

                        End If
                        If t_firmware.Text = "" And t_bootloader.Text <> t_bootF.Text Then
                            SAPI.Speak("wrong Bootloader, please update bootloader first")
                            Button3.Text = "Bootloader Update"
                        End If

                        If t_firmware.Text <> "" And t_firmware.Text <> t_firmF.Text Then
                            SAPI.Speak("The file version is, not, the same as on the VIASS Pro device. Please delete the old version and update the new Version")
                        End If

                        If t_firmware.Text = "" Then
                            Button3.Visible = True


                        End If

                    End If
                End If
            End If

        End If


    End Sub

    ''' <summary>
    ''' After an update or delete, waits 15 ticks and calls lesen, calls einfüllen at tick 18, and
    ''' stops at tick 20.
    ''' </summary>
    Private Sub Timer7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer7.Tick
        t7 += 1

        If t7 = 15 Then
            lesen()

        End If
        If t7 = 18 Then
            einfüllen()

        End If
        If t7 = 20 Then
            Timer7.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Tick counter changed only by Timer5.
    ''' </summary>
    Dim i5 As Integer = 0


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click


    End Sub
    ''' <summary>
    ''' Set to 1 by einfüllen after a failed validation and to 0 after a valid one. FileN also
    ''' checks it before comparing versions.
    ''' </summary>
    Dim nok As Integer = 0
    ''' <summary>
    ''' Number of failed reads einfüllen has retried; reset to 0 on success.
    ''' </summary>
    Dim relo As Integer = 0


    ''' <summary>
    ''' While enabled, resends the delete command on every tick and ignores errors. einfüllen turns
    ''' it off after a valid read.
    ''' </summary>
    Private Sub Timer8_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer8.Tick
        On Error Resume Next
        SerialPort1.Write("#;D;&")


    End Sub

    ''' <summary>
    ''' Sends the offsets as "#3,x;y", only when both fields are filled. The text is sent as typed,
    ''' without CheckString.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If m_y.Text <> "" And m_x.Text <> "" Then

            SerialPort1.Write("#3," & m_x.Text & ";" & m_y.Text)
            Thread.Sleep(100)
        End If
    End Sub

    ''' <summary>
    ''' Loads a .sav file through laden2, then speaks and shows the file's name without its
    ''' extension.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim Pfad As String = My.Application.Info.DirectoryPath
        OpenFileDialog1.Filter = "Import files (*.sav)|*.sav"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            laden2(OpenFileDialog1.FileName)
            OpenFileDialog1.InitialDirectory = Pfad
            Dim NameOfThisFile As String
            NameOfThisFile = Path.GetFileName(OpenFileDialog1.FileName)

            ' GetFileName has already removed the directory; removing ".sav" turns "club.sav" into
            ' "club".
            NameOfThisFile = NameOfThisFile.Replace(Pfad, "")
            NameOfThisFile = NameOfThisFile.Replace("\", "")
            NameOfThisFile = NameOfThisFile.Replace(".sav", "")
            SAPI.Speak("Load setup from " + NameOfThisFile)
            name2.Text = NameOfThisFile

        End If
    End Sub
    Public Sub laden2(ByVal name As String)


        Dim value() As String
        On Error Resume Next
        Dim i As Integer = 0

        value = New String(100) {}

        For Each s As String In File.ReadAllText(name).Split(vbCrLf)
            value(i) = s
            value(i) = value(i).Replace(vbLf, "")
            i += 1

        Next

        Innerten1.Text = value(1)
        Innerten2.Text = value(2)
        Innerten3.Text = value(3)
        Innerten4.Text = value(4)

        m_x.Text = value(5)
        m_y.Text = value(6)


        BasicTone.Text = value(7)

        CenterTone.Text = value(8)

        TonStep.Text = value(9)
        MICSensitive.Text = value(10)


        inclination1.Text = value(11)
        inclination2.Text = value(12)


        t_exposure.Text = value(13)


        angle1.Text = value(14)
        angle2.Text = value(15)


        tiltsensor.Text = value(16)


        t_pixels_threshold.Text = value(17)


        t_area_threshold.Text = value(18)


        t_size.Text = value(19)

        t_beep.Text = value(20)


    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

        save_as()
    End Sub
    ''' <summary>
    ''' Saves the controls to "&lt;application folder&gt;\&lt;name&gt;.sav", one value per line with
    ''' the name first. An empty name2 defaults to "shooter name". File.CreateText replaces an
    ''' existing file. The write order must stay in step with the indices laden2 reads.
    ''' </summary>
    Public Sub save_as()
        Dim temp As Object


        If name2.Text = "" Then
            temp = "shooter name"
            name2.Text = temp

        Else
            temp = name2.Text
        End If
        If temp = "" Then


            Exit Sub

        End If
        SAPI.Speak("save setup from " + name2.Text)


        Dim DateiName As String = My.Application.Info.DirectoryPath
        Dim DateiNameAll As String = DateiName + "\" + name2.Text + ".sav"

        ' Write the file.
        Dim sw As StreamWriter = File.CreateText(DateiNameAll)
        sw.NewLine = vbCrLf
        sw.WriteLine(name2.Text)
        sw.WriteLine(Innerten1.Text)
        sw.WriteLine(Innerten2.Text)
        sw.WriteLine(Innerten3.Text)
        sw.WriteLine(Innerten4.Text)
        sw.WriteLine(m_x.Text)
        sw.WriteLine(m_y.Text)
        sw.WriteLine(BasicTone.Text)
        sw.WriteLine(CenterTone.Text)
        sw.WriteLine(TonStep.Text)
        sw.WriteLine(MICSensitive.Text)
        sw.WriteLine(inclination1.Text)
        sw.WriteLine(inclination2.Text)
        sw.WriteLine(t_exposure.Text)
        sw.WriteLine(angle1.Text)
        sw.WriteLine(angle2.Text)
        sw.WriteLine(tiltsensor.Text)
        sw.WriteLine(t_pixels_threshold.Text)
        sw.WriteLine(t_area_threshold.Text)
        sw.WriteLine(t_size.Text)
        sw.WriteLine(t_beep.Text)
        sw.Close()



    End Sub

    ''' <summary>
    ''' Opens Form3 only while connected and only when the entered text equals the stored constant.
    ''' InputBox takes the prompt first and the title second.
    ''' </summary>
    Private Sub Label4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label4.DoubleClick
        If d_verbindung = 1 Then
            Dim temp = InputBox("Security Check", " Enter password")
            If temp = "<service-password>" Then
                Form3.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same connection and text check as above, but opens Form2.
    ''' </summary>
    Private Sub Label2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.Click

        If d_verbindung = 1 Then
            Dim temp = InputBox("Security Check", " Enter password")
            If temp = "<service-password>" Then
                Form2.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the checkbox into "1" or "0" in the tilt field that write() sends.
    ''' </summary>
    Private Sub c_tilt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tilt.Click
        If c_tilt.Checked = True Then
            tiltsensor.Text = "1"
        Else
            tiltsensor.Text = "0"

        End If

    End Sub

    Private Sub c_beep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_beep.Click
        If c_beep.Checked = True Then
            t_beep.Text = "1"
        Else
            t_beep.Text = "0"

        End If

    End Sub

    ''' <summary>
    ''' Clears the log and sends "#SMAS" with CR.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click

        RichTextBox2.Clear()

        SerialPort1.Write("#SMAS" & vbCr)

    End Sub

    ''' <summary>
    ''' Copies the last value received into AngelSetup into angle1; Button14 does the same for
    ''' angle2.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        angle1.Text = AngelSetup.Text
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        angle2.Text = AngelSetup.Text
    End Sub

    ''' <summary>
    ''' Reconnects with i reset, so Timer2 starts a read, and enables Timer8 to keep sending the
    ''' delete command. einfüllen disables Timer8 after a valid read.
    ''' </summary>
    Private Sub GroupBox1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.DoubleClick
        i = 0
        init()
        Timer8.Enabled = True
        RichTextBox2.Text = "hard delete start"
    End Sub
End Class
