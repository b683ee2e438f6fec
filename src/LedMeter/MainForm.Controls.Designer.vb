Namespace LedMeter
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents grbSpectr As System.Windows.Forms.GroupBox
    Friend WithEvents TimerTest As System.Windows.Forms.Timer

    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grbLevel_L As System.Windows.Forms.GroupBox
    Public WithEvents LeftLed1 As InstrumentationLib.Led
    Public WithEvents LeftLed5 As InstrumentationLib.Led
    Public WithEvents LeftLed4 As InstrumentationLib.Led
    Public WithEvents LeftLed3 As InstrumentationLib.Led
    Public WithEvents LeftLed2 As InstrumentationLib.Led
    Public WithEvents RightLed8 As InstrumentationLib.Led
    Public WithEvents RightLed7 As InstrumentationLib.Led
    Public WithEvents RightLed6 As InstrumentationLib.Led
    Public WithEvents RightLed5 As InstrumentationLib.Led
    Public WithEvents RightLed4 As InstrumentationLib.Led
    Public WithEvents RightLed3 As InstrumentationLib.Led
    Public WithEvents RightLed2 As InstrumentationLib.Led
    Public WithEvents RightLed1 As InstrumentationLib.Led
    Public WithEvents LeftLed8 As InstrumentationLib.Led
    Public WithEvents LeftLed7 As InstrumentationLib.Led
    Public WithEvents LeftLed6 As InstrumentationLib.Led
    Friend WithEvents grbLevel_R As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbSoundcard As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents effect_up As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents effect_dn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Exits As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cbAutostart As InstrumentationLib._CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents trbLevel As System.Windows.Forms.TrackBar
    Friend WithEvents trbSpeed_scan As System.Windows.Forms.TrackBar
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
End Class
End Namespace
