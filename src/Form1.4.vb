' Moves settings between the form's controls and the `write` helper using text commands whose
' fields each end in Chr(13). A "#1" command carries one address, and the reply is then taken from
' `rx`. A "#2" command carries an address and a value. Button7 stores the fields of 39
' fixed-layout lines from ListBox1. Button16 reads addresses into pickers, numeric boxes and check
' boxes, and Button18 writes those same controls back to the same addresses.
Imports VIBlend.Utilities
Imports VIBlend.WinForms.Controls
Imports VIBlend.WinForms.DataGridView
Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Button7_Click_1(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        Dim total_min As Integer
        Dim y As Integer
        Dim x As Byte

        ' The range 0 to 38 matches the 39 lines the loop reads, so the bar reaches its maximum on
        ' the last line. ListBox1 needs at least 39 items, or Items.Item(x) throws.
        VCircularProgressBar1.Maximum = 38
        VCircularProgressBar1.Minimum = 0

        For x = 0 To 38
            VCircularProgressBar1.Value = x
            VCircularProgressBar1.Update()
            Dim temp As String = ListBox1.Items.Item(x)
            ' Each line has fixed columns: two five-character times at positions 6 and 14,
            ' three-character numbers every six characters from 22 to 64, and a final number in
            ' the last four characters. The picker's Hour and Minute give minutes since midnight,
            ' so "07:30" gives 450.
            DateTimePicker6.Text = Mid(temp, 6, 5)
            total_min = (((60 * DateTimePicker6.Value.Hour) + (DateTimePicker6.Value.Minute)))

            y = x * 22
            y = y + 32
            write("#2" & Chr(13) & y & Chr(13) & total_min & Chr(13))
            DateTimePicker7.Text = Mid(temp, 14, 5)
            total_min = (((60 * DateTimePicker7.Value.Hour) + (DateTimePicker7.Value.Minute)))
            y = y + 2
            write("#2" & Chr(13) & y & Chr(13) & total_min & Chr(13))
            ' Assigning a value outside a NumericUpDown's Minimum and Maximum throws, so every
            ' field must fit its box's range.
            NumericUpDown4.Value = Val(Mid(temp, 22, 3))
            y = y + 2
            write("#2" & Chr(13) & y & Chr(13) & NumericUpDown4.Value & Chr(13))
            NumericUpDown14.Value = Val(Mid(temp, 28, 3))
            y = y + 2
            write("#2" & Chr(13) & y & Chr(13) & NumericUpDown14.Value & Chr(13))
            NumericUpDown6.Value = Val(Mid(temp, 34, 3))
            y = y + 2
            write("#2" & Chr(13) & y & Chr(13) & NumericUpDown6.Value & Chr(13))
            NumericUpDown9.Value = Val(Mid(temp, 40, 3))
            y = y + 2
            write("#2" & Chr(13) & y & Chr(13) & NumericUpDown9.Value & Chr(13))
            NumericUpDown8.Value = Val(Mid(temp, 46, 3))
            y = y + 2
            write("#2" & Chr(13) & y & Chr(13) & NumericUpDown8.Value & Chr(13))
            NumericUpDown10.Value = Val(Mid(temp, 52, 3))
            y = y + 2
            write("#2" & Chr(13) & y & Chr(13) & NumericUpDown10.Value & Chr(13))
            NumericUpDown11.Value = Val(Mid(temp, 58, 3))
            y = y + 2
            write("#2" & Chr(13) & y & Chr(13) & NumericUpDown11.Value & Chr(13))
            NumericUpDown12.Value = Val(Mid(temp, 64, 3))
            y = y + 2
            write("#2" & Chr(13) & y & Chr(13) & NumericUpDown12.Value & Chr(13))
            NumericUpDown13.Value = Val(Microsoft.VisualBasic.Right(temp, 4))
            y = y + 2
            write("#2" & Chr(13) & y & Chr(13) & NumericUpDown13.Value & Chr(13))
            ' Address 948 is set to 0 after every line, and Button18 only sends its values for 4,
            ' 6 and 18 when 948 reads 0.
            write("#2" & Chr(13) & 948 & Chr(13) & 0 & Chr(13))
        Next

    End Sub

    Private Sub Button15_Click_1(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button9_Click_1(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button16_Click_1(sender As System.Object, e As System.EventArgs) Handles Button16.Click
        Dim x As Integer
        Dim z As Integer
        statustx()
        write("#1" & Chr(13) & 8 & Chr(13))
        ' Each read takes `rx` right after its "#1" command, so it depends on `write` having
        ' filled `rx` with that reply.
        x = Val(rx)
        NumericUpDown1.Value = x
        statusrx()

        statustx()
        write("#1" & Chr(13) & 4 & Chr(13))
        z = Val(rx)
        convert_int_time(z)
        DateTimePicker1.Text = str_time

        write("#1" & Chr(13) & 6 & Chr(13))
        z = Val(rx)
        convert_int_time(z)
        DateTimePicker2.Text = str_time

        write("#1" & Chr(13) & 18 & Chr(13))
        z = Val(rx)
        ' z/60 yields a Double that is rounded when it is stored back into the Integer. For
        ' example, 7200 gives 120 and 90 gives 2.
        z = z / 60
        NumericUpDown5.Value = z

        ' Addresses 1100 to 1114, spaced two apart, map to eight pickers in the same order that
        ' Button18 writes them back.
        write("#1" & Chr(13) & 1100 & Chr(13))
        z = Val(rx)
        convert_int_time(z)
        DateTimePicker8.Text = str_time
        write("#1" & Chr(13) & 1102 & Chr(13))
        z = Val(rx)
        convert_int_time(z)
        DateTimePicker9.Text = str_time
        write("#1" & Chr(13) & 1104 & Chr(13))
        z = Val(rx)
        convert_int_time(z)
        DateTimePicker20.Text = str_time
        write("#1" & Chr(13) & 1106 & Chr(13))
        z = Val(rx)
        convert_int_time(z)
        DateTimePicker19.Text = str_time

        write("#1" & Chr(13) & 1108 & Chr(13))
        z = Val(rx)
        convert_int_time(z)
        DateTimePicker22.Text = str_time
        write("#1" & Chr(13) & 1110 & Chr(13))
        z = Val(rx)
        convert_int_time(z)
        DateTimePicker21.Text = str_time
        write("#1" & Chr(13) & 1112 & Chr(13))
        z = Val(rx)
        convert_int_time(z)
        DateTimePicker24.Text = str_time
        write("#1" & Chr(13) & 1114 & Chr(13))
        z = Val(rx)
        convert_int_time(z)
        DateTimePicker23.Text = str_time

        write("#1" & Chr(13) & 22 & Chr(13))

        Dim w As Byte
        Dim a As Byte
        ' Storing Val(rx) in a Byte throws for values outside 0 to 255. Values other than 0 or 1
        ' leave the check box unchanged.
        w = Val(rx)

        If (w = 1) Then VCheckBox9.Checked = True
        If (w = 0) Then VCheckBox9.Checked = False

        statusrx()
        write("#1" & Chr(13) & 22 & Chr(13))
        ' Address 22 is read a second time, and this later reply decides VCheckBox9 whenever it is
        ' 0 or 1.
        a = Val(rx)

        If (a = 1) Then VCheckBox9.Checked = True
        If (a = 0) Then VCheckBox9.Checked = False

        statusrx()

        write("#1" & Chr(13) & 940 & Chr(13))
        Dim b As Byte
        b = Val(rx)

        If (b = 1) Then VCheckBox8.Checked = True
        If (b = 0) Then VCheckBox8.Checked = False

    End Sub

    Private Sub Button18_Click(sender As System.Object, e As System.EventArgs) Handles Button18.Click
        Dim a As Integer
        Dim b As Integer

        statustx()
        write("#2" & Chr(13) & 8 & Chr(13) & NumericUpDown1.Value & Chr(13))

        write("#2" & Chr(13) & 10 & Chr(13) & VTrackBar1.Value & Chr(13))

        write("#1" & Chr(13) & 948 & Chr(13))
        a = Val(rx)

        ' The picker times for 4 and 6 and the value for 18 are sent only when 948 reads 0, which
        ' Button7 sets after each schedule line.
        If (a = 0) Then
            convert_time_int(DateTimePicker1.Text)
            write("#2" & Chr(13) & 4 & Chr(13) & int_time & Chr(13))

            convert_time_int(DateTimePicker2.Text)
            write("#2" & Chr(13) & 6 & Chr(13) & int_time & Chr(13))

            ' NumericUpDown5 is multiplied by 60 so that Button16's division by 60 restores it;
            ' for example, 120 is sent as 7200.
            b = NumericUpDown5.Value * 60
            write("#2" & Chr(13) & 18 & Chr(13) & b & Chr(13))

        End If

        convert_time_int(DateTimePicker8.Text)
        write("#2" & Chr(13) & 1100 & Chr(13) & int_time & Chr(13))
        convert_time_int(DateTimePicker9.Text)
        write("#2" & Chr(13) & 1102 & Chr(13) & int_time & Chr(13))
        convert_time_int(DateTimePicker20.Text)
        write("#2" & Chr(13) & 1104 & Chr(13) & int_time & Chr(13))
        convert_time_int(DateTimePicker19.Text)
        write("#2" & Chr(13) & 1106 & Chr(13) & int_time & Chr(13))
        convert_time_int(DateTimePicker22.Text)
        write("#2" & Chr(13) & 1108 & Chr(13) & int_time & Chr(13))
        convert_time_int(DateTimePicker21.Text)
        write("#2" & Chr(13) & 1110 & Chr(13) & int_time & Chr(13))
        convert_time_int(DateTimePicker24.Text)
        write("#2" & Chr(13) & 1112 & Chr(13) & int_time & Chr(13))
        convert_time_int(DateTimePicker23.Text)
        write("#2" & Chr(13) & 1114 & Chr(13) & int_time & Chr(13))

        VCheckBox9.Update()
        If (VCheckBox9.Checked = True) Then write("#2" & Chr(13) & 22 & Chr(13) & 1 & Chr(13))
        If (VCheckBox9.Checked = False) Then write("#2" & Chr(13) & 22 & Chr(13) & 0 & Chr(13))

        VCheckBox9.Update()

        ' When VCheckBox8 is checked, these fixed values for 4, 6 and 18 go out after any values
        ' sent above, so they are the last ones written. The 7200 reads back as 120 in
        ' NumericUpDown5.
        If (VCheckBox8.Checked = True) Then

            write("#2" & Chr(13) & 940 & Chr(13) & 1 & Chr(13))
            write("#2" & Chr(13) & 4 & Chr(13) & 600 & Chr(13))
            write("#2" & Chr(13) & 6 & Chr(13) & 1080 & Chr(13))
            write("#2" & Chr(13) & 18 & Chr(13) & 7200 & Chr(13))

        End If

        If (VCheckBox8.Checked = False) Then
            write("#2" & Chr(13) & 940 & Chr(13) & 0 & Chr(13))

        End If

        statusrx()

    End Sub

End Class
