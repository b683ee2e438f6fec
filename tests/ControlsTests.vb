Imports System.Reflection
Imports System.Threading

Public Class ControlsTests

    <Fact>
    Public Sub ModeCheckBoxesKeepOneModeAtATime()
        Using program As New Program()
            Dim form = program.Start()
            ' The three boxes map to _autoEffectMode 0 for manual, 1 for pause and 2 for time.
            ' Each click must clear the other two boxes.
            Program.Click(form.chbPause)
            Assert.Equal({False, True, False}, {form.chbManual.Checked, form.chbPause.Checked, form.chbTime.Checked})
            Assert.Equal(1, program.Field(Of Integer)("_autoEffectMode"))
            Program.Click(form.chbTime)
            ' A second click on a box that is already checked leaves it checked. A mode can only
            ' be left by picking another one.
            Program.Click(form.chbTime)
            Assert.Equal({False, False, True}, {form.chbManual.Checked, form.chbPause.Checked, form.chbTime.Checked})
            Assert.Equal(2, program.Field(Of Integer)("_autoEffectMode"))
            Program.Click(form.chbManual)
            Assert.Equal({True, False, False}, {form.chbManual.Checked, form.chbPause.Checked, form.chbTime.Checked})
            Assert.Equal(0, program.Field(Of Integer)("_autoEffectMode"))
        End Using
    End Sub

    ''' <summary>
    ''' Clicking column 1 toggles a row between On and None. A fresh start has all twelve rows On,
    ''' so toggling every row except effect leaves effect as the only one On.
    ''' </summary>
    Private Shared Sub LeaveOnlyOn(program As Program, effect As Integer)
        For row As Integer = 0 To 11
            If row <> effect Then program.ClickCell(1, row)
        Next
    End Sub

    <Fact>
    Public Sub AutoPauseSwitchesOnSilenceToAnEffectThatIsOn()
        Using program As New Program()
            ' Zero on both sides gives the silence that pause mode reacts to.
            program.AddSound("silence", 0, 0)
            Dim form = program.Start()
            LeaveOnlyOn(program, 7)
            Program.Click(form.chbPause)
            Assert.True(Program.WaitFor(Function() program.Field(Of Integer)("_currentEffect") = 7))
            ' The effect field can change before the grid's selection does, so messages are pumped
            ' before the current row is checked.
            Program.Pump(50)
            Assert.Equal(7, form.dgEffectos.CurrentRow.Index)
        End Using
    End Sub

    <Fact>
    Public Sub ScreenSaverSwitchesEveryNSecondsToAnEffectThatIsOn()
        Using program As New Program()
            program.AddSound("loud", Program.Amplitude(26), Program.Amplitude(26))
            Dim form = program.Start()
            ' Two seconds is the switching period. The 900 ms pump below stays well inside it, so
            ' effect 0 must still be current at that point.
            form.NumericSeconds.Value = 2
            LeaveOnlyOn(program, 5)
            Dim offUiThread As Boolean
            ' Records whether CurrentCellChanged ever fires while InvokeRequired is true, that is,
            ' on a thread other than the form's.
            AddHandler form.dgEffectos.CurrentCellChanged, Sub() offUiThread = offUiThread OrElse form.InvokeRequired
            Program.Click(form.chbTime)
            Program.Pump(900)
            Assert.Equal(0, program.Field(Of Integer)("_currentEffect"))
            ' The 2500 ms wait covers what is left of the 2 s period, plus some slack.
            Assert.True(Program.WaitFor(Function() program.Field(Of Integer)("_currentEffect") = 5, 2500))
            Assert.True(Program.WaitFor(Function() form.dgEffectos.CurrentRow.Index = 5))
            Assert.False(offUiThread, "the row was selected from the capture thread")

            ' The last change at 23:59:59 yesterday: the clock has passed midnight since.
            program.ClickCell(1, 6)
            ' With rows 5 and 6 On and row 5 current, the next switch can only go to 6. The last
            ' switch happened moments ago, so a plain 2 s period would not end within the 1 s
            ' wait. The switch has to come from the time since the stored tick, and that span
            ' crosses the date change.
            form.GetType().GetField("_lastTick", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(form, Date.Today.AddSeconds(-1))
            Assert.True(Program.WaitFor(Function() program.Field(Of Integer)("_currentEffect") = 6, 1000))
        End Using
    End Sub

    <Fact>
    Public Sub EffectStateIsSwitchedAndKeptInTheEffectsFileAcrossARestart()
        Using program As New Program()
            program.Start()
            ' The constructor deleted the effects file, so this run starts with all rows On. The
            ' None state set here must reach that file.
            program.ClickCell(1, 3)
            Assert.Equal("None", program.Form.dgEffectos.Rows(3).Cells(1).Value)
            program.Form.Close()
            ' The new form can only get row 3's state back from the effects file written before
            ' the close.
            Dim form = program.Start()
            Dim states = form.dgEffectos.Rows.Cast(Of DataGridViewRow)().Select(Function(row) CStr(row.Cells(1).Value)).ToArray()
            Assert.Equal(Enumerable.Range(0, 12).Select(Function(i) If(i = 3, "None", "On")), states)
            program.ClickCell(1, 3)
            Assert.Equal("On", form.dgEffectos.Rows(3).Cells(1).Value)
            ' Toggling back must also rewrite the file, not just the grid cell.
            Assert.DoesNotContain("None", File.ReadAllLines(program.EffectsFile))
        End Using
    End Sub

    <Fact>
    Public Sub EffectUpAndDownGoRoundTheRows()
        Using program As New Program()
            Dim form = program.Start()
            ' Column 0 makes a row the current effect. Row 11 is the last of the twelve.
            program.ClickCell(0, 11)
            ' Up from the last row wraps to row 0. Down from row 0 wraps to 11, so two presses
            ' land on 10.
            form.effect_up.PerformClick()
            Assert.Equal(0, program.Field(Of Integer)("_currentEffect"))
            Assert.Equal(0, form.dgEffectos.CurrentRow.Index)
            form.effect_dn.PerformClick()
            form.effect_dn.PerformClick()
            Assert.Equal(10, program.Field(Of Integer)("_currentEffect"))
            Assert.Equal(10, form.dgEffectos.CurrentRow.Index)
        End Using
    End Sub

    <Fact>
    Public Sub SpeedSetsThePassDelayAndLevelTheFullScale()
        Using program As New Program()
            ' At level 100, offset 4 lights one step. Numb_eff 1 selects the bar, where the number
            ' of full lamps equals the step.
            program.AddSound("quiet", Program.Amplitude(4), 0)
            program.Attach(Program.LeftBoard)
            My.Settings.Numb_eff = 1
            Dim form = program.Start()
            Assert.True(Program.WaitFor(Function() program.Lamps("Left").Count(Function(b) b = 255) = 1))
            ' Raising the level from 100 to 110 must bring offset 4 up to four full lamps. That is
            ' the step the ladder in MeterTests gives for offset 14, ten steps higher.
            form.trbLevel.Value = 110
            Assert.True(Program.WaitFor(Function() program.Lamps("Left").Count(Function(b) b = 255) = 4, 1000))

            ' Counts the frames written to the left board during one second at the given speed.
            ' The first 100 ms pump lets the new speed take effect before counting starts.
            Dim passes = Function(speed As Integer)
                             form.trbSpeed_scan.Value = speed
                             Program.Pump(100)
                             Dim before As Integer = program.Frames(Program.LeftBoard).Length
                             Program.Pump(1000)
                             Return program.Frames(Program.LeftBoard).Length - before
                         End Function
            Dim slow As Integer = passes(10)
            Dim fast As Integer = passes(30)
            ' Speed 10 must give about 20 to 36 passes a second. Tripling the speed to 30 must
            ' more than double that rate.
            Assert.InRange(slow, 20, 36)
            Assert.True(fast > 2 * slow, $"{fast} passes a second at 30, {slow} at 10")
        End Using
    End Sub

    <Fact>
    Public Sub SettingsSavedAtShutdownComeBackAtTheNextStart()
        Using program As New Program()
            Dim form = program.Start()
            form.trbLevel.Value = 95
            form.trbSpeed_scan.Value = 25
            form.NumericSeconds.Value = 7
            Program.Click(form.chbTime)
            program.ClickCell(0, 4)
            form.Close()
            ' Saving and then reading a fresh MySettings instance checks what actually reached
            ' storage, not the values held in memory.
            My.Settings.Save()
            Dim saved As New My.MySettings()
            ' Autoeffect 2 is the time mode chosen by chbTime. Numb_eff 4 is the row clicked in
            ' column 0.
            Assert.Equal({95, 25, 7, 2, 4}, {saved.Level, saved.Speed, CInt(saved.Seconds), saved.Autoeffect, saved.Numb_eff})
            ' The test never changes these two colours. After saving they must still read (255,
            ' 192, 192) and red.
            Assert.Equal({Color.FromArgb(255, 192, 192).ToArgb(), Color.Red.ToArgb()}, {saved.LeftColor1.ToArgb(), saved.RightColor8.ToArgb()})

            ' A second start must restore the three controls, the time mode and the current effect
            ' from the saved settings.
            form = program.Start()
            Assert.Equal({95, 25, 7}, {form.trbLevel.Value, form.trbSpeed_scan.Value, CInt(form.NumericSeconds.Value)})
            Assert.True(form.chbTime.Checked)
            Assert.Equal(2, program.Field(Of Integer)("_autoEffectMode"))
            Assert.Equal(4, program.Field(Of Integer)("_currentEffect"))
            Assert.Equal(4, form.dgEffectos.CurrentRow.Index)
        End Using
    End Sub

    <Fact>
    Public Sub AutoHideHidesTheMinimisedWindowAndTrayDoubleClickBringsItBack()
        Using program As New Program()
            Dim form = program.Start()
            ' Auto-hide is on after a fresh start. Minimising must hide the window and leave only
            ' the tray icon showing.
            Assert.True(form.cbAutostart.Checked)
            form.WindowState = FormWindowState.Minimized
            Program.Pump(100)
            Assert.False(form.Visible)
            Assert.True(form.NotifyIcon.Visible)
            ' OnDoubleClick is protected, so it is invoked by reflection to act as a tray
            ' double-click.
            GetType(NotifyIcon).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.NotifyIcon, {EventArgs.Empty})
            Program.Pump(100)
            Assert.True(form.Visible)
            Assert.Equal(FormWindowState.Normal, form.WindowState)
        End Using
    End Sub

    <Fact>
    Public Sub WebsiteLinkOpensInTheSystemBrowser()
        Using program As New Program()
            Dim opened As String = Path.Combine(program.Folder, "opened")
            ' A shell script named xdg-open, put first on PATH, writes its first argument to the
            ' file opened. The test can then read which address the link asked the system to open.
            File.WriteAllText(Path.Combine(program.Folder, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > '" & opened & "'" & vbLf)
            Process.Start("chmod", "+x " & Path.Combine(program.Folder, "xdg-open")).WaitForExit()
            Environment.SetEnvironmentVariable("PATH", program.Folder & ":" & Environment.GetEnvironmentVariable("PATH"))
            Dim form = program.Start()
            GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.LinkLabel1, {New LinkLabelLinkClickedEventArgs(form.LinkLabel1.Links(0))})
            ' The wait requires non-empty text because the file can exist before echo has written
            ' to it.
            Assert.True(Program.WaitFor(Function() File.Exists(opened) AndAlso File.ReadAllText(opened).Trim() <> ""))
            Assert.Equal(form.LinkLabel1.Text, File.ReadAllText(opened).Trim())
        End Using
    End Sub

    <Fact>
    Public Sub ExitStopsCaptureClosesBoardsAndHidesTheTrayIcon()
        Using program As New Program()
            program.AddSound("loud", Program.Amplitude(26), 0)
            program.Attach(Program.LeftBoard)
            Dim form = program.Start()
            Assert.True(Program.WaitFor(Function() program.Frames(Program.LeftBoard).Length > 0))
            ' The thread is read before exit so it can still be joined after the form is disposed.
            Dim capture = program.Field(Of Thread)("_captureThread")
            form.Exits.PerformClick()
            Assert.True(form.IsDisposed)
            Assert.False(form.NotifyIcon.Visible)
            Assert.True(capture.Join(1000))
            Assert.False(program.Field(Of Boolean)("_leftAttached"))
            Assert.Equal(0, program.Field(Of Integer)("_leftHandle"))
            ' No frame may be written during the 200 ms after exit.
            Dim sent As Integer = program.Frames(Program.LeftBoard).Length
            Program.Pump(200)
            Assert.Equal(sent, program.Frames(Program.LeftBoard).Length)
        End Using
    End Sub

End Class
