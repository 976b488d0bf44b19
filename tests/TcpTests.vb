''' <summary>TCP/IP: the program talks to the lamp at MIREREX.ini's Lamp_ip (127.0.0.1 here).</summary>
Public Class TcpTests
    Implements IClassFixture(Of Lamp)

    ''' <summary>
    ''' One lamp instance is shared by every test in the class, so its log keeps earlier tests'
    ''' entries and the tests compare counts against a baseline.
    ''' </summary>
    Private ReadOnly lamp As Lamp

    Public Sub New(lamp As Lamp)
        Me.lamp = lamp
    End Sub

    <Fact>
    Sub Send_reset_shows_the_lamp_answer()
        ' This is the baseline of earlier closes, so the check at the end counts only the two
        ' closes from this test.
        Dim closed = lamp.Log().Count(Function(l) l = "tcp closed")
        Ui.Run(Sub()
                   Dim form = App.Start()
                   ' Each of the two buttons should send one #100 and close its connection, which
                   ' gives the totals of 2 checked below.
                   For Each button In {form.Button77, form.Button82}
                       form.RTB1.Clear()
                       App.Click(button)
                       Assert.StartsWith("Host returned: Resetting..." & ChrW(26), form.RTB1.Text)
                   Next
                   ' The pause gives the lamp time to log the exchange before the form closes.
                   App.Wait(300)
                   App.Close(form)
               End Sub)
        Assert.Equal(2, lamp.Log().Count(Function(l) l = "tcp <- #100"))
        Assert.Equal(closed + 2, lamp.Log().Count(Function(l) l = "tcp closed"))
    End Sub

    <Fact>
    Sub Connect_reaches_the_lamp()
        Dim before = lamp.Log().Count(Function(l) l = "tcp connected")
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.Click(form.Button79)
                   App.Wait(300)
                   App.Close(form)
               End Sub)
        Assert.Equal(before + 1, lamp.Log().Count(Function(l) l = "tcp connected"))
    End Sub

    <Fact>
    Sub Reset_for_upload_starts_the_upload()
        ' The current log length is the starting point, and Skip(before) keeps only this test's
        ' entries.
        Dim before = lamp.Log().Length
        Ui.Run(Sub()
                   Dim form = App.Start()
                   App.Click(form.Button75)
                   ' Trailing null characters are trimmed so the check ends on the ChrW(26)
                   ' marker.
                   Assert.EndsWith("Resetting..." & ChrW(26), form.RTB1.Text.TrimEnd(ChrW(0)))
                   App.Wait(300)
                   App.Close(form)
               End Sub)
        Dim log = lamp.Log().Skip(before).Where(Function(l) l.StartsWith("tcp <") OrElse l.StartsWith("tcp -") OrElse l.StartsWith("upload")).ToArray()
        ' Two reset exchanges must come first, followed by the upload handshake in this order.
        Assert.Equal({"tcp <- #100", "tcp -> Resetting...", "tcp <- #100", "tcp -> Resetting...", "upload {", "upload NAK", "upload SOH"}, log)
    End Sub

    <Fact>
    Sub Choose_file_shows_its_name_and_folder()
        Dim file As String = Path.Combine(lamp.Folder, "firmware.hex")
        IO.File.WriteAllText(file, ":00000001FF")
        Ui.Run(Sub()
                   Dim form = App.Start()
                   ' The dialog handler is registered before the click that opens the dialog.
                   App.Expect("Open", Sub(d) App.ChooseFile(d, file))
                   App.Click(form.Button76)
                   Assert.Equal({"firmware.hex", lamp.Folder}, {form.TextBox1.Text, form.TextBox2.Text})
                   App.Close(form)
               End Sub)
    End Sub

    <Fact>
    Sub Without_a_lamp_a_tcp_command_fails_and_the_program_goes_on()
        ' With the lamp stopped, connecting must fail.
        lamp.Stop()
        Try
            Ui.Run(Sub()
                       Dim form = App.Start()
                       App.ShowPage(form.Button79)
                       ' The exception leaves the handler; the application framework shows it.
                       Assert.Throws(Of Net.Sockets.SocketException)(Sub() form.Button79.PerformClick())
                       lamp.Start()
                       App.Click(form.Button79)
                       App.Wait(300)
                       App.Close(form)
                   End Sub)
            Assert.Contains("tcp connected", lamp.Log())
        Finally
            ' Restarting the lamp here keeps it running for the other tests even if an assertion
            ' fails.
            lamp.Start()
        End Try
    End Sub

End Class
