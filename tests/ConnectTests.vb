''' <summary>Connect, emergency connect and disconnect, with the lamp stand-in.</summary>
Public Class ConnectTests
    Implements IClassFixture(Of Lamp)

    ''' <summary>
    ''' One Lamp instance is shared by every test in this class through the xUnit class fixture, so
    ''' memory set or a restart made by one test carries into the next.
    ''' </summary>
    Private ReadOnly lamp As Lamp

    Public Sub New(lamp As Lamp)
        Me.lamp = lamp
    End Sub

    <Fact>
    Sub Connect_reads_the_lamp_settings_into_the_window()
        ' Addresses 4 and 6 hold 450 and 1215, which the window must show as 07:30 and 20:15
        ' (7×60+30 and 20×60+15); 1100 and 1102 likewise give 08:00 and 20:00, and 2700 is 45×60,
        ' the 45 expected in NumericUpDown5.
        lamp.SetMemory("4=450", "6=1215", "18=2700", "1100=480", "1102=1200", "948=1", "14=1", "36=80", "940=1")
        Ui.Run(Sub()
                   Dim form = App.Start()
                   ' The moon date lies 45 days back; the phase asserted below, 16 and New,
                   ' depends on that offset from today.
                   form.DateTimePicker5.Value = Today.AddDays(-45)
                   form.ComboBox1.Text = lamp.Port
                   App.Click(form.Button2)
                   Assert.Contains("Attempting to connect the lamp has been completed successfully" & vbCr & "Firmware version: 12" & vbCr, form.RTB1.Text)
                   Assert.Equal(12, form.frmver)
                   Assert.Equal("07:30", form.DateTimePicker1.Text)
                   Assert.Equal("20:15", form.DateTimePicker2.Text)
                   Assert.Equal(45, App.Find(Of NumericUpDown)(form, "NumericUpDown5").Value)
                   Assert.Equal("08:00", form.DateTimePicker8.Text)
                   Assert.Equal("20:00", form.DateTimePicker9.Text)
                   Assert.False(form.DateTimePicker1.Enabled)
                   Assert.False(form.DateTimePicker2.Enabled)
                   Assert.Equal({"Yes", "Yes", "Yes", "Yes"}, {form.Label107.Text, form.Label111.Text, form.Label113.Text, form.Label109.Text})
                   Assert.Equal("16", form.Label55.Text)
                   Assert.Equal("New", form.Label53.Text)
                   Assert.NotNull(form.PictureBox2.Image)
                   ' Button83 is among the buttons that connecting enables; it is the one clicked
                   ' below to disconnect, and it is left out of the list checked as disabled
                   ' afterwards.
                   For Each button In {form.Button5, form.Button16, form.Button17, form.Button18, form.Button23, form.Button25, form.Button26, form.Button6, form.Button7, form.Button1, form.Button83}
                       Assert.True(button.Enabled, button.Name)
                   Next
                   Assert.False(form.Button2.Enabled)
                   Assert.Equal("Connected", form.TSL2.Text)

                   App.Click(form.Button83)
                   Assert.False(form.SerialPort1.IsOpen)
                   Assert.EndsWith("Port #" & lamp.Port & " is closed." & vbCr, form.RTB1.Text)
                   Assert.True(form.Button2.Enabled)
                   Assert.True(form.ComboBox1.Enabled)
                   For Each button In {form.Button5, form.Button16, form.Button17, form.Button18, form.Button23, form.Button25, form.Button26, form.Button6, form.Button7, form.Button1}
                       Assert.False(button.Enabled, button.Name)
                   Next

                   ' A moon date 300 days ahead still gives its phase and the settings.
                   lamp.SetMemory("4=480")
                   form.DateTimePicker5.Value = Today.AddDays(300)
                   App.Click(form.Button2)
                   Assert.Equal({"19", "3rd quarter"}, {form.Label55.Text, form.Label53.Text})
                   Assert.Equal("08:00", form.DateTimePicker1.Text)
                   App.Close(form)
               End Sub)
    End Sub

    <Fact>
    Sub Connect_refuses_a_lamp_that_answers_otherwise()
        Try
            For Each answer In {"Err", "3ch"}
                lamp.Start(answer)
                Ui.Run(Sub()
                           Dim form = App.Start()
                           form.ComboBox1.Text = lamp.Port
                           App.Click(form.Button2)
                           If answer = "Err" Then
                               Assert.Contains("!!Please check manufacturer website for latest firmware/software: 12" & vbCr & "Port #", form.RTB1.Text)
                           Else
                               Assert.EndsWith("Not supported firmware.Connection attempt failed." & vbCr, form.RTB1.Text)
                           End If
                           Assert.False(form.SerialPort1.IsOpen)
                           Assert.True(form.Button2.Enabled)
                           App.Close(form)
                       End Sub)
            Next
        Finally
            ' Restarting with no argument brings back the default id, so the shared fixture serves
            ' the other tests normally even when an assertion above fails.
            lamp.Start()
        End Try
    End Sub

    <Fact>
    Sub Connect_to_a_port_that_does_not_exist_logs_the_error_and_goes_on()
        Ui.Run(Sub()
                   Dim form = App.Start()
                   ' A path inside the lamp's folder that does not exist makes the open fail; the
                   ' second attempt on the same form must then still succeed.
                   form.ComboBox1.Text = lamp.Folder & "/no-such-port"
                   App.Click(form.Button2)
                   Assert.EndsWith("Please check manufacturer website for latest firmware and download if available. ", form.RTB1.Text)
                   Assert.False(form.SerialPort1.IsOpen)
                   form.ComboBox1.Text = lamp.Port
                   App.Click(form.Button2)
                   Assert.True(form.SerialPort1.IsOpen)
                   App.Close(form)
               End Sub)
    End Sub

    <Fact>
    Sub Emergency_connect_opens_the_port_and_asks_the_version()
        Ui.Run(Sub()
                   Dim form = App.Start()
                   form.ComboBox1.Text = lamp.Port
                   App.Click(form.Button49)
                   Assert.True(form.SerialPort1.IsOpen)
                   ' rx holds the reply text without the byte 26 that the lamp sends after it.
                   Assert.Equal("12", form.rx)
                   Assert.EndsWith("Emergency connect the lamp has been completed successfully" & vbCr, form.RTB1.Text)
                   Assert.Contains("serial <- #88", lamp.Log())

                   ' A lamp that stays silent fails the next request after the read timeout.
                   lamp.Pause(True)
                   ' The expected message box is registered before the click that shows it, and is
                   ' answered by pressing OK.
                   App.Expect("Connection attempt error.", Sub(d) App.Press(d, "OK"))
                   App.Click(form.Button64)
                   ' The lamp is resumed at once so the shared fixture is answering again for the
                   ' later tests.
                   lamp.Pause(False)
                   Assert.False(form.SerialPort1.IsOpen)
                   Assert.Equal("", form.rx)
                   App.Close(form)
               End Sub)
    End Sub

End Class
