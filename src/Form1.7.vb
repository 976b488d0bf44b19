' Redraws a spectrum curve on Chart3 whenever VTrackBar6, VTrackBar4 or VTrackBar9 is moved. Each
' handler shows its own bar's value in a label. It then reads the same nine trackbars (VTrackBar2,
' 4, 5, 6, 7, 8, 9, 10 and 20), mixes them with fixed weights into 26 rounded heights, and finds
' the tallest. The series "spektrum" is rebuilt from scratch with those heights between zero
' points at 390 and 660, and the Y axis is sized to the tallest height plus 10. The three handlers
' share one formula table, so any weight change must be made in all three or the curve will depend
' on which bar was moved last.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every change of VTrackBar6. The whole chart is recomputed from the current positions
    ''' of all bars, not only this one, so the result does not depend on the order in which the bars
    ''' were moved.
    ''' </summary>
    Private Sub VTrackBar6_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VTrackBar6.ValueChanged

        ' Assigning the Integer to Text relies on implicit conversion to its decimal string.
        ' Update then repaints the label at once, rather than waiting until the chart work below
        ' finishes and the message loop runs.
        Label1.Text = VTrackBar6.Value
        Label1.Update()

        'korýtko
        ' Each variable holds the height of one chart point. The number in a name is not its
        ' wavelength; the AddXY calls below give the mapping, e.g. e22 is drawn at 465 nm.
        Dim e10, e12, e14, e16, e18, e20, e22, e24, e26, e28, e30, e32, e34, e36, e38, e40, e42, e44, e46, e48, e50, e52, e54, e56, e58, e60 As Integer

        ' Each right-hand side is computed as Double, because / always divides in floating point.
        ' The sum is rounded once when stored in the Integer, with halves going to the even
        ' neighbour: VTrackBar5 at 40 gives 0.5 and stores 0, while 120 gives 1.5 and stores 2.
        e10 = VTrackBar5.Value / 80
        e12 = VTrackBar5.Value / 20 + VTrackBar2.Value / 40 + VTrackBar20.Value / 40
        ' e14 carries VTrackBar5's strongest weight (one third), so that bar peaks at the 420
        ' point and tapers to 1/20 at 410 and 430.
        e14 = VTrackBar5.Value / 3 + VTrackBar2.Value / 20 + VTrackBar20.Value / 20
        e16 = VTrackBar5.Value / 20 + VTrackBar8.Value / 50 + VTrackBar2.Value / 10 + VTrackBar20.Value / 10
        e18 = VTrackBar5.Value / 80 + VTrackBar8.Value / 20 + VTrackBar7.Value / 50 + VTrackBar2.Value / 4 + VTrackBar20.Value / 4
        ' From here on the VTrackBar5 term is multiplied by zero and adds nothing, so that bar
        ' only shapes the points from 400 to 440. VTrackBar8 enters at full weight here, putting
        ' its peak at 450: VTrackBar8 at 100 with every other bar at 0 gives e20 = 100, e18 = 5,
        ' e22 = 5, and e16 = e24 = 2.
        e20 = VTrackBar5.Value * 0 + VTrackBar8.Value + VTrackBar7.Value / 20 + VTrackBar10.Value / 200 + VTrackBar2.Value / 2 + VTrackBar20.Value / 2
        ' VTrackBar7 peaks here at full weight, at the 465 point, and VTrackBar10 peaks one point
        ' later in e24 at half weight.
        e22 = VTrackBar5.Value * 0 + VTrackBar8.Value / 20 + VTrackBar7.Value + VTrackBar10.Value / 80 + VTrackBar2.Value / 4 + VTrackBar20.Value / 4
        e24 = VTrackBar5.Value * 0 + VTrackBar8.Value / 50 + VTrackBar7.Value / 20 + VTrackBar10.Value / 2 + VTrackBar2.Value / 6 + VTrackBar20.Value / 6
        e26 = VTrackBar5.Value * 0 + VTrackBar7.Value / 50 + VTrackBar10.Value / 60 + VTrackBar2.Value / 7 + VTrackBar20.Value / 7
        e28 = VTrackBar5.Value * 0 + VTrackBar10.Value / 200 + VTrackBar2.Value / 8 + VTrackBar20.Value / 8
        ' VTrackBar2 and VTrackBar20 feed every point from e12 to e60 and lay a broad base under
        ' the narrower peaks of the other bars. Both have their largest weight, one half, in e20,
        ' and they share weights up to e28. From e30 on VTrackBar20 gets the larger share,
        ' reaching 1/1.8 at e44.
        e30 = VTrackBar5.Value * 0 + VTrackBar4.Value / 200 + VTrackBar10.Value / 400 + VTrackBar2.Value / 9 + VTrackBar20.Value / 6
        e32 = VTrackBar5.Value * 0 + VTrackBar4.Value / 100 + VTrackBar2.Value / 8 + VTrackBar20.Value / 5
        e34 = VTrackBar5.Value * 0 + VTrackBar4.Value / 20 + VTrackBar2.Value / 6 + VTrackBar20.Value / 4
        ' VTrackBar4 has its peak weight of 1/1.7 at the 530 point. VTrackBar4 at 100 alone gives
        ' 58.82 here, stored as 59, while the neighbours e34 and e38 get 5.
        e36 = VTrackBar5.Value * 0 + VTrackBar4.Value / 1.7 + VTrackBar2.Value / 5.4 + VTrackBar20.Value / 3.5
        e38 = VTrackBar5.Value * 0 + VTrackBar4.Value / 20 + VTrackBar2.Value / 5 + VTrackBar20.Value / 3
        e40 = VTrackBar5.Value * 0 + VTrackBar4.Value / 100 + VTrackBar2.Value / 4 + VTrackBar20.Value / 2.5
        e42 = VTrackBar5.Value * 0 + VTrackBar2.Value / 3.8 + VTrackBar20.Value / 2
        e44 = VTrackBar5.Value * 0 + VTrackBar2.Value / 3.6 + VTrackBar20.Value / 1.8
        e46 = VTrackBar5.Value * 0 + VTrackBar2.Value / 3.5 + VTrackBar20.Value / 1.85
        e48 = VTrackBar5.Value * 0 + VTrackBar9.Value / 100 + VTrackBar2.Value / 3.6 + VTrackBar20.Value / 2
        e50 = VTrackBar5.Value * 0 + VTrackBar9.Value / 40 + VTrackBar2.Value / 3.8 + VTrackBar20.Value / 2.1
        ' VTrackBar9 peaks here at 1/2.4, at the 610 point, and VTrackBar6 starts to contribute at
        ' 1/100. VTrackBar6 reaches its own peak of one half two points later in e56, at 630.
        e52 = VTrackBar5.Value * 0 + VTrackBar9.Value / 2.4 + VTrackBar6.Value / 100 + VTrackBar2.Value / 4.4 + VTrackBar20.Value / 2.8
        e54 = VTrackBar5.Value * 0 + VTrackBar9.Value / 40 + VTrackBar6.Value / 40 + VTrackBar2.Value / 5.6 + VTrackBar20.Value / 3.3
        e56 = VTrackBar5.Value * 0 + VTrackBar9.Value / 100 + VTrackBar6.Value / 2 + VTrackBar2.Value / 6 + VTrackBar20.Value / 6
        e58 = VTrackBar5.Value * 0 + VTrackBar6.Value / 40 + VTrackBar2.Value / 12 + VTrackBar20.Value / 8
        e60 = VTrackBar5.Value * 0 + VTrackBar6.Value / 100 + VTrackBar2.Value / 50 + VTrackBar20.Value / 50

        ' x7 starts at 0, the Integer default, and each test raises it to the larger height. After
        ' the chain it holds the largest of the 26 heights, or 0 if none is above 0. A new point
        ' added above must also be added to this chain, or the Y axis may cut it off.
        Dim x7 As Integer
        If x7 < e10 Then x7 = e10
        If x7 < e12 Then x7 = e12
        If x7 < e14 Then x7 = e14
        If x7 < e16 Then x7 = e16
        If x7 < e18 Then x7 = e18
        If x7 < e20 Then x7 = e20
        If x7 < e22 Then x7 = e22
        If x7 < e24 Then x7 = e24
        If x7 < e26 Then x7 = e26
        If x7 < e28 Then x7 = e28
        If x7 < e30 Then x7 = e30
        If x7 < e32 Then x7 = e32
        If x7 < e34 Then x7 = e34
        If x7 < e36 Then x7 = e36
        If x7 < e38 Then x7 = e38
        If x7 < e40 Then x7 = e40
        If x7 < e42 Then x7 = e42
        If x7 < e44 Then x7 = e44
        If x7 < e46 Then x7 = e46
        If x7 < e48 Then x7 = e48
        If x7 < e50 Then x7 = e50
        If x7 < e52 Then x7 = e52
        If x7 < e54 Then x7 = e54
        If x7 < e56 Then x7 = e56
        If x7 < e58 Then x7 = e58
        If x7 < e60 Then x7 = e60

        ' Clearing first keeps the series from growing: without it every move of a bar would
        ' append another 28 points to the old curve.
        Chart3.Series("spektrum").Points.Clear()
        ' The zero points at 390 and 660 pin both ends of the curve to the baseline, and the X
        ' axis limits set below match them exactly.
        Chart3.Series("spektrum").Points.AddXY(390, 0)
        Chart3.Series("spektrum").Points.AddXY(400, e10)
        Chart3.Series("spektrum").Points.AddXY(410, e12)
        Chart3.Series("spektrum").Points.AddXY(420, e14)
        Chart3.Series("spektrum").Points.AddXY(430, e16)
        Chart3.Series("spektrum").Points.AddXY(440, e18)
        Chart3.Series("spektrum").Points.AddXY(450, e20)
        ' X steps are not even here: 450 to 465 is 15, then 10 to 475 and 5 to 480. The curve
        ' between these points is stretched or squeezed compared with the 10 nm steps used
        ' elsewhere.
        Chart3.Series("spektrum").Points.AddXY(465, e22)
        Chart3.Series("spektrum").Points.AddXY(475, e24)
        Chart3.Series("spektrum").Points.AddXY(480, e26)
        Chart3.Series("spektrum").Points.AddXY(490, e28)
        Chart3.Series("spektrum").Points.AddXY(500, e30)
        Chart3.Series("spektrum").Points.AddXY(510, e32)
        Chart3.Series("spektrum").Points.AddXY(520, e34)
        Chart3.Series("spektrum").Points.AddXY(530, e36)
        Chart3.Series("spektrum").Points.AddXY(540, e38)
        Chart3.Series("spektrum").Points.AddXY(550, e40)
        Chart3.Series("spektrum").Points.AddXY(560, e42)
        Chart3.Series("spektrum").Points.AddXY(570, e44)
        Chart3.Series("spektrum").Points.AddXY(580, e46)
        Chart3.Series("spektrum").Points.AddXY(590, e48)
        Chart3.Series("spektrum").Points.AddXY(600, e50)
        Chart3.Series("spektrum").Points.AddXY(610, e52)
        Chart3.Series("spektrum").Points.AddXY(620, e54)
        Chart3.Series("spektrum").Points.AddXY(630, e56)
        Chart3.Series("spektrum").Points.AddXY(640, e58)
        Chart3.Series("spektrum").Points.AddXY(650, e60)
        Chart3.Series("spektrum").Points.AddXY(660, 0)
        ' Fixed axis limits stop the chart from rescaling on its own. The Y maximum is the tallest
        ' height plus 10, so with every height at 0 the axis still spans 0 to 10, and the highest
        ' point never touches the top edge.
        Chart3.ChartAreas("ChartArea1").AxisX.Minimum = 390
        Chart3.ChartAreas("ChartArea1").AxisX.Maximum = 660
        Chart3.ChartAreas("ChartArea1").AxisY.Minimum = 0
        Chart3.ChartAreas("ChartArea1").AxisY.Maximum = 10 + x7

    End Sub

    ''' <summary>
    ''' Same recomputation as the VTrackBar6 handler, triggered by VTrackBar4. Only the label that
    ''' shows the value differs, so the formulas and the point list must stay identical in both.
    ''' </summary>
    Private Sub VTrackBar4_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VTrackBar4.ValueChanged

        ' VTrackBar4's value goes to Label14 and is repainted at once, before the heavier chart
        ' rebuild.
        Label14.Text = VTrackBar4.Value
        Label14.Update()

        'korýtko
        Dim e10, e12, e14, e16, e18, e20, e22, e24, e26, e28, e30, e32, e34, e36, e38, e40, e42, e44, e46, e48, e50, e52, e54, e56, e58, e60 As Integer

        e10 = VTrackBar5.Value / 80
        e12 = VTrackBar5.Value / 20 + VTrackBar2.Value / 40 + VTrackBar20.Value / 40
        e14 = VTrackBar5.Value / 3 + VTrackBar2.Value / 20 + VTrackBar20.Value / 20
        e16 = VTrackBar5.Value / 20 + VTrackBar8.Value / 50 + VTrackBar2.Value / 10 + VTrackBar20.Value / 10
        e18 = VTrackBar5.Value / 80 + VTrackBar8.Value / 20 + VTrackBar7.Value / 50 + VTrackBar2.Value / 4 + VTrackBar20.Value / 4
        e20 = VTrackBar5.Value * 0 + VTrackBar8.Value + VTrackBar7.Value / 20 + VTrackBar10.Value / 200 + VTrackBar2.Value / 2 + VTrackBar20.Value / 2
        e22 = VTrackBar5.Value * 0 + VTrackBar8.Value / 20 + VTrackBar7.Value + VTrackBar10.Value / 80 + VTrackBar2.Value / 4 + VTrackBar20.Value / 4
        e24 = VTrackBar5.Value * 0 + VTrackBar8.Value / 50 + VTrackBar7.Value / 20 + VTrackBar10.Value / 2 + VTrackBar2.Value / 6 + VTrackBar20.Value / 6
        e26 = VTrackBar5.Value * 0 + VTrackBar7.Value / 50 + VTrackBar10.Value / 60 + VTrackBar2.Value / 7 + VTrackBar20.Value / 7
        e28 = VTrackBar5.Value * 0 + VTrackBar10.Value / 200 + VTrackBar2.Value / 8 + VTrackBar20.Value / 8
        ' VTrackBar4 first appears at 500 with weight 1/200, so small values round away.
        ' VTrackBar4 at 100 alone gives 0.5 here, stored as 0, while e32 through e40 get 1, 5, 59,
        ' 5 and 1.
        e30 = VTrackBar5.Value * 0 + VTrackBar4.Value / 200 + VTrackBar10.Value / 400 + VTrackBar2.Value / 9 + VTrackBar20.Value / 6
        e32 = VTrackBar5.Value * 0 + VTrackBar4.Value / 100 + VTrackBar2.Value / 8 + VTrackBar20.Value / 5
        e34 = VTrackBar5.Value * 0 + VTrackBar4.Value / 20 + VTrackBar2.Value / 6 + VTrackBar20.Value / 4
        e36 = VTrackBar5.Value * 0 + VTrackBar4.Value / 1.7 + VTrackBar2.Value / 5.4 + VTrackBar20.Value / 3.5
        e38 = VTrackBar5.Value * 0 + VTrackBar4.Value / 20 + VTrackBar2.Value / 5 + VTrackBar20.Value / 3
        e40 = VTrackBar5.Value * 0 + VTrackBar4.Value / 100 + VTrackBar2.Value / 4 + VTrackBar20.Value / 2.5
        e42 = VTrackBar5.Value * 0 + VTrackBar2.Value / 3.8 + VTrackBar20.Value / 2
        e44 = VTrackBar5.Value * 0 + VTrackBar2.Value / 3.6 + VTrackBar20.Value / 1.8
        e46 = VTrackBar5.Value * 0 + VTrackBar2.Value / 3.5 + VTrackBar20.Value / 1.85
        e48 = VTrackBar5.Value * 0 + VTrackBar9.Value / 100 + VTrackBar2.Value / 3.6 + VTrackBar20.Value / 2
        e50 = VTrackBar5.Value * 0 + VTrackBar9.Value / 40 + VTrackBar2.Value / 3.8 + VTrackBar20.Value / 2.1
        e52 = VTrackBar5.Value * 0 + VTrackBar9.Value / 2.4 + VTrackBar6.Value / 100 + VTrackBar2.Value / 4.4 + VTrackBar20.Value / 2.8
        e54 = VTrackBar5.Value * 0 + VTrackBar9.Value / 40 + VTrackBar6.Value / 40 + VTrackBar2.Value / 5.6 + VTrackBar20.Value / 3.3
        e56 = VTrackBar5.Value * 0 + VTrackBar9.Value / 100 + VTrackBar6.Value / 2 + VTrackBar2.Value / 6 + VTrackBar20.Value / 6
        e58 = VTrackBar5.Value * 0 + VTrackBar6.Value / 40 + VTrackBar2.Value / 12 + VTrackBar20.Value / 8
        e60 = VTrackBar5.Value * 0 + VTrackBar6.Value / 100 + VTrackBar2.Value / 50 + VTrackBar20.Value / 50

        ' x7 is a local and keeps nothing between moves; it is rebuilt from the heights on every
        ' call.
        Dim x7 As Integer
        If x7 < e10 Then x7 = e10
        If x7 < e12 Then x7 = e12
        If x7 < e14 Then x7 = e14
        If x7 < e16 Then x7 = e16
        If x7 < e18 Then x7 = e18
        If x7 < e20 Then x7 = e20
        If x7 < e22 Then x7 = e22
        If x7 < e24 Then x7 = e24
        If x7 < e26 Then x7 = e26
        If x7 < e28 Then x7 = e28
        If x7 < e30 Then x7 = e30
        If x7 < e32 Then x7 = e32
        If x7 < e34 Then x7 = e34
        If x7 < e36 Then x7 = e36
        If x7 < e38 Then x7 = e38
        If x7 < e40 Then x7 = e40
        If x7 < e42 Then x7 = e42
        If x7 < e44 Then x7 = e44
        If x7 < e46 Then x7 = e46
        If x7 < e48 Then x7 = e48
        If x7 < e50 Then x7 = e50
        If x7 < e52 Then x7 = e52
        If x7 < e54 Then x7 = e54
        If x7 < e56 Then x7 = e56
        If x7 < e58 Then x7 = e58
        If x7 < e60 Then x7 = e60

        ' Rebuilding the whole series means the chart shows only the current bar positions,
        ' whichever handler ran last.
        Chart3.Series("spektrum").Points.Clear()
        Chart3.Series("spektrum").Points.AddXY(390, 0)
        Chart3.Series("spektrum").Points.AddXY(400, e10)
        Chart3.Series("spektrum").Points.AddXY(410, e12)
        Chart3.Series("spektrum").Points.AddXY(420, e14)
        Chart3.Series("spektrum").Points.AddXY(430, e16)
        Chart3.Series("spektrum").Points.AddXY(440, e18)
        Chart3.Series("spektrum").Points.AddXY(450, e20)
        Chart3.Series("spektrum").Points.AddXY(465, e22)
        Chart3.Series("spektrum").Points.AddXY(475, e24)
        Chart3.Series("spektrum").Points.AddXY(480, e26)
        Chart3.Series("spektrum").Points.AddXY(490, e28)
        Chart3.Series("spektrum").Points.AddXY(500, e30)
        Chart3.Series("spektrum").Points.AddXY(510, e32)
        Chart3.Series("spektrum").Points.AddXY(520, e34)
        Chart3.Series("spektrum").Points.AddXY(530, e36)
        Chart3.Series("spektrum").Points.AddXY(540, e38)
        Chart3.Series("spektrum").Points.AddXY(550, e40)
        Chart3.Series("spektrum").Points.AddXY(560, e42)
        Chart3.Series("spektrum").Points.AddXY(570, e44)
        Chart3.Series("spektrum").Points.AddXY(580, e46)
        Chart3.Series("spektrum").Points.AddXY(590, e48)
        Chart3.Series("spektrum").Points.AddXY(600, e50)
        Chart3.Series("spektrum").Points.AddXY(610, e52)
        Chart3.Series("spektrum").Points.AddXY(620, e54)
        Chart3.Series("spektrum").Points.AddXY(630, e56)
        Chart3.Series("spektrum").Points.AddXY(640, e58)
        Chart3.Series("spektrum").Points.AddXY(650, e60)
        Chart3.Series("spektrum").Points.AddXY(660, 0)
        Chart3.ChartAreas("ChartArea1").AxisX.Minimum = 390
        Chart3.ChartAreas("ChartArea1").AxisX.Maximum = 660
        Chart3.ChartAreas("ChartArea1").AxisY.Minimum = 0
        ' The axis maximum follows x7, so moving VTrackBar4 up to a new tallest point also raises
        ' the axis in the same call.
        Chart3.ChartAreas("ChartArea1").AxisY.Maximum = 10 + x7

    End Sub

    ''' <summary>
    ''' Handler for VTrackBar9, with the same body as the two above; its value is shown in Label16.
    ''' </summary>
    Private Sub VTrackBar9_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VTrackBar9.ValueChanged

        Label16.Text = VTrackBar9.Value
        Label16.Update()

        'korýtko
        Dim e10, e12, e14, e16, e18, e20, e22, e24, e26, e28, e30, e32, e34, e36, e38, e40, e42, e44, e46, e48, e50, e52, e54, e56, e58, e60 As Integer

        e10 = VTrackBar5.Value / 80
        e12 = VTrackBar5.Value / 20 + VTrackBar2.Value / 40 + VTrackBar20.Value / 40
        e14 = VTrackBar5.Value / 3 + VTrackBar2.Value / 20 + VTrackBar20.Value / 20
        e16 = VTrackBar5.Value / 20 + VTrackBar8.Value / 50 + VTrackBar2.Value / 10 + VTrackBar20.Value / 10
        e18 = VTrackBar5.Value / 80 + VTrackBar8.Value / 20 + VTrackBar7.Value / 50 + VTrackBar2.Value / 4 + VTrackBar20.Value / 4
        e20 = VTrackBar5.Value * 0 + VTrackBar8.Value + VTrackBar7.Value / 20 + VTrackBar10.Value / 200 + VTrackBar2.Value / 2 + VTrackBar20.Value / 2
        e22 = VTrackBar5.Value * 0 + VTrackBar8.Value / 20 + VTrackBar7.Value + VTrackBar10.Value / 80 + VTrackBar2.Value / 4 + VTrackBar20.Value / 4
        e24 = VTrackBar5.Value * 0 + VTrackBar8.Value / 50 + VTrackBar7.Value / 20 + VTrackBar10.Value / 2 + VTrackBar2.Value / 6 + VTrackBar20.Value / 6
        e26 = VTrackBar5.Value * 0 + VTrackBar7.Value / 50 + VTrackBar10.Value / 60 + VTrackBar2.Value / 7 + VTrackBar20.Value / 7
        e28 = VTrackBar5.Value * 0 + VTrackBar10.Value / 200 + VTrackBar2.Value / 8 + VTrackBar20.Value / 8
        e30 = VTrackBar5.Value * 0 + VTrackBar4.Value / 200 + VTrackBar10.Value / 400 + VTrackBar2.Value / 9 + VTrackBar20.Value / 6
        e32 = VTrackBar5.Value * 0 + VTrackBar4.Value / 100 + VTrackBar2.Value / 8 + VTrackBar20.Value / 5
        e34 = VTrackBar5.Value * 0 + VTrackBar4.Value / 20 + VTrackBar2.Value / 6 + VTrackBar20.Value / 4
        e36 = VTrackBar5.Value * 0 + VTrackBar4.Value / 1.7 + VTrackBar2.Value / 5.4 + VTrackBar20.Value / 3.5
        e38 = VTrackBar5.Value * 0 + VTrackBar4.Value / 20 + VTrackBar2.Value / 5 + VTrackBar20.Value / 3
        e40 = VTrackBar5.Value * 0 + VTrackBar4.Value / 100 + VTrackBar2.Value / 4 + VTrackBar20.Value / 2.5
        e42 = VTrackBar5.Value * 0 + VTrackBar2.Value / 3.8 + VTrackBar20.Value / 2
        e44 = VTrackBar5.Value * 0 + VTrackBar2.Value / 3.6 + VTrackBar20.Value / 1.8
        e46 = VTrackBar5.Value * 0 + VTrackBar2.Value / 3.5 + VTrackBar20.Value / 1.85
        ' VTrackBar9 affects only e48 through e56, the points from 590 to 630. At 120 alone it
        ' gives 1.2, 3, 50, 3 and 1.2, stored as 1, 3, 50, 3 and 1.
        e48 = VTrackBar5.Value * 0 + VTrackBar9.Value / 100 + VTrackBar2.Value / 3.6 + VTrackBar20.Value / 2
        e50 = VTrackBar5.Value * 0 + VTrackBar9.Value / 40 + VTrackBar2.Value / 3.8 + VTrackBar20.Value / 2.1
        e52 = VTrackBar5.Value * 0 + VTrackBar9.Value / 2.4 + VTrackBar6.Value / 100 + VTrackBar2.Value / 4.4 + VTrackBar20.Value / 2.8
        e54 = VTrackBar5.Value * 0 + VTrackBar9.Value / 40 + VTrackBar6.Value / 40 + VTrackBar2.Value / 5.6 + VTrackBar20.Value / 3.3
        e56 = VTrackBar5.Value * 0 + VTrackBar9.Value / 100 + VTrackBar6.Value / 2 + VTrackBar2.Value / 6 + VTrackBar20.Value / 6
        e58 = VTrackBar5.Value * 0 + VTrackBar6.Value / 40 + VTrackBar2.Value / 12 + VTrackBar20.Value / 8
        ' e60 uses only small weights (1/100 and 1/50), so the curve is already near zero before
        ' the fixed zero point at 660. VTrackBar6, VTrackBar2 and VTrackBar20 all at 100 give just
        ' 1 + 2 + 2 = 5 here.
        e60 = VTrackBar5.Value * 0 + VTrackBar6.Value / 100 + VTrackBar2.Value / 50 + VTrackBar20.Value / 50

        Dim x7 As Integer
        If x7 < e10 Then x7 = e10
        If x7 < e12 Then x7 = e12
        If x7 < e14 Then x7 = e14
        If x7 < e16 Then x7 = e16
        If x7 < e18 Then x7 = e18
        If x7 < e20 Then x7 = e20
        If x7 < e22 Then x7 = e22
        If x7 < e24 Then x7 = e24
        If x7 < e26 Then x7 = e26
        If x7 < e28 Then x7 = e28
        If x7 < e30 Then x7 = e30
        If x7 < e32 Then x7 = e32
        If x7 < e34 Then x7 = e34
        If x7 < e36 Then x7 = e36
        If x7 < e38 Then x7 = e38
        If x7 < e40 Then x7 = e40
        If x7 < e42 Then x7 = e42
        If x7 < e44 Then x7 = e44
        If x7 < e46 Then x7 = e46
        If x7 < e48 Then x7 = e48
        If x7 < e50 Then x7 = e50
        If x7 < e52 Then x7 = e52
        If x7 < e54 Then x7 = e54
        If x7 < e56 Then x7 = e56
        If x7 < e58 Then x7 = e58
        If x7 < e60 Then x7 = e60

        Chart3.Series("spektrum").Points.Clear()
        Chart3.Series("spektrum").Points.AddXY(390, 0)
        Chart3.Series("spektrum").Points.AddXY(400, e10)
        Chart3.Series("spektrum").Points.AddXY(410, e12)
        Chart3.Series("spektrum").Points.AddXY(420, e14)
        Chart3.Series("spektrum").Points.AddXY(430, e16)
        Chart3.Series("spektrum").Points.AddXY(440, e18)
        Chart3.Series("spektrum").Points.AddXY(450, e20)
        Chart3.Series("spektrum").Points.AddXY(465, e22)
        Chart3.Series("spektrum").Points.AddXY(475, e24)
        Chart3.Series("spektrum").Points.AddXY(480, e26)
        Chart3.Series("spektrum").Points.AddXY(490, e28)
        Chart3.Series("spektrum").Points.AddXY(500, e30)
        Chart3.Series("spektrum").Points.AddXY(510, e32)
        Chart3.Series("spektrum").Points.AddXY(520, e34)
        Chart3.Series("spektrum").Points.AddXY(530, e36)
        Chart3.Series("spektrum").Points.AddXY(540, e38)
        Chart3.Series("spektrum").Points.AddXY(550, e40)
        Chart3.Series("spektrum").Points.AddXY(560, e42)
        Chart3.Series("spektrum").Points.AddXY(570, e44)
        Chart3.Series("spektrum").Points.AddXY(580, e46)
        Chart3.Series("spektrum").Points.AddXY(590, e48)
        Chart3.Series("spektrum").Points.AddXY(600, e50)
        Chart3.Series("spektrum").Points.AddXY(610, e52)
        Chart3.Series("spektrum").Points.AddXY(620, e54)
        Chart3.Series("spektrum").Points.AddXY(630, e56)
        Chart3.Series("spektrum").Points.AddXY(640, e58)
        Chart3.Series("spektrum").Points.AddXY(650, e60)
        Chart3.Series("spektrum").Points.AddXY(660, 0)
        Chart3.ChartAreas("ChartArea1").AxisX.Minimum = 390
        Chart3.ChartAreas("ChartArea1").AxisX.Maximum = 660
        Chart3.ChartAreas("ChartArea1").AxisY.Minimum = 0
        ' The 10 of headroom is added after the maximum is found, so even the tallest point sits
        ' at least 10 units below the top of the chart.
        Chart3.ChartAreas("ChartArea1").AxisY.Maximum = 10 + x7

    End Sub
End Class
