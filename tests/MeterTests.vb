Imports System.Diagnostics
Imports System.Threading

Public Class MeterTests

    <Fact>
    Public Sub LampsBoardFramesAndTrayIconFollowTheSound()
        Using program As New Program()
            ' Full scale on the left and silence on the right.
            program.AddSound("loud-left", Program.Amplitude(26), 0)
            program.Attach(Program.LeftBoard)
            program.Attach(Program.RightBoard)
            ' The colours of the top left lamp and the bottom right lamp are checked again in the
            ' tray icon below.
            My.Settings.LeftColor8 = Color.Red
            My.Settings.RightColor1 = Color.Blue
            program.Start()
            ' Effect 0 lights only the lamp at the current step. That is step 8 on the full-scale
            ' left side and step 1 on the silent right side.
            Assert.True(Program.WaitFor(Function() program.Lamps("Left").SequenceEqual({0, 0, 0, 0, 0, 0, 0, 255})))
            Assert.Equal({255, 0, 0, 0, 0, 0, 0, 0}, program.Lamps("Right"))
            Assert.True(Program.WaitFor(Function() program.Frames(Program.LeftBoard).Length > 0 AndAlso program.Frames(Program.RightBoard).Length > 0))
            Program.Pump(200)
            ' Each frame is nine bytes, the first being 00. The lit lamp shows as FF in the second
            ' byte on the left board and in the last byte on the right board.
            Assert.Equal("00 FF 00 00 00 00 00 00 00", program.Frames(Program.LeftBoard).Last())
            Assert.Equal("00 00 00 00 00 00 00 00 FF", program.Frames(Program.RightBoard).Last())

            ' The pixels fit row 2 showing the left lamps and row 10 the right ones, with lamp 1
            ' at x 0 and lamp 8 at x 14. That gives red for the lit left lamp 8, black for the
            ' unlit left lamp 1 and blue for the lit right lamp 1. With both boards attached,
            ' (0,0) and (0,8) are lime.
            Dim tray As Bitmap = program.Form.NotifyIcon.Icon.ToBitmap()
            Assert.Equal(Color.Lime.ToArgb(), tray.GetPixel(0, 0).ToArgb())
            Assert.Equal(Color.Lime.ToArgb(), tray.GetPixel(0, 8).ToArgb())
            Assert.Equal(Color.Red.ToArgb(), tray.GetPixel(14, 2).ToArgb())
            Assert.Equal(Color.Black.ToArgb(), tray.GetPixel(0, 2).ToArgb())
            Assert.Equal(Color.Blue.ToArgb(), tray.GetPixel(0, 10).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub BoardsAreOpenedWhenAttachedAndClosedWhenGone()
        Using program As New Program()
            program.AddSound("quiet", 0, 0)
            program.Start()
            ' The board is attached after the start, so it must be noticed while the program is
            ' running.
            program.Attach(Program.RightBoard)
            Assert.True(Program.WaitFor(Function() program.Field(Of Boolean)("_rightAttached")))
            Assert.False(program.Field(Of Boolean)("_leftAttached"))
            Assert.NotEqual(0, program.Field(Of Integer)("_rightHandle"))
            Assert.True(Program.WaitFor(Function() program.Frames(Program.RightBoard).Length > 0))

            ' Deleting the board's file makes the board go away, and the flag and handle must be
            ' cleared within 1 s.
            File.Delete(Path.Combine(program.Folder, "boards", Program.RightBoard))
            Assert.True(Program.WaitFor(Function() Not program.Field(Of Boolean)("_rightAttached"), 1000))
            Assert.Equal(0, program.Field(Of Integer)("_rightHandle"))
            Program.Pump(100)
            ' With the right board gone, pixel (0,8) turns red, where it is lime with both boards
            ' attached.
            Assert.Equal(Color.FromArgb(255, 255, 0, 0).ToArgb(), program.Form.NotifyIcon.Icon.ToBitmap().GetPixel(0, 8).ToArgb())
        End Using
    End Sub

    ''' <summary>Offsets above the floor at each band's edges, and the step that each must light (effect 1, the bar).</summary>
    <Fact>
    Public Sub LevelsClimbTheStepLadderAsTheSoundCardChanges()
        ' The pairs mark the bands: offset 4 gives step 1, 5 to 8 step 2, 9 to 12 step 3, 13 to 15
        ' step 4, 16 to 18 step 5, 19 to 21 step 6, 22 to 24 step 7, and 25 and above step 8.
        Dim offsets = {4, 5, 8, 9, 12, 13, 15, 16, 18, 19, 21, 22, 24, 25}
        Dim steps = {1, 2, 2, 3, 3, 4, 4, 5, 5, 6, 6, 7, 7, 8}
        Using program As New Program()
            For i As Integer = 0 To offsets.Length - 1
                ' The two-digit suffix keeps the names in the same order as i, which the
                ' SelectedIndex below relies on.
                program.AddSound("level" & i.ToString("00"), Program.Amplitude(offsets(i)), 0)
            Next
            My.Settings.Numb_eff = 1
            program.Start()
            For i As Integer = 0 To offsets.Length - 1
                ' Each selection switches the capture device. The bar must then light exactly as
                ' many full lamps as the step.
                program.Form.cbSoundcard.SelectedIndex = i
                Dim lit As Integer = steps(i)
                Assert.True(Program.WaitFor(Function() program.Lamps("Left").Count(Function(b) b = 255) = lit, 1000),
                            $"offset {offsets(i)}: {String.Join(",", program.Lamps("Left"))}")
            Next
        End Using
    End Sub

    <Fact>
    Public Sub HeldLevelRisesAtOnceAndFallsByAQuarterOfTheGapEachPass()
        Using program As New Program()
            program.AddSound("a-loud", Program.Amplitude(26), 0)
            program.AddSound("b-silent", 0, 0)
            program.Start()
            ' Full scale sets _heldLeft to 100.
            Assert.True(Program.WaitFor(Function() program.Field(Of Integer)("_heldLeft") = 100))

            program.Form.cbSoundcard.SelectedIndex = 1
            ' Only changed values are recorded, polling every millisecond, so each pass's value
            ' has to be seen before the next pass replaces it.
            Dim seen As New List(Of Integer) From {100}
            Dim clock = Stopwatch.StartNew()
            Do While clock.ElapsedMilliseconds < 2000 AndAlso seen.Last() <> 74
                Dim held As Integer = program.Field(Of Integer)("_heldLeft")
                If held <> seen.Last() Then seen.Add(held)
                Thread.Sleep(1)
            Loop
            ' Each value is the previous one minus a quarter of its gap to 74, rounded down. For
            ' example, 100 − 26/4 = 93.5 gives 93, 93 − 19/4 = 88.25 gives 88, and finally 75 −
            ' 1/4 gives 74.
            Assert.Equal({100, 93, 88, 84, 81, 79, 77, 76, 75, 74}, seen)

            program.Form.cbSoundcard.SelectedIndex = 0
            ' After returning to full scale, the first new value seen must already be 100, with
            ' nothing in between.
            Assert.True(Program.WaitFor(Function() program.Field(Of Integer)("_heldLeft") <> 74))
            Assert.Equal(100, program.Field(Of Integer)("_heldLeft"))
        End Using
    End Sub

    <Fact>
    Public Sub EachEffectPaintsItsPatternForStepFour()
        Dim patterns As Integer()() = {
            ({0, 0, 0, 255, 0, 0, 0, 0}), ({255, 255, 255, 255, 0, 0, 0, 0}),
            ({140, 170, 200, 255, 0, 0, 0, 0}), ({125, 255, 125, 255, 0, 0, 0, 0}),
            ({0, 0, 125, 255, 125, 0, 0, 0}), ({140, 170, 0, 255, 0, 0, 0, 0}),
            ({255, 255, 255, 0, 255, 255, 255, 255}), ({110, 110, 110, 255, 110, 110, 110, 110}),
            ({110, 110, 110, 0, 110, 110, 110, 110}), ({0, 255, 0, 255, 0, 0, 0, 0}),
            ({0, 0, 0, 255, 0, 0, 0, 0}), ({110, 110, 110, 200, 110, 110, 110, 110})}
        Using program As New Program()
            ' Offset 14 falls in the band from 13 to 15, so every pattern is drawn at step 4.
            program.AddSound("step4", Program.Amplitude(14), 0)
            program.Start()
            ' Counting down from 11 makes the first click a real change, because the start leaves
            ' effect 0 selected.
            For effect As Integer = 11 To 0 Step -1
                program.ClickCell(0, effect)
                Dim expected = patterns(effect)
                Assert.True(Program.WaitFor(Function() program.Lamps("Left").SequenceEqual(expected), 1000),
                            $"effect {effect}: {String.Join(",", program.Lamps("Left"))}")
            Next
        End Using
    End Sub

End Class
