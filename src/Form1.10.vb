' Drives a lamp over a serial link from a Windows Forms window: each request goes out through
' write as a "#" command and lines terminated by Chr(13), and the code reads the shared rx field
' right after a request as that request's reply. "#1", address reads one register and "#2",
' address, value writes one, with addresses stepping by 2. PAR scenarios travel through
' RichTextBox1 as a comma-separated list: they are read from the lamp or built from ListBox1,
' saved to or loaded from a file as RTF, and then sent back to registers starting at 32.
' VCheckBox7 is set while a scenario sits in RichTextBox1 and is cleared after upload or export.
' Sliders and numeric boxes set manual light levels and settings at registers 930 to 984, and a
' chart draws one day's on/off power curve.
Imports System
Imports System.Drawing
Imports System.Windows
Imports System.Windows.Forms
Imports System.Threading.Thread
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "PAR  scenario"

    ''' <summary>
    ''' Reads registers 32, 34, … 832 one by one, giving (832 - 32) / 2 + 1 = 401 values. Each reply
    ''' is appended to RichTextBox1 followed by a comma, and the box's RTF is then saved to the
    ''' chosen file.
    ''' </summary>
    Private Sub Button46_Click(sender As System.Object, e As System.EventArgs) Handles Button46.Click
        Dim j As Integer
        Dim myStream As IO.StreamWriter
        Dim saveFileDialog1 As New SaveFileDialog()


        RTB1.Text = (RTB1.Text + "PAR scenario during encoding. Please wait.." + Chr(13))
        RTB1.Refresh()

        RichTextBox1.Clear()


        ' The bar's range matches the loop bounds, so every j assigned to Value lies inside it.
        VProgressBar1.Minimum = 32
        VProgressBar1.Maximum = 832


        j = 32
        Do


            VProgressBar1.Value = j
            VProgressBar1.Refresh()

            ' rx is read straight after the request, so each appended value is the reply to
            ' register j.
            write("#1" + Chr(13) + CStr(j) + Chr(13))
            RichTextBox1.Text = (RichTextBox1.Text + rx + ",")

            ' The exit test runs after the increment, so 832 is still read and the loop stops once
            ' j becomes 834.
            j = j + 2
        Loop Until j > 832

        RTB1.Text = (RTB1.Text + "PAR scenario reading is finished.." + Chr(13) + " Preparing for file export.." + Chr(13))
        RTB1.Refresh()

        saveFileDialog1.Filter =
          "DrasaRex Script [*.pss*]|*.pss|All Files [*.*]|*.*"
        saveFileDialog1.CheckPathExists = True
        saveFileDialog1.Title = "Save PAR scenario "
        saveFileDialog1.ShowDialog(Me)

        Try

            ' CreateText replaces an existing file. A cancelled dialog leaves FileName empty,
            ' CreateText throws and nothing is written; any other failure is shown.
            myStream = IO.File.CreateText(saveFileDialog1.FileName)
            myStream.Write(RichTextBox1.Rtf)

            myStream.Flush()
            myStream.Close()

        Catch ex As Exception
            If saveFileDialog1.FileName <> "" Then MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub NumericUpDown4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown4.ValueChanged

    End Sub


#End Region
#Region "Live"

    ''' <summary>
    ''' Opens the link through connect, waits 700 ms in total and sends "#88". The success line is
    ''' printed without checking any reply.
    ''' </summary>
    Private Sub Button49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button49.Click
        RTB1.Text = (RTB1.Text + "Attempting to connect DrasaRex lamp" + Chr(13))
        RTB1.Refresh()

        connect()
        pause(500)
        pause(200)
        write("#88" + Chr(13))
        RTB1.Text = (RTB1.Text + "Emergency connect the lamp has been completed successfully" + Chr(13))
        RTB1.Refresh()
        pause(500)


    End Sub

    Private Sub NChartControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub Button15_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub Button50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button50.Click


        ' Writes ComboBox3's index to register 930. With no item selected, SelectedIndex is -1 and
        ' "-1" is sent.
        write("#2" + Chr(13) + CStr(930) + Chr(13) + CStr(ComboBox3.SelectedIndex) + Chr(13))

    End Sub

    Private Sub Button51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        pointcreator.Show()
    End Sub

    Private Sub VTabPage7_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles VTabPage7.Paint

    End Sub


#End Region

    Private Sub Button41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Sends "#203" and compares the reply with the exact text "Resetting..."; any other reply,
        ' including an empty one, is reported as a failed reset.
        write("#203" + Chr(13))
        If rx <> "Resetting..." Then RTB1.Text = RTB1.Text + "Lamp did not reset." + Chr(13)


    End Sub

#Region "manual Override Light"
    ' manual overide

    Private Sub VTrackBar19_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VTrackBar19.ValueChanged
        ' Dividing by 2.5 gives the percentage shown in NumericUpDown4, and the conversion to Byte
        ' rounds to the nearest whole number, with halves going to the even one: 250 gives 100 and
        ' 101 gives 40.4, shown as 40.
        Dim slider_val As Byte
        slider_val = (VTrackBar19.Value / 2.5)

        NumericUpDown4.Value = slider_val
        ' The unscaled slider value goes to register 950. Nothing is sent unless the port is open
        ' and CheckBox3 is enabled; whether the box is ticked does not matter here.
        If SerialPort1.IsOpen = True Then
            If CheckBox3.Enabled = True Then
                write("#2" + Chr(13) + CStr(950) + Chr(13) + CStr(VTrackBar19.Value) + Chr(13))

            End If

        End If

    End Sub

    ''' <summary>
    ''' Same pattern as VTrackBar19, mirrored into NumericUpDown6 and sent to register 952.
    ''' </summary>
    Private Sub VTrackBar14_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VTrackBar14.ValueChanged
        Dim slider_val As Byte
        slider_val = (VTrackBar14.Value / 2.5)

        NumericUpDown6.Value = slider_val

        If SerialPort1.IsOpen = True Then
            If CheckBox3.Enabled = True Then

                write("#2" + Chr(13) + CStr(952) + Chr(13) + CStr(VTrackBar14.Value) + Chr(13))

            End If

        End If
    End Sub

    ''' <summary>
    ''' Mirrors into NumericUpDown9 and sends to register 956.
    ''' </summary>
    Private Sub VTrackBar13_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VTrackBar13.ValueChanged
        Dim slider_val As Byte
        slider_val = (VTrackBar13.Value / 2.5)

        NumericUpDown9.Value = slider_val

        If SerialPort1.IsOpen = True Then
            If CheckBox3.Enabled = True Then

                write("#2" + Chr(13) + CStr(956) + Chr(13) + CStr(VTrackBar13.Value) + Chr(13))

            End If

        End If
    End Sub

    ''' <summary>
    ''' Mirrors into NumericUpDown8 and sends to register 954.
    ''' </summary>
    Private Sub VTrackBar11_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VTrackBar11.ValueChanged
        Dim slider_val As Byte
        slider_val = (VTrackBar11.Value / 2.5)

        NumericUpDown8.Value = slider_val

        If SerialPort1.IsOpen = True Then
            If CheckBox3.Enabled = True Then

                write("#2" + Chr(13) + CStr(954) + Chr(13) + CStr(VTrackBar11.Value) + Chr(13))

            End If

        End If
    End Sub

    ''' <summary>
    ''' Mirrors into NumericUpDown10 and sends to register 958.
    ''' </summary>
    Private Sub VTrackBar17_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VTrackBar17.ValueChanged
        Dim slider_val As Byte
        slider_val = (VTrackBar17.Value / 2.5)

        NumericUpDown10.Value = slider_val

        If SerialPort1.IsOpen = True Then
            If CheckBox3.Enabled = True Then

                write("#2" + Chr(13) + CStr(958) + Chr(13) + CStr(VTrackBar17.Value) + Chr(13))

            End If

        End If
    End Sub

    ''' <summary>
    ''' Mirrors into NumericUpDown11 and sends to register 960.
    ''' </summary>
    Private Sub VTrackBar12_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VTrackBar12.ValueChanged
        Dim slider_val As Byte
        slider_val = (VTrackBar12.Value / 2.5)

        NumericUpDown11.Value = slider_val

        If SerialPort1.IsOpen = True Then
            If CheckBox3.Enabled = True Then

                write("#2" + Chr(13) + CStr(960) + Chr(13) + CStr(VTrackBar12.Value) + Chr(13))


            End If

        End If
    End Sub

    ''' <summary>
    ''' Mirrors into NumericUpDown12 and sends to register 964.
    ''' </summary>
    Private Sub VTrackBar18_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VTrackBar18.ValueChanged
        Dim slider_val As Byte
        slider_val = (VTrackBar18.Value / 2.5)

        NumericUpDown12.Value = slider_val

        If SerialPort1.IsOpen = True Then
            If CheckBox3.Enabled = True Then

                write("#2" + Chr(13) + CStr(964) + Chr(13) + CStr(VTrackBar18.Value) + Chr(13))

            End If

        End If
    End Sub

    ''' <summary>
    ''' Unlike the other sliders, the raw value is stored in the Byte first and divided afterwards,
    ''' so the box receives the unrounded quotient: 101 gives 40.4. The value goes to register 962.
    ''' </summary>
    Private Sub VTrackBar16_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VTrackBar16.ValueChanged
        Dim slider_val As Byte
        slider_val = (VTrackBar16.Value)

        NumericUpDown13.Value = slider_val / 2.5

        If SerialPort1.IsOpen = True Then
            If CheckBox3.Enabled = True Then
                write("#2" + Chr(13) + CStr(962) + Chr(13) + CStr(VTrackBar16.Value) + Chr(13))

            End If

        End If
    End Sub

    Private Sub Button48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button48.Click

    End Sub

    ''' <summary>
    ''' Builds a 40-entry scenario from the first 40 ListBox1 lines, which are read as fixed-column
    ''' text. Each entry adds ten values: start and duration in minutes, seven 3-character fields
    ''' and the last 4 characters. The result is 400 comma-separated values in RichTextBox1, which
    ''' Button53 later sends to registers 32 to 830.
    ''' </summary>
    Private Sub Button28_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click

        Dim cc1 As Byte
        Dim address, time_rc As Integer
        Dim str_17 As String
        Dim transfer_time As Date
        Dim duration_time As Date
        RichTextBox1.Clear()

        ' The range 0 to 39 matches cc1, so ListBox1 must hold at least 40 items.
        VProgressBar1.Maximum = 39
        VProgressBar1.Minimum = 0
        cc1 = 0
        Do
            VProgressBar1.Value = cc1
            VProgressBar1.Update()

            str_17 = (ListBox1.Items(cc1))
            ' Mid is 1-based, so characters 6 to 10 are parsed as a time through the picker. The
            ' minutes come from 60 * hour + minute, so "07:30" gives 450.
            DateTimePicker6.Text = Mid(str_17, 6, 5)
            transfer_time = (DateTimePicker6.Value)
            time_rc = (60 * transfer_time.Hour + transfer_time.Minute)
            ' address tracks the register of each field: entry n starts at 32 + 20n and each of its
            ' ten fields adds 2.
            address = (cc1 * 20)
            address = (address + 32)
            RichTextBox1.Text = (RichTextBox1.Text + CStr(time_rc) + ",")

            DateTimePicker7.Text = Mid(str_17, 14, 5)
            duration_time = (DateTimePicker7.Value)
            time_rc = (60 * duration_time.Hour + duration_time.Minute)
            address = (address + 2)
            RichTextBox1.Text = (RichTextBox1.Text + CStr(time_rc) + ",")

            ' Val reads the leading number of the field and gives 0 for a blank one. Each value
            ' must lie within the target box's Minimum and Maximum, or the assignment throws.
            NumericUpDown4.Value = (Val(Mid(str_17, 22, 3)))
            address = (address + 2)
            RichTextBox1.Text = (RichTextBox1.Text + CStr(NumericUpDown4.Value) + ",")

            NumericUpDown6.Value = (Val(Mid(str_17, 28, 3)))
            address = (address + 2)
            RichTextBox1.Text = (RichTextBox1.Text + CStr(NumericUpDown6.Value) + ",")

            NumericUpDown9.Value = (Val(Mid(str_17, 34, 3)))
            address = (address + 2)
            RichTextBox1.Text = (RichTextBox1.Text + CStr(NumericUpDown9.Value) + ",")

            NumericUpDown8.Value = (Val(Mid(str_17, 40, 3)))
            address = (address + 2)
            RichTextBox1.Text = (RichTextBox1.Text + CStr(NumericUpDown8.Value) + ",")

            NumericUpDown10.Value = (Val(Mid(str_17, 46, 3)))
            address = (address + 2)
            RichTextBox1.Text = (RichTextBox1.Text + CStr(NumericUpDown10.Value) + ",")

            NumericUpDown11.Value = (Val(Mid(str_17, 52, 3)))
            address = (address + 2)
            RichTextBox1.Text = (RichTextBox1.Text + CStr(NumericUpDown11.Value) + ",")

            NumericUpDown12.Value = (Val(Mid(str_17, 58, 3)))
            address = (address + 2)
            RichTextBox1.Text = (RichTextBox1.Text + CStr(NumericUpDown12.Value) + ",")

            ' The last field is taken from the end of the string, so it does not depend on the
            ' fixed column positions used above.
            NumericUpDown13.Value = (Val(Microsoft.VisualBasic.Right(str_17, 4)))
            address = (address + 2)
            RichTextBox1.Text = (RichTextBox1.Text + CStr(NumericUpDown13.Value) + ",")


            RichTextBox1.Update()
            ' cc1 runs from 0 to 39, so the loop makes 40 passes.
            cc1 = (cc1 + 1)
        Loop Until cc1 > 39


    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        ' A disabled box sends nothing. Because this event also fires when code changes Checked,
        ' Button99's reset passes through here as well.
        If CheckBox3.Enabled = True Then
            ' Ticking the box sends 970 = 1, unticking it 970 = 0.
            write("#2" + Chr(13) + CStr(970) + Chr(13) + CStr(If(CheckBox3.Checked, 1, 0)) + Chr(13))
        End If
    End Sub

    ''' <summary>
    ''' Sends 970 = 0 straight away, whatever state the box is in, and then clears the box.
    ''' </summary>
    Private Sub Button99_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button99.Click
        write("#2" + Chr(13) + CStr(970) + Chr(13) + CStr(0) + Chr(13))
        ' Setting Checked raises CheckedChanged, which sends 970 = 0 again while the box is
        ' enabled and was ticked.
        CheckBox3.Checked = False
    End Sub

    Private Sub VTrackBar19_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VTrackBar19.ValueChanged

    End Sub

#End Region


    ''' <summary>
    ''' Sends all eight slider values, each multiplied by 10, to the same registers the slider
    ''' handlers use (a slider at 25 sends 250). It then calls statustx, sends "#215" and checks for
    ''' the exact reply "Resetting...".
    ''' </summary>
    Private Sub Button51_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        write("#2" + Chr(13) + CStr(950) + Chr(13) + CStr(VTrackBar19.Value * 10) + Chr(13))
        write("#2" + Chr(13) + CStr(952) + Chr(13) + CStr(VTrackBar14.Value * 10) + Chr(13))
        write("#2" + Chr(13) + CStr(956) + Chr(13) + CStr(VTrackBar13.Value * 10) + Chr(13))
        write("#2" + Chr(13) + CStr(954) + Chr(13) + CStr(VTrackBar11.Value * 10) + Chr(13))
        write("#2" + Chr(13) + CStr(958) + Chr(13) + CStr(VTrackBar17.Value * 10) + Chr(13))
        write("#2" + Chr(13) + CStr(960) + Chr(13) + CStr(VTrackBar12.Value * 10) + Chr(13))
        write("#2" + Chr(13) + CStr(964) + Chr(13) + CStr(VTrackBar18.Value * 10) + Chr(13))
        write("#2" + Chr(13) + CStr(962) + Chr(13) + CStr(VTrackBar16.Value * 10) + Chr(13))
        ' Assigning Text replaces the log instead of appending to it, so the reset message below
        ' follows this heading directly.
        RTB1.Text = "Manual Override light test"

        statustx()

        write("#215" + Chr(13))
        If rx <> "Resetting..." Then RTB1.Text = RTB1.Text + "Lamp did not reset." + Chr(13)
    End Sub

    ''' <summary>
    ''' Loads a saved scenario's RTF into RichTextBox1 and ticks VCheckBox7 to mark it as waiting
    ''' for upload with Button53.
    ''' </summary>
    Private Sub Button54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button54.Click
        Dim myStream As Stream = Nothing
        Dim openFileDialog1 As New OpenFileDialog()
        Dim reader As System.IO.StreamReader


        RichTextBox1.Clear()

        openFileDialog1.Filter =
            "DrasaRex Script [*.pss*]|*.pss|All Files [*.*]|*.*"
        openFileDialog1.CheckFileExists = True
        openFileDialog1.Title = "Open PAR scenario file"
        openFileDialog1.ShowDialog(Me)

        Try

            ' A cancelled dialog leaves FileName empty and loading fails into the Catch, which
            ' ends here without the checkbox and status lines below.
            myStream = openFileDialog1.OpenFile()

            reader = File.OpenText(openFileDialog1.FileName)
            RichTextBox1.Rtf = reader.ReadToEnd

        Catch Ex As Exception
            If openFileDialog1.FileName <> "" Then MsgBox(Ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            ' Finally also runs after the Exit Sub in the Catch, so whatever was opened gets
            ' closed on failure too.
            If reader IsNot Nothing Then reader.Close()
            If myStream IsNot Nothing Then myStream.Close()
        End Try

        RichTextBox1.Update()

        VCheckBox7.Checked = True
        VCheckBox7.Update()

        RTB1.Text = "PAR scenario loaded to temporary memory."
        RTB1.Text = "Use 'Send scenario to lamp memory' button for sending program to lamp memory."
    End Sub

    ''' <summary>
    ''' Uploads RichTextBox1's comma list: value n goes to register 32 + 2n, followed by a closing
    ''' write of 948 = 0 that lets Button55 export again.
    ''' </summary>
    Private Sub Button53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button53.Click
        Dim address As Integer
        Dim value_index As Long
        Dim value_text As String
        Dim text_source() As String
        Dim real_len As Integer

        'dim shorter array for data points i.e. period off
        text_source = Split(RichTextBox1.Text, ",")
        ' real_len is the index of the last kept piece. If no piece has text it stays -1, ReDim
        ' leaves an empty array and no value is sent.
        real_len = -1

        For counter_do_2 As Integer = 0 To text_source.Length - 1
            If text_source(counter_do_2) <> "" Then
                real_len = real_len + 1
                text_source(real_len) = text_source(counter_do_2)
            End If
        Next

        ReDim Preserve text_source(real_len)


        address = 0

        VCircularProgressBar1.Maximum = text_source.Length - 1
        VCircularProgressBar1.Minimum = 0

        For value_index = 0 To text_source.Length - 1

            VCircularProgressBar1.Value = value_index
            VCircularProgressBar1.Update()

            value_text = text_source(value_index)

            ' For n = 3 the address is 3 * 2 + 32 = 38, the same layout the read loops and
            ' Button28 use.
            address = (value_index * 2)
            address = (address + 32)
            write("#2" + Chr(13) + CStr(address) + Chr(13) + value_text + Chr(13))
            ' With 200 ms per write, 400 values take about 80 seconds, and the window is busy
            ' during that time.
            pause(200)
            RTB1.Text = "PAR scenario uploading process. Please wait..."

        Next
        RTB1.Text = "PAR scenario sended succesfull!"

        VCheckBox7.Checked = False
        VCheckBox7.Update()
        ' Register 948 = 0 is the condition Button55 checks before it reads the scenario back.
        write("#2" + Chr(13) + CStr(948) + Chr(13) + CStr(0) + Chr(13))

    End Sub
#Region "PAR scenario import export"

#End Region


    ''' <summary>
    ''' Export runs only when register 948 reads back 0. Val of an empty or non-numeric reply is
    ''' also 0, so such a reply lets the export go ahead. It reads registers 32 to 890 step 2, 430
    ''' values, and saves them like Button46.
    ''' </summary>
    Private Sub Button55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button55.Click
        Dim i As Integer
        Dim myStream As IO.StreamWriter
        Dim saveFileDialog1 As New SaveFileDialog()
        Dim mode As Byte

        write("#1" + Chr(13) + CStr(948) + Chr(13))
        mode = Val(rx)

        If mode = 0 Then

            RTB1.Text = (RTB1.Text + "PAR scenario during encoding. Please wait.." + Chr(13))
            RTB1.Refresh()

            RichTextBox1.Clear()


            VProgressBar2.Minimum = 32
            VProgressBar2.Maximum = 890


            i = 32
            Do


                VProgressBar2.Value = i
                VProgressBar2.Refresh()

                write("#1" + Chr(13) + CStr(i) + Chr(13))
                RichTextBox1.Text = (RichTextBox1.Text + rx + ",")

                i = i + 2
            Loop Until i > 890

            RTB1.Text = (RTB1.Text + "PAR scenario reading is finished.." + Chr(13) + " Preparing for file export.." + Chr(13))
            RTB1.Refresh()

            ' VCheckBox7 stays ticked while the file is written and is cleared afterwards, whether
            ' the save succeeded or failed.
            VCheckBox7.Checked = True
            VCheckBox7.Update()

            saveFileDialog1.Filter =
              "DrasaRex Script [*.pss*]|*.pss|All Files [*.*]|*.*"
            saveFileDialog1.CheckPathExists = True
            saveFileDialog1.Title = "Save PAR scenario "
            saveFileDialog1.ShowDialog(Me)

            Try

                myStream = IO.File.CreateText(saveFileDialog1.FileName)
                myStream.Write(RichTextBox1.Rtf)

                myStream.Flush()
                myStream.Close()

                ' The message is added only when the file was written without an exception.
                RTB1.Text = (RTB1.Text + "PAR scenario exported to file.." + Chr(13) + " Restart app before opening file.." + Chr(13))
            Catch ex As Exception
                If saveFileDialog1.FileName <> "" Then MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try

            VCheckBox7.Checked = False
            VCheckBox7.Update()

        End If


    End Sub

    Private Sub NumericUpDown13_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown13.ValueChanged

    End Sub

    Private Sub NumericUpDown9_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown9.ValueChanged

    End Sub

    Private Sub NumericUpDown8_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown8.ValueChanged

    End Sub

    Private Sub NumericUpDown10_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown10.ValueChanged

    End Sub

    Private Sub NumericUpDown11_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown11.ValueChanged

    End Sub

    Private Sub NumericUpDown12_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown12.ValueChanged

    End Sub

    Private Sub GroupBox16_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox16.Enter

    End Sub


    ''' <summary>
    ''' Writes the seven boxes to registers 972 to 984, stepping by 2, in the same order that
    ''' Button58 reads them back.
    ''' </summary>
    Private Sub Button52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button52.Click
        write("#2" + Chr(13) + CStr(972) + Chr(13) + CStr(VNumericUpDown1.Value) + Chr(13))
        write("#2" + Chr(13) + CStr(974) + Chr(13) + CStr(VNumericUpDown2.Value) + Chr(13))
        write("#2" + Chr(13) + CStr(976) + Chr(13) + CStr(VNumericUpDown3.Value) + Chr(13))
        write("#2" + Chr(13) + CStr(978) + Chr(13) + CStr(VNumericUpDown4.Value) + Chr(13))
        write("#2" + Chr(13) + CStr(980) + Chr(13) + CStr(VNumericUpDown5.Value) + Chr(13))
        write("#2" + Chr(13) + CStr(982) + Chr(13) + CStr(VNumericUpDown6.Value) + Chr(13))
        write("#2" + Chr(13) + CStr(984) + Chr(13) + CStr(VNumericUpDown7.Value) + Chr(13))
    End Sub

    Private Sub Button58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button58.Click
        Dim mode As Integer

        ' Each reply is turned into a number with Val, so a non-numeric reply becomes 0. A value
        ' outside the box's Minimum and Maximum makes the assignment throw and stops the remaining
        ' reads.
        write("#1" + Chr(13) + CStr(972) + Chr(13))
        mode = Val(rx)
        VNumericUpDown1.Value = mode

        write("#1" + Chr(13) + CStr(974) + Chr(13))
        mode = Val(rx)
        VNumericUpDown2.Value = mode

        write("#1" + Chr(13) + CStr(976) + Chr(13))
        mode = Val(rx)
        VNumericUpDown3.Value = mode

        write("#1" + Chr(13) + CStr(978) + Chr(13))
        mode = Val(rx)
        VNumericUpDown4.Value = mode

        write("#1" + Chr(13) + CStr(980) + Chr(13))
        mode = Val(rx)
        VNumericUpDown5.Value = mode

        write("#1" + Chr(13) + CStr(982) + Chr(13))
        mode = Val(rx)
        VNumericUpDown6.Value = mode

        write("#1" + Chr(13) + CStr(984) + Chr(13))
        mode = Val(rx)
        VNumericUpDown7.Value = mode
    End Sub

    Private Sub DateTimePicker5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker5.ValueChanged
        Dim now_time As Date
        Dim ref_time As Date
        Dim time_int As Integer


        ' time_int counts the whole days from the day before the constructed reference date up to
        ' the picked value, so one day after the reference date gives 2.
        now_time = (DateTimePicker5.Value)
        ref_time = New Date(2000, 1, 1).AddDays(-1)
        time_int = now_time.Subtract(ref_time).Days
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' When CheckBox8 is ticked, draws one day as a trapezoid on a 0 to 1440 axis. The line is zero
    ''' until the on time, rises to NumericUpDown1's level over NumericUpDown5 units, holds until
    ''' the off time and falls over the same span.
    ''' </summary>
    Private Sub NumericUpDown5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown5.ValueChanged
        Dim time_rem_1, time_rem_2 As Integer
        Dim time_on, time_off As Integer

        If CheckBox8.Checked = True Then
            Chart1.Series("UART").Points.Clear()

            convert_time_int(DateTimePicker1.Text)
            ' time_on is copied from int_time right after the call and before the next
            ' convert_time_int call. With an on time of 360 and a ramp of 30, the rise runs from
            ' (360, 0) to (390, level).
            time_on = int_time
            time_rem_1 = (time_on + NumericUpDown5.Value)

            convert_time_int(DateTimePicker2.Text)
            time_off = int_time
            time_rem_2 = (time_off + NumericUpDown5.Value)

            ' The points are added in order from left to right, and the Line chart joins them in
            ' that order. The endpoints (0, 0) and (1440, 0) pin the curve to the full axis.
            Chart1.Series("UART").Points.AddXY(0, 0)
            Chart1.Series("UART").Points.AddXY(time_on, 0)

            Chart1.Series("UART").Points.AddXY(time_rem_1, NumericUpDown1.Value)
            Chart1.Series("UART").Points.AddXY(time_off, NumericUpDown1.Value)

            Chart1.Series("UART").Points.AddXY(time_rem_2, 0)
            Chart1.Series("UART").Points.AddXY(1440, 0)

            Chart1.Series("UART").ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.ChartAreas("ChartArea1").AxisX.Minimum = 0
            Chart1.ChartAreas("ChartArea1").AxisX.Maximum = 1440

            Chart1.ChartAreas("ChartArea1").AxisY.Minimum = 0
            Chart1.ChartAreas("ChartArea1").AxisY.Maximum = 100
            Chart1.ChartAreas("ChartArea1").AxisY.Interval = 20
            Chart1.ChartAreas("ChartArea1").AxisY.IntervalOffset = 20
            Chart1.ChartAreas("ChartArea1").AxisY.Title = "power [%]"

            Chart1.ChartAreas("ChartArea1").AxisX.MinorGrid.Enabled = True
            Chart1.ChartAreas("ChartArea1").AxisX.MajorGrid.Enabled = True
            ' On the 0 to 1440 axis, minor grid lines fall every 180 units, making 8 bands, and
            ' major ones every 720, halving the day.
            Chart1.ChartAreas("ChartArea1").AxisX.MinorGrid.Interval = 180
            Chart1.ChartAreas("ChartArea1").AxisX.MajorGrid.Interval = 720

            Chart1.ChartAreas("ChartArea1").AxisX.Title = " Day"
        End If

    End Sub

End Class
