Namespace LedMeter
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container

        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.grbSpectr = New System.Windows.Forms.GroupBox
        Me.grbLevel_R = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.RightLed1 = New InstrumentationLib.Led
        Me.RightLed2 = New InstrumentationLib.Led
        Me.RightLed8 = New InstrumentationLib.Led
        Me.RightLed3 = New InstrumentationLib.Led
        Me.RightLed4 = New InstrumentationLib.Led
        Me.RightLed7 = New InstrumentationLib.Led
        Me.RightLed5 = New InstrumentationLib.Led
        Me.RightLed6 = New InstrumentationLib.Led
        Me.grbLevel_L = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.LeftLed8 = New InstrumentationLib.Led
        Me.LeftLed4 = New InstrumentationLib.Led
        Me.LeftLed7 = New InstrumentationLib.Led
        Me.LeftLed3 = New InstrumentationLib.Led
        Me.LeftLed6 = New InstrumentationLib.Led
        Me.LeftLed2 = New InstrumentationLib.Led
        Me.LeftLed1 = New InstrumentationLib.Led
        Me.LeftLed5 = New InstrumentationLib.Led
        Me.Label1 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbSoundcard = New System.Windows.Forms.ComboBox
        Me.TimerTest = New System.Windows.Forms.Timer(Me._components)
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me._components)
        Me.ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.effect_up = New System.Windows.Forms.ToolStripMenuItem
        Me.effect_dn = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.Exits = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.trbLevel = New System.Windows.Forms.TrackBar
        Me.trbSpeed_scan = New System.Windows.Forms.TrackBar
        Me.Label15 = New System.Windows.Forms.Label
        Me.cbAutostart = New InstrumentationLib._CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chbManual = New InstrumentationLib._CheckBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.chbPause = New InstrumentationLib._CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chbTime = New InstrumentationLib._CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.NumericSeconds = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.dgEffectos = New System.Windows.Forms.DataGridView
        Me.dataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.grbSpectr.SuspendLayout()
        Me.grbLevel_R.SuspendLayout()
        Me.grbLevel_L.SuspendLayout()
        Me.ContextMenuStrip.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.trbLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbSpeed_scan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumericSeconds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgEffectos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grbSpectr
        '
        Me.grbSpectr.Controls.Add(Me.grbLevel_R)
        Me.grbSpectr.Controls.Add(Me.grbLevel_L)
        Me.grbSpectr.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.grbSpectr.ForeColor = System.Drawing.Color.LightGray
        Me.grbSpectr.Location = New System.Drawing.Point(11, 5)
        Me.grbSpectr.Name = "grbSpectr"
        Me.grbSpectr.Size = New System.Drawing.Size(356, 100)
        Me.grbSpectr.TabIndex = 9
        Me.grbSpectr.TabStop = False
        Me.grbSpectr.Text = "LEVEL VU"
        '
        'grbLevel_R
        '
        Me.grbLevel_R.Controls.Add(Me.Label14)
        Me.grbLevel_R.Controls.Add(Me.Label12)
        Me.grbLevel_R.Controls.Add(Me.RightLed1)
        Me.grbLevel_R.Controls.Add(Me.RightLed2)
        Me.grbLevel_R.Controls.Add(Me.RightLed8)
        Me.grbLevel_R.Controls.Add(Me.RightLed3)
        Me.grbLevel_R.Controls.Add(Me.RightLed4)
        Me.grbLevel_R.Controls.Add(Me.RightLed7)
        Me.grbLevel_R.Controls.Add(Me.RightLed5)
        Me.grbLevel_R.Controls.Add(Me.RightLed6)
        Me.grbLevel_R.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.grbLevel_R.ForeColor = System.Drawing.Color.DarkGray
        Me.grbLevel_R.Location = New System.Drawing.Point(181, 19)
        Me.grbLevel_R.Name = "grbLevel_R"
        Me.grbLevel_R.Size = New System.Drawing.Size(169, 75)
        Me.grbLevel_R.TabIndex = 42
        Me.grbLevel_R.TabStop = False
        Me.grbLevel_R.Text = " R"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Black
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(130, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 13)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "- 6 db"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Black
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(3, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 13)
        Me.Label12.TabIndex = 35
        Me.Label12.Text = "-30 db"
        '
        'RightLed1
        '
        Me.RightLed1.AlignGradient = InstrumentationLib.Led.myAlignGradient.Horizontal
        Me.RightLed1.Border1Color1 = System.Drawing.Color.Gray
        Me.RightLed1.Border1Color2 = System.Drawing.Color.Black
        Me.RightLed1.Border2Color1 = System.Drawing.Color.Black
        Me.RightLed1.Border2Color2 = System.Drawing.Color.Gray
        Me.RightLed1.Bright = CType(255, Byte)
        Me.RightLed1.Color1 = System.Drawing.Color.Lime
        Me.RightLed1.Color2 = System.Drawing.Color.White
        Me.RightLed1.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
        Me.RightLed1.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightLed1.ForeColor = System.Drawing.Color.Gainsboro
        Me.RightLed1.GammaCorrection = True
        Me.RightLed1.Location = New System.Drawing.Point(8, 42)
        Me.RightLed1.myBorderStyle = InstrumentationLib.Led.myEnumBorderStyle._3D
        Me.RightLed1.Name = "R1"
        Me.RightLed1.Password = ""
        Me.RightLed1.Size = New System.Drawing.Size(20, 20)
        Me.RightLed1.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.RightLed1.TabIndex = 35
        Me.RightLed1.TabStop = False
        Me.RightLed1.WidthBorder1 = 0
        Me.RightLed1.WidthBorder2 = 1
        '
        'RightLed2
        '
        Me.RightLed2.AlignGradient = InstrumentationLib.Led.myAlignGradient.Horizontal
        Me.RightLed2.Border1Color1 = System.Drawing.Color.Gray
        Me.RightLed2.Border1Color2 = System.Drawing.Color.Black
        Me.RightLed2.Border2Color1 = System.Drawing.Color.Black
        Me.RightLed2.Border2Color2 = System.Drawing.Color.Gray
        Me.RightLed2.Bright = CType(255, Byte)
        Me.RightLed2.Color1 = System.Drawing.Color.Lime
        Me.RightLed2.Color2 = System.Drawing.Color.White
        Me.RightLed2.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
        Me.RightLed2.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightLed2.ForeColor = System.Drawing.Color.Gainsboro
        Me.RightLed2.GammaCorrection = True
        Me.RightLed2.Location = New System.Drawing.Point(25, 30)
        Me.RightLed2.myBorderStyle = InstrumentationLib.Led.myEnumBorderStyle._3D
        Me.RightLed2.Name = "R2"
        Me.RightLed2.Password = ""
        Me.RightLed2.Size = New System.Drawing.Size(20, 20)
        Me.RightLed2.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.RightLed2.TabIndex = 36
        Me.RightLed2.TabStop = False
        Me.RightLed2.WidthBorder1 = 0
        Me.RightLed2.WidthBorder2 = 1
        '
        'RightLed8
        '
        Me.RightLed8.AlignGradient = InstrumentationLib.Led.myAlignGradient.Horizontal
        Me.RightLed8.Border1Color1 = System.Drawing.Color.Gray
        Me.RightLed8.Border1Color2 = System.Drawing.Color.Black
        Me.RightLed8.Border2Color1 = System.Drawing.Color.Black
        Me.RightLed8.Border2Color2 = System.Drawing.Color.Gray
        Me.RightLed8.Bright = CType(255, Byte)
        Me.RightLed8.Color1 = System.Drawing.Color.Red
        Me.RightLed8.Color2 = System.Drawing.Color.White
        Me.RightLed8.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
        Me.RightLed8.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightLed8.ForeColor = System.Drawing.Color.Gainsboro
        Me.RightLed8.GammaCorrection = True
        Me.RightLed8.Location = New System.Drawing.Point(140, 42)
        Me.RightLed8.myBorderStyle = InstrumentationLib.Led.myEnumBorderStyle._3D
        Me.RightLed8.Name = "R8"
        Me.RightLed8.Password = ""
        Me.RightLed8.Size = New System.Drawing.Size(20, 20)
        Me.RightLed8.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.RightLed8.TabIndex = 42
        Me.RightLed8.TabStop = False
        Me.RightLed8.WidthBorder1 = 0
        Me.RightLed8.WidthBorder2 = 1
        '
        'RightLed3
        '
        Me.RightLed3.AlignGradient = InstrumentationLib.Led.myAlignGradient.Horizontal
        Me.RightLed3.Border1Color1 = System.Drawing.Color.Gray
        Me.RightLed3.Border1Color2 = System.Drawing.Color.Black
        Me.RightLed3.Border2Color1 = System.Drawing.Color.Black
        Me.RightLed3.Border2Color2 = System.Drawing.Color.Gray
        Me.RightLed3.Bright = CType(255, Byte)
        Me.RightLed3.Color1 = System.Drawing.Color.Lime
        Me.RightLed3.Color2 = System.Drawing.Color.White
        Me.RightLed3.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
        Me.RightLed3.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightLed3.ForeColor = System.Drawing.Color.Gainsboro
        Me.RightLed3.GammaCorrection = True
        Me.RightLed3.Location = New System.Drawing.Point(44, 22)
        Me.RightLed3.myBorderStyle = InstrumentationLib.Led.myEnumBorderStyle._3D
        Me.RightLed3.Name = "R3"
        Me.RightLed3.Password = ""
        Me.RightLed3.Size = New System.Drawing.Size(20, 20)
        Me.RightLed3.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.RightLed3.TabIndex = 37
        Me.RightLed3.TabStop = False
        Me.RightLed3.WidthBorder1 = 0
        Me.RightLed3.WidthBorder2 = 1
        '
        'RightLed4
        '
        Me.RightLed4.AlignGradient = InstrumentationLib.Led.myAlignGradient.Horizontal
        Me.RightLed4.Border1Color1 = System.Drawing.Color.Gray
        Me.RightLed4.Border1Color2 = System.Drawing.Color.Black
        Me.RightLed4.Border2Color1 = System.Drawing.Color.Black
        Me.RightLed4.Border2Color2 = System.Drawing.Color.Gray
        Me.RightLed4.Bright = CType(255, Byte)
        Me.RightLed4.Color1 = System.Drawing.Color.Lime
        Me.RightLed4.Color2 = System.Drawing.Color.White
        Me.RightLed4.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
        Me.RightLed4.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightLed4.ForeColor = System.Drawing.Color.Gainsboro
        Me.RightLed4.GammaCorrection = True
        Me.RightLed4.Location = New System.Drawing.Point(64, 18)
        Me.RightLed4.myBorderStyle = InstrumentationLib.Led.myEnumBorderStyle._3D
        Me.RightLed4.Name = "R4"
        Me.RightLed4.Password = ""
        Me.RightLed4.Size = New System.Drawing.Size(20, 20)
        Me.RightLed4.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.RightLed4.TabIndex = 38
        Me.RightLed4.TabStop = False
        Me.RightLed4.WidthBorder1 = 0
        Me.RightLed4.WidthBorder2 = 1
        '
        'RightLed7
        '
        Me.RightLed7.AlignGradient = InstrumentationLib.Led.myAlignGradient.Horizontal
        Me.RightLed7.Border1Color1 = System.Drawing.Color.Gray
        Me.RightLed7.Border1Color2 = System.Drawing.Color.Black
        Me.RightLed7.Border2Color1 = System.Drawing.Color.Black
        Me.RightLed7.Border2Color2 = System.Drawing.Color.Gray
        Me.RightLed7.Bright = CType(255, Byte)
        Me.RightLed7.Color1 = System.Drawing.Color.Yellow
        Me.RightLed7.Color2 = System.Drawing.Color.White
        Me.RightLed7.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
        Me.RightLed7.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightLed7.ForeColor = System.Drawing.Color.Gainsboro
        Me.RightLed7.GammaCorrection = True
        Me.RightLed7.Location = New System.Drawing.Point(123, 30)
        Me.RightLed7.myBorderStyle = InstrumentationLib.Led.myEnumBorderStyle._3D
        Me.RightLed7.Name = "R7"
        Me.RightLed7.Password = ""
        Me.RightLed7.Size = New System.Drawing.Size(20, 20)
        Me.RightLed7.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.RightLed7.TabIndex = 41
        Me.RightLed7.TabStop = False
        Me.RightLed7.WidthBorder1 = 0
        Me.RightLed7.WidthBorder2 = 1
        '
        'RightLed5
        '
        Me.RightLed5.AlignGradient = InstrumentationLib.Led.myAlignGradient.Horizontal
        Me.RightLed5.Border1Color1 = System.Drawing.Color.Gray
        Me.RightLed5.Border1Color2 = System.Drawing.Color.Black
        Me.RightLed5.Border2Color1 = System.Drawing.Color.Black
        Me.RightLed5.Border2Color2 = System.Drawing.Color.Gray
        Me.RightLed5.Bright = CType(255, Byte)
        Me.RightLed5.Color1 = System.Drawing.Color.Lime
        Me.RightLed5.Color2 = System.Drawing.Color.White
        Me.RightLed5.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
        Me.RightLed5.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightLed5.ForeColor = System.Drawing.Color.Gainsboro
        Me.RightLed5.GammaCorrection = True
        Me.RightLed5.Location = New System.Drawing.Point(84, 18)
        Me.RightLed5.myBorderStyle = InstrumentationLib.Led.myEnumBorderStyle._3D
        Me.RightLed5.Name = "R5"
        Me.RightLed5.Password = ""
        Me.RightLed5.Size = New System.Drawing.Size(20, 20)
        Me.RightLed5.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.RightLed5.TabIndex = 39
        Me.RightLed5.TabStop = False
        Me.RightLed5.WidthBorder1 = 0
        Me.RightLed5.WidthBorder2 = 1
        '
        'RightLed6
        '
        Me.RightLed6.AlignGradient = InstrumentationLib.Led.myAlignGradient.Horizontal
        Me.RightLed6.Border1Color1 = System.Drawing.Color.Gray
        Me.RightLed6.Border1Color2 = System.Drawing.Color.Black
        Me.RightLed6.Border2Color1 = System.Drawing.Color.Black
        Me.RightLed6.Border2Color2 = System.Drawing.Color.Gray
        Me.RightLed6.Bright = CType(255, Byte)
        Me.RightLed6.Color1 = System.Drawing.Color.Yellow
        Me.RightLed6.Color2 = System.Drawing.Color.White
        Me.RightLed6.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
        Me.RightLed6.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightLed6.ForeColor = System.Drawing.Color.Gainsboro
        Me.RightLed6.GammaCorrection = True
        Me.RightLed6.Location = New System.Drawing.Point(104, 22)
        Me.RightLed6.myBorderStyle = InstrumentationLib.Led.myEnumBorderStyle._3D
        Me.RightLed6.Name = "R6"
        Me.RightLed6.Password = ""
        Me.RightLed6.Size = New System.Drawing.Size(20, 20)
        Me.RightLed6.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.RightLed6.TabIndex = 40
        Me.RightLed6.TabStop = False
        Me.RightLed6.WidthBorder1 = 0
        Me.RightLed6.WidthBorder2 = 1
        '
        'grbLevel_L
        '
        Me.grbLevel_L.Controls.Add(Me.Label13)
        Me.grbLevel_L.Controls.Add(Me.Label11)
        Me.grbLevel_L.Controls.Add(Me.LeftLed8)
        Me.grbLevel_L.Controls.Add(Me.LeftLed4)
        Me.grbLevel_L.Controls.Add(Me.LeftLed7)
        Me.grbLevel_L.Controls.Add(Me.LeftLed3)
        Me.grbLevel_L.Controls.Add(Me.LeftLed6)
        Me.grbLevel_L.Controls.Add(Me.LeftLed2)
        Me.grbLevel_L.Controls.Add(Me.LeftLed1)
        Me.grbLevel_L.Controls.Add(Me.LeftLed5)
        Me.grbLevel_L.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.grbLevel_L.ForeColor = System.Drawing.Color.DarkGray
        Me.grbLevel_L.Location = New System.Drawing.Point(6, 19)
        Me.grbLevel_L.Name = "grbLevel_L"
        Me.grbLevel_L.Size = New System.Drawing.Size(169, 75)
        Me.grbLevel_L.TabIndex = 39
        Me.grbLevel_L.TabStop = False
        Me.grbLevel_L.Text = " L"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Black
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(130, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(36, 13)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "- 6 db"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Black
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(3, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 13)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "-30 db"
        '
        'LeftLed8
        '
        Me.LeftLed8.AlignGradient = InstrumentationLib.Led.myAlignGradient.Horizontal
        Me.LeftLed8.Border1Color1 = System.Drawing.Color.Gray
        Me.LeftLed8.Border1Color2 = System.Drawing.Color.Black
        Me.LeftLed8.Border2Color1 = System.Drawing.Color.Black
        Me.LeftLed8.Border2Color2 = System.Drawing.Color.Gray
        Me.LeftLed8.Bright = CType(255, Byte)
        Me.LeftLed8.Color1 = System.Drawing.Color.Red
        Me.LeftLed8.Color2 = System.Drawing.Color.White
        Me.LeftLed8.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
        Me.LeftLed8.Cursor = System.Windows.Forms.Cursors.Default
        Me.LeftLed8.ForeColor = System.Drawing.Color.Gainsboro
        Me.LeftLed8.GammaCorrection = True
        Me.LeftLed8.Location = New System.Drawing.Point(141, 44)
        Me.LeftLed8.myBorderStyle = InstrumentationLib.Led.myEnumBorderStyle._3D
        Me.LeftLed8.Name = "L8"
        Me.LeftLed8.Password = ""
        Me.LeftLed8.Size = New System.Drawing.Size(20, 20)
        Me.LeftLed8.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.LeftLed8.TabIndex = 34
        Me.LeftLed8.TabStop = False
        Me.LeftLed8.WidthBorder1 = 0
        Me.LeftLed8.WidthBorder2 = 1
        '
        'LeftLed4
        '
        Me.LeftLed4.AlignGradient = InstrumentationLib.Led.myAlignGradient.Horizontal
        Me.LeftLed4.Border1Color1 = System.Drawing.Color.Gray
        Me.LeftLed4.Border1Color2 = System.Drawing.Color.Black
        Me.LeftLed4.Border2Color1 = System.Drawing.Color.Black
        Me.LeftLed4.Border2Color2 = System.Drawing.Color.Gray
        Me.LeftLed4.Bright = CType(255, Byte)
        Me.LeftLed4.Color1 = System.Drawing.Color.Lime
        Me.LeftLed4.Color2 = System.Drawing.Color.White
        Me.LeftLed4.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
        Me.LeftLed4.Cursor = System.Windows.Forms.Cursors.Default
        Me.LeftLed4.ForeColor = System.Drawing.Color.Gainsboro
        Me.LeftLed4.GammaCorrection = True
        Me.LeftLed4.Location = New System.Drawing.Point(65, 20)
        Me.LeftLed4.myBorderStyle = InstrumentationLib.Led.myEnumBorderStyle._3D
        Me.LeftLed4.Name = "L4"
        Me.LeftLed4.Password = ""
        Me.LeftLed4.Size = New System.Drawing.Size(20, 20)
        Me.LeftLed4.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.LeftLed4.TabIndex = 30
        Me.LeftLed4.TabStop = False
        Me.LeftLed4.WidthBorder1 = 0
        Me.LeftLed4.WidthBorder2 = 1
        '
        'LeftLed7
        '
        Me.LeftLed7.AlignGradient = InstrumentationLib.Led.myAlignGradient.Horizontal
        Me.LeftLed7.Border1Color1 = System.Drawing.Color.Gray
        Me.LeftLed7.Border1Color2 = System.Drawing.Color.Black
        Me.LeftLed7.Border2Color1 = System.Drawing.Color.Black
        Me.LeftLed7.Border2Color2 = System.Drawing.Color.Gray
        Me.LeftLed7.Bright = CType(255, Byte)
        Me.LeftLed7.Color1 = System.Drawing.Color.Yellow
        Me.LeftLed7.Color2 = System.Drawing.Color.White
        Me.LeftLed7.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
        Me.LeftLed7.Cursor = System.Windows.Forms.Cursors.Default
        Me.LeftLed7.ForeColor = System.Drawing.Color.Gainsboro
        Me.LeftLed7.GammaCorrection = True
        Me.LeftLed7.Location = New System.Drawing.Point(124, 32)
        Me.LeftLed7.myBorderStyle = InstrumentationLib.Led.myEnumBorderStyle._3D
        Me.LeftLed7.Name = "L7"
        Me.LeftLed7.Password = ""
        Me.LeftLed7.Size = New System.Drawing.Size(20, 20)
        Me.LeftLed7.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.LeftLed7.TabIndex = 33
        Me.LeftLed7.TabStop = False
        Me.LeftLed7.WidthBorder1 = 0
        Me.LeftLed7.WidthBorder2 = 1
        '
        'LeftLed3
        '
        Me.LeftLed3.AlignGradient = InstrumentationLib.Led.myAlignGradient.Horizontal
        Me.LeftLed3.Border1Color1 = System.Drawing.Color.Gray
        Me.LeftLed3.Border1Color2 = System.Drawing.Color.Black
        Me.LeftLed3.Border2Color1 = System.Drawing.Color.Black
        Me.LeftLed3.Border2Color2 = System.Drawing.Color.Gray
        Me.LeftLed3.Bright = CType(255, Byte)
        Me.LeftLed3.Color1 = System.Drawing.Color.Lime
        Me.LeftLed3.Color2 = System.Drawing.Color.White
        Me.LeftLed3.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
        Me.LeftLed3.Cursor = System.Windows.Forms.Cursors.Default
        Me.LeftLed3.ForeColor = System.Drawing.Color.Gainsboro
        Me.LeftLed3.GammaCorrection = True
        Me.LeftLed3.Location = New System.Drawing.Point(45, 24)
        Me.LeftLed3.myBorderStyle = InstrumentationLib.Led.myEnumBorderStyle._3D
        Me.LeftLed3.Name = "L3"
        Me.LeftLed3.Password = ""
        Me.LeftLed3.Size = New System.Drawing.Size(20, 20)
        Me.LeftLed3.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.LeftLed3.TabIndex = 29
        Me.LeftLed3.TabStop = False
        Me.LeftLed3.WidthBorder1 = 0
        Me.LeftLed3.WidthBorder2 = 1
        '
        'LeftLed6
        '
        Me.LeftLed6.AlignGradient = InstrumentationLib.Led.myAlignGradient.Horizontal
        Me.LeftLed6.Border1Color1 = System.Drawing.Color.Gray
        Me.LeftLed6.Border1Color2 = System.Drawing.Color.Black
        Me.LeftLed6.Border2Color1 = System.Drawing.Color.Black
        Me.LeftLed6.Border2Color2 = System.Drawing.Color.Gray
        Me.LeftLed6.Bright = CType(255, Byte)
        Me.LeftLed6.Color1 = System.Drawing.Color.Yellow
        Me.LeftLed6.Color2 = System.Drawing.Color.White
        Me.LeftLed6.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
        Me.LeftLed6.Cursor = System.Windows.Forms.Cursors.Default
        Me.LeftLed6.ForeColor = System.Drawing.Color.Gainsboro
        Me.LeftLed6.GammaCorrection = True
        Me.LeftLed6.Location = New System.Drawing.Point(105, 24)
        Me.LeftLed6.myBorderStyle = InstrumentationLib.Led.myEnumBorderStyle._3D
        Me.LeftLed6.Name = "L6"
        Me.LeftLed6.Password = ""
        Me.LeftLed6.Size = New System.Drawing.Size(20, 20)
        Me.LeftLed6.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.LeftLed6.TabIndex = 32
        Me.LeftLed6.TabStop = False
        Me.LeftLed6.WidthBorder1 = 0
        Me.LeftLed6.WidthBorder2 = 1
        '
        'LeftLed2
        '
        Me.LeftLed2.AlignGradient = InstrumentationLib.Led.myAlignGradient.Horizontal
        Me.LeftLed2.Border1Color1 = System.Drawing.Color.Gray
        Me.LeftLed2.Border1Color2 = System.Drawing.Color.Black
        Me.LeftLed2.Border2Color1 = System.Drawing.Color.Black
        Me.LeftLed2.Border2Color2 = System.Drawing.Color.Gray
        Me.LeftLed2.Bright = CType(255, Byte)
        Me.LeftLed2.Color1 = System.Drawing.Color.Lime
        Me.LeftLed2.Color2 = System.Drawing.Color.White
        Me.LeftLed2.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
        Me.LeftLed2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LeftLed2.ForeColor = System.Drawing.Color.Gainsboro
        Me.LeftLed2.GammaCorrection = True
        Me.LeftLed2.Location = New System.Drawing.Point(26, 32)
        Me.LeftLed2.myBorderStyle = InstrumentationLib.Led.myEnumBorderStyle._3D
        Me.LeftLed2.Name = "L2"
        Me.LeftLed2.Password = ""
        Me.LeftLed2.Size = New System.Drawing.Size(20, 20)
        Me.LeftLed2.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.LeftLed2.TabIndex = 28
        Me.LeftLed2.TabStop = False
        Me.LeftLed2.WidthBorder1 = 0
        Me.LeftLed2.WidthBorder2 = 1
        '
        'LeftLed1
        '
        Me.LeftLed1.AlignGradient = InstrumentationLib.Led.myAlignGradient.Horizontal
        Me.LeftLed1.Border1Color1 = System.Drawing.Color.Gray
        Me.LeftLed1.Border1Color2 = System.Drawing.Color.Black
        Me.LeftLed1.Border2Color1 = System.Drawing.Color.Black
        Me.LeftLed1.Border2Color2 = System.Drawing.Color.Gray
        Me.LeftLed1.Bright = CType(255, Byte)
        Me.LeftLed1.Color1 = System.Drawing.Color.Lime
        Me.LeftLed1.Color2 = System.Drawing.Color.White
        Me.LeftLed1.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
        Me.LeftLed1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LeftLed1.ForeColor = System.Drawing.Color.Gainsboro
        Me.LeftLed1.GammaCorrection = True
        Me.LeftLed1.Location = New System.Drawing.Point(8, 42)
        Me.LeftLed1.myBorderStyle = InstrumentationLib.Led.myEnumBorderStyle._3D
        Me.LeftLed1.Name = "L1"
        Me.LeftLed1.Password = ""
        Me.LeftLed1.Size = New System.Drawing.Size(20, 20)
        Me.LeftLed1.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.LeftLed1.TabIndex = 27
        Me.LeftLed1.TabStop = False
        Me.LeftLed1.WidthBorder1 = 0
        Me.LeftLed1.WidthBorder2 = 1
        '
        'LeftLed5
        '
        Me.LeftLed5.AlignGradient = InstrumentationLib.Led.myAlignGradient.Horizontal
        Me.LeftLed5.Border1Color1 = System.Drawing.Color.Gray
        Me.LeftLed5.Border1Color2 = System.Drawing.Color.Black
        Me.LeftLed5.Border2Color1 = System.Drawing.Color.Black
        Me.LeftLed5.Border2Color2 = System.Drawing.Color.Gray
        Me.LeftLed5.Bright = CType(255, Byte)
        Me.LeftLed5.Color1 = System.Drawing.Color.Lime
        Me.LeftLed5.Color2 = System.Drawing.Color.White
        Me.LeftLed5.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
        Me.LeftLed5.Cursor = System.Windows.Forms.Cursors.Default
        Me.LeftLed5.ForeColor = System.Drawing.Color.Gainsboro
        Me.LeftLed5.GammaCorrection = True
        Me.LeftLed5.Location = New System.Drawing.Point(85, 20)
        Me.LeftLed5.myBorderStyle = InstrumentationLib.Led.myEnumBorderStyle._3D
        Me.LeftLed5.Name = "L5"
        Me.LeftLed5.Password = ""
        Me.LeftLed5.Size = New System.Drawing.Size(20, 20)
        Me.LeftLed5.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.LeftLed5.TabIndex = 31
        Me.LeftLed5.TabStop = False
        Me.LeftLed5.WidthBorder1 = 0
        Me.LeftLed5.WidthBorder2 = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(15, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = " Soft Stereo v 2.1.0.0"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(7, 64)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(140, 13)
        Me.LinkLabel1.TabIndex = 10
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://www.vumeter.example/"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(245, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "SoundCard Input"
        '
        'cbSoundcard
        '
        Me.cbSoundcard.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSoundcard.FormattingEnabled = True
        Me.cbSoundcard.Location = New System.Drawing.Point(6, 17)
        Me.cbSoundcard.Name = "cbSoundcard"
        Me.cbSoundcard.Size = New System.Drawing.Size(230, 21)
        Me.cbSoundcard.TabIndex = 10
        '
        'TimerTest
        '
        Me.TimerTest.Enabled = True
        Me.TimerTest.Interval = 500
        '
        'NotifyIcon
        '
        Me.NotifyIcon.ContextMenuStrip = Me.ContextMenuStrip
        Me.NotifyIcon.Text = "VU-Meter"
        '
        'ContextMenuStrip
        '
        Me.ContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.effect_up, Me.effect_dn, Me.ToolStripSeparator1, Me.Exits})
        Me.ContextMenuStrip.Name = "ContextMenuStrip"
        Me.ContextMenuStrip.Size = New System.Drawing.Size(136, 76)
        '
        'effect_up
        '
        Me.effect_up.Name = "effect_up"
        Me.effect_up.Size = New System.Drawing.Size(135, 22)
        Me.effect_up.Text = "Effect Up"
        '
        'effect_dn
        '
        Me.effect_dn.Name = "effect_dn"
        Me.effect_dn.Size = New System.Drawing.Size(135, 22)
        Me.effect_dn.Text = "Effect Down"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(132, 6)
        '
        'Exits
        '
        Me.Exits.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Exits.ForeColor = System.Drawing.Color.Red
        Me.Exits.Name = "Exits"
        Me.Exits.Size = New System.Drawing.Size(135, 22)
        Me.Exits.Text = "Exit "
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.trbLevel)
        Me.GroupBox1.Controls.Add(Me.trbSpeed_scan)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.LightGray
        Me.GroupBox1.Location = New System.Drawing.Point(11, 107)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(356, 324)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "SETTINGS"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(232, 302)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 49
        Me.Label3.Text = "Level input"
        '
        'trbLevel
        '
        Me.trbLevel.Location = New System.Drawing.Point(189, 259)
        Me.trbLevel.Maximum = 120
        Me.trbLevel.Minimum = 90
        Me.trbLevel.Name = "trbLevel"
        Me.trbLevel.Size = New System.Drawing.Size(149, 45)
        Me.trbLevel.TabIndex = 48
        Me.trbLevel.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.trbLevel.Value = 100
        '
        'trbSpeed_scan
        '
        Me.trbSpeed_scan.Location = New System.Drawing.Point(18, 259)
        Me.trbSpeed_scan.Maximum = 30
        Me.trbSpeed_scan.Minimum = 10
        Me.trbSpeed_scan.Name = "trbSpeed_scan"
        Me.trbSpeed_scan.Size = New System.Drawing.Size(149, 45)
        Me.trbSpeed_scan.TabIndex = 44
        Me.trbSpeed_scan.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.trbSpeed_scan.Value = 20
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(16, 302)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(151, 13)
        Me.Label15.TabIndex = 45
        Me.Label15.Text = "Speed Mixer"
        '
        'cbAutostart
        '
        Me.cbAutostart.Bright = CType(128, Byte)
        Me.cbAutostart.CheckBoxBrushGrColor1 = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbAutostart.CheckBoxBrushGrColor2 = System.Drawing.Color.White
        Me.cbAutostart.CheckBoxGradientStyle = InstrumentationLib._CheckBox.myGradientStyle.BackwardDiagonal
        Me.cbAutostart.CheckBoxLightGrColor1 = System.Drawing.Color.White
        Me.cbAutostart.CheckBoxLightGrColor2 = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cbAutostart.CheckBoxPenColor = System.Drawing.Color.Black
        Me.cbAutostart.CheckBoxPenLightColor = System.Drawing.Color.White
        Me.cbAutostart.CheckBoxPenWidth = 1
        Me.cbAutostart.Checked = True
        Me.cbAutostart.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
        Me.cbAutostart.ForeColor = System.Drawing.Color.LightGray
        Me.cbAutostart.GammaCorrection = True
        Me.cbAutostart.LightStyle = InstrumentationLib._CheckBox.myLightStyle.LightAndRaised
        Me.cbAutostart.Location = New System.Drawing.Point(220, 55)
        Me.cbAutostart.MarkerCenterPoint = 45
        Me.cbAutostart.MarkerColor = System.Drawing.Color.Transparent
        Me.cbAutostart.MarkerColorLight = System.Drawing.Color.Transparent
        Me.cbAutostart.MarkerGrColor1 = System.Drawing.Color.Red
        Me.cbAutostart.MarkerGrColor2 = System.Drawing.Color.Transparent
        Me.cbAutostart.MarkerGrColorLight1 = System.Drawing.Color.Transparent
        Me.cbAutostart.MarkerGrColorLight2 = System.Drawing.Color.Transparent
        Me.cbAutostart.MarkerOtstup = 25
        Me.cbAutostart.MarkerPenWidth = 1
        Me.cbAutostart.MarkerStyle = InstrumentationLib._CheckBox.myMarkerStyle.Roundness
        Me.cbAutostart.Name = "cbAutostart"
        Me.cbAutostart.Password = ""
        Me.cbAutostart.Size = New System.Drawing.Size(16, 16)
        Me.cbAutostart.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.cbAutostart.TabIndex = 50
        Me.cbAutostart.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(245, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 13)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "Auto Hide Mode"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cbAutostart)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.LinkLabel1)
        Me.GroupBox2.Controls.Add(Me.cbSoundcard)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.LightGray
        Me.GroupBox2.Location = New System.Drawing.Point(11, 437)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(356, 84)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "OTHERS"
        '
        'chbManual
        '
        Me.chbManual.Bright = CType(128, Byte)
        Me.chbManual.CheckBoxBrushGrColor1 = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chbManual.CheckBoxBrushGrColor2 = System.Drawing.Color.White
        Me.chbManual.CheckBoxGradientStyle = InstrumentationLib._CheckBox.myGradientStyle.BackwardDiagonal
        Me.chbManual.CheckBoxLightGrColor1 = System.Drawing.Color.White
        Me.chbManual.CheckBoxLightGrColor2 = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chbManual.CheckBoxPenColor = System.Drawing.Color.Black
        Me.chbManual.CheckBoxPenLightColor = System.Drawing.Color.White
        Me.chbManual.CheckBoxPenWidth = 1
        Me.chbManual.Checked = False
        Me.chbManual.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
        Me.chbManual.ForeColor = System.Drawing.Color.LightGray
        Me.chbManual.GammaCorrection = True
        Me.chbManual.LightStyle = InstrumentationLib._CheckBox.myLightStyle.LightAndRaised
        Me.chbManual.Location = New System.Drawing.Point(20, 177)
        Me.chbManual.MarkerCenterPoint = 45
        Me.chbManual.MarkerColor = System.Drawing.Color.Transparent
        Me.chbManual.MarkerColorLight = System.Drawing.Color.Transparent
        Me.chbManual.MarkerGrColor1 = System.Drawing.Color.Red
        Me.chbManual.MarkerGrColor2 = System.Drawing.Color.Transparent
        Me.chbManual.MarkerGrColorLight1 = System.Drawing.Color.Transparent
        Me.chbManual.MarkerGrColorLight2 = System.Drawing.Color.Transparent
        Me.chbManual.MarkerOtstup = 25
        Me.chbManual.MarkerPenWidth = 1
        Me.chbManual.MarkerStyle = InstrumentationLib._CheckBox.myMarkerStyle.Roundness
        Me.chbManual.Name = "chbManual"
        Me.chbManual.Password = ""
        Me.chbManual.Size = New System.Drawing.Size(16, 16)
        Me.chbManual.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.chbManual.TabIndex = 41
        Me.chbManual.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(45, 177)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(48, 13)
        Me.Label17.TabIndex = 47
        Me.Label17.Text = "Manual"
        '
        'chbPause
        '
        Me.chbPause.Bright = CType(128, Byte)
        Me.chbPause.CheckBoxBrushGrColor1 = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chbPause.CheckBoxBrushGrColor2 = System.Drawing.Color.White
        Me.chbPause.CheckBoxGradientStyle = InstrumentationLib._CheckBox.myGradientStyle.BackwardDiagonal
        Me.chbPause.CheckBoxLightGrColor1 = System.Drawing.Color.White
        Me.chbPause.CheckBoxLightGrColor2 = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chbPause.CheckBoxPenColor = System.Drawing.Color.Black
        Me.chbPause.CheckBoxPenLightColor = System.Drawing.Color.White
        Me.chbPause.CheckBoxPenWidth = 1
        Me.chbPause.Checked = False
        Me.chbPause.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
        Me.chbPause.ForeColor = System.Drawing.Color.LightGray
        Me.chbPause.GammaCorrection = True
        Me.chbPause.LightStyle = InstrumentationLib._CheckBox.myLightStyle.LightAndRaised
        Me.chbPause.Location = New System.Drawing.Point(20, 196)
        Me.chbPause.MarkerCenterPoint = 45
        Me.chbPause.MarkerColor = System.Drawing.Color.Transparent
        Me.chbPause.MarkerColorLight = System.Drawing.Color.Transparent
        Me.chbPause.MarkerGrColor1 = System.Drawing.Color.Red
        Me.chbPause.MarkerGrColor2 = System.Drawing.Color.Transparent
        Me.chbPause.MarkerGrColorLight1 = System.Drawing.Color.Transparent
        Me.chbPause.MarkerGrColorLight2 = System.Drawing.Color.Transparent
        Me.chbPause.MarkerOtstup = 25
        Me.chbPause.MarkerPenWidth = 1
        Me.chbPause.MarkerStyle = InstrumentationLib._CheckBox.myMarkerStyle.Roundness
        Me.chbPause.Name = "chbPause"
        Me.chbPause.Password = ""
        Me.chbPause.Size = New System.Drawing.Size(16, 16)
        Me.chbPause.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.chbPause.TabIndex = 48
        Me.chbPause.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(45, 196)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 49
        Me.Label5.Text = "AutoPause"
        '
        'chbTime
        '
        Me.chbTime.Bright = CType(128, Byte)
        Me.chbTime.CheckBoxBrushGrColor1 = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chbTime.CheckBoxBrushGrColor2 = System.Drawing.Color.White
        Me.chbTime.CheckBoxGradientStyle = InstrumentationLib._CheckBox.myGradientStyle.BackwardDiagonal
        Me.chbTime.CheckBoxLightGrColor1 = System.Drawing.Color.White
        Me.chbTime.CheckBoxLightGrColor2 = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chbTime.CheckBoxPenColor = System.Drawing.Color.Black
        Me.chbTime.CheckBoxPenLightColor = System.Drawing.Color.White
        Me.chbTime.CheckBoxPenWidth = 1
        Me.chbTime.Checked = False
        Me.chbTime.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighSpeed
        Me.chbTime.ForeColor = System.Drawing.Color.LightGray
        Me.chbTime.GammaCorrection = True
        Me.chbTime.LightStyle = InstrumentationLib._CheckBox.myLightStyle.LightAndRaised
        Me.chbTime.Location = New System.Drawing.Point(20, 215)
        Me.chbTime.MarkerCenterPoint = 45
        Me.chbTime.MarkerColor = System.Drawing.Color.Transparent
        Me.chbTime.MarkerColorLight = System.Drawing.Color.Transparent
        Me.chbTime.MarkerGrColor1 = System.Drawing.Color.Red
        Me.chbTime.MarkerGrColor2 = System.Drawing.Color.Transparent
        Me.chbTime.MarkerGrColorLight1 = System.Drawing.Color.Transparent
        Me.chbTime.MarkerGrColorLight2 = System.Drawing.Color.Transparent
        Me.chbTime.MarkerOtstup = 25
        Me.chbTime.MarkerPenWidth = 1
        Me.chbTime.MarkerStyle = InstrumentationLib._CheckBox.myMarkerStyle.Roundness
        Me.chbTime.Name = "chbTime"
        Me.chbTime.Password = ""
        Me.chbTime.Size = New System.Drawing.Size(16, 16)
        Me.chbTime.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Me.chbTime.TabIndex = 50
        Me.chbTime.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(45, 215)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "ScreenSaver"
        '
        'NumericSeconds
        '
        Me.NumericSeconds.Location = New System.Drawing.Point(178, 211)
        Me.NumericSeconds.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NumericSeconds.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericSeconds.Name = "NumericSeconds"
        Me.NumericSeconds.Size = New System.Drawing.Size(49, 20)
        Me.NumericSeconds.TabIndex = 52
        Me.NumericSeconds.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(233, 215)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 53
        Me.Label7.Text = "Second(s)"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dgEffectos)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.NumericSeconds)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.chbTime)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.chbPause)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.chbManual)
        Me.GroupBox3.ForeColor = System.Drawing.Color.LightGray
        Me.GroupBox3.Location = New System.Drawing.Point(18, 19)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(320, 237)
        Me.GroupBox3.TabIndex = 50
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Modulation"
        '
        'dgEffectos
        '
        Me.dgEffectos.AllowUserToAddRows = False
        Me.dgEffectos.AllowUserToDeleteRows = False
        Me.dgEffectos.AllowUserToResizeColumns = False
        Me.dgEffectos.AllowUserToResizeRows = False
        Me.dgEffectos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgEffectos.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Calibri", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgEffectos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgEffectos.ColumnHeadersHeight = 25
        Me.dgEffectos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgEffectos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dataGridViewTextBoxColumn4, Me.dataGridViewCheckBoxColumn2})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.DimGray
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgEffectos.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgEffectos.EnableHeadersVisualStyles = False
        Me.dgEffectos.Location = New System.Drawing.Point(14, 17)
        Me.dgEffectos.MultiSelect = False
        Me.dgEffectos.Name = "dgEffectos"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgEffectos.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgEffectos.RowHeadersVisible = False
        Me.dgEffectos.RowHeadersWidth = 20
        Me.dgEffectos.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgEffectos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgEffectos.Size = New System.Drawing.Size(292, 154)
        Me.dgEffectos.TabIndex = 54
        '
        'dataGridViewTextBoxColumn4
        '
        Me.dataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.dataGridViewTextBoxColumn4.FillWeight = 147.7124!
        Me.dataGridViewTextBoxColumn4.HeaderText = "Effects:"
        Me.dataGridViewTextBoxColumn4.Name = "effect_name"
        Me.dataGridViewTextBoxColumn4.ReadOnly = True
        Me.dataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dataGridViewCheckBoxColumn2
        '
        Me.dataGridViewCheckBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.dataGridViewCheckBoxColumn2.DataPropertyName = "effect_on"
        Me.dataGridViewCheckBoxColumn2.HeaderText = "State:"
        Me.dataGridViewCheckBoxColumn2.Name = "effect_on"
        Me.dataGridViewCheckBoxColumn2.Width = 50
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(378, 533)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grbSpectr)
        Me.Controls.Add(Me.GroupBox2)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VU-Meter"
        Me.grbSpectr.ResumeLayout(False)
        Me.grbLevel_R.ResumeLayout(False)
        Me.grbLevel_R.PerformLayout()
        Me.grbLevel_L.ResumeLayout(False)
        Me.grbLevel_L.PerformLayout()
        Me.ContextMenuStrip.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.trbLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbSpeed_scan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumericSeconds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dgEffectos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
