' Lets the user read and set a device's four day counters, cloud settings, two on/off flags and
' clock through the form's write routine, and also opens TCP connections of its own to lamp_ip on
' port 2000. Every exchange is a text frame whose fields each end in a carriage return. A "#1"
' frame names one number, and its answer is taken from rx as soon as write returns. "#2" frames
' carry a number and a value, and "#3" carries a clock. The day counters at 2200 to 2206 pair with
' DateTimePicker12 to 15 and ProgressBar1 to 4, stored as day numbers counted from a base date.
' Read buttons fill the controls from the device, and the matching set buttons send the control
' values back.
Imports System
Imports System.Threading.Thread
Imports Microsoft.Win32
Imports System.IO.Ports
Imports System.Text
Imports System.Drawing.Imaging

Imports System.Net.Sockets

Imports System.Drawing
Imports System.Windows.Forms.DataVisualization.Charting

Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can bind to them; the four check boxes,
    ''' pickers 12 to 15 and progress bars 1 to 4 form four parallel sets, one per day counter.
    ''' </summary>
    Friend WithEvents ProgressBar4 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar3 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents CheckBox24 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox23 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox22 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox21 As System.Windows.Forms.CheckBox
    Friend WithEvents DateTimePicker15 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker14 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker13 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker12 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker16 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker17 As System.Windows.Forms.DateTimePicker
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown22 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents VCheckBox2 As VIBlend.WinForms.Controls.vCheckBox
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar


#Region "TCP IP Communication"

    ''' <summary>
    ''' Sends the picked dates as day numbers and redraws the four bars from the days elapsed since
    ''' each date. Numbers 1100 and 1102 are both read before any day number is sent, and each
    ''' answer is taken from rx before the next write.
    ''' </summary>
    Private Sub Button69_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button69.Click
        Dim d1, d2, d3, d4 As Date
        Dim days_diff1, days_diff2, days_diff3, days_diff4 As Long


        Dim p1, p2, p3, p4 As Date
        Dim prog_diff1, prog_diff2, prog_diff3, prog_diff4 As Integer


        Dim st_time, end_time As Integer

        Dim st_min As Object
        Dim prog_min1, prog_min2, prog_min3, prog_min4 As Integer


        p1 = DateTimePicker12.Value
        d1 = New Date(2013, 1, 1)

        ' Days from the picked date to now: an earlier date gives a positive count and a later one
        ' a negative count, which later clamps the bar to 0.
        days_diff1 = DateDiff(DateInterval.Day, p1, DateTime.Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)


        p2 = DateTimePicker13.Value
        d2 = New Date(2013, 1, 1)
        days_diff2 = DateDiff(DateInterval.Day, p2, DateTime.Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)


        p3 = DateTimePicker14.Value
        d3 = New Date(2013, 1, 1)
        days_diff3 = DateDiff(DateInterval.Day, p3, DateTime.Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)


        p4 = DateTimePicker15.Value
        d4 = New Date(2013, 1, 1)
        days_diff4 = DateDiff(DateInterval.Day, p4, DateTime.Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)


        write("#1" + CStr(Chr(13)) + CStr(1100) + CStr(Chr(13)))
        ' Val turns text with no leading number into 0, so an empty reply leaves st_time at 0.
        st_time = CInt(Val(rx))

        write("#1" + CStr(Chr(13)) + CStr(1102) + CStr(Chr(13)))
        end_time = CInt(Val(rx))

        '--------------------------------------------------------------------------
        prog_diff1 = p1.Subtract(d1.AddDays(-1)).Days
        ' prog_diff1 counts days from the day before d1, so d1 itself is day 1 and ten days later
        ' is day 11. The picker's time of day is dropped because Days truncates. The value is sent
        ' only while CheckBox21 is Enabled.
        If (CheckBox21.Enabled = True) Then
            ' A #2 frame with number 2200 and the day number; 2202, 2204 and 2206 follow the same
            ' shape for the other three pickers.
            write("#2" + CStr(Chr(13)) + "2200" + CStr(Chr(13)) + CStr(prog_diff1) + CStr(Chr(13)))
        End If

        prog_diff2 = p2.Subtract(d2.AddDays(-1)).Days
        If (CheckBox22.Enabled = True) Then
            write("#2" + CStr(Chr(13)) + "2202" + CStr(Chr(13)) + CStr(prog_diff2) + CStr(Chr(13)))
        End If

        prog_diff3 = p3.Subtract(d3.AddDays(-1)).Days
        If (CheckBox23.Enabled = True) Then
            write("#2" + CStr(Chr(13)) + "2204" + CStr(Chr(13)) + CStr(prog_diff3) + CStr(Chr(13)))
        End If

        prog_diff4 = p4.Subtract(d4.AddDays(-1)).Days
        If (CheckBox24.Enabled = True) Then
            write("#2" + CStr(Chr(13)) + "2206" + CStr(Chr(13)) + CStr(prog_diff4) + CStr(Chr(13)))
        End If




        ' st_min is an Object, so the subtraction gives an Integer and the division by 60 gives a
        ' Double; with st_time 480 and end_time 1200 it becomes 12.
        st_min = end_time - st_time
        st_min = st_min / 60


        ' Each product of that Double and a Long day count is rounded on assignment to Integer, so
        ' 12 times 30 days gives 360. A product past the Integer range raises OverflowException
        ' here.
        prog_min1 = st_min * days_diff1
        prog_min2 = st_min * days_diff2
        prog_min3 = st_min * days_diff3
        prog_min4 = st_min * days_diff4

        '=================================================================================
        ProgressBar1.Maximum = 45 * 60
        ProgressBar1.Minimum = 0

        ' The bars run from 0 to 45 hours: a negative product, from a date after today or an end
        ' below the start, shows as 0.
        If prog_min1 > ProgressBar1.Maximum Then
            ProgressBar1.Value = 45 * 60
        Else
            ProgressBar1.Value = Math.Max(prog_min1, 0)
        End If

        ProgressBar2.Maximum = 45 * 60
        ProgressBar2.Minimum = 0

        If prog_min2 > ProgressBar2.Maximum Then
            ProgressBar2.Value = 45 * 60
        Else
            ProgressBar2.Value = Math.Max(prog_min2, 0)
        End If

        ProgressBar3.Maximum = 45 * 60
        ProgressBar3.Minimum = 0
        If prog_min3 > ProgressBar3.Maximum Then
            ProgressBar3.Value = 45 * 60
        Else
            ProgressBar3.Value = Math.Max(prog_min3, 0)
        End If

        ProgressBar4.Maximum = 45 * 60
        ProgressBar4.Minimum = 0
        If prog_min4 > ProgressBar4.Maximum Then
            ProgressBar4.Value = 45 * 60
        Else
            ProgressBar4.Value = Math.Max(prog_min4, 0)
        End If

        ' Refresh repaints the bars now rather than at the next paint cycle.
        ProgressBar1.Refresh()
        ProgressBar2.Refresh()
        ProgressBar3.Refresh()
        ProgressBar4.Refresh()
    End Sub

    Private Sub DateTimePicker12_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker12.ValueChanged

    End Sub

    ''' <summary>
    ''' Each of the four check boxes enables its picker exactly while it is checked: 21 with 12, 22
    ''' with 13, 23 with 14 and 24 with 15.
    ''' </summary>
    Private Sub CheckBox21_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox21.CheckedChanged
        If (CheckBox21.Checked) Then
            DateTimePicker12.Enabled = True
        Else
            DateTimePicker12.Enabled = False
        End If
    End Sub

    Private Sub CheckBox22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox22.CheckedChanged
        If (CheckBox22.Checked) Then
            DateTimePicker13.Enabled = True
        Else
            DateTimePicker13.Enabled = False
        End If
    End Sub

    Private Sub CheckBox23_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox23.CheckedChanged
        If (CheckBox23.Checked) Then
            DateTimePicker14.Enabled = True
        Else
            DateTimePicker14.Enabled = False
        End If
    End Sub

    Private Sub CheckBox24_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox24.CheckedChanged
        If (CheckBox24.Checked) Then
            DateTimePicker15.Enabled = True
        Else
            DateTimePicker15.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Reverse of Button69: reads the four day numbers, sets the pickers to them, then redraws the
    ''' bars the same way Button69 does. statustx is called before the first request and statusrx
    ''' after the fourth reply.
    ''' </summary>
    Private Sub Button51_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button51.Click


        statustx()


        Dim d1, d2, d3, d4 As Date
        Dim days_diff1, days_diff2, days_diff3, days_diff4 As Long


        Dim p1, p2, p3, p4 As Date
        Dim prog_diff1, prog_diff2, prog_diff3, prog_diff4 As Integer

        Dim t1, t2, t3, t4 As Integer


        Dim st_time, end_time As Integer

        Dim st_min As Object


        Dim prog_min1, prog_min2, prog_min3, prog_min4 As Integer


        write("#1" + CStr(Chr(13)) + CStr(2200) + CStr(Chr(13)))


        ' Each reply is copied into its own string before the next write, because all four answers
        ' arrive through the single rx.
        Dim rx1 As String = rx
        write("#1" + CStr(Chr(13)) + CStr(2202) + CStr(Chr(13)))

        Dim rx2 As String = rx
        write("#1" + CStr(Chr(13)) + CStr(2204) + CStr(Chr(13)))

        Dim rx3 As String = rx
        write("#1" + CStr(Chr(13)) + CStr(2206) + CStr(Chr(13)))

        Dim rx4 As String = rx
        statusrx()

        t1 = CInt(Val(rx1))
        d1 = New Date(2013, 1, 1)
        ' Inverse of the day number Button69 sends: day 1 maps to d1 and day 11 to ten days later,
        ' while a reply of 0 or with no number gives the day before d1. A date outside the
        ' picker's MinDate to MaxDate makes the Value assignment throw
        ' ArgumentOutOfRangeException.
        p1 = d1.AddDays(t1 - 1)
        DateTimePicker12.Value = p1

        t2 = CInt(Val(rx2))
        d2 = New Date(2013, 1, 1)
        p2 = d2.AddDays(t2 - 1)
        DateTimePicker13.Value = p2


        t3 = CInt(Val(rx3))
        d3 = New Date(2013, 1, 1)
        p3 = d3.AddDays(t3 - 1)
        DateTimePicker14.Value = p3

        t4 = CInt(Val(rx4))
        d4 = New Date(2013, 1, 1)
        p4 = d4.AddDays(t4 - 1)
        DateTimePicker15.Value = p4

        '========================
        '========================

        p1 = DateTimePicker12.Value
        ' The pickers are read back, so the bars use exactly the dates just shown.
        d1 = New Date(2013, 1, 1)

        days_diff1 = DateDiff(DateInterval.Day, p1, DateTime.Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)


        p2 = DateTimePicker13.Value
        d2 = New Date(2013, 1, 1)
        days_diff2 = DateDiff(DateInterval.Day, p2, DateTime.Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)


        p3 = DateTimePicker14.Value
        d3 = New Date(2013, 1, 1)
        days_diff3 = DateDiff(DateInterval.Day, p3, DateTime.Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)


        p4 = DateTimePicker15.Value
        d4 = New Date(2013, 1, 1)
        days_diff4 = DateDiff(DateInterval.Day, p4, DateTime.Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)


        write("#1" + CStr(Chr(13)) + CStr(1100) + CStr(Chr(13)))
        st_time = CInt(Val(rx))

        write("#1" + CStr(Chr(13)) + CStr(1102) + CStr(Chr(13)))
        end_time = CInt(Val(rx))

        '--------------------------------------------------------------------------

        prog_diff1 = p1.Subtract(d1.AddDays(-1)).Days
        prog_diff2 = p2.Subtract(d2.AddDays(-1)).Days
        prog_diff3 = p3.Subtract(d3.AddDays(-1)).Days
        prog_diff4 = p4.Subtract(d4.AddDays(-1)).Days


        ' From here the bar arithmetic and clamping match Button69, using the fresh 1100 and 1102
        ' replies.
        st_min = end_time - st_time
        st_min = st_min / 60

        prog_min1 = st_min * days_diff1
        prog_min2 = st_min * days_diff2
        prog_min3 = st_min * days_diff3
        prog_min4 = st_min * days_diff4

        '=================================================================================
        ProgressBar1.Maximum = 45 * 60
        ProgressBar1.Minimum = 0


        If prog_min1 > ProgressBar1.Maximum Then
            ProgressBar1.Value = 45 * 60
        Else
            ProgressBar1.Value = Math.Max(prog_min1, 0)
        End If

        ProgressBar2.Maximum = 45 * 60
        ProgressBar2.Minimum = 0

        If prog_min2 > ProgressBar2.Maximum Then
            ProgressBar2.Value = 45 * 60
        Else
            ProgressBar2.Value = Math.Max(prog_min2, 0)
        End If

        ProgressBar3.Maximum = 45 * 60
        ProgressBar3.Minimum = 0

        If prog_min3 > ProgressBar3.Maximum Then
            ProgressBar3.Value = 45 * 60
        Else
            ProgressBar3.Value = Math.Max(prog_min3, 0)
        End If

        ProgressBar4.Maximum = 45 * 60
        ProgressBar4.Minimum = 0

        If prog_min4 > ProgressBar4.Maximum Then
            ProgressBar4.Value = 45 * 60
        Else
            ProgressBar4.Value = Math.Max(prog_min4, 0)
        End If

        ProgressBar1.Refresh()
        ProgressBar2.Refresh()
        ProgressBar3.Refresh()
        ProgressBar4.Refresh()


    End Sub

    ''' <summary>
    ''' Reads the cloud settings and two times into the controls, one #1 request per number, in the
    ''' order 936, 938, 968, 934, 1036 and 1038.
    ''' </summary>
    Private Sub Button70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button70.Click

        Dim clouds_on, transition, cloud_speed, cloud_cover As Byte
        Dim minutes As Integer

        write("#1" + CStr(Chr(13)) + CStr(936) + CStr(Chr(13)))
        ' Val's Double is narrowed to Byte, so a reply outside 0 to 255 raises OverflowException.
        ' A value outside TrackBar1's Minimum to Maximum makes the next line throw
        ' ArgumentOutOfRangeException.
        cloud_cover = Val(rx)
        TrackBar1.Value = cloud_cover
        TrackBar1.Update()

        ' Label118 names bands of 20, so 45 falls in 40 to 59 and shows "moderate". A value of 0,
        ' or of 100 or more, matches no band and leaves the old text.
        If (TrackBar1.Value > 0 And TrackBar1.Value < 20) Then
            Label118.Text = "negligible"
        End If
        If (TrackBar1.Value >= 20 And TrackBar1.Value < 40) Then
            Label118.Text = "weak"
        End If
        If (TrackBar1.Value >= 40 And TrackBar1.Value < 60) Then
            Label118.Text = "moderate"
        End If
        If (TrackBar1.Value >= 60 And TrackBar1.Value < 80) Then
            Label118.Text = "strong"
        End If
        If (TrackBar1.Value >= 80 And TrackBar1.Value < 100) Then
            Label118.Text = "overcast"
        End If


        write("#1" + CStr(Chr(13)) + CStr(938) + CStr(Chr(13)))
        cloud_speed = Val(rx)
        TrackBar2.Value = cloud_speed
        TrackBar2.Update()
        Label117.Text = CStr(TrackBar2.Value)


        write("#1" + CStr(Chr(13)) + CStr(968) + CStr(Chr(13)))
        transition = Val(rx)
        ' The raw transition number is echoed to RTB1. Only 1, 2 and 3 set ComboBox5, so any other
        ' value leaves its text unchanged.
        RTB1.Text = transition
        If transition = 1 Then
            ComboBox5.Text = "Fast Cloud Transition"
        End If
        If transition = 2 Then
            ComboBox5.Text = "Slow Cloud Transition"
        End If
        If transition = 3 Then
            ComboBox5.Text = "Custom Cloud Transition"
        End If


        write("#1" + CStr(Chr(13)) + CStr(934) + CStr(Chr(13)))
        clouds_on = Val(rx)
        ' Only 1 and 0 change VCheckBox2; any other reply leaves it as it was.
        If clouds_on = 1 Then
            VCheckBox2.Checked = True
            VCheckBox2.Update()
        End If
        If clouds_on = 0 Then
            VCheckBox2.Checked = False
            VCheckBox2.Update()
        End If


        write("#1" + CStr(Chr(13)) + CStr(1036) + CStr(Chr(13)))
        minutes = CInt(Val(rx))

        ' convert_int_time leaves its result in str_time, which is read straight after each call;
        ' the same order holds for 1038.
        convert_int_time(minutes)
        DateTimePicker16.Text = (str_time)

        write("#1" + CStr(Chr(13)) + CStr(1038) + CStr(Chr(13)))
        minutes = CInt(Val(rx))
        convert_int_time(minutes)
        DateTimePicker17.Text = (str_time)

    End Sub


    ''' <summary>
    ''' Writes the cloud settings back as #2 frames: both times, the period, both track bar values,
    ''' the transition number and the on/off flag.
    ''' </summary>
    Private Sub Button71_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button71.Click

        Dim period As Integer

        ' convert_time_int leaves its result in int_time, which is sent straight after each call.
        convert_time_int(DateTimePicker16.Text)
        write("#2" + CStr(Chr(13)) + CStr(1036) + CStr(Chr(13)) + CStr(int_time) + CStr(Chr(13)))

        convert_time_int(DateTimePicker17.Text)
        write("#2" + CStr(Chr(13)) + CStr(1038) + CStr(Chr(13)) + CStr(int_time) + CStr(Chr(13)))

        ' NumericUpDown5's Decimal value times 60 is rounded on assignment to Integer, so 5
        ' becomes 300 and 2.5 becomes 150.
        period = NumericUpDown5.Value * 60

        write("#2" + CStr(Chr(13)) + CStr(18) + CStr(Chr(13)) + CStr(period) + CStr(Chr(13)))
        write("#2" + CStr(Chr(13)) + CStr(936) + CStr(Chr(13)) + CStr(TrackBar1.Value) + CStr(Chr(13)))
        write("#2" + CStr(Chr(13)) + CStr(938) + CStr(Chr(13)) + CStr(TrackBar2.Value) + CStr(Chr(13)))
        ' 968 is first sent from NumericUpDown22. If the first combo entry is selected, a second
        ' frame sends 0 to the same number, and the second entry sends 5, so the last frame for
        ' 968 carries the combo's value. Any other index leaves the NumericUpDown22 value as the
        ' only one sent.
        write("#2" + CStr(Chr(13)) + CStr(968) + CStr(Chr(13)) + CStr(NumericUpDown22.Value) + CStr(Chr(13)))

        If ComboBox5.SelectedIndex = 0 Then
            write("#2" + CStr(Chr(13)) + CStr(968) + CStr(Chr(13)) + CStr(0) + CStr(Chr(13)))
        End If

        If ComboBox5.SelectedIndex = 1 Then
            write("#2" + CStr(Chr(13)) + CStr(968) + CStr(Chr(13)) + CStr(5) + CStr(Chr(13)))
        End If


        If VCheckBox2.Checked = True Then
            write("#2" + CStr(Chr(13)) + CStr(934) + CStr(Chr(13)) + CStr(1) + CStr(Chr(13)))
        Else
            write("#2" + CStr(Chr(13)) + CStr(934) + CStr(Chr(13)) + CStr(0) + CStr(Chr(13)))
        End If


    End Sub

    Private Sub Button72_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button72.Click

        Dim iff, ifu As Integer

        write("#2" + CStr(Chr(13)) + CStr(968) + CStr(Chr(13)) + CStr(NumericUpDown22.Value) + CStr(Chr(13)))

        ' ifu is TrackBar1 divided by 1.3 and rounded, and iff is its complement to 100: 65 gives
        ' 50 and 50, while 100 gives 77 and 23.
        ifu = CInt(TrackBar1.Value / 1.3)
        iff = 100 - ifu

        ' 1022 takes iff, and only then is 1024 sent the value 1.
        write("#2" + CStr(Chr(13)) + CStr(1022) + CStr(Chr(13)) + CStr(iff) + CStr(Chr(13)))
        write("#2" + CStr(Chr(13)) + CStr(1024) + CStr(Chr(13)) + CStr(1) + CStr(Chr(13)))

    End Sub

    ''' <summary>
    ''' Reads number 22 into VCheckBox9, changing it only for replies 1 and 0, then calls statusrx.
    ''' Button74 sends the box's state back to the same number.
    ''' </summary>
    Private Sub Button73_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button73.Click


        Dim ciapek As Byte
        write("#1" + CStr(Chr(13)) + CStr(22) + CStr(Chr(13)))
        ' Val's Double is narrowed to Byte, so a reply outside 0 to 255 raises OverflowException.
        ciapek = Val(rx)
        If ciapek = 1 Then
            VCheckBox9.Checked = True
            VCheckBox9.Update()
        End If
        If ciapek = 0 Then
            VCheckBox9.Checked = False
            VCheckBox9.Update()
        End If
        statusrx()
    End Sub

    Private Sub Button74_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button74.Click

        VCheckBox9.Update()
        If VCheckBox9.Checked = True Then
            write("#2" + CStr(Chr(13)) + CStr(22) + CStr(Chr(13)) + CStr(1) + CStr(Chr(13)))
        Else
            write("#2" + CStr(Chr(13)) + CStr(22) + CStr(Chr(13)) + CStr(0) + CStr(Chr(13)))
        End If

    End Sub

    ''' <summary>
    ''' Talks to lamp_ip on port 2000 over its own TcpClient rather than through write. It sends two
    ''' "#100" requests, reads one reply, makes one "{" exchange and sends a final byte of value 1
    ''' before the socket closes. Connect throws SocketException when the host cannot be reached,
    ''' and nothing here catches it.
    ''' </summary>
    Private Sub Button75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button75.Click

        Dim bufer1() As Byte
        Dim stream_dev As NetworkStream
        Dim returned_string As String

        Dim tcpClient As New System.Net.Sockets.TcpClient

        Dim tx_request As Byte()


        tcpClient.Connect(lamp_ip, 2000)

        stream_dev = tcpClient.GetStream

        tx_request = System.Text.Encoding.ASCII.GetBytes("#100" + CStr(Chr(13)) + CStr(Chr(13)))
        stream_dev.Write(tx_request, 0, tx_request.Length)

        pause(1000 * 3)

        RTB1.Text = RTB1.Text + "Sending RESET request to TCP port... " + CStr(Chr(13))
        RTB1.Refresh()


        tx_request = System.Text.Encoding.ASCII.GetBytes("#100" + CStr(Chr(13)))
        stream_dev.Write(tx_request, 0, tx_request.Length)

        ' ReDim with ReceiveBufferSize as the upper bound gives one element more than is read.
        ' Read returns once some bytes arrive and its count is not kept, so GetString decodes the
        ' whole buffer, with any unfilled tail appearing as NUL characters.
        ReDim bufer1(tcpClient.ReceiveBufferSize)

        stream_dev.Read(bufer1, 0, tcpClient.ReceiveBufferSize)

        returned_string = System.Text.Encoding.ASCII.GetString(bufer1)
        RTB1.Text = "Host returned: " + returned_string
        RTB1.Update()

        If Not stream_dev.CanRead Then
            RTB1.Text = "cannot not write data to this stream"
            tcpClient.Close()
        Else
            If Not stream_dev.CanWrite Then
                RTB1.Text = "cannot read data from this stream"
                tcpClient.Close()
            End If
        End If
        Console.ReadLine()

        ' ReceiveBufferSize is the socket's configured buffer size, not a count of bytes received,
        ' so the body runs once while that size is positive. Each Read blocks until the host sends
        ' something or closes.
        Do


            Dim bufer2() As Byte
            bufer2 = System.Text.Encoding.ASCII.GetBytes("{")
            stream_dev.Write(bufer2, 0, bufer2.Length)

            stream_dev.Read(bufer1, 0, tcpClient.ReceiveBufferSize)

        Loop While tcpClient.ReceiveBufferSize <= 0

        RTB1.Text = RTB1.Text + "bufer > 0  - idziemy dalej"
        ' The text appended is still the reply decoded before the loop; bytes read inside the loop
        ' stay in bufer1 undecoded.
        RTB1.Text = RTB1.Text + returned_string

        Dim tx_end() As Byte
        ' Chr(1) encodes to the single byte 1, sent just before Close.
        tx_end = System.Text.Encoding.ASCII.GetBytes(Chr(1))
        stream_dev.Write(tx_end, 0, tx_end.Length)

        tcpClient.Close()

    End Sub

    ''' <summary>
    ''' Splits the chosen path into the file name for TextBox1 and the folder for TextBox2;
    ''' cancelling leaves both boxes as they were.
    ''' </summary>
    Private Sub Button76_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button76.Click

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = System.IO.Path.GetFileName(OpenFileDialog1.FileName)
            TextBox2.Text = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
        End If

    End Sub


    ''' <summary>
    ''' Bound to both Button77 and Button82: sends one "#100" request over a new connection to
    ''' lamp_ip on port 2000, shows the raw reply in RTB1, and closes the client in each branch.
    ''' </summary>
    Private Sub Button77_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button77.Click, Button82.Click

        Dim tcpClient As New System.Net.Sockets.TcpClient

        tcpClient.Connect(lamp_ip, 2000)
        Dim stream_dev As NetworkStream


        stream_dev = tcpClient.GetStream

        Dim bufer1() As Byte


        If stream_dev.CanWrite And stream_dev.CanRead Then
            Dim tx_request() As Byte
            tx_request = System.Text.Encoding.ASCII.GetBytes("#100" + CStr(Chr(13)))

            stream_dev.Write(tx_request, 0, tx_request.Length)

            ' As in Button75, the decoded text covers the whole buffer, not only the bytes read.
            ReDim bufer1(tcpClient.ReceiveBufferSize)

            stream_dev.Read(bufer1, 0, tcpClient.ReceiveBufferSize)

            Dim returned_string As String = System.Text.Encoding.ASCII.GetString(bufer1)
            RTB1.Text = "Host returned: " + returned_string
            RTB1.Update()
            tcpClient.Close()
        Else
            If Not stream_dev.CanRead Then
                RTB1.Text = "cannot not write data to this stream"
                tcpClient.Close()
            Else
                If Not stream_dev.CanWrite Then
                    RTB1.Text = "cannot read data from this stream"
                    tcpClient.Close()
                End If
            End If
        End If


        Console.ReadLine()


    End Sub


    ''' <summary>
    ''' Only opens and closes a connection to lamp_ip on port 2000. It completes when the host
    ''' accepts, and Connect throws SocketException when the host does not.
    ''' </summary>
    Public Sub Button79_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button79.Click

        Dim tcpClient As New System.Net.Sockets.TcpClient
        tcpClient.Connect(lamp_ip, 2000)
        tcpClient.Close()

    End Sub


#End Region

    Private Sub Label60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label60.Click

    End Sub

    Private Sub Button80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button80.Click

    End Sub

    Private Sub Button81_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button81.Click
        ' Sends NumericUpDown23's Text as displayed, not its Value.
        write("#2" + CStr(Chr(13)) + CStr(1040) + CStr(Chr(13)) + NumericUpDown23.Text + CStr(Chr(13)))

    End Sub

    Private Sub ProgressBar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgressBar1.Click

    End Sub

    ''' <summary>
    ''' Sends the clock held in yr, mh, dy, hr, mt and sd as one #3 frame, with the year as an
    ''' offset from 2000. It then writes hour, minute and second to 1738, 1740 and 1742, and all
    ''' three as one count of seconds to 1748.
    ''' </summary>
    Private Sub Button84_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button84.Click

        statustx()
        write("#3" + CStr(Chr(13)) + CStr(yr - 2000) + CStr(Chr(13)) + CStr(mh) + CStr(Chr(13)) + CStr(dy) + CStr(Chr(13)) + CStr(hr) + CStr(Chr(13)) + CStr(mt) + CStr(Chr(13)) + CStr(sd) + CStr(Chr(13)))
        statusrx()

        write("#2" + CStr(Chr(13)) + CStr(1738) + CStr(Chr(13)) + CStr(hr) + CStr(Chr(13)))
        write("#2" + CStr(Chr(13)) + CStr(1740) + CStr(Chr(13)) + CStr(mt) + CStr(Chr(13)))
        write("#2" + CStr(Chr(13)) + CStr(1742) + CStr(Chr(13)) + CStr(sd) + CStr(Chr(13)))
        ' For 13:05:20 the count is 3600 x 13 + 60 x 5 + 20 = 47120.
        write("#2" + CStr(Chr(13)) + CStr(1748) + CStr(Chr(13)) + CStr(3600 * hr + 60 * mt + sd) + CStr(Chr(13)))
    End Sub


End Class
