' Sends preset and user-supplied address/value writes through the form's write helper. Each
' message is a "#2" tag, an address and a value, separated by carriage returns. One button picks
' one of eight preset value sets from the ListBox2 selection and writes them in a fixed order,
' then marks VCheckBox8 and echoes the index in Label88. Another button writes a setup block, then
' streams the comma-separated values in RichTextBox2 into consecutive even addresses starting at
' 32, updating VProgressBar2 and RTB1 and finally checking VCheckBox7. All of this runs on the UI
' thread inside click handlers.
Imports System.IO.Ports
Imports System
Imports System.Windows.Forms
Imports System.Drawing.Color
Imports VIBlend.Utilities
Imports VIBlend.WinForms.Controls
Imports VIBlend.WinForms.DataGridView
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Threading.Thread
Imports System.Drawing.Printing
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checked at the end of the Button24 upload to show the sequence finished; nothing here clears
    ''' it again.
    ''' </summary>
    Protected Friend WithEvents VCheckBox7 As VIBlend.WinForms.Controls.vCheckBox

    ''' <summary>
    ''' Every branch writes the same addresses in the same order: 942 and 944, then 906, 908, 904,
    ''' 902, 910, 912, 914, 916 and 918, then 940=1, 4=600, 6=1080 and 18=7200. Only the values for
    ''' 942, 944 and 906 to 918 differ between presets. For example, index 2 sends 942=50, 944=2 and
    ''' 910=80, while index 5 sends 942=50, 944=3 and 100 for every address from 902 to 916.
    ''' </summary>
    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        ' Each If compares against a different constant, so at most one block runs. With no
        ' selection (SelectedIndex -1) or an index above 7, the handler sends nothing and leaves
        ' the checkbox and label unchanged.
        If ListBox2.SelectedIndex = 0 Then
            write("#2" & vbCr & 942 & vbCr & 30 & vbCr)
            write("#2" & vbCr & 944 & vbCr & 1 & vbCr)
            VCheckBox8.Checked = True
            ' Update repaints the checkbox at once, before the remaining writes run inside this
            ' handler, instead of only after the handler returns.
            VCheckBox8.Update()
            write("#2" & vbCr & 906 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 908 & vbCr & 90 & vbCr)
            write("#2" & vbCr & 904 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 902 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 910 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 912 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 914 & vbCr & 40 & vbCr)
            write("#2" & vbCr & 916 & vbCr & 40 & vbCr)
            write("#2" & vbCr & 918 & vbCr & 40 & vbCr)
         
            ' The integer index is converted implicitly to text, and Update paints it immediately
            ' for the same reason as the checkbox.
            Label88.Text = ListBox2.SelectedIndex
            Label88.Update()
            ' These four closing writes are identical in every preset and always follow the preset
            ' values.
            write("#2" & vbCr & 940 & vbCr & 1 & vbCr)
            write("#2" & vbCr & 4 & vbCr & 600 & vbCr)
            write("#2" & vbCr & 6 & vbCr & 1080 & vbCr)
            write("#2" & vbCr & 18 & vbCr & 7200 & vbCr)


        End If

        If ListBox2.SelectedIndex = 1 Then
            write("#2" & vbCr & 942 & vbCr & 40 & vbCr)
            write("#2" & vbCr & 944 & vbCr & 1 & vbCr)
            VCheckBox8.Checked = True
            VCheckBox8.Update()
            write("#2" & vbCr & 906 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 908 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 904 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 902 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 910 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 912 & vbCr & 80 & vbCr)
            write("#2" & vbCr & 914 & vbCr & 70 & vbCr)
            write("#2" & vbCr & 916 & vbCr & 60 & vbCr)
            write("#2" & vbCr & 918 & vbCr & 30 & vbCr)


            Label88.Text = ListBox2.SelectedIndex
            Label88.Update()
            write("#2" & vbCr & 940 & vbCr & 1 & vbCr)
            write("#2" & vbCr & 4 & vbCr & 600 & vbCr)
            write("#2" & vbCr & 6 & vbCr & 1080 & vbCr)
            write("#2" & vbCr & 18 & vbCr & 7200 & vbCr)
        End If

        If ListBox2.SelectedIndex = 2 Then

            write("#2" & vbCr & 942 & vbCr & 50 & vbCr)
            write("#2" & vbCr & 944 & vbCr & 2 & vbCr)
            VCheckBox8.Checked = True
            VCheckBox8.Update()
            write("#2" & vbCr & 906 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 908 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 904 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 902 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 910 & vbCr & 80 & vbCr)
            write("#2" & vbCr & 912 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 914 & vbCr & 40 & vbCr)
            write("#2" & vbCr & 916 & vbCr & 90 & vbCr)
            write("#2" & vbCr & 918 & vbCr & 30 & vbCr)

            Label88.Text = ListBox2.SelectedIndex
            Label88.Update()
            write("#2" & vbCr & 940 & vbCr & 1 & vbCr)
            write("#2" & vbCr & 4 & vbCr & 600 & vbCr)
            write("#2" & vbCr & 6 & vbCr & 1080 & vbCr)
            write("#2" & vbCr & 18 & vbCr & 7200 & vbCr)
        End If
        If ListBox2.SelectedIndex = 3 Then
            write("#2" & vbCr & 942 & vbCr & 45 & vbCr)
            write("#2" & vbCr & 944 & vbCr & 1 & vbCr)
            VCheckBox8.Checked = True
            VCheckBox8.Update()
            write("#2" & vbCr & 906 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 908 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 904 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 902 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 910 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 912 & vbCr & 60 & vbCr)
            write("#2" & vbCr & 914 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 916 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 918 & vbCr & 30 & vbCr)

            Label88.Text = ListBox2.SelectedIndex
            Label88.Update()
            write("#2" & vbCr & 940 & vbCr & 1 & vbCr)
            write("#2" & vbCr & 4 & vbCr & 600 & vbCr)
            write("#2" & vbCr & 6 & vbCr & 1080 & vbCr)
            write("#2" & vbCr & 18 & vbCr & 7200 & vbCr)
        End If
        If ListBox2.SelectedIndex = 4 Then

            write("#2" & vbCr & 942 & vbCr & 40 & vbCr)
            write("#2" & vbCr & 944 & vbCr & 1 & vbCr)
            VCheckBox8.Checked = True
            VCheckBox8.Update()
            write("#2" & vbCr & 906 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 908 & vbCr & 90 & vbCr)
            write("#2" & vbCr & 904 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 902 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 910 & vbCr & 50 & vbCr)
            write("#2" & vbCr & 912 & vbCr & 70 & vbCr)
            write("#2" & vbCr & 914 & vbCr & 20 & vbCr)
            write("#2" & vbCr & 916 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 918 & vbCr & 30 & vbCr)

            Label88.Text = ListBox2.SelectedIndex
            Label88.Update()
            write("#2" & vbCr & 940 & vbCr & 1 & vbCr)
            write("#2" & vbCr & 4 & vbCr & 600 & vbCr)
            write("#2" & vbCr & 6 & vbCr & 1080 & vbCr)
            write("#2" & vbCr & 18 & vbCr & 7200 & vbCr)
        End If
        If ListBox2.SelectedIndex = 5 Then
            write("#2" & vbCr & 942 & vbCr & 50 & vbCr)
            write("#2" & vbCr & 944 & vbCr & 3 & vbCr)
            VCheckBox8.Checked = True
            VCheckBox8.Update()
            write("#2" & vbCr & 906 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 908 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 904 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 902 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 910 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 912 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 914 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 916 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 918 & vbCr & 30 & vbCr)

            Label88.Text = ListBox2.SelectedIndex
            Label88.Update()
            write("#2" & vbCr & 940 & vbCr & 1 & vbCr)
            write("#2" & vbCr & 4 & vbCr & 600 & vbCr)
            write("#2" & vbCr & 6 & vbCr & 1080 & vbCr)
            write("#2" & vbCr & 18 & vbCr & 7200 & vbCr)
        End If
        If ListBox2.SelectedIndex = 6 Then
            write("#2" & vbCr & 942 & vbCr & 40 & vbCr)
            write("#2" & vbCr & 944 & vbCr & 2 & vbCr)
            VCheckBox8.Checked = True
            VCheckBox8.Update()
            write("#2" & vbCr & 906 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 908 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 904 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 902 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 910 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 912 & vbCr & 70 & vbCr)
            write("#2" & vbCr & 914 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 916 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 918 & vbCr & 30 & vbCr)

            Label88.Text = ListBox2.SelectedIndex
            Label88.Update()
            write("#2" & vbCr & 940 & vbCr & 1 & vbCr)
            write("#2" & vbCr & 4 & vbCr & 600 & vbCr)
            write("#2" & vbCr & 6 & vbCr & 1080 & vbCr)
            write("#2" & vbCr & 18 & vbCr & 7200 & vbCr)
        End If
        If ListBox2.SelectedIndex = 7 Then
            write("#2" & vbCr & 942 & vbCr & 40 & vbCr)
            write("#2" & vbCr & 944 & vbCr & 3 & vbCr)
            VCheckBox8.Checked = True
            VCheckBox8.Update()
            write("#2" & vbCr & 906 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 908 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 904 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 902 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 910 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 912 & vbCr & 70 & vbCr)
            write("#2" & vbCr & 914 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 916 & vbCr & 100 & vbCr)
            write("#2" & vbCr & 918 & vbCr & 30 & vbCr)

            Label88.Text = ListBox2.SelectedIndex
            Label88.Update()
            write("#2" & vbCr & 940 & vbCr & 1 & vbCr)
            write("#2" & vbCr & 4 & vbCr & 600 & vbCr)
            write("#2" & vbCr & 6 & vbCr & 1080 & vbCr)
            write("#2" & vbCr & 18 & vbCr & 7200 & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so nothing shown here wires it to an event. After statustx, it sends
    ''' a "#1" message carrying only address 942 with no value field. It then converts the rx text
    ''' with Val, which yields 0 when the text does not start with a number.
    ''' </summary>
    Private Sub Button24_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs)
        statustx()
        write("#1" & vbCr & 942 & vbCr)

        Dim i As Integer = Val(rx)

    End Sub


    ''' <summary>
    ''' Empty handler, so entering the group box has no effect.
    ''' </summary>
    Private Sub GroupBox23_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox23.Enter

    End Sub

    ''' <summary>
    ''' Sends a fixed header of five writes (4=480, 6=1224, 18=0, 948=1, 940=0) before uploading the
    ''' list, so the header always precedes the first value.
    ''' </summary>
    Private Sub Button24_Click_4(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click

        Dim address As Integer
        write("#2" & vbCr & 4 & vbCr & 480 & vbCr)
        write("#2" & vbCr & 6 & vbCr & 1224 & vbCr)
        write("#2" & vbCr & 18 & vbCr & 0 & vbCr)
        write("#2" & vbCr & 948 & vbCr & 1 & vbCr)
        write("#2" & vbCr & 940 & vbCr & 0 & vbCr)
        CheckBox5.Checked = True
        ' Split keeps empty fields, so "10,,20," yields four items, two of them empty.
        Dim lines() As String = Split(Me.RichTextBox2.Text, ",")
        Dim index As Integer = -1

        ' Compacts the array in place by copying each non-empty item down to the next free slot,
        ' with index ending at the last kept position. For example, "10,,20," leaves "10" and "20"
        ' at positions 0 and 1 with index 1. Items made only of spaces count as non-empty and are
        ' sent as written.
        For i As Integer = 0 To lines.Length - 1
            If lines(i) <> "" Then
                index += 1
                lines(index) = lines(i)
            End If
        Next
        ' Trims the array to index + 1 items; when every item was empty, index stays -1 and the
        ' array becomes empty.
        ReDim Preserve lines(index)

        Dim n As Long
        address = 0
        ' Maximum is the last item's position, so the bar reaches its end on the final write.
        Me.VProgressBar2.Maximum = lines.Length - 1
        Me.VProgressBar2.Minimum = 0
        For n = 0 To lines.Length - 1

            VProgressBar2.Value = n
            VProgressBar2.Update()
            Dim value As String = lines(n)
            ' Each value takes two address units starting at 32: item 0 goes to 32, item 1 to 34
            ' and item 5 to 42.
            address = n * 2
            address = address + 32
            ' The value is sent as the raw text from the box, without conversion to a number.
            write("#2" & vbCr & address & vbCr & value & vbCr)
            Me.RTB1.Text = "Address" & address & "value" & value
            ' pause(200) spaces consecutive writes apart. The address/value text set just above is
            ' replaced by the progress message as soon as the pause ends.
            pause(200)
            Me.RTB1.Text = "BALI PAR Program mounting procedure started.. Please wait..."
        Next

        ' Set once the loop has passed every item; this text and VCheckBox7 depend only on the
        ' loop finishing.
        Me.RTB1.Text = "BALI Program properly mounted!"
        Me.VCheckBox7.Checked = True
        Me.VCheckBox7.Update()


    End Sub

End Class
