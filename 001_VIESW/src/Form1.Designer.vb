<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.SerialPort1 = New Stubs.MonoSerialPort(Me.components)
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.FileSystemWatcher1 = New System.IO.FileSystemWatcher()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Button11 = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
        Me.Button8 = New System.Windows.Forms.Button()
        Me.RichTextBox3 = New System.Windows.Forms.RichTextBox()
        Me.Timer7 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.t_f = New System.Windows.Forms.TextBox()
        Me.t_b = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.t_firmF = New System.Windows.Forms.TextBox()
        Me.t_bootF = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.t_setup = New System.Windows.Forms.TextBox()
        Me.t_offset = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.t_serial = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.t_firmware = New System.Windows.Forms.TextBox()
        Me.t_bootloader = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Timer8 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.m_x = New System.Windows.Forms.RichTextBox()
        Me.m_y = New System.Windows.Forms.RichTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.c_beep = New System.Windows.Forms.CheckBox()
        Me.t_beep = New System.Windows.Forms.RichTextBox()
        Me.Innerten2 = New System.Windows.Forms.RichTextBox()
        Me.Innerten1 = New System.Windows.Forms.RichTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Innerten3 = New System.Windows.Forms.RichTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Innerten4 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CenterTone = New System.Windows.Forms.RichTextBox()
        Me.TonStep = New System.Windows.Forms.RichTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.BasicTone = New System.Windows.Forms.RichTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.MICSensitive = New System.Windows.Forms.RichTextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.c_tilt = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.inclination2 = New System.Windows.Forms.RichTextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.tiltsensor = New System.Windows.Forms.RichTextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.angle1 = New System.Windows.Forms.RichTextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.angle2 = New System.Windows.Forms.RichTextBox()
        Me.AngelSetup = New System.Windows.Forms.RichTextBox()
        Me.inclination1 = New System.Windows.Forms.RichTextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.t_size = New System.Windows.Forms.RichTextBox()
        Me.t_area_threshold = New System.Windows.Forms.RichTextBox()
        Me.t_pixels_threshold = New System.Windows.Forms.RichTextBox()
        Me.t_exposure = New System.Windows.Forms.RichTextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.name2 = New System.Windows.Forms.TextBox()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.l_name = New System.Windows.Forms.Label()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(773, 134)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(110, 28)
        Me.ComboBox1.TabIndex = 1
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.RichTextBox2.Location = New System.Drawing.Point(9, 16)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(366, 177)
        Me.RichTextBox2.TabIndex = 0
        Me.RichTextBox2.Text = ""
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Button4.Location = New System.Drawing.Point(773, 31)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(110, 96)
        Me.Button4.TabIndex = 80
        Me.Button4.Text = "Close"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'SerialPort1
        '
        Me.SerialPort1.PortName = "COM6"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Red
        Me.Button3.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button3.Location = New System.Drawing.Point(12, 125)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(248, 77)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "firmware upload"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(770, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 613
        Me.Label1.Text = "Label1"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(681, 85)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(90, 42)
        Me.Button5.TabIndex = 645
        Me.Button5.Text = "Write VIASS"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 36)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(219, 20)
        Me.TextBox1.TabIndex = 653
        '
        'FileSystemWatcher1
        '
        Me.FileSystemWatcher1.EnableRaisingEvents = True
        Me.FileSystemWatcher1.SynchronizingObject = Me
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(238, 37)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(22, 20)
        Me.Button6.TabIndex = 654
        Me.Button6.Text = "..."
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 13)
        Me.Label6.TabIndex = 655
        Me.Label6.Text = "file"
        '
        'Timer3
        '
        Me.Timer3.Enabled = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(681, 31)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(90, 43)
        Me.Button10.TabIndex = 665
        Me.Button10.Text = "Read VIASS"
        Me.Button10.UseVisualStyleBackColor = True
        Me.Button10.Visible = False
        '
        'Timer4
        '
        Me.Timer4.Interval = 1000
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(10, 66)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(250, 53)
        Me.Button11.TabIndex = 666
        Me.Button11.Text = "Software delete"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Button11)
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.Button6)
        Me.GroupBox6.Controls.Add(Me.TextBox1)
        Me.GroupBox6.Controls.Add(Me.Button3)
        Me.GroupBox6.Location = New System.Drawing.Point(406, 308)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(266, 208)
        Me.GroupBox6.TabIndex = 678
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Software Update"
        Me.GroupBox6.Visible = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.RichTextBox2)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 308)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(388, 208)
        Me.GroupBox7.TabIndex = 679
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "info device"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.AccessibleName = ""
        Me.ProgressBar1.Enabled = False
        Me.ProgressBar1.Location = New System.Drawing.Point(73, 101)
        Me.ProgressBar1.Maximum = 24
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(112, 27)
        Me.ProgressBar1.TabIndex = 695
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Timer5
        '
        Me.Timer5.Interval = 1000
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.YellowGreen
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Button1.Location = New System.Drawing.Point(773, 179)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 40)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Connect"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(1006, 313)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(87, 49)
        Me.Button13.TabIndex = 688
        Me.Button13.Text = "read Bootloader"
        Me.Button13.UseVisualStyleBackColor = True
        Me.Button13.Visible = False
        '
        'Timer6
        '
        Me.Timer6.Interval = 1000
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(1007, 261)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(86, 46)
        Me.Button8.TabIndex = 696
        Me.Button8.Text = "read Firmware"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'RichTextBox3
        '
        Me.RichTextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.RichTextBox3.Location = New System.Drawing.Point(940, -1)
        Me.RichTextBox3.Name = "RichTextBox3"
        Me.RichTextBox3.Size = New System.Drawing.Size(300, 193)
        Me.RichTextBox3.TabIndex = 659
        Me.RichTextBox3.Text = ""
        Me.RichTextBox3.Visible = False
        '
        'Timer7
        '
        Me.Timer7.Interval = 1000
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.t_f)
        Me.GroupBox1.Controls.Add(Me.t_b)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.t_firmF)
        Me.GroupBox1.Controls.Add(Me.ProgressBar1)
        Me.GroupBox1.Controls.Add(Me.t_bootF)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.t_setup)
        Me.GroupBox1.Controls.Add(Me.t_offset)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.t_serial)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.t_firmware)
        Me.GroupBox1.Controls.Add(Me.t_bootloader)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(199, 150)
        Me.GroupBox1.TabIndex = 679
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "General Information"
        '
        't_f
        '
        Me.t_f.BackColor = System.Drawing.Color.White
        Me.t_f.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.t_f.Enabled = False
        Me.t_f.Location = New System.Drawing.Point(164, 50)
        Me.t_f.Name = "t_f"
        Me.t_f.Size = New System.Drawing.Size(19, 13)
        Me.t_f.TabIndex = 718
        '
        't_b
        '
        Me.t_b.BackColor = System.Drawing.Color.White
        Me.t_b.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.t_b.Enabled = False
        Me.t_b.Location = New System.Drawing.Point(164, 24)
        Me.t_b.Name = "t_b"
        Me.t_b.Size = New System.Drawing.Size(19, 13)
        Me.t_b.TabIndex = 717
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 108)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 13)
        Me.Label10.TabIndex = 716
        Me.Label10.Text = "search..."
        '
        't_firmF
        '
        Me.t_firmF.BackColor = System.Drawing.Color.White
        Me.t_firmF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.t_firmF.Enabled = False
        Me.t_firmF.Location = New System.Drawing.Point(133, 50)
        Me.t_firmF.Name = "t_firmF"
        Me.t_firmF.Size = New System.Drawing.Size(29, 13)
        Me.t_firmF.TabIndex = 713
        '
        't_bootF
        '
        Me.t_bootF.BackColor = System.Drawing.Color.White
        Me.t_bootF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.t_bootF.Enabled = False
        Me.t_bootF.Location = New System.Drawing.Point(133, 24)
        Me.t_bootF.Name = "t_bootF"
        Me.t_bootF.Size = New System.Drawing.Size(29, 13)
        Me.t_bootF.TabIndex = 712
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(205, 98)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 711
        Me.Label7.Text = "Setup"
        Me.Label7.Visible = False
        '
        't_setup
        '
        Me.t_setup.Enabled = False
        Me.t_setup.Location = New System.Drawing.Point(269, 95)
        Me.t_setup.Name = "t_setup"
        Me.t_setup.Size = New System.Drawing.Size(112, 20)
        Me.t_setup.TabIndex = 710
        Me.t_setup.Visible = False
        '
        't_offset
        '
        Me.t_offset.Enabled = False
        Me.t_offset.Location = New System.Drawing.Point(269, 69)
        Me.t_offset.Name = "t_offset"
        Me.t_offset.Size = New System.Drawing.Size(114, 20)
        Me.t_offset.TabIndex = 709
        Me.t_offset.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(204, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 708
        Me.Label5.Text = "Offset"
        Me.Label5.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 707
        Me.Label4.Text = "SerialNr."
        '
        't_serial
        '
        Me.t_serial.Enabled = False
        Me.t_serial.Location = New System.Drawing.Point(73, 75)
        Me.t_serial.Name = "t_serial"
        Me.t_serial.Size = New System.Drawing.Size(114, 20)
        Me.t_serial.TabIndex = 706
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 705
        Me.Label3.Text = "Firmware"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 704
        Me.Label2.Text = "Bootloader"
        '
        't_firmware
        '
        Me.t_firmware.BackColor = System.Drawing.Color.White
        Me.t_firmware.Enabled = False
        Me.t_firmware.Location = New System.Drawing.Point(73, 48)
        Me.t_firmware.Name = "t_firmware"
        Me.t_firmware.Size = New System.Drawing.Size(114, 20)
        Me.t_firmware.TabIndex = 703
        '
        't_bootloader
        '
        Me.t_bootloader.BackColor = System.Drawing.Color.White
        Me.t_bootloader.Enabled = False
        Me.t_bootloader.Location = New System.Drawing.Point(73, 22)
        Me.t_bootloader.Name = "t_bootloader"
        Me.t_bootloader.Size = New System.Drawing.Size(114, 20)
        Me.t_bootloader.TabIndex = 702
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(913, 356)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 43)
        Me.Button2.TabIndex = 698
        Me.Button2.Text = "write viass recurce"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Timer8
        '
        Me.Timer8.Interval = 1000
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Button7)
        Me.GroupBox4.Controls.Add(Me.m_x)
        Me.GroupBox4.Controls.Add(Me.m_y)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 168)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(199, 121)
        Me.GroupBox4.TabIndex = 699
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "offset"
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Yellow
        Me.Button7.Location = New System.Drawing.Point(25, 68)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(160, 42)
        Me.Button7.TabIndex = 626
        Me.Button7.Text = "   write mx | my"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'm_x
        '
        Me.m_x.BackColor = System.Drawing.Color.Yellow
        Me.m_x.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.m_x.Location = New System.Drawing.Point(51, 24)
        Me.m_x.Multiline = False
        Me.m_x.Name = "m_x"
        Me.m_x.Size = New System.Drawing.Size(32, 23)
        Me.m_x.TabIndex = 605
        Me.m_x.Text = ""
        '
        'm_y
        '
        Me.m_y.BackColor = System.Drawing.Color.Yellow
        Me.m_y.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.m_y.Location = New System.Drawing.Point(133, 24)
        Me.m_y.Multiline = False
        Me.m_y.Name = "m_y"
        Me.m_y.Size = New System.Drawing.Size(32, 23)
        Me.m_y.TabIndex = 606
        Me.m_y.Text = ""
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(33, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 13)
        Me.Label8.TabIndex = 608
        Me.Label8.Text = "mx"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(114, 31)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 13)
        Me.Label9.TabIndex = 609
        Me.Label9.Text = "my"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.c_beep)
        Me.GroupBox3.Controls.Add(Me.t_beep)
        Me.GroupBox3.Controls.Add(Me.Innerten2)
        Me.GroupBox3.Controls.Add(Me.Innerten1)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Innerten3)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Innerten4)
        Me.GroupBox3.Location = New System.Drawing.Point(217, 15)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(92, 274)
        Me.GroupBox3.TabIndex = 700
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "zone"
        '
        'c_beep
        '
        Me.c_beep.AutoSize = True
        Me.c_beep.Location = New System.Drawing.Point(6, 235)
        Me.c_beep.Name = "c_beep"
        Me.c_beep.Size = New System.Drawing.Size(83, 17)
        Me.c_beep.TabIndex = 52
        Me.c_beep.Text = "center beep"
        Me.c_beep.UseVisualStyleBackColor = True
        '
        't_beep
        '
        Me.t_beep.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.t_beep.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_beep.Location = New System.Drawing.Point(64, 245)
        Me.t_beep.Multiline = False
        Me.t_beep.Name = "t_beep"
        Me.t_beep.Size = New System.Drawing.Size(24, 23)
        Me.t_beep.TabIndex = 49
        Me.t_beep.Text = ""
        Me.t_beep.Visible = False
        '
        'Innerten2
        '
        Me.Innerten2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Innerten2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Innerten2.Location = New System.Drawing.Point(6, 83)
        Me.Innerten2.Multiline = False
        Me.Innerten2.Name = "Innerten2"
        Me.Innerten2.Size = New System.Drawing.Size(45, 23)
        Me.Innerten2.TabIndex = 5
        Me.Innerten2.Text = ""
        '
        'Innerten1
        '
        Me.Innerten1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Innerten1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Innerten1.Location = New System.Drawing.Point(6, 33)
        Me.Innerten1.Multiline = False
        Me.Innerten1.Name = "Innerten1"
        Me.Innerten1.Size = New System.Drawing.Size(45, 23)
        Me.Innerten1.TabIndex = 4
        Me.Innerten1.Text = ""
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(5, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 13)
        Me.Label11.TabIndex = 41
        Me.Label11.Text = "Zone 1 (0 - 100)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(5, 70)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(83, 13)
        Me.Label12.TabIndex = 45
        Me.Label12.Text = "Zone 2 (1 - 100)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(5, 123)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(83, 13)
        Me.Label13.TabIndex = 46
        Me.Label13.Text = "Zone 3 (1 - 100)"
        '
        'Innerten3
        '
        Me.Innerten3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Innerten3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Innerten3.Location = New System.Drawing.Point(6, 136)
        Me.Innerten3.Multiline = False
        Me.Innerten3.Name = "Innerten3"
        Me.Innerten3.Size = New System.Drawing.Size(45, 23)
        Me.Innerten3.TabIndex = 6
        Me.Innerten3.Text = ""
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(5, 170)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(83, 13)
        Me.Label14.TabIndex = 48
        Me.Label14.Text = "Zone 4 (1 - 100)"
        '
        'Innerten4
        '
        Me.Innerten4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Innerten4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Innerten4.Location = New System.Drawing.Point(6, 183)
        Me.Innerten4.Multiline = False
        Me.Innerten4.Name = "Innerten4"
        Me.Innerten4.Size = New System.Drawing.Size(45, 23)
        Me.Innerten4.TabIndex = 7
        Me.Innerten4.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CenterTone)
        Me.GroupBox2.Controls.Add(Me.TonStep)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.BasicTone)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.MICSensitive)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Location = New System.Drawing.Point(315, 15)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(85, 274)
        Me.GroupBox2.TabIndex = 701
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "sound"
        '
        'CenterTone
        '
        Me.CenterTone.BackColor = System.Drawing.Color.Lime
        Me.CenterTone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CenterTone.Location = New System.Drawing.Point(18, 85)
        Me.CenterTone.Multiline = False
        Me.CenterTone.Name = "CenterTone"
        Me.CenterTone.Size = New System.Drawing.Size(40, 23)
        Me.CenterTone.TabIndex = 635
        Me.CenterTone.Text = ""
        '
        'TonStep
        '
        Me.TonStep.BackColor = System.Drawing.Color.Lime
        Me.TonStep.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TonStep.Location = New System.Drawing.Point(18, 132)
        Me.TonStep.Multiline = False
        Me.TonStep.Name = "TonStep"
        Me.TonStep.Size = New System.Drawing.Size(40, 23)
        Me.TonStep.TabIndex = 661
        Me.TonStep.Text = ""
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(15, 120)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(51, 13)
        Me.Label24.TabIndex = 662
        Me.Label24.Text = "Ton Step"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(60, 45)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(15, 13)
        Me.Label20.TabIndex = 648
        Me.Label20.Text = "%"
        '
        'BasicTone
        '
        Me.BasicTone.BackColor = System.Drawing.Color.Lime
        Me.BasicTone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BasicTone.Location = New System.Drawing.Point(18, 35)
        Me.BasicTone.Multiline = False
        Me.BasicTone.Name = "BasicTone"
        Me.BasicTone.Size = New System.Drawing.Size(40, 23)
        Me.BasicTone.TabIndex = 633
        Me.BasicTone.Text = ""
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(60, 95)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(15, 13)
        Me.Label19.TabIndex = 647
        Me.Label19.Text = "%"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(15, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(57, 13)
        Me.Label15.TabIndex = 634
        Me.Label15.Text = "Basic tone"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(60, 194)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(15, 13)
        Me.Label18.TabIndex = 646
        Me.Label18.Text = "%"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(15, 69)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(62, 13)
        Me.Label16.TabIndex = 636
        Me.Label16.Text = "Center tone"
        '
        'MICSensitive
        '
        Me.MICSensitive.BackColor = System.Drawing.Color.Lime
        Me.MICSensitive.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MICSensitive.Location = New System.Drawing.Point(18, 182)
        Me.MICSensitive.Multiline = False
        Me.MICSensitive.Name = "MICSensitive"
        Me.MICSensitive.Size = New System.Drawing.Size(40, 23)
        Me.MICSensitive.TabIndex = 637
        Me.MICSensitive.Text = ""
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(15, 169)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(71, 13)
        Me.Label17.TabIndex = 638
        Me.Label17.Text = "Mic. sensitive"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.c_tilt)
        Me.GroupBox5.Controls.Add(Me.Label27)
        Me.GroupBox5.Controls.Add(Me.inclination2)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.tiltsensor)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.Button12)
        Me.GroupBox5.Controls.Add(Me.Button14)
        Me.GroupBox5.Controls.Add(Me.angle1)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.angle2)
        Me.GroupBox5.Controls.Add(Me.AngelSetup)
        Me.GroupBox5.Controls.Add(Me.inclination1)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Location = New System.Drawing.Point(406, 15)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(173, 274)
        Me.GroupBox5.TabIndex = 702
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "tilt sensor"
        '
        'c_tilt
        '
        Me.c_tilt.AutoSize = True
        Me.c_tilt.Location = New System.Drawing.Point(6, 190)
        Me.c_tilt.Name = "c_tilt"
        Me.c_tilt.Size = New System.Drawing.Size(70, 17)
        Me.c_tilt.TabIndex = 52
        Me.c_tilt.Text = "tilt sensor"
        Me.c_tilt.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(56, 144)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(114, 13)
        Me.Label27.TabIndex = 674
        Me.Label27.Text = "press F2 on the VIASS"
        Me.Label27.Visible = False
        '
        'inclination2
        '
        Me.inclination2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.inclination2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inclination2.Location = New System.Drawing.Point(6, 83)
        Me.inclination2.Multiline = False
        Me.inclination2.Name = "inclination2"
        Me.inclination2.Size = New System.Drawing.Size(44, 23)
        Me.inclination2.TabIndex = 640
        Me.inclination2.Text = ""
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(58, 69)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(42, 13)
        Me.Label26.TabIndex = 672
        Me.Label26.Text = "angle 2"
        '
        'tiltsensor
        '
        Me.tiltsensor.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tiltsensor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tiltsensor.Location = New System.Drawing.Point(72, 190)
        Me.tiltsensor.Multiline = False
        Me.tiltsensor.Name = "tiltsensor"
        Me.tiltsensor.Size = New System.Drawing.Size(28, 19)
        Me.tiltsensor.TabIndex = 669
        Me.tiltsensor.Text = ""
        Me.tiltsensor.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(58, 19)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(42, 13)
        Me.Label22.TabIndex = 671
        Me.Label22.Text = "angle 1"
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(109, 19)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(59, 43)
        Me.Button12.TabIndex = 667
        Me.Button12.Text = "SET angle 1"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(109, 69)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(59, 42)
        Me.Button14.TabIndex = 668
        Me.Button14.Text = "SET angle 2"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'angle1
        '
        Me.angle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.angle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.angle1.Location = New System.Drawing.Point(59, 35)
        Me.angle1.Multiline = False
        Me.angle1.Name = "angle1"
        Me.angle1.Size = New System.Drawing.Size(44, 23)
        Me.angle1.TabIndex = 659
        Me.angle1.Text = ""
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 120)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(64, 13)
        Me.Label25.TabIndex = 644
        Me.Label25.Text = "online angle"
        Me.Label25.Visible = False
        '
        'angle2
        '
        Me.angle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.angle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.angle2.Location = New System.Drawing.Point(59, 85)
        Me.angle2.Multiline = False
        Me.angle2.Name = "angle2"
        Me.angle2.Size = New System.Drawing.Size(44, 23)
        Me.angle2.TabIndex = 660
        Me.angle2.Text = ""
        '
        'AngelSetup
        '
        Me.AngelSetup.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.AngelSetup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AngelSetup.Location = New System.Drawing.Point(6, 136)
        Me.AngelSetup.Multiline = False
        Me.AngelSetup.Name = "AngelSetup"
        Me.AngelSetup.Size = New System.Drawing.Size(44, 19)
        Me.AngelSetup.TabIndex = 643
        Me.AngelSetup.Text = ""
        Me.AngelSetup.Visible = False
        '
        'inclination1
        '
        Me.inclination1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.inclination1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inclination1.Location = New System.Drawing.Point(6, 33)
        Me.inclination1.Multiline = False
        Me.inclination1.Name = "inclination1"
        Me.inclination1.Size = New System.Drawing.Size(44, 23)
        Me.inclination1.TabIndex = 639
        Me.inclination1.Text = ""
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 69)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(27, 13)
        Me.Label28.TabIndex = 642
        Me.Label28.Text = "tol.2"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 19)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(27, 13)
        Me.Label29.TabIndex = 641
        Me.Label29.Text = "tol.1"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label33)
        Me.GroupBox9.Controls.Add(Me.Label32)
        Me.GroupBox9.Controls.Add(Me.Label31)
        Me.GroupBox9.Controls.Add(Me.t_size)
        Me.GroupBox9.Controls.Add(Me.t_area_threshold)
        Me.GroupBox9.Controls.Add(Me.t_pixels_threshold)
        Me.GroupBox9.Controls.Add(Me.t_exposure)
        Me.GroupBox9.Controls.Add(Me.Label30)
        Me.GroupBox9.Location = New System.Drawing.Point(585, 15)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(90, 274)
        Me.GroupBox9.TabIndex = 703
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "CAM"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(8, 120)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(77, 13)
        Me.Label33.TabIndex = 670
        Me.Label33.Text = "area_threshold"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(8, 170)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(25, 13)
        Me.Label32.TabIndex = 669
        Me.Label32.Text = "size"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(5, 74)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(82, 13)
        Me.Label31.TabIndex = 668
        Me.Label31.Text = "pixels_threshold"
        '
        't_size
        '
        Me.t_size.BackColor = System.Drawing.Color.Khaki
        Me.t_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_size.Location = New System.Drawing.Point(8, 187)
        Me.t_size.Multiline = False
        Me.t_size.Name = "t_size"
        Me.t_size.Size = New System.Drawing.Size(47, 19)
        Me.t_size.TabIndex = 667
        Me.t_size.Text = ""
        '
        't_area_threshold
        '
        Me.t_area_threshold.BackColor = System.Drawing.Color.Khaki
        Me.t_area_threshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_area_threshold.Location = New System.Drawing.Point(6, 138)
        Me.t_area_threshold.Multiline = False
        Me.t_area_threshold.Name = "t_area_threshold"
        Me.t_area_threshold.Size = New System.Drawing.Size(49, 19)
        Me.t_area_threshold.TabIndex = 666
        Me.t_area_threshold.Text = ""
        '
        't_pixels_threshold
        '
        Me.t_pixels_threshold.BackColor = System.Drawing.Color.Khaki
        Me.t_pixels_threshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_pixels_threshold.Location = New System.Drawing.Point(6, 90)
        Me.t_pixels_threshold.Multiline = False
        Me.t_pixels_threshold.Name = "t_pixels_threshold"
        Me.t_pixels_threshold.Size = New System.Drawing.Size(49, 19)
        Me.t_pixels_threshold.TabIndex = 665
        Me.t_pixels_threshold.Text = ""
        '
        't_exposure
        '
        Me.t_exposure.BackColor = System.Drawing.Color.Khaki
        Me.t_exposure.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_exposure.Location = New System.Drawing.Point(8, 40)
        Me.t_exposure.Multiline = False
        Me.t_exposure.Name = "t_exposure"
        Me.t_exposure.Size = New System.Drawing.Size(47, 19)
        Me.t_exposure.TabIndex = 663
        Me.t_exposure.Text = ""
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(8, 29)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(76, 13)
        Me.Label30.TabIndex = 664
        Me.Label30.Text = "CAM exposure"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.name2)
        Me.GroupBox8.Controls.Add(Me.Button16)
        Me.GroupBox8.Controls.Add(Me.l_name)
        Me.GroupBox8.Controls.Add(Me.Button17)
        Me.GroupBox8.Location = New System.Drawing.Point(681, 308)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(202, 208)
        Me.GroupBox8.TabIndex = 704
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "save/load setup"
        Me.GroupBox8.Visible = False
        '
        'name2
        '
        Me.name2.Location = New System.Drawing.Point(6, 37)
        Me.name2.Name = "name2"
        Me.name2.Size = New System.Drawing.Size(107, 20)
        Me.name2.TabIndex = 681
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(5, 107)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(181, 95)
        Me.Button16.TabIndex = 683
        Me.Button16.Text = "Load"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'l_name
        '
        Me.l_name.AutoSize = True
        Me.l_name.Location = New System.Drawing.Point(3, 21)
        Me.l_name.Name = "l_name"
        Me.l_name.Size = New System.Drawing.Size(65, 13)
        Me.l_name.TabIndex = 682
        Me.l_name.Text = "Profile name"
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(119, 37)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(67, 64)
        Me.Button17.TabIndex = 680
        Me.Button17.Text = "Save"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(944, 262)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(44, 44)
        Me.Button18.TabIndex = 705
        Me.Button18.Text = "sm"
        Me.Button18.UseVisualStyleBackColor = True
        Me.Button18.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(892, 525)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.RichTextBox3)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button10)
        Me.Name = "Form1"
        Me.ShowIcon = False
        Me.Text = "VIASS Pro²   Setup Software V3.1"
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer

    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents FileSystemWatcher1 As System.IO.FileSystemWatcher
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Timer6 As System.Windows.Forms.Timer
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents RichTextBox3 As System.Windows.Forms.RichTextBox
    Friend WithEvents Timer7 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents t_firmF As System.Windows.Forms.TextBox
    Friend WithEvents t_bootF As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents t_setup As System.Windows.Forms.TextBox
    Friend WithEvents t_offset As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents t_serial As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents t_firmware As System.Windows.Forms.TextBox
    Friend WithEvents t_bootloader As System.Windows.Forms.TextBox
    Friend WithEvents t_f As System.Windows.Forms.TextBox
    Friend WithEvents t_b As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Timer8 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents name2 As System.Windows.Forms.TextBox
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents l_name As System.Windows.Forms.Label
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents t_exposure As System.Windows.Forms.RichTextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents inclination2 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents tiltsensor As System.Windows.Forms.RichTextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents angle1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents angle2 As System.Windows.Forms.RichTextBox
    Friend WithEvents AngelSetup As System.Windows.Forms.RichTextBox
    Friend WithEvents inclination1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CenterTone As System.Windows.Forms.RichTextBox
    Friend WithEvents TonStep As System.Windows.Forms.RichTextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents BasicTone As System.Windows.Forms.RichTextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents MICSensitive As System.Windows.Forms.RichTextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Innerten2 As System.Windows.Forms.RichTextBox
    Friend WithEvents Innerten1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Innerten3 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Innerten4 As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents m_x As System.Windows.Forms.RichTextBox
    Friend WithEvents m_y As System.Windows.Forms.RichTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents t_size As System.Windows.Forms.RichTextBox
    Friend WithEvents t_area_threshold As System.Windows.Forms.RichTextBox
    Friend WithEvents t_pixels_threshold As System.Windows.Forms.RichTextBox
    Friend WithEvents t_beep As System.Windows.Forms.RichTextBox
    Friend WithEvents c_tilt As System.Windows.Forms.CheckBox
    Friend WithEvents c_beep As System.Windows.Forms.CheckBox
    Friend WithEvents Button18 As System.Windows.Forms.Button

End Class
