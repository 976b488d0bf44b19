''' <summary>Day settings, clock, moon, status and clock drift.</summary>
Public Class DayTests
    Implements IClassFixture(Of Lamp)

    Private ReadOnly lamp As Lamp

    Public Sub New(lamp As Lamp)
        Me.lamp = lamp
        ' xUnit builds a new instance for each test, so each test starts with these four registers
        ' at the values the status test reads as all No.
        lamp.SetMemory("948=0", "14=0", "36=100", "940=0")
    End Sub

    ' Sets the clock pickers by hand, as CheckBox4 allows, and waits for Timer1 to take them.
    Private Shared Sub SetClock(form As DrasaRex.Form1, time As Date)
        ' Both pickers get the same moment, so the date and the time taken from them agree.
        form.CheckBox4.Checked = True
        form.DateTimePicker4.Value = time
        form.DateTimePicker3.Value = time
        ' The 1300 ms wait lets Timer1 pick up the pickers. The clock keeps running during it,
        ' which is why later asserts on seconds allow a range.
        App.Wait(1300)
    End Sub

    Private Shared Function Points(series As System.Windows.Forms.DataVisualization.Charting.Series) As String
        ' Each point becomes x,y with x in minutes of the day, so a whole curve compares as one
        ' string such as 0,0 480,0 510,80.
        Return String.Join(" ", series.Points.Select(Function(p) p.XValue & "," & p.YValues(0)))
    End Function

    <Fact>
    Sub Set_lamp_clock_sends_the_pickers_time()
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.Connect(form, lamp)
                   SetClock(form, New Date(2025, 3, 4, 13, 5, 20))
                   App.Click(form.Button5)
                   ' The set command carries the year as two digits, then month, day, hour, minute
                   ' and second: 2025-03-04 13:05:20 gives #3 25 3 4 13 5 20.
                   Assert.Contains("serial <- #3 25 3 4 13 5 20", lamp.Log())
                   Assert.Equal({"13", "5"}, {lamp.Send("1", "1736"), lamp.Send("1", "1744")})
                   ' The seconds are read a moment after they are sent, so 20 to 23 allows for the
                   ' time the lamp's clock has run.
                   Assert.InRange(CInt(lamp.Send("1", "1746")), 20, 23)

                   App.Click(form.Button84)
                   Dim memory = lamp.Memory()
                   ' Button84 stores the lamp's time, and 1748 holds it as seconds of the day:
                   ' 13*3600 + 5*60 + 20 = 47120.
                   Assert.Equal({"13", "5", "20", "47120"}, {memory("1738"), memory("1740"), memory("1742"), memory("1748")})
                   App.Close(form)
               End Sub)
    End Sub

    <Fact>
    Sub Write_day_settings_sends_the_form_and_read_brings_it_back()
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.Connect(form, lamp)
                   form.DateTimePicker1.Text = "07:30"
                   form.DateTimePicker2.Text = "20:15"
                   App.Find(Of NumericUpDown)(form, "NumericUpDown5").Value = 45
                   form.NumericUpDown1.Value = 80
                   Dim pickers = {form.DateTimePicker8, form.DateTimePicker9, form.DateTimePicker20, form.DateTimePicker19, form.DateTimePicker22, form.DateTimePicker21, form.DateTimePicker24, form.DateTimePicker23}
                   For i = 0 To 7
                       ' This builds 01:00, 02:01 and so on up to 08:07, so each picker has a
                       ' different expected value.
                       pickers(i).Text = "0" & i + 1 & ":0" & i
                   Next
                   form.VCheckBox9.Checked = True
                   form.VCheckBox8.Checked = False
                   App.Click(form.Button18)
                   Dim memory = lamp.Memory()
                   ' Times go as minutes of the day (07:30 is 450, 20:15 is 1215) and the ramp as
                   ' seconds (45 * 60 = 2700). VCheckBox9 lands in 22 and VCheckBox8 in 940.
                   Assert.Equal({"450", "1215", "2700", "80", "20", "1", "0"}, {memory("4"), memory("6"), memory("18"), memory("8"), memory("10"), memory("22"), memory("940")})
                   ' These are each picker's minutes of the day, in the order of the pickers
                   ' array: 01:00 is 60, 02:01 is 121, up to 08:07 at 487.
                   Assert.Equal({"60", "121", "182", "243", "304", "365", "426", "487"}, {memory("1100"), memory("1102"), memory("1104"), memory("1106"), memory("1108"), memory("1110"), memory("1112"), memory("1114")})

                   For Each picker In pickers.Concat({form.DateTimePicker1, form.DateTimePicker2})
                       ' Every control is cleared first, so only the read at Button16 can bring
                       ' the values back.
                       picker.Text = "00:00"
                   Next
                   form.NumericUpDown1.Value = 0
                   form.VCheckBox9.Checked = False
                   App.Click(form.Button16)
                   Assert.Equal({"07:30", "20:15"}, {form.DateTimePicker1.Text, form.DateTimePicker2.Text})
                   Assert.Equal({"01:00", "02:01", "03:02", "04:03", "05:04", "06:05", "07:06", "08:07"}, pickers.Select(Function(p) p.Text))
                   Assert.Equal(45, App.Find(Of NumericUpDown)(form, "NumericUpDown5").Value)
                   Assert.Equal(80, form.NumericUpDown1.Value)
                   Assert.True(form.VCheckBox9.Checked)
                   Assert.False(form.VCheckBox8.Checked)

                   form.VCheckBox8.Checked = True
                   App.Click(form.Button18)
                   memory = lamp.Memory()
                   ' With VCheckBox8 checked, the written times and ramp are not the form's 07:30,
                   ' 20:15 and 45: registers 4, 6 and 18 get 600, 1080 and 7200 instead.
                   Assert.Equal({"600", "1080", "7200", "1"}, {memory("4"), memory("6"), memory("18"), memory("940")})

                   ' With a mounted program (948 = 1) the form's day times are not written.
                   lamp.SetMemory("948=1", "4=111")
                   form.VCheckBox8.Checked = False
                   App.Click(form.Button18)
                   ' Register 4 keeps the 111 put there before, while 940 still follows the
                   ' unchecked VCheckBox8.
                   Assert.Equal({"111", "0"}, {lamp.Memory()("4"), lamp.Memory()("940")})
                   lamp.SetMemory("948=0")
                   App.Close(form)
               End Sub)
    End Sub

    <Fact>
    Sub Day_curve_and_timer_windows_follow_their_controls()
        Ui.Run(Sub()
                   Dim form = App.Start()
                   Dim ramp = App.Find(Of NumericUpDown)(form, "NumericUpDown5")
                   App.ShowPage(form.Chart1)
                   form.DateTimePicker1.Text = "08:00"
                   form.DateTimePicker2.Text = "20:00"
                   ramp.Value = 30
                   form.NumericUpDown1.Value = 80
                   form.CheckBox8.Checked = True
                   ' The curve is off until 08:00 (480), rises over the 30-minute ramp to 80 at
                   ' 510, holds to 20:00 (1200), falls to 0 by 1230, then stays off to midnight at
                   ' 1440.
                   Assert.Equal("0,0 480,0 510,80 1200,80 1230,0 1440,0", Points(form.Chart1.Series("UART")))
                   form.NumericUpDown1.Value = 60
                   Assert.Equal("0,0 480,0 510,60 1200,60 1230,0 1440,0", Points(form.Chart1.Series("UART")))
                   ramp.Value = 10
                   form.DateTimePicker2.Text = "19:00"
                   form.DateTimePicker1.Text = "09:00"
                   ' Each change redraws the curve at once. Ramp 10 with 09:00 to 19:00 rises from
                   ' 540 to 550 and falls from 1140 to 1150, keeping the level of 60 set earlier.
                   Assert.Equal("0,0 540,0 550,60 1140,60 1150,0 1440,0", Points(form.Chart1.Series("UART")))
                   form.CheckBox8.Checked = False
                   ' Unchecking CheckBox8 empties the day curve.
                   Assert.Equal(0, form.Chart1.Series("UART").Points.Count)

                   Dim pickers = {form.DateTimePicker8, form.DateTimePicker9, form.DateTimePicker20, form.DateTimePicker19, form.DateTimePicker22, form.DateTimePicker21, form.DateTimePicker24, form.DateTimePicker23}
                   For i = 0 To 7
                       pickers(i).Text = "0" & i + 1 & ":00"
                   Next
                   form.CheckBox9.Checked = True
                   ' Each pair of pickers, in array order, is one window drawn as a square pulse
                   ' up to 100. 01:00 to 02:00 is 60 to 120.
                   Assert.Equal("0,0 60,0 60,100 120,100 120,0 1440,0", Points(form.Chart1.Series("T5")))
                   Assert.Equal("0,0 180,0 180,100 240,100 240,0 1440,0", Points(form.Chart1.Series("T5_2")))
                   Assert.Equal("0,0 300,0 300,100 360,100 360,0 1440,0", Points(form.Chart1.Series("T5_3")))
                   Assert.Equal("0,0 420,0 420,100 480,100 480,0 1440,0", Points(form.Chart1.Series("T5_4")))
                   ' Label45 shows 120 here and 150 after the changes below; both values match
                   ' where the first window ends, in minutes.
                   Assert.Equal("120", form.Label45.Text)
                   form.DateTimePicker9.Text = "02:30"
                   form.DateTimePicker22.Text = "04:30"
                   form.DateTimePicker23.Text = "09:00"
                   ' Only windows whose pickers changed move: 02:30 ends T5 at 150, 04:30 starts
                   ' T5_3 at 270, and 09:00 ends T5_4 at 540. T5_2 stays where it was.
                   Assert.Equal("0,0 60,0 60,100 150,100 150,0 1440,0", Points(form.Chart1.Series("T5")))
                   Assert.Equal("0,0 270,0 270,100 360,100 360,0 1440,0", Points(form.Chart1.Series("T5_3")))
                   Assert.Equal("0,0 420,0 420,100 540,100 540,0 1440,0", Points(form.Chart1.Series("T5_4")))
                   Assert.Equal("150", form.Label45.Text)
                   form.CheckBox9.Checked = False
                   ' Unchecking CheckBox9 leaves no points in any series of Chart1, including the
                   ' day curve.
                   Assert.Equal(0, form.Chart1.Series.Sum(Function(series) series.Points.Count))
                   App.Close(form)
               End Sub)
    End Sub

    <Fact>
    Sub Write_moon_sends_the_day_number_and_read_moon_brings_it_back()
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.Connect(form, lamp)
                   ' The date is set relative to Today, so the labels asserted below stay the same
                   ' on whatever day the test runs.
                   Dim day As Date = Today.AddDays(-30)
                   form.DateTimePicker5.Value = day
                   form.NumericUpDown2.Value = 35
                   form.CheckBox7.Checked = True
                   form.CheckBox2.Checked = False
                   form.CheckBox19.Checked = True
                   App.Click(form.Button17)
                   Dim memory = lamp.Memory()
                   ' Days are counted from 2000-01-01 as day 1. The three checkboxes land in 14,
                   ' 932 and 1034, and the unchecked CheckBox2 writes 0.
                   Assert.Equal({CStr((day - New Date(2000, 1, 1)).Days + 1), "35", "1", "0", "1"}, {memory("12"), memory("16"), memory("14"), memory("932"), memory("1034")})
                   Assert.Equal({"1", "Full moon"}, {form.Label55.Text, form.Label53.Text})
                   Assert.NotNull(form.PictureBox2.Image)
                   form.DateTimePicker5.Value = Today
                   App.Click(form.Button17)
                   Assert.Equal({"29", "Full moon"}, {form.Label55.Text, form.Label53.Text})

                   ' 8767 is 2024-01-01: from 2000-01-01 to 2024-01-01 is 24 * 365 + 6 leap days =
                   ' 8766 days, plus one.
                   lamp.SetMemory("12=8767", "16=33", "14=0", "932=1", "1034=0")
                   App.Click(form.Button4)
                   Assert.Equal(New Date(2024, 1, 1), form.DateTimePicker5.Value.Date)
                   Assert.Equal(33, form.NumericUpDown2.Value)
                   ' On read, each checkbox follows its register: 14=0, 932=1 and 1034=0 give
                   ' False, True, False.
                   Assert.Equal({False, True, False}, {form.CheckBox7.Checked, form.CheckBox2.Checked, form.CheckBox19.Checked})
                   App.Close(form)
               End Sub)
    End Sub

    <Fact>
    Sub Check_status_marks_what_the_lamp_reports()
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.Connect(form, lamp)
                   App.Click(form.Button87)
                   Assert.Equal({"No", "No", "No", "No"}, {form.Label107.Text, form.Label111.Text, form.Label113.Text, form.Label109.Text})
                   Assert.True(form.DateTimePicker1.Enabled)
                   ' Each of the four registers now differs from the constructor's value, and each
                   ' one turns its label to Yes.
                   lamp.SetMemory("948=1", "14=1", "36=99", "940=2")
                   App.Click(form.Button87)
                   Assert.Equal({"Yes", "Yes", "Yes", "Yes"}, {form.Label107.Text, form.Label111.Text, form.Label113.Text, form.Label109.Text})
                   ' With these values the day times and the ramp are disabled, so they cannot be
                   ' edited.
                   Assert.False(form.DateTimePicker1.Enabled)
                   Assert.False(form.DateTimePicker2.Enabled)
                   Assert.False(App.Find(Of NumericUpDown)(form, "NumericUpDown5").Enabled)
                   lamp.SetMemory("948=0", "14=0", "36=100", "940=0")
                   App.Close(form)
               End Sub)
    End Sub

    <Fact>
    Sub Register_22_and_colour_temperature()
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.Connect(form, lamp)
                   form.VCheckBox9.Checked = True
                   App.Click(form.Button74)
                   ' Button74 writes VCheckBox9 to register 22, and Button73 reads register 22
                   ' back into the box.
                   Assert.Equal("1", lamp.Memory()("22"))
                   lamp.SetMemory("22=0")
                   App.Click(form.Button73)
                   Assert.False(form.VCheckBox9.Checked)

                   App.Scroll(form.VTrackBar1, 65)
                   ' The slider value times 100 is shown in kelvin, so 65 gives 6500K. The move is
                   ' also sent to the lamp at once as a #1 command.
                   Assert.Equal("6500K", form.Label9.Text)
                   Assert.Equal("serial <- #1 410", lamp.Log().Last(Function(l) l.StartsWith("serial <-")))
                   App.Close(form)
               End Sub)
    End Sub

    <Fact>
    Sub Clock_drift_is_measured_written_and_cleared()
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.Connect(form, lamp)
                   ' Measuring started at 10:00:00; four hours later the lamp runs a minute ahead.
                   lamp.SetMemory("1748=36000")
                   ' The lamp is set to 14:01:00 and then the PC pickers to 14:00:00, which gives
                   ' the minute ahead.
                   SetClock(form, New Date(2025, 3, 4, 14, 1, 0))
                   App.Click(form.Button5)
                   SetClock(form, New Date(2025, 3, 4, 14, 0, 0))
                   App.Click(form.Button85)
                   ' These are the start, the PC time and the elapsed seconds: 36000 is 10:00:00,
                   ' 50400 is 14:00:00, and 14400 is the four hours between them.
                   Assert.Equal({"36000", "50400", "14400"}, {form.Label300.Text, form.Label301.Text, form.Label316.Text})
                   ' The lamp's time is 14:01:00 (50460) plus the few seconds its clock ran while
                   ' the pickers were set.
                   Assert.InRange(CInt(form.Label302.Text), 50460, 50464)
                   Assert.Equal(CInt(form.Label302.Text) - 50400, CInt(form.Label303.Text))
                   ' Label299's 6 is 86400 / 14400, the number of times the measured span fits in
                   ' a day. Label304 is the drift beyond 60 s, multiplied by that 6.
                   Assert.Equal("6", form.Label299.Text)
                   Assert.Equal(CStr((CInt(form.Label303.Text) - 60) * 6), form.Label304.Text)

                   App.Click(form.Button86)
                   ' Button86 writes Label299 to 1040 and Label304 to 1042. Button88 then sets
                   ' both back to 0.
                   Assert.Equal({"6", form.Label304.Text}, {lamp.Memory()("1040"), lamp.Memory()("1042")})
                   App.Click(form.Button88)
                   Assert.Equal({"0", "0"}, {lamp.Memory()("1040"), lamp.Memory()("1042")})

                   ' A measurement that started at the stored time has nothing to measure yet.
                   lamp.SetMemory("1748=50400")
                   ' A start equal to the PC time means zero elapsed seconds, so no drift can be
                   ' worked out and the check asks for a new start.
                   App.Click(form.Button85)
                   Assert.Equal("Read settings again. Check procedure started!", form.RTB1.Text)
                   form.RTB1.Clear()

                   ' A lamp clock behind the PC's starts the check again.
                   SetClock(form, New Date(2025, 3, 4, 13, 0, 0))
                   ' The lamp now runs an hour behind the PC, at 13:00 against 14:00.
                   App.Click(form.Button5)
                   SetClock(form, New Date(2025, 3, 4, 14, 0, 0))
                   App.Click(form.Button85)
                   Assert.Equal("Read settings again. Check procedure started!", form.RTB1.Text)
                   App.Close(form)
               End Sub)
    End Sub

End Class
