' A Windows Forms window that captures stereo audio and lights two sets of eight lamps, shown on
' screen, in a tray icon and on two HID boards. Loading allows one process only through a named
' mutex, restores the settings, fills the effects grid from a text file and lists the capture
' devices. Picking a device starts a looping capture buffer and, the first time only, a background
' thread. UpdateLedColors runs off the UI thread and posts the repaint to it. A timer opens and
' closes the boards as they come and go, and closing the window stops the capture, releases the
' boards and stores the settings.
Imports InstrumentationLib
Imports System.Threading
Imports System.Collections.Specialized
Imports Microsoft.DirectX.DirectSound

Namespace LedMeter
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private _components As System.ComponentModel.IContainer
    Friend WithEvents dgEffectos As System.Windows.Forms.DataGridView
    Friend WithEvents dataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NumericSeconds As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chbTime As InstrumentationLib._CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chbPause As InstrumentationLib._CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chbManual As InstrumentationLib._CheckBox

#Region "Datos"
    ''' <summary>
    ''' Used only to build the setting names LeftColor1..8 and RightColor1..8 at closing;
    ''' UpdateLedColors writes out its 16 lamps (2 × 8) by hand.
    ''' </summary>
    Private Const _ledsPerSide As Integer = 8
    ''' <summary>
    ''' The combo box gets the descriptions in this collection's order, so cbSoundcard.SelectedIndex
    ''' is also an index into it.
    ''' </summary>
    Public Shared audioDevices As CaptureDevicesCollection        'The sound device list
    ''' <summary>
    ''' One line per grid row, read from effects.txt; a row with no line starts as "On".
    ''' </summary>
    Private Shared _savedEffects As StringCollection
    '
    Private _isCapturing As Boolean                       'Estado de captura
    Private _captureDeviceIndex As Integer
    Private _captureBuffer As CaptureBuffer              'Buffer para capturar
    ''' <summary>
    ''' Created once and never replaced; a later device choice only swaps _captureBuffer.
    ''' </summary>
    Private _captureThread As Threading.Thread           'Hilo de proceso
    '
    Private _peakLevel As Integer
    Private _levelDecayRate As Integer
    ''' <summary>
    ''' Shared and created already owned, so the name stays taken for as long as the process holds
    ''' the field.
    ''' </summary>
    Private Shared _instanceMutex As Mutex                               'Evita ejecucion multiple
    Private _executablePath As String
    Private _effectFileName As String
    '
    Private _silentPasses As ULong
    Private _levelLeft As Integer
    Private _levelRight As Integer
    Private _stepLeft As Integer
    Private _stepRight As Integer
    Private _heldLeft As Integer
    Private _heldRight As Integer
    Private _levelCeiling As Integer
    Private _autoEffectMode As Integer
    Private _currentEffect As Integer
    Private _lastTick As DateTime
    Private _tickCount As Integer
    Private _trayIcon As DinamicIcon
    Private _brightnessTable As Byte()
    Private _deviceId As Short
    Private _frameBuffer As Byte()
    ''' <summary>
    ''' Set by CheckBoard and read by UpdateLedColors for the tray icon.
    ''' </summary>
    Private _leftAttached As Boolean
    Private _rightAttached As Boolean
    Private _channel As Integer
    Private _deviceHandle As Integer
    Private _effectCode As Short
    ''' <summary>
    ''' Board handles from OpenDevice; 0 means not open.
    ''' </summary>
    Private _leftHandle As Integer
    Private _rightHandle As Integer
    Private _readShape As Integer() = {8, 2, 1}                 'Shape of each capture read
    ' The boards' identities, as OpenDevice takes them: vendor, product, board, 0.
    Private Const _boardVendor As Integer = &H4D8
    Private Const _boardProduct As Integer = &H3F
    Private Const _leftBoard As Short = 1
    Private Const _rightBoard As Short = 2
    ''' <summary>
    ''' The index of a name is the effect number, its grid row and the value stored in Numb_eff.
    ''' </summary>
    Private Shared ReadOnly _effectNames As String() = {"VU Meter", "Bar", "Many pics", "Many flash", "Moving filter", "Many pics 2",
        "Picture", "Picture 2", "Picture 3", "Many pics 3", "Many pics 4", "Picture 4"}
#End Region

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The check is on a Shared field, so a second form in the same process does not create the
        ' mutex again.
        If _instanceMutex Is Nothing Then
            Dim createdNew As Boolean
            _instanceMutex = New Mutex(True, "VU-Meter", createdNew)
            ' Another process already owns the name, so this one ends at once.
            If Not createdNew Then End
        End If
        _levelDecayRate = 4
        ' Filled as an identity map: entry i holds i, for i from 0 to 255.
        _brightnessTable = New Byte(255) {}
        For i As Integer = 0 To 255
            _brightnessTable(i) = CByte(i)
        Next
        ' New Byte(8) gives nine elements, indices 0 through 8.
        _frameBuffer = New Byte(8) {}
        Dim settings = My.Settings
        trbSpeed_scan.Value = settings.Speed
        trbLevel.Value = settings.Level
        _levelCeiling = trbLevel.Value
        NumericSeconds.Value = settings.Seconds

        ' Row i stands for effect i; the State cell holds "On" or "None", as kept in the effects file.
        _executablePath = Application.StartupPath
        _effectFileName = Path.Combine(_executablePath, "effects.txt")
        _savedEffects = New StringCollection()
        ' With no file the collection stays empty and every effect starts "On".
        If File.Exists(_effectFileName) Then _savedEffects.AddRange(File.ReadAllLines(_effectFileName))
        ' The check column stores the strings of the file, not booleans. Being read-only, it
        ' changes only through CellClick, which also rewrites the file.
        dataGridViewCheckBoxColumn2.TrueValue = "On"
        dataGridViewCheckBoxColumn2.FalseValue = "None"
        dataGridViewCheckBoxColumn2.ReadOnly = True
        ' Mono's fill leaves out a column sized to its header, which pushes the State column out of view.
        dataGridViewCheckBoxColumn2.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        For i As Integer = 0 To _effectNames.Length - 1
            ' Only an exact "None" turns an effect off. With a file of "On", "None", "x", row 1 is
            ' "None" and every other row is "On". Lines past row 11 are ignored.
            dgEffectos.Rows.Add(_effectNames(i), If(i < _savedEffects.Count AndAlso _savedEffects(i) = "None", "None", "On"))
        Next
        SetEffectMode(settings.Autoeffect)
        ' Numb_eff must lie in 0..11, because SelectEffect indexes the grid rows with it.
        SelectEffect(settings.Numb_eff)

        _trayIcon = New DinamicIcon With {.MyNotifyIcon = NotifyIcon}
        ' The first icon has sixteen default Color values and both boards off.
        _trayIcon.DinamicIconDraw(New Color(15) {}, False, False)
        NotifyIcon.Visible = True

        audioDevices = New CaptureDevicesCollection()
        For Each device As DeviceInformation In audioDevices
            cbSoundcard.Items.Add(device.Description)
        Next
        ' Setting the index raises SelectedIndexChanged, which starts the capture. With no devices
        ' nothing is captured.
        If cbSoundcard.Items.Count > 0 Then cbSoundcard.SelectedIndex = 0
    End Sub

    ''' <summary>Stops any capture, captures 16-bit stereo from the chosen device and runs the meter loop.</summary>
    Private Sub cbSoundcard_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbSoundcard.SelectedIndexChanged
        ' The old buffer is stopped before the field is pointed at a new one.
        If _isCapturing Then _captureBuffer.Stop()
        _captureDeviceIndex = cbSoundcard.SelectedIndex
        ' BlockAlign 4 is 2 channels × 2 bytes, so the byte rate is 44100 × 4 = 176400 per second.
        Dim format As New WaveFormat With {.FormatTag = WaveFormatTag.Pcm, .Channels = 2, .BitsPerSample = 16, .SamplesPerSecond = 44100,
            .BlockAlign = 4, .AverageBytesPerSecond = 44100 * 4}
        ' Sizing the buffer to the byte rate gives one second of audio, 176400 bytes.
        Dim description As New CaptureBufferDescription With {.Format = format, .BufferBytes = format.AverageBytesPerSecond}
        _captureBuffer = New CaptureBuffer(description, New Capture(audioDevices(_captureDeviceIndex).DriverGuid))
        ' Start(True) loops the buffer, so capture runs until it is stopped.
        _captureBuffer.Start(True)
        _isCapturing = True
        If _captureThread Is Nothing Then
            _captureThread = New Thread(AddressOf updateProgress) With {.IsBackground = True}
            _captureThread.Start()
        End If
    End Sub

    ''' <summary>
    ''' Called by updateProgress on the capture thread: the lamps and the tray icon are repainted on
    ''' the UI thread, the tray showing each lamp in its tray colour with the lamp's brightness as alpha.
    ''' </summary>
    Private Sub UpdateLedColors()
        Dim settings = My.Settings
        Dim leds As Led() = {LeftLed1, LeftLed2, LeftLed3, LeftLed4, LeftLed5, LeftLed6, LeftLed7, LeftLed8,
            RightLed1, RightLed2, RightLed3, RightLed4, RightLed5, RightLed6, RightLed7, RightLed8}
        Dim colors As Color() = {settings.LeftColor1, settings.LeftColor2, settings.LeftColor3, settings.LeftColor4,
            settings.LeftColor5, settings.LeftColor6, settings.LeftColor7, settings.LeftColor8,
            settings.RightColor1, settings.RightColor2, settings.RightColor3, settings.RightColor4,
            settings.RightColor5, settings.RightColor6, settings.RightColor7, settings.RightColor8}
        ' Lamps and colours pair by index: 0..7 left, 8..15 right.
        For i As Integer = 0 To 15
            ' FromArgb(alpha, baseColor) keeps the RGB and sets the alpha to the lamp's Bright,
            ' which must lie in 0..255. Bright 128 on red gives a half-transparent red.
            colors(i) = Color.FromArgb(leds(i).Bright, colors(i))
        Next
        ' The flags are copied now, so the posted delegate draws the state of this call, not of
        ' the moment the UI thread runs it.
        Dim leftOn As Boolean = _leftAttached
        Dim rightOn As Boolean = _rightAttached
        ' BeginInvoke queues the work without waiting, so the calling thread is never held up by
        ' the UI.
        BeginInvoke(New MethodInvoker(Sub()
                                          For Each led As Led In leds
                                              led.Invalidate()
                                          Next
                                          _trayIcon.DinamicIconDraw(colors, leftOn, rightOn)
                                      End Sub))
    End Sub

    ''' <summary>Opens each board that has come and closes each one that has gone.</summary>
    Private Sub TimerTest_Tick(sender As Object, e As EventArgs) Handles TimerTest.Tick
        CheckBoard(_leftBoard, _leftHandle, _leftAttached)
        CheckBoard(_rightBoard, _rightHandle, _rightAttached)
    End Sub

    Private Sub CheckBoard(board As Short, ByRef handle As Integer, ByRef attached As Boolean)
        ' A nonzero DeviceTest result means the board is plugged in.
        Dim present As Boolean = HidDeviceInterop.HidNative.DeviceTest(_boardVendor, _boardProduct, board, 0) <> 0
        ' It opens only on the change from absent to present. A failed open leaves attached False,
        ' so the next tick tries again.
        If present AndAlso Not attached Then
            handle = HidDeviceInterop.HidNative.OpenDevice(_boardVendor, _boardProduct, board, 0)
            attached = handle <> 0
        ElseIf attached AndAlso Not present Then
            ' A board that has gone is closed and marked detached.
            CloseBoard(handle, attached)
        End If
    End Sub

    Private Sub CloseBoard(ByRef handle As Integer, ByRef attached As Boolean)
        ' Both arguments are ByRef, so the caller's fields are reset. A second call finds handle 0
        ' and calls nothing.
        attached = False
        If handle <> 0 Then HidDeviceInterop.HidNative.CloseDevice(handle)
        handle = 0
    End Sub

    Private Sub trbLevel_ValueChanged(sender As Object, e As EventArgs) Handles trbLevel.ValueChanged
        _levelCeiling = trbLevel.Value
    End Sub

    Private Sub chbManual_Click(sender As Object, e As EventArgs) Handles chbManual.Click
        SetEffectMode(0)
    End Sub

    Private Sub chbPause_Click(sender As Object, e As EventArgs) Handles chbPause.Click
        SetEffectMode(1)
    End Sub

    Private Sub chbTime_Click(sender As Object, e As EventArgs) Handles chbTime.Click
        SetEffectMode(2)
    End Sub

    ''' <summary>One mode at a time: 0 Manual, 1 AutoPause (change on silence), 2 ScreenSaver (change every NumericSeconds).</summary>
    Private Sub SetEffectMode(mode As Integer)
        _autoEffectMode = mode
        chbManual.Checked = mode = 0
        chbPause.Checked = mode = 1
        chbTime.Checked = mode = 2
        ' Stamping _lastTick here restarts the timing from the moment of the change.
        _lastTick = Now
    End Sub

    Private Sub SelectEffect(effect As Integer)
        _currentEffect = effect
        ' Moving CurrentCell highlights the row; effect must be a valid row index.
        dgEffectos.CurrentCell = dgEffectos.Rows(effect).Cells(0)
    End Sub

    ''' <summary>A click on a name chooses that effect; a click on its State switches it on or to "None".</summary>
    Private Sub dgEffectos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgEffectos.CellClick
        ' Header clicks carry row -1 and are ignored.
        If e.RowIndex < 0 Then Return
        If e.ColumnIndex = 0 Then SelectEffect(e.RowIndex)
        If e.ColumnIndex = 1 Then
            Dim cell As DataGridViewCell = dgEffectos.Rows(e.RowIndex).Cells(1)
            ' Any value other than "None" becomes "None".
            cell.Value = If(cell.Value = "None", "On", "None")
            ' The whole column is rewritten, one line per row in row order, which is the layout
            ' MainForm_Load reads back.
            File.WriteAllLines(_effectFileName, dgEffectos.Rows.Cast(Of DataGridViewRow)().Select(Function(row) CStr(row.Cells(1).Value)))
        End If
    End Sub

    ''' <summary>Draws the State box checked for "On": Mono draws a box for no string value.</summary>
    Private Sub dgEffectos_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles dgEffectos.CellPainting
        If e.ColumnIndex <> 1 OrElse e.RowIndex < 0 Then Return
        e.PaintBackground(e.CellBounds, True)
        ' A 13×13 box is centred in the cell. In a 60×22 cell it sits 23 px right and 4 px down
        ' from the cell's corner.
        Dim box As New Rectangle(e.CellBounds.X + (e.CellBounds.Width - 13) \ 2, e.CellBounds.Y + (e.CellBounds.Height - 13) \ 2, 13, 13)
        ControlPaint.DrawCheckBox(e.Graphics, box, If(CStr(e.Value) = "None", ButtonState.Normal, ButtonState.Checked))
        ' Handled stops the grid from drawing its own content over the box.
        e.Handled = True
    End Sub

    Private Sub effect_up_Click(sender As Object, e As EventArgs) Handles effect_up.Click
        ' Wraps forward: with 12 rows, effect 11 goes to 0.
        SelectEffect((_currentEffect + 1) Mod dgEffectos.Rows.Count)
    End Sub

    Private Sub effect_dn_Click(sender As Object, e As EventArgs) Handles effect_dn.Click
        ' Rows.Count is added before subtracting so Mod never sees a negative number: from 0 it is
        ' (0 + 12 − 1) Mod 12 = 11.
        SelectEffect((_currentEffect + dgEffectos.Rows.Count - 1) Mod dgEffectos.Rows.Count)
    End Sub

    Private Sub Exits_Click(sender As Object, e As EventArgs) Handles Exits.Click
        Close()
    End Sub

    Private Sub NotifyIcon_DoubleClick(sender As Object, e As EventArgs) Handles NotifyIcon.DoubleClick
        ' Show raises Resize while the window is still minimised, which would hide it again.
        RemoveHandler Resize, AddressOf MainForm_Resize
        Show()
        WindowState = FormWindowState.Normal
        ' The handler is restored once the window is back to Normal, so a later minimise hides it
        ' again.
        AddHandler Resize, AddressOf MainForm_Resize
        Activate()
    End Sub

    ''' <summary>Auto Hide Mode: a minimised window hides, leaving the tray icon.</summary>
    Private Sub MainForm_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Hiding happens only while cbAutostart is checked; otherwise the window just minimises.
        If WindowState = FormWindowState.Minimized AndAlso cbAutostart.Checked Then Hide()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Mono's shell execute opens no web address, so there the desktop's opener is asked by name.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", LinkLabel1.Text)
        Else
            Process.Start(LinkLabel1.Text)
        End If
    End Sub

    Private Sub MainForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The background thread is aborted before its capture buffer is stopped.
        If _captureThread IsNot Nothing Then _captureThread.Abort()
        If _isCapturing Then _captureBuffer.Stop()
        _isCapturing = False
        ' Both boards are released, whichever of them is open.
        CloseBoard(_leftHandle, _leftAttached)
        CloseBoard(_rightHandle, _rightAttached)
        NotifyIcon.Visible = False
        ' Kept for the next start; My.Application saves the settings at shutdown (SaveMySettingsOnExit).
        Dim settings = My.Settings
        settings.Speed = trbSpeed_scan.Value
        settings.Level = trbLevel.Value
        ' The decimal Value of the NumericUpDown is stored in Seconds.
        settings.Seconds = NumericSeconds.Value
        settings.Autoeffect = _autoEffectMode
        settings.Numb_eff = _currentEffect
        ' Mono saves a setting that was only read as empty, so each tray colour is set to what it reads.
        For i As Integer = 1 To _ledsPerSide
            ' The names are built from _ledsPerSide, giving LeftColor1 through LeftColor8 and the
            ' matching right ones.
            settings("LeftColor" & i) = settings("LeftColor" & i)
            settings("RightColor" & i) = settings("RightColor" & i)
        Next
    End Sub

End Class
End Namespace
