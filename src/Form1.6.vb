' Exchanges settings with a lamp through write, reading each answer from rx afterwards. A read
' request is "#1" and an address, and a write is "#2", an address and a value, each part ended by
' vbCr. One handler reads every other address from 32 to 352 into RichTextBox1 as a comma list and
' saves it as RTF. Another loads such a file, and a third sends the list back to the same
' addresses. Two more write and read nine trackbar values at fixed addresses, while the connect
' handshake sets ver, which gates the firmware form, and a chart draws a power profile from the
' date pickers.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stays 0 until the handshake in Button39_Click gets a reply other than "3ch". Button14 and
    ''' VCheckBox2 open the firmware form only when it is 1.
    ''' </summary>
    Public ver As Integer

    Friend WithEvents VComboBox3 As VIBlend.WinForms.Controls.vComboBox
    ''' <summary>
    ''' Button20 sets this to checked once a scenario file has been loaded into RichTextBox1 without
    ''' error.
    ''' </summary>
    Protected Friend WithEvents VCheckBox3 As VIBlend.WinForms.Controls.vCheckBox
    Friend WithEvents VTrackBar9 As VIBlend.WinForms.Controls.vTrackBar
    Friend WithEvents VTrackBar8 As VIBlend.WinForms.Controls.vTrackBar
    Friend WithEvents VTrackBar7 As VIBlend.WinForms.Controls.vTrackBar
    Friend WithEvents VTrackBar6 As VIBlend.WinForms.Controls.vTrackBar
    Friend WithEvents VTrackBar5 As VIBlend.WinForms.Controls.vTrackBar
    Friend WithEvents VTrackBar4 As VIBlend.WinForms.Controls.vTrackBar
    Friend WithEvents VTrackBar2 As VIBlend.WinForms.Controls.vTrackBar
    Friend WithEvents VTrackBar10 As VIBlend.WinForms.Controls.vTrackBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label

    Private Sub Button14_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        If ver = 1 Then
            firmware.Show()
        End If
    End Sub

    Private Sub Button19_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Dim i As Integer
        RTB1.Text = RTB1.Text + "PAR scenario during encoding. Please wait.." + vbCr
        RTB1.Refresh()
        RichTextBox1.Clear()
        VProgressBar1.Minimum = 32
        VProgressBar1.Maximum = 352
        ' Reads 161 addresses (32, 34, … 352). Each reply is appended with a trailing comma, so
        ' the text ends in "," and Button27 drops the empty last part when splitting.
        For i = 32 To 352 Step 2
            VProgressBar1.Value = i
            VProgressBar1.Refresh()
            ' rx is read right after this write, so the value appended is taken as the reply to
            ' this request.
            write("#1" + vbCr + CStr(i) + vbCr)
            RichTextBox1.Text = RichTextBox1.Text + rx + ","

        Next
        RTB1.Text = RTB1.Text + "PAR scenario reading is finished.." + vbCr + " Preparing for file export.." + vbCr
        RTB1.Refresh()
        Dim fs As IO.StreamWriter ' declare a file object
        Dim my_dialog As SaveFileDialog
        my_dialog = New SaveFileDialog
        my_dialog.Filter = "DrasaRex Script [*.pss*]|*.pss|All Files [*.*]|*.*"
        my_dialog.CheckPathExists = True
        my_dialog.Title = "Save PAR scenario "
        my_dialog.ShowDialog(Me)
        Try
            ' Cancelling the dialog makes this call fail and nothing is saved; any other failure
            ' is shown. An existing file is replaced.
            fs = IO.File.CreateText(my_dialog.FileName)
            ' Saves the Rtf form rather than plain Text, which is the form Button20 loads back
            ' through RichTextBox1.Rtf.
            fs.Write(RichTextBox1.Rtf)
            fs.Flush()
            fs.Close()
        Catch ex As Exception
            If my_dialog.FileName <> "" Then MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub


    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Dim fs As IO.StreamReader ' declare a file object
        Dim my_dialog As OpenFileDialog
        my_dialog = New OpenFileDialog
        RichTextBox1.Clear()
        my_dialog.Filter = "DrasaRex Script [*.pss*]|*.pss|All Files [*.*]|*.*"
        my_dialog.CheckFileExists = True
        my_dialog.Title = "Open PAR scenario file"
        my_dialog.ShowDialog(Me)
        Try
            ' Opening and closing the stream first makes a cancelled dialog (empty FileName) fail
            ' here, before any read, and the Catch stays silent for that case.
            my_dialog.OpenFile().Close()
            fs = IO.File.OpenText(my_dialog.FileName)
            ' A file that is not RTF may make this setter throw; the box then stays empty from the
            ' Clear above, and VCheckBox3 is left as it was.
            RichTextBox1.Rtf = fs.ReadToEnd()
        Catch ex As Exception
            If my_dialog.FileName <> "" Then MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            ' fs is still Nothing when the failure came before OpenText. Finally also runs after
            ' the Exit Sub in the Catch.
            If fs IsNot Nothing Then fs.Close()
        End Try
        RichTextBox1.Update()
        VCheckBox3.Checked = True
        VCheckBox3.Update()
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button27_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RichTextBox1.Clear()
    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button21_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        firmware.Show()
    End Sub

    Private Sub Button22_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        firmware.Show()
    End Sub

    Private Sub VTabPage1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles VTabPage1.Paint
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
    End Sub

    Private Sub Label54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label54.Click

    End Sub

    Private Sub Button27_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        'splitting RichTextBox data using char "," as separator

        Dim arrResult() As String
        Dim last_kept As Integer = -1
        ' Splits Text, not Rtf, so formatting codes from a loaded file are not among the values.
        arrResult = Split(RichTextBox1.Text, ",")

        'Remove empty entries!
        For i As Integer = 0 To arrResult.Length - 1
            If arrResult(i) <> "" Then
                last_kept += 1
                arrResult(last_kept) = arrResult(i)
            End If
        Next i
        ' Keeps last_kept + 1 entries, e.g. "5,,7," splits into four parts and shrinks to
        ' {"5","7"}.
        ReDim Preserve arrResult(last_kept)

        Dim address As Integer = 0
        Dim datastr As String

        ' The bar runs from 0 to the last index, one step per value sent.
        VProgressBar1.Maximum = arrResult.Length - 1
        VProgressBar1.Minimum = 0

        For i As Integer = 0 To arrResult.Length - 1
            VProgressBar1.Value = i
            VProgressBar1.Update()

            datastr = arrResult(i)
            ' Mirrors the read loop in Button19: entry i goes to address 32 + 2*i, so entry 0 goes
            ' to 32, entry 3 to 38 and entry 160 to 352. A list saved there maps back to the same
            ' addresses in order, while entries past index 160 would go above 352.
            address = i * 2
            address = address + 32
            write("#2" + vbCr + CStr(address) + vbCr + datastr + vbCr)

            ' Replaces rather than appends, so the log shows only the latest address and value.
            RTB1.Text = "Address" + CStr(address) + "value" + datastr
            ' One pause per entry, so a full 161-entry list makes 161 pauses of 200.
            pause(200)
        Next

    End Sub

    Private Sub VToggleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub VToggleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        statustx()
        write("#1" + vbCr + CStr(32) + vbCr)
        Dim value_from_32 As String
        ' Val takes the leading number of the reply, so "12abc" gives 12 and a non-numeric reply
        ' gives 0. The Double is stored as text, so "12" is what gets written to address 4.
        value_from_32 = Val(rx)

        write("#2" + vbCr + CStr(4) + vbCr + value_from_32 + vbCr)
        statusrx()
    End Sub

    Private Sub VToggleButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub DateTimePicker6_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker6.ValueChanged
    End Sub

    Private Sub VTrackBar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VTrackBar1.Click
    End Sub

    Private Sub RadHScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
    End Sub

    Private Sub VTabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VTabControl1.SelectedIndexChanged
    End Sub

    Private Sub Button15_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub VTrackBar1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VTrackBar1.ValueChanged
    End Sub

    Private Sub NumericUpDown6_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown6.ValueChanged
    End Sub

    Private Sub GroupBox10_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
    End Sub

    Private Sub VDataGridViewGroupsHeader1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RTB1.Text = RTB1.Text + "Attempting to connect with DrasaRex lamp" + vbCr
        RTB1.Refresh()
        connect()
        pause(500)

        write("#89" + vbCr)

        ' "ABCDEFGH" and "3ch" count as success here, and this handler then keeps the connection
        ' open with no further steps.
        If rx = "ABCDEFGH" Or rx = "3ch" Then
        ElseIf rx = "Err" Then
            pause(200)
            ' After a 200 pause "#88" is sent, so the rx shown in the message below is the one
            ' read after this second write.
            write("#88" + vbCr)
            RTB1.Text = RTB1.Text + "The wrong software was detected in the lamp. Upgrade if possible. " + rx + vbCr
            RTB1.Refresh()
            disconnect()
        Else
            disconnect()
            RTB1.Text = RTB1.Text + "Connection attempt failed." + vbCr
            RTB1.Refresh()

        End If
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub

    Private Sub Button24_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RTB1.Text = RTB1.Text + "Setting Bluetooth name, please wait..." + vbCr
        RTB1.Refresh()
        ' Waits 2000 before sending. The text after "#87" is the name sent, and whatever rx holds
        ' afterwards is appended to the log.
        pause(2000)
        write("#87" + vbCr + "DrasaRex LED" + vbCr)
        RTB1.Text = RTB1.Text + rx + vbCr

    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click

    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        If CheckBox8.Checked Then

            Chart1.Series("UART").Points.Clear()

            ' convert_time_int leaves its result in int_time, so each start or end value must be
            ' copied out before the next call overwrites it.
            convert_time_int(DateTimePicker1.Text)
            Dim TIME_START As Integer = int_time
            ' For example, with int_time 480 and NumericUpDown5 at 30, the line rises from 0 at
            ' 480 to NumericUpDown1's value at 510. It stays flat until TIME_END, then falls to 0
            ' over another 30.
            Dim TIME_ON As Integer = TIME_START + NumericUpDown5.Value
            convert_time_int(DateTimePicker2.Text)
            Dim TIME_END As Integer = int_time
            Dim TIME_OFF As Integer = TIME_END + NumericUpDown5.Value

            ' A line series joins points in the order added, from 0 to 1440 on X. The profile is
            ' only redrawn when DateTimePicker1 changes while CheckBox8 is checked.
            Chart1.Series("UART").Points.AddXY(0, 0)
            Chart1.Series("UART").Points.AddXY(TIME_START, 0)
            Chart1.Series("UART").Points.AddXY(TIME_ON, NumericUpDown1.Value)
            Chart1.Series("UART").Points.AddXY(TIME_END, NumericUpDown1.Value)
            Chart1.Series("UART").Points.AddXY(TIME_OFF, 0)
            Chart1.Series("UART").Points.AddXY(1440, 0)

            Chart1.Series("UART").ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line

            Chart1.ChartAreas("ChartArea1").AxisX.Minimum = 0
            Chart1.ChartAreas("ChartArea1").AxisX.Maximum = 1440
            Chart1.ChartAreas("ChartArea1").AxisY.Minimum = 0
            Chart1.ChartAreas("ChartArea1").AxisY.Maximum = 100
            Chart1.ChartAreas("ChartArea1").AxisY.Interval = 20
            Chart1.ChartAreas("ChartArea1").AxisY.IntervalOffset = 20

            Chart1.ChartAreas("ChartArea1").AxisY.Title = "power [%]"

            Chart1.ChartAreas("ChartArea1").AxisX.MinorGrid.Enabled = True
            Chart1.ChartAreas("ChartArea1").AxisX.MajorGrid.Enabled = True
            ' Minor lines every 180 and major every 720 over the 0 to 1440 range give 8 minor and
            ' 2 major divisions.
            Chart1.ChartAreas("ChartArea1").AxisX.MinorGrid.Interval = 3 * 60
            Chart1.ChartAreas("ChartArea1").AxisX.MajorGrid.Interval = 12 * 60

            Chart1.ChartAreas("ChartArea1").AxisX.Title = " Day"


        End If
    End Sub

    Private Sub Label47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label47.Click

    End Sub

    Private Sub VCheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ver = 1 Then
            firmware.Show()
        End If
    End Sub

    Private Sub VCheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        ' Sends the position of the selected item in VComboBox3, not its text, to address 30.
        write("#2" + vbCr + CStr(30) + vbCr + CStr(VComboBox3.SelectedIndex) + vbCr)
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Menu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
    End Sub

    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Any runtime error below jumps to Error_Handler, which shows it and disconnects, so a
        ' failed handshake does not leave the connection open.
        On Error GoTo Error_Handler
        RTB1.Text = RTB1.Text + "Attempting to connect DrasaRex lamp" + vbCr
        RTB1.Refresh()
        connect()
        pause(500)

        write("#89" + vbCr)

        ' The empty branch is the success case, and execution continues to the version check
        ' below.
        If rx = "ABCDEFGH" Or rx = "3ch" Then
        ElseIf rx = "Err" Then
            pause(200)
            write("#88" + vbCr)
            RTB1.Text = RTB1.Text + "Incorrect version of the firmware. Upgrade if possible: " + rx + vbCr
            RTB1.Refresh()
            disconnect()
            Exit Sub
        Else
            disconnect()
            RTB1.Text = RTB1.Text + "Connection attempt failed." + vbCr
            RTB1.Refresh()
            Exit Sub
        End If
        ' Only "ABCDEFGH" or "3ch" reach this point. "ABCDEFGH" sets ver to 1 and opens the
        ' firmware form, while "3ch" leaves ver as it was.
        If rx <> "3ch" Then
            ver = 1
            firmware.Show()
        End If
        pause(200)
        write("#88" + vbCr)
        RTB1.Text = RTB1.Text + "Attempting to connect the lamp has been completed successfully" + vbCr + "Firmware version: " + rx + vbCr
        ' The version stored is the leading number of the reply read after "#88", not of the
        ' earlier "#89" reply.
        frmver = Val(rx)
        RTB1.Refresh()
        pause(500)
        ' Exit Sub keeps the success path from falling through into Error_Handler.
        Exit Sub
Error_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        disconnect()
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button39_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        ' Address 968 is written with 0 before the nine level writes.
        write("#2" + vbCr + CStr(968) + vbCr + CStr(0) + vbCr)
        ' Fixed pairs: VTrackBar6 906, 4 908, 9 904, 5 902, 10 910, 2 912, 7 914, 8 916, 20 918.
        ' Button40 reads the same pairs back, so a change to one handler must be matched in the
        ' other.
        write("#2" + vbCr + CStr(906) + vbCr + CStr(VTrackBar6.Value) + vbCr)
        write("#2" + vbCr + CStr(908) + vbCr + CStr(VTrackBar4.Value) + vbCr)
        write("#2" + vbCr + CStr(904) + vbCr + CStr(VTrackBar9.Value) + vbCr)
        write("#2" + vbCr + CStr(902) + vbCr + CStr(VTrackBar5.Value) + vbCr)
        write("#2" + vbCr + CStr(910) + vbCr + CStr(VTrackBar10.Value) + vbCr)
        write("#2" + vbCr + CStr(912) + vbCr + CStr(VTrackBar2.Value) + vbCr)
        write("#2" + vbCr + CStr(914) + vbCr + CStr(VTrackBar7.Value) + vbCr)
        write("#2" + vbCr + CStr(916) + vbCr + CStr(VTrackBar8.Value) + vbCr)
        write("#2" + vbCr + CStr(918) + vbCr + CStr(VTrackBar20.Value) + vbCr)

        ' Labels are filled after all writes from the trackbar values, not from any reply, through
        ' implicit Integer-to-text conversion.
        Label1.Text = VTrackBar6.Value
        Label1.Update()
        Label14.Text = VTrackBar4.Value
        Label14.Update()
        Label16.Text = VTrackBar9.Value
        Label16.Update()
        Label23.Text = VTrackBar5.Value
        Label23.Update()

        Label37.Text = VTrackBar10.Value
        Label37.Update()
        Label38.Text = VTrackBar2.Value
        Label38.Update()
        Label40.Text = VTrackBar7.Value
        Label40.Update()
        Label43.Text = VTrackBar8.Value
        Label43.Update()
        Label89.Text = VTrackBar20.Value
        Label89.Update()
    End Sub

    Private Sub Button40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button40.Click

        ' A Byte holds 0 to 255. Val(rx) is rounded on assignment, and a reply outside that range
        ' raises an OverflowException that ends the handler, leaving the controls after that point
        ' unchanged.
        Dim LV_LED1 As Byte
        Dim LV_LED2 As Byte
        Dim LV_LED3 As Byte
        Dim LV_LED4 As Byte
        Dim LV_LED5 As Byte
        Dim LV_LED6 As Byte
        Dim LV_LED7 As Byte
        Dim LV_LED8 As Byte
        Dim LV_LED9 As Byte

        'Line LED 1
        write("#1" + vbCr + CStr(906) + vbCr)  'RGB
        ' The reads run in a different order from Button39_Click_1's writes, but each address
        ' still lands on the same trackbar and label as there.
        LV_LED2 = Val(rx)
        Label1.Text = LV_LED2
        VTrackBar6.Value = LV_LED2

        write("#1" + vbCr + CStr(908) + vbCr)  'RGB
        LV_LED4 = Val(rx)
        Label14.Text = LV_LED4
        VTrackBar4.Value = LV_LED4

        write("#1" + vbCr + CStr(904) + vbCr)  'RGB
        LV_LED5 = Val(rx)
        Label16.Text = LV_LED5
        VTrackBar9.Value = LV_LED5

        write("#1" + vbCr + CStr(902) + vbCr)  'RGB
        LV_LED3 = Val(rx)
        Label23.Text = LV_LED3
        VTrackBar5.Value = LV_LED3

        write("#1" + vbCr + CStr(912) + vbCr)   'RGB
        LV_LED6 = Val(rx)
        Label38.Text = LV_LED6
        VTrackBar2.Value = LV_LED6

        write("#1" + vbCr + CStr(914) + vbCr)   'RGB
        LV_LED1 = Val(rx)
        Label40.Text = LV_LED1
        VTrackBar7.Value = LV_LED1

        write("#1" + vbCr + CStr(916) + vbCr)   'RGB
        LV_LED8 = Val(rx)
        Label43.Text = LV_LED8
        VTrackBar8.Value = LV_LED8


        ' 910 and 918 are read last, so a failure on any earlier read leaves VTrackBar10 and
        ' VTrackBar20 showing their old values.
        write("#1" + vbCr + CStr(910) + vbCr)   'RGB
        LV_LED7 = Val(rx)
        Label37.Text = LV_LED7
        VTrackBar10.Value = LV_LED7


        write("#1" + vbCr + CStr(918) + vbCr)   'RGB
        LV_LED9 = Val(rx)
        Label89.Text = LV_LED9
        VTrackBar20.Value = LV_LED9

    End Sub

End Class
