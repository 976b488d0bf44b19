' Holds three slider handlers that each rebuild the "spektrum" curve on Chart3 from the current
' positions of nine vertical sliders (VTrackBar2, 4, 5, 6, 7, 8, 9, 10 and 20). Each handler shows
' its own slider's value in a label, then computes 26 weighted sums, one per sample. Most sliders
' feed a narrow band of neighbouring samples with the largest weight near their peak, while
' VTrackBar2 and VTrackBar20 feed almost every sample. The sums are plotted as one curve between
' zero-valued endpoints at 390 and 660, and the largest sum sets the top of the y axis. No state
' is kept between calls because the series is cleared and rebuilt each time, so the handlers can
' fire in any order.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Redraws the spectrum chart from the current values of all sliders, not just VTrackBar5, so
    ''' the chart shows every channel whichever slider moved. The same formulas and plotting steps
    ''' are repeated in the ValueChanged handlers of VTrackBar2, 4, 6, 7, 8, 9, 10 and 20. A change
    ''' to one copy must be made in all nine, or the chart will differ depending on which slider
    ''' moved last.
    ''' </summary>
    Private Sub VTrackBar5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VTrackBar5.ValueChanged

        ' Assigning the Integer to Text uses an implicit conversion to its decimal string. Update
        ' repaints the label at once, so the new number shows before the chart work below runs.
        Label23.Text = VTrackBar5.Value
        Label23.Update()

        ' These are locals, so every sample is recomputed from scratch on each event; nothing
        ' carries over from the previous slider position.
        Dim y390 As Integer
        Dim y400 As Integer
        Dim y410 As Integer
        Dim y420 As Integer
        Dim y430 As Integer
        Dim y440 As Integer
        Dim y450 As Integer
        Dim y460 As Integer
        Dim y470 As Integer
        Dim y480 As Integer
        Dim y490 As Integer
        Dim y500 As Integer
        Dim y510 As Integer
        Dim y520 As Integer
        Dim y530 As Integer
        Dim y540 As Integer
        Dim y550 As Integer
        Dim y560 As Integer
        Dim y570 As Integer
        Dim y580 As Integer
        Dim y590 As Integer
        Dim y600 As Integer
        Dim y610 As Integer
        Dim y620 As Integer
        Dim y630 As Integer
        Dim y640 As Integer

        ' The / operator always yields a Double in Visual Basic, and the implicit conversion back
        ' to Integer rounds half to even, so 100/80 = 1.25 gives 1 and 100/40 = 2.5 gives 2. The
        ' rounding applies once to each whole sum, not to each term. y390 depends on VTrackBar5
        ' alone.
        y390 = VTrackBar5.Value / 80

        y400 = VTrackBar5.Value / 20 + VTrackBar2.Value / 40 + VTrackBar20.Value / 40

        ' VTrackBar5 peaks here with weight 1/3. With VTrackBar5 = 90 and the rest at 0, y410 =
        ' 30, while y400 and y420 are both 4.5 rounded to 4, and y390 and y430 are 1.125 rounded
        ' to 1.
        y410 = VTrackBar5.Value / 3 + VTrackBar2.Value / 20 + VTrackBar20.Value / 20

        y420 = VTrackBar5.Value / 20 + VTrackBar8.Value / 50 + VTrackBar2.Value / 10 + VTrackBar20.Value / 10

        y430 = VTrackBar5.Value / 80 + VTrackBar8.Value / 20 + VTrackBar7.Value / 50 + VTrackBar2.Value / 4 + VTrackBar20.Value / 4

        ' A term multiplied by 0 adds nothing, so VTrackBar5 has no effect from y440 onward.
        ' VTrackBar8 enters at full weight here; with only VTrackBar8 = 100, samples y420 to y460
        ' come out as 2, 5, 100, 5, 2, and the curve peaks at 100.
        y440 = VTrackBar5.Value * 0 + VTrackBar8.Value + VTrackBar7.Value / 20 + VTrackBar10.Value / 200 + VTrackBar2.Value / 2 + VTrackBar20.Value / 2

        ' VTrackBar7 has full weight here, one sample to the right of VTrackBar8's peak. Its
        ' weights across y430 to y470 are 1/50, 1/20, 1, 1/20, 1/50.
        y450 = VTrackBar5.Value * 0 + VTrackBar8.Value / 20 + VTrackBar7.Value + VTrackBar10.Value / 80 + VTrackBar2.Value / 4 + VTrackBar20.Value / 4

        ' VTrackBar10 peaks here at half weight and also feeds y440 to y490 with weights between
        ' 1/400 and 1/60. Its shape is therefore lower and less symmetric than VTrackBar7's or
        ' VTrackBar8's.
        y460 = VTrackBar5.Value * 0 + VTrackBar8.Value / 50 + VTrackBar7.Value / 20 + VTrackBar10.Value / 2 + VTrackBar2.Value / 6 + VTrackBar20.Value / 6

        y470 = VTrackBar5.Value * 0 + VTrackBar7.Value / 50 + VTrackBar10.Value / 60 + VTrackBar2.Value / 7 + VTrackBar20.Value / 7

        y480 = VTrackBar5.Value * 0 + VTrackBar10.Value / 200 + VTrackBar2.Value / 8 + VTrackBar20.Value / 8

        ' From this sample on, the VTrackBar2 and VTrackBar20 divisors differ, and VTrackBar20
        ' gets the larger share through the rest of the range (1/6 against 1/9 here). Up to y480
        ' the two sliders have identical weights.
        y490 = VTrackBar5.Value * 0 + VTrackBar4.Value / 200 + VTrackBar10.Value / 400 + VTrackBar2.Value / 9 + VTrackBar20.Value / 6

        y500 = VTrackBar5.Value * 0 + VTrackBar4.Value / 100 + VTrackBar2.Value / 8 + VTrackBar20.Value / 5

        y510 = VTrackBar5.Value * 0 + VTrackBar4.Value / 20 + VTrackBar2.Value / 6 + VTrackBar20.Value / 4

        ' VTrackBar4 peaks here over its band y490 to y540. Non-integer divisors still give Double
        ' division, so VTrackBar4 = 100 gives 58.82, which rounds to 59.
        y520 = VTrackBar5.Value * 0 + VTrackBar4.Value / 1.7 + VTrackBar2.Value / 5.4 + VTrackBar20.Value / 3.5

        y530 = VTrackBar5.Value * 0 + VTrackBar4.Value / 20 + VTrackBar2.Value / 5 + VTrackBar20.Value / 3

        y540 = VTrackBar5.Value * 0 + VTrackBar4.Value / 100 + VTrackBar2.Value / 4 + VTrackBar20.Value / 2.5

        ' No band slider reaches y550 to y570, so only VTrackBar2 and VTrackBar20 set them. With
        ' both at 0 this stretch of the curve lies on the baseline.
        y550 = VTrackBar5.Value * 0 + VTrackBar2.Value / 3.8 + VTrackBar20.Value / 2

        y560 = VTrackBar5.Value * 0 + VTrackBar2.Value / 3.6 + VTrackBar20.Value / 1.8

        y570 = VTrackBar5.Value * 0 + VTrackBar2.Value / 3.5 + VTrackBar20.Value / 1.85

        y580 = VTrackBar5.Value * 0 + VTrackBar9.Value / 100 + VTrackBar2.Value / 3.6 + VTrackBar20.Value / 2

        y590 = VTrackBar5.Value * 0 + VTrackBar9.Value / 40 + VTrackBar2.Value / 3.8 + VTrackBar20.Value / 2.1

        ' VTrackBar9 peaks here with weight 1/2.4 over its band y580 to y620. VTrackBar6 starts
        ' here, so the two sliders overlap on three samples, y600 to y620.
        y600 = VTrackBar5.Value * 0 + VTrackBar9.Value / 2.4 + VTrackBar6.Value / 100 + VTrackBar2.Value / 4.4 + VTrackBar20.Value / 2.8

        y610 = VTrackBar5.Value * 0 + VTrackBar9.Value / 40 + VTrackBar6.Value / 40 + VTrackBar2.Value / 5.6 + VTrackBar20.Value / 3.3

        ' VTrackBar6 peaks here at half weight. Its band ends at y640, the last sample.
        y620 = VTrackBar5.Value * 0 + VTrackBar9.Value / 100 + VTrackBar6.Value / 2 + VTrackBar2.Value / 6 + VTrackBar20.Value / 6

        y630 = VTrackBar5.Value * 0 + VTrackBar6.Value / 40 + VTrackBar2.Value / 12 + VTrackBar20.Value / 8

        y640 = VTrackBar5.Value * 0 + VTrackBar6.Value / 100 + VTrackBar2.Value / 50 + VTrackBar20.Value / 50

        ' result is never assigned before the comparisons, so it starts at the Integer default 0.
        ' The chain below therefore leaves the largest of the 26 samples, or 0 when none is
        ' positive.
        Dim result As Integer

        ' Each test keeps a running maximum. The order of the tests does not change the outcome,
        ' and an equal value leaves result as it is.
        If result < y390 Then
            result = y390
        End If
        If result < y400 Then
            result = y400
        End If
        If result < y410 Then
            result = y410
        End If
        If result < y420 Then
            result = y420
        End If
        If result < y430 Then
            result = y430
        End If
        If result < y440 Then
            result = y440
        End If
        If result < y450 Then
            result = y450
        End If
        If result < y460 Then
            result = y460
        End If
        If result < y470 Then
            result = y470
        End If
        If result < y480 Then
            result = y480
        End If
        If result < y490 Then
            result = y490
        End If
        If result < y500 Then
            result = y500
        End If
        If result < y510 Then
            result = y510
        End If
        If result < y520 Then
            result = y520
        End If
        If result < y530 Then
            result = y530
        End If
        If result < y540 Then
            result = y540
        End If
        If result < y550 Then
            result = y550
        End If
        If result < y560 Then
            result = y560
        End If
        If result < y570 Then
            result = y570
        End If
        If result < y580 Then
            result = y580
        End If
        If result < y590 Then
            result = y590
        End If
        If result < y600 Then
            result = y600
        End If
        If result < y610 Then
            result = y610
        End If
        If result < y620 Then
            result = y620
        End If
        If result < y630 Then
            result = y630
        End If
        If result < y640 Then
            result = y640
        End If

        ' AddXY appends, so the series must be cleared first. Without this, points from earlier
        ' events would remain in the series alongside the 28 new ones.
        Chart3.Series("spektrum").Points.Clear()

        ' The series name and area name must match those given to Chart3's series and chart area.
        ' The zero points at 390 and 660 pin both ends of the curve to the baseline at the x-axis
        ' limits set below.
        Chart3.Series("spektrum").Points.AddXY(390, 0)
        ' Each sample is plotted 10 units to the right of the number in its variable name: y390 at
        ' 400, y400 at 410, and so on.
        Chart3.Series("spektrum").Points.AddXY(400, y390)
        Chart3.Series("spektrum").Points.AddXY(410, y400)
        Chart3.Series("spektrum").Points.AddXY(420, y410)
        Chart3.Series("spektrum").Points.AddXY(430, y420)
        Chart3.Series("spektrum").Points.AddXY(440, y430)
        Chart3.Series("spektrum").Points.AddXY(450, y440)
        ' From here the spacing is uneven: y450 sits at 465, y460 at 475 and y470 at 480. After
        ' that the 10-unit offset resumes, with y480 at 490.
        Chart3.Series("spektrum").Points.AddXY(465, y450)
        Chart3.Series("spektrum").Points.AddXY(475, y460)
        Chart3.Series("spektrum").Points.AddXY(480, y470)
        Chart3.Series("spektrum").Points.AddXY(490, y480)
        Chart3.Series("spektrum").Points.AddXY(500, y490)
        Chart3.Series("spektrum").Points.AddXY(510, y500)
        Chart3.Series("spektrum").Points.AddXY(520, y510)
        Chart3.Series("spektrum").Points.AddXY(530, y520)
        Chart3.Series("spektrum").Points.AddXY(540, y530)
        Chart3.Series("spektrum").Points.AddXY(550, y540)
        Chart3.Series("spektrum").Points.AddXY(560, y550)
        Chart3.Series("spektrum").Points.AddXY(570, y560)
        Chart3.Series("spektrum").Points.AddXY(580, y570)
        Chart3.Series("spektrum").Points.AddXY(590, y580)
        Chart3.Series("spektrum").Points.AddXY(600, y590)
        Chart3.Series("spektrum").Points.AddXY(610, y600)
        Chart3.Series("spektrum").Points.AddXY(620, y610)
        Chart3.Series("spektrum").Points.AddXY(630, y620)
        Chart3.Series("spektrum").Points.AddXY(640, y630)
        Chart3.Series("spektrum").Points.AddXY(650, y640)
        Chart3.Series("spektrum").Points.AddXY(660, 0)

        ' The x range equals the two zero endpoints, so the whole curve from baseline to baseline
        ' is in view.
        Chart3.ChartAreas("ChartArea1").AxisX.Minimum = 390
        Chart3.ChartAreas("ChartArea1").AxisX.Maximum = 660
        Chart3.ChartAreas("ChartArea1").AxisY.Minimum = 0
        ' This leaves ten units of headroom above the tallest sample. In the VTrackBar8 = 100
        ' example, result is 100 and the axis top is 110; when no sample is positive the top is
        ' 10.
        Chart3.ChartAreas("ChartArea1").AxisY.Maximum = 10 + result
    End Sub

    ''' <summary>
    ''' Shows VTrackBar10's value in Label37, then rebuilds the chart from all nine sliders.
    ''' VTrackBar10 itself only reaches samples y440 to y490.
    ''' </summary>
    Private Sub VTrackBar10_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VTrackBar10.ValueChanged

        ' As in the other handlers, the label is repainted immediately so the number tracks the
        ' slider during a drag.
        Label37.Text = VTrackBar10.Value
        Label37.Update()
        Dim y390 As Integer
        Dim y400 As Integer
        Dim y410 As Integer
        Dim y420 As Integer
        Dim y430 As Integer
        Dim y440 As Integer
        Dim y450 As Integer
        Dim y460 As Integer
        Dim y470 As Integer
        Dim y480 As Integer
        Dim y490 As Integer
        Dim y500 As Integer
        Dim y510 As Integer
        Dim y520 As Integer
        Dim y530 As Integer
        Dim y540 As Integer
        Dim y550 As Integer
        Dim y560 As Integer
        Dim y570 As Integer
        Dim y580 As Integer
        Dim y590 As Integer
        Dim y600 As Integer
        Dim y610 As Integer
        Dim y620 As Integer
        Dim y630 As Integer
        Dim y640 As Integer

        ' These formulas must stay identical to the ones in the other spectrum slider
        ' handlers, or the chart will change shape depending on which slider was moved.
        y390 = VTrackBar5.Value / 80

        y400 = VTrackBar5.Value / 20 + VTrackBar2.Value / 40 + VTrackBar20.Value / 40

        y410 = VTrackBar5.Value / 3 + VTrackBar2.Value / 20 + VTrackBar20.Value / 20

        y420 = VTrackBar5.Value / 20 + VTrackBar8.Value / 50 + VTrackBar2.Value / 10 + VTrackBar20.Value / 10

        y430 = VTrackBar5.Value / 80 + VTrackBar8.Value / 20 + VTrackBar7.Value / 50 + VTrackBar2.Value / 4 + VTrackBar20.Value / 4

        y440 = VTrackBar5.Value * 0 + VTrackBar8.Value + VTrackBar7.Value / 20 + VTrackBar10.Value / 200 + VTrackBar2.Value / 2 + VTrackBar20.Value / 2

        y450 = VTrackBar5.Value * 0 + VTrackBar8.Value / 20 + VTrackBar7.Value + VTrackBar10.Value / 80 + VTrackBar2.Value / 4 + VTrackBar20.Value / 4

        ' With only VTrackBar10 = 200, samples y440 to y490 are 1, 2.5 rounded to 2, 100, 3.33
        ' rounded to 3, 1, and 0.5 rounded to 0. The peak of 100 is plotted at x = 475.
        y460 = VTrackBar5.Value * 0 + VTrackBar8.Value / 50 + VTrackBar7.Value / 20 + VTrackBar10.Value / 2 + VTrackBar2.Value / 6 + VTrackBar20.Value / 6

        y470 = VTrackBar5.Value * 0 + VTrackBar7.Value / 50 + VTrackBar10.Value / 60 + VTrackBar2.Value / 7 + VTrackBar20.Value / 7

        y480 = VTrackBar5.Value * 0 + VTrackBar10.Value / 200 + VTrackBar2.Value / 8 + VTrackBar20.Value / 8

        y490 = VTrackBar5.Value * 0 + VTrackBar4.Value / 200 + VTrackBar10.Value / 400 + VTrackBar2.Value / 9 + VTrackBar20.Value / 6

        y500 = VTrackBar5.Value * 0 + VTrackBar4.Value / 100 + VTrackBar2.Value / 8 + VTrackBar20.Value / 5

        y510 = VTrackBar5.Value * 0 + VTrackBar4.Value / 20 + VTrackBar2.Value / 6 + VTrackBar20.Value / 4

        y520 = VTrackBar5.Value * 0 + VTrackBar4.Value / 1.7 + VTrackBar2.Value / 5.4 + VTrackBar20.Value / 3.5

        y530 = VTrackBar5.Value * 0 + VTrackBar4.Value / 20 + VTrackBar2.Value / 5 + VTrackBar20.Value / 3

        y540 = VTrackBar5.Value * 0 + VTrackBar4.Value / 100 + VTrackBar2.Value / 4 + VTrackBar20.Value / 2.5

        y550 = VTrackBar5.Value * 0 + VTrackBar2.Value / 3.8 + VTrackBar20.Value / 2

        y560 = VTrackBar5.Value * 0 + VTrackBar2.Value / 3.6 + VTrackBar20.Value / 1.8

        y570 = VTrackBar5.Value * 0 + VTrackBar2.Value / 3.5 + VTrackBar20.Value / 1.85

        y580 = VTrackBar5.Value * 0 + VTrackBar9.Value / 100 + VTrackBar2.Value / 3.6 + VTrackBar20.Value / 2

        y590 = VTrackBar5.Value * 0 + VTrackBar9.Value / 40 + VTrackBar2.Value / 3.8 + VTrackBar20.Value / 2.1

        y600 = VTrackBar5.Value * 0 + VTrackBar9.Value / 2.4 + VTrackBar6.Value / 100 + VTrackBar2.Value / 4.4 + VTrackBar20.Value / 2.8

        y610 = VTrackBar5.Value * 0 + VTrackBar9.Value / 40 + VTrackBar6.Value / 40 + VTrackBar2.Value / 5.6 + VTrackBar20.Value / 3.3

        y620 = VTrackBar5.Value * 0 + VTrackBar9.Value / 100 + VTrackBar6.Value / 2 + VTrackBar2.Value / 6 + VTrackBar20.Value / 6

        y630 = VTrackBar5.Value * 0 + VTrackBar6.Value / 40 + VTrackBar2.Value / 12 + VTrackBar20.Value / 8

        y640 = VTrackBar5.Value * 0 + VTrackBar6.Value / 100 + VTrackBar2.Value / 50 + VTrackBar20.Value / 50

        ' As above, result starts at 0 and the chain leaves the largest sample.
        Dim result As Integer

        If result < y390 Then
            result = y390
        End If
        If result < y400 Then
            result = y400
        End If
        If result < y410 Then
            result = y410
        End If
        If result < y420 Then
            result = y420
        End If
        If result < y430 Then
            result = y430
        End If
        If result < y440 Then
            result = y440
        End If
        If result < y450 Then
            result = y450
        End If
        If result < y460 Then
            result = y460
        End If
        If result < y470 Then
            result = y470
        End If
        If result < y480 Then
            result = y480
        End If
        If result < y490 Then
            result = y490
        End If
        If result < y500 Then
            result = y500
        End If
        If result < y510 Then
            result = y510
        End If
        If result < y520 Then
            result = y520
        End If
        If result < y530 Then
            result = y530
        End If
        If result < y540 Then
            result = y540
        End If
        If result < y550 Then
            result = y550
        End If
        If result < y560 Then
            result = y560
        End If
        If result < y570 Then
            result = y570
        End If
        If result < y580 Then
            result = y580
        End If
        If result < y590 Then
            result = y590
        End If
        If result < y600 Then
            result = y600
        End If
        If result < y610 Then
            result = y610
        End If
        If result < y620 Then
            result = y620
        End If
        If result < y630 Then
            result = y630
        End If
        If result < y640 Then
            result = y640
        End If

        ' Every sample is rebuilt, not just the six VTrackBar10 reaches, so the curve also
        ' reflects the other sliders' current positions.
        Chart3.Series("spektrum").Points.Clear()

        Chart3.Series("spektrum").Points.AddXY(390, 0)
        Chart3.Series("spektrum").Points.AddXY(400, y390)
        Chart3.Series("spektrum").Points.AddXY(410, y400)
        Chart3.Series("spektrum").Points.AddXY(420, y410)
        Chart3.Series("spektrum").Points.AddXY(430, y420)
        Chart3.Series("spektrum").Points.AddXY(440, y430)
        Chart3.Series("spektrum").Points.AddXY(450, y440)
        Chart3.Series("spektrum").Points.AddXY(465, y450)
        Chart3.Series("spektrum").Points.AddXY(475, y460)
        Chart3.Series("spektrum").Points.AddXY(480, y470)
        Chart3.Series("spektrum").Points.AddXY(490, y480)
        Chart3.Series("spektrum").Points.AddXY(500, y490)
        Chart3.Series("spektrum").Points.AddXY(510, y500)
        Chart3.Series("spektrum").Points.AddXY(520, y510)
        Chart3.Series("spektrum").Points.AddXY(530, y520)
        Chart3.Series("spektrum").Points.AddXY(540, y530)
        Chart3.Series("spektrum").Points.AddXY(550, y540)
        Chart3.Series("spektrum").Points.AddXY(560, y550)
        Chart3.Series("spektrum").Points.AddXY(570, y560)
        Chart3.Series("spektrum").Points.AddXY(580, y570)
        Chart3.Series("spektrum").Points.AddXY(590, y580)
        Chart3.Series("spektrum").Points.AddXY(600, y590)
        Chart3.Series("spektrum").Points.AddXY(610, y600)
        Chart3.Series("spektrum").Points.AddXY(620, y610)
        Chart3.Series("spektrum").Points.AddXY(630, y620)
        Chart3.Series("spektrum").Points.AddXY(640, y630)
        Chart3.Series("spektrum").Points.AddXY(650, y640)
        Chart3.Series("spektrum").Points.AddXY(660, 0)

        Chart3.ChartAreas("ChartArea1").AxisX.Minimum = 390
        Chart3.ChartAreas("ChartArea1").AxisX.Maximum = 660
        Chart3.ChartAreas("ChartArea1").AxisY.Minimum = 0
        ' In the VTrackBar10 = 200 example, result is 100 and the y axis spans 0 to 110.
        Chart3.ChartAreas("ChartArea1").AxisY.Maximum = 10 + result
    End Sub

    ''' <summary>
    ''' Shows VTrackBar2's value in Label38 and redraws the chart. VTrackBar2 and VTrackBar20 are
    ''' the only sliders that feed every sample from y400 to y640, so moving either one raises or
    ''' lowers the whole curve rather than a single band.
    ''' </summary>
    Private Sub VTrackBar2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VTrackBar2.ValueChanged

        Label38.Text = VTrackBar2.Value
        Label38.Update()
        Dim y390 As Integer
        Dim y400 As Integer
        Dim y410 As Integer
        Dim y420 As Integer
        Dim y430 As Integer
        Dim y440 As Integer
        Dim y450 As Integer
        Dim y460 As Integer
        Dim y470 As Integer
        Dim y480 As Integer
        Dim y490 As Integer
        Dim y500 As Integer
        Dim y510 As Integer
        Dim y520 As Integer
        Dim y530 As Integer
        Dim y540 As Integer
        Dim y550 As Integer
        Dim y560 As Integer
        Dim y570 As Integer
        Dim y580 As Integer
        Dim y590 As Integer
        Dim y600 As Integer
        Dim y610 As Integer
        Dim y620 As Integer
        Dim y630 As Integer
        Dim y640 As Integer

        ' These formulas must stay identical to the ones in the other spectrum slider
        ' handlers.
        y390 = VTrackBar5.Value / 80

        y400 = VTrackBar5.Value / 20 + VTrackBar2.Value / 40 + VTrackBar20.Value / 40

        y410 = VTrackBar5.Value / 3 + VTrackBar2.Value / 20 + VTrackBar20.Value / 20

        y420 = VTrackBar5.Value / 20 + VTrackBar8.Value / 50 + VTrackBar2.Value / 10 + VTrackBar20.Value / 10

        y430 = VTrackBar5.Value / 80 + VTrackBar8.Value / 20 + VTrackBar7.Value / 50 + VTrackBar2.Value / 4 + VTrackBar20.Value / 4

        ' With only VTrackBar2 = 100, the curve has two humps. It reaches 50 here, dips to 11 at
        ' y490, and rises again to 29 at y570 (28.57 rounded). The taller hump sets the y axis.
        y440 = VTrackBar5.Value * 0 + VTrackBar8.Value + VTrackBar7.Value / 20 + VTrackBar10.Value / 200 + VTrackBar2.Value / 2 + VTrackBar20.Value / 2

        y450 = VTrackBar5.Value * 0 + VTrackBar8.Value / 20 + VTrackBar7.Value + VTrackBar10.Value / 80 + VTrackBar2.Value / 4 + VTrackBar20.Value / 4

        y460 = VTrackBar5.Value * 0 + VTrackBar8.Value / 50 + VTrackBar7.Value / 20 + VTrackBar10.Value / 2 + VTrackBar2.Value / 6 + VTrackBar20.Value / 6

        y470 = VTrackBar5.Value * 0 + VTrackBar7.Value / 50 + VTrackBar10.Value / 60 + VTrackBar2.Value / 7 + VTrackBar20.Value / 7

        y480 = VTrackBar5.Value * 0 + VTrackBar10.Value / 200 + VTrackBar2.Value / 8 + VTrackBar20.Value / 8

        y490 = VTrackBar5.Value * 0 + VTrackBar4.Value / 200 + VTrackBar10.Value / 400 + VTrackBar2.Value / 9 + VTrackBar20.Value / 6

        y500 = VTrackBar5.Value * 0 + VTrackBar4.Value / 100 + VTrackBar2.Value / 8 + VTrackBar20.Value / 5

        y510 = VTrackBar5.Value * 0 + VTrackBar4.Value / 20 + VTrackBar2.Value / 6 + VTrackBar20.Value / 4

        y520 = VTrackBar5.Value * 0 + VTrackBar4.Value / 1.7 + VTrackBar2.Value / 5.4 + VTrackBar20.Value / 3.5

        y530 = VTrackBar5.Value * 0 + VTrackBar4.Value / 20 + VTrackBar2.Value / 5 + VTrackBar20.Value / 3

        y540 = VTrackBar5.Value * 0 + VTrackBar4.Value / 100 + VTrackBar2.Value / 4 + VTrackBar20.Value / 2.5

        y550 = VTrackBar5.Value * 0 + VTrackBar2.Value / 3.8 + VTrackBar20.Value / 2

        ' With only VTrackBar20 = 100, this sample is 55.56, rounded to 56. That exceeds its 50 at
        ' y440, so VTrackBar20 alone peaks in this region, while VTrackBar2 alone peaks at y440.
        y560 = VTrackBar5.Value * 0 + VTrackBar2.Value / 3.6 + VTrackBar20.Value / 1.8

        y570 = VTrackBar5.Value * 0 + VTrackBar2.Value / 3.5 + VTrackBar20.Value / 1.85

        y580 = VTrackBar5.Value * 0 + VTrackBar9.Value / 100 + VTrackBar2.Value / 3.6 + VTrackBar20.Value / 2

        y590 = VTrackBar5.Value * 0 + VTrackBar9.Value / 40 + VTrackBar2.Value / 3.8 + VTrackBar20.Value / 2.1

        y600 = VTrackBar5.Value * 0 + VTrackBar9.Value / 2.4 + VTrackBar6.Value / 100 + VTrackBar2.Value / 4.4 + VTrackBar20.Value / 2.8

        y610 = VTrackBar5.Value * 0 + VTrackBar9.Value / 40 + VTrackBar6.Value / 40 + VTrackBar2.Value / 5.6 + VTrackBar20.Value / 3.3

        y620 = VTrackBar5.Value * 0 + VTrackBar9.Value / 100 + VTrackBar6.Value / 2 + VTrackBar2.Value / 6 + VTrackBar20.Value / 6

        y630 = VTrackBar5.Value * 0 + VTrackBar6.Value / 40 + VTrackBar2.Value / 12 + VTrackBar20.Value / 8

        y640 = VTrackBar5.Value * 0 + VTrackBar6.Value / 100 + VTrackBar2.Value / 50 + VTrackBar20.Value / 50

        ' Same running maximum as in the other handlers; with only VTrackBar20 = 100 it ends at
        ' 56.
        Dim result As Integer

        If result < y390 Then
            result = y390
        End If
        If result < y400 Then
            result = y400
        End If
        If result < y410 Then
            result = y410
        End If
        If result < y420 Then
            result = y420
        End If
        If result < y430 Then
            result = y430
        End If
        If result < y440 Then
            result = y440
        End If
        If result < y450 Then
            result = y450
        End If
        If result < y460 Then
            result = y460
        End If
        If result < y470 Then
            result = y470
        End If
        If result < y480 Then
            result = y480
        End If
        If result < y490 Then
            result = y490
        End If
        If result < y500 Then
            result = y500
        End If
        If result < y510 Then
            result = y510
        End If
        If result < y520 Then
            result = y520
        End If
        If result < y530 Then
            result = y530
        End If
        If result < y540 Then
            result = y540
        End If
        If result < y550 Then
            result = y550
        End If
        If result < y560 Then
            result = y560
        End If
        If result < y570 Then
            result = y570
        End If
        If result < y580 Then
            result = y580
        End If
        If result < y590 Then
            result = y590
        End If
        If result < y600 Then
            result = y600
        End If
        If result < y610 Then
            result = y610
        End If
        If result < y620 Then
            result = y620
        End If
        If result < y630 Then
            result = y630
        End If
        If result < y640 Then
            result = y640
        End If

        ' Clearing before adding keeps exactly 28 points in the series, whichever handler ran
        ' last.
        Chart3.Series("spektrum").Points.Clear()

        Chart3.Series("spektrum").Points.AddXY(390, 0)
        Chart3.Series("spektrum").Points.AddXY(400, y390)
        Chart3.Series("spektrum").Points.AddXY(410, y400)
        Chart3.Series("spektrum").Points.AddXY(420, y410)
        Chart3.Series("spektrum").Points.AddXY(430, y420)
        Chart3.Series("spektrum").Points.AddXY(440, y430)
        Chart3.Series("spektrum").Points.AddXY(450, y440)
        Chart3.Series("spektrum").Points.AddXY(465, y450)
        Chart3.Series("spektrum").Points.AddXY(475, y460)
        Chart3.Series("spektrum").Points.AddXY(480, y470)
        Chart3.Series("spektrum").Points.AddXY(490, y480)
        Chart3.Series("spektrum").Points.AddXY(500, y490)
        Chart3.Series("spektrum").Points.AddXY(510, y500)
        Chart3.Series("spektrum").Points.AddXY(520, y510)
        Chart3.Series("spektrum").Points.AddXY(530, y520)
        Chart3.Series("spektrum").Points.AddXY(540, y530)
        Chart3.Series("spektrum").Points.AddXY(550, y540)
        Chart3.Series("spektrum").Points.AddXY(560, y550)
        Chart3.Series("spektrum").Points.AddXY(570, y560)
        Chart3.Series("spektrum").Points.AddXY(580, y570)
        Chart3.Series("spektrum").Points.AddXY(590, y580)
        Chart3.Series("spektrum").Points.AddXY(600, y590)
        Chart3.Series("spektrum").Points.AddXY(610, y600)
        Chart3.Series("spektrum").Points.AddXY(620, y610)
        Chart3.Series("spektrum").Points.AddXY(630, y620)
        Chart3.Series("spektrum").Points.AddXY(640, y630)
        Chart3.Series("spektrum").Points.AddXY(650, y640)
        Chart3.Series("spektrum").Points.AddXY(660, 0)

        Chart3.ChartAreas("ChartArea1").AxisX.Minimum = 390
        Chart3.ChartAreas("ChartArea1").AxisX.Maximum = 660
        Chart3.ChartAreas("ChartArea1").AxisY.Minimum = 0
        ' With only VTrackBar2 = 100, result is 50 from y440 and the axis top is 60.
        Chart3.ChartAreas("ChartArea1").AxisY.Maximum = 10 + result
    End Sub

End Class
