''' <summary>The PAR table, its chart, the spectrum and live override.</summary>
Public Class TableTests
    Implements IClassFixture(Of Lamp)

    Private ReadOnly lamp As Lamp
    ''' <summary>
    ''' A row is made of fixed-width fields separated by three spaces: a two-digit number, the start
    ''' and end times, then nine three-digit values.
    ''' </summary>
    Private Const Row5 As String = "05   06:30   07:45   010   020   030   040   050   060   070   080   090"

    Public Sub New(lamp As Lamp)
        Me.lamp = lamp
        ' Each test starts with 948 at 0; the read-and-send test sets it to 1 and clears it again.
        lamp.SetMemory("948=0")
    End Sub

    Private Shared Function Boxes(form As DrasaRex.Form1) As NumericUpDown()
        ' These are the nine value editors in table column order, so index 8 is the last value
        ' column.
        Return {"NumericUpDown4", "NumericUpDown14", "NumericUpDown6", "NumericUpDown9", "NumericUpDown8", "NumericUpDown10", "NumericUpDown11", "NumericUpDown12", "NumericUpDown13"}.
            Select(Function(name) App.Find(Of NumericUpDown)(form, name)).ToArray()
    End Function

    Private Shared Function Rows(form As DrasaRex.Form1) As String()
        ' This snapshot of the rows is compared before and after actions that must change nothing.
        Return form.ListBox1.Items.Cast(Of String)().ToArray()
    End Function

    <Fact>
    Sub Selecting_a_row_fills_the_editors_and_update_rebuilds_it()
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.ShowPage(form.ListBox1)
                   form.ListBox1.Items(4) = Row5
                   form.ListBox1.SelectedIndex = 4
                   Assert.Equal({"06:30", "07:45"}, {form.DateTimePicker6.Text, form.DateTimePicker7.Text})
                   Assert.Equal({10D, 20D, 30D, 40D, 50D, 60D, 70D, 80D, 90D}, Boxes(form).Select(Function(b) b.Value))
                   ' Each slider shows its editor's value times 2.5, so 10 becomes 25 and 90
                   ' becomes 225.
                   Assert.Equal({25, 50, 75, 100, 125, 150, 175, 200, 225}, {form.VTrackBar19, form.VTrackBar21, form.VTrackBar14, form.VTrackBar13, form.VTrackBar11, form.VTrackBar17, form.VTrackBar12, form.VTrackBar18, form.VTrackBar16}.Select(Function(t) t.Value))
                   ' The labels show the second to fourth values in reverse order (40, 30, 20),
                   ' then the fifth to ninth in order.
                   Assert.Equal({"40", "30", "20", "50", "60", "70", "80", "90"}, {form.Label68, form.Label69, form.Label70, form.Label71, form.Label72, form.Label73, form.Label74, form.Label75}.Select(Function(l) l.Text))

                   form.DateTimePicker6.Text = "08:00"
                   Boxes(form)(8).Value = 7
                   App.Click(form.Button3)
                   ' Button3 rebuilds the selected row from the editors and pads each value to
                   ' three digits, so 7 becomes 007.
                   Assert.Equal("05   08:00   07:45   010   020   030   040   050   060   070   080   007", form.ListBox1.Items(4))

                   form.ListBox1.SelectedIndex = -1
                   Dim before = Rows(form)
                   ' Without a selection, Button3 shows the Select item! message and the rows stay
                   ' as they were.
                   App.Expect("Select item!", Sub(d) App.Press(d, "OK"))
                   App.Click(form.Button3)
                   Assert.Equal(before, Rows(form))
                   App.Close(form)
               End Sub)
    End Sub

    <Fact>
    Sub Insert_delete_and_add_after_move_the_rows()
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.ShowPage(form.ListBox1)
                   For i = 0 To 39
                       ' Row i gets number i + 1 and first value i, so the first value marks where
                       ' each row started.
                       form.ListBox1.Items(i) = Format(i + 1, "00") & "   00:00   00:00   " & Format(i, "000") & "   100   100   100   100   100   100   100   100"
                   Next
                   ' Characters 22 to 24 hold the first value: 2 + 3 + 5 + 3 + 5 + 3 = 21
                   ' characters come before it.
                   Dim level = Function(row As Integer) Mid(CStr(form.ListBox1.Items(row)), 22, 3)

                   ' Insert moves the selected row and those after it one place down and writes the
                   ' edited row in its place.
                   form.ListBox1.SelectedIndex = 4
                   Dim edited = level(4)
                   App.Click(form.Button67)
                   ' Old rows 4 to 38 now sit at 5 to 39, so the row with first value 39 falls off
                   ' the end.
                   Assert.Equal({"003", edited, "004", "005", "038"}, {level(3), level(4), level(5), level(6), level(39)})
                   ' Row numbers are rewritten to match the new positions.
                   Assert.Equal({"05", "06", "07", "40"}, {4, 5, 6, 39}.Select(Function(r) Left(CStr(form.ListBox1.Items(r)), 2)))

                   ' Delete moves the rows after the selection up over it; the last row is refilled.
                   form.ListBox1.SelectedIndex = 6
                   App.Click(form.Button68)
                   ' Row 6 held value 5 after the insert. After the delete, rows 6 and 7 hold 6
                   ' and 7, and row 39 holds 005.
                   Assert.Equal({"004", "006", "007", "005"}, {level(5), level(6), level(7), level(39)})
                   Assert.Equal({"07", "08", "40"}, {6, 7, 39}.Select(Function(r) Left(CStr(form.ListBox1.Items(r)), 2)))

                   ' Add after writes a row one minute after the selected row's end over the next one;
                   ' the minute carries into the hour, and past midnight.
                   For Each times In {({"10:59", "11:00"}), ({"23:59", "00:00"})}
                       ' Row 10's end time is set for each case before the add.
                       form.ListBox1.Items(9) = "10   06:00   " & times(0) & "   050   100   100   100   100   100   100   100   100"
                       form.ListBox1.SelectedIndex = 9
                       App.Click(form.Button66)
                       ' Row 11 gets the end time plus one minute as both start and end, along
                       ' with the selected row's values. 10:59 gives 11:00 and 23:59 gives 00:00.
                       Assert.Equal("11   " & times(1) & "   " & times(1) & "   050   100   100   100   100   100   100   100   100", form.ListBox1.Items(10))
                   Next

                   form.ListBox1.SelectedIndex = -1
                   Dim before = Rows(form)
                   ' With no selection, each of the three buttons shows Select item! and changes
                   ' no row.
                   For Each button In {form.Button67, form.Button68, form.Button66}
                       App.Expect("Select item!", Sub(d) App.Press(d, "OK"))
                       App.Click(button)
                   Next
                   Assert.Equal(before, Rows(form))

                   ' Button8 resets the table to the same 40 default rows that Load builds.
                   App.Click(form.Button8)
                   Assert.Equal(40, form.ListBox1.Items.Count)
                   Assert.Equal("01   00:00   00:00   100   100   100   100   100   100   100   100   100", form.ListBox1.Items(0))
                   Assert.StartsWith("40   00:00   00:00   100", CStr(form.ListBox1.Items(39)))

                   ' After a reset, Insert still has the last row to move into.
                   form.ListBox1.SelectedIndex = 2
                   App.Click(form.Button67)
                   Assert.Equal("40", Left(CStr(form.ListBox1.Items(39)), 2))
                   App.Close(form)
               End Sub)
    End Sub

    <Fact>
    Sub Read_and_send_table_go_through_the_lamp_memory()
        lamp.SetMemory("76=390", "78=1200", "80=10", "82=20", "84=30", "86=40", "88=50", "90=60", "92=70", "94=80", "96=90")
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.Connect(form, lamp)
                   App.Click(form.Button6)
                   ' Registers 76 to 96 belong to row 2, since 32 + 22 × 2 = 76. The minute values
                   ' 390 and 1200 read as 06:30 and 20:00.
                   Assert.Equal("03   06:30   20:00   010   020   030   040   050   060   070   080   090", form.ListBox1.Items(2))
                   Assert.EndsWith("PAR table loaded.." & vbCr, form.RTB1.Text)

                   form.ListBox1.Items(0) = "01   01:05   02:10   001   002   003   004   005   006   007   008   009"
                   form.ListBox1.Items(38) = "39   23:00   23:59   100   099   098   097   096   095   094   093   092"
                   lamp.SetMemory("948=1")
                   App.Click(form.Button7)
                   Dim memory = lamp.Memory()
                   ' Row 0 goes to registers 32 to 52: 01:05 as 65 minutes, 02:10 as 130, then its
                   ' nine values.
                   Assert.Equal({"65", "130", "1", "2", "3", "4", "5", "6", "7", "8", "9"}, Enumerable.Range(0, 11).Select(Function(i) memory(CStr(32 + 2 * i))))
                   ' Row 2 keeps what was read, so the send writes the whole table back and not
                   ' just the edited rows.
                   Assert.Equal({"390", "1200", "10", "90"}, {memory("76"), memory("78"), memory("80"), memory("96")})
                   ' Row 38 starts at 32 + 22 × 38 = 868; 23:00 is 1380 minutes and 23:59 is 1439.
                   Assert.Equal({"1380", "1439", "100", "92"}, {memory("868"), memory("870"), memory("872"), memory("888")})
                   ' Sending the table clears 948.
                   Assert.Equal("0", memory("948"))

                   ' With a program mounted the table is not read.
                   lamp.SetMemory("948=1", "32=0")
                   App.Click(form.Button6)
                   ' RTB1 holds only this message and row 0 keeps its edited text, so nothing was
                   ' read.
                   Assert.Equal("Bali PAR Program mounted. Reading PAR table from lamp disabled." & vbCr, form.RTB1.Text)
                   Assert.StartsWith("01   01:05", CStr(form.ListBox1.Items(0)))
                   lamp.SetMemory("948=0")
                   App.Close(form)
               End Sub)
    End Sub

    <Fact>
    Sub Draw_table_spectrum_and_table_to_scenario()
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.ShowPage(form.ListBox1)
                   form.ListBox1.Items(0) = "01   00:00   05:00   011   100   100   100   100   100   100   100   100"
                   form.ListBox1.Items(1) = "02   05:00   06:30   010   020   030   040   050   060   070   080   090"
                   form.ListBox1.Items(2) = "03   06:30   12:00   015   025   035   045   055   065   075   085   095"
                   form.CheckBox11.Checked = False
                   App.Click(form.Button62)
                   Dim series = form.Chart2.Series
                   ' Rows 1 and 2 each give one point at their end time in minutes (390 and 720)
                   ' with their first value; row 0 adds no point.
                   Assert.Equal({"390,10", "720,15"}, series("white").Points.Select(Function(p) p.XValue & "," & p.YValues(0)))
                   ' Red takes each row's ninth value and green its eighth; yellow gets no points.
                   Assert.Equal({90.0, 95.0}, series("red").Points.Select(Function(p) p.YValues(0)))
                   Assert.Equal({80.0, 85.0}, series("green").Points.Select(Function(p) p.YValues(0)))
                   Assert.Equal(0, series("yellow").Points.Count)

                   Dim boxes = TableTests.Boxes(form)
                   For Each box In boxes
                       box.Value = 0
                   Next
                   ' Only the third editor is non-zero.
                   boxes(2).Value = 100
                   App.Click(form.Button61)
                   Dim spectrum = form.Chart4.Series("spektrum").Points
                   ' The 28 points run from 390 to 660, 10 apart.
                   Assert.Equal(28, spectrum.Count)
                   Assert.Equal({390.0, 660.0}, {spectrum(0).XValue, spectrum(27).XValue})
                   ' Points 4 to 8, at 430 to 470, show a peak of 100 with 5 and 2 on each side.
                   Assert.Equal({2.0, 5.0, 100.0, 5.0, 2.0}, spectrum.Skip(4).Take(5).Select(Function(p) p.YValues(0)))
                   Assert.Equal(110.0, form.Chart4.ChartAreas("ChartArea1").AxisY.Maximum)

                   App.Click(form.Button28)
                   ' Button28 writes 10 fields for each of the 40 rows, and the trailing comma
                   ' adds a 401st, empty element.
                   Dim values = form.RichTextBox1.Text.Split(","c)
                   Assert.Equal(401, values.Length)
                   Assert.Equal("", values(400))
                   ' Row 1 fills fields 10 to 19: start 300 and end 390 in minutes, then the first
                   ' seven values and the ninth. The eighth value, 80, is not among them.
                   Assert.Equal({"300", "390", "10", "20", "30", "40", "50", "60", "70", "90"}, values.Skip(10).Take(10))
                   ' Row 39 starts at field 390 with times 0 and 0, followed by 100.
                   Assert.Equal({"0", "0", "100"}, values.Skip(390).Take(3))
                   App.Close(form)
               End Sub)
    End Sub

    <Fact>
    Sub Live_override_sliders_write_their_registers()
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.Connect(form, lamp)
                   App.ShowPage(form.CheckBox3)
                   ' Sliders and registers line up by index, in the same order as the editors from
                   ' Boxes.
                   Dim sliders = {form.VTrackBar19, form.VTrackBar21, form.VTrackBar14, form.VTrackBar13, form.VTrackBar11, form.VTrackBar17, form.VTrackBar12, form.VTrackBar18, form.VTrackBar16}
                   Dim registers = {"950", "966", "952", "956", "954", "958", "960", "964", "962"}
                   For i = 0 To 8
                       sliders(i).Value = 50 + 10 * i
                   Next
                   Dim memory = lamp.Memory()
                   ' Each slider writes its value unchanged to its register.
                   Assert.Equal(Enumerable.Range(0, 9).Select(Function(i) CStr(50 + 10 * i)), registers.Select(Function(r) memory(r)))
                   ' The editors show 0.4 times the slider value, so 50 gives 20 and 130 gives 52.
                   Assert.Equal({20D, 24D, 28D, 32D, 36D, 40D, 44D, 48D, 52D}, Boxes(form).Select(Function(b) b.Value))

                   ' The override box and its off button leave the override as the box shows it.
                   form.CheckBox3.Checked = True
                   ' Ticking CheckBox3 writes 1 to register 970 and unticking it writes 0.
                   Assert.Equal("1", lamp.Memory()("970"))
                   form.CheckBox3.Checked = False
                   Assert.Equal("0", lamp.Memory()("970"))
                   form.CheckBox3.Checked = True
                   ' Button99 unticks the box, and 970 ends at 0.
                   App.Click(form.Button99)
                   Assert.False(form.CheckBox3.Checked)
                   Assert.Equal("0", lamp.Memory()("970"))
                   App.Close(form)
               End Sub)
    End Sub

End Class
