' Redraws a preview curve on Chart3 whenever VTrackBar20, VTrackBar7 or VTrackBar8 moves, loads a
' chosen file into RichTextBox1 as RTF, and passes the box's comma-separated entries to write one
' at a time. Each slider handler reads the current positions of eight sliders, turns them into 26
' integer heights and rebuilds the "spektrum" series from scratch, so no chart state carries over
' between calls. The two button handlers share RichTextBox1: Button45 fills it, and Button44 later
' reads its plain Text, not the RTF. Button44 uses VProgressBar1 and RTB1 to show progress.
Imports System.IO.Ports
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Math
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes every height from the positions of all eight sliders, not only VTrackBar20, then
    ''' redraws. VTrackBar2 and VTrackBar20 feed every height from A39 down to A14. From A30 to A17,
    ''' VTrackBar20 has the smaller divisor, so it weighs more toward the upper end of the X range.
    ''' </summary>
    Private Sub VTrackBar20_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles VTrackBar20.ValueChanged
        ' Assigning the Integer value to Text turns it into its decimal string. Update repaints
        ' the label at once instead of waiting for the next paint message.
        Label89.Text = VTrackBar20.Value
        Label89.Update()
        ' Holds the tallest height for the Y axis. Because it starts at 0, the axis top never
        ' drops below 10, even when every height is zero or negative.
        Dim result As Integer = 0

        ' Each "/" yields a Double, so a whole row is summed as a Double and then rounded once to
        ' the nearest Integer, with ties going to the even value. For example, VTrackBar5 = 40
        ' gives A40 = 0.5, which becomes 0, while 120 gives 1.5, which becomes 2. Small terms such
        ' as VTrackBar10 / 400 can still shift a height when they push the sum across a .5
        ' boundary.
        Dim A40, A39, A38, A37, A36, A35, A34, A33, A32, A31, A30, A29, A28, A27, A26, A25, A23, A22, A21, A20, A19, A18, A17, A16, A15, A14 As Integer
        ' VTrackBar5 has a nonzero weight only in A40 to A36, peaking at A38 with a divisor of 3.
        ' From A35 on, it is multiplied by 0 and adds nothing.
        A40 = (VTrackBar5.Value / 80)
        A39 = (VTrackBar5.Value / 20) + (VTrackBar2.Value / 40) + (VTrackBar20.Value / 40)
        A38 = (VTrackBar5.Value / 3) + (VTrackBar2.Value / 20) + (VTrackBar20.Value / 20)
        A37 = (VTrackBar5.Value / 20) + (VTrackBar8.Value / 50) + (VTrackBar2.Value / 10) + (VTrackBar20.Value / 10)
        A36 = (VTrackBar5.Value / 80) + (VTrackBar8.Value / 20) + (VTrackBar7.Value / 50) + (VTrackBar2.Value / 4) + (VTrackBar20.Value / 4)
        ' VTrackBar8 enters at full weight only here. With VTrackBar8 = 100 and every other slider
        ' at 0, the heights are A37 = 2, A36 = 5, A35 = 100, A34 = 5 and A33 = 2.
        A35 = (VTrackBar5.Value * 0) + (VTrackBar8.Value) + (VTrackBar7.Value / 20) + (VTrackBar10.Value / 200) + (VTrackBar2.Value / 2) + (VTrackBar20.Value / 2)
        ' VTrackBar7 enters at full weight only in this row, so its peak lands at X = 465.
        A34 = (VTrackBar5.Value * 0) + (VTrackBar8.Value / 20) + (VTrackBar7.Value) + (VTrackBar10.Value / 80) + (VTrackBar2.Value / 4) + (VTrackBar20.Value / 4)
        ' VTrackBar10 peaks here at half weight. Its other terms, from A35 to A30, are divided by
        ' 60 to 400 and often round away.
        A33 = (VTrackBar5.Value * 0) + (VTrackBar8.Value / 50) + (VTrackBar7.Value / 20) + (VTrackBar10.Value / 2) + (VTrackBar2.Value / 6) + (VTrackBar20.Value / 6)
        A32 = (VTrackBar5.Value * 0) + (VTrackBar7.Value / 50) + (VTrackBar10.Value / 60) + (VTrackBar2.Value / 7) + (VTrackBar20.Value / 7)
        A31 = (VTrackBar5.Value * 0) + (VTrackBar10.Value / 200) + (VTrackBar2.Value / 8) + (VTrackBar20.Value / 8)
        A30 = (VTrackBar5.Value * 0) + (VTrackBar4.Value / 200) + (VTrackBar10.Value / 400) + (VTrackBar2.Value / 9) + (VTrackBar20.Value / 6)
        A29 = (VTrackBar5.Value * 0) + (VTrackBar4.Value / 100) + (VTrackBar2.Value / 8) + (VTrackBar20.Value / 5)
        A28 = (VTrackBar5.Value * 0) + (VTrackBar4.Value / 20) + (VTrackBar2.Value / 6) + (VTrackBar20.Value / 4)
        ' VTrackBar4 peaks here. With VTrackBar4 = 170 alone, A27 = 100, A28 = A26 = 8 (8.5 rounds
        ' to even), A29 = A25 = 2 and A30 = 1.
        A27 = (VTrackBar5.Value * 0) + (VTrackBar4.Value / 1.7) + (VTrackBar2.Value / 5.4) + (VTrackBar20.Value / 3.5)
        A26 = (VTrackBar5.Value * 0) + (VTrackBar4.Value / 20) + (VTrackBar2.Value / 5) + (VTrackBar20.Value / 3)
        A25 = (VTrackBar5.Value * 0) + (VTrackBar4.Value / 100) + (VTrackBar2.Value / 4) + (VTrackBar20.Value / 2.5)
        A23 = (VTrackBar5.Value * 0) + (VTrackBar2.Value / 3.8) + (VTrackBar20.Value / 2)
        A22 = (VTrackBar5.Value * 0) + (VTrackBar2.Value / 3.6) + (VTrackBar20.Value / 1.8)
        A21 = (VTrackBar5.Value * 0) + (VTrackBar2.Value / 3.5) + (VTrackBar20.Value / 1.85)
        A20 = (VTrackBar5.Value * 0) + (VTrackBar9.Value / 100) + (VTrackBar2.Value / 3.6) + (VTrackBar20.Value / 2)
        A19 = (VTrackBar5.Value * 0) + (VTrackBar9.Value / 40) + (VTrackBar2.Value / 3.8) + (VTrackBar20.Value / 2.1)
        ' VTrackBar9 peaks in this row, divided by 2.4. It also adds small amounts to A20, A19,
        ' A17 and A16.
        A18 = (VTrackBar5.Value * 0) + (VTrackBar9.Value / 2.4) + (VTrackBar6.Value / 100) + (VTrackBar2.Value / 4.4) + (VTrackBar20.Value / 2.8)
        A17 = (VTrackBar5.Value * 0) + (VTrackBar9.Value / 40) + (VTrackBar6.Value / 40) + (VTrackBar2.Value / 5.6) + (VTrackBar20.Value / 3.3)
        ' VTrackBar6 peaks here at half weight and tails off through A18, A17, A15 and A14.
        A16 = (VTrackBar5.Value * 0) + (VTrackBar9.Value / 100) + (VTrackBar6.Value / 2) + (VTrackBar2.Value / 6) + (VTrackBar20.Value / 6)
        A15 = (VTrackBar5.Value * 0) + (VTrackBar6.Value / 40) + (VTrackBar2.Value / 12) + (VTrackBar20.Value / 8)
        A14 = (VTrackBar5.Value * 0) + (VTrackBar6.Value / 100) + (VTrackBar2.Value / 50) + (VTrackBar20.Value / 50)

        ' This running maximum runs over all 26 heights. The order of the checks does not change
        ' the outcome, and only heights above 0 can raise result.
        If result < A40 Then : result = A40 : End If
        If result < A39 Then : result = A39 : End If
        If result < A38 Then : result = A38 : End If
        If result < A37 Then : result = A37 : End If
        If result < A36 Then : result = A36 : End If
        If result < A35 Then : result = A35 : End If
        If result < A34 Then : result = A34 : End If
        If result < A33 Then : result = A33 : End If
        If result < A32 Then : result = A32 : End If
        If result < A31 Then : result = A31 : End If
        If result < A30 Then : result = A30 : End If
        If result < A29 Then : result = A29 : End If
        If result < A28 Then : result = A28 : End If
        If result < A27 Then : result = A27 : End If
        If result < A26 Then : result = A26 : End If
        If result < A25 Then : result = A25 : End If
        If result < A23 Then : result = A23 : End If
        If result < A22 Then : result = A22 : End If
        If result < A21 Then : result = A21 : End If
        If result < A20 Then : result = A20 : End If
        If result < A19 Then : result = A19 : End If
        If result < A18 Then : result = A18 : End If
        If result < A17 Then : result = A17 : End If
        If result < A16 Then : result = A16 : End If
        If result < A15 Then : result = A15 : End If
        If result < A14 Then : result = A14 : End If

        ' Clearing first makes each call replace the whole curve. The series name "spektrum" and
        ' the area name "ChartArea1" must match the names defined on Chart3.
        Chart3.Series("spektrum").Points.Clear()
        ' The zero points at 390 and 660 pin both ends of the curve to the baseline, giving 28
        ' points in all.
        Chart3.Series("spektrum").Points.AddXY(390, 0)
        Chart3.Series("spektrum").Points.AddXY(400, A40)
        Chart3.Series("spektrum").Points.AddXY(410, A39)
        Chart3.Series("spektrum").Points.AddXY(420, A38)
        Chart3.Series("spektrum").Points.AddXY(430, A37)
        Chart3.Series("spektrum").Points.AddXY(440, A36)
        Chart3.Series("spektrum").Points.AddXY(450, A35)
        ' The X positions are not evenly spaced here: 450, 465, 475 and then 480. Each height's X
        ' position is written separately in each handler, so moving one means editing every copy.
        Chart3.Series("spektrum").Points.AddXY(465, A34)
        Chart3.Series("spektrum").Points.AddXY(475, A33)
        Chart3.Series("spektrum").Points.AddXY(480, A32)
        Chart3.Series("spektrum").Points.AddXY(490, A31)
        Chart3.Series("spektrum").Points.AddXY(500, A30)
        Chart3.Series("spektrum").Points.AddXY(510, A29)
        Chart3.Series("spektrum").Points.AddXY(520, A28)
        Chart3.Series("spektrum").Points.AddXY(530, A27)
        Chart3.Series("spektrum").Points.AddXY(540, A26)
        Chart3.Series("spektrum").Points.AddXY(550, A25)
        Chart3.Series("spektrum").Points.AddXY(560, A23)
        Chart3.Series("spektrum").Points.AddXY(570, A22)
        Chart3.Series("spektrum").Points.AddXY(580, A21)
        Chart3.Series("spektrum").Points.AddXY(590, A20)
        Chart3.Series("spektrum").Points.AddXY(600, A19)
        Chart3.Series("spektrum").Points.AddXY(610, A18)
        Chart3.Series("spektrum").Points.AddXY(620, A17)
        Chart3.Series("spektrum").Points.AddXY(630, A16)
        Chart3.Series("spektrum").Points.AddXY(640, A15)
        Chart3.Series("spektrum").Points.AddXY(650, A14)
        Chart3.Series("spektrum").Points.AddXY(660, 0)

        ' The X range matches the two zero points exactly, so the whole curve fills the width of
        ' the plot.
        Chart3.ChartAreas("ChartArea1").AxisX.Minimum = 390
        Chart3.ChartAreas("ChartArea1").AxisX.Maximum = 660
        Chart3.ChartAreas("ChartArea1").AxisY.Minimum = 0
        ' This leaves 10 units of headroom above the tallest point. For example, result = 100
        ' gives a top of 110, and all-zero heights give 10.
        Chart3.ChartAreas("ChartArea1").AxisY.Maximum = 10 + result

    End Sub

    ''' <summary>
    ''' Shows VTrackBar7 in Label40, then rebuilds the same curve from all eight sliders. VTrackBar7
    ''' itself contributes only to A36 through A32.
    ''' </summary>
    Private Sub VTrackBar7_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles VTrackBar7.ValueChanged
        Label40.Text = VTrackBar7.Value
        ' This forces the label to repaint before the chart is rebuilt.
        Label40.Update()
        Dim result As Integer = 0

        ' This block must match the other spectrum slider handlers term for term. Whichever
        ' slider moved last redraws the chart, so a formula changed in only one handler makes the
        ' preview depend on which slider was touched.
        Dim A40, A39, A38, A37, A36, A35, A34, A33, A32, A31, A30, A29, A28, A27, A26, A25, A23, A22, A21, A20, A19, A18, A17, A16, A15, A14 As Integer
        A40 = (VTrackBar5.Value / 80)
        A39 = (VTrackBar5.Value / 20) + (VTrackBar2.Value / 40) + (VTrackBar20.Value / 40)
        A38 = (VTrackBar5.Value / 3) + (VTrackBar2.Value / 20) + (VTrackBar20.Value / 20)
        A37 = (VTrackBar5.Value / 20) + (VTrackBar8.Value / 50) + (VTrackBar2.Value / 10) + (VTrackBar20.Value / 10)
        ' With VTrackBar7 = 100 alone, the heights are A36 = 2, A35 = 5, A34 = 100, A33 = 5 and
        ' A32 = 2.
        A36 = (VTrackBar5.Value / 80) + (VTrackBar8.Value / 20) + (VTrackBar7.Value / 50) + (VTrackBar2.Value / 4) + (VTrackBar20.Value / 4)
        A35 = (VTrackBar5.Value * 0) + (VTrackBar8.Value) + (VTrackBar7.Value / 20) + (VTrackBar10.Value / 200) + (VTrackBar2.Value / 2) + (VTrackBar20.Value / 2)
        A34 = (VTrackBar5.Value * 0) + (VTrackBar8.Value / 20) + (VTrackBar7.Value) + (VTrackBar10.Value / 80) + (VTrackBar2.Value / 4) + (VTrackBar20.Value / 4)
        A33 = (VTrackBar5.Value * 0) + (VTrackBar8.Value / 50) + (VTrackBar7.Value / 20) + (VTrackBar10.Value / 2) + (VTrackBar2.Value / 6) + (VTrackBar20.Value / 6)
        A32 = (VTrackBar5.Value * 0) + (VTrackBar7.Value / 50) + (VTrackBar10.Value / 60) + (VTrackBar2.Value / 7) + (VTrackBar20.Value / 7)
        A31 = (VTrackBar5.Value * 0) + (VTrackBar10.Value / 200) + (VTrackBar2.Value / 8) + (VTrackBar20.Value / 8)
        A30 = (VTrackBar5.Value * 0) + (VTrackBar4.Value / 200) + (VTrackBar10.Value / 400) + (VTrackBar2.Value / 9) + (VTrackBar20.Value / 6)
        A29 = (VTrackBar5.Value * 0) + (VTrackBar4.Value / 100) + (VTrackBar2.Value / 8) + (VTrackBar20.Value / 5)
        A28 = (VTrackBar5.Value * 0) + (VTrackBar4.Value / 20) + (VTrackBar2.Value / 6) + (VTrackBar20.Value / 4)
        A27 = (VTrackBar5.Value * 0) + (VTrackBar4.Value / 1.7) + (VTrackBar2.Value / 5.4) + (VTrackBar20.Value / 3.5)
        A26 = (VTrackBar5.Value * 0) + (VTrackBar4.Value / 20) + (VTrackBar2.Value / 5) + (VTrackBar20.Value / 3)
        A25 = (VTrackBar5.Value * 0) + (VTrackBar4.Value / 100) + (VTrackBar2.Value / 4) + (VTrackBar20.Value / 2.5)
        A23 = (VTrackBar5.Value * 0) + (VTrackBar2.Value / 3.8) + (VTrackBar20.Value / 2)
        A22 = (VTrackBar5.Value * 0) + (VTrackBar2.Value / 3.6) + (VTrackBar20.Value / 1.8)
        A21 = (VTrackBar5.Value * 0) + (VTrackBar2.Value / 3.5) + (VTrackBar20.Value / 1.85)
        A20 = (VTrackBar5.Value * 0) + (VTrackBar9.Value / 100) + (VTrackBar2.Value / 3.6) + (VTrackBar20.Value / 2)
        A19 = (VTrackBar5.Value * 0) + (VTrackBar9.Value / 40) + (VTrackBar2.Value / 3.8) + (VTrackBar20.Value / 2.1)
        A18 = (VTrackBar5.Value * 0) + (VTrackBar9.Value / 2.4) + (VTrackBar6.Value / 100) + (VTrackBar2.Value / 4.4) + (VTrackBar20.Value / 2.8)
        A17 = (VTrackBar5.Value * 0) + (VTrackBar9.Value / 40) + (VTrackBar6.Value / 40) + (VTrackBar2.Value / 5.6) + (VTrackBar20.Value / 3.3)
        A16 = (VTrackBar5.Value * 0) + (VTrackBar9.Value / 100) + (VTrackBar6.Value / 2) + (VTrackBar2.Value / 6) + (VTrackBar20.Value / 6)
        A15 = (VTrackBar5.Value * 0) + (VTrackBar6.Value / 40) + (VTrackBar2.Value / 12) + (VTrackBar20.Value / 8)
        A14 = (VTrackBar5.Value * 0) + (VTrackBar6.Value / 100) + (VTrackBar2.Value / 50) + (VTrackBar20.Value / 50)

        ' Picks the tallest of the 26 heights, with a floor of 0, to size the Y axis below.
        If result < A40 Then : result = A40 : End If
        If result < A39 Then : result = A39 : End If
        If result < A38 Then : result = A38 : End If
        If result < A37 Then : result = A37 : End If
        If result < A36 Then : result = A36 : End If
        If result < A35 Then : result = A35 : End If
        If result < A34 Then : result = A34 : End If
        If result < A33 Then : result = A33 : End If
        If result < A32 Then : result = A32 : End If
        If result < A31 Then : result = A31 : End If
        If result < A30 Then : result = A30 : End If
        If result < A29 Then : result = A29 : End If
        If result < A28 Then : result = A28 : End If
        If result < A27 Then : result = A27 : End If
        If result < A26 Then : result = A26 : End If
        If result < A25 Then : result = A25 : End If
        If result < A23 Then : result = A23 : End If
        If result < A22 Then : result = A22 : End If
        If result < A21 Then : result = A21 : End If
        If result < A20 Then : result = A20 : End If
        If result < A19 Then : result = A19 : End If
        If result < A18 Then : result = A18 : End If
        If result < A17 Then : result = A17 : End If
        If result < A16 Then : result = A16 : End If
        If result < A15 Then : result = A15 : End If
        If result < A14 Then : result = A14 : End If

        ' The series is emptied and refilled in full, so a redraw here discards whatever
        ' VTrackBar20 or VTrackBar8 last drew.
        Chart3.Series("spektrum").Points.Clear()
        Chart3.Series("spektrum").Points.AddXY(390, 0)
        Chart3.Series("spektrum").Points.AddXY(400, A40)
        Chart3.Series("spektrum").Points.AddXY(410, A39)
        Chart3.Series("spektrum").Points.AddXY(420, A38)
        Chart3.Series("spektrum").Points.AddXY(430, A37)
        Chart3.Series("spektrum").Points.AddXY(440, A36)
        Chart3.Series("spektrum").Points.AddXY(450, A35)
        Chart3.Series("spektrum").Points.AddXY(465, A34)
        Chart3.Series("spektrum").Points.AddXY(475, A33)
        Chart3.Series("spektrum").Points.AddXY(480, A32)
        Chart3.Series("spektrum").Points.AddXY(490, A31)
        Chart3.Series("spektrum").Points.AddXY(500, A30)
        Chart3.Series("spektrum").Points.AddXY(510, A29)
        Chart3.Series("spektrum").Points.AddXY(520, A28)
        Chart3.Series("spektrum").Points.AddXY(530, A27)
        Chart3.Series("spektrum").Points.AddXY(540, A26)
        Chart3.Series("spektrum").Points.AddXY(550, A25)
        Chart3.Series("spektrum").Points.AddXY(560, A23)
        Chart3.Series("spektrum").Points.AddXY(570, A22)
        Chart3.Series("spektrum").Points.AddXY(580, A21)
        Chart3.Series("spektrum").Points.AddXY(590, A20)
        Chart3.Series("spektrum").Points.AddXY(600, A19)
        Chart3.Series("spektrum").Points.AddXY(610, A18)
        Chart3.Series("spektrum").Points.AddXY(620, A17)
        Chart3.Series("spektrum").Points.AddXY(630, A16)
        Chart3.Series("spektrum").Points.AddXY(640, A15)
        Chart3.Series("spektrum").Points.AddXY(650, A14)
        Chart3.Series("spektrum").Points.AddXY(660, 0)

        Chart3.ChartAreas("ChartArea1").AxisX.Minimum = 390
        Chart3.ChartAreas("ChartArea1").AxisX.Maximum = 660
        Chart3.ChartAreas("ChartArea1").AxisY.Minimum = 0
        ' This uses the same 10-unit headroom rule as the other handlers, so the axis height
        ' depends only on the slider positions.
        Chart3.ChartAreas("ChartArea1").AxisY.Maximum = 10 + result

    End Sub

    ''' <summary>
    ''' Shows VTrackBar8 in Label43 and then rebuilds the curve from all eight sliders. VTrackBar8
    ''' contributes only to A37 through A33, and carries its full value at A35.
    ''' </summary>
    Private Sub VTrackBar8_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles VTrackBar8.ValueChanged
        Label43.Text = VTrackBar8.Value
        Label43.Update()
        Dim result As Integer = 0

        ' These formulas must stay identical to the other spectrum slider handlers, because
        ' any of them can be the last to redraw the chart.
        Dim A40, A39, A38, A37, A36, A35, A34, A33, A32, A31, A30, A29, A28, A27, A26, A25, A23, A22, A21, A20, A19, A18, A17, A16, A15, A14 As Integer
        A40 = (VTrackBar5.Value / 80)
        A39 = (VTrackBar5.Value / 20) + (VTrackBar2.Value / 40) + (VTrackBar20.Value / 40)
        A38 = (VTrackBar5.Value / 3) + (VTrackBar2.Value / 20) + (VTrackBar20.Value / 20)
        ' A small VTrackBar8 value can vanish here, since values below 25 divided by 50 give under
        ' 0.5 and round to 0.
        A37 = (VTrackBar5.Value / 20) + (VTrackBar8.Value / 50) + (VTrackBar2.Value / 10) + (VTrackBar20.Value / 10)
        A36 = (VTrackBar5.Value / 80) + (VTrackBar8.Value / 20) + (VTrackBar7.Value / 50) + (VTrackBar2.Value / 4) + (VTrackBar20.Value / 4)
        A35 = (VTrackBar5.Value * 0) + (VTrackBar8.Value) + (VTrackBar7.Value / 20) + (VTrackBar10.Value / 200) + (VTrackBar2.Value / 2) + (VTrackBar20.Value / 2)
        A34 = (VTrackBar5.Value * 0) + (VTrackBar8.Value / 20) + (VTrackBar7.Value) + (VTrackBar10.Value / 80) + (VTrackBar2.Value / 4) + (VTrackBar20.Value / 4)
        A33 = (VTrackBar5.Value * 0) + (VTrackBar8.Value / 50) + (VTrackBar7.Value / 20) + (VTrackBar10.Value / 2) + (VTrackBar2.Value / 6) + (VTrackBar20.Value / 6)
        A32 = (VTrackBar5.Value * 0) + (VTrackBar7.Value / 50) + (VTrackBar10.Value / 60) + (VTrackBar2.Value / 7) + (VTrackBar20.Value / 7)
        A31 = (VTrackBar5.Value * 0) + (VTrackBar10.Value / 200) + (VTrackBar2.Value / 8) + (VTrackBar20.Value / 8)
        A30 = (VTrackBar5.Value * 0) + (VTrackBar4.Value / 200) + (VTrackBar10.Value / 400) + (VTrackBar2.Value / 9) + (VTrackBar20.Value / 6)
        A29 = (VTrackBar5.Value * 0) + (VTrackBar4.Value / 100) + (VTrackBar2.Value / 8) + (VTrackBar20.Value / 5)
        A28 = (VTrackBar5.Value * 0) + (VTrackBar4.Value / 20) + (VTrackBar2.Value / 6) + (VTrackBar20.Value / 4)
        A27 = (VTrackBar5.Value * 0) + (VTrackBar4.Value / 1.7) + (VTrackBar2.Value / 5.4) + (VTrackBar20.Value / 3.5)
        A26 = (VTrackBar5.Value * 0) + (VTrackBar4.Value / 20) + (VTrackBar2.Value / 5) + (VTrackBar20.Value / 3)
        A25 = (VTrackBar5.Value * 0) + (VTrackBar4.Value / 100) + (VTrackBar2.Value / 4) + (VTrackBar20.Value / 2.5)
        A23 = (VTrackBar5.Value * 0) + (VTrackBar2.Value / 3.8) + (VTrackBar20.Value / 2)
        A22 = (VTrackBar5.Value * 0) + (VTrackBar2.Value / 3.6) + (VTrackBar20.Value / 1.8)
        A21 = (VTrackBar5.Value * 0) + (VTrackBar2.Value / 3.5) + (VTrackBar20.Value / 1.85)
        A20 = (VTrackBar5.Value * 0) + (VTrackBar9.Value / 100) + (VTrackBar2.Value / 3.6) + (VTrackBar20.Value / 2)
        A19 = (VTrackBar5.Value * 0) + (VTrackBar9.Value / 40) + (VTrackBar2.Value / 3.8) + (VTrackBar20.Value / 2.1)
        A18 = (VTrackBar5.Value * 0) + (VTrackBar9.Value / 2.4) + (VTrackBar6.Value / 100) + (VTrackBar2.Value / 4.4) + (VTrackBar20.Value / 2.8)
        A17 = (VTrackBar5.Value * 0) + (VTrackBar9.Value / 40) + (VTrackBar6.Value / 40) + (VTrackBar2.Value / 5.6) + (VTrackBar20.Value / 3.3)
        A16 = (VTrackBar5.Value * 0) + (VTrackBar9.Value / 100) + (VTrackBar6.Value / 2) + (VTrackBar2.Value / 6) + (VTrackBar20.Value / 6)
        A15 = (VTrackBar5.Value * 0) + (VTrackBar6.Value / 40) + (VTrackBar2.Value / 12) + (VTrackBar20.Value / 8)
        A14 = (VTrackBar5.Value * 0) + (VTrackBar6.Value / 100) + (VTrackBar2.Value / 50) + (VTrackBar20.Value / 50)

        ' Finds the running maximum of the heights. Negative heights can never lift the axis.
        If result < A40 Then : result = A40 : End If
        If result < A39 Then : result = A39 : End If
        If result < A38 Then : result = A38 : End If
        If result < A37 Then : result = A37 : End If
        If result < A36 Then : result = A36 : End If
        If result < A35 Then : result = A35 : End If
        If result < A34 Then : result = A34 : End If
        If result < A33 Then : result = A33 : End If
        If result < A32 Then : result = A32 : End If
        If result < A31 Then : result = A31 : End If
        If result < A30 Then : result = A30 : End If
        If result < A29 Then : result = A29 : End If
        If result < A28 Then : result = A28 : End If
        If result < A27 Then : result = A27 : End If
        If result < A26 Then : result = A26 : End If
        If result < A25 Then : result = A25 : End If
        If result < A23 Then : result = A23 : End If
        If result < A22 Then : result = A22 : End If
        If result < A21 Then : result = A21 : End If
        If result < A20 Then : result = A20 : End If
        If result < A19 Then : result = A19 : End If
        If result < A18 Then : result = A18 : End If
        If result < A17 Then : result = A17 : End If
        If result < A16 Then : result = A16 : End If
        If result < A15 Then : result = A15 : End If
        If result < A14 Then : result = A14 : End If

        ' This rebuilds the 28-point curve for the current slider positions.
        Chart3.Series("spektrum").Points.Clear()
        Chart3.Series("spektrum").Points.AddXY(390, 0)
        Chart3.Series("spektrum").Points.AddXY(400, A40)
        Chart3.Series("spektrum").Points.AddXY(410, A39)
        Chart3.Series("spektrum").Points.AddXY(420, A38)
        Chart3.Series("spektrum").Points.AddXY(430, A37)
        Chart3.Series("spektrum").Points.AddXY(440, A36)
        Chart3.Series("spektrum").Points.AddXY(450, A35)
        Chart3.Series("spektrum").Points.AddXY(465, A34)
        Chart3.Series("spektrum").Points.AddXY(475, A33)
        Chart3.Series("spektrum").Points.AddXY(480, A32)
        Chart3.Series("spektrum").Points.AddXY(490, A31)
        Chart3.Series("spektrum").Points.AddXY(500, A30)
        Chart3.Series("spektrum").Points.AddXY(510, A29)
        Chart3.Series("spektrum").Points.AddXY(520, A28)
        Chart3.Series("spektrum").Points.AddXY(530, A27)
        Chart3.Series("spektrum").Points.AddXY(540, A26)
        Chart3.Series("spektrum").Points.AddXY(550, A25)
        Chart3.Series("spektrum").Points.AddXY(560, A23)
        Chart3.Series("spektrum").Points.AddXY(570, A22)
        Chart3.Series("spektrum").Points.AddXY(580, A21)
        Chart3.Series("spektrum").Points.AddXY(590, A20)
        Chart3.Series("spektrum").Points.AddXY(600, A19)
        Chart3.Series("spektrum").Points.AddXY(610, A18)
        Chart3.Series("spektrum").Points.AddXY(620, A17)
        Chart3.Series("spektrum").Points.AddXY(630, A16)
        Chart3.Series("spektrum").Points.AddXY(640, A15)
        Chart3.Series("spektrum").Points.AddXY(650, A14)
        Chart3.Series("spektrum").Points.AddXY(660, 0)

        Chart3.ChartAreas("ChartArea1").AxisX.Minimum = 390
        Chart3.ChartAreas("ChartArea1").AxisX.Maximum = 660
        Chart3.ChartAreas("ChartArea1").AxisY.Minimum = 0
        ' Sets the axis top to 10 above the highest point drawn.
        Chart3.ChartAreas("ChartArea1").AxisY.Maximum = 10 + result

    End Sub

    ''' <summary>
    ''' Lets the user pick a file, reads it as text and loads it into RichTextBox1 as RTF, then
    ''' ticks VCheckBox3 if that succeeds.
    ''' </summary>
    Private Sub Button45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button45.Click

        Dim OpenFileDialog1 As New OpenFileDialog()
        Dim reader As System.IO.StreamReader

        ' The box is cleared before the dialog opens, so a cancelled or failed load leaves it
        ' empty.
        RichTextBox1.Clear()

        ' The dialog lists *.pss files first and offers all files as a second choice.
        OpenFileDialog1.Filter = "DrasaRex Script [*.pss*]|*.pss|All Files [*.*]|*.*"
        ' With this set, the dialog refuses a typed name that does not exist on disk.
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.Title = "Open PAR scenario file"
        ' The dialog's result is not checked. A cancel is handled by the Try block below, which
        ' fails while FileName is still empty.
        OpenFileDialog1.ShowDialog(Me)

        Try
            ' Opening and closing the file through the dialog makes an unreadable file fail here,
            ' before any reading starts.
            OpenFileDialog1.OpenFile().Close()
            reader = File.OpenText(OpenFileDialog1.FileName)
            ' The Rtf setter needs RTF content. A plain-text file raises an exception, which the
            ' Catch reports.
            RichTextBox1.Rtf = reader.ReadToEnd
        Catch ex As Exception
            ' A message appears only when a file name was chosen, so cancelling the dialog gives
            ' no message.
            If OpenFileDialog1.FileName <> "" Then MsgBox(ex.Message, MsgBoxStyle.Critical)
            ' Exit Sub still runs the Finally block, and it skips setting VCheckBox3.
            Exit Sub
        Finally
            ' reader stays Nothing if the failure came before OpenText, so this check keeps Close
            ' off a missing reader.
            If reader IsNot Nothing Then reader.Close()
        End Try
        RichTextBox1.Update()
        ' The check box is set once the file has loaded.
        VCheckBox3.Checked = True
        VCheckBox3.Update()
    End Sub

    ''' <summary>
    ''' Splits RichTextBox1's plain text on commas, drops empty entries, and passes each remaining
    ''' entry to write with an address that grows by 2 per entry. Progress is shown in VProgressBar1
    ''' and RTB1.
    ''' </summary>
    Private Sub Button44_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button44.Click

        ' Whitespace and line breaks stay inside the entries: "10,\n20" gives "10" and "\n20". An
        ' empty box gives a single empty entry, which the loop below then drops.
        Dim asplit() As String = Split(RichTextBox1.Text, ",")
        Dim last_kept As Integer = -1

        ' Moves each non-empty entry down to the next free slot, so last_kept ends as the index of
        ' the last kept entry. "10,,20," ends with last_kept = 1. If every entry is empty, last_kept
        ' stays -1.
        For read_index = 0 To asplit.Length - 1
            If asplit(read_index) <> "" Then : last_kept = last_kept + 1 : asplit(last_kept) = asplit(read_index) : End If
        Next

        ' This shrinks the array to last_kept + 1 entries, cutting off the leftover tail. With
        ' last_kept = -1 the array becomes empty, and the send loop runs zero times.
        ReDim Preserve asplit(last_kept)
        Dim Address As Integer = 0

        ' Maximum is the last index, so the bar reaches full on the final entry.
        VProgressBar1.Maximum = asplit.Length - 1
        VProgressBar1.Minimum = 0

        For i As Integer = 0 To asplit.Length - 1

            ' i runs from 0 to Maximum, so Value always stays inside the bar's range.
            VProgressBar1.Value = i
            Me.VProgressBar1.Update()
            Dim value As String = asplit(i)
            ' Addresses start at 32 and step by 2: i = 0 gives 32, i = 1 gives 34 and i = 5 gives
            ' 42. They follow position after compaction, so "10,,20" sends 20 at 34, not 36.
            Address = i * 2
            Address += 32

            ' The message has three fields, each ending in vbCr: "#2", the address in decimal, and
            ' the entry text exactly as split. For "20" at i = 1 it is "#2", CR, "34", CR, "20",
            ' CR. The entry is not trimmed or checked to be numeric.
            write("#2" & vbCr & Address & vbCr & value & vbCr)

            ' RTB1 is overwritten on each pass, so it shows only the latest pair, with no spaces,
            ' such as "Address34value20".
            RTB1.Text = "Address" & Address & "value" & value
            ' pause is called with 200 after every entry, including the last one.
            pause(200)
        Next

    End Sub

End Class
