Partial Class Form1
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.SerialPort1 = New Stubs.MonoSerialPort(Me.components)
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Result = New System.Windows.Forms.Label()
        Me.shootingnr = New System.Windows.Forms.Label()
        Me.Resultlist = New System.Windows.Forms.RichTextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.ausschalter = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.leer = New System.Windows.Forms.TextBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.showl = New System.Windows.Forms.Timer(Me.components)
        Me.LG_check = New System.Windows.Forms.CheckBox()
        Me.RichTextBox2a = New System.Windows.Forms.RichTextBox()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.RX_data = New System.Windows.Forms.Timer(Me.components)
        Me.TB_P7 = New System.Windows.Forms.TextBox()
        Me.TB_P5 = New System.Windows.Forms.TextBox()
        Me.TB_P4 = New System.Windows.Forms.TextBox()
        Me.TB_P3 = New System.Windows.Forms.TextBox()
        Me.TB_P2 = New System.Windows.Forms.TextBox()
        Me.TB_P1 = New System.Windows.Forms.TextBox()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.B_Serie1 = New System.Windows.Forms.Button()
        Me.B_Serie2 = New System.Windows.Forms.Button()
        Me.B_Serie3 = New System.Windows.Forms.Button()
        Me.B_Serie4 = New System.Windows.Forms.Button()
        Me.B_Serie5 = New System.Windows.Forms.Button()
        Me.B_Serie6 = New System.Windows.Forms.Button()
        Me.B_Serie_all = New System.Windows.Forms.Button()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.MELRATRA_Version = New System.Windows.Forms.Label()
        Me.VIASS_Version = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TB_P6 = New System.Windows.Forms.TextBox()
        Me.Logbox1 = New System.Windows.Forms.RichTextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Timer10 = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SerialPort1
        '
        Me.SerialPort1.PortName = "COM6"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(131, 6)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(154, 54)
        Me.Button3.TabIndex = 601
        Me.Button3.Text = "connect"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(12, 32)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(109, 28)
        Me.ComboBox1.TabIndex = 1
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 607
        Me.Label2.Text = "Label2"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(1110, 6)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(112, 40)
        Me.Button4.TabIndex = 608
        Me.Button4.Text = "F1 - Tracking"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Result
        '
        Me.Result.AutoSize = True
        Me.Result.Font = New System.Drawing.Font("Microsoft Sans Serif", 72.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Result.Location = New System.Drawing.Point(884, 58)
        Me.Result.Name = "Result"
        Me.Result.Size = New System.Drawing.Size(235, 108)
        Me.Result.TabIndex = 609
        Me.Result.Text = "10.9"
        Me.Result.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'shootingnr
        '
        Me.shootingnr.AutoSize = True
        Me.shootingnr.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shootingnr.Location = New System.Drawing.Point(1045, 16)
        Me.shootingnr.Name = "shootingnr"
        Me.shootingnr.Size = New System.Drawing.Size(40, 42)
        Me.shootingnr.TabIndex = 610
        Me.shootingnr.Text = "1"
        Me.shootingnr.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Resultlist
        '
        Me.Resultlist.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.Resultlist.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Resultlist.Location = New System.Drawing.Point(917, 169)
        Me.Resultlist.Name = "Resultlist"
        Me.Resultlist.Size = New System.Drawing.Size(180, 374)
        Me.Resultlist.TabIndex = 611
        Me.Resultlist.Text = ""
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(1110, 185)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(112, 40)
        Me.Button6.TabIndex = 613
        Me.Button6.Text = "F5 - Clear all"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(872, 555)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 24)
        Me.Label3.TabIndex = 614
        Me.Label3.Text = "Serie"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(872, 579)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(220, 73)
        Me.Label4.TabIndex = 615
        Me.Label4.Text = "Result"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(1110, 323)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(112, 40)
        Me.Button7.TabIndex = 616
        Me.Button7.Text = "F8 - Show the last"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'ausschalter
        '
        Me.ausschalter.Enabled = True
        Me.ausschalter.Interval = 300000
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 5000
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(677, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 13)
        Me.Label5.TabIndex = 618
        Me.Label5.Text = "Demo Version 5 min"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(1110, 369)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(112, 40)
        Me.Button9.TabIndex = 619
        Me.Button9.Text = "F9 - config"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(1110, 50)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(112, 40)
        Me.Button10.TabIndex = 620
        Me.Button10.Text = "F2 - Last shoot"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(1110, 93)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(112, 40)
        Me.Button11.TabIndex = 621
        Me.Button11.Text = "F3 - Serie"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(1110, 139)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(112, 40)
        Me.Button12.TabIndex = 622
        Me.Button12.Text = "F4 - Total score"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(740, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 623
        Me.Label6.Text = "  "
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label6.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(740, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 13)
        Me.Label7.TabIndex = 624
        Me.Label7.Text = "  "
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label7.Visible = False
        '
        'leer
        '
        Me.leer.Location = New System.Drawing.Point(-2000, 22)
        Me.leer.Multiline = True
        Me.leer.Name = "leer"
        Me.leer.Size = New System.Drawing.Size(50, 19)
        Me.leer.TabIndex = 625
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(1110, 639)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(112, 40)
        Me.Button8.TabIndex = 626
        Me.Button8.Text = "calibration"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(1110, 447)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(112, 40)
        Me.Button14.TabIndex = 630
        Me.Button14.Text = "F10 - print"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(1110, 493)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(112, 40)
        Me.Button13.TabIndex = 631
        Me.Button13.Text = "F11 - print screen"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'LG_check
        '
        Me.LG_check.AutoSize = True
        Me.LG_check.Location = New System.Drawing.Point(1110, 539)
        Me.LG_check.Name = "LG_check"
        Me.LG_check.Size = New System.Drawing.Size(81, 17)
        Me.LG_check.TabIndex = 633
        Me.LG_check.Text = "LP Scheibe"
        Me.LG_check.UseVisualStyleBackColor = True
        Me.LG_check.Visible = False
        '
        'RichTextBox2a
        '
        Me.RichTextBox2a.Location = New System.Drawing.Point(12, 458)
        Me.RichTextBox2a.Name = "RichTextBox2a"
        Me.RichTextBox2a.Size = New System.Drawing.Size(100, 85)
        Me.RichTextBox2a.TabIndex = 639
        Me.RichTextBox2a.Text = ""
        Me.RichTextBox2a.Visible = False
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(1110, 589)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(112, 40)
        Me.Button15.TabIndex = 647
        Me.Button15.Text = "F12 - Target"
        Me.Button15.UseVisualStyleBackColor = True
        Me.Button15.Visible = False
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.Blue
        Me.Button17.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button17.Location = New System.Drawing.Point(1110, 712)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(112, 70)
        Me.Button17.TabIndex = 649
        Me.Button17.Text = "F12 delete &last shoot"
        Me.Button17.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(873, 736)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(21, 13)
        Me.Label10.TabIndex = 650
        Me.Label10.Text = "del"
        '
        'RX_data
        '
        Me.RX_data.Interval = 1
        '
        'TB_P7
        '
        Me.TB_P7.Location = New System.Drawing.Point(505, 430)
        Me.TB_P7.Name = "TB_P7"
        Me.TB_P7.Size = New System.Drawing.Size(24, 20)
        Me.TB_P7.TabIndex = 659
        Me.TB_P7.Visible = False
        '
        'TB_P5
        '
        Me.TB_P5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P5.Location = New System.Drawing.Point(436, 421)
        Me.TB_P5.Name = "TB_P5"
        Me.TB_P5.Size = New System.Drawing.Size(32, 31)
        Me.TB_P5.TabIndex = 657
        Me.TB_P5.Visible = False
        '
        'TB_P4
        '
        Me.TB_P4.Location = New System.Drawing.Point(330, 432)
        Me.TB_P4.Name = "TB_P4"
        Me.TB_P4.Size = New System.Drawing.Size(100, 20)
        Me.TB_P4.TabIndex = 656
        Me.TB_P4.Visible = False
        '
        'TB_P3
        '
        Me.TB_P3.Location = New System.Drawing.Point(224, 432)
        Me.TB_P3.Name = "TB_P3"
        Me.TB_P3.Size = New System.Drawing.Size(100, 20)
        Me.TB_P3.TabIndex = 655
        Me.TB_P3.Visible = False
        '
        'TB_P2
        '
        Me.TB_P2.Location = New System.Drawing.Point(118, 432)
        Me.TB_P2.Name = "TB_P2"
        Me.TB_P2.Size = New System.Drawing.Size(100, 20)
        Me.TB_P2.TabIndex = 654
        Me.TB_P2.Visible = False
        '
        'TB_P1
        '
        Me.TB_P1.Location = New System.Drawing.Point(12, 432)
        Me.TB_P1.Name = "TB_P1"
        Me.TB_P1.Size = New System.Drawing.Size(100, 20)
        Me.TB_P1.TabIndex = 653
        Me.TB_P1.Visible = False
        '
        'Button19
        '
        Me.Button19.Font = New System.Drawing.Font("Arial Narrow", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.Location = New System.Drawing.Point(750, 73)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(53, 38)
        Me.Button19.TabIndex = 661
        Me.Button19.Text = "+"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Font = New System.Drawing.Font("Arial Narrow", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.Location = New System.Drawing.Point(750, 118)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(53, 36)
        Me.Button20.TabIndex = 662
        Me.Button20.Text = "-"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial Black", 24.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(592, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(198, 45)
        Me.Label1.TabIndex = 664
        Me.Label1.Text = "MELRATRA Pro"
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(291, 6)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(154, 54)
        Me.Button22.TabIndex = 665
        Me.Button22.Text = "Close"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'B_Serie1
        '
        Me.B_Serie1.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Serie1.Location = New System.Drawing.Point(12, 706)
        Me.B_Serie1.Name = "B_Serie1"
        Me.B_Serie1.Size = New System.Drawing.Size(120, 70)
        Me.B_Serie1.TabIndex = 666
        Me.B_Serie1.Text = "Serie &1"
        Me.B_Serie1.UseVisualStyleBackColor = True
        '
        'B_Serie2
        '
        Me.B_Serie2.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Serie2.Location = New System.Drawing.Point(138, 707)
        Me.B_Serie2.Name = "B_Serie2"
        Me.B_Serie2.Size = New System.Drawing.Size(120, 70)
        Me.B_Serie2.TabIndex = 667
        Me.B_Serie2.Text = "Serie &2"
        Me.B_Serie2.UseVisualStyleBackColor = True
        '
        'B_Serie3
        '
        Me.B_Serie3.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Serie3.Location = New System.Drawing.Point(264, 707)
        Me.B_Serie3.Name = "B_Serie3"
        Me.B_Serie3.Size = New System.Drawing.Size(120, 70)
        Me.B_Serie3.TabIndex = 668
        Me.B_Serie3.Text = "Serie &3"
        Me.B_Serie3.UseVisualStyleBackColor = True
        '
        'B_Serie4
        '
        Me.B_Serie4.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Serie4.Location = New System.Drawing.Point(390, 711)
        Me.B_Serie4.Name = "B_Serie4"
        Me.B_Serie4.Size = New System.Drawing.Size(120, 70)
        Me.B_Serie4.TabIndex = 669
        Me.B_Serie4.Text = "Serie &4"
        Me.B_Serie4.UseVisualStyleBackColor = True
        '
        'B_Serie5
        '
        Me.B_Serie5.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Serie5.Location = New System.Drawing.Point(522, 711)
        Me.B_Serie5.Name = "B_Serie5"
        Me.B_Serie5.Size = New System.Drawing.Size(120, 70)
        Me.B_Serie5.TabIndex = 670
        Me.B_Serie5.Text = "Serie &5"
        Me.B_Serie5.UseVisualStyleBackColor = True
        '
        'B_Serie6
        '
        Me.B_Serie6.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Serie6.Location = New System.Drawing.Point(648, 711)
        Me.B_Serie6.Name = "B_Serie6"
        Me.B_Serie6.Size = New System.Drawing.Size(120, 70)
        Me.B_Serie6.TabIndex = 671
        Me.B_Serie6.Text = "Serie &6"
        Me.B_Serie6.UseVisualStyleBackColor = True
        '
        'B_Serie_all
        '
        Me.B_Serie_all.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Serie_all.Location = New System.Drawing.Point(774, 711)
        Me.B_Serie_all.Name = "B_Serie_all"
        Me.B_Serie_all.Size = New System.Drawing.Size(120, 70)
        Me.B_Serie_all.TabIndex = 672
        Me.B_Serie_all.Text = "&All"
        Me.B_Serie_all.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(515, 7)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(45, 20)
        Me.TextBox3.TabIndex = 679
        Me.TextBox3.Visible = False
        '
        'MELRATRA_Version
        '
        Me.MELRATRA_Version.AutoSize = True
        Me.MELRATRA_Version.Location = New System.Drawing.Point(493, 46)
        Me.MELRATRA_Version.Name = "MELRATRA_Version"
        Me.MELRATRA_Version.Size = New System.Drawing.Size(79, 13)
        Me.MELRATRA_Version.TabIndex = 682
        Me.MELRATRA_Version.Text = "MELRATRA_Version"
        '
        'VIASS_Version
        '
        Me.VIASS_Version.AutoSize = True
        Me.VIASS_Version.Location = New System.Drawing.Point(600, 46)
        Me.VIASS_Version.Name = "VIASS_Version"
        Me.VIASS_Version.Size = New System.Drawing.Size(20, 13)
        Me.VIASS_Version.TabIndex = 688
        Me.VIASS_Version.Text = "V2"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(451, 46)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 13)
        Me.Label12.TabIndex = 683
        Me.Label12.Text = "Version:"
        '
        'TB_P6
        '
        Me.TB_P6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P6.Location = New System.Drawing.Point(474, 421)
        Me.TB_P6.Name = "TB_P6"
        Me.TB_P6.Size = New System.Drawing.Size(25, 31)
        Me.TB_P6.TabIndex = 658
        Me.TB_P6.Visible = False
        '
        'Logbox1
        '
        Me.Logbox1.Location = New System.Drawing.Point(7, 118)
        Me.Logbox1.Name = "Logbox1"
        Me.Logbox1.Size = New System.Drawing.Size(105, 308)
        Me.Logbox1.TabIndex = 635
        Me.Logbox1.Text = ""
        Me.Logbox1.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(464, 7)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(45, 20)
        Me.TextBox2.TabIndex = 678
        Me.TextBox2.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(1110, 232)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 40)
        Me.Button1.TabIndex = 684
        Me.Button1.Text = "F6 - Zoom +"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(1110, 278)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(112, 40)
        Me.Button2.TabIndex = 685
        Me.Button2.Text = "F7 - Zoom -"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(809, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 73)
        Me.Label8.TabIndex = 628
        Me.Label8.Text = "o"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"5 shoot", "10 shoot"})
        Me.ComboBox2.Location = New System.Drawing.Point(1110, 562)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(110, 21)
        Me.ComboBox2.TabIndex = 686
        Me.ComboBox2.Text = "5 shoot"
        '
        'Timer10
        '
        Me.Timer10.Interval = 1000
        '
        'PictureBox2
        '
        Me.PictureBox2.Enabled = False
        Me.PictureBox2.Image = My.Resources.Resources.version38
        Me.PictureBox2.Location = New System.Drawing.Point(1325, 278)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(250, 250)
        Me.PictureBox2.TabIndex = 687
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox1.Location = New System.Drawing.Point(-47, 66)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(850, 300)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(1371, 799)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.MELRATRA_Version)
        Me.Controls.Add(Me.VIASS_Version)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.B_Serie_all)
        Me.Controls.Add(Me.B_Serie6)
        Me.Controls.Add(Me.B_Serie5)
        Me.Controls.Add(Me.B_Serie4)
        Me.Controls.Add(Me.B_Serie3)
        Me.Controls.Add(Me.B_Serie2)
        Me.Controls.Add(Me.B_Serie1)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.TB_P7)
        Me.Controls.Add(Me.TB_P6)
        Me.Controls.Add(Me.TB_P5)
        Me.Controls.Add(Me.TB_P4)
        Me.Controls.Add(Me.TB_P3)
        Me.Controls.Add(Me.TB_P2)
        Me.Controls.Add(Me.TB_P1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.RichTextBox2a)
        Me.Controls.Add(Me.Logbox1)
        Me.Controls.Add(Me.LG_check)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.leer)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Resultlist)
        Me.Controls.Add(Me.shootingnr)
        Me.Controls.Add(Me.Result)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "MELRATRA Shootingmaster"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
