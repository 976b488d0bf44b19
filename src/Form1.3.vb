' Lets the user upload lamp firmware over the serial port, erase lamp memory and edit the PAR
' table held in ListBox1. The upload copies the chosen file into a buffer and pads it to whole
' 128-byte blocks. It then sends each block with a block number, that number's complement and a
' one-byte sum, and waits for 6 before sending the next. Each PAR table row is fixed-width text:
' Button3 and Button6 build rows from the controls, and read_item splits the selected row back
' into them. str_filename is passed from open_flash to the upload, and lc stops read_item from
' running while a row is being replaced.
Imports System.IO
Imports System.IO.Ports
Imports System.Text
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by open_flash from the file dialog; an empty string means the dialog was cancelled,
    ''' which Button25 checks before opening anything.
    ''' </summary>
    Public str_filename As String

    ''' <summary>
    ''' Guard flag: 1 while Button3 replaces a ListBox1 row, so ListBox1_SelectedIndexChanged does
    ''' not reload the controls halfway through; 0 otherwise.
    ''' </summary>
    Public lc As Byte

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label

    ''' <summary>
    ''' Each block goes out as 1 (SOH), the block number, 255 minus that number, 128 data bytes and
    ''' the low byte of their sum. Every block must be answered with 6 (ACK); after the last block 4
    ''' (EOT) is sent. Any other reply jumps to fw_error.
    ''' </summary>
    Private Sub Button25_Click(sender As System.Object, e As System.EventArgs) Handles Button25.Click
        RTB1.Text = RTB1.Text & "Choose firmware file for uploading... " & vbCr
        RTB1.Refresh()

        open_flash()

        If (str_filename = "") Then
            RTB1.Text = RTB1.Text & "Cancelled." & vbCr
            RTB1.Refresh()
            Exit Sub
        End If

        GroupBox27.Text = "Memory firmware upgrade progress"

        Dim strm As System.IO.FileStream 'Declare a Filestream data type to read the bin file
        Dim binreader As BinaryReader

        Dim I As Integer 'Used as loop variable
        Dim DataArr() As Byte
        Dim ChS() As Byte
        Dim fill_size As Integer
        Dim control As Byte
        Dim fill As Integer
        Dim firmware_len As Integer

        ' Opened read-only; the reader is closed once the whole file has been copied into
        ' bin_memory.
        strm = New FileStream(str_filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)

        binreader = New BinaryReader(strm)

        ' Indexes 0 to 64000, so the image plus its padding must fit in 64001 bytes.
        Dim bin_memory(64000) As Byte

        ReDim ChS(128)

        Dim checksum As Integer
        Dim reply As Object

        RTB1.Text = RTB1.Text & "Firmware image choosed. CRC calculating..." & vbCr
        RTB1.Refresh()

        Dim n, block_end As Integer

        For n = 0 To binreader.BaseStream.Length - 1
            bin_memory(n) = binreader.ReadByte
        Next
        ' When a For loop ends, its variable is one past the end value, so n now equals the file
        ' length.
        firmware_len = n
        binreader.Close()

        'This part needed for fill empty read data from bin file
        fill_size = CInt(firmware_len / 128)
        ' CInt rounds to the nearest whole number, so the block count can come out one too high; a
        ' negative remainder shows this and steps it down. With 200 bytes, 200/128 rounds to 2,
        ' the remainder is 200-256=-56, so the count becomes 1 and the remainder 72. With 300
        ' bytes, the count is 2 and the remainder 44.
        fill = firmware_len - (fill_size * 128) 'Do pozivica
        If (fill < 0) Then
            fill_size = fill_size - 1
            fill = firmware_len - (fill_size * 128) 'Do poziva
        End If
        fill = 128 - fill
        ' Pads with 26 from firmware_len through firmware_len+fill inclusive. With 300 bytes, fill
        ' is 84 and indexes 300 to 384 are set. A length that is already a multiple of 128 gets
        ' fill 128, which adds a whole block of 26s.
        For i = firmware_len To firmware_len + fill
            bin_memory(i) = 26
        Next
        ' Now an exact block count: 300 bytes pad to 384, which is 3 blocks.
        fill_size = CInt((firmware_len + fill) / 128)
        firmware_len = firmware_len + fill

        VProgressBar1.Minimum = 0
        ' The block loop sets Value to each byte index sent, so the bar tracks bytes rather than
        ' blocks.
        VProgressBar1.Maximum = firmware_len

        Dim idx As Byte
        Dim b As Integer
        Dim byte_ch As Byte

        idx = 0
        B = 0
        control = 1

        RTB1.Text = RTB1.Text & "Temporary memory preparing... " & vbCr
        RTB1.Refresh()

        ' If the port is already open, the lamp is sent a reset request here and must confirm it.
        ' Otherwise connect() is called and no reset request or reply check happens.
        If SerialPort1.IsOpen = True Then
            SerialPort1.DiscardInBuffer()
            SerialPort1.DiscardOutBuffer()
            ' This "#2", 2, 0 command is answered by "#2", 2, 1 after EOT; Button26 also ends with
            ' 2, 1.
            write("#2" & vbCr & "2" & vbCr & "0" & vbCr)
            pause(1000)
            RTB1.Text = RTB1.Text & "Sending RESET request to communication port... " & SerialPort1.PortName & vbCr
            RTB1.Refresh()
            write("#100" & vbCr)
            ' Goes on only if rx equals exactly "Resetting...", the reply expected to #100.
            If rx <> "Resetting..." Then RTB1.Text = RTB1.Text & "Lamp did not reset." & vbCr : Exit Sub
            RTB1.Text = RTB1.Text & "Lamp resetted, firmware update in progress... Used file - " & str_filename & "  Please wait..." & vbCr
            RTB1.Refresh()
        Else
            connect()
        End If

        ' Handshake: "{" is resent until the lamp sends anything, for ReadTimeout at most, then
        ' incoming bytes are dropped until a 21 (NAK) arrives; the 1 (SOH) below opens block 1.
        Dim waited As Date = Now
        Do
            SerialPort1.Write("{")
        Loop Until SerialPort1.BytesToRead > 0 Or (Now - waited).TotalMilliseconds > SerialPort1.ReadTimeout

        ' Discards whatever arrives before the 21; each ReadByte waits at most ReadTimeout before
        ' SerialPort throws.
        Do
        Loop Until SerialPort1.ReadByte = 21

        SerialPort1.Write(Chr(1))

        ' control is 0 on the first pass, so block 1 uses idx 1 and B 1 without incrementing. Its
        ' SOH has already been sent, which is why the SOH below is skipped when B is 1.
        control = 0
        idx = 1
        B = 1

        Do
            If control = 1 Then
                ' Block numbers go out as one byte, so block 256 is numbered 0 again.
                idx = (idx + 1) Mod 256
                B = B + 1
            End If

            If (B > 1) And (B <= fill_size) Then
                SerialPort1.Write(Chr(1))
            End If

            ' Reached once the last block has been acknowledged. EOT is sent, then a 5-second
            ' pause, then the closing "#2", 2, 1 command, before returning normally.
            If B > fill_size Then
                SerialPort1.Write(Chr(4))
                RTB1.Text = RTB1.Text & "Saving configuration..." & vbCr
                RTB1.Refresh()
                pause(5000)
                write("#2" & vbCr & "2" & vbCr & "1" & vbCr)
                RTB1.Text = RTB1.Text & "Firmware updated" & vbCr

                VProgressBar1.Value = 0
                VProgressBar1.Refresh()

                Exit Sub
            End If

            ReDim DataArr(0)

            DataArr(0) = idx

            SerialPort1.Write(DataArr, 0, 1)

            ' Block B covers bytes (B-1)*128 to B*128-1; block 3 is bytes 256 to 383.
            block_end = B * 128
            n = block_end - 128

            ' Complement of the block number: block 3 sends 252.
            byte_ch = 255 - idx '#CRC4

            ReDim DataArr(0)

            DataArr(0) = byte_ch

            SerialPort1.Write(DataArr, 0, 1)

            byte_ch = 0
            checksum = 0

            ' Bytes are written one at a time. The Integer sum cannot wrap within a block, since
            ' its largest value is 128*255=32640.
            For i = n To block_end - 1

                ReDim ChS(0)

                ChS(0) = bin_memory(i)

                SerialPort1.Write(ChS, 0, 1)

                checksum = checksum + bin_memory(i)

                VProgressBar1.Value = i
                VProgressBar1.Update()

            Next

            ' On a little-endian machine the first byte is the low byte, i.e. the sum mod 256: a
            ' sum of 300 (0x12C) gives 44.
            ChS = BitConverter.GetBytes(checksum)
            checksum = Val(ChS(0).ToString)

            ReDim ChS(0)

            ChS(0) = checksum

            SerialPort1.Write(ChS, 0, 1)

            checksum = 0

            ' The reply is awaited for ReadTimeout at most; ReadByte then fails if none came.
            waited = Now
            Do
            Loop Until SerialPort1.BytesToRead > 0 Or (Now - waited).TotalMilliseconds > SerialPort1.ReadTimeout

            ' Compared with 6 (ACK); any other byte ends the transfer.
            reply = SerialPort1.ReadByte()

            If reply <> 6 Then
                GoTo fw_error
            End If

            control = 1
        Loop
' Reached only when a block is not acknowledged. It logs the block number byte, the block count
' and the reply, then closes and disposes the port.
fw_error:
        RTB1.Text = RTB1.Text & idx & " " & B & " " & reply & " CRC ERROR" & Chr(13)
        SerialPort1.Close()
        SerialPort1.Dispose()

    End Sub

    Public Sub open_flash()

        ' Cleared first, so cancelling the dialog leaves an empty name rather than the previous
        ' file.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "DrasaRex LED flash files (*.bin)|*.BIN"
        OpenFileDialog1.ShowDialog()

        str_filename = OpenFileDialog1.FileName

        If str_filename = "" Then
            Exit Sub
        End If

        Me.Refresh()

        ' Button18 is enabled only after a file has actually been chosen.
        Button18.Enabled = True

    End Sub

    ''' <summary>
    ''' Runs only after a Yes in the confirmation box. It walks the second field of the "#2" command
    ''' over the even numbers 0 to 2000, then sends the same reset command that Button25 uses.
    ''' </summary>
    Private Sub Button26_Click(sender As System.Object, e As System.EventArgs) Handles Button26.Click

        Dim result As Integer = 0

        result = MsgBox("Are you sure that you want to erase lamp memory. After this operation your lamp will not work properly and it will work only in service mode.", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirm action")
        Me.Refresh()
        If result = MsgBoxResult.Yes Then
            result = 0
            RTB1.Text = RTB1.Text & "Memory erasing, please wait..." & vbCr
            RTB1.Refresh()
            VProgressBar1.Minimum = 0
            VProgressBar1.Maximum = 2000
            ' Every even k from 0 to 2000 gets value 0, except k=2, which gets 1. That matches the
            ' 0 to 2000 range set on the progress bar.
            For k = 0 To 2000 Step 2
                If k = 2 Then
                    write("#2" & vbCr & k & vbCr & 1 & vbCr)
                Else
                    write("#2" & vbCr & k & vbCr & 0 & vbCr)
                End If

                VProgressBar1.Value = k
                VProgressBar1.Update()
                Me.Refresh()
            Next
            write("#2" & vbCr & "2" & vbCr & "1" & vbCr)
            RTB1.Text = RTB1.Text & "Done." & vbCr
            RTB1.Refresh()

            write("#100" & vbCr)

        Else
            RTB1.Text = RTB1.Text & "Cancelled." & vbCr
            RTB1.Refresh()
        End If

    End Sub

    Private Sub Button27_Click(sender As System.Object, e As System.EventArgs)
        ' Refreshing before get_data makes the first line visible while get_data runs; "Done."
        ' appears only after it returns.
        RTB1.Text = RTB1.Text & "Reading lamp setting process in progress. Please wait..." & vbCr
        RTB1.Refresh()

        get_data()
        RTB1.Text = RTB1.Text & "Done." & vbCr
        RTB1.Refresh()
    End Sub

    ''' <summary>
    ''' Every append to RTB1.Text raises TextChanged, so scrolldown runs after each log line.
    ''' </summary>
    Private Sub RTB1_TextChanged(sender As System.Object, e As System.EventArgs) Handles RTB1.TextChanged
        scrolldown()
    End Sub

    Private Sub VTrackBar1_Scroll_1(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VTrackBar1.Scroll
        ' The slider value is shown in hundreds: 45 reads "4500K".
        Label9.Text = VTrackBar1.Value.ToString & "00K"

        '#1 410 value
        write("#1" & vbCr & "410" & vbCr)

        ' rx is read right after the write, so it holds the lamp's reply to "#1", 410.
        Dim val_cct, temp_val As String

        val_cct = Val(rx)
        temp_val = VTrackBar1.Value

    End Sub

    ''' <summary>
    ''' Writes the controls back into the selected row in the fixed-width layout read_item parses,
    ''' then re-reads the row so sliders and labels follow the new values.
    ''' </summary>
    Private Sub Button3_Click_1(sender As System.Object, e As System.EventArgs) Handles Button3.Click

        lc = 1

        If ListBox1.SelectedItem = Nothing Then
            MsgBox("Select item!")
        Else
            Dim A As String
            Dim sel As Integer
            sel = ListBox1.SelectedIndex
            ' The row number is the index plus one, in two digits. The three-space separators keep
            ' every column at the position read_item expects.
            A = Format((sel + 1), "00") & "   "

            A = A & DateTimePicker6.Text & "   " & DateTimePicker7.Text & "   "

            A = A & Format(NumericUpDown4.Value, "000") & "   "
            A = A & Format(NumericUpDown14.Value, "000") & "   "
            A = A & Format(NumericUpDown6.Value, "000") & "   "
            A = A & Format(NumericUpDown9.Value, "000") & "   "
            A = A & Format(NumericUpDown8.Value, "000") & "   "
            A = A & Format(NumericUpDown10.Value, "000") & "   "
            A = A & Format(NumericUpDown11.Value, "000") & "   "
            A = A & Format(NumericUpDown12.Value, "000") & "   "
            A = A & Format(NumericUpDown13.Value, "000")

            ListBox1.Items.Item(sel) = A
        End If

        lc = 0

        ' Called directly because lc suppressed the selection-change reload while the row was
        ' replaced.
        read_item()

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If lc = 1 Then
            Exit Sub
        End If

        read_item()
    End Sub

    Private Sub read_item()

        Dim A As String

        If ListBox1.SelectedItem Is Nothing Then
            Exit Sub
        End If

        A = ListBox1.SelectedItem.ToString

        ' Mid is 1-based. In "01   00:00   00:00   100   100 ...", the times sit at columns 6 and
        ' 14, and the values start at column 22 and every 6 columns after that.
        DateTimePicker6.Text = Mid(A, 6, 5)
        DateTimePicker7.Text = Mid(A, 14, 5)

        NumericUpDown4.Value = Val(Mid(A, 22, 3))
        Label70.Text = Val(Mid(A, 22, 3))
        ' Sliders get the value times 2.5: 40 gives 100, 100 gives 250.
        VTrackBar19.Value = Val(Mid(A, 22, 3)) * 2.5

        NumericUpDown14.Value = Val(Mid(A, 28, 3))
        Label70.Text = Val(Mid(A, 28, 3))
        VTrackBar21.Value = Val(Mid(A, 28, 3)) * 2.5

        NumericUpDown6.Value = Val(Mid(A, 34, 3))
        Label69.Text = Val(Mid(A, 34, 3))
        VTrackBar14.Value = Val(Mid(A, 34, 3)) * 2.5

        NumericUpDown9.Value = Val(Mid(A, 40, 3))
        Label68.Text = Val(Mid(A, 40, 3))
        VTrackBar13.Value = Val(Mid(A, 40, 3)) * 2.5

        NumericUpDown8.Value = Val(Mid(A, 46, 3))
        Label71.Text = Val(Mid(A, 46, 3))
        VTrackBar11.Value = Val(Mid(A, 46, 3)) * 2.5

        NumericUpDown10.Value = Val(Mid(A, 52, 3))
        Label72.Text = Val(Mid(A, 52, 3))
        VTrackBar17.Value = Val(Mid(A, 52, 3)) * 2.5

        NumericUpDown11.Value = Val(Mid(A, 58, 3))
        Label73.Text = Val(Mid(A, 58, 3))
        VTrackBar12.Value = Val(Mid(A, 58, 3)) * 2.5

        NumericUpDown12.Value = Val(Mid(A, 64, 3))
        Label74.Text = Val(Mid(A, 64, 3))
        VTrackBar18.Value = Val(Mid(A, 64, 3)) * 2.5

        ' The last column is taken with Right(A, 4); " 100" becomes 100 because Val skips the
        ' leading space.
        NumericUpDown13.Value = Val(Microsoft.VisualBasic.Right(A, 4))
        Label75.Text = Val(Microsoft.VisualBasic.Right(A, 4))
        VTrackBar16.Value = Val(Microsoft.VisualBasic.Right(A, 4)) * 2.5

    End Sub

    Private Sub Button6_Click_1(sender As System.Object, e As System.EventArgs) Handles Button6.Click

        write("#1" & vbCr & "948" & vbCr)

        Dim param_add, val_par As Integer
        Dim A As String
        Dim program_mounted As Byte

        ' 1 in the reply to "#1", 948 means a program is mounted, and then the table is not read;
        ' the two Ifs below are mutually exclusive.
        program_mounted = Val(rx)

        If program_mounted <> 1 Then

            Dim n As Integer

            n = 0

            VCircularProgressBar1.Minimum = 0
            VCircularProgressBar1.Maximum = 38
            n = 0

            ' ListBox1 must already hold the 40 rows that Form1_Load and Button8 create, since rows
            ' 0 to 38 are replaced by index rather than added.
            For k = 0 To 38
                VCircularProgressBar1.Value = n
                VCircularProgressBar1.Update()

                ' Rows are 22 apart and hold 11 values 2 apart. Row 0 reads 32 to 52 and row 1
                ' starts at 54, so the rows are contiguous; row 38 reads 868 to 888.
                param_add = (n * 22) + 32
                write("#1" & vbCr & param_add & vbCr)
                val_par = Val(rx)
                ' The two time fields go through convert_int_time, which leaves the text in
                ' str_time.
                convert_int_time(val_par)
                DateTimePicker6.Text = str_time

                param_add = param_add + 2
                write("#1" & vbCr & param_add & vbCr)
                val_par = Val(rx)
                convert_int_time(val_par)
                DateTimePicker7.Text = str_time

                param_add = param_add + 2
                write("#1" & vbCr & param_add & vbCr)
                val_par = Val(rx)
                NumericUpDown4.Value = val_par

                param_add = param_add + 2
                write("#1" & vbCr & param_add & vbCr)
                val_par = Val(rx)
                NumericUpDown14.Value = val_par

                param_add = param_add + 2
                write("#1" & vbCr & param_add & vbCr)
                val_par = Val(rx)
                NumericUpDown6.Value = val_par

                param_add = param_add + 2
                write("#1" & vbCr & param_add & vbCr)
                val_par = Val(rx)
                NumericUpDown9.Value = val_par

                param_add = param_add + 2
                write("#1" & vbCr & param_add & vbCr)
                val_par = Val(rx)
                NumericUpDown8.Value = val_par

                param_add = param_add + 2
                write("#1" & vbCr & param_add & vbCr)
                val_par = Val(rx)
                NumericUpDown10.Value = val_par

                param_add = param_add + 2
                write("#1" & vbCr & param_add & vbCr)
                val_par = Val(rx)
                NumericUpDown11.Value = val_par

                param_add = param_add + 2
                write("#1" & vbCr & param_add & vbCr)
                val_par = Val(rx)
                NumericUpDown12.Value = val_par

                param_add = param_add + 2
                write("#1" & vbCr & param_add & vbCr)
                val_par = Val(rx)
                NumericUpDown13.Value = val_par

                ' Built the same way as in Button3, so read_item can parse rows loaded from the
                ' lamp.
                A = Format((n + 1), "00") & "   "
                A = A & DateTimePicker6.Text & "   " & DateTimePicker7.Text & "   "

                A = A & Format(NumericUpDown4.Value, "000") & "   "
                A = A & Format(NumericUpDown14.Value, "000") & "   "
                A = A & Format(NumericUpDown6.Value, "000") & "   "
                A = A & Format(NumericUpDown9.Value, "000") & "   "
                A = A & Format(NumericUpDown8.Value, "000") & "   "
                A = A & Format(NumericUpDown10.Value, "000") & "   "
                A = A & Format(NumericUpDown11.Value, "000") & "   "
                A = A & Format(NumericUpDown12.Value, "000") & "   "
                A = A & Format(NumericUpDown13.Value, "000")

                ListBox1.Items.Item(n) = A

                ListBox1.Update()
                n = n + 1

            Next

            RTB1.Text = RTB1.Text & "PAR table loaded.." & vbCr
            RTB1.Refresh()

        End If

        If program_mounted = 1 Then
            RTB1.Clear()
            RTB1.Text = RTB1.Text & "Bali PAR Program mounted. Reading PAR table from lamp disabled." & vbCr
            RTB1.Refresh()

        End If

    End Sub

    Private Sub Button8_Click_1(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        default_table()
    End Sub

    ' Fills the PAR table with its 40 default rows, 00:00 times and every value 100, in the
    ' column layout read_item expects; Form1_Load and Reset table both start from these.
    Private Sub default_table()
        ' index runs 1 to 40, and Format "00" turns it into the row labels "01" to "40".
        Dim index As Byte
        ListBox1.Items.Clear()
        For index = 1 To 40
            ListBox1.Items.Add(Format(index, "00") & "   00:00" & "   00:00   " & Format(100, "000") & "   " & Format(100, "000") & "   " & Format(100, "000") & "   " & Format(100, "000") & "   " & Format(100, "000") & "   " & Format(100, "000") & "   " & Format(100, "000") & "   " & Format(100, "000") & "   " & Format(100, "000"))
        Next index
    End Sub

End Class
