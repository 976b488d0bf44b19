''' <summary>The PAR scenario page: scenarios, programs and presets.</summary>
Public Class ScenarioTests
    Implements IClassFixture(Of Lamp)

    ''' <summary>
    ''' One Lamp fixture instance is shared by every test in this class, so register values one test
    ''' leaves behind are still there for the next.
    ''' </summary>
    Private ReadOnly lamp As Lamp

    Public Sub New(lamp As Lamp)
        Me.lamp = lamp
        ' Each test starts with register 948 at 0, which the tests here treat as no program
        ' mounted; with it at 1, Button55 reads nothing.
        lamp.SetMemory("948=0")
    End Sub

    ' Reads with the button, saves in the dialog (replacing the file if it is there), and gives
    ' the values the box holds.
    Private Function ReadAndSave(form As DrasaRex.Form1, button As Button, file As String) As String()
        ' The overwrite prompt is expected only when the file is already there. The second and
        ' third calls in the first test reuse a.pss, so they must answer it with OK before the
        ' save dialog's file is chosen.
        If IO.File.Exists(file) Then App.Expect("Save", Sub(d) App.Press(d, "OK"))
        ' Both dialog answers are set up before the click that raises them.
        App.Expect("Save PAR scenario ", Sub(d) App.ChooseFile(d, file))
        App.Click(button)
        ' Loading the saved RTF into a fresh box and comparing its text with RichTextBox1 checks
        ' that the file holds exactly what was read. TrimEnd drops trailing whitespace from the
        ' reloaded text.
        Using box As New RichTextBox With {.Rtf = IO.File.ReadAllText(file)}
            Assert.Equal(form.RichTextBox1.Text, box.Text.TrimEnd())
        End Using
        ' Every read ends with a comma, so the split yields one empty last element: 402 elements
        ' means 401 values.
        Return form.RichTextBox1.Text.Split(","c)
    End Function

    <Fact>
    Sub Read_scenario_and_save_it_as_rtf()
        ' Value k of a read comes from register 32 + 2 × k. So 832 is value 400 for Button46, 352
        ' is value 160 for Button19 and 890 is value 429 for Button55. Register 34 is value 1, and
        ' the unset 36 reads as 0.
        lamp.SetMemory("32=5", "34=6", "352=7", "832=8", "890=9")
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.Connect(form, lamp)
                   Dim values = ReadAndSave(form, form.Button46, Path.Combine(lamp.Folder, "a.pss"))
                   Assert.Equal(402, values.Length)
                   Assert.Equal({"5", "6", "0"}, values.Take(3))
                   Assert.Equal({"8", ""}, values.Skip(400))
                   values = ReadAndSave(form, form.Button19, Path.Combine(lamp.Folder, "a.pss"))
                   Assert.Equal(162, values.Length)
                   Assert.Equal({"7", ""}, values.Skip(160))
                   values = ReadAndSave(form, form.Button55, Path.Combine(lamp.Folder, "a.pss"))
                   Assert.Equal(431, values.Length)
                   Assert.Equal({"9", ""}, values.Skip(429))
                   ' A read with Button55 leaves VCheckBox7 unticked; the open test below shows
                   ' that loading a file ticks it.
                   Assert.False(form.VCheckBox7.Checked)

                   ' With a program mounted Button55 reads nothing; a cancelled dialog saves nothing
                   ' and exports nothing.
                   lamp.SetMemory("948=1")
                   ' Pre-filled text lets the test see that Button55 leaves the box untouched
                   ' while 948 is 1.
                   form.RichTextBox1.Text = "1,"
                   App.Click(form.Button55)
                   Assert.Equal("1,", form.RichTextBox1.Text)
                   lamp.SetMemory("948=0")
                   form.RTB1.Clear()
                   App.Expect("Save PAR scenario ", Sub(d) App.Press(d, "Cancel"))
                   App.Click(form.Button55)
                   ' Only a.pss from the saves above exists, so a count of one shows that the
                   ' cancelled dialog wrote no file.
                   Assert.Equal(1, Directory.GetFiles(lamp.Folder, "*.pss").Length)
                   Assert.DoesNotContain("exported", form.RTB1.Text)
                   App.Close(form)
               End Sub)
    End Sub

    <Fact>
    Sub Open_and_send_a_scenario_file()
        Dim file As String = Path.Combine(lamp.Folder, "send.pss")
        Ui.Run(Sub()
                   ' The file is written as RTF through a RichTextBox, the same form the save path
                   ' produces.
                   Using box As New RichTextBox With {.Text = "7,,8,9,"}
                       IO.File.WriteAllText(file, box.Rtf)
                   End Using
                   Dim form = App.Start()
                   App.Connect(form, lamp)
                   ' The three arrays line up by index: the open button, the box it ticks and the
                   ' send button for the same set. VCheckBox3 serves both the second and the third
                   ' set.
                   Dim sends = {form.Button53, form.Button27, form.Button44}
                   Dim ticks = {form.VCheckBox7, form.VCheckBox3, form.VCheckBox3}
                   Dim opens = {form.Button54, form.Button20, form.Button45}
                   For i = 0 To 2
                       ticks(i).Checked = False
                       App.Expect("Open PAR scenario file", Sub(d) App.ChooseFile(d, file))
                       App.Click(opens(i))
                       Assert.StartsWith("7,,8,9,", form.RichTextBox1.Text)
                       Assert.True(ticks(i).Checked)
                       ' Zeroing the target registers and setting 948 to 1 lets each send show
                       ' what it writes and whether it clears 948.
                       lamp.SetMemory("32=0", "34=0", "36=0", "948=1")
                       App.Click(sends(i))
                       Dim memory = lamp.Memory()
                       ' The empty field is skipped, so 7, 8 and 9 land in the consecutive
                       ' registers 32, 34 and 36.
                       Assert.Equal({"7", "8", "9"}, {memory("32"), memory("34"), memory("36")})
                       ' Only the first set's send, Button53, resets 948 to 0; the other two leave
                       ' the 1 set just before.
                       Assert.Equal(If(i = 0, "0", "1"), memory("948"))
                       If i = 0 Then
                           Assert.False(form.VCheckBox7.Checked)
                           Assert.Equal("PAR scenario sended succesfull!", form.RTB1.Text)
                       End If
                   Next

                   ' An empty box sends no value; Button53 still writes 948.
                   form.RichTextBox1.Text = ""
                   App.Click(form.Button53)
                   App.Click(form.Button27)
                   App.Click(form.Button44)
                   ' Register 32 still holds 7 from the last loop pass, so none of the three sends
                   ' wrote a value.
                   Assert.Equal({"7", "0"}, {lamp.Memory()("32"), lamp.Memory()("948")})

                   ' The third set takes more than 256 values.
                   form.RichTextBox1.Text = String.Join(",", Enumerable.Range(1, 257)) & ","
                   App.Click(form.Button44)
                   ' Value n goes to register 32 + 2 × (n − 1), so 256 lands at 542 and 257 at
                   ' 544.
                   Assert.Equal({"1", "256", "257"}, {lamp.Memory()("32"), lamp.Memory()("542"), lamp.Memory()("544")})
                   ' Put back to 0 so later tests in this class share an unmounted lamp.
                   lamp.SetMemory("948=0")

                   ' A cancelled dialog loads nothing and marks nothing loaded.
                   form.VCheckBox7.Checked = False
                   form.RTB1.Clear()
                   App.Expect("Open PAR scenario file", Sub(d) App.Press(d, "Cancel"))
                   App.Click(form.Button54)
                   Assert.False(form.VCheckBox7.Checked)
                   ' RTB1 was cleared first, so empty text shows that the cancelled open logged
                   ' nothing.
                   Assert.Equal("", form.RTB1.Text)
                   App.Close(form)
               End Sub)
    End Sub

    <Fact>
    Sub Mount_and_unmount_a_program()
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.Connect(form, lamp)
                   ' The empty field between 12 and 13 is skipped, as the check of registers 32 to
                   ' 36 shows.
                   form.RichTextBox2.Text = "11,12,,13,"
                   App.Click(form.Button24)
                   Dim memory = lamp.Memory()
                   ' Mounting with Button24 writes fixed settings: 480 to register 4, 1224 to 6, 0
                   ' to 18, 1 to 948 and 0 to 940.
                   Assert.Equal({"480", "1224", "0", "1", "0"}, {memory("4"), memory("6"), memory("18"), memory("948"), memory("940")})
                   Assert.Equal({"11", "12", "13"}, {memory("32"), memory("34"), memory("36")})
                   Assert.True(form.CheckBox5.Checked)
                   Assert.True(form.VCheckBox7.Checked)
                   Assert.Equal("BALI Program properly mounted!", form.RTB1.Text)

                   ' The picker is disabled beforehand so the test can see the unmount enable it
                   ' again.
                   form.DateTimePicker1.Enabled = False
                   form.RichTextBox3.Text = "21,22,"
                   App.Click(form.Button34)
                   memory = lamp.Memory()
                   ' Unmounting with Button34 writes the values from RichTextBox3, clears 948, and
                   ' sets registers 4, 6 and 18 to 600, 1080 and 3600.
                   Assert.Equal({"21", "22", "0", "600", "1080", "3600"}, {memory("32"), memory("34"), memory("948"), memory("4"), memory("6"), memory("18")})
                   Assert.False(form.CheckBox5.Checked)
                   Assert.True(form.DateTimePicker1.Enabled)
                   Assert.True(App.Find(Of NumericUpDown)(form, "NumericUpDown5").Enabled)
                   Assert.Equal("BALI Program Properly unmounted!", form.RTB1.Text)

                   ' With an empty box, mount and unmount write their settings and no value.
                   form.RichTextBox2.Text = ""
                   App.Click(form.Button24)
                   ' Register 32 still holds 21 from the unmount above, so the empty box wrote no
                   ' value while 6 and 948 still got their mount settings.
                   Assert.Equal({"1224", "1", "21"}, {lamp.Memory()("6"), lamp.Memory()("948"), lamp.Memory()("32")})
                   Assert.Equal("BALI Program properly mounted!", form.RTB1.Text)
                   form.RichTextBox3.Text = ""
                   App.Click(form.Button34)
                   Assert.Equal({"1080", "0", "21"}, {lamp.Memory()("6"), lamp.Memory()("948"), lamp.Memory()("32")})
                   App.Close(form)
               End Sub)
    End Sub

    <Fact>
    Sub Send_preset_and_set_mode_from_the_list()
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.Connect(form, lamp)
                   ' The log length is taken before the click. With nothing selected in ListBox2,
                   ' Button32 sends nothing, so the log does not grow.
                   Dim written = lamp.Log().Length
                   App.Click(form.Button32)
                   Assert.Equal(written, lamp.Log().Length)

                   form.ListBox2.SelectedIndex = 2
                   App.Click(form.Button32)
                   Dim memory = lamp.Memory()
                   ' The Select maps each register name in the second array to its value, so the
                   ' expected values pair with the registers by position for preset entry 2.
                   Assert.Equal({"50", "2", "100", "100", "100", "100", "80", "100", "40", "90", "30", "1", "600", "1080", "7200"},
                                {"942", "944", "906", "908", "904", "902", "910", "912", "914", "916", "918", "940", "4", "6", "18"}.Select(Function(r) memory(r)))
                   Assert.True(form.VCheckBox8.Checked)
                   ' Label88 shows the index of the preset that was sent.
                   Assert.Equal("2", form.Label88.Text)

                   form.ListBox2.SelectedIndex = 7
                   App.Click(form.Button32)
                   Assert.Equal({"40", "3", "70"}, {lamp.Memory()("942"), lamp.Memory()("944"), lamp.Memory()("912")})
                   ' Button9 writes the list's selected index, 7, to register 930.
                   App.Click(form.Button9)
                   Assert.Equal("7", lamp.Memory()("930"))
                   App.Close(form)
               End Sub)
    End Sub

End Class
