' Handlers for a form that edits a fixed-width lamp schedule held in ListBox1, plots it, draws
' four time windows and backs up or restores lamp memory over the write helper. Each schedule row
' is text laid out by position: a 2-digit row number, a start and an end time as HH:MM, then nine
' 3-digit channel values, each field separated by three spaces. The chart, insert, delete and
' add-row handlers all read or build that layout, so their Mid positions must stay in step with
' one another. The backup sends "#1" reads for even addresses 2 to 1024 and collects rx into
' RichTextBox5 as comma-separated text. The restore sends the values back with "#2" writes to the
' same addresses. The lc field is set to 1 while rows are rewritten and set back to 0 afterwards,
' around calls to read_item.
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.IO
Imports System.Linq
Imports System.Windows.Forms
Imports System.Text
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Redraws Chart2 from ListBox1 on a 0 to 1440 minute X axis. Each row adds one point per
    ''' channel whose checkbox is ticked: X is the row's end time in minutes and Y is that channel's
    ''' value.
    ''' </summary>
    Private Sub Button62_Click(sender As Object, e As EventArgs) Handles Button62.Click
        ' All nine series are emptied first, so repeated clicks replace the plot instead of adding
        ' to it.
        Chart2.Series("white").Points.Clear()
        Chart2.Series("blue1").Points.Clear()
        Chart2.Series("blue2").Points.Clear()
        Chart2.Series("blue3").Points.Clear()
        Chart2.Series("uv").Points.Clear()
        Chart2.Series("orange").Points.Clear()
        Chart2.Series("green").Points.Clear()
        Chart2.Series("red").Points.Clear()
        Chart2.Series("yellow").Points.Clear()
        Chart2.ChartAreas("ChartArea1").AxisX.Minimum = 0
        Chart2.ChartAreas("ChartArea1").AxisX.Maximum = 1440
        Chart2.ChartAreas("ChartArea1").AxisY.Minimum = 0
        Chart2.ChartAreas("ChartArea1").AxisY.Maximum = 100
        Chart2.ChartAreas("ChartArea1").AxisY.Interval = 20
        Chart2.ChartAreas("ChartArea1").AxisY.IntervalOffset = 20
        Chart2.ChartAreas("ChartArea1").AxisY.Title = "power [%]"
        Chart2.ChartAreas("ChartArea1").AxisX.MinorGrid.Enabled = True
        Chart2.ChartAreas("ChartArea1").AxisX.MajorGrid.Enabled = True
        Chart2.ChartAreas("ChartArea1").AxisX.MinorGrid.Interval = 180
        ' The major grid interval equals the whole axis width, so only the edges get major lines
        ' and minor lines fall every 180 minutes.
        Chart2.ChartAreas("ChartArea1").AxisX.MajorGrid.Interval = 1440

        Dim white, blue1, blue2, blue3, uv, orange, green, red, yellow As Integer
        Dim batch As String
        Dim time2 As Byte = 0
        Dim x As Byte = 0
        ' Rows at indexes 0 to 38 are read, so ListBox1 must hold at least 39 items.
        For x = 0 To 38
            batch = ListBox1.Items(x)
            ' Characters 6 to 10 are the start time. Setting the picker's Text parses it, and s1
            ' becomes minutes since midnight; for example "07:30" gives 60 * 7 + 30 = 450.
            DateTimePicker6.Text = Mid(batch, 6, 5)
            Dim s1 As Integer = 60 * DateTimePicker6.Value.Hour + DateTimePicker6.Value.Minute
            If s1 = 0 Then
                time2 = 38
            End If
            ' Characters 14 to 18 are the end time, converted the same way into s2, which becomes
            ' the X value of every point added for this row.
            DateTimePicker7.Text = Mid(batch, 14, 5)
            Dim s2 As Integer = 60 * DateTimePicker7.Value.Hour + DateTimePicker7.Value.Minute
            If s2 = 1439 Then
                time2 = 38
            End If
            ' Row 0 is never plotted, and neither is a row whose end time is 00:00, because s2
            ' must be above 0.
            If x > 0 And time2 < 40 And s2 > 0 Then
                If CheckBox10.Checked = True Then
                    ' Characters 22 to 24 hold the first channel value. Each channel goes through
                    ' its NumericUpDown, so a value outside that control's Minimum to Maximum
                    ' range raises ArgumentOutOfRangeException. Each later channel starts 6
                    ' characters further on, ending with characters 70 to 72.
                    NumericUpDown4.Value = Val(Mid(batch, 22, 3))
                    white = CInt(NumericUpDown4.Value)
                    Chart2.Series("white").Points.AddXY(s2, white)
                End If
                If CheckBox11.Checked = True Then
                    NumericUpDown14.Value = Val(Mid(batch, 28, 3))
                    yellow = CInt(NumericUpDown14.Value)
                    Chart2.Series("yellow").Points.AddXY(s2, yellow)
                End If
                If CheckBox13.Checked = True Then
                    NumericUpDown6.Value = Val(Mid(batch, 34, 3))
                    blue1 = CInt(NumericUpDown6.Value)
                    Chart2.Series("blue1").Points.AddXY(s2, blue1)
                End If
                If CheckBox14.Checked = True Then
                    NumericUpDown9.Value = Val(Mid(batch, 40, 3))
                    blue2 = CInt(NumericUpDown9.Value)
                    Chart2.Series("blue2").Points.AddXY(s2, blue2)
                End If
                If CheckBox15.Checked = True Then
                    NumericUpDown8.Value = Val(Mid(batch, 46, 3))
                    blue3 = CInt(NumericUpDown8.Value)
                    Chart2.Series("blue3").Points.AddXY(s2, blue3)
                End If
                If CheckBox12.Checked = True Then
                    NumericUpDown10.Value = Val(Mid(batch, 52, 3))
                    uv = CInt(NumericUpDown10.Value)
                    Chart2.Series("uv").Points.AddXY(s2, uv)
                End If
                If CheckBox17.Checked = True Then
                    NumericUpDown11.Value = Val(Mid(batch, 58, 3))
                    orange = CInt(NumericUpDown11.Value)
                    Chart2.Series("orange").Points.AddXY(s2, orange)
                End If
                If CheckBox16.Checked = True Then
                    NumericUpDown12.Value = Val(Mid(batch, 64, 3))
                    green = CInt(NumericUpDown12.Value)
                    Chart2.Series("green").Points.AddXY(s2, green)
                End If
                If CheckBox18.Checked = True Then
                    NumericUpDown13.Value = Val(Mid(batch, 70, 3))
                    red = CInt(NumericUpDown13.Value)
                    Chart2.Series("red").Points.AddXY(s2, red)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds four rectangular windows on Chart1 from the four picker pairs, but only while
    ''' CheckBox9 is ticked. DateTimePicker9's handler repeats these steps, so a change to either
    ''' end of the first window redraws all four.
    ''' </summary>
    Private Sub DateTimePicker8_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker8.ValueChanged
        If CheckBox9.Checked = True Then
            clear_windows()
            ' Each value is read from the shared int_time straight after its own convert_time_int
            ' call, so each read has to stay directly after its call.
            convert_time_int(DateTimePicker8.Text)
            Dim ts1 As Integer = int_time
            convert_time_int(DateTimePicker9.Text)

            Dim ts2 As Integer = int_time
            convert_time_int(DateTimePicker20.Text)

            Dim ts1_2 As Integer = int_time
            convert_time_int(DateTimePicker19.Text)

            Dim ts2_2 As Integer = int_time
            convert_time_int(DateTimePicker22.Text)

            Dim ts1_3 As Integer = int_time
            convert_time_int(DateTimePicker21.Text)

            Dim ts2_3 As Integer = int_time
            convert_time_int(DateTimePicker24.Text)

            Dim ts1_4 As Integer = int_time
            convert_time_int(DateTimePicker23.Text)

            Dim ts2_4 As Integer = int_time

            ' Label45 shows the first window's end value.
            Label45.Text = ts2

            ' Each series gets the points (0,0), (start,0), (start,100), (end,100), (end,0),
            ' (1440,0) in that order. For example, start 480 and end 1020 give a line at 0 up to
            ' 480, a vertical rise to 100, a flat top to 1020 and a drop back to 0 until 1440.
            Chart1.Series("T5").Points.AddXY(0, 0)
            Chart1.Series("T5").Points.AddXY(ts1, 0)
            Chart1.Series("T5_2").Points.AddXY(0, 0)
            Chart1.Series("T5_2").Points.AddXY(ts1_2, 0)
            Chart1.Series("T5_3").Points.AddXY(0, 0)
            Chart1.Series("T5_3").Points.AddXY(ts1_3, 0)
            Chart1.Series("T5_4").Points.AddXY(0, 0)
            Chart1.Series("T5_4").Points.AddXY(ts1_4, 0)
            Chart1.Series("T5").Points.AddXY(ts1, 100)
            Chart1.Series("T5").Points.AddXY(ts2, 100)
            Chart1.Series("T5_2").Points.AddXY(ts1_2, 100)
            Chart1.Series("T5_2").Points.AddXY(ts2_2, 100)
            Chart1.Series("T5_3").Points.AddXY(ts1_3, 100)
            Chart1.Series("T5_3").Points.AddXY(ts2_3, 100)
            Chart1.Series("T5_4").Points.AddXY(ts1_4, 100)
            Chart1.Series("T5_4").Points.AddXY(ts2_4, 100)
            Chart1.Series("T5").Points.AddXY(ts2, 0)
            Chart1.Series("T5").Points.AddXY(1440, 0)
            ' The Line type joins the points in the order they were added, which draws the
            ' vertical edges at the start and end values.
            Chart1.Series("T5").ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart1.Series("T5_2").Points.AddXY(ts2_2, 0)
            Chart1.Series("T5_2").Points.AddXY(1440, 0)
            Chart1.Series("T5_2").ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart1.Series("T5_3").Points.AddXY(ts2_3, 0)
            Chart1.Series("T5_3").Points.AddXY(1440, 0)
            Chart1.Series("T5_3").ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart1.Series("T5_4").Points.AddXY(ts2_4, 0)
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
            ' Major grid lines every 720 minutes split the day in half; Chart2 uses 1440 instead.
            Chart1.ChartAreas("ChartArea1").AxisX.MajorGrid.Interval = 720
            Chart1.ChartAreas("ChartArea1").AxisX.Title = " Day"
        End If
    End Sub

    ''' <summary>
    ''' Same steps as DateTimePicker8_ValueChanged, run when the first window's end picker changes.
    ''' </summary>
    Private Sub DateTimePicker9_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker9.ValueChanged
        If CheckBox9.Checked = True Then
            clear_windows()
            convert_time_int(DateTimePicker8.Text)
            Dim ts1 As Integer = int_time
            convert_time_int(DateTimePicker9.Text)

            Dim ts2 As Integer = int_time
            convert_time_int(DateTimePicker20.Text)

            Dim ts1_2 As Integer = int_time
            convert_time_int(DateTimePicker19.Text)

            Dim ts2_2 As Integer = int_time
            convert_time_int(DateTimePicker22.Text)

            Dim ts1_3 As Integer = int_time
            convert_time_int(DateTimePicker21.Text)

            Dim ts2_3 As Integer = int_time
            convert_time_int(DateTimePicker24.Text)

            Dim ts1_4 As Integer = int_time
            convert_time_int(DateTimePicker23.Text)

            Dim ts2_4 As Integer = int_time

            Label45.Text = ts2

            Chart1.Series("T5").Points.AddXY(0, 0)
            Chart1.Series("T5").Points.AddXY(ts1, 0)
            Chart1.Series("T5_2").Points.AddXY(0, 0)
            Chart1.Series("T5_2").Points.AddXY(ts1_2, 0)
            Chart1.Series("T5_3").Points.AddXY(0, 0)
            Chart1.Series("T5_3").Points.AddXY(ts1_3, 0)
            Chart1.Series("T5_4").Points.AddXY(0, 0)
            Chart1.Series("T5_4").Points.AddXY(ts1_4, 0)
            Chart1.Series("T5").Points.AddXY(ts1, 100)
            Chart1.Series("T5").Points.AddXY(ts2, 100)
            Chart1.Series("T5_2").Points.AddXY(ts1_2, 100)
            Chart1.Series("T5_2").Points.AddXY(ts2_2, 100)
            Chart1.Series("T5_3").Points.AddXY(ts1_3, 100)
            Chart1.Series("T5_3").Points.AddXY(ts2_3, 100)
            Chart1.Series("T5_4").Points.AddXY(ts1_4, 100)
            Chart1.Series("T5_4").Points.AddXY(ts2_4, 100)
            Chart1.Series("T5").Points.AddXY(ts2, 0)
            Chart1.Series("T5").Points.AddXY(1440, 0)
            Chart1.Series("T5").ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart1.Series("T5_2").Points.AddXY(ts2_2, 0)
            Chart1.Series("T5_2").Points.AddXY(1440, 0)
            Chart1.Series("T5_2").ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart1.Series("T5_3").Points.AddXY(ts2_3, 0)
            Chart1.Series("T5_3").Points.AddXY(1440, 0)
            Chart1.Series("T5_3").ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart1.Series("T5_4").Points.AddXY(ts2_4, 0)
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

    Private Sub VContextMenu2_Popup(sender As Object, e As EventArgs)
    End Sub

    Private Sub MenuItem2_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' This handler and the two after it only close the form. They have no Handles clause, so they
    ''' run only when attached to an event with AddHandler.
    ''' </summary>
    Private Sub MenuItem3_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub MenuItem2_Click_1(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub ExitToolStripMenuItem1_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking the tray icon does nothing.
    ''' </summary>
    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
    End Sub

    ''' <summary>
    ''' Reads 512 memory words from the lamp into RichTextBox5 as "value," text, saves them as an
    ''' .mbf file and then closes the form.
    ''' </summary>
    Private Sub Button65_Click(sender As Object, e As EventArgs) Handles Button65.Click
        RTB1.Text = RTB1.Text & "Memory backup encoding. Please wait.." & Chr(13)
        RTB1.Refresh()
        RichTextBox5.Clear()
        ' The bar runs from 2 to 1224, while the loop stops at 1024, so the bar ends about 84%
        ' full.
        VProgressBar1.Minimum = 2
        VProgressBar1.Maximum = 1224
        GroupBox27.Text = "Memory backup progress"
        Dim address As Integer = 2
        ' Even addresses from 2 through 1024 give 512 reads, the same count the restore loop sends
        ' back.
        While address <= 1024
            VProgressBar1.Value = address
            VProgressBar1.Refresh()
            ' Each read sends "#1", CR, the address and CR, and the code appends rx to the text
            ' straight after that call.
            write("#1" & Chr(13) & address & Chr(13))
            RichTextBox5.Text = RichTextBox5.Text + rx + ","
            address = address + 2
        End While
        RTB1.Text = RTB1.Text & "Memory backup is finished.." & Chr(13) & "After file export application will shutdown - please start it again" & Chr(13) & " Preparing for file export.." & Chr(13)
        RTB1.Refresh()
        Dim flsv As SaveFileDialog = New SaveFileDialog()
        'set filters - this can be done in properties as well 
        flsv.Filter = "DrasaRex Script [*.mbf*]|*.mbf|All Files [*.*]|*.*"
        flsv.CheckPathExists = True
        'set your title 
        flsv.Title = "Save backup file "
        'pass parent name 
        flsv.ShowDialog(Me)
        Try
            Dim ioSW As StreamWriter
            ' CreateText replaces an existing file. A cancelled dialog, with an empty FileName, or
            ' a file that can't be written keeps the form open; that failure is shown.
            ioSW = File.CreateText(flsv.FileName)
            ' The RTF markup is saved, not the plain text. The restore loads it back through the
            ' Rtf property and then splits its Text.
            ioSW.Write(RichTextBox5.Rtf)
            ioSW.Flush()
            ioSW.Close()
        Catch ex As Exception
            If flsv.FileName <> "" Then MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        ' The form closes once the file is written, as the message above tells the user.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Loads an .mbf backup into RichTextBox5, splits it on commas and writes each value back to
    ''' the lamp with "#2" at addresses 2, 4 and so on up to 1024.
    ''' </summary>
    Private Sub Button78_Click(sender As Object, e As EventArgs) Handles Button78.Click
        Dim entry As String

        Dim Open As OpenFileDialog = New OpenFileDialog()
        RichTextBox5.Clear()
        Open.Filter = "DrasaRex Script [*.mbf*]|*.mbf|All Files [*.*]|*.*"
        Open.CheckFileExists = True
        Open.Title = "Open backup file"
        Open.ShowDialog(Me)
        'when the user selects file from file dialog the code will check if the file exist and try to open it
        Dim reader As StreamReader
        Try
            ' OpenFile throws when no file was chosen, which sends a cancelled dialog into the
            ' Catch block before any reading starts.
            Open.OpenFile().Close()
            reader = File.OpenText(Open.FileName)
            RichTextBox5.Rtf = reader.ReadToEnd
        Catch ex As Exception
            ' A cancelled dialog or a file that can't be read restores nothing.
            If Open.FileName <> "" Then MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            ' When OpenFile or OpenText fails, reader is still Nothing, so it is closed only when
            ' it was opened.
            If reader IsNot Nothing Then reader.Close()
        End Try
        RichTextBox5.Update()

        ' Text drops the RTF markup and leaves only the comma-separated values.
        Dim source As String = RichTextBox5.Text
        Dim result() As String = Split(source, ",")
        Dim count As Integer = -1
        Dim t As Integer
        ' Empty pieces are squeezed out in place. For example, "12,0,7," splits into "12", "0",
        ' "7" and "", count ends at 2, and the array is cut to three entries. With no entries at
        ' all, count stays -1 and the array becomes empty.
        For t = 0 To result.Length - 1
            If result(t) <> "" Then : count += 1
                result(count) = result(t)
            End If
        Next
        ReDim Preserve result(count)
        Dim address As Integer = 0

        VProgressBar1.Maximum = 511
        VProgressBar1.Minimum = 0

        'MAIN LOOP, over the 512 entries a backup holds or the fewer that the file has
        For x As Long = 0 To Math.Min(511, result.Length - 1)
            VProgressBar1.Value = x
            VProgressBar1.Update()
            entry = result(x)
            ' Entry x goes to address 2 * x + 2, so entry 0 goes to address 2 and entry 511 to
            ' address 1024, matching the addresses the backup read.
            address = x * 2
            address = address + 2
            write("#2" & Chr(13) & address & Chr(13) & entry & Chr(13))
            RTB1.Text = "Sending backup file to lamp memory..." & Chr(13)
        Next x
        RTB1.Text = "Lamp configuration successfully restored!"

    End Sub

    ''' <summary>
    ''' Writes 0 to address 1032 with the same "#2" command the restore uses. Button64 writes 1 to
    ''' the same address.
    ''' </summary>
    Private Sub Button63_Click(sender As Object, e As EventArgs) Handles Button63.Click
        write("#2" & Chr(13) & 1032 & Chr(13) & 0 & Chr(13))
    End Sub

    Private Sub Button64_Click(sender As Object, e As EventArgs) Handles Button64.Click
        write("#2" & Chr(13) & 1032 & Chr(13) & 1 & Chr(13))
    End Sub

    ''' <summary>
    ''' Inserts a row built from the form's current time and channel controls at the selected
    ''' position. The rows from there downward shift one place, and the row that was at index 39 is
    ''' overwritten, so the list keeps its length.
    ''' </summary>
    Private Sub Button67_Click(sender As Object, e As EventArgs) Handles Button67.Click

        lc = 1
        ' With nothing selected, only the message is shown, but lc is still reset and read_item
        ' still runs at the end.
        If ListBox1.SelectedItem = Nothing Then
            MsgBox("Select item!")
        Else
            Dim selected As Integer = ListBox1.SelectedIndex + 1
            RTB1.Text = RTB1.Text & " pozycja:" & selected
            read_item()
            Dim ss As String
            Dim x As Integer, h As String, b As Integer, c As String
            ' Rows from the selected one (index selected - 1) to 38 are copied one place down and
            ' renumbered to their new index plus one. The last copy writes index 39, so the list
            ' must hold 40 rows.
            For x = 38 To selected - 1 Step -1
                h = ListBox1.Items(x)
                ' Mid(h, 3, 71) keeps everything after the 2-digit number, so only the number
                ' changes as a row moves.
                ss = Mid(h, 3, 71)
                c = Format(x + 2, "00") & ss
                ListBox1.Items(x + 1) = c
            Next
            b = ListBox1.SelectedIndex
            ' Builds the new row in the same layout the chart reads: number, 3 spaces, start time,
            ' 3 spaces, end time, then nine 3-digit values, each after 3 spaces.
            c = Format(b + 1, "00") & "   "
            c = c & DateTimePicker6.Text & "   " & DateTimePicker7.Text & "   "
            c = c & Format(NumericUpDown4.Value, "000") & "   "
            c = c & Format(NumericUpDown14.Value, "000") & "   "
            c = c & Format(NumericUpDown6.Value, "000") & "   "
            c = c & Format(NumericUpDown9.Value, "000") & "   "
            c = c & Format(NumericUpDown8.Value, "000") & "   "
            c = c & Format(NumericUpDown10.Value, "000") & "   "
            c = c & Format(NumericUpDown11.Value, "000") & "   "
            c = c & Format(NumericUpDown12.Value, "000") & "   "
            c = c & Format(NumericUpDown13.Value, "000")
            ListBox1.Items(b) = c
        End If
        lc = 0
        read_item()
    End Sub

    ''' <summary>
    ''' Deletes the selected row by shifting the later rows up. It then fills the last slot with a
    ''' row built from the form's current controls.
    ''' </summary>
    Private Sub Button68_Click(sender As Object, e As EventArgs) Handles Button68.Click
        lc = 1
        If ListBox1.SelectedItem = Nothing Then
            MsgBox("Select item!")
        Else
            Dim selected As Integer = ListBox1.SelectedIndex + 1 'numer wierszea
            RTB1.Text = RTB1.Text & " pozycja:" & selected
            read_item()
            Dim ss As String, c As String, h As String
            Dim x As Integer
            ' Each row after the selected one (index selected - 1) moves up one place over it and
            ' is renumbered. Mid(h, 3, 71) keeps everything after the 2-digit number.
            For x = selected - 1 To 38
                h = ListBox1.Items(x + 1)
                ss = Mid(h, 3, 71)
                c = Format(x + 1, "00") & ss
                ListBox1.Items(x) = c

            Next
            ' After the loop, x is 39, so the filler row is numbered 40 and written to index 39.
            ' For example, with index 5 selected, rows 6 to 39 move to 5 to 38 before index 39 is
            ' rewritten.
            c = Format(x + 1, "00") & "   "


            c = c & DateTimePicker6.Text & "   " & DateTimePicker7.Text & "   "
            c = c & Format(NumericUpDown4.Value, "000") & "   "
            c = c & Format(NumericUpDown14.Value, "000") & "   "
            c = c & Format(NumericUpDown6.Value, "000") & "   "
            c = c & Format(NumericUpDown9.Value, "000") & "   "
            c = c & Format(NumericUpDown8.Value, "000") & "   "
            c = c & Format(NumericUpDown10.Value, "000") & "   "
            c = c & Format(NumericUpDown11.Value, "000") & "   "
            c = c & Format(NumericUpDown12.Value, "000") & "   "
            c = c & Format(NumericUpDown13.Value, "000")
            ListBox1.Items(x) = c

        End If
        lc = 0
        read_item()
    End Sub

    ''' <summary>
    ''' Writes a new row into the slot below the selected one, which replaces whatever row was
    ''' there. Its start and end are both one minute after the selected row's end, and its channel
    ''' values come from the controls.
    ''' </summary>
    Private Sub Button66_Click(sender As Object, e As EventArgs) Handles Button66.Click
        lc = 1
        If ListBox1.SelectedItem = Nothing Then
            MsgBox("Select item!")
        Else
            Dim selected As Integer = ListBox1.SelectedIndex + 1 'numer wierszea
            Dim row_text As String = ListBox1.SelectedItem.ToString() 'zawartość wiersza
            Dim ss As String, h, m, s As Integer, hh, mm, r As String
            ' Characters 14 and 15 of a row are the end hour, and characters 17 and 18 are the end
            ' minute.
            hh = Mid(row_text, 14, 2)
            mm = Mid(row_text, 17, 2)
            h = CInt(Val(hh))
            ' The new row starts and ends one minute after the selected row's end. For example, an
            ' end of "06:30" gives "06:31   06:31", "10:59" gives "11:00" and "23:59" gives "00:00".
            m = CInt(Val(mm) + 1)
            s = h * 60 + m
            h = (s \ 60) Mod 24
            m = s Mod 60

            read_item()
            r = Format(h, "00")
            mm = Format(m, "00")
            Dim x As Integer
            x = ListBox1.SelectedIndex
            ' The new row is numbered x + 2, its 1-based position in the list.
            ss = Format(x + 2, "00") & "   "
            ss = ss & r & ":" & mm & "   " & r & ":" & mm & "   "
            ss = ss & Format(NumericUpDown4.Value, "000") & "   "
            ss = ss & Format(NumericUpDown14.Value, "000") & "   "
            ss = ss & Format(NumericUpDown6.Value, "000") & "   "
            ss = ss & Format(NumericUpDown9.Value, "000") & "   "
            ss = ss & Format(NumericUpDown8.Value, "000") & "   "
            ss = ss & Format(NumericUpDown10.Value, "000") & "   "
            ss = ss & Format(NumericUpDown11.Value, "000") & "   "
            ss = ss & Format(NumericUpDown12.Value, "000") & "   "
            ss = ss & Format(NumericUpDown13.Value, "000")
            ListBox1.Items(x + 1) = ss
        End If
        ' Unlike the insert and delete handlers, this one does not call read_item after resetting
        ' lc.
        lc = 0
    End Sub

    ''' <summary>
    ''' Maps the slider to a label in bands of 20: 1 to 19, 20 to 39, 40 to 59, 60 to 79 and 80 to
    ''' 99. A value of 0, or 100 and above, leaves the label as it was.
    ''' </summary>
    Private Sub TrackBar1_Scroll(sender As Object, e As EventArgs) Handles TrackBar1.Scroll
        If TrackBar1.Value > 0 And TrackBar1.Value < 20 Then : Label118.Text = "negligible"
        End If
        If TrackBar1.Value >= 20 And TrackBar1.Value < 40 Then : Label118.Text = "weak"
        End If
        If TrackBar1.Value >= 40 And TrackBar1.Value < 60 Then : Label118.Text = "moderate"
        End If
        If TrackBar1.Value >= 60 And TrackBar1.Value < 80 Then : Label118.Text = "strong"
        End If
        If TrackBar1.Value >= 80 And TrackBar1.Value < 100 Then : Label118.Text = "overcast"
        End If
    End Sub

    Private Sub TrackBar2_Scroll(sender As Object, e As EventArgs) Handles TrackBar2.Scroll
        ' Shows the raw slider value.
        Label117.Text = TrackBar2.Value
    End Sub
End Class
