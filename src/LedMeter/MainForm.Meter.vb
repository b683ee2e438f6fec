Option Explicit On
Imports System.Threading
Imports Microsoft.DirectX.DirectSound
Namespace LedMeter
Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' Runs forever and never returns, so it occupies whatever thread calls it. Each pass reads the
    ''' latest capture and turns both channels into meter levels. It then paints the current effect
    ''' onto the sixteen lamps, may switch effect, sends the lamp frames and sleeps.
    ''' </summary>
    Public Sub updateProgress()
        While True
            ' The loop below reads indices (0..7, 0..1, 0). So _readShape must give the array at
            ' least 8 entries in the first dimension, 2 in the second and 1 in the third, or
            ' GetValue throws.
            Dim waveData As Array = _captureBuffer.Read(0, GetType(Short), LockFlag.FromWriteCursor, _readShape)
            ' Sum_Left changes meaning as the pass goes on. It starts as the sum of absolute
            ' samples, becomes their mean, then a level in shifted dB, and finally that level
            ' clamped to 74.._levelCeiling. After the clamps it is the reading that the held level
            ' is compared with, so any code added in between must know which stage it is reading.
            Dim Sum_Left As Integer = 0
            ' Sum_Right goes through the same four stages for the right channel. The two channels
            ' never mix, so a change to one side's arithmetic has to be copied to the other by
            ' hand.
            Dim Sum_Right As Integer = 0

            ' Sums the absolute values of the first eight samples of each channel; the sign test
            ' turns negative samples into positive contributions.
            For lp As Integer = 0 To 8 - 1
                ' The first index picks the sample and the second the channel, 0 for left and 1
                ' for right. GetValue returns an Object, which CShort turns back into a 16-bit
                ' value. Each sample is fetched twice, once for the sign test and once for the
                ' sum, and both fetches read the same element, so they agree. Only the first eight
                ' samples per channel take part, whatever else the array holds.
                If CShort(waveData.GetValue(lp, 0, 0)) < 0 Then ' Left
                    ' The subtraction is done in Integer, so a sample of -32768 adds 32768 without
                    ' overflowing Short. Eight full-scale samples sum to at most 262144.
                    Sum_Left -= CShort(waveData.GetValue(lp, 0, 0))
                Else
                    ' Zero and positive samples are added unchanged, and a sample of 0 adds
                    ' nothing. Eight samples of 32767 sum to 262136. For example, samples 100,
                    ' -200, 0, 50, -50, 300, -100, 0 give 100 + 200 + 0 + 50 + 50 + 300 + 100 + 0
                    ' = 800.
                    Sum_Left += CShort(waveData.GetValue(lp, 0, 0))
                End If
                ' The right channel is read at second index 1 and follows the same rule as the
                ' left: negative samples are subtracted, so each sample adds its magnitude.
                If CShort(waveData.GetValue(lp, 1, 0)) < 0 Then ' Right
                    ' As on the left, the subtraction happens in Integer, so a right sample of
                    ' -32768 adds 32768 to Sum_Right without overflowing Short.
                    Sum_Right -= CShort(waveData.GetValue(lp, 1, 0))
                Else
                    ' Zero and positive right samples are added unchanged, so after the loop
                    ' Sum_Right lies between 0 and 262144, as Sum_Left does.
                    Sum_Right += CShort(waveData.GetValue(lp, 1, 0))
                End If
            Next lp
            ' Integer division by 8 gives the mean absolute level, 0 to 32768; a sum of 8000 gives
            ' 1000.
            Sum_Left = Math.Abs(Sum_Left \ 8)
            ' The backslash operator is Integer division and truncates. The example sum of 800
            ' gives a mean of 100. Sums from 1 to 7 give 0, so they reach the silence guard below
            ' even though some samples were non-zero. The left mean, computed just before,
            ' truncates the same way.
            Sum_Right = Math.Abs(Sum_Right \ 8)
            ' Log10(0) is negative infinity, which cannot be stored in an Integer. Silence is
            ' therefore raised to 1, about -90.3 dB below full scale.
            If Sum_Left = 0 Then Sum_Left = 1
            ' The right channel gets the same guard. After these two guards both means lie in
            ' 1..32768, so the logarithm below is always finite and at most 0, since 32768 / 32768
            ' is 1.
            If Sum_Right = 0 Then Sum_Right = 1
            ' Level in dB relative to full scale (32768), shifted so that full scale lands on
            ' _levelCeiling; the Double result is rounded when stored in the Integer. A mean of
            ' 1000 gives 20·log10(1000/32768) ≈ -30.3, so an integer _levelCeiling N yields N - 30.
            Sum_Left = _levelCeiling + 20 * Math.Log10(Sum_Left / 32768)
            ' The "/" operator divides in Double, so small means keep their fraction. A mean of
            ' 100 gives 100 / 32768 ≈ 0.00305, and 20·log10 of that is ≈ -50.3, so for a
            ' whole-number _levelCeiling N the stored level is N - 50. Converting the Double to
            ' Integer rounds to the nearest whole number, with ties going to the even one. Because
            ' the logarithm is never above 0, a whole-number ceiling is never exceeded by this
            ' formula alone.
            Sum_Right = _levelCeiling + 20 * Math.Log10(Sum_Right / 32768)
            ' 74 is the meter's floor, and the same 74 is subtracted when _levelLeft and
            ' _levelRight are formed, so a level at the floor reads 0 there. These values must
            ' change together.
            If Sum_Left < 74 Then Sum_Left = 74
            ' Silence leaves a mean of 1, which gives a level of about _levelCeiling - 90 before
            ' clamping. The floor lifts that to 74 whenever the ceiling is below 164. So for any
            ' ceiling from 74 up to that bound, silent input sits exactly on the floor, with an
            ' offset of 0.
            If Sum_Right < 74 Then Sum_Right = 74
            ' The ceiling is applied after the floor, so if _levelCeiling were below 74 the ceiling
            ' would win and the level would end up under the floor.
            If Sum_Left > _levelCeiling Then Sum_Left = _levelCeiling
            ' After both clamps, each reading lies in 74.._levelCeiling whenever the ceiling is 74
            ' or more. The held levels, offsets and ladder that follow assume this range.
            If Sum_Right > _levelCeiling Then Sum_Right = _levelCeiling
            ' meterL, meterR, tmpL and tmpR take the held levels before they are updated below.
            ' The decay step depends on the gap between the old held level and the new reading, so
            ' this order matters.
            Dim meterL As Double = Sum_Left - _heldLeft
            ' meterR is positive when the right reading rose above the held level and negative
            ' when it fell. Its sign carries into varR, so in the falling branch varR is negative
            ' and adding it to tmpR moves the held level down.
            Dim meterR As Double = Sum_Right - _heldRight
            ' tmpL keeps the held level as a Double so that a fractional step can be added before
            ' truncating.
            Dim tmpL As Double = _heldLeft
            ' tmpR starts from the right held level before this pass changes it. In the falling
            ' branch _heldRight has not been touched yet when tmpR is used, so the two still agree
            ' at that point.
            Dim tmpR As Double = _heldRight

            ' One decay step is the gap divided by _levelDecayRate; with a rate above 1 the held
            ' level falls by that fraction of the remaining gap each pass.
            Dim varL As Double = meterL / _levelDecayRate
            ' stepL is the size of one decay step and is compared with the remaining gap in the
            ' falling branch. Since stepL is |gap| / _levelDecayRate, a rate of exactly 1 makes
            ' the step equal the gap, the strict test fails and the held level snaps to the
            ' reading at once. Any positive rate below 1 does the same, because its step is larger
            ' than the gap.
            Dim stepL As Double = Math.Abs(varL)
            ' varR is formed from meterR exactly as varL is from meterL, before either held level
            ' is changed on this pass.
            Dim varR As Double = meterR / _levelDecayRate
            ' stepR is the right channel's step size. It is compared with the right gap just as
            ' stepL is on the left.
            Dim stepR As Double = Math.Abs(varR)
            ' Rises are taken at once and only falls are slowed. After this line _heldLeft is
            ' never below Sum_Left, so the next test only handles a falling level.
            If _heldLeft < Sum_Left Then _heldLeft = Sum_Left
            ' When the held level equals the reading, both tests fail and the held level stays as
            ' it is. A rise has already been copied into _heldLeft on the line before, so this
            ' test is false for it on the same pass. Only a reading below the held level enters
            ' the decay.
            If _heldLeft > Sum_Left Then
                ' If one step would reach or pass the new reading, the held level snaps to it, so
                ' it never drops below Sum_Left. With rate 4, held 98 and reading 74 give a gap of
                ' 24 and a step of 6, so 98 becomes 92. On the next pass 92 - 4.5 = 87.5 truncates
                ' to 87.
                If stepL < Math.Abs(Sum_Left - _heldLeft) Then
                    ' varL is negative here, because meterL = Sum_Left - _heldLeft was taken while
                    ' the held level stood above the reading. With rate 4, held 90 and reading 74,
                    ' varL is -16 / 4 = -4, tmpL becomes 86.0, and the truncation below stores 86
                    ' as the held level the next pass starts from.
                    tmpL += varL
                    ' Fix truncates toward zero. For positive levels tmpL stays strictly above the
                    ' whole number Sum_Left here, so the truncated result is never below it.
                    _heldLeft = CInt(Fix(tmpL))
                Else
                    ' With a positive rate above 1, the step is always smaller than any non-zero
                    ' gap, so this branch runs only for rates of 1 or less, and the fall is then
                    ' immediate. With a higher rate the held level still reaches the reading
                    ' through truncation. With rate 4, held 76 and reading 74 give 75.5, stored as
                    ' 75; the next pass gives 74.75, stored as 74.
                    _heldLeft = Sum_Left
                End If
            End If
            ' Right channel: the same hold-and-decay rule, using _heldRight, meterR and stepR.
            If _heldRight < Sum_Right Then _heldRight = Sum_Right
            ' Because the right rise is copied at once on the line before, this test can be true
            ' only for a falling right reading, just as on the left.
            If _heldRight > Sum_Right Then
                ' With rate 2, held 90 and reading 80, the step is 5, so 90 becomes 85. The next
                ' passes give 82.5, stored as 82, then 81, then 80.5, stored as 80, which matches
                ' the reading and ends the decay.
                If stepR < Math.Abs(Sum_Right - _heldRight) Then
                    tmpR += varR
                    ' Fix has already removed the fraction, so CInt converts a whole Double
                    ' exactly and no rounding happens here. The only loss is the truncated
                    ' fraction.
                    _heldRight = CInt(Fix(tmpR))
                Else
                    ' This is the right channel's snap, taken for rates of 1 or less, so that
                    ' _heldRight lands exactly on the reading.
                    _heldRight = Sum_Right
                End If
            End If
            ' Offsets above the floor: _levelLeft follows the left channel and _levelRight the
            ' right channel. Both are 0 at the floor and at most _levelCeiling - 74.
            _levelLeft = _heldLeft - 74
            ' A held level of 90 gives an offset of 16, and a held level of 74 gives 0. The
            ' offsets use the held levels, not the raw readings, so every effect and the silence
            ' count see the decayed value.
            _levelRight = _heldRight - 74

            ' Maps the left offset to a lamp step 1..8: 0–4 → 1, 5–8 → 2, 9–12 → 3, 13–15 → 4,
            ' 16–18 → 5, 19–21 → 6, 22–24 → 7, above 24 → 8. The tests run in ascending order and
            ' each later match overwrites the earlier one, so they must stay in this order. A
            ' negative offset leaves _stepLeft at its previous value.
            If _levelLeft >= 0 Then _stepLeft = 1
            ' The ladder sets the step by overwriting. For an offset of 10, the tests for 0 or
            ' more, above 4 and above 8 all pass and the test above 12 fails, so the last write
            ' leaves _stepLeft at 3.
            If _levelLeft > 4 Then _stepLeft = 2
            If _levelLeft > 8 Then _stepLeft = 3
            ' The bands are 5, 4 and 4 offsets wide for steps 1 to 3, and 3 offsets wide for steps
            ' 4 to 7. Moving a bound here changes which step every step-driven effect shows for
            ' the same sound.
            If _levelLeft > 12 Then _stepLeft = 4
            If _levelLeft > 15 Then _stepLeft = 5
            If _levelLeft > 18 Then _stepLeft = 6
            If _levelLeft > 21 Then _stepLeft = 7
            ' Step 8 needs an offset of 25 or more, which is a held level of 99 or more. Readings
            ' can only reach that when _levelCeiling is at least 99; with a lower ceiling, step 8
            ' and effect 0's top lamp are never reached.
            If _levelLeft > 24 Then _stepLeft = 8
            ' The same ladder maps the right offset into _stepRight.
            If _levelRight >= 0 Then _stepRight = 1
            ' The right ladder reads _levelRight after the right decay has run, so the two sides
            ' can sit on different steps in the same pass. Offsets of 3 on the left and 20 on the
            ' right give steps 1 and 6.
            If _levelRight > 4 Then _stepRight = 2
            If _levelRight > 8 Then _stepRight = 3
            If _levelRight > 12 Then _stepRight = 4
            If _levelRight > 15 Then _stepRight = 5
            If _levelRight > 18 Then _stepRight = 6
            If _levelRight > 21 Then _stepRight = 7
            ' As on the left, a negative right offset matches none of these tests, so _stepRight
            ' keeps whatever value it held before this pass.
            If _levelRight > 24 Then _stepRight = 8


            ' Effects are separate If blocks, so only the block matching _currentEffect writes
            ' lamps; a value outside 0..11 writes none and the lamps keep their last brightness.
            ' Effect 0 lights exactly one lamp per side, the one whose band holds the offset. Its
            ' bounds repeat the ladder above and must change with it.
            If _currentEffect = 0 Then
                ' EfVUMeter
                If _levelLeft >= 0 And _levelLeft <= 4 Then
                    ' VB's And evaluates both comparisons, which is harmless here because they
                    ' only read a field. An offset of 4 lights lamp 1 alone, and 5 lights lamp 2
                    ' alone. Every lamp is written on each pass of this effect, so switching into
                    ' effect 0 clears whatever the previous effect left. A negative offset matches
                    ' no band and turns all eight lamps off, whereas the ladder keeps the old
                    ' step.
                    LeftLed1.Bright = 255
                Else
                    LeftLed1.Bright = 0
                End If
                If _levelLeft > 4 And _levelLeft <= 8 Then
                    LeftLed2.Bright = 255
                Else
                    LeftLed2.Bright = 0
                End If
                If _levelLeft > 8 And _levelLeft <= 12 Then
                    LeftLed3.Bright = 255
                Else
                    LeftLed3.Bright = 0
                End If
                If _levelLeft > 12 And _levelLeft <= 15 Then
                    LeftLed4.Bright = 255
                Else
                    LeftLed4.Bright = 0
                End If
                If _levelLeft > 15 And _levelLeft <= 18 Then
                    LeftLed5.Bright = 255
                Else
                    LeftLed5.Bright = 0
                End If
                If _levelLeft > 18 And _levelLeft <= 21 Then
                    LeftLed6.Bright = 255
                Else
                    LeftLed6.Bright = 0
                End If
                If _levelLeft > 21 And _levelLeft <= 24 Then
                    LeftLed7.Bright = 255
                Else
                    LeftLed7.Bright = 0
                End If
                If _levelLeft > 24 Then
                    ' The top band has no upper bound, so every offset from 25 up to _levelCeiling
                    ' - 74 lights lamp 8 alone.
                    LeftLed8.Bright = 255
                Else
                    LeftLed8.Bright = 0
                End If

                ' Right meter: the same bands, tested on _levelRight.
                If _levelRight >= 0 And _levelRight <= 4 Then
                    ' The right lamps follow _levelRight only, so a left offset of 10 and a right
                    ' offset of 30 light left lamp 3 and right lamp 8 in the same pass.
                    RightLed1.Bright = 255
                Else
                    RightLed1.Bright = 0
                End If
                If _levelRight > 4 And _levelRight <= 8 Then
                    RightLed2.Bright = 255
                Else
                    RightLed2.Bright = 0
                End If
                If _levelRight > 8 And _levelRight <= 12 Then
                    RightLed3.Bright = 255
                Else
                    RightLed3.Bright = 0
                End If
                If _levelRight > 12 And _levelRight <= 15 Then
                    RightLed4.Bright = 255
                Else
                    RightLed4.Bright = 0
                End If
                If _levelRight > 15 And _levelRight <= 18 Then
                    RightLed5.Bright = 255
                Else
                    RightLed5.Bright = 0
                End If
                If _levelRight > 18 And _levelRight <= 21 Then
                    RightLed6.Bright = 255
                Else
                    RightLed6.Bright = 0
                End If
                If _levelRight > 21 And _levelRight <= 24 Then
                    RightLed7.Bright = 255
                Else
                    RightLed7.Bright = 0
                End If
                If _levelRight > 24 Then
                    RightLed8.Bright = 255
                Else
                    RightLed8.Bright = 0
                End If

            End If

            ' Effect 1 is a bar: every lamp whose band starts at or below the offset is lit, so
            ' lamp 1 is on whenever the offset is 0 or more.
            If _currentEffect = 1 Then
                If _levelLeft >= 0 Then
                    ' The number of lamps lit equals the ladder step for the same offset. An
                    ' offset of 14 passes the tests for 0 or more, above 4, above 8 and above 12,
                    ' but not above 15, so lamps 1 to 4 light, matching step 4. Effect 1 reads the
                    ' offset directly, so a negative offset turns every lamp off here.
                    LeftLed1.Bright = 255
                Else
                    LeftLed1.Bright = 0
                End If
                If _levelLeft > 4 Then
                    LeftLed2.Bright = 255
                Else
                    LeftLed2.Bright = 0
                End If
                If _levelLeft > 8 Then
                    LeftLed3.Bright = 255
                Else
                    LeftLed3.Bright = 0
                End If
                If _levelLeft > 12 Then
                    LeftLed4.Bright = 255
                Else
                    LeftLed4.Bright = 0
                End If
                If _levelLeft > 15 Then
                    LeftLed5.Bright = 255
                Else
                    LeftLed5.Bright = 0
                End If
                If _levelLeft > 18 Then
                    LeftLed6.Bright = 255
                Else
                    LeftLed6.Bright = 0
                End If
                If _levelLeft > 21 Then
                    LeftLed7.Bright = 255
                Else
                    LeftLed7.Bright = 0
                End If
                If _levelLeft > 24 Then
                    ' Lamp 8 joins the bar only for offsets of 25 or more, so it lights only when
                    ' the held level is at least 99.
                    LeftLed8.Bright = 255
                Else
                    LeftLed8.Bright = 0
                End If

                If _levelRight >= 0 Then
                    ' The right bar is built from _levelRight with the same thresholds, so the two
                    ' bars can have different lengths in the same pass.
                    RightLed1.Bright = 255
                Else
                    RightLed1.Bright = 0
                End If
                If _levelRight > 4 Then
                    RightLed2.Bright = 255
                Else
                    RightLed2.Bright = 0
                End If
                If _levelRight > 8 Then
                    RightLed3.Bright = 255
                Else
                    RightLed3.Bright = 0
                End If
                If _levelRight > 12 Then
                    RightLed4.Bright = 255
                Else
                    RightLed4.Bright = 0
                End If
                If _levelRight > 15 Then
                    RightLed5.Bright = 255
                Else
                    RightLed5.Bright = 0
                End If
                If _levelRight > 18 Then
                    RightLed6.Bright = 255
                Else
                    RightLed6.Bright = 0
                End If
                If _levelRight > 21 Then
                    RightLed7.Bright = 255
                Else
                    RightLed7.Bright = 0
                End If
                If _levelRight > 24 Then
                    RightLed8.Bright = 255
                Else
                    RightLed8.Bright = 0
                End If
            End If

            ' Effect 2 lights lamps 1 up to the current step, with the top lamp at 255 and each
            ' lamp below it 30 dimmer; step 4 gives 140, 170, 200, 255. Lamps above the step are
            ' off.
            If _currentEffect = 2 Then ' Many pics
                ' None of these Select blocks has a Case Else, so a step outside 1..8 leaves that
                ' side's lamps as they were.
                Select Case _stepLeft
                    ' Every Case writes all eight lamps, so nothing from the previous step or
                    ' effect survives on this side. At step s, lamp s is 255, each lamp k below it
                    ' is 200 - 30·(s - 1 - k), and lamps above s are 0. At step 8, lamp 1 gets the
                    ' dimmest lit value, 20.
                    Case 1
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 2
                        ' At step 2, lamp 1 is 200, the first value of the descending series. Each
                        ' further step pushes the series down one lamp and adds the next value, 30
                        ' dimmer.
                        LeftLed1.Bright = 200
                        LeftLed2.Bright = 255
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 3
                        LeftLed1.Bright = 170
                        LeftLed2.Bright = 200
                        LeftLed3.Bright = 255
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 4
                        LeftLed1.Bright = 140
                        LeftLed2.Bright = 170
                        LeftLed3.Bright = 200
                        LeftLed4.Bright = 255
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 5
                        LeftLed1.Bright = 110
                        LeftLed2.Bright = 140
                        LeftLed3.Bright = 170
                        LeftLed4.Bright = 200
                        LeftLed5.Bright = 255
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 6
                        LeftLed1.Bright = 80
                        LeftLed2.Bright = 110
                        LeftLed3.Bright = 140
                        LeftLed4.Bright = 170
                        LeftLed5.Bright = 200
                        LeftLed6.Bright = 255
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 7
                        LeftLed1.Bright = 50
                        LeftLed2.Bright = 80
                        LeftLed3.Bright = 110
                        LeftLed4.Bright = 140
                        LeftLed5.Bright = 170
                        LeftLed6.Bright = 200
                        LeftLed7.Bright = 255
                        LeftLed8.Bright = 0
                    Case 8
                        LeftLed1.Bright = 20
                        LeftLed2.Bright = 50
                        LeftLed3.Bright = 80
                        LeftLed4.Bright = 110
                        LeftLed5.Bright = 140
                        LeftLed6.Bright = 170
                        LeftLed7.Bright = 200
                        ' At step 8 the series is complete, from 20 on lamp 1 to 200 on lamp 7,
                        ' with lamp 8 at 255.
                        LeftLed8.Bright = 255
                End Select
                ' The right meter repeats the left pattern, driven by _stepRight instead of
                ' _stepLeft.
                Select Case _stepRight
                    Case 1
                        ' The right Cases hold the same brightness table as the left, so any edit
                        ' to one table has to be copied to the other.
                        RightLed1.Bright = 255
                        RightLed2.Bright = 0
                        RightLed3.Bright = 0
                        RightLed4.Bright = 0
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 2
                        RightLed1.Bright = 200
                        RightLed2.Bright = 255
                        RightLed3.Bright = 0
                        RightLed4.Bright = 0
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 3
                        RightLed1.Bright = 170
                        RightLed2.Bright = 200
                        RightLed3.Bright = 255
                        RightLed4.Bright = 0
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 4
                        RightLed1.Bright = 140
                        RightLed2.Bright = 170
                        RightLed3.Bright = 200
                        RightLed4.Bright = 255
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 5
                        RightLed1.Bright = 110
                        RightLed2.Bright = 140
                        RightLed3.Bright = 170
                        RightLed4.Bright = 200
                        RightLed5.Bright = 255
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 6
                        RightLed1.Bright = 80
                        RightLed2.Bright = 110
                        RightLed3.Bright = 140
                        RightLed4.Bright = 170
                        RightLed5.Bright = 200
                        RightLed6.Bright = 255
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 7
                        RightLed1.Bright = 50
                        RightLed2.Bright = 80
                        RightLed3.Bright = 110
                        RightLed4.Bright = 140
                        RightLed5.Bright = 170
                        RightLed6.Bright = 200
                        RightLed7.Bright = 255
                        RightLed8.Bright = 0
                    Case 8
                        RightLed1.Bright = 20
                        RightLed2.Bright = 50
                        RightLed3.Bright = 80
                        RightLed4.Bright = 110
                        RightLed5.Bright = 140
                        RightLed6.Bright = 170
                        RightLed7.Bright = 200
                        RightLed8.Bright = 255
                End Select
            End If

            ' Effect 3: lamps up to the step alternate 255 and 125, counted down from the top
            ' lamp, which is always 255; step 4 gives 125, 255, 125, 255.
            If _currentEffect = 3 Then ' Many flash 
                Select Case _stepLeft
                    Case 1
                        ' Lamp k at or below step s is 255 when s - k is even and 125 when it is
                        ' odd, and lamps above s are 0. Step 5 gives 255, 125, 255, 125, 255 on
                        ' lamps 1 to 5.
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 2
                        ' At step 2, lamp 1 drops to 125. Because the pattern is anchored at the
                        ' top lamp, each change of the step by one swaps every lit lamp below it
                        ' between 255 and 125.
                        LeftLed1.Bright = 125
                        LeftLed2.Bright = 255
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 3
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 125
                        LeftLed3.Bright = 255
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 4
                        LeftLed1.Bright = 125
                        LeftLed2.Bright = 255
                        LeftLed3.Bright = 125
                        LeftLed4.Bright = 255
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 5
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 125
                        LeftLed3.Bright = 255
                        LeftLed4.Bright = 125
                        LeftLed5.Bright = 255
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 6
                        LeftLed1.Bright = 125
                        LeftLed2.Bright = 255
                        LeftLed3.Bright = 125
                        LeftLed4.Bright = 255
                        LeftLed5.Bright = 125
                        LeftLed6.Bright = 255
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 7
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 125
                        LeftLed3.Bright = 255
                        LeftLed4.Bright = 125
                        LeftLed5.Bright = 255
                        LeftLed6.Bright = 125
                        LeftLed7.Bright = 255
                        LeftLed8.Bright = 0
                    Case 8
                        LeftLed1.Bright = 125
                        LeftLed2.Bright = 255
                        LeftLed3.Bright = 125
                        LeftLed4.Bright = 255
                        LeftLed5.Bright = 125
                        LeftLed6.Bright = 255
                        LeftLed7.Bright = 125
                        ' At step 8 the even lamps are at 255 and the odd ones at 125. The top
                        ' lamp is still 255, as in every Case of this effect.
                        LeftLed8.Bright = 255
                End Select
                Select Case _stepRight
                    Case 1
                        ' The right table repeats the left one value for value and is driven by
                        ' _stepRight.
                        RightLed1.Bright = 255
                        RightLed2.Bright = 0
                        RightLed3.Bright = 0
                        RightLed4.Bright = 0
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 2
                        RightLed1.Bright = 125
                        RightLed2.Bright = 255
                        RightLed3.Bright = 0
                        RightLed4.Bright = 0
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 3
                        RightLed1.Bright = 255
                        RightLed2.Bright = 125
                        RightLed3.Bright = 255
                        RightLed4.Bright = 0
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 4
                        RightLed1.Bright = 125
                        RightLed2.Bright = 255
                        RightLed3.Bright = 125
                        RightLed4.Bright = 255
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 5
                        RightLed1.Bright = 255
                        RightLed2.Bright = 125
                        RightLed3.Bright = 255
                        RightLed4.Bright = 125
                        RightLed5.Bright = 255
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 6
                        RightLed1.Bright = 125
                        RightLed2.Bright = 255
                        RightLed3.Bright = 125
                        RightLed4.Bright = 255
                        RightLed5.Bright = 125
                        RightLed6.Bright = 255
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 7
                        RightLed1.Bright = 255
                        RightLed2.Bright = 125
                        RightLed3.Bright = 255
                        RightLed4.Bright = 125
                        RightLed5.Bright = 255
                        RightLed6.Bright = 125
                        RightLed7.Bright = 255
                        RightLed8.Bright = 0
                    Case 8
                        RightLed1.Bright = 125
                        RightLed2.Bright = 255
                        RightLed3.Bright = 125
                        RightLed4.Bright = 255
                        RightLed5.Bright = 125
                        RightLed6.Bright = 255
                        RightLed7.Bright = 125
                        RightLed8.Bright = 255
                End Select
            End If

            ' Effect 4: the lamp at the step is 255 and its direct neighbours 125; at steps 1 and
            ' 8 only one neighbour exists.
            If _currentEffect = 4 Then ' Moving filter
                Select Case _stepLeft
                    Case 1
                        ' Only a window of up to three lamps is lit, reading 125, 255, 125 from
                        ' the lamp below the step to the lamp above it. Everything else is 0,
                        ' unlike effects 2 and 3, which keep the lamps below lit. At step 1 there
                        ' is no lamp below, so lamp 1 is 255, lamp 2 is 125 and only two lamps are
                        ' lit.
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 125
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 2
                        ' From step 2 to step 7 the window has both neighbours. Each step moves it
                        ' up one lamp, and the lamp that leaves the window is set back to 0 in the
                        ' same Case.
                        LeftLed1.Bright = 125
                        LeftLed2.Bright = 255
                        LeftLed3.Bright = 125
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 3
                        LeftLed1.Bright = 0
                        LeftLed2.Bright = 125
                        LeftLed3.Bright = 255
                        LeftLed4.Bright = 125
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 4
                        LeftLed1.Bright = 0
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 125
                        LeftLed4.Bright = 255
                        LeftLed5.Bright = 125
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 5
                        LeftLed1.Bright = 0
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 125
                        LeftLed5.Bright = 255
                        LeftLed6.Bright = 125
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 6
                        LeftLed1.Bright = 0
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 125
                        LeftLed6.Bright = 255
                        LeftLed7.Bright = 125
                        LeftLed8.Bright = 0
                    Case 7
                        LeftLed1.Bright = 0
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 125
                        LeftLed7.Bright = 255
                        LeftLed8.Bright = 125
                    Case 8
                        LeftLed1.Bright = 0
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 125
                        ' At step 8 there is no lamp above the step, so lamp 7 is 125, lamp 8 is
                        ' 255 and the rest are off.
                        LeftLed8.Bright = 255
                End Select
                Select Case _stepRight
                    Case 1
                        ' The right window uses the same table and moves with _stepRight
                        ' independently of the left one.
                        RightLed1.Bright = 255
                        RightLed2.Bright = 125
                        RightLed3.Bright = 0
                        RightLed4.Bright = 0
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 2
                        RightLed1.Bright = 125
                        RightLed2.Bright = 255
                        RightLed3.Bright = 125
                        RightLed4.Bright = 0
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 3
                        RightLed1.Bright = 0
                        RightLed2.Bright = 125
                        RightLed3.Bright = 255
                        RightLed4.Bright = 125
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 4
                        RightLed1.Bright = 0
                        RightLed2.Bright = 0
                        RightLed3.Bright = 125
                        RightLed4.Bright = 255
                        RightLed5.Bright = 125
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 5
                        RightLed1.Bright = 0
                        RightLed2.Bright = 0
                        RightLed3.Bright = 0
                        RightLed4.Bright = 125
                        RightLed5.Bright = 255
                        RightLed6.Bright = 125
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 6
                        RightLed1.Bright = 0
                        RightLed2.Bright = 0
                        RightLed3.Bright = 0
                        RightLed4.Bright = 0
                        RightLed5.Bright = 125
                        RightLed6.Bright = 255
                        RightLed7.Bright = 125
                        RightLed8.Bright = 0
                    Case 7
                        RightLed1.Bright = 0
                        RightLed2.Bright = 0
                        RightLed3.Bright = 0
                        RightLed4.Bright = 0
                        RightLed5.Bright = 0
                        RightLed6.Bright = 125
                        RightLed7.Bright = 255
                        RightLed8.Bright = 125
                    Case 8
                        RightLed1.Bright = 0
                        RightLed2.Bright = 0
                        RightLed3.Bright = 0
                        RightLed4.Bright = 0
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 125
                        RightLed8.Bright = 255
                End Select
            End If

            ' Effect 5 is effect 2 with the lamp just below the top turned off; step 4 gives 140,
            ' 170, 0, 255.
            If _currentEffect = 5 Then
                ' many pics
                Select Case _stepLeft
                    Case 1
                        ' Step 1 matches effect 2, because there is no lamp below the top to turn
                        ' off.
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 2
                        ' At step 2, lamp 1 is the lamp just below the top, so it is 0 and lamp 2
                        ' is the only one lit. From step 3 on, the series below the gap keeps
                        ' effect 2's values.
                        LeftLed1.Bright = 0
                        LeftLed2.Bright = 255
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 3
                        LeftLed1.Bright = 170
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 255
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 4
                        LeftLed1.Bright = 140
                        LeftLed2.Bright = 170
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 255
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 5
                        LeftLed1.Bright = 110
                        LeftLed2.Bright = 140
                        LeftLed3.Bright = 170
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 255
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 6
                        LeftLed1.Bright = 80
                        LeftLed2.Bright = 110
                        LeftLed3.Bright = 140
                        LeftLed4.Bright = 170
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 255
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 7
                        LeftLed1.Bright = 50
                        LeftLed2.Bright = 80
                        LeftLed3.Bright = 110
                        LeftLed4.Bright = 140
                        LeftLed5.Bright = 170
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 255
                        LeftLed8.Bright = 0
                    Case 8
                        LeftLed1.Bright = 20
                        LeftLed2.Bright = 50
                        LeftLed3.Bright = 80
                        LeftLed4.Bright = 110
                        LeftLed5.Bright = 140
                        LeftLed6.Bright = 170
                        LeftLed7.Bright = 0
                        ' Step 8 reads 20, 50, 80, 110, 140, 170, 0, 255 from lamp 1 to lamp 8,
                        ' which is effect 2's step 8 with lamp 7 turned off.
                        LeftLed8.Bright = 255
                End Select
                Select Case _stepRight
                    Case 1
                        ' The right table is the same as the left. Keeping it equal to effect 2
                        ' apart from the single 0 preserves the relation between the two effects.
                        RightLed1.Bright = 255
                        RightLed2.Bright = 0
                        RightLed3.Bright = 0
                        RightLed4.Bright = 0
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 2
                        RightLed1.Bright = 0
                        RightLed2.Bright = 255
                        RightLed3.Bright = 0
                        RightLed4.Bright = 0
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 3
                        RightLed1.Bright = 170
                        RightLed2.Bright = 0
                        RightLed3.Bright = 255
                        RightLed4.Bright = 0
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 4
                        RightLed1.Bright = 140
                        RightLed2.Bright = 170
                        RightLed3.Bright = 0
                        RightLed4.Bright = 255
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 5
                        RightLed1.Bright = 110
                        RightLed2.Bright = 140
                        RightLed3.Bright = 170
                        RightLed4.Bright = 0
                        RightLed5.Bright = 255
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 6
                        RightLed1.Bright = 80
                        RightLed2.Bright = 110
                        RightLed3.Bright = 140
                        RightLed4.Bright = 170
                        RightLed5.Bright = 0
                        RightLed6.Bright = 255
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 7
                        RightLed1.Bright = 50
                        RightLed2.Bright = 80
                        RightLed3.Bright = 110
                        RightLed4.Bright = 140
                        RightLed5.Bright = 170
                        RightLed6.Bright = 0
                        RightLed7.Bright = 255
                        RightLed8.Bright = 0
                    Case 8
                        RightLed1.Bright = 20
                        RightLed2.Bright = 50
                        RightLed3.Bright = 80
                        RightLed4.Bright = 110
                        RightLed5.Bright = 140
                        RightLed6.Bright = 170
                        RightLed7.Bright = 0
                        RightLed8.Bright = 255
                End Select
            End If

            ' Effect 6 lights every lamp at 255 except the one at the step, which is off.
            If _currentEffect = 6 Then
                ' Picture
                Select Case _stepLeft
                    Case 1
                        ' Each Case lights exactly seven of the eight lamps at 255, and the lamp
                        ' at the step is the only dark one. At step 1 that is lamp 1.
                        LeftLed1.Bright = 0
                        LeftLed2.Bright = 255
                        LeftLed3.Bright = 255
                        LeftLed4.Bright = 255
                        LeftLed5.Bright = 255
                        LeftLed6.Bright = 255
                        LeftLed7.Bright = 255
                        LeftLed8.Bright = 255
                    Case 2
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 255
                        LeftLed4.Bright = 255
                        LeftLed5.Bright = 255
                        LeftLed6.Bright = 255
                        LeftLed7.Bright = 255
                        LeftLed8.Bright = 255
                    Case 3
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 255
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 255
                        LeftLed5.Bright = 255
                        LeftLed6.Bright = 255
                        LeftLed7.Bright = 255
                        LeftLed8.Bright = 255
                    Case 4
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 255
                        LeftLed3.Bright = 255
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 255
                        LeftLed6.Bright = 255
                        LeftLed7.Bright = 255
                        LeftLed8.Bright = 255
                    Case 5
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 255
                        LeftLed3.Bright = 255
                        LeftLed4.Bright = 255
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 255
                        LeftLed7.Bright = 255
                        LeftLed8.Bright = 255
                    Case 6
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 255
                        LeftLed3.Bright = 255
                        LeftLed4.Bright = 255
                        LeftLed5.Bright = 255
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 255
                        LeftLed8.Bright = 255
                    Case 7
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 255
                        LeftLed3.Bright = 255
                        LeftLed4.Bright = 255
                        LeftLed5.Bright = 255
                        LeftLed6.Bright = 255
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 255
                    Case 8
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 255
                        LeftLed3.Bright = 255
                        LeftLed4.Bright = 255
                        LeftLed5.Bright = 255
                        LeftLed6.Bright = 255
                        LeftLed7.Bright = 255
                        LeftLed8.Bright = 0
                End Select
                Select Case _stepRight
                    Case 1
                        ' The right side uses the same inverted pattern, so with steps 2 and 5 the
                        ' left has lamp 2 dark and the right lamp 5 dark.
                        RightLed1.Bright = 0
                        RightLed2.Bright = 255
                        RightLed3.Bright = 255
                        RightLed4.Bright = 255
                        RightLed5.Bright = 255
                        RightLed6.Bright = 255
                        RightLed7.Bright = 255
                        RightLed8.Bright = 255
                    Case 2
                        RightLed1.Bright = 255
                        RightLed2.Bright = 0
                        RightLed3.Bright = 255
                        RightLed4.Bright = 255
                        RightLed5.Bright = 255
                        RightLed6.Bright = 255
                        RightLed7.Bright = 255
                        RightLed8.Bright = 255
                    Case 3
                        RightLed1.Bright = 255
                        RightLed2.Bright = 255
                        RightLed3.Bright = 0
                        RightLed4.Bright = 255
                        RightLed5.Bright = 255
                        RightLed6.Bright = 255
                        RightLed7.Bright = 255
                        RightLed8.Bright = 255
                    Case 4
                        RightLed1.Bright = 255
                        RightLed2.Bright = 255
                        RightLed3.Bright = 255
                        RightLed4.Bright = 0
                        RightLed5.Bright = 255
                        RightLed6.Bright = 255
                        RightLed7.Bright = 255
                        RightLed8.Bright = 255
                    Case 5
                        RightLed1.Bright = 255
                        RightLed2.Bright = 255
                        RightLed3.Bright = 255
                        RightLed4.Bright = 255
                        RightLed5.Bright = 0
                        RightLed6.Bright = 255
                        RightLed7.Bright = 255
                        RightLed8.Bright = 255
                    Case 6
                        RightLed1.Bright = 255
                        RightLed2.Bright = 255
                        RightLed3.Bright = 255
                        RightLed4.Bright = 255
                        RightLed5.Bright = 255
                        RightLed6.Bright = 0
                        RightLed7.Bright = 255
                        RightLed8.Bright = 255
                    Case 7
                        RightLed1.Bright = 255
                        RightLed2.Bright = 255
                        RightLed3.Bright = 255
                        RightLed4.Bright = 255
                        RightLed5.Bright = 255
                        RightLed6.Bright = 255
                        RightLed7.Bright = 0
                        RightLed8.Bright = 255
                    Case 8
                        RightLed1.Bright = 255
                        RightLed2.Bright = 255
                        RightLed3.Bright = 255
                        RightLed4.Bright = 255
                        RightLed5.Bright = 255
                        RightLed6.Bright = 255
                        RightLed7.Bright = 255
                        RightLed8.Bright = 0
                End Select
            End If

            ' Effect 7: the lamp at the step is 255 and all other lamps share a background that
            ' rises with the step, 20 at step 1 up to 200 at step 7. Step 8 lights all eight at
            ' 255.
            If _currentEffect = 7 Then
                ' Picture
                Select Case _stepLeft
                    Case 1
                        ' The background at step s is 20 + 30·(s - 1): 20 at step 1, 110 at step 4
                        ' and 200 at step 7. The lamp at the step is always 255, so the gap
                        ' between it and the background shrinks as the step rises.
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 20
                        LeftLed3.Bright = 20
                        LeftLed4.Bright = 20
                        LeftLed5.Bright = 20
                        LeftLed6.Bright = 20
                        LeftLed7.Bright = 20
                        LeftLed8.Bright = 20
                    Case 2
                        LeftLed1.Bright = 50
                        LeftLed2.Bright = 255
                        LeftLed3.Bright = 50
                        LeftLed4.Bright = 50
                        LeftLed5.Bright = 50
                        LeftLed6.Bright = 50
                        LeftLed7.Bright = 50
                        LeftLed8.Bright = 50
                    Case 3
                        LeftLed1.Bright = 80
                        LeftLed2.Bright = 80
                        LeftLed3.Bright = 255
                        LeftLed4.Bright = 80
                        LeftLed5.Bright = 80
                        LeftLed6.Bright = 80
                        LeftLed7.Bright = 80
                        LeftLed8.Bright = 80
                    Case 4
                        LeftLed1.Bright = 110
                        LeftLed2.Bright = 110
                        LeftLed3.Bright = 110
                        LeftLed4.Bright = 255
                        LeftLed5.Bright = 110
                        LeftLed6.Bright = 110
                        LeftLed7.Bright = 110
                        LeftLed8.Bright = 110
                    Case 5
                        LeftLed1.Bright = 140
                        LeftLed2.Bright = 140
                        LeftLed3.Bright = 140
                        LeftLed4.Bright = 140
                        LeftLed5.Bright = 255
                        LeftLed6.Bright = 140
                        LeftLed7.Bright = 140
                        LeftLed8.Bright = 140
                    Case 6
                        LeftLed1.Bright = 170
                        LeftLed2.Bright = 170
                        LeftLed3.Bright = 170
                        LeftLed4.Bright = 170
                        LeftLed5.Bright = 170
                        LeftLed6.Bright = 255
                        LeftLed7.Bright = 170
                        LeftLed8.Bright = 170
                    Case 7
                        LeftLed1.Bright = 200
                        LeftLed2.Bright = 200
                        LeftLed3.Bright = 200
                        LeftLed4.Bright = 200
                        LeftLed5.Bright = 200
                        LeftLed6.Bright = 200
                        LeftLed7.Bright = 255
                        LeftLed8.Bright = 200
                    Case 8
                        ' Step 8 does not continue the series, which would give 230. It sets all
                        ' eight lamps to 255, so the lamp at the step can't be told apart from the
                        ' others.
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 255
                        LeftLed3.Bright = 255
                        LeftLed4.Bright = 255
                        LeftLed5.Bright = 255
                        LeftLed6.Bright = 255
                        LeftLed7.Bright = 255
                        LeftLed8.Bright = 255
                End Select
                Select Case _stepRight
                    Case 1
                        ' The right background follows _stepRight, so the two sides can show
                        ' different background levels in the same pass.
                        RightLed1.Bright = 255
                        RightLed2.Bright = 20
                        RightLed3.Bright = 20
                        RightLed4.Bright = 20
                        RightLed5.Bright = 20
                        RightLed6.Bright = 20
                        RightLed7.Bright = 20
                        RightLed8.Bright = 20
                    Case 2
                        RightLed1.Bright = 50
                        RightLed2.Bright = 255
                        RightLed3.Bright = 50
                        RightLed4.Bright = 50
                        RightLed5.Bright = 50
                        RightLed6.Bright = 50
                        RightLed7.Bright = 50
                        RightLed8.Bright = 50
                    Case 3
                        RightLed1.Bright = 80
                        RightLed2.Bright = 80
                        RightLed3.Bright = 255
                        RightLed4.Bright = 80
                        RightLed5.Bright = 80
                        RightLed6.Bright = 80
                        RightLed7.Bright = 80
                        RightLed8.Bright = 80
                    Case 4
                        RightLed1.Bright = 110
                        RightLed2.Bright = 110
                        RightLed3.Bright = 110
                        RightLed4.Bright = 255
                        RightLed5.Bright = 110
                        RightLed6.Bright = 110
                        RightLed7.Bright = 110
                        RightLed8.Bright = 110
                    Case 5
                        RightLed1.Bright = 140
                        RightLed2.Bright = 140
                        RightLed3.Bright = 140
                        RightLed4.Bright = 140
                        RightLed5.Bright = 255
                        RightLed6.Bright = 140
                        RightLed7.Bright = 140
                        RightLed8.Bright = 140
                    Case 6
                        RightLed1.Bright = 170
                        RightLed2.Bright = 170
                        RightLed3.Bright = 170
                        RightLed4.Bright = 170
                        RightLed5.Bright = 170
                        RightLed6.Bright = 255
                        RightLed7.Bright = 170
                        RightLed8.Bright = 170
                    Case 7
                        RightLed1.Bright = 200
                        RightLed2.Bright = 200
                        RightLed3.Bright = 200
                        RightLed4.Bright = 200
                        RightLed5.Bright = 200
                        RightLed6.Bright = 200
                        RightLed7.Bright = 255
                        RightLed8.Bright = 200
                    Case 8
                        RightLed1.Bright = 255
                        RightLed2.Bright = 255
                        RightLed3.Bright = 255
                        RightLed4.Bright = 255
                        RightLed5.Bright = 255
                        RightLed6.Bright = 255
                        RightLed7.Bright = 255
                        RightLed8.Bright = 255
                End Select
            End If


            ' Effect 8 uses effect 7's rising background but turns the lamp at the step off. Step
            ' 8 lights lamps 1–7 at 255 with lamp 8 off.
            If _currentEffect = 8 Then
                ' Picture
                Select Case _stepLeft
                    Case 1
                        ' Effect 8 keeps effect 7's background but sets the lamp at the step to 0,
                        ' so the dark lamp stands out more as the background rises, from 20 at
                        ' step 1 to 200 at step 7.
                        LeftLed1.Bright = 0
                        LeftLed2.Bright = 20
                        LeftLed3.Bright = 20
                        LeftLed4.Bright = 20
                        LeftLed5.Bright = 20
                        LeftLed6.Bright = 20
                        LeftLed7.Bright = 20
                        LeftLed8.Bright = 20
                    Case 2
                        LeftLed1.Bright = 50
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 50
                        LeftLed4.Bright = 50
                        LeftLed5.Bright = 50
                        LeftLed6.Bright = 50
                        LeftLed7.Bright = 50
                        LeftLed8.Bright = 50
                    Case 3
                        LeftLed1.Bright = 80
                        LeftLed2.Bright = 80
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 80
                        LeftLed5.Bright = 80
                        LeftLed6.Bright = 80
                        LeftLed7.Bright = 80
                        LeftLed8.Bright = 80
                    Case 4
                        LeftLed1.Bright = 110
                        LeftLed2.Bright = 110
                        LeftLed3.Bright = 110
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 110
                        LeftLed6.Bright = 110
                        LeftLed7.Bright = 110
                        LeftLed8.Bright = 110
                    Case 5
                        LeftLed1.Bright = 140
                        LeftLed2.Bright = 140
                        LeftLed3.Bright = 140
                        LeftLed4.Bright = 140
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 140
                        LeftLed7.Bright = 140
                        LeftLed8.Bright = 140
                    Case 6
                        LeftLed1.Bright = 170
                        LeftLed2.Bright = 170
                        LeftLed3.Bright = 170
                        LeftLed4.Bright = 170
                        LeftLed5.Bright = 170
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 170
                        LeftLed8.Bright = 170
                    Case 7
                        LeftLed1.Bright = 200
                        LeftLed2.Bright = 200
                        LeftLed3.Bright = 200
                        LeftLed4.Bright = 200
                        LeftLed5.Bright = 200
                        LeftLed6.Bright = 200
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 200
                    Case 8
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 255
                        LeftLed3.Bright = 255
                        LeftLed4.Bright = 255
                        LeftLed5.Bright = 255
                        LeftLed6.Bright = 255
                        LeftLed7.Bright = 255
                        ' Step 8 has lamps 1 to 7 at 255 and lamp 8 off, the same frame as step 8
                        ' of effect 11.
                        LeftLed8.Bright = 0
                End Select
                Select Case _stepRight
                    Case 1
                        ' The right table repeats the left one, driven by _stepRight.
                        RightLed1.Bright = 0
                        RightLed2.Bright = 20
                        RightLed3.Bright = 20
                        RightLed4.Bright = 20
                        RightLed5.Bright = 20
                        RightLed6.Bright = 20
                        RightLed7.Bright = 20
                        RightLed8.Bright = 20
                    Case 2
                        RightLed1.Bright = 50
                        RightLed2.Bright = 0
                        RightLed3.Bright = 50
                        RightLed4.Bright = 50
                        RightLed5.Bright = 50
                        RightLed6.Bright = 50
                        RightLed7.Bright = 50
                        RightLed8.Bright = 50
                    Case 3
                        RightLed1.Bright = 80
                        RightLed2.Bright = 80
                        RightLed3.Bright = 0
                        RightLed4.Bright = 80
                        RightLed5.Bright = 80
                        RightLed6.Bright = 80
                        RightLed7.Bright = 80
                        RightLed8.Bright = 80
                    Case 4
                        RightLed1.Bright = 110
                        RightLed2.Bright = 110
                        RightLed3.Bright = 110
                        RightLed4.Bright = 0
                        RightLed5.Bright = 110
                        RightLed6.Bright = 110
                        RightLed7.Bright = 110
                        RightLed8.Bright = 110
                    Case 5
                        RightLed1.Bright = 140
                        RightLed2.Bright = 140
                        RightLed3.Bright = 140
                        RightLed4.Bright = 140
                        RightLed5.Bright = 0
                        RightLed6.Bright = 140
                        RightLed7.Bright = 140
                        RightLed8.Bright = 140
                    Case 6
                        RightLed1.Bright = 170
                        RightLed2.Bright = 170
                        RightLed3.Bright = 170
                        RightLed4.Bright = 170
                        RightLed5.Bright = 170
                        RightLed6.Bright = 0
                        RightLed7.Bright = 170
                        RightLed8.Bright = 170
                    Case 7
                        RightLed1.Bright = 200
                        RightLed2.Bright = 200
                        RightLed3.Bright = 200
                        RightLed4.Bright = 200
                        RightLed5.Bright = 200
                        RightLed6.Bright = 200
                        RightLed7.Bright = 0
                        RightLed8.Bright = 200
                    Case 8
                        RightLed1.Bright = 255
                        RightLed2.Bright = 255
                        RightLed3.Bright = 255
                        RightLed4.Bright = 255
                        RightLed5.Bright = 255
                        RightLed6.Bright = 255
                        RightLed7.Bright = 255
                        RightLed8.Bright = 0
                End Select
            End If


            ' Effect 9 lights two lamps at 255, the one at the step and the one two below it;
            ' steps 1 and 2 light only one lamp.
            If _currentEffect = 9 Then
                ' many pics
                Select Case _stepLeft
                    Case 1
                        ' Lamp s and lamp s - 2 are lit at 255 and all other lamps are 0. At steps
                        ' 1 and 2 the lower partner would be lamp -1 or 0, so only one lamp
                        ' lights.
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 2
                        LeftLed1.Bright = 0
                        LeftLed2.Bright = 255
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 3
                        ' At step 3 the pair is lamps 1 and 3. From here to step 8 the pair moves
                        ' up together, with lamp s - 1 between them always dark.
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 255
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 4
                        LeftLed1.Bright = 0
                        LeftLed2.Bright = 255
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 255
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 5
                        LeftLed1.Bright = 0
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 255
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 255
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 6
                        LeftLed1.Bright = 0
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 255
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 255
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 7
                        LeftLed1.Bright = 0
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 255
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 255
                        LeftLed8.Bright = 0
                    Case 8
                        LeftLed1.Bright = 0
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 255
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 255
                End Select
                Select Case _stepRight
                    Case 1
                        ' The right pair follows _stepRight with the same spacing of two lamps.
                        RightLed1.Bright = 255
                        RightLed2.Bright = 0
                        RightLed3.Bright = 0
                        RightLed4.Bright = 0
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 2
                        RightLed1.Bright = 0
                        RightLed2.Bright = 255
                        RightLed3.Bright = 0
                        RightLed4.Bright = 0
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 3
                        RightLed1.Bright = 255
                        RightLed2.Bright = 0
                        RightLed3.Bright = 255
                        RightLed4.Bright = 0
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 4
                        RightLed1.Bright = 0
                        RightLed2.Bright = 255
                        RightLed3.Bright = 0
                        RightLed4.Bright = 255
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 5
                        RightLed1.Bright = 0
                        RightLed2.Bright = 0
                        RightLed3.Bright = 255
                        RightLed4.Bright = 0
                        RightLed5.Bright = 255
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 6
                        RightLed1.Bright = 0
                        RightLed2.Bright = 0
                        RightLed3.Bright = 0
                        RightLed4.Bright = 255
                        RightLed5.Bright = 0
                        RightLed6.Bright = 255
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 7
                        RightLed1.Bright = 0
                        RightLed2.Bright = 0
                        RightLed3.Bright = 0
                        RightLed4.Bright = 0
                        RightLed5.Bright = 255
                        RightLed6.Bright = 0
                        RightLed7.Bright = 255
                        RightLed8.Bright = 0
                    Case 8
                        RightLed1.Bright = 0
                        RightLed2.Bright = 0
                        RightLed3.Bright = 0
                        RightLed4.Bright = 0
                        RightLed5.Bright = 0
                        RightLed6.Bright = 255
                        RightLed7.Bright = 0
                        RightLed8.Bright = 255
                End Select
            End If

            ' Effect 10 lights a single lamp at steps 1–7 and all eight at step 8.
            If _currentEffect = 10 Then
                ' Many pics
                Select Case _stepLeft
                    Case 1
                        ' For steps 1 to 7 this lights the same single lamp as effect 0 does for
                        ' the same offset, because effect 0's bands match the ladder. The two
                        ' differ in two cases: step 8 lights every lamp here but only lamp 8 in
                        ' effect 0, and a negative offset leaves these lamps unchanged while
                        ' effect 0 turns them all off.
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 2
                        LeftLed1.Bright = 0
                        LeftLed2.Bright = 255
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 3
                        LeftLed1.Bright = 0
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 255
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 4
                        LeftLed1.Bright = 0
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 255
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 5
                        LeftLed1.Bright = 0
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 255
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 6
                        LeftLed1.Bright = 0
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 255
                        LeftLed7.Bright = 0
                        LeftLed8.Bright = 0
                    Case 7
                        LeftLed1.Bright = 0
                        LeftLed2.Bright = 0
                        LeftLed3.Bright = 0
                        LeftLed4.Bright = 0
                        LeftLed5.Bright = 0
                        LeftLed6.Bright = 0
                        LeftLed7.Bright = 255
                        LeftLed8.Bright = 0
                    Case 8
                        ' Step 8 sets the whole side to 255.
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 255
                        LeftLed3.Bright = 255
                        LeftLed4.Bright = 255
                        LeftLed5.Bright = 255
                        LeftLed6.Bright = 255
                        LeftLed7.Bright = 255
                        LeftLed8.Bright = 255
                End Select
                Select Case _stepRight
                    Case 1
                        ' The right side uses the same single-lamp table, driven by _stepRight.
                        RightLed1.Bright = 255
                        RightLed2.Bright = 0
                        RightLed3.Bright = 0
                        RightLed4.Bright = 0
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 2
                        RightLed1.Bright = 0
                        RightLed2.Bright = 255
                        RightLed3.Bright = 0
                        RightLed4.Bright = 0
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 3
                        RightLed1.Bright = 0
                        RightLed2.Bright = 0
                        RightLed3.Bright = 255
                        RightLed4.Bright = 0
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 4
                        RightLed1.Bright = 0
                        RightLed2.Bright = 0
                        RightLed3.Bright = 0
                        RightLed4.Bright = 255
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 5
                        RightLed1.Bright = 0
                        RightLed2.Bright = 0
                        RightLed3.Bright = 0
                        RightLed4.Bright = 0
                        RightLed5.Bright = 255
                        RightLed6.Bright = 0
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 6
                        RightLed1.Bright = 0
                        RightLed2.Bright = 0
                        RightLed3.Bright = 0
                        RightLed4.Bright = 0
                        RightLed5.Bright = 0
                        RightLed6.Bright = 255
                        RightLed7.Bright = 0
                        RightLed8.Bright = 0
                    Case 7
                        RightLed1.Bright = 0
                        RightLed2.Bright = 0
                        RightLed3.Bright = 0
                        RightLed4.Bright = 0
                        RightLed5.Bright = 0
                        RightLed6.Bright = 0
                        RightLed7.Bright = 255
                        RightLed8.Bright = 0
                    Case 8
                        RightLed1.Bright = 255
                        RightLed2.Bright = 255
                        RightLed3.Bright = 255
                        RightLed4.Bright = 255
                        RightLed5.Bright = 255
                        RightLed6.Bright = 255
                        RightLed7.Bright = 255
                        RightLed8.Bright = 255
                End Select
            End If

            ' Effect 11 uses effect 7's background, but the lamp at the step gets dimmer as the
            ' step rises: 255, 240, 220, 200, 50, 30, 10. From step 5 on that lamp is darker than
            ' the background. Step 8 turns lamp 8 off and leaves the rest at 255.
            If _currentEffect = 11 Then
                ' Picture
                Select Case _stepLeft
                    Case 1
                        ' Effect 11 keeps effect 7's background, 20 + 30·(s - 1), but the lamp at
                        ' the step runs 255, 240, 220, 200, 50, 30, 10 for steps 1 to 7. At step 4
                        ' that lamp is 200 against a background of 110.
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 20
                        LeftLed3.Bright = 20
                        LeftLed4.Bright = 20
                        LeftLed5.Bright = 20
                        LeftLed6.Bright = 20
                        LeftLed7.Bright = 20
                        LeftLed8.Bright = 20
                    Case 2
                        LeftLed1.Bright = 50
                        LeftLed2.Bright = 240
                        LeftLed3.Bright = 50
                        LeftLed4.Bright = 50
                        LeftLed5.Bright = 50
                        LeftLed6.Bright = 50
                        LeftLed7.Bright = 50
                        LeftLed8.Bright = 50
                    Case 3
                        LeftLed1.Bright = 80
                        LeftLed2.Bright = 80
                        LeftLed3.Bright = 220
                        LeftLed4.Bright = 80
                        LeftLed5.Bright = 80
                        LeftLed6.Bright = 80
                        LeftLed7.Bright = 80
                        LeftLed8.Bright = 80
                    Case 4
                        LeftLed1.Bright = 110
                        LeftLed2.Bright = 110
                        LeftLed3.Bright = 110
                        LeftLed4.Bright = 200
                        LeftLed5.Bright = 110
                        LeftLed6.Bright = 110
                        LeftLed7.Bright = 110
                        LeftLed8.Bright = 110
                    Case 5
                        LeftLed1.Bright = 140
                        LeftLed2.Bright = 140
                        LeftLed3.Bright = 140
                        LeftLed4.Bright = 140
                        ' At step 5 the lamp at the step drops to 50 against a background of 140.
                        ' From this step to step 7, the lamp marking the level is the darkest one
                        ' on the side.
                        LeftLed5.Bright = 50
                        LeftLed6.Bright = 140
                        LeftLed7.Bright = 140
                        LeftLed8.Bright = 140
                    Case 6
                        LeftLed1.Bright = 170
                        LeftLed2.Bright = 170
                        LeftLed3.Bright = 170
                        LeftLed4.Bright = 170
                        LeftLed5.Bright = 170
                        LeftLed6.Bright = 30
                        LeftLed7.Bright = 170
                        LeftLed8.Bright = 170
                    Case 7
                        LeftLed1.Bright = 200
                        LeftLed2.Bright = 200
                        LeftLed3.Bright = 200
                        LeftLed4.Bright = 200
                        LeftLed5.Bright = 200
                        LeftLed6.Bright = 200
                        LeftLed7.Bright = 10
                        LeftLed8.Bright = 200
                    Case 8
                        LeftLed1.Bright = 255
                        LeftLed2.Bright = 255
                        LeftLed3.Bright = 255
                        LeftLed4.Bright = 255
                        LeftLed5.Bright = 255
                        LeftLed6.Bright = 255
                        LeftLed7.Bright = 255
                        ' Step 8 reuses effect 8's final frame, with lamp 8 off and the rest at
                        ' 255.
                        LeftLed8.Bright = 0
                End Select
                Select Case _stepRight
                    Case 1
                        ' The right table repeats the left one value for value.
                        RightLed1.Bright = 255
                        RightLed2.Bright = 20
                        RightLed3.Bright = 20
                        RightLed4.Bright = 20
                        RightLed5.Bright = 20
                        RightLed6.Bright = 20
                        RightLed7.Bright = 20
                        RightLed8.Bright = 20
                    Case 2
                        RightLed1.Bright = 50
                        RightLed2.Bright = 240
                        RightLed3.Bright = 50
                        RightLed4.Bright = 50
                        RightLed5.Bright = 50
                        RightLed6.Bright = 50
                        RightLed7.Bright = 50
                        RightLed8.Bright = 50
                    Case 3
                        RightLed1.Bright = 80
                        RightLed2.Bright = 80
                        RightLed3.Bright = 220
                        RightLed4.Bright = 80
                        RightLed5.Bright = 80
                        RightLed6.Bright = 80
                        RightLed7.Bright = 80
                        RightLed8.Bright = 80
                    Case 4
                        RightLed1.Bright = 110
                        RightLed2.Bright = 110
                        RightLed3.Bright = 110
                        RightLed4.Bright = 200
                        RightLed5.Bright = 110
                        RightLed6.Bright = 110
                        RightLed7.Bright = 110
                        RightLed8.Bright = 110
                    Case 5
                        RightLed1.Bright = 140
                        RightLed2.Bright = 140
                        RightLed3.Bright = 140
                        RightLed4.Bright = 140
                        RightLed5.Bright = 50
                        RightLed6.Bright = 140
                        RightLed7.Bright = 140
                        RightLed8.Bright = 140
                    Case 6
                        RightLed1.Bright = 170
                        RightLed2.Bright = 170
                        RightLed3.Bright = 170
                        RightLed4.Bright = 170
                        RightLed5.Bright = 170
                        RightLed6.Bright = 30
                        RightLed7.Bright = 170
                        RightLed8.Bright = 170
                    Case 7
                        RightLed1.Bright = 200
                        RightLed2.Bright = 200
                        RightLed3.Bright = 200
                        RightLed4.Bright = 200
                        RightLed5.Bright = 200
                        RightLed6.Bright = 200
                        RightLed7.Bright = 10
                        RightLed8.Bright = 200
                    Case 8
                        RightLed1.Bright = 255
                        RightLed2.Bright = 255
                        RightLed3.Bright = 255
                        RightLed4.Bright = 255
                        RightLed5.Bright = 255
                        RightLed6.Bright = 255
                        RightLed7.Bright = 255
                        RightLed8.Bright = 0
                End Select
            End If

            ' Auto mode 1 changes effect on silence. A pass counts only when both held levels have
            ' decayed to the floor, and any other pass resets the count. The change fires when the
            ' count equals 10, not at or above it, so a long silence switches once, and sound has
            ' to return before it can switch again.
            If _autoEffectMode = 1 Then
                ' Both offsets must be exactly 0, so both held levels must sit on the floor of 74.
                ' Because held levels decay rather than drop, silence after a loud passage starts
                ' counting only once the decay has finished. With rate 2, a held 98 goes 86, 80,
                ' 77, 75, 74, so five passes pass before the first count.
                If _levelLeft = 0 And _levelRight = 0 Then
                    ' The count rises by one per silent pass. Ten counted passes take at least ten
                    ' sleep delays, which is 300 ms at the 30 ms delay from slider value 10, plus
                    ' the time each pass spends working.
                    _silentPasses += 1
                    ' The change happens after this pass's lamps were painted and sent, so the
                    ' frame that goes out at the end of this pass still shows the old effect. The
                    ' new effect first appears on the next pass.
                    If _silentPasses = 10 Then
                        ' Starting from the current effect makes the loop below draw at least once
                        ' and reject the effect already shown.
                        Dim index As Integer = _currentEffect
                        ' The While condition is checked before the first draw. Since index starts
                        ' equal to _currentEffect, at least one draw always happens. If
                        ' _currentEffect is outside 0..Count - 1, the first draw already differs
                        ' from it, and only the "None" test decides.
                        Do While index = _currentEffect
                            ' Rnd() lies in [0, 1) and CInt rounds to nearest, so the index runs 0
                            ' to Count - 1 with the two end rows about half as likely as the
                            ' others. With 12 rows, Rnd() * 11 below 0.5 gives 0 and above 10.5
                            ' gives 11.
                            index = CInt(Rnd() * (dgEffectos.Rows.Count - 1))
                            ' Rows whose second cell reads "None" are never chosen. The draw
                            ' repeats until it finds a row that is neither the current one nor
                            ' "None"; if the grid has no such row, these loops never end and the
                            ' pass never finishes.
                            Do While dgEffectos.Rows(index).Cells(1).Value = "None"
                                ' This redraw can land back on the current effect, because the
                                ' inner loop checks only for "None". The outer While catches that
                                ' once the inner loop ends and draws again. So the final index
                                ' passes both tests.
                                index = CInt(Rnd() * (dgEffectos.Rows.Count - 1))
                            Loop
                        Loop
                        ' The grid row index is taken as the effect number, so row i must stand
                        ' for effect i, 0..11.
                        _currentEffect = index

                        ' BeginInvoke returns at once, and the lambda runs later on the thread
                        ' that owns the grid, so the highlighted row can lag behind _currentEffect
                        ' for a moment. This loop reads only _currentEffect, never the grid
                        ' selection. Control.BeginInvoke throws InvalidOperationException if the
                        ' form's handle has not been created. index is not changed after this
                        ' point, so the queued call selects the row just chosen.
                        BeginInvoke(New MethodInvoker(Sub() dgEffectos.CurrentCell = dgEffectos.Rows(index).Cells(0)))
                    End If
                Else
                    ' Any pass with either offset above 0 resets the count, so a single loud pass
                    ' among silent ones restarts the ten-pass wait. Mode 2 never touches
                    ' _silentPasses, so a count left from mode 1 is still there when mode 1 is
                    ' chosen again.
                    _silentPasses = 0
                End If
            End If

            ' Modes 1 and 2 test the same field, so at most one runs per pass. Any other value of
            ' _autoEffectMode makes no random change here and leaves _currentEffect as it is.
            If _autoEffectMode = 2 Then
                ' Auto mode 2 changes effect once NumericSeconds.Value seconds have passed since
                ' _lastTick, which is reset only when a change happens. It picks the new effect
                ' with the same rules as mode 1.
                If DateDiff(DateInterval.Second, _lastTick, Now) >= NumericSeconds.Value Then
                    ' _lastTick is taken before the draw. A NumericSeconds.Value of 0 makes the
                    ' test true on every pass, so the effect changes on each pass. As with mode 1,
                    ' the new effect is first painted on the next pass, since the effect blocks
                    ' have already run for this one.
                    _lastTick = Now
                    ' This index is a new local of this block, separate from the one in mode 1.
                    ' The same draw rules apply, and the same need for a row that is neither the
                    ' current effect nor "None".
                    Dim index As Integer = _currentEffect
                    Do While index = _currentEffect
                        index = CInt(Rnd() * (dgEffectos.Rows.Count - 1))
                        Do While dgEffectos.Rows(index).Cells(1).Value = "None"
                            index = CInt(Rnd() * (dgEffectos.Rows.Count - 1))
                        Loop
                    Loop
                    ' The grid row number becomes the effect number directly, so a grid with more
                    ' than twelve rows can yield an effect that no block above paints.
                    _currentEffect = index
                    ' As in mode 1, only the grid selection is queued to the owning thread.
                    ' _currentEffect has already changed on this thread.
                    BeginInvoke(New MethodInvoker(Sub() dgEffectos.CurrentCell = dgEffectos.Rows(index).Cells(0)))
                End If
            End If

            ' Left meter frame: byte 0 is 0, then the lamps in reverse order, lamp 8 in byte 1
            ' down to lamp 1 in byte 8. Each brightness 0..255 is looked up in _brightnessTable, so
            ' _brightnessTable must cover index 255. Nine bytes go to handle _leftHandle, and a handle
            ' of 0 sends nothing.
            If _leftAttached Then
                ' In HID feature reports the first byte is the report ID, and 0 is the value used
                ' when a device defines no report IDs. The lamp values follow in bytes 1 to 8.
                ' _frameBuffer needs at least nine elements, since indices 0 to 8 are written.
                _frameBuffer(0) = 0
                ' Bright is used as an array index, so a value outside _brightnessTable's bounds
                ' throws IndexOutOfRangeException, which ends the loop. Every effect above writes
                ' only values from 0 to 255.
                _frameBuffer(1) = _brightnessTable(LeftLed8.Bright)
                _frameBuffer(2) = _brightnessTable(LeftLed7.Bright)
                _frameBuffer(3) = _brightnessTable(LeftLed6.Bright)
                _frameBuffer(4) = _brightnessTable(LeftLed5.Bright)
                _frameBuffer(5) = _brightnessTable(LeftLed4.Bright)
                _frameBuffer(6) = _brightnessTable(LeftLed3.Bright)
                _frameBuffer(7) = _brightnessTable(LeftLed2.Bright)
                ' Lamp 1 goes in the last byte. Changing this order changes which byte carries
                ' each lamp's value to the device.
                _frameBuffer(8) = _brightnessTable(LeftLed1.Bright)
                If _leftHandle <> 0 Then
                    ' The length 9 matches the nine bytes filled above. The left frame is sent
                    ' here, before the right branch rewrites the same buffer.
                    HidDeviceInterop.HidNative.SetFeature(_leftHandle, _frameBuffer, 9)
                End If
            End If

            ' The right meter goes out in the same layout to _rightHandle. It reuses _frameBuffer,
            ' so the left frame has to be sent before these bytes overwrite it.
            If _rightAttached Then

                ' Byte 0 is written again even though the left frame already set it, so the right
                ' frame is complete even when the left side is not attached and its branch was
                ' skipped.
                _frameBuffer(0) = 0
                _frameBuffer(1) = _brightnessTable(RightLed8.Bright)
                _frameBuffer(2) = _brightnessTable(RightLed7.Bright)
                _frameBuffer(3) = _brightnessTable(RightLed6.Bright)
                _frameBuffer(4) = _brightnessTable(RightLed5.Bright)
                _frameBuffer(5) = _brightnessTable(RightLed4.Bright)
                _frameBuffer(6) = _brightnessTable(RightLed3.Bright)
                _frameBuffer(7) = _brightnessTable(RightLed2.Bright)
                _frameBuffer(8) = _brightnessTable(RightLed1.Bright)
                If _rightHandle <> 0 Then
                    ' The right frame is sent only after the left one, and with the same nine-byte
                    ' length, so each device gets one report per pass.
                    HidDeviceInterop.HidNative.SetFeature(_rightHandle, _frameBuffer, 9)
                End If
            End If

            ' This runs once per pass after both frames have gone out, so it sees the same Bright
            ' values that were just sent. It is called directly on this loop's thread, not through
            ' BeginInvoke.
            UpdateLedColors()
            ' The pass delay is 40 minus the slider, in milliseconds; slider 10 gives 30 ms, at
            ' most about 33 passes a second. Thread.Sleep throws for negative values other than -1
            ' and sleeps forever on -1, so the slider must not go above 40. The delay also sets
            ' how fast the held levels decay and how long ten silent passes take.
            Thread.Sleep(40 - trbSpeed_scan.Value)
        End While
    End Sub

End Class
End Namespace
