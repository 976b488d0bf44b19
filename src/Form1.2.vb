' Talks to a lamp over a serial port: it connects, checks the firmware, loads the lamp's settings
' into the form, shows a 29-step moon phase and sends the clock and other commands. Every exchange
' goes through write, which sends an ASCII request and blocks until a reply ending in byte 26
' arrives, leaving the reply text in rx. Callers read rx right after each call and parse it with
' Val, so requests must run one after another and never overlap. connect and disconnect open and
' close the port and switch the command buttons on and off. Timer1_Tick keeps the yr..sd fields
' current for the clock-set command in Button5_Click, and convert_int_time turns minute counts
' into "HH:MM" text through str_time.
Option Explicit On

Imports System.IO.Ports
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' yr through sd are refreshed by Timer1_Tick from the date and time pickers and are read by
    ''' Button5_Click when it builds the clock-set command.
    ''' </summary>
    Public yr As Integer
    Public mh As Integer
    Public dy As Integer
    Public hr As Integer
    Public mt As Integer
    Public sd As Integer
    ''' <summary>
    ''' Holds the text of the last reply from write, with the terminating byte 26 removed; each call
    ''' to write replaces it.
    ''' </summary>
    Public rx As String
    ''' <summary>
    ''' Output of convert_int_time, in "HH:MM" form, read by callers right after the conversion.
    ''' </summary>
    Public str_time As String
    Public int_time As Integer  ' minutes from midnight
    Public frmver As Integer   ' firmware version in DrasaRex lamp

    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents TSL2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TS3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents DateTimePicker4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker9 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker8 As System.Windows.Forms.DateTimePicker
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Private WithEvents NumericUpDown5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents VTrackBar1 As VIBlend.WinForms.Controls.vTrackBar
    Friend WithEvents VProgressBar1 As VIBlend.WinForms.Controls.vProgressBar
    Friend WithEvents Button49 As System.Windows.Forms.Button
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label

    ''' <summary>
    ''' Runs the whole connect sequence: open the port, handshake, read the firmware version, show
    ''' the moon phase, then read one stored value after another and reflect each in the form.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo err_jmp
        Dim z As Byte
        Dim m As Byte
        Dim s, ss As Integer
        Dim moon As Integer
        Dim d As Integer
        Dim diff As TimeSpan

        RTB1.Text = RTB1.Text + "Attempting to connect DrasaRex lamp" + Chr(13)
        RTB1.Refresh()
        connect()
        pause(500)
        write("#89" + Chr(13))
        ' The handshake succeeds only if the reply to "#89" is exactly "8cha"; any other reply
        ' goes to the Else branch.
        If rx = "8cha" Then
            pause(200)
            ' The reply to "#88" replaces rx, so the version text logged and parsed below comes
            ' from this second reply, not from "8cha".
            write("#88" + Chr(13))
            RTB1.Text = RTB1.Text + "Attempting to connect the lamp has been completed successfully" + Chr(13) + "Firmware version: " + rx + Chr(13)
            ' Val reads only the leading number in the reply, so a reply with no leading digits
            ' gives a version of 0.
            frmver = Val(rx)
            RTB1.Refresh()
            pause(500)
            Button83.Enabled = True : Button83.Update()
            statustx()

            ' TimeSpan.Days drops the partial day toward zero, so a picker value later today still
            ' gives 0 days.
            diff = Today - DateTimePicker5.Value
            moon = diff.Days
            ' The phase day runs 1..29: 45 days gives 16, today and 29 days back give 29, and a
            ' picker date one day in the future gives 28.
            moon = (moon Mod 29 + 28) Mod 29 + 1
            Label52.Text = DateTimePicker5.Value : Label52.Update()
            ' This day count is always overwritten below, because every phase day from 1 to 29
            ' falls into exactly one of the four ranges that set a phase name.
            Label53.Text = diff.Days
            Label53.Update()
            Label55.Text = moon : Label55.Update()
            Select Case moon
                Case 1 : PictureBox2.Image = My.Resources.Resources._1
                Case 2 : PictureBox2.Image = My.Resources.Resources._2
                Case 3 : PictureBox2.Image = My.Resources.Resources._3
                Case 4 : PictureBox2.Image = My.Resources.Resources._4
                Case 5 : PictureBox2.Image = My.Resources.Resources._5
                Case 6 : PictureBox2.Image = My.Resources.Resources._6
                Case 7 : PictureBox2.Image = My.Resources.Resources._7
                Case 8 : PictureBox2.Image = My.Resources.Resources._8
                Case 9 : PictureBox2.Image = My.Resources.Resources._9

                Case 10 : PictureBox2.Image = My.Resources.Resources._10
                Case 11 : PictureBox2.Image = My.Resources.Resources._11
                Case 12 : PictureBox2.Image = My.Resources.Resources._12
                Case 13 : PictureBox2.Image = My.Resources.Resources._13
                Case 14 : PictureBox2.Image = My.Resources.Resources._14
                Case 15 : PictureBox2.Image = My.Resources.Resources._15
                Case 16 : PictureBox2.Image = My.Resources.Resources._16
                Case 17 : PictureBox2.Image = My.Resources.Resources._17
                Case 18 : PictureBox2.Image = My.Resources.Resources._18
                Case 19 : PictureBox2.Image = My.Resources.Resources._19

                Case 20 : PictureBox2.Image = My.Resources.Resources._20
                Case 21 : PictureBox2.Image = My.Resources.Resources._21
                Case 22 : PictureBox2.Image = My.Resources.Resources._22
                Case 23 : PictureBox2.Image = My.Resources.Resources._23
                Case 24 : PictureBox2.Image = My.Resources.Resources._24
                Case 25 : PictureBox2.Image = My.Resources.Resources._25
                Case 26 : PictureBox2.Image = My.Resources.Resources._26
                Case 27 : PictureBox2.Image = My.Resources.Resources._27
                Case 28 : PictureBox2.Image = My.Resources.Resources._28
                Case 29 : PictureBox2.Image = My.Resources.Resources._29
            End Select
            PictureBox2.Update()

            If moon = 1 Or moon = 2 Or moon = 3 Or moon = 27 Or moon = 28 Or moon = 29 Then
                Label53.Text = "Full" : Label53.Update()
            End If

            If moon = 14 Or moon = 15 Or moon = 16 Then
                Label53.Text = "New" : Label53.Update()
            End If

            If moon = 4 Or moon = 5 Or moon = 6 Or moon = 7 Or moon = 8 Or moon = 9 Or moon = 10 Or moon = 11 Or moon = 12 Or moon = 13 Then
                Label53.Text = "1st quarter" : Label53.Update()
            End If
            If moon = 17 Or moon = 18 Or moon = 19 Or moon = 20 Or moon = 21 Or moon = 22 Or moon = 23 Or moon = 24 Or moon = 25 Or moon = 26 Then
                Label53.Text = "3rd quarter" : Label53.Update()
            End If

            'sunrise:
            statusrx()
            statustx()
            ' Each "#1" request is "#1", CR, a decimal address and CR; the lamp's reply is the
            ' stored value as text.
            write("#1" & Chr(13) & 4 & Chr(13))
            ' The value is minutes from midnight: 390 gives 6 hours and 30 minutes, which is shown
            ' as "06:30".
            s = Val(rx)
            convert_int_time(s)
            DateTimePicker1.Text = str_time

            write("#1" & Chr(13) & 6 & Chr(13))
            s = Val(rx)
            convert_int_time(s)
            DateTimePicker2.Text = str_time

            write("#1" & Chr(13) & 18 & Chr(13))   'simulation time adjustment
            ss = Val(rx)
            ' Dividing with "/" gives a Double that is stored back into an Integer using banker's
            ' rounding, so 90 gives 2 and 150 gives 2.
            ss = ss / 60
            NumericUpDown5.Value = ss

            write("#1" & Chr(13) & 1100 & Chr(13))
            s = Val(rx)
            convert_int_time(s)
            DateTimePicker8.Text = str_time

            write("#1" & Chr(13) & 1102 & Chr(13))
            s = Val(rx)
            convert_int_time(s)
            DateTimePicker9.Text = str_time

            write("#1" + Chr(13) + "22" + Chr(13))
            ' z is a Byte, so a reply below 0 or above 255 overflows and jumps to err_jmp; replies
            ' from 2 to 255 leave the checkbox as it was.
            z = Val(rx)
            If z = 1 Then VCheckBox9.Checked = True : VCheckBox9.Update()
            If z = 0 Then VCheckBox9.Checked = False : VCheckBox9.Update()
            statusrx()
            VTrackBar1.Update()

            write("#1" + Chr(13) + "8" + Chr(13))
            m = Val(rx)
            ' m is a Byte, so these two tests cover every value: 0 checks the box and anything
            ' else clears it.
            If m = 0 Then CheckBox1.Checked = True : CheckBox1.Update()
            If m > 0 Then CheckBox1.Checked = False : CheckBox1.Update()


            write("#1" & Chr(13) & 948 & Chr(13)) 'sim enabled?
            d = Val(rx)
            ' Only a value of 1 disables the sunrise and sunset pickers and the period field; any
            ' other value leaves them as they were.
            If d = 1 Then
                DateTimePicker1.Enabled = False
                DateTimePicker2.Enabled = False
                NumericUpDown5.Enabled = False
                DateTimePicker1.Update()
                DateTimePicker2.Update()
                NumericUpDown5.Update()
                Label107.Text = "Yes" : Label107.Update()
            End If

            write("#1" & Chr(13) & 14 & Chr(13))
            ss = Val(rx)
            If ss = 1 Then
                Label111.Text = "Yes" : Label111.Update()
            End If

            write("#1" & Chr(13) & 36 & Chr(13)) 'RGBW max
            s = Val(rx)
            ' Exactly 100 leaves the label alone; any other value, including 0 from an empty
            ' reply, marks it "Yes".
            If s = 100 Then
            Else
                Label113.Text = "Yes"
            End If

            write("#1" & Chr(13) & 940 & Chr(13))
            s = Val(rx)
            If s <> 0 Then
                Label109.Text = "Yes"
            End If

        Else
            ' For an "Err" reply, "#88" is still sent so the log can show the lamp's reply to it
            ' before the port is closed.
            If rx = "Err" Then
                pause(200)
                write("#88" + Chr(13))
                RTB1.Text = RTB1.Text + "!!Please check manufacturer website for latest firmware/software: " + rx + Chr(13)
                RTB1.Refresh()
                disconnect()
                Exit Sub
            End If

            ' Any other reply ends the attempt and closes the port.
            disconnect()
            RTB1.Text = RTB1.Text + "Not supported firmware.Connection attempt failed." + Chr(13)
            RTB1.Refresh()
        End If

        ' Keeps normal completion from falling into the error handler below.
        Exit Sub

' Errors from connect(), such as a busy or missing port, end up here.
err_jmp:
        RTB1.Text = RTB1.Text + Err.Description + Chr(13) + "Please check manufacturer website for latest firmware and download if available. "
        RTB1.Refresh()
    End Sub

    ''' <summary>
    ''' Opens the port named in ComboBox1 at 19200 baud, 8 data bits, no parity and one stop bit,
    ''' then enables the command buttons.
    ''' </summary>
    Private Sub connect()
        ' portcomname is kept so that disconnect can name the port in its log line.
        portcomname = ComboBox1.Text
        SerialPort1.PortName = portcomname
        SerialPort1.BaudRate = 19200
        SerialPort1.Parity = Parity.None
        SerialPort1.DataBits = 8
        SerialPort1.StopBits = StopBits.One
        SerialPort1.ReadTimeout = 10000
        SerialPort1.ReadBufferSize = 256000
        SerialPort1.WriteBufferSize = 256000
        SerialPort1.WriteTimeout = 10000
        ' Open throws if the port is missing or busy; the exception goes to the caller's On Error
        ' handler.
        SerialPort1.Open()
        SerialPort1.RtsEnable = True
        SerialPort1.DtrEnable = False
        ' Stale bytes are discarded so the first byte that write reads belongs to the reply to its
        ' own request.
        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        TSL2.Text = "Connected"
        Button5.Enabled = True
        Button16.Enabled = True
        Button17.Enabled = True
        Button18.Enabled = True
        Button23.Enabled = True
        Button25.Enabled = True
        Button49.Enabled = True
        Button26.Enabled = True
        Button6.Enabled = True
        Button7.Enabled = True
        Button1.Enabled = True
        ' The connect button and the port list stay disabled while the port is open, so the port
        ' name cannot change until disconnect turns them back on.
        Button2.Enabled = False
        ComboBox1.Enabled = False
        pause(1000)
    End Sub

    ''' <summary>
    ''' Sends one request and collects the reply into rx byte by byte until the byte 26 terminator
    ''' arrives.
    ''' </summary>
    Public Sub write(ByVal str_write As String) 'transmission function
        On Error GoTo err_jmp
        ' ASCII encoding turns any character outside ASCII into "?".
        Dim bytesToSend() As Byte = System.Text.Encoding.ASCII.GetBytes(str_write)
        pause(2)
        ' rx is emptied before the send, so a failed send leaves no earlier reply in it.
        rx = ""
        SerialPort1.Write(bytesToSend, 0, bytesToSend.Length)
        ' Only index 0 is used: each Read overwrites it, so the loop test always checks the most
        ' recent byte.
        Dim rxbuf(4000) As Byte ' reception sizing
        Refresh()
        ' The buffer starts at 0, so the loop runs at least once; the byte 26 that ends it has
        ' already been added to rx.
        While (rxbuf(0) <> 26)
            ' This spins until a byte arrives, for ReadTimeout at most; Read then waits that long
            ' again and fails into err_jmp if the lamp stays silent.
            Dim waited As Date = Now
            While (SerialPort1.BytesToRead <= 0) And (Now - waited).TotalMilliseconds < SerialPort1.ReadTimeout
            End While
            ' Read blocks for up to ReadTimeout and then throws a TimeoutException, which jumps to
            ' err_jmp.
            SerialPort1.Read(rxbuf, 0, 1)
            rx = rx + System.Text.Encoding.ASCII.GetString(rxbuf, 0, 1)
        End While
        ' Removes the terminator: the bytes "1", "2", "0", 26 leave "120". rx always holds at
        ' least that one byte here, so the length never goes below zero.
        rx = Strings.Left(rx, Len(rx) - 1)
        TS3.Text = rx
        StatusStrip1.Refresh()
        Exit Sub

' The error is cleared and not passed on, so the caller carries on and parses whatever rx holds:
' empty if the send failed, or the bytes read before a timeout.
err_jmp:
        Err.Clear()
        disconnect()
        TSL2.Text = "Disconnected."
        MsgBox("Connection attempt error.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, "Transmission error.")
    End Sub

    ''' <summary>
    ''' Closes the port and returns the buttons and the port list to their state before connecting.
    ''' </summary>
    Private Sub disconnect()
        SerialPort1.Close()
        Button2.Enabled = True
        Button5.Enabled = False
        ComboBox1.Enabled = True
        Button16.Enabled = False
        Button18.Enabled = False
        Button23.Enabled = False
        Button17.Enabled = False
        Button25.Enabled = False
        Button26.Enabled = False
        Button6.Enabled = False
        Button7.Enabled = False
        Button1.Enabled = False
        RTB1.Text = RTB1.Text + "Port #" + portcomname + " is closed." + Chr(13)
        RTB1.Refresh()
    End Sub

    ''' <summary>
    ''' Each tick resets the interval to one second.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Interval = 1000
        ' While CheckBox4 is unchecked the pickers follow the system clock; when it is checked
        ' they keep a date and time the user has set.
        If CheckBox4.Checked = False Then
            DateTimePicker3.Value = Now
            DateTimePicker4.Value = Now
        Else
        End If
        ' The date comes from DateTimePicker4 and the time from DateTimePicker3, so the two
        ' pickers together make up the clock sent to the lamp.
        yr = DateTimePicker4.Value.Year
        mh = DateTimePicker4.Value.Month
        dy = DateTimePicker4.Value.Day
        hr = DateTimePicker3.Value.Hour
        mt = DateTimePicker3.Value.Minute
        sd = DateTimePicker3.Value.Second
    End Sub

    ''' <summary>
    ''' statustx and statusrx only move the progress bar, to 100 of 200 for sending and 190 of 200
    ''' for receiving; they do not track real progress.
    ''' </summary>
    Public Sub statustx()        ' transmission progress bar control
        Refresh()
        VProgressBar1.Minimum = 0
        VProgressBar1.Maximum = 200
        VProgressBar1.Value = 100
        VProgressBar1.Update()
    End Sub

    Public Sub statusrx()
        Refresh()       ' reception progress bar control
        VProgressBar1.Minimum = 0
        VProgressBar1.Maximum = 200
        VProgressBar1.Value = 190
        VProgressBar1.Update()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        statustx()
        ' Sends "#3" followed by year minus 2000, month, day, hour, minute and second, each ended
        ' by CR and written without leading zeros, so minute 5 goes as "5". The values are those
        ' from the last timer tick.
        write("#3" & Chr(13) & yr - 2000 & Chr(13) & mh & Chr(13) & dy & Chr(13) & hr & Chr(13) & mt & Chr(13) & sd & Chr(13))
        statusrx()
    End Sub

    ''' <summary>
    ''' Reads the first two and last two characters as hours and minutes, so "07:45" gives 7*60+45 =
    ''' 465 in int_time; Val reads "7:" as 7, so "7:45" gives the same result.
    ''' </summary>
    Public Sub convert_time_int(ByVal czas As String)  ' convert time in string format to integer variable
        On Error GoTo err_jmp
        Dim hh As Integer
        Dim mm As Integer
        hh = Val(Microsoft.VisualBasic.Left(czas, 2))
        mm = Val(Microsoft.VisualBasic.Right(czas, 2))
        int_time = 60 * hh + mm

        Exit Sub
err_jmp:
        MsgBox(Err.Description)
        Err.Clear()
    End Sub

    Public Sub convert_int_time(ByVal time As Integer)
        On Error GoTo err_jmp
        Dim hh_i As Integer
        Dim mm_i As Integer
        ' Int rounds down: 75 gives 1.25, so 1 hour, and mm_i = 75 - 60 = 15, giving "01:15".
        hh_i = Int(time / 60)
        mm_i = time - (hh_i * 60)
        ' Each part under 10 gets a leading zero, so the result always has two digits on each side
        ' of the colon for values from 0 to 1439.
        If hh_i <= 9 And mm_i <= 9 Then
            str_time = "0" & hh_i & ":0" & mm_i
        ElseIf hh_i <= 9 Then
            str_time = "0" & hh_i & ":" & mm_i
        ElseIf mm_i <= 9 Then
            str_time = hh_i & ":0" & mm_i
        Else
            str_time = hh_i & ":" & mm_i
        End If
        Exit Sub
err_jmp:
        MsgBox(Err.Description)
        Err.Clear()
    End Sub

    Private Sub get_ssperiod()
        statustx()
        write("#1" + Chr(13) + "500" + Chr(13)) 'simulation time adjustment
        ' The same Double-to-Integer rounding applies here as in the connect sequence: a reply of
        ' 90 gives 2.
        NumericUpDown5.Value = Val(rx) / 60
        statusrx()
    End Sub

    ''' <summary>
    ''' Reads five settings in a fixed order; each read waits for its reply before the next request
    ''' is sent.
    ''' </summary>
    Public Sub get_data()
        get_sunrise()
        get_dpower()
        get_sunset()
        get_moonpower()
        get_ssperiod()
    End Sub
    Private Sub get_moonpower()
        statustx()
        write("#5" + Chr(13))
        Dim moon_power As Integer
        moon_power = Val(rx)
        ' NumericUpDown.Value throws if the reply falls outside the control's Minimum and Maximum,
        ' and this method has no error handler of its own, so the exception goes to its caller.
        NumericUpDown2.Value = moon_power
        statusrx()
    End Sub

    Private Sub get_sunrise()
        Dim minutes As Integer
        statustx()
        write("#1" + Chr(13) + "10" + Chr(13))
        minutes = Val(rx)
        convert_int_time(minutes)
        DateTimePicker1.Text = str_time
        statusrx()
    End Sub

    Private Sub get_dpower()
        Dim daily_power As Integer
        statustx()
        write("#4" + Chr(13))
        daily_power = Val(rx)
        NumericUpDown1.Value = daily_power   ' daily power is updated
        statusrx()
    End Sub

    Private Sub get_sunset()
        Dim minutes As Integer
        statustx()   ' transmission starts
        write("#1" + Chr(13) + "12" + Chr(13)) ' read sunset time from DrasaRex lamp
        minutes = Val(rx)
        convert_int_time(minutes)
        DateTimePicker2.Text = str_time
        statusrx()
    End Sub

    Private Sub PołożeniePlikuiniToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PołożeniePlikuiniToolStripMenuItem.Click
        ' Shows the path of the ini file in the application folder; the message is the same
        ' whether or not the file exists.
        MsgBox(My.Application.Info.DirectoryPath + "\MIREREX.ini")
    End Sub

    Private Sub Button23_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        ' The reply to "#100" is shown only in the status strip by write.
        write("#100" + Chr(13))
    End Sub

    ''' <summary>
    ''' Reads every even address from 0 to 510, which makes 256 requests, and appends each reply to
    ''' the log after a space; the progress bar maximum of 512 is never quite reached.
    ''' </summary>
    Private Sub Button24_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim adres As Integer
        RTB1.Text = RTB1.Text + "Memory saving in progress, please wait..." + Chr(13)
        RTB1.Refresh()
        VProgressBar1.Minimum = 0
        VProgressBar1.Maximum = 512
        For adres = 0 To 510 Step 2
            VProgressBar1.Value = adres
            VProgressBar1.Refresh()
            write("#1" & Chr(13) & adres & Chr(13))
            RTB1.Text = RTB1.Text + " " + rx
            RTB1.Refresh()
        Next

        RTB1.Text = RTB1.Text + "Done." + Chr(13)
        RTB1.Refresh()
    End Sub
End Class
