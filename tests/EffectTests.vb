''' <summary>Channels and effects.</summary>
Public Class EffectTests
    Implements IClassFixture(Of Lamp)

    Private ReadOnly lamp As Lamp

    Public Sub New(lamp As Lamp)
        ' No registers are reset here, so each test either writes the registers it checks before
        ' reading them or sets them itself.
        Me.lamp = lamp
    End Sub

    <Fact>
    Sub Channels_are_written_read_back_and_drawn()
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.Connect(form, lamp)
                   ' The three arrays line up by index: a slider, its label and its register. The
                   ' registers follow the order 906, 908, 904 rather than ascending.
                   Dim sliders = {form.VTrackBar6, form.VTrackBar4, form.VTrackBar9, form.VTrackBar5, form.VTrackBar10, form.VTrackBar2, form.VTrackBar7, form.VTrackBar8, form.VTrackBar20}
                   Dim labels = {form.Label1, form.Label14, form.Label16, form.Label23, form.Label37, form.Label38, form.Label40, form.Label43, form.Label89}
                   Dim registers = {"906", "908", "904", "902", "910", "912", "914", "916", "918"}
                   App.ShowPage(form.Chart3)
                   For i = 0 To 8
                       ' Each slider move redraws the spectrum at once, so the chart is checked
                       ' inside the loop.
                       sliders(i).Value = 10 + i
                       Dim points = form.Chart3.Series("spektrum").Points
                       Assert.Equal(28, points.Count)
                       ' Each time, the Y axis tops out 10 above the highest of the 28 spectrum
                       ' points.
                       Assert.Equal(10 + points.Max(Function(p) p.YValues(0)), form.Chart3.ChartAreas("ChartArea1").AxisY.Maximum)
                   Next
                   ' Register 968 is set to 4 first, to show that writing the channels clears it
                   ' to 0.
                   lamp.SetMemory("968=4")
                   App.Click(form.Button39)
                   Dim memory = lamp.Memory()
                   Assert.Equal("0", memory("968"))
                   ' Slider i was set to 10 + i, so the registers hold 10 to 18 in array order.
                   Assert.Equal(Enumerable.Range(10, 9).Select(Function(v) CStr(v)), registers.Select(Function(r) memory(r)))
                   Assert.Equal(Enumerable.Range(10, 9).Select(Function(v) CStr(v)), labels.Select(Function(l) l.Text))

                   ' The first register gets 90, the next 89, and so on down to 82, so the read
                   ' gives 82 to 90 reversed.
                   lamp.SetMemory(registers.Select(Function(r, i) r & "=" & (90 - i)).ToArray())
                   App.Click(form.Button40)
                   Assert.Equal(Enumerable.Range(82, 9).Reverse(), sliders.Select(Function(s) s.Value))
                   Assert.Equal(Enumerable.Range(82, 9).Reverse().Select(Function(v) CStr(v)), labels.Select(Function(l) l.Text))
                   ' Reading the channels also redraws the spectrum, still with 28 points.
                   Assert.Equal(28, form.Chart3.Series("spektrum").Points.Count)
                   App.Close(form)
               End Sub)
    End Sub

    <Fact>
    Sub Clouds_are_read_written_and_tested()
        ' The values are set before the form opens so Button70 has known values to read. 600 and
        ' 930 are 10:00 and 15:30 in minutes of the day.
        lamp.SetMemory("936=45", "938=70", "968=2", "934=1", "1036=600", "1038=930")
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.Connect(form, lamp)
                   App.Click(form.Button70)
                   Assert.Equal({45, 70}, {form.TrackBar1.Value, form.TrackBar2.Value})
                   ' 45 reads as moderate and 968=2 as Slow Cloud Transition. The second label
                   ' shows TrackBar2's value as it stands.
                   Assert.Equal({"moderate", "70"}, {form.Label118.Text, form.Label117.Text})
                   Assert.Equal("Slow Cloud Transition", form.ComboBox5.Text)
                   Assert.True(form.VCheckBox2.Checked)
                   Assert.Equal({"10:00", "15:30"}, {form.DateTimePicker16.Text, form.DateTimePicker17.Text})

                   App.Scroll(form.TrackBar1, 85)
                   App.Scroll(form.TrackBar2, 15)
                   Assert.Equal({"overcast", "15"}, {form.Label118.Text, form.Label117.Text})
                   form.DateTimePicker16.Text = "09:15"
                   form.NumericUpDown22.Value = 7
                   form.ComboBox5.SelectedIndex = 2
                   form.VCheckBox2.Checked = False
                   ' The ramp from the day settings is written along with the clouds: 20 minutes
                   ' gives 1200 seconds in register 18.
                   App.Find(Of NumericUpDown)(form, "NumericUpDown5").Value = 20
                   App.Click(form.Button71)
                   Dim memory = lamp.Memory()
                   ' 09:15 is 555 minutes, and the unchanged end time stays 930. With ComboBox5 at
                   ' index 2, register 968 takes NumericUpDown22's 7.
                   Assert.Equal({"555", "930", "1200", "85", "15", "7", "0"}, {"1036", "1038", "18", "936", "938", "968", "934"}.Select(Function(r) memory(r)))
                   form.ComboBox5.SelectedIndex = 1
                   App.Click(form.Button71)
                   ' With ComboBox5 at index 1, the same write puts 5 in 968 instead.
                   Assert.Equal("5", lamp.Memory()("968"))

                   App.Click(form.Button72)
                   memory = lamp.Memory()
                   ' Button72's test leaves 7 in 968 and sets 1022 and 1024.
                   Assert.Equal({"7", "35", "1"}, {memory("968"), memory("1022"), memory("1024")})
                   App.Close(form)
               End Sub)
    End Sub

    <Fact>
    Sub Storm_daily_pulse_and_modes()
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.Connect(form, lamp)
                   Dim storm = {form.VNumericUpDown1, form.VNumericUpDown2, form.VNumericUpDown3, form.VNumericUpDown4, form.VNumericUpDown5, form.VNumericUpDown6, form.VNumericUpDown7}
                   For i = 0 To 6
                       ' The values are 1000, 2000 up to 7000, one for each register from 972 to
                       ' 984 in steps of 2.
                       storm(i).Value = 1000 * (i + 1)
                   Next
                   App.Click(form.Button52)
                   Dim registers = {"972", "974", "976", "978", "980", "982", "984"}
                   Assert.Equal({"1000", "2000", "3000", "4000", "5000", "6000", "7000"}, registers.Select(Function(r) lamp.Memory()(r)))
                   ' Different values, 40 to 46, are used for the read, so only an actual
                   ' read-back can pass.
                   lamp.SetMemory(registers.Select(Function(r, i) r & "=" & (i + 40)).ToArray())
                   App.Click(form.Button58)
                   Assert.Equal({40D, 41D, 42D, 43D, 44D, 45D, 46D}, storm.Select(Function(s) s.Value))

                   form.DateTimePicker10.Text = "06:15"
                   form.DateTimePicker11.Text = "06:45"
                   form.CheckBox6.Checked = True
                   App.Click(form.Button60)
                   ' 06:15 and 06:45 go as 375 and 405 minutes, and CheckBox6 goes as 1 in 994.
                   Assert.Equal({"375", "405", "1"}, {lamp.Memory()("996"), lamp.Memory()("998"), lamp.Memory()("994")})
                   lamp.SetMemory("996=1200", "998=1230", "994=0")
                   App.Click(form.Button59)
                   ' 1200 and 1230 minutes read back as 20:00 and 20:30.
                   Assert.Equal({"20:00", "20:30"}, {form.DateTimePicker10.Text, form.DateTimePicker11.Text})
                   Assert.False(form.CheckBox6.Checked)

                   form.ComboBox3.SelectedIndex = 1
                   App.Click(form.Button50)
                   form.VComboBox3.SelectedIndex = 1
                   App.Click(form.Button33)
                   form.NumericUpDown3.Value = 45
                   App.Click(form.Button11)
                   ' Each of the three modes is written by its own button: Button50 to 930,
                   ' Button33 to 30 and Button11 to 920.
                   Assert.Equal({"1", "1", "45"}, {lamp.Memory()("930"), lamp.Memory()("30"), lamp.Memory()("920")})
                   lamp.SetMemory("920=12")
                   App.Click(form.Button13)
                   Assert.Equal(12, form.NumericUpDown3.Value)
                   App.Click(form.Button64)
                   ' Button64 sets 1032 to 1, and Button63 sets it back to 0.
                   Assert.Equal("1", lamp.Memory()("1032"))
                   App.Click(form.Button63)
                   Assert.Equal("0", lamp.Memory()("1032"))
                   form.NumericUpDown23.Value = 17
                   App.Click(form.Button81)
                   ' NumericUpDown23 is written to 1040, the same register the drift test fills
                   ' with its factor.
                   Assert.Equal("17", lamp.Memory()("1040"))

                   App.Click(form.Button12)
                   Assert.Equal("Resetting...", form.rx)
                   Assert.Equal("Manual Override light test", form.RTB1.Text)
                   ' The light test sends #202 to the lamp, and the form shows Resetting... while
                   ' it runs.
                   Assert.Contains("serial <- #202", lamp.Log())

                   ' Without the lamp's answer the light test ends and says so.
                   lamp.Stop()
                   ' The answer is registered before the click because the error dialog is modal
                   ' and the click returns only after the harness answers it. App.Close later
                   ' fails if the expected dialog never appeared.
                   App.Expect("Connection attempt error.", Sub(d) App.Press(d, "OK"))
                   App.Click(form.Button12)
                   lamp.Start()
                   ' RTB1 ends with the message followed by a carriage return.
                   Assert.EndsWith("Lamp did not reset." & vbCr, form.RTB1.Text)
                   App.Close(form)
               End Sub)
    End Sub

End Class
