' Handlers on the main form that drive a lamp controller through text commands whose fields are
' each ended by CR: "#2", address, value writes a setting, "#1", address asks for one and the
' reply is taken from rx, and other "#" codes start single actions. Button17_Click_1 and
' Button4_Click form a pair: one sends the picked date as a day count from 2000, a number and
' three on/off flags, and the other reads those addresses back into the same controls.
' Button1_Click_1 sends a full default set, including a table of forty 22-byte blocks, and reports
' progress in RTB1 and VProgressBar1. Two value-changed handlers draw the daily power profile on
' Chart1. Several selection handlers open the firmware form when ver is 1.
Imports System
Imports System.Timers
Imports System.IO.Ports
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports VIBlend.WinForms.Controls
Imports VIBlend.Utilities
Imports VIBlend.Schemes
Imports Microsoft.VisualBasic
Imports VIBlend.WinForms.RichTextEditor
Imports VIBlend.Theme
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sends this tab's settings between statustx() and statusrx(), then shows the moon phase for
    ''' the picked date in Label52, Label53, Label55 and PictureBox2.
    ''' </summary>
    Private Sub Button17_Click_1(sender As Object, e As EventArgs) Handles Button17.Click

        statustx()
        Dim chosen_date As DateTime = DateTimePicker5.Value
        Dim origin As New DateTime(2000, 1, 1)
        ' Counting from the day before the origin makes the origin itself day 1, so the 31st day
        ' of that first month gives 31; Days truncates, so the picker's time of day does not
        ' change the count. Button4_Click decodes it with AddDays(n - 1).
        Dim day_number = chosen_date.Subtract(origin.AddDays(-1)).Days
        ' Address 12 takes the day count, 16 the value of NumericUpDown2, and 14 and 932 the two
        ' check boxes as 1 or 0, the same addresses Button4_Click reads back.
        write("#2" & Chr(&HD) & "12" & Chr(&HD) & day_number & Chr(&HD))
        write("#2" & Chr(&HD) & "16" & Chr(&HD) & NumericUpDown2.Value & Chr(&HD))

        If CheckBox7.Checked Then

            write("#2" & Chr(&HD) & "14" & Chr(&HD) & "1" & Chr(&HD))

        Else

            write("#2" & Chr(&HD) & "14" & Chr(&HD) & "0" & Chr(&HD))
        End If

        If CheckBox2.Checked Then

            write("#2" & Chr(&HD) & "932" & Chr(&HD) & "1" & Chr(&HD))

        Else

            write("#2" & Chr(&HD) & "932" & Chr(&HD) & "0" & Chr(&HD))

        End If

        ' Today is at midnight, and Days truncates toward zero, so a picker value from yesterday
        ' that carries a later time of day gives 0 here; a future date gives a negative count.
        Dim age As TimeSpan = DateTime.Today - DateTimePicker5.Value
        ' VB's Mod keeps the sign of the dividend, and adding 28 before the second Mod keeps the
        ' result in 1..29 for negative counts too: -1 gives (-1 + 28) Mod 29 + 1 = 28, and 1 gives
        ' (1 + 28) Mod 29 + 1 = 1.
        Dim phase_day As Integer = age.Days
        ' The phase day runs 1..29: today and 29 days back give 29.
        phase_day = (phase_day Mod 29 + 28) Mod 29 + 1


        Label52.Text = DateTimePicker5.Value
        Label52.Update()
        ' Label53 first gets the raw day count, but one of the four phase tests below matches
        ' every value in 1..29, so the count is always replaced by a phase name.
        Label53.Text = age.Days
        Label53.Update()
        Label55.Text = phase_day
        Label55.Update()

        ' Each phase day picks the resource image with the same number, and the formula above can
        ' only produce values that have a case here.
        Select Case phase_day
            Case 1
                PictureBox2.Image = My.Resources._1
            Case 2
                PictureBox2.Image = My.Resources._2
            Case 3
                PictureBox2.Image = My.Resources._3
            Case 4
                PictureBox2.Image = My.Resources._4
            Case 5
                PictureBox2.Image = My.Resources._5
            Case 6
                PictureBox2.Image = My.Resources._6
            Case 7
                PictureBox2.Image = My.Resources._7
            Case 8
                PictureBox2.Image = My.Resources._8
            Case 9
                PictureBox2.Image = My.Resources._9
            Case 10
                PictureBox2.Image = My.Resources._10
            Case 11
                PictureBox2.Image = My.Resources._11
            Case 12
                PictureBox2.Image = My.Resources._12
            Case 13
                PictureBox2.Image = My.Resources._13
            Case 14
                PictureBox2.Image = My.Resources._14
            Case 15
                PictureBox2.Image = My.Resources._15
            Case 16
                PictureBox2.Image = My.Resources._16
            Case 17
                PictureBox2.Image = My.Resources._17
            Case 18
                PictureBox2.Image = My.Resources._18
            Case 19
                PictureBox2.Image = My.Resources._19
            Case 20
                PictureBox2.Image = My.Resources._20
            Case 21
                PictureBox2.Image = My.Resources._21
            Case 22
                PictureBox2.Image = My.Resources._22
            Case 23
                PictureBox2.Image = My.Resources._23
            Case 24
                PictureBox2.Image = My.Resources._24
            Case 25
                PictureBox2.Image = My.Resources._25
            Case 26
                PictureBox2.Image = My.Resources._26
            Case 27
                PictureBox2.Image = My.Resources._27
            Case 28
                PictureBox2.Image = My.Resources._28
            Case 29
                PictureBox2.Image = My.Resources._29
        End Select

        PictureBox2.Update()

        Dim phase_name As String

        ' The four tests split 1..29 without overlap: 1 to 3 and 27 to 29, 14 to 16, 4 to 13, and
        ' 17 to 26. Or evaluates every comparison, which only costs time here.
        If phase_day = 1 Or phase_day = 2 Or phase_day = 3 Or phase_day = 27 Or phase_day = 28 Or phase_day = 29 Then
            phase_name = "Full moon"
            Label53.Text = phase_name
            Label53.Update()
        End If
        If phase_day = 14 Or phase_day = 15 Or phase_day = 16 Then

            phase_name = "New moon"
            Label53.Text = phase_name
            Label53.Update()

        End If

        If phase_day = 4 Or phase_day = 5 Or phase_day = 6 Or phase_day = 7 Or phase_day = 8 Or phase_day = 9 Or phase_day = 10 Or phase_day = 11 Or phase_day = 12 Or phase_day = 13 Then

            phase_name = "I quarter"
            Label53.Text = phase_name
            Label53.Update()
        End If
        If phase_day = 17 Or phase_day = 18 Or phase_day = 19 Or phase_day = 20 Or phase_day = 21 Or phase_day = 22 Or phase_day = 23 Or phase_day = 24 Or phase_day = 25 Or phase_day = 26 Then
            phase_name = "II quarter"
            Label53.Text = phase_name
            Label53.Update()
        End If

        ' Address 1034 follows CheckBox19 as 1 or 0; Button4_Click reads it back into the same
        ' box.
        If CheckBox19.Checked = True Then

            write("#2" & Chr(&HD) & 1034 & Chr(&HD) & 1 & Chr(&HD))

        Else

            write("#2" & Chr(&HD) & 1034 & Chr(&HD) & 0 & Chr(&HD))

        End If

        statusrx()
    End Sub


    ''' <summary>
    ''' Each tick puts the progress bar back to its minimum, which Button1_Click_1 sets to 0,
    ''' clearing the block count it left there.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        VProgressBar1.Value = VProgressBar1.Minimum
    End Sub

    ''' <summary>
    ''' Restores defaults in a fixed order: "#88" first, then the controller clock through "#3",
    ''' then groups of settings split by one-second pauses, the block table, the remaining settings,
    ''' and last "#87" with the name text. Refresh after each log append repaints RTB1 at once.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        RTB1.Text = RTB1.Text & "Default settings programming in progress. Please wait..." & Chr(&HD)
        RTB1.Refresh()
        ' Both serial buffers are emptied first so bytes left from earlier traffic do not mix into
        ' the "#88" exchange, whose reply is logged below.
        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        GroupBox27.Text = "Default settings uploading..."
        write("#88" & Chr(&HD))
        RTB1.Text = RTB1.Text & rx & Chr(&HD)
        RTB1.Refresh()

        statustx()
        ' Sets the controller clock from the fields yr, mh, dy, hr, mt and sd; the year goes out
        ' as its offset from 2000.
        write("#3" & Chr(&HD) & yr - 2000 & Chr(&HD) & mh & Chr(&HD) & dy & Chr(&HD) & hr & Chr(&HD) & mt & Chr(&HD) & sd & Chr(&HD))
        statusrx()
        pause(1000)
        statustx()
        ' Values are multiplied out before sending: 10 * 60 sends 600, 16 * 60 sends 960 and 100 *
        ' 180 sends 18000.
        write("#2" & Chr(&HD) & 4 & Chr(&HD) & 10 * 60 & Chr(&HD))                                                                         ' time up
        write("#2" & Chr(&HD) & 6 & Chr(&HD) & 16 * 60 & Chr(&HD))                                                                              ' time down
        write("#2" & Chr(&HD) & 18 & Chr(&HD) & 100 * 180 & Chr(&HD))                                                                                ' acceleration to reach 100
        statusrx()
        pause(1000)
        statustx()
        write("#2" & Chr(&HD) & 8 & Chr(&HD) & 50 & Chr(&HD))                                                                                ' start up delay
        write("#2" & Chr(&HD) & 10 & Chr(&HD) & 180 & Chr(&HD))                                                                              ' shutdown delay
        statusrx()
        pause(1000)
        statustx()
        ' 3830 is a day count in the encoding of Button17_Click_1, so Button4_Click shows it as
        ' 3829 days after the origin.
        write("#2" & Chr(&HD) & 12 & Chr(&HD) & 3830 & Chr(&HD))                                                                               ' number of the day
        write("#2" & Chr(&HD) & 16 & Chr(&HD) & 10 & Chr(&HD))
        write("#2" & Chr(&HD) & 14 & Chr(&HD) & 0 & Chr(&HD))
        write("#2" & Chr(&HD) & 912 & Chr(&HD) & 100 & Chr(&HD))                                                                              'valve number of readings per flow during measurement
        write("#2" & Chr(&HD) & 914 & Chr(&HD) & 100 & Chr(&HD))                                                                              'valve the number of flow rate reading

        write("#2" & Chr(&HD) & 906 & Chr(&HD) & 100 & Chr(&HD))                                                                              'valve number of flow readings to change
        write("#2" & Chr(&HD) & 908 & Chr(&HD) & 100 & Chr(&HD))                                                                              'valve the initial number of flow rate reading
        write("#2" & Chr(&HD) & 904 & Chr(&HD) & 100 & Chr(&HD))                                                                              'Number of flow rate when the error increases
        write("#2" & Chr(&HD) & 902 & Chr(&HD) & 100 & Chr(&HD))                                                                              'Flow error when all readings per value
        write("#2" & Chr(&HD) & 910 & Chr(&HD) & 100 & Chr(&HD))                                                                              'The maximum value of a flow of water when changing
        write("#2" & Chr(&HD) & 916 & Chr(&HD) & 100 & Chr(&HD))                                                                              'Update Rate
        write("#2" & Chr(&HD) & 30 & Chr(&HD) & 0 & Chr(&HD))
        write("#2" & Chr(&HD) & 26 & Chr(&HD) & 0 & Chr(&HD))  ' секунд моточасов
        write("#2" & Chr(&HD) & 28 & Chr(&HD) & 0 & Chr(&HD))  ' минут моточасов
        write("#2" & Chr(&HD) & 22 & Chr(&HD) & 0 & Chr(&HD))  ' моточасов
        ' Address 920 is written again with 30 near the end of this handler, so 30 is the last
        ' value sent to it.
        write("#2" & Chr(&HD) & 920 & Chr(&HD) & 10 & Chr(&HD))  ' отказ при запуске, количество попыток

        ' 1100 and 1102 get the same 600 and 960 as addresses 4 and 6 above.
        write("#2" & Chr(&HD) & "1100" & Chr(&HD) & 10 * 60 & Chr(&HD))   'время поднятия
        write("#2" & Chr(&HD) & "1102" & Chr(&HD) & 16 * 60 & Chr(&HD))   'время опускания


        statusrx()
        pause(1000)

        Dim block As Byte = 0


        '  offset = 32 and 33 ( f = 0 or on(0xFFFF) )
        '+2 = +4 or 5/ time up
        ' +2 = +6 or 7 / time down
        ' +2 = +38 = on between 0 and 1440 (+38 or 39 = 0 or 1k)
        ' +2 = +40 = off between 0 and 1440 (+40 or 41 = 0 or 1k)
        ' +2 = +42 = starts the day
        ' +2 = +44 = shuts down the day
        ' +2 = +46 = on/off delay

        Dim location As Integer
        ' A range of 0 to 39 lets the loop counter be shown as the bar value with no scaling.
        VProgressBar1.Maximum = 39
        VProgressBar1.Minimum = 0

        ' Forty blocks of 22 bytes start at address 32. Each block holds eleven 2-byte words: the
        ' first two are set to 0 and the other nine to 100. Block 2 covers 76 to 96, and block 39
        ' covers 890 to 910. block is a Byte, which holds 39, and the progress bar maximum of
        ' 39 matches the last block.
        For block = 0 To 39 Step 1

            VProgressBar1.Value = block
            VProgressBar1.Update()

            ' Block start is block * 22 + 32; a Byte times an Integer literal is computed as
            ' Integer, so 39 * 22 = 858 does not overflow the Byte.
            location = block * 22
            location = location + 32
            write("#2" & Chr(&HD) & location & Chr(&HD) & 0 & Chr(&HD))

            location = location + 2
            write("#2" & Chr(&HD) & location & Chr(&HD) & 0 & Chr(&HD))

            location = location + 2
            write("#2" & Chr(&HD) & location & Chr(&HD) & 100 & Chr(&HD))

            location = location + 2
            write("#2" & Chr(&HD) & location & Chr(&HD) & 100 & Chr(&HD))

            location = location + 2
            write("#2" & Chr(&HD) & location & Chr(&HD) & 100 & Chr(&HD))

            location = location + 2
            write("#2" & Chr(&HD) & location & Chr(&HD) & 100 & Chr(&HD))

            location = location + 2
            write("#2" & Chr(&HD) & location & Chr(&HD) & 100 & Chr(&HD))

            location = location + 2
            write("#2" & Chr(&HD) & location & Chr(&HD) & 100 & Chr(&HD))

            location = location + 2
            write("#2" & Chr(&HD) & location & Chr(&HD) & 100 & Chr(&HD))

            location = location + 2
            write("#2" & Chr(&HD) & location & Chr(&HD) & 100 & Chr(&HD))

            location = location + 2
            write("#2" & Chr(&HD) & location & Chr(&HD) & 100 & Chr(&HD))


        Next

        ' After the loop, location still holds 910, the last word of block 39, so these three
        ' writes all address 910 and the last value sent there is 100.
        write("#2" & Chr(&HD) & location & Chr(&HD) & 600 & Chr(&HD))   ' time 1000 =>65534 begins
        write("#2" & Chr(&HD) & location & Chr(&HD) & 900 & Chr(&HD))   ' time 1000 =>65534 ends
        write("#2" & Chr(&HD) & location & Chr(&HD) & 100 & Chr(&HD))   ' intensity at the moment a  = 100, up = 86, sin = 32767
        ' Addresses 972 to 984, stepping by 2, are all set to 0.
        write("#2" & Chr(&HD) & 972 & Chr(&HD) & 0 & Chr(&HD))  ' = 1000, 45 sec before  =  0
        write("#2" & Chr(&HD) & 974 & Chr(&HD) & 0 & Chr(&HD))  ' = 1000, 30 sec before      =    0
        write("#2" & Chr(&HD) & 976 & Chr(&HD) & 0 & Chr(&HD))  ' = 1000, 22 sec before         =  0
        write("#2" & Chr(&HD) & 978 & Chr(&HD) & 0 & Chr(&HD))  ' = 1000, 15 sec back     =   0
        write("#2" & Chr(&HD) & 980 & Chr(&HD) & 0 & Chr(&HD))  ' = 1000, 13 sec back     = 0
        write("#2" & Chr(&HD) & 982 & Chr(&HD) & 0 & Chr(&HD))  ' = 1000, 11 sec back     = 0
        write("#2" & Chr(&HD) & 984 & Chr(&HD) & 0 & Chr(&HD))  ' = 1000, 3 sec back      = 0
        write("#2" & Chr(&HD) & 1200 & Chr(&HD) & 0 & Chr(&HD))  ' clock shift = 0
        ' 944 gets 1 and 942 gets 100; the other light and control addresses in this run get 0,
        ' except 920, which gets 30.
        write("#2" & Chr(&HD) & 944 & Chr(&HD) & 1 & Chr(&HD))  ' = 1, freq * 100
        write("#2" & Chr(&HD) & 990 & Chr(&HD) & 0 & Chr(&HD))  ' light on after 1000/65534             = 0
        write("#2" & Chr(&HD) & 992 & Chr(&HD) & 0 & Chr(&HD))   ' light off
        write("#2" & Chr(&HD) & 994 & Chr(&HD) & 0 & Chr(&HD))   ' light on after 1000/65534             = 0
        write("#2" & Chr(&HD) & 996 & Chr(&HD) & 0 & Chr(&HD))   ' light off
        write("#2" & Chr(&HD) & 998 & Chr(&HD) & 0 & Chr(&HD))   ' light off
        write("#2" & Chr(&HD) & 942 & Chr(&HD) & 100 & Chr(&HD))   ' light off = 100
        write("#2" & Chr(&HD) & 930 & Chr(&HD) & 0 & Chr(&HD))   ' Dusk to dawn
        write("#2" & Chr(&HD) & 920 & Chr(&HD) & 30 & Chr(&HD))
        write("#2" & Chr(&HD) & 948 & Chr(&HD) & 0 & Chr(&HD))   ' control via GPRS
        write("#2" & Chr(&HD) & 940 & Chr(&HD) & 0 & Chr(&HD))   ' control via Bluetooth
        ' Addresses 22 and 26 are set to 0 a second time, repeating the writes in the earlier
        ' group.
        write("#2" & Chr(&HD) & 22 & Chr(&HD) & 0 & Chr(&HD))   'моточасы
        write("#2" & Chr(&HD) & 26 & Chr(&HD) & 0 & Chr(&HD))

        RTB1.Text = RTB1.Text & "Setting BT name, please wait..." & Chr(&HD)
        RTB1.Refresh()
        pause(2000)

        ' "#87" carries the name text as its only field, and its reply in rx is appended to the
        ' log.
        write("#87" & Chr(&HD) & "SMT Matrix  lamp" & Chr(&HD))
        RTB1.Text = RTB1.Text & rx & Chr(&HD)

        RTB1.Text = RTB1.Text & "Factory settings restored" & Chr(&HD)
        RTB1.Refresh()

        Dim saved_text As String = RTB1.Text


        ' The countdown goes from 30 to 0, which is 31 steps of one second. Each step rebuilds the
        ' text from saved_text, so the new number replaces the previous one instead of piling up.
        Dim seconds_left As Integer = 30
        Do While seconds_left >= 0

            RTB1.Text = saved_text & Chr(&HD) & "Data saving in progress. Please wait..  " & seconds_left
            RTB1.Refresh()
            pause(1000)
            seconds_left -= 1
        Loop
        ' RTB1 still ends with the countdown line showing 0, so the closing message follows
        ' directly after it.
        RTB1.Text = RTB1.Text & Chr(&HD) & "Done. Please restart your lamp and software.." & Chr(&HD)
        RTB1.Refresh()
    End Sub
    ' Чтение времени с контроллера  2000 - согласно GPRS
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        statustx()
        ' Only the reply to address 12 is kept; the reads of 14 and 16 after it are repeated
        ' further down, where their replies are used.
        write("#1" & Chr(&HD) & 12 & Chr(&HD))   '+год +число
        Dim day_reply As String = rx
        write("#1" & Chr(&HD) & 14 & Chr(&HD))
        write("#1" & Chr(&HD) & 16 & Chr(&HD))

        statusrx()
        ' Val takes the leading number of the reply and gives 0 for non-numeric text; AddDays(n -
        ' 1) reverses the encoding of Button17_Click_1, so 1 is the origin and 0 is the day before
        ' it.
        Dim liczba As Integer = Val(day_reply)
        Dim origin As New DateTime(2000, 1, 1)
        DateTimePicker5.Value = origin.AddDays(liczba - 1)
        write("#1" & Chr(&HD) & 16 & Chr(&HD))
        ' The reply for address 16 goes straight into the control, and NumericUpDown.Value throws
        ' ArgumentOutOfRangeException for a number outside its Minimum..Maximum.
        NumericUpDown2.Value = rx
        NumericUpDown2.Update()
        write("#1" & Chr(&HD) & 14 & Chr(&HD))
        ' Only 1 and 0 change the box, and any other number leaves it as it was; 932 and 1034
        ' follow the same pattern. Val's Double is rounded into the Byte, and a value outside the
        ' Byte range throws OverflowException.
        Dim flag14 As Byte = Val(rx)
        If flag14 = 1 Then
            CheckBox7.Checked = True
            CheckBox7.Update()

        End If
        If flag14 = 0 Then
            CheckBox7.Checked = False
            CheckBox7.Update()
        End If
        write("#1" & Chr(&HD) & 932 & Chr(&HD))   ' ночник
        Dim flag932 As Byte = Val(rx)


        If flag932 = 1 Then
            ' Setting CheckBox2 raises CheckedChanged whenever the state actually changes, so with
            ' ver = 1 this read also opens the firmware form.
            CheckBox2.Checked = True
            CheckBox2.Update()
        End If
        If flag932 = 0 Then
            CheckBox2.Checked = False
            CheckBox2.Update()
        End If
        write("#1" & Chr(&HD) & 1034 & Chr(&HD))
        Dim flag1034 As Byte = Val(rx)


        If flag1034 = 1 Then
            CheckBox19.Checked = True
            CheckBox19.Update()
        End If
        If flag1034 = 0 Then
            CheckBox19.Checked = False
            CheckBox19.Update()
        End If


    End Sub


    ''' <summary>
    ''' This and the other empty handlers do nothing; the ones without a Handles clause run only if
    ''' attached with AddHandler.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click
    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Label17_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button10_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub VButton1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub RadPageViewPage2_Paint(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub Label23_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Writes NumericUpDown3 to address 920, the address Button13_Click reads back and
    ''' Button1_Click_1 sets as a default.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        statustx()
        write("#2" & Chr(&HD) & 920 & Chr(&HD) & NumericUpDown3.Value & Chr(&HD))
        statusrx()
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        ' RTB1 is replaced, not appended, and ends with no CR, so a failure message continues on
        ' the same line.
        RTB1.Text = "Manual Override light test"
        statustx()
        write("#202" & Chr(&HD))
        ' The "#202" reply must equal "Resetting..." exactly; any other text adds the failure
        ' note.
        If rx <> "Resetting..." Then RTB1.Text = RTB1.Text & "Lamp did not reset." & Chr(&HD)
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        statustx()
        write("#1" & Chr(&HD) & 920 & Chr(&HD))
        ' CInt(Val(rx)) turns non-numeric text into 0 and rounds halves to even, so 2.5 gives 2;
        ' the result must still fit the control's range or the setter throws.
        NumericUpDown3.Value = CInt(Val(rx))
        statusrx()
        NumericUpDown3.Update()
    End Sub

    ''' <summary>
    ''' Redraws the daily power profile each time the plateau power changes, but only while
    ''' CheckBox8 is checked.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        If CheckBox8.Checked Then
            Chart1.Series("UART").Points.Clear()
            ' convert_time_int leaves its result in the shared field int_time, so each result is
            ' copied out before the next call overwrites it.
            convert_time_int(DateTimePicker1.Text)
            Dim rampUpEnd, rampDownEnd As Integer
            Dim timeOn As Integer = int_time
            rampUpEnd = Convert.ToInt32(timeOn + NumericUpDown5.Value)
            convert_time_int(DateTimePicker2.Text)
            Dim timeOff As Integer = int_time
            rampDownEnd = Convert.ToInt32(timeOff + NumericUpDown5.Value)
            ' Six points form the profile: 0 until timeOn, a ramp to NumericUpDown1's power over
            ' NumericUpDown5's length, a hold until timeOff, a ramp down over the same length,
            ' then 0 to 1440. With int_time values 360 and 1080 and a ramp of 30, X runs 0, 360,
            ' 390, 1080, 1110, 1440.
            Chart1.Series("UART").Points.AddXY(0.0, 0.0)
            Chart1.Series("UART").Points.AddXY(CDbl(timeOn), 0.0)
            Chart1.Series("UART").Points.AddXY(CDbl(rampUpEnd), Convert.ToDouble(NumericUpDown1.Value))
            Chart1.Series("UART").Points.AddXY(CDbl(timeOff), Convert.ToDouble(NumericUpDown1.Value))
            Chart1.Series("UART").Points.AddXY(CDbl(rampDownEnd), 0.0)
            Chart1.Series("UART").Points.AddXY(1440.0, 0.0)
            Chart1.Series("UART").ChartType = SeriesChartType.Line
            ' X spans 0 to 1440, the minutes in a day, with a minor grid every 180 and a major
            ' grid every 720; Y spans 0 to 100 in steps of 20.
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

    Private Sub RectangleShape1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Label40_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' This has the same body as NumericUpDown1_ValueChanged, so the chart also follows the
    ''' switch-off time; any change to the profile has to be made in both handlers.
    ''' </summary>
    Private Sub DateTimePicker2_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker2.ValueChanged
        If CheckBox8.Checked Then
            Chart1.Series("UART").Points.Clear()
            convert_time_int(DateTimePicker1.Text)
            Dim rampUpEnd, rampDownEnd As Integer
            Dim timeOn As Integer = int_time
            rampUpEnd = Convert.ToInt32(timeOn + NumericUpDown5.Value)
            convert_time_int(DateTimePicker2.Text)
            Dim timeOff As Integer = int_time
            rampDownEnd = Convert.ToInt32(timeOff + NumericUpDown5.Value)
            Chart1.Series("UART").Points.AddXY(0.0, 0.0)
            Chart1.Series("UART").Points.AddXY(CDbl(timeOn), 0.0)
            Chart1.Series("UART").Points.AddXY(CDbl(rampUpEnd), Convert.ToDouble(NumericUpDown1.Value))
            Chart1.Series("UART").Points.AddXY(CDbl(timeOff), Convert.ToDouble(NumericUpDown1.Value))
            Chart1.Series("UART").Points.AddXY(CDbl(rampDownEnd), 0.0)
            Chart1.Series("UART").Points.AddXY(1440.0, 0.0)
            Chart1.Series("UART").ChartType = SeriesChartType.Line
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


    Private Sub Label40_Click_1(sender As Object, e As EventArgs)


    End Sub

    Private Sub Label41_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub label16_Click(sender As Object, e As EventArgs)

    End Sub


    Private Sub Label43_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button14_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub Label42_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Label44_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Label10_Click(sender As Object, e As EventArgs) Handles Label10.Click
    End Sub

    Private Sub Label33_Click(sender As Object, e As EventArgs) Handles Label33.Click
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        ' Sends ListBox2's selected position, not its text, to address 930; with nothing selected,
        ' SelectedIndex is -1 and that value is sent.
        write("#2" & Chr(&HD) & 930 & Chr(&HD) & ListBox2.SelectedIndex & Chr(&HD))
    End Sub

    Private Sub Label48_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Label53_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button19_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub RadPageViewPage4_Paint(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub Label55_Click(sender As Object, e As EventArgs) Handles Label55.Click
    End Sub


    Private Sub Label53_Click_1(sender As Object, e As EventArgs) Handles Label53.Click

    End Sub

    Private Sub NumericUpDown2_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown2.ValueChanged
    End Sub

    ''' <summary>
    ''' Opens the firmware form only when ver is 1; any other value makes this and the two handlers
    ''' below do nothing.
    ''' </summary>
    Private Sub CheckedListBox1_SelectedIndexChanged(sender As Object, e As EventArgs)
        If ver = 1 Then
            firmware.Show()
        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If ver = 1 Then
            firmware.Show()
        End If
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        If ver = 1 Then
            firmware.Show()
        End If
    End Sub

End Class
