' Handlers on the main form that send settings to a device with write, read answers back from rx,
' and draw day-long schedules and a weighted curve on charts. Each device message is a prefix
' ("#1" or "#2"), an address and, for "#2", a value, with a carriage return after each field.
' Button59 queries addresses 996, 998 and 994, and Button60 writes the same three. CheckBox8 and
' CheckBox9 turn picker times into minutes of the day with convert_time_int and read each result
' from the shared int_time right after the call. Button61 needs no device and only redraws Chart4.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Label45 shows the end of the first time window, in minutes of the day, whenever CheckBox9
    ''' draws its chart.
    ''' </summary>
    Friend WithEvents Label45 As System.Windows.Forms.Label

    ''' <summary>
    ''' Sends each non-empty comma-separated entry of RichTextBox3 to the device, one per even
    ''' address starting at 32. It then writes a fixed set of defaults and re-enables the inputs
    ''' that CheckBox8 plots from.
    ''' </summary>
    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click


        Dim whole_text As String
        Dim entry As String
        Dim arr() As String

        Dim address As Integer
        Dim t As Long
        Dim i As Integer
        Dim last_kept As Integer


        whole_text = RichTextBox3.Text

        ' Empty entries, such as those from ",," or a trailing comma, are compacted out in place.
        ' last_kept never passes i, so no entry is overwritten before it is read. Entries are not
        ' trimmed, so a lone space still counts as an entry.
        arr = Split(whole_text, ",")
        last_kept = -1
        For i = 0 To arr.Length - 1
            If arr(i) <> "" Then
                last_kept += 1
                arr(last_kept) = arr(i)
            End If
        Next

        ' This shrinks arr to the last_kept+1 kept entries, so the loop and the progress range count
        ' only those.
        ReDim Preserve arr(last_kept)


        address = 0

        ' Maximum is one less than the entry count, so Value = t reaches it exactly on the last
        ' entry; with three entries the bar runs 0 to 2.
        VProgressBar2.Maximum = arr.Length - 1
        VProgressBar2.Minimum = 0

        For t = 0 To arr.Length - 1

            VProgressBar2.Value = t

            VProgressBar2.Update()

            entry = arr(t)

            ' Each entry takes two address units: entry 0 goes to 32, entry 1 to 34, entry 5 to
            ' 42. Entries are sent as the raw text from the box, with no numeric check.
            address = t * 2
            address = address + 32

            write("#2" & vbCr & address & vbCr & entry & vbCr) '' unmount parameter
            ' Every entry is followed by pause(200), so the total time grows in step with the
            ' number of entries.
            pause(200)

            RTB1.Text = "BALI PAR Program unmounting procedure started.. Please wait..."
        Next


        RTB1.Text = "BALI Program Properly unmounted!"

        write("#2" & vbCr & 948 & vbCr & 0 & vbCr) ''revision loaded into cmd 0

        CheckBox5.Checked = False


        write("#2" & vbCr & 4 & vbCr & 600 & vbCr) '' relay1 set to OFF at 10 AM

        write("#2" & vbCr & 6 & vbCr & 1080 & vbCr) '' relay1 set to ON at 18 PM

        write("#2" & vbCr & 18 & vbCr & 3600 & vbCr) '' PWM set to 50%

        ' These three inputs feed CheckBox8's ramp profile, and they are enabled only after the
        ' defaults above have been written.
        DateTimePicker1.Enabled = True
        DateTimePicker2.Enabled = True
        NumericUpDown5.Enabled = True

        DateTimePicker1.Update()
        DateTimePicker2.Update()
        NumericUpDown5.Update()

    End Sub

    Private Sub Chart1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button57.Click


    End Sub

    Private Sub Button56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button56.Click

    End Sub

    Private Sub Chart1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub RichTextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox2.TextChanged

    End Sub

    Private Sub NumericUpDown14_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown14.ValueChanged


    End Sub

    ''' <summary>
    ''' Mirrors the track bar into NumericUpDown14 as a percentage and, while the port is open,
    ''' sends the raw value to address 966.
    ''' </summary>
    Private Sub VTrackBar21_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VTrackBar21.ValueChanged


        Dim percent As Byte

        ' Assigning the Double quotient to a Byte rounds to nearest, ties to even: 250 gives 100,
        ' 5 gives 2, 3 gives 1.2 and so 1. A Byte holds at most 255, which covers track bar values
        ' up to 637.
        percent = VTrackBar21.Value / 2.5


        ' Setting the value raises NumericUpDown14.ValueChanged, whose handler here does nothing.
        NumericUpDown14.Value = percent

        If SerialPort1.IsOpen Then
            ' The condition reads CheckBox3.Enabled, so the value is sent whether or not the box
            ' is ticked.
            If CheckBox3.Enabled = True Then
                ' The raw track bar value is sent, not the scaled percent.
                write("#2" & vbCr & 966 & vbCr & VTrackBar21.Value & vbCr)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Queries three device settings and shows them. Each "#1" message carries only an address, and
    ''' its answer is read from rx as soon as the write returns, so each query must be followed by
    ''' its own read before the next query.
    ''' </summary>
    Private Sub Button59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button59.Click

        Dim reply As Integer

        write("#1" & vbCr & 996 & vbCr) ''start value hour minutes
        ' Val turns text that doesn't start with a number into 0, so an unreadable reply is
        ' handled the same as a reply of 0.
        reply = Val(rx)
        convert_int_time(reply)
        ' str_time is read straight after the conversion, before the next call reuses it.
        DateTimePicker10.Text = str_time

        write("#1" & vbCr & 998 & vbCr) ''stop value hour minutes
        reply = Val(rx)
        convert_int_time(reply)
        DateTimePicker11.Text = str_time


        write("#1" & vbCr & 994 & vbCr) ''enable singular pulse daily
        reply = Val(rx)

        ' Only a reply of exactly 1 ticks the box; 0, any other number or unreadable text clears
        ' it.
        If reply = 1 Then
            CheckBox6.Checked = True
        Else
            CheckBox6.Checked = False
        End If

        CheckBox6.Update()


    End Sub

    ''' <summary>
    ''' Writes the two pickers and the check box to the same three addresses Button59 reads, in the
    ''' same order.
    ''' </summary>
    Private Sub Button60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button60.Click


        ' int_time is taken right after each conversion. If both conversions ran before the
        ' writes, the second time would be sent twice.
        convert_time_int(DateTimePicker10.Text)
        write("#2" & vbCr & 996 & vbCr & int_time & vbCr) ''start time

        convert_time_int(DateTimePicker11.Text)
        write("#2" & vbCr & 998 & vbCr & int_time & vbCr) ''stop time

        If CheckBox6.Checked = True Then
            write("#2" & vbCr & 994 & vbCr & 1 & vbCr) ''enable singular pulse daily
        Else
            write("#2" & vbCr & 994 & vbCr & 0 & vbCr) ''disable singular pulse daily
        End If


    End Sub

    ''' <summary>
    ''' Draws a one-day power profile in minutes, 0 to 1440, on the "UART" series: zero until the
    ''' start time, a linear ramp over NumericUpDown5 minutes up to NumericUpDown1, a hold until the
    ''' stop time, a ramp of the same length down, then zero to midnight. Unchecking only clears the
    ''' series.
    ''' </summary>
    Private Sub CheckBox8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged


        Dim ramp_up_end, ramp_down_end, start_min, stop_min As Integer

        If Not CheckBox8.Checked Then


            Chart1.Series("UART").Points.Clear()

        End If

        If CheckBox8.Checked Then


            ' Clearing first keeps repeated ticks from piling new points onto the old profile.
            Chart1.Series("UART").Points.Clear()


            convert_time_int(DateTimePicker1.Text)
            start_min = int_time


            ' For example, a start of 08:00 is 480 and a 30-minute ramp gives ramp_up_end = 510.
            ' A stop of 20:00 is 1200, giving ramp_down_end = 1230. The ramp down begins at the stop
            ' time.
            ramp_up_end = start_min + NumericUpDown5.Value


            convert_time_int(DateTimePicker2.Text)
            stop_min = int_time


            ramp_down_end = stop_min + NumericUpDown5.Value


            ' Points are joined in the order they are added, not sorted by X, so a stop time
            ' before ramp_up_end makes the line fold back. With the example times the points are
            ' (0,0), (480,0), (510,P), (1200,P), (1230,0) and (1440,0), where P is NumericUpDown1.
            Chart1.Series("UART").Points.AddXY(0, 0)
            Chart1.Series("UART").Points.AddXY(start_min, 0)
            Chart1.Series("UART").Points.AddXY(ramp_up_end, NumericUpDown1.Value)
            Chart1.Series("UART").Points.AddXY(stop_min, NumericUpDown1.Value)
            Chart1.Series("UART").Points.AddXY(ramp_down_end, 0)
            Chart1.Series("UART").Points.AddXY(1440, 0)

            Chart1.Series("UART").ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart1.ChartAreas("ChartArea1").AxisX.Minimum = 0
            Chart1.ChartAreas("ChartArea1").AxisX.Maximum = 1440
            Chart1.ChartAreas("ChartArea1").AxisY.Minimum = 0
            Chart1.ChartAreas("ChartArea1").AxisY.Maximum = 100
            Chart1.ChartAreas("ChartArea1").AxisY.Interval = 20
            ' With Interval 20 and offset 20, the Y labels fall at 20, 40, 60, 80 and 100.
            Chart1.ChartAreas("ChartArea1").AxisY.IntervalOffset = 20
            Chart1.ChartAreas("ChartArea1").AxisY.Title = "power [%]"

            Chart1.ChartAreas("ChartArea1").AxisX.MinorGrid.Enabled = True
            Chart1.ChartAreas("ChartArea1").AxisX.MajorGrid.Enabled = True

            ' With X in minutes, minor lines every 180 mark 3-hour steps and major lines every 720
            ' fall at 0, noon and 1440.
            Chart1.ChartAreas("ChartArea1").AxisX.MinorGrid.Interval = 180
            Chart1.ChartAreas("ChartArea1").AxisX.MajorGrid.Interval = 720
            Chart1.ChartAreas("ChartArea1").AxisX.Title = " Day"


        End If


    End Sub

    ''' <summary>
    ''' Draws four on/off windows as rectangular pulses at 0 or 100 percent across a day in minutes.
    ''' Each window reads a start picker and then an end picker: 8 and 9, 20 and 19, 22 and 21, 24
    ''' and 23.
    ''' </summary>
    Private Sub CheckBox9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged


        Dim a, aa, b, bb, c, cc, d, dd As Integer


        If Not CheckBox9.Checked Then

            ' clear_windows runs on both branches before any drawing, and the unticked branch does
            ' nothing else.
            clear_windows()

        End If

        If CheckBox9.Checked Then


            clear_windows()


            convert_time_int(DateTimePicker8.Text)
            a = int_time

            convert_time_int(DateTimePicker9.Text)
            aa = int_time

            convert_time_int(DateTimePicker20.Text)
            b = int_time

            convert_time_int(DateTimePicker19.Text)
            bb = int_time

            convert_time_int(DateTimePicker22.Text)
            c = int_time

            convert_time_int(DateTimePicker21.Text)
            cc = int_time

            convert_time_int(DateTimePicker24.Text)
            d = int_time

            convert_time_int(DateTimePicker23.Text)
            dd = int_time

            Label45.Text = aa

            ''T5

            Chart1.Series("T5").Points.AddXY(0, 0)
            ' Each series gets, in order, (0,0), (start,0), (start,100), (end,100), (end,0) and
            ' (1440,0). The paired points at each edge share an X, which draws vertical sides; a
            ' window from 06:00 to 09:00 rises at 360 and falls at 540. The calls for the four
            ' series are interleaved, but each series keeps its own order.
            Chart1.Series("T5").Points.AddXY(a, 0)

            Chart1.Series("T5_2").Points.AddXY(0, 0)
            Chart1.Series("T5_2").Points.AddXY(b, 0)

            Chart1.Series("T5_3").Points.AddXY(0, 0)
            Chart1.Series("T5_3").Points.AddXY(c, 0)

            Chart1.Series("T5_4").Points.AddXY(0, 0)
            Chart1.Series("T5_4").Points.AddXY(d, 0)

            Chart1.Series("T5").Points.AddXY(a, 100)
            Chart1.Series("T5").Points.AddXY(aa, 100)

            Chart1.Series("T5_2").Points.AddXY(b, 100)
            Chart1.Series("T5_2").Points.AddXY(bb, 100)

            Chart1.Series("T5_3").Points.AddXY(c, 100)
            Chart1.Series("T5_3").Points.AddXY(cc, 100)

            Chart1.Series("T5_4").Points.AddXY(d, 100)
            Chart1.Series("T5_4").Points.AddXY(dd, 100)

            Chart1.Series("T5").Points.AddXY(aa, 0)
            Chart1.Series("T5").Points.AddXY(1440, 0)

            ' ChartType is set after the points are added, and all four series are set the same
            ' way.
            Chart1.Series("T5").ChartType = DataVisualization.Charting.SeriesChartType.Line


            Chart1.Series("T5_2").Points.AddXY(bb, 0)
            Chart1.Series("T5_2").Points.AddXY(1440, 0)

            Chart1.Series("T5_2").ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series("T5_3").Points.AddXY(cc, 0)
            Chart1.Series("T5_3").Points.AddXY(1440, 0)

            Chart1.Series("T5_3").ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series("T5_4").Points.AddXY(dd, 0)
            Chart1.Series("T5_4").Points.AddXY(1440, 0)

            Chart1.Series("T5_4").ChartType = DataVisualization.Charting.SeriesChartType.Line

            ' These axis settings match CheckBox8's, so both profiles use the same day and percent
            ' scale.
            Chart1.ChartAreas("ChartArea1").AxisX.Minimum = 0
            Chart1.ChartAreas("ChartArea1").AxisX.Maximum = 1440
            Chart1.ChartAreas("ChartArea1").AxisY.Minimum = 0
            Chart1.ChartAreas("ChartArea1").AxisY.Maximum = 100
            Chart1.ChartAreas("ChartArea1").AxisY.Interval = 20
            Chart1.ChartAreas("ChartArea1").AxisY.IntervalOffset = 20
            Chart1.ChartAreas("ChartArea1").AxisY.Title = "power [%]"

            Chart1.ChartAreas("ChartArea1").AxisX.MinorGrid.Enabled = True
            Chart1.ChartAreas("ChartArea1").AxisX.MajorGrid.Enabled = True

            Chart1.ChartAreas("ChartArea1").AxisX.MinorGrid.Interval = 180
            Chart1.ChartAreas("ChartArea1").AxisX.MajorGrid.Interval = 720
            Chart1.ChartAreas("ChartArea1").AxisX.Title = " Day"


        End If


    End Sub

    ''' <summary>
    ''' One empty handler is wired to seven check boxes, so ticking any of them has no effect here.
    ''' </summary>
    Private Sub CheckBox12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox18.CheckedChanged, CheckBox17.CheckedChanged, CheckBox16.CheckedChanged, CheckBox15.CheckedChanged, CheckBox14.CheckedChanged, CheckBox13.CheckedChanged, CheckBox12.CheckedChanged

    End Sub

    Private Sub CheckBox11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox11.CheckedChanged

    End Sub

    ''' <summary>
    ''' Builds a 26-point curve on Chart4's "spektrum" series from weighted sums of the
    ''' NumericUpDown inputs, then sizes the Y axis to the curve's peak.
    ''' </summary>
    Private Sub Button61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button61.Click


        Dim a1 As Integer
        Dim a2 As Integer
        Dim a3 As Integer
        Dim a4 As Integer
        Dim a5 As Integer
        Dim a6 As Integer
        Dim a7 As Integer
        Dim a8 As Integer
        Dim a9 As Integer
        Dim a10 As Integer
        Dim a11 As Integer
        Dim a12 As Integer
        Dim a13 As Integer
        Dim a14 As Integer
        Dim a15 As Integer
        Dim a16 As Integer
        Dim a17 As Integer
        Dim a18 As Integer
        Dim a19 As Integer
        Dim a20 As Integer
        Dim a21 As Integer
        Dim a22 As Integer
        Dim a23 As Integer
        Dim a24 As Integer
        Dim a25 As Integer
        Dim a26 As Integer

        Dim max As Integer

        ' NumericUpDown.Value is a Decimal, and each sum is converted to Integer by rounding to
        ' nearest, ties to even; terms multiplied by 0 add nothing. With NumericUpDown4 = 100 and
        ' all the others 0, a2 = 5, a3 = 10, a6 = 100 and a17 = 100/1.9 = 52.6, which rounds to
        ' 53.
        a1 = (NumericUpDown10.Value / 80)
        a2 = (NumericUpDown10.Value / 20) + (NumericUpDown4.Value / 20)
        a3 = (NumericUpDown10.Value / 3) + (NumericUpDown4.Value / 10)
        a4 = (NumericUpDown10.Value / 20) + (NumericUpDown6.Value / 50) + (NumericUpDown4.Value / 5)
        a5 = (NumericUpDown10.Value / 80) + (NumericUpDown6.Value / 20) + (NumericUpDown9.Value / 50) + (NumericUpDown4.Value / 2)
        a6 = (NumericUpDown10.Value * 0) + NumericUpDown6.Value + (NumericUpDown9.Value / 20) + (NumericUpDown8.Value / 200) + NumericUpDown4.Value
        a7 = (NumericUpDown10.Value * 0) + (NumericUpDown6.Value / 20) + NumericUpDown9.Value + (NumericUpDown8.Value / 80) + (NumericUpDown4.Value / 2)
        a8 = (NumericUpDown10.Value * 0) + (NumericUpDown6.Value / 50) + (NumericUpDown9.Value / 20) + (NumericUpDown8.Value / 2) + (NumericUpDown4.Value / 2.8)
        a9 = (NumericUpDown10.Value * 0) + (NumericUpDown9.Value / 50) + (NumericUpDown8.Value / 60) + (NumericUpDown4.Value / 3)
        a10 = (NumericUpDown10.Value * 0) + (NumericUpDown8.Value / 200) + (NumericUpDown4.Value / 4)
        a11 = (NumericUpDown10.Value * 0) + (NumericUpDown12.Value / 200) + (NumericUpDown8.Value / 400) + (NumericUpDown4.Value / 5)
        a12 = (NumericUpDown10.Value * 0) + (NumericUpDown12.Value / 100) + (NumericUpDown4.Value / 4)
        a13 = (NumericUpDown10.Value * 0) + (NumericUpDown12.Value / 20) + (NumericUpDown4.Value / 3)
        a14 = (NumericUpDown10.Value * 0) + (NumericUpDown12.Value / 1.7) + (NumericUpDown4.Value / 2.7)
        a15 = (NumericUpDown10.Value * 0) + (NumericUpDown12.Value / 20) + (NumericUpDown4.Value / 2.4)
        a16 = (NumericUpDown10.Value * 0) + (NumericUpDown12.Value / 100) + (NumericUpDown4.Value / 2)
        a17 = (NumericUpDown10.Value * 0) + (NumericUpDown4.Value / 1.9)
        a18 = (NumericUpDown10.Value * 0) + (NumericUpDown4.Value / 1.8)
        a19 = (NumericUpDown10.Value * 0) + (NumericUpDown4.Value / 1.75)
        a20 = (NumericUpDown10.Value * 0) + (NumericUpDown11.Value / 100) + (NumericUpDown4.Value / 1.8)
        a21 = (NumericUpDown10.Value * 0) + (NumericUpDown11.Value / 40) + (NumericUpDown4.Value / 1.9)
        a22 = (NumericUpDown10.Value * 0) + (NumericUpDown11.Value / 2.4) + (NumericUpDown13.Value / 100) + (NumericUpDown4.Value / 2.2)
        a23 = (NumericUpDown10.Value * 0) + (NumericUpDown11.Value / 40) + (NumericUpDown13.Value / 40) + (NumericUpDown4.Value / 2.9)
        a24 = (NumericUpDown10.Value * 0) + (NumericUpDown11.Value / 100) + (NumericUpDown13.Value / 2) + (NumericUpDown4.Value / 4)
        a25 = (NumericUpDown10.Value * 0) + (NumericUpDown11.Value / 40) + (NumericUpDown4.Value / 6)
        a26 = (NumericUpDown10.Value * 0) + (NumericUpDown11.Value / 100) + (NumericUpDown4.Value / 15)

        ' Because max starts at 0, negative values never pull the axis limit below 10. In the
        ' example above the peak is a6 = 100, so the axis tops out at 110.
        max = 0
        If max < a1 Then max = a1
        If max < a2 Then max = a2
        If max < a3 Then max = a3
        If max < a4 Then max = a4
        If max < a5 Then max = a5
        If max < a6 Then max = a6
        If max < a7 Then max = a7
        If max < a8 Then max = a8
        If max < a9 Then max = a9
        If max < a10 Then max = a10
        If max < a11 Then max = a11
        If max < a12 Then max = a12
        If max < a13 Then max = a13
        If max < a14 Then max = a14
        If max < a15 Then max = a15
        If max < a16 Then max = a16
        If max < a17 Then max = a17
        If max < a18 Then max = a18
        If max < a19 Then max = a19
        If max < a20 Then max = a20
        If max < a21 Then max = a21
        If max < a22 Then max = a22
        If max < a23 Then max = a23
        If max < a24 Then max = a24
        If max < a25 Then max = a25
        If max < a26 Then max = a26

        ' Clearing first makes each click replace the curve. X runs from 400 to 650 in steps of
        ' 10, with 465 and 475 in place of 460 and 470, and zero points at 390 and 660 bring the
        ' curve down to the axis at both ends.
        Chart4.Series("spektrum").Points.Clear()
        Chart4.Series("spektrum").Points.AddXY(390, 0)
        Chart4.Series("spektrum").Points.AddXY(400, a1)
        Chart4.Series("spektrum").Points.AddXY(410, a2)
        Chart4.Series("spektrum").Points.AddXY(420, a3)
        Chart4.Series("spektrum").Points.AddXY(430, a4)
        Chart4.Series("spektrum").Points.AddXY(440, a5)
        Chart4.Series("spektrum").Points.AddXY(450, a6)
        Chart4.Series("spektrum").Points.AddXY(465, a7)
        Chart4.Series("spektrum").Points.AddXY(475, a8)
        Chart4.Series("spektrum").Points.AddXY(480, a9)
        Chart4.Series("spektrum").Points.AddXY(490, a10)
        Chart4.Series("spektrum").Points.AddXY(500, a11)
        Chart4.Series("spektrum").Points.AddXY(510, a12)
        Chart4.Series("spektrum").Points.AddXY(520, a13)
        Chart4.Series("spektrum").Points.AddXY(530, a14)
        Chart4.Series("spektrum").Points.AddXY(540, a15)
        Chart4.Series("spektrum").Points.AddXY(550, a16)
        Chart4.Series("spektrum").Points.AddXY(560, a17)
        Chart4.Series("spektrum").Points.AddXY(570, a18)
        Chart4.Series("spektrum").Points.AddXY(580, a19)
        Chart4.Series("spektrum").Points.AddXY(590, a20)
        Chart4.Series("spektrum").Points.AddXY(600, a21)
        Chart4.Series("spektrum").Points.AddXY(610, a22)
        Chart4.Series("spektrum").Points.AddXY(620, a23)
        Chart4.Series("spektrum").Points.AddXY(630, a24)
        Chart4.Series("spektrum").Points.AddXY(640, a25)
        Chart4.Series("spektrum").Points.AddXY(650, a26)
        Chart4.Series("spektrum").Points.AddXY(660, 0)
        Chart4.ChartAreas("ChartArea1").AxisX.Minimum = 390
        Chart4.ChartAreas("ChartArea1").AxisX.Maximum = 660
        Chart4.ChartAreas("ChartArea1").AxisY.Minimum = 0
        ' The 10 added to max keeps the peak below the top edge of the chart.
        Chart4.ChartAreas("ChartArea1").AxisY.Maximum = 10 + max

    End Sub

End Class
