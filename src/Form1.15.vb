' Reads and sets a device's clock correction, draws four on/off time windows on a chart, and
' reports four device status registers as Yes labels. All device traffic goes through write. A
' "#1" request names a register and its reply is then read from the form's rx field. A "#2"
' request sends a register followed by a value. Button85 derives the correction into Label299 and
' Label304, and Button86 later sends whatever those labels hold, so the order matters. The chart
' handlers depend on convert_time_int leaving each result in the shared int_time field.
Imports System.IO.Ports

Imports System.Math
Imports VIBlend.Utilities
Imports VIBlend.WinForms.Controls
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''SLOPE

    Private Sub Button85_Click(sender As Object, e As EventArgs) Handles Button85.Click
        ' The #95 command goes out first, and the pause keeps it apart from the first register
        ' request that follows.
        write("#95" + vbCr)
        pause(100)

        ' Each reading takes rx right after the request, so it relies on write leaving the reply
        ' in rx before it returns. Val gives 0 for a reply with no leading digits, and stops at
        ' the first character that is not part of a number.
        write("#1" + vbCr + "1748" + vbCr)
        Dim reg_1748 As Int64 = Val(rx)
        Label300.Text = reg_1748
        Label300.Update()

        ' Registers 1736, 1744 and 1746 are combined below as hours, minutes and seconds into one
        ' seconds count.
        write("#1" + vbCr + "1736" + vbCr)
        Dim cur_hr As Int64 = Val(rx)

        write("#1" + vbCr + "1744" + vbCr)
        Dim cur_mt As Integer = Val(rx)
        write("#1" + vbCr + "1746" + vbCr)
        Dim cur_sd As Integer = Val(rx)
        ' Example: 10, 0 and 0 give 36000. The Int64 product of 3600 and cur_hr is narrowed into
        ' the Integer on assignment.
        Dim lamp_secs As Integer = (3600 * cur_hr) + (60 * cur_mt) + cur_sd
        Label302.Text = lamp_secs
        Label302.Update()

        ' hr, mt and sd are form fields set outside this handler, combined with the same formula
        ' as lamp_secs. For example, 9, 59 and 0 give 35940.
        Dim pc_secs As Integer = (3600 * hr) + (60 * mt) + sd
        Label301.Text = pc_secs
        Label301.Update()

        ' The subtraction converts both label texts to numbers. With 36000 and 35940 it gives 60,
        ' which the next line reads back as drift.
        Label303.Text = Label302.Text - Label301.Text ' this is the time in the program when the measurement actually started
        Dim drift As Integer = Label303.Text

        ' A negative difference ends the calculation here, so the scaling below starts from a
        ' drift of zero or more. The labels written so far keep their new values.
        If drift < 0 Then
            Me.RTB1.Text = "Read settings again. Check procedure started!"
            Exit Sub
        End If

        ' this has to be subtracted from the delta t between measuremens to compute the actual information
        Dim elapsed As Integer = Label301.Text - Label300.Text
        ' Label316 shows elapsed before the zero check, so it is updated even when the handler
        ' stops on the next test.
        Label316.Text = elapsed

        ' With no time between the two, there is nothing to measure yet.
        If elapsed = 0 Then
            Me.RTB1.Text = "Read settings again. Check procedure started!"
            Exit Sub
        End If
        ' Example: pc_secs 35940 and reg_1748 21540 give elapsed 14400 and per_day 6. per_day is a
        ' String, so the quotient goes through text in the current culture before the multiply,
        ' and a non-integral quotient keeps its fraction.
        Dim per_day As String = 86400 / elapsed
        ' The Double product is rounded into the Integer, e.g. 60 * 6 = 360. A negative elapsed
        ' makes this negative as well.
        drift = drift * per_day

        ' FormatNumber rounds to no decimals and returns text, which is converted straight back
        ' into the Integer drift.
        drift = FormatNumber(drift, 0)
        Dim drift_text As String = drift
        ' Integer division and Mod on the text split the seconds into whole minutes and leftover
        ' seconds. For example, 360 gives 6 and 0, and 150 gives 2 and 30. Both truncate toward
        ' zero, so -150 gives -2 and -30.
        Dim correction_min As Integer = drift_text \ 60
        Dim correction_sec As Integer = drift_text Mod 60

        ' These two labels are the only hand-off to Button86, which sends their text unchanged to
        ' the device.
        Label299.Text = correction_min
        Label304.Text = correction_sec

        Label299.Update()
        Label304.Update()


    End Sub

    Private Sub Button86_Click(sender As Object, e As EventArgs) Handles Button86.Click
        ' Sends the minutes text from Label299 to register 1040 and the seconds text from Label304
        ' to register 1042. Nothing checks the labels, so without a prior Button85 run they send
        ' whatever text they hold, even blank text.
        write("#2" + vbCr + "1040" + vbCr + Label299.Text + vbCr)
        write("#2" + vbCr + "1042" + vbCr + Label304.Text + vbCr)
    End Sub

    Private Sub Button88_Click(sender As Object, e As EventArgs) Handles Button88.Click
        ' Writes 0 to the same two registers Button86 uses. Label299 and Label304 are left as they
        ' are, so Button86 would send the old values again.
        write("#2" + vbCr + "1040" + vbCr + CStr(0) + vbCr)
        write("#2" + vbCr + "1042" + vbCr + CStr(0) + vbCr)

    End Sub

    Private Sub Label130_Click(sender As Object, e As EventArgs) Handles Label130.Click

    End Sub

    Private Sub Button83_Click(sender As Object, e As EventArgs) Handles Button83.Click
        ' Button2 is enabled only after disconnect returns, and Update repaints it at once instead
        ' of at the next paint cycle.
        disconnect()
        Button2.Enabled = True

        Button2.Update()
    End Sub

    ' Clears the four timer windows' series before they are redrawn.
    Private Sub clear_windows()
        ' Series are looked up by name, so these four names must match series defined on Chart1,
        ' the same names every picker handler draws into.
        For Each window In {"T5", "T5_2", "T5_3", "T5_4"} : Chart1.Series(window).Points.Clear() : Next
    End Sub

    Private Sub DateTimePicker20_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker20.ValueChanged
        ' The six picker handlers below are identical, so any change to the drawing must be made
        ' in all six. Nothing is redrawn while CheckBox9 is unchecked.
        If CheckBox9.Checked = True Then

            ' Each redraw adds its full set of points again, so the old points are cleared first
            ' to keep series from growing with every change.
            clear_windows()

            ' convert_time_int leaves its result in the shared int_time, so each value is copied
            ' right after its call. Moving a read later would pick up the last converted picker.
            ' The pairs are pickers 8 and 9 for T5, 20 and 19 for T5_2, 22 and 21 for T5_3, and 24
            ' and 23 for T5_4. The first picker of each pair gives the rising edge.
            convert_time_int(DateTimePicker8.Text)
            Dim x1 As Integer = int_time

            convert_time_int(DateTimePicker9.Text)
            Dim x2 As Integer = int_time

            convert_time_int(DateTimePicker20.Text)
            Dim y1 As Integer = int_time
            convert_time_int(DateTimePicker19.Text)
            Dim y2 As Integer = int_time

            convert_time_int(DateTimePicker22.Text)
            Dim z1 As Integer = int_time
            convert_time_int(DateTimePicker21.Text)
            Dim z2 As Integer = int_time

            convert_time_int(DateTimePicker24.Text)
            Dim w1 As Integer = int_time
            convert_time_int(DateTimePicker23.Text)
            Dim w2 As Integer = int_time

            ' Label45 shows the end of the T5 window whichever picker changed, since every handler
            ' sets it the same way.
            Label45.Text = x2
            ' Each series gets six points in this order: (0,0), (start,0), (start,100), (end,100),
            ' (end,0), (1440,0). This draws a line at 0 that steps up to 100 for the window. For
            ' example, start 360 and end 1080 give a flat line to 360, a plateau at 100 up to
            ' 1080, and a return to 0 up to 1440.
            Chart1.Series("T5").Points.AddXY(0, 0)
            Chart1.Series("T5").Points.AddXY(x1, 0)

            Chart1.Series("T5_2").Points.AddXY(0, 0)
            Chart1.Series("T5_2").Points.AddXY(y1, 0)

            Chart1.Series("T5_3").Points.AddXY(0, 0)
            Chart1.Series("T5_3").Points.AddXY(z1, 0)

            Chart1.Series("T5_4").Points.AddXY(0, 0)
            Chart1.Series("T5_4").Points.AddXY(w1, 0)

            ' The rising and falling edges are vertical because each pair of points shares the
            ' same X, once at level 0 and once at 100.
            Chart1.Series("T5").Points.AddXY(x1, 100)
            Chart1.Series("T5").Points.AddXY(x2, 100)
            Chart1.Series("T5_2").Points.AddXY(y1, 100)
            Chart1.Series("T5_2").Points.AddXY(y2, 100)
            Chart1.Series("T5_3").Points.AddXY(z1, 100)
            Chart1.Series("T5_3").Points.AddXY(z2, 100)
            Chart1.Series("T5_4").Points.AddXY(w1, 100)
            Chart1.Series("T5_4").Points.AddXY(w2, 100)

            ' The last point at 1440 carries each line to the right end of the fixed X axis.
            Chart1.Series("T5").Points.AddXY(x2, 0)
            Chart1.Series("T5").Points.AddXY(1440, 0)
            ' A Line chart joins the points in the order they were added, which is what turns the
            ' six points into the stepped shape.
            Chart1.Series("T5").ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series("T5_2").Points.AddXY(y2, 0)
            Chart1.Series("T5_2").Points.AddXY(1440, 0)
            Chart1.Series("T5_2").ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series("T5_3").Points.AddXY(z2, 0)
            Chart1.Series("T5_3").Points.AddXY(1440, 0)
            Chart1.Series("T5_3").ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series("T5_4").Points.AddXY(w2, 0)
            Chart1.Series("T5_4").Points.AddXY(1440, 0)
            Chart1.Series("T5_4").ChartType = DataVisualization.Charting.SeriesChartType.Line

            ' The axis ranges are fixed instead of scaled to the data, so all four windows share
            ' one scale. A time outside 0 to 1440 is drawn outside the visible area.
            Chart1.ChartAreas("ChartArea1").AxisX.Minimum = 0
            Chart1.ChartAreas("ChartArea1").AxisX.Maximum = 1440
            Chart1.ChartAreas("ChartArea1").AxisY.Minimum = 0
            Chart1.ChartAreas("ChartArea1").AxisY.Maximum = 100
            ' Y labels step by 20 and start 20 above the minimum, so they fall at 20, 40 and so on
            ' up to 100.
            Chart1.ChartAreas("ChartArea1").AxisY.Interval = 20
            Chart1.ChartAreas("ChartArea1").AxisY.IntervalOffset = 20

            Chart1.ChartAreas("ChartArea1").AxisY.Title = "power [%]"

            Chart1.ChartAreas("ChartArea1").AxisX.MinorGrid.Enabled = True
            Chart1.ChartAreas("ChartArea1").AxisX.MajorGrid.Enabled = True
            ' With the axis at 0 to 1440, minor lines every 180 divide it into eight parts and
            ' major lines every 720 divide it into two halves.
            Chart1.ChartAreas("ChartArea1").AxisX.MinorGrid.Interval = 180
            Chart1.ChartAreas("ChartArea1").AxisX.MajorGrid.Interval = 720

            Chart1.ChartAreas("ChartArea1").AxisX.Title = " Day"

        End If
    End Sub

    ''' <summary>
    ''' Runs the same redraw when DateTimePicker19, the end of the T5_2 window, changes. Like every
    ''' picker handler, it reads all eight pickers, not only its own.
    ''' </summary>
    Private Sub DateTimePicker19_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker19.ValueChanged
        If CheckBox9.Checked = True Then

            ' Clearing before adding keeps this handler's points from stacking on those of the
            ' previous redraw from any of the six handlers.
            clear_windows()

            convert_time_int(DateTimePicker8.Text)
            Dim x1 As Integer = int_time

            convert_time_int(DateTimePicker9.Text)
            Dim x2 As Integer = int_time

            convert_time_int(DateTimePicker20.Text)
            Dim y1 As Integer = int_time
            convert_time_int(DateTimePicker19.Text)
            Dim y2 As Integer = int_time

            convert_time_int(DateTimePicker22.Text)
            Dim z1 As Integer = int_time
            convert_time_int(DateTimePicker21.Text)
            Dim z2 As Integer = int_time

            convert_time_int(DateTimePicker24.Text)
            Dim w1 As Integer = int_time
            convert_time_int(DateTimePicker23.Text)
            Dim w2 As Integer = int_time

            Label45.Text = x2
            Chart1.Series("T5").Points.AddXY(0, 0)
            Chart1.Series("T5").Points.AddXY(x1, 0)

            Chart1.Series("T5_2").Points.AddXY(0, 0)
            Chart1.Series("T5_2").Points.AddXY(y1, 0)

            Chart1.Series("T5_3").Points.AddXY(0, 0)
            Chart1.Series("T5_3").Points.AddXY(z1, 0)

            Chart1.Series("T5_4").Points.AddXY(0, 0)
            Chart1.Series("T5_4").Points.AddXY(w1, 0)

            Chart1.Series("T5").Points.AddXY(x1, 100)
            Chart1.Series("T5").Points.AddXY(x2, 100)
            Chart1.Series("T5_2").Points.AddXY(y1, 100)
            Chart1.Series("T5_2").Points.AddXY(y2, 100)
            Chart1.Series("T5_3").Points.AddXY(z1, 100)
            Chart1.Series("T5_3").Points.AddXY(z2, 100)
            Chart1.Series("T5_4").Points.AddXY(w1, 100)
            Chart1.Series("T5_4").Points.AddXY(w2, 100)

            Chart1.Series("T5").Points.AddXY(x2, 0)
            Chart1.Series("T5").Points.AddXY(1440, 0)
            Chart1.Series("T5").ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series("T5_2").Points.AddXY(y2, 0)
            Chart1.Series("T5_2").Points.AddXY(1440, 0)
            Chart1.Series("T5_2").ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series("T5_3").Points.AddXY(z2, 0)
            Chart1.Series("T5_3").Points.AddXY(1440, 0)
            Chart1.Series("T5_3").ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series("T5_4").Points.AddXY(w2, 0)
            Chart1.Series("T5_4").Points.AddXY(1440, 0)
            Chart1.Series("T5_4").ChartType = DataVisualization.Charting.SeriesChartType.Line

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
    ''' Runs the same redraw when DateTimePicker22, the start of the T5_3 window, changes, again
    ''' only while CheckBox9 is checked.
    ''' </summary>
    Private Sub DateTimePicker22_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker22.ValueChanged
        If CheckBox9.Checked = True Then

            ' All four series are cleared and redrawn here, not only T5_3, so every window
            ' reflects the current pickers.
            clear_windows()

            convert_time_int(DateTimePicker8.Text)
            Dim x1 As Integer = int_time

            convert_time_int(DateTimePicker9.Text)
            Dim x2 As Integer = int_time

            convert_time_int(DateTimePicker20.Text)
            Dim y1 As Integer = int_time
            convert_time_int(DateTimePicker19.Text)
            Dim y2 As Integer = int_time

            convert_time_int(DateTimePicker22.Text)
            Dim z1 As Integer = int_time
            convert_time_int(DateTimePicker21.Text)
            Dim z2 As Integer = int_time

            convert_time_int(DateTimePicker24.Text)
            Dim w1 As Integer = int_time
            convert_time_int(DateTimePicker23.Text)
            Dim w2 As Integer = int_time

            Label45.Text = x2
            Chart1.Series("T5").Points.AddXY(0, 0)
            Chart1.Series("T5").Points.AddXY(x1, 0)

            Chart1.Series("T5_2").Points.AddXY(0, 0)
            Chart1.Series("T5_2").Points.AddXY(y1, 0)

            Chart1.Series("T5_3").Points.AddXY(0, 0)
            Chart1.Series("T5_3").Points.AddXY(z1, 0)

            Chart1.Series("T5_4").Points.AddXY(0, 0)
            Chart1.Series("T5_4").Points.AddXY(w1, 0)

            Chart1.Series("T5").Points.AddXY(x1, 100)
            Chart1.Series("T5").Points.AddXY(x2, 100)
            Chart1.Series("T5_2").Points.AddXY(y1, 100)
            Chart1.Series("T5_2").Points.AddXY(y2, 100)
            Chart1.Series("T5_3").Points.AddXY(z1, 100)
            Chart1.Series("T5_3").Points.AddXY(z2, 100)
            Chart1.Series("T5_4").Points.AddXY(w1, 100)
            Chart1.Series("T5_4").Points.AddXY(w2, 100)

            Chart1.Series("T5").Points.AddXY(x2, 0)
            Chart1.Series("T5").Points.AddXY(1440, 0)
            Chart1.Series("T5").ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series("T5_2").Points.AddXY(y2, 0)
            Chart1.Series("T5_2").Points.AddXY(1440, 0)
            Chart1.Series("T5_2").ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series("T5_3").Points.AddXY(z2, 0)
            Chart1.Series("T5_3").Points.AddXY(1440, 0)
            Chart1.Series("T5_3").ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series("T5_4").Points.AddXY(w2, 0)
            Chart1.Series("T5_4").Points.AddXY(1440, 0)
            Chart1.Series("T5_4").ChartType = DataVisualization.Charting.SeriesChartType.Line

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
    ''' Runs the same redraw when DateTimePicker21, the end of the T5_3 window, changes, again only
    ''' while CheckBox9 is checked.
    ''' </summary>
    Private Sub DateTimePicker21_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker21.ValueChanged
        If CheckBox9.Checked = True Then

            clear_windows()

            convert_time_int(DateTimePicker8.Text)
            Dim x1 As Integer = int_time

            convert_time_int(DateTimePicker9.Text)
            Dim x2 As Integer = int_time

            convert_time_int(DateTimePicker20.Text)
            Dim y1 As Integer = int_time
            convert_time_int(DateTimePicker19.Text)
            Dim y2 As Integer = int_time

            convert_time_int(DateTimePicker22.Text)
            Dim z1 As Integer = int_time
            ' z2 comes from this handler's own picker, but it is read through int_time like the
            ' others, so the copy must directly follow its call.
            convert_time_int(DateTimePicker21.Text)
            Dim z2 As Integer = int_time

            convert_time_int(DateTimePicker24.Text)
            Dim w1 As Integer = int_time
            convert_time_int(DateTimePicker23.Text)
            Dim w2 As Integer = int_time

            Label45.Text = x2
            Chart1.Series("T5").Points.AddXY(0, 0)
            Chart1.Series("T5").Points.AddXY(x1, 0)

            Chart1.Series("T5_2").Points.AddXY(0, 0)
            Chart1.Series("T5_2").Points.AddXY(y1, 0)

            Chart1.Series("T5_3").Points.AddXY(0, 0)
            Chart1.Series("T5_3").Points.AddXY(z1, 0)

            Chart1.Series("T5_4").Points.AddXY(0, 0)
            Chart1.Series("T5_4").Points.AddXY(w1, 0)

            Chart1.Series("T5").Points.AddXY(x1, 100)
            Chart1.Series("T5").Points.AddXY(x2, 100)
            Chart1.Series("T5_2").Points.AddXY(y1, 100)
            Chart1.Series("T5_2").Points.AddXY(y2, 100)
            Chart1.Series("T5_3").Points.AddXY(z1, 100)
            Chart1.Series("T5_3").Points.AddXY(z2, 100)
            Chart1.Series("T5_4").Points.AddXY(w1, 100)
            Chart1.Series("T5_4").Points.AddXY(w2, 100)

            Chart1.Series("T5").Points.AddXY(x2, 0)
            Chart1.Series("T5").Points.AddXY(1440, 0)
            Chart1.Series("T5").ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series("T5_2").Points.AddXY(y2, 0)
            Chart1.Series("T5_2").Points.AddXY(1440, 0)
            Chart1.Series("T5_2").ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series("T5_3").Points.AddXY(z2, 0)
            Chart1.Series("T5_3").Points.AddXY(1440, 0)
            Chart1.Series("T5_3").ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series("T5_4").Points.AddXY(w2, 0)
            Chart1.Series("T5_4").Points.AddXY(1440, 0)
            Chart1.Series("T5_4").ChartType = DataVisualization.Charting.SeriesChartType.Line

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
    ''' Runs the same redraw when DateTimePicker24, the start of the T5_4 window, changes, again
    ''' only while CheckBox9 is checked.
    ''' </summary>
    Private Sub DateTimePicker24_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker24.ValueChanged
        If CheckBox9.Checked = True Then

            clear_windows()

            convert_time_int(DateTimePicker8.Text)
            Dim x1 As Integer = int_time

            convert_time_int(DateTimePicker9.Text)
            Dim x2 As Integer = int_time

            convert_time_int(DateTimePicker20.Text)
            Dim y1 As Integer = int_time
            convert_time_int(DateTimePicker19.Text)
            Dim y2 As Integer = int_time

            convert_time_int(DateTimePicker22.Text)
            Dim z1 As Integer = int_time
            convert_time_int(DateTimePicker21.Text)
            Dim z2 As Integer = int_time

            convert_time_int(DateTimePicker24.Text)
            Dim w1 As Integer = int_time
            convert_time_int(DateTimePicker23.Text)
            Dim w2 As Integer = int_time

            ' Label45 always takes x2 from DateTimePicker9, even though this handler reacts to a
            ' T5_4 picker.
            Label45.Text = x2
            Chart1.Series("T5").Points.AddXY(0, 0)
            Chart1.Series("T5").Points.AddXY(x1, 0)

            Chart1.Series("T5_2").Points.AddXY(0, 0)
            Chart1.Series("T5_2").Points.AddXY(y1, 0)

            Chart1.Series("T5_3").Points.AddXY(0, 0)
            Chart1.Series("T5_3").Points.AddXY(z1, 0)

            Chart1.Series("T5_4").Points.AddXY(0, 0)
            Chart1.Series("T5_4").Points.AddXY(w1, 0)

            Chart1.Series("T5").Points.AddXY(x1, 100)
            Chart1.Series("T5").Points.AddXY(x2, 100)
            Chart1.Series("T5_2").Points.AddXY(y1, 100)
            Chart1.Series("T5_2").Points.AddXY(y2, 100)
            Chart1.Series("T5_3").Points.AddXY(z1, 100)
            Chart1.Series("T5_3").Points.AddXY(z2, 100)
            Chart1.Series("T5_4").Points.AddXY(w1, 100)
            Chart1.Series("T5_4").Points.AddXY(w2, 100)

            Chart1.Series("T5").Points.AddXY(x2, 0)
            Chart1.Series("T5").Points.AddXY(1440, 0)
            Chart1.Series("T5").ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series("T5_2").Points.AddXY(y2, 0)
            Chart1.Series("T5_2").Points.AddXY(1440, 0)
            Chart1.Series("T5_2").ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series("T5_3").Points.AddXY(z2, 0)
            Chart1.Series("T5_3").Points.AddXY(1440, 0)
            Chart1.Series("T5_3").ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series("T5_4").Points.AddXY(w2, 0)
            Chart1.Series("T5_4").Points.AddXY(1440, 0)
            Chart1.Series("T5_4").ChartType = DataVisualization.Charting.SeriesChartType.Line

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
    ''' Runs the same redraw when DateTimePicker23, the end of the T5_4 window, changes, again only
    ''' while CheckBox9 is checked.
    ''' </summary>
    Private Sub DateTimePicker23_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker23.ValueChanged
        If CheckBox9.Checked = True Then

            clear_windows()

            convert_time_int(DateTimePicker8.Text)
            Dim x1 As Integer = int_time

            convert_time_int(DateTimePicker9.Text)
            Dim x2 As Integer = int_time

            convert_time_int(DateTimePicker20.Text)
            Dim y1 As Integer = int_time
            convert_time_int(DateTimePicker19.Text)
            Dim y2 As Integer = int_time

            convert_time_int(DateTimePicker22.Text)
            Dim z1 As Integer = int_time
            convert_time_int(DateTimePicker21.Text)
            Dim z2 As Integer = int_time

            convert_time_int(DateTimePicker24.Text)
            Dim w1 As Integer = int_time
            convert_time_int(DateTimePicker23.Text)
            Dim w2 As Integer = int_time

            ' As in the other five handlers, the Label45 text and the axis settings below are
            ' reapplied on each redraw.
            Label45.Text = x2
            Chart1.Series("T5").Points.AddXY(0, 0)
            Chart1.Series("T5").Points.AddXY(x1, 0)

            Chart1.Series("T5_2").Points.AddXY(0, 0)
            Chart1.Series("T5_2").Points.AddXY(y1, 0)

            Chart1.Series("T5_3").Points.AddXY(0, 0)
            Chart1.Series("T5_3").Points.AddXY(z1, 0)

            Chart1.Series("T5_4").Points.AddXY(0, 0)
            Chart1.Series("T5_4").Points.AddXY(w1, 0)

            Chart1.Series("T5").Points.AddXY(x1, 100)
            Chart1.Series("T5").Points.AddXY(x2, 100)
            Chart1.Series("T5_2").Points.AddXY(y1, 100)
            Chart1.Series("T5_2").Points.AddXY(y2, 100)
            Chart1.Series("T5_3").Points.AddXY(z1, 100)
            Chart1.Series("T5_3").Points.AddXY(z2, 100)
            Chart1.Series("T5_4").Points.AddXY(w1, 100)
            Chart1.Series("T5_4").Points.AddXY(w2, 100)

            Chart1.Series("T5").Points.AddXY(x2, 0)
            Chart1.Series("T5").Points.AddXY(1440, 0)
            Chart1.Series("T5").ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series("T5_2").Points.AddXY(y2, 0)
            Chart1.Series("T5_2").Points.AddXY(1440, 0)
            Chart1.Series("T5_2").ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series("T5_3").Points.AddXY(z2, 0)
            Chart1.Series("T5_3").Points.AddXY(1440, 0)
            Chart1.Series("T5_3").ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series("T5_4").Points.AddXY(w2, 0)
            Chart1.Series("T5_4").Points.AddXY(1440, 0)
            Chart1.Series("T5_4").ChartType = DataVisualization.Charting.SeriesChartType.Line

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
    ''' Reads four registers in turn and marks a label Yes for each condition met. Nothing here sets
    ''' a label back or re-enables a control, so a Yes from an earlier press stays even if a later
    ''' reading differs.
    ''' </summary>
    Private Sub Button87_Click(sender As Object, e As EventArgs) Handles Button87.Click

        ' Only a reading of exactly 1 from register 948 disables DateTimePicker1, DateTimePicker2
        ' and NumericUpDown5 and marks Label107. Update repaints them at once.
        write("#1" + vbCr + CStr(948) + vbCr)
        Dim lc_register_1 As Integer = Val(rx)
        If lc_register_1 = 1 Then
            DateTimePicker1.Enabled = False
            DateTimePicker2.Enabled = False
            NumericUpDown5.Enabled = False
            DateTimePicker1.Update()
            DateTimePicker2.Update()
            NumericUpDown5.Update()
            Label107.Text = "Yes"
            Label107.Update()

        End If

        'check lower adc off
        write("#1" + vbCr + CStr(14) + vbCr)
        ' Register 14 marks Label111 only when it reads exactly 1. An empty reply reads as 0
        ' through Val and leaves the label alone.
        Dim lc_register_2 As Integer = Val(rx)
        If lc_register_2 = 1 Then
            Label111.Text = "Yes"
            Label111.Update()

        End If

        write("#1" + vbCr + CStr(36) + vbCr)
        Dim duty_1 As Integer = Val(rx)

        ' Register 36 is flagged for any value but 100. Because Val turns an empty or non-numeric
        ' reply into 0, such a reply also shows Yes.
        If duty_1 <> 100 Then
            Label113.Text = "Yes"
        End If


        ' Register 940 is read the same way as the three before it, and its reply is taken from rx
        ' right after the request.
        write("#1" + vbCr + CStr(940) + vbCr)
        Dim duty_2 As Integer = Val(rx)

        ' Register 940 is flagged for any value but 0. Here an empty reply reads as 0 and so
        ' leaves Label109 unchanged.
        If duty_2 <> 0 Then
            Label109.Text = "Yes"
        End If


    End Sub


End Class
