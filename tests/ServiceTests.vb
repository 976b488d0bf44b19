''' <summary>Service: reset, firmware upload, erase, factory defaults, backup and restore, lamp wear.</summary>
Public Class ServiceTests
    Implements IClassFixture(Of Lamp)

    ''' <summary>
    ''' Shared by this class's tests. The firmware test unpauses it in a Finally block so that later
    ''' tests still get answers.
    ''' </summary>
    Private ReadOnly lamp As Lamp

    Public Sub New(lamp As Lamp)
        Me.lamp = lamp
    End Sub

    <Fact>
    Sub Reset_and_firmware_upload()
        ' 33000 bytes take 258 blocks, so the block number passes 255.
        Dim image(32999) As Byte
        For i = 0 To 32999
            ' The byte pattern (i × 7) mod 256 depends on position, so the byte-for-byte
            ' comparison of the uploaded file also checks block order.
            image(i) = CByte((i * 7) Mod 256)
        Next
        Dim file As String = Path.Combine(lamp.Folder, "image.bin")
        IO.File.WriteAllBytes(file, image)
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.Connect(form, lamp)
                   App.Click(form.Button23)
                   ' Button23 sends the reset, and rx shows the lamp's reply.
                   Assert.Equal("Resetting...", form.rx)

                   ' The log length before the cancelled open shows that nothing went to the lamp.
                   Dim sent = lamp.Log().Length
                   App.Expect("Open", Sub(d) App.Press(d, "Cancel"))
                   App.Click(form.Button25)
                   Assert.EndsWith("Cancelled." & vbCr, form.RTB1.Text)
                   Assert.Equal(sent, lamp.Log().Length)

                   App.Expect("Open", Sub(d) App.ChooseFile(d, file))
                   App.Click(form.Button25)
                   Assert.EndsWith("Firmware updated" & vbCr, form.RTB1.Text)
                   App.Close(form)
               End Sub)
        ' The upload begins at the command "#2 2 0"; log lines before it belong to the reset check
        ' above.
        Dim upload = lamp.Log().SkipWhile(Function(l) l <> "serial <- #2 2 0").ToArray()
        ' The sequence runs as follows: "#2 2 0" is acknowledged, the #100 reset goes out and the
        ' lamp replies Resetting..., then the transfer opens with NAK, SOH and block 1.
        Assert.Equal({"serial <- #2 2 0", "serial -> OK", "serial <- #100", "serial -> Resetting...", "upload {", "upload NAK", "upload SOH", "upload block 1 ACK"}, upload.Take(8))
        ' 33000 bytes in 128-byte blocks need ceil(33000 / 128) = 258 blocks. Block numbers are
        ' logged modulo 256, so 255 is followed by 0, 1 and 2.
        Assert.Equal(Enumerable.Range(1, 258).Select(Function(n) "upload block " & (n Mod 256) & " ACK"), upload.Where(Function(l) l.StartsWith("upload block")))
        ' 258 × 128 = 33024 bytes are sent, and the session closes with "#2 2 1" acknowledged.
        Assert.Equal({"upload EOT 33024 bytes", "serial <- #2 2 1", "serial -> OK"}, upload.Skip(upload.Length - 3))
        ' The last block is filled out with 33024 − 33000 = 24 bytes of value 26.
        Assert.Equal(image.Concat(Enumerable.Repeat(CByte(26), 24)), IO.File.ReadAllBytes(lamp.FirmwareFile))
        Assert.Equal("1", lamp.Memory()("2"))

        ' A lamp that does not answer the reset gets no upload.
        Try
            Ui.Run(Sub()
                       Dim form = App.Start()
                       App.Connect(form, lamp)
                       ' The lamp is paused before the upload starts, so it gives no answer to the
                       ' reset.
                       lamp.Pause(True)
                       App.Expect("Open", Sub(d) App.ChooseFile(d, file))
                       ' There are two identical expectations because the connection error dialog
                       ' comes up twice.
                       App.Expect("Connection attempt error.", Sub(d) App.Press(d, "OK"))
                       App.Expect("Connection attempt error.", Sub(d) App.Press(d, "OK"))
                       App.Click(form.Button25)
                       Assert.EndsWith("Lamp did not reset." & vbCr, form.RTB1.Text)
                       App.Close(form)
                   End Sub)
        Finally
            ' The lamp is unpaused even when an assertion fails, because the fixture is shared.
            lamp.Pause(False)
        End Try
    End Sub

    <Fact>
    Sub Erase_memory_asks_first()
        ' Register 2000 is the highest one the erase check below covers.
        lamp.SetMemory("4=600", "2000=5")
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.Connect(form, lamp)
                   App.Expect("Confirm action", Sub(d) App.Press(d, "No"))
                   App.Click(form.Button26)
                   Assert.EndsWith("Cancelled." & vbCr, form.RTB1.Text)
                   ' Answering No leaves register 4 at 600.
                   Assert.Equal("600", lamp.Memory()("4"))

                   App.Expect("Confirm action", Sub(d) App.Press(d, "Yes"))
                   App.Click(form.Button26)
                   Assert.Equal("Resetting...", form.rx)
                   App.Close(form)
               End Sub)
        Dim memory = lamp.Memory()
        ' Range(0, 1001) without 1 covers every even register from 0 to 2000 except 2, and each
        ' must read 0 after the erase.
        Assert.All(Enumerable.Range(0, 1001).Where(Function(i) i <> 1), Sub(i) Assert.Equal("0", memory(CStr(2 * i))))
        Assert.Equal("1", memory("2"))
        ' The last command sent is #100, the same one the reset path sends.
        Assert.Equal("serial <- #100", lamp.Log().Last(Function(l) l.StartsWith("serial <-")))
    End Sub

    <Fact>
    Sub Factory_defaults_program_the_lamp()
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.Connect(form, lamp)
                   App.Click(form.Button1)
                   Assert.EndsWith(vbCr & "Done. Please restart your lamp and software.." & vbCr, form.RTB1.Text)
                   App.Close(form)
               End Sub)
        Dim memory = lamp.Memory()
        ' Each register name in the second array pairs by position with the value in the first.
        Assert.Equal({"600", "960", "18000", "50", "180", "3830", "10", "0", "100", "30", "0", "0"},
                     {"4", "6", "18", "8", "10", "12", "16", "972", "942", "920", "948", "940"}.Select(Function(r) memory(r)))
        ' There are 40 table rows of 11 registers each, 22 register numbers apart. Row b starts at
        ' 32 + 22 × b, so row 39 ends at 32 + 858 + 20 = 910.
        For block = 0 To 39
            Dim start As Integer = 32 + 22 * block
            Dim values = Enumerable.Range(0, 11).Select(Function(i) memory(CStr(start + 2 * i)))
            ' Each row holds two zeros followed by nine values of 100.
            Assert.Equal({"0", "0"}.Concat(Enumerable.Repeat("100", 9)), values)
        Next
        Assert.Contains("serial <- #87 SMT Matrix  lamp", lamp.Log())
    End Sub

    <Fact>
    Sub Backup_saves_the_memory_and_restore_writes_it_back()
        Dim file As String = Path.Combine(lamp.Folder, "backup.mbf")
        ' Values are set at the first, second and last backup positions.
        lamp.SetMemory("2=1", "4=450", "1024=77")
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.Connect(form, lamp)
                   App.Expect("Save backup file ", Sub(d) App.ChooseFile(d, file))
                   App.Click(form.Button65)
                   ' Saving a backup closes the main form, and the port name ends up in the ini
                   ' file.
                   Assert.True(form.IsDisposed)
                   Assert.Contains("Comportname=" & lamp.Port, IO.File.ReadAllText(App.IniPath))
               End Sub)
        Dim saved As String() = BackupValues(file)
        ' Value k sits at register 2 × (k + 1), so 512 values span registers 2 to 1024. The
        ' trailing comma adds a 513th, empty element.
        Assert.Equal(513, saved.Length)
        Assert.Equal({"1", "450", "0"}, saved.Take(3))
        Assert.Equal({"77", ""}, saved.Skip(511))

        ' Restore writes all 512 values, or as many as a file holds; a backup taken after it in the
        ' same session holds only the lamp's memory, and replaces the file it is saved over.
        lamp.SetMemory("4=1", "1022=5", "1024=6")
        ' Memory is changed first so the restores can be seen. Registers 4, 1022 and 1024 now
        ' differ from the backup.
        Dim again As String = Path.Combine(lamp.Folder, "again.mbf")
        Dim shortFile As String = Path.Combine(lamp.Folder, "short.mbf")
        Ui.Run(Sub()
                   ' Each pair is a file and the text written into it as RTF. again.mbf holds two
                   ' values that the later backup must overwrite, and short.mbf holds only two
                   ' values.
                   For Each pair In {({again, "9,9,"}), ({shortFile, "3,4,"})}
                       Using box As New RichTextBox With {.Text = pair(1)}
                           IO.File.WriteAllText(pair(0), box.Rtf)
                       End Using
                   Next
                   Dim form = App.Start()
                   App.Connect(form, lamp)

                   ' Cancelled, restore writes nothing and backup keeps the window open.
                   form.RTB1.Clear()
                   App.Expect("Open backup file", Sub(d) App.Press(d, "Cancel"))
                   App.Click(form.Button78)
                   ' RTB1 was just cleared, so empty text shows that the cancelled restore logged
                   ' nothing.
                   Assert.Equal("", form.RTB1.Text)
                   App.Expect("Save backup file ", Sub(d) App.Press(d, "Cancel"))
                   App.Click(form.Button65)
                   Assert.False(form.IsDisposed)
                   App.Expect("Open backup file", Sub(d) App.ChooseFile(d, shortFile))
                   App.Click(form.Button78)
                   ' The two-value file writes registers 2 and 4 only; 1022 keeps its 5.
                   Assert.Equal({"3", "4", "5"}, {lamp.Memory()("2"), lamp.Memory()("4"), lamp.Memory()("1022")})

                   App.Expect("Open backup file", Sub(d) App.ChooseFile(d, file))
                   App.Click(form.Button78)
                   Assert.Equal("Lamp configuration successfully restored!", form.RTB1.Text)
                   ' The overwrite prompt comes up because again.mbf already exists.
                   App.Expect("Save", Sub(d) App.Press(d, "OK"))
                   App.Expect("Save backup file ", Sub(d) App.ChooseFile(d, again))
                   App.Click(form.Button65)
               End Sub)
        ' The full restore brought back 450, 0 and 77 from the first backup.
        Assert.Equal({"450", "0", "77"}, {lamp.Memory()("4"), lamp.Memory()("1022"), lamp.Memory()("1024")})
        ' Equal lists show that the new backup replaced again.mbf's two values with all 512.
        Assert.Equal(saved, BackupValues(again))
    End Sub

    ' The values a backup file holds, as Restore reads them.
    Private Shared Function BackupValues(file As String) As String()
        Dim values As String() = Nothing
        Ui.Run(Sub()
                   ' The RichTextBox is created inside Ui.Run like every control in these tests;
                   ' values is captured from the lambda and returned after it.
                   Using box As New RichTextBox With {.Rtf = IO.File.ReadAllText(file)}
                       ' Only trailing whitespace is trimmed, so the trailing comma still leaves
                       ' one empty last element.
                       values = box.Text.TrimEnd().Split(","c)
                   End Using
               End Sub)
        Return values
    End Function

    <Fact>
    Sub Lamp_wear_dates_are_written_and_read()
        ' Registers 1100 and 1102 are set before the form starts; the expected bar values below
        ' depend on them.
        lamp.SetMemory("1100=480", "1102=1200")
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.Connect(form, lamp)
                   Dim pickers = {form.DateTimePicker12, form.DateTimePicker13, form.DateTimePicker14, form.DateTimePicker15}
                   Dim boxes = {form.CheckBox21, form.CheckBox22, form.CheckBox23, form.CheckBox24}
                   Dim bars = {form.ProgressBar1, form.ProgressBar2, form.ProgressBar3, form.ProgressBar4}
                   App.ShowPage(form.Button69)
                   For i = 0 To 3
                       ' Each picker stays disabled until its box is ticked.
                       Assert.False(pickers(i).Enabled)
                       boxes(i).Checked = True
                       Assert.True(pickers(i).Enabled)
                   Next
                   ' A date after today shows an empty bar.
                   Dim dates = {Today.AddDays(-10), Today.AddDays(-300), Today.AddDays(5), New Date(2013, 1, 1)}
                   For i = 0 To 3
                       pickers(i).Value = dates(i)
                   Next
                   ' Button69 writes the four dates.
                   App.Click(form.Button69)
                   Dim memory = lamp.Memory()
                   ' A date is stored as the days since the code's fixed start date plus one, so
                   ' the start date itself is stored as 1. The four dates go to registers 2200 to
                   ' 2206.
                   Assert.Equal(dates.Select(Function(d) CStr((d - New Date(2013, 1, 1)).Days + 1)), {"2200", "2202", "2204", "2206"}.Select(Function(r) memory(r)))
                   ' The date five days ahead gives an empty bar; the others give 120 and 2700.
                   Assert.Equal({120, 2700, 0, 2700}, bars.Select(Function(b) b.Value))

                   boxes(0).Checked = False
                   Assert.False(pickers(0).Enabled)
                   ' New values are set for the read-back: 20 days ago in the same day count at
                   ' 2200, 1 at 2206 and 840 at 1102.
                   lamp.SetMemory("2200=" & ((Today.AddDays(-20) - New Date(2013, 1, 1)).Days + 1), "2206=1", "1102=840")
                   ' Button51 reads the dates back into the pickers.
                   App.Click(form.Button51)
                   Assert.Equal(Today.AddDays(-20), pickers(0).Value.Date)
                   Assert.Equal(New Date(2013, 1, 1), pickers(3).Value.Date)
                   ' With its date unchanged, the second bar falls from 2700 to 1800 after 1102
                   ' changed from 1200 to 840.
                   Assert.Equal({120, 1800, 0, 2700}, bars.Select(Function(b) b.Value))
                   App.Close(form)
               End Sub)
    End Sub

    <Fact>
    Sub Firmware_form_shows_the_lamp_version()
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.Connect(form, lamp)
                   ' Both buttons open the same firmware form, which is closed after each check.
                   For Each button In {form.Button21, form.Button22}
                       App.Click(button)
                       Dim firmware = DrasaRex.My.MyProject.Forms.firmware
                       Assert.True(firmware.Visible)
                       Assert.Equal("Lamp firmware version: 12", firmware.Label2.Text)
                       firmware.Close()
                   Next
                   App.Close(form)
               End Sub)
    End Sub

End Class
