''' <summary>Form1's window: Load, FormClosing and the menu.</summary>
Public Class StartTests

    <Fact>
    Sub Load_lists_the_ports_fills_the_table_and_reads_the_port_name()
        Ui.Run(Sub()
                   ' App.Start takes the ini text the form loads.
                   Dim form = App.Start("[Settings]" & vbLf & "Comportname=/dev/ttyS7")
                   ' The port list is whatever the machine reports.
                   Assert.Equal(IO.Ports.SerialPort.GetPortNames(), form.ComboBox1.Items.Cast(Of String)())
                   Assert.Equal("/dev/ttyS7", form.ComboBox1.Text)
                   ' Load fills the table with 40 default rows, each led by its two-digit number.
                   Assert.Equal(40, form.ListBox1.Items.Count)
                   Assert.Equal("01   00:00   00:00   100   100   100   100   100   100   100   100   100", form.ListBox1.Items(0))
                   Assert.StartsWith("40   00:00", CStr(form.ListBox1.Items(39)))
                   App.Close(form)

                   ' Without ini text the port box shows "no data".
                   form = App.Start(Nothing)
                   Assert.Equal("no data", form.ComboBox1.Text)
                   App.Close(form)
               End Sub)
    End Sub

    <Fact>
    Sub Closing_saves_the_port_and_the_next_load_reads_it_back()
        Ui.Run(Sub()
                   ' The port name is taken on connecting, even when no such port opens.
                   Dim form = App.Start("[Settings]" & vbLf & "Enable_tcrit=3")
                   form.ComboBox1.Text = "/dev/ttyUSB9"
                   ' Button2 connects, and that is when the port name is taken.
                   App.Click(form.Button2)
                   App.Close(form)
                   Dim ini = File.ReadAllText(App.IniPath)
                   Assert.Contains("Comportname=/dev/ttyUSB9", ini)
                   Assert.Contains("Enable_tcrit=3", ini)
                   form = App.Start(ini)
                   Assert.Equal("/dev/ttyUSB9", form.ComboBox1.Text)
                   Assert.Equal(3, form.enable_tcrit)

                   ' An empty port name is written as "null" and read back as that text.
                   form.ComboBox1.Text = ""
                   App.Click(form.Button2)
                   App.Close(form)
                   Assert.Contains("Comportname=null", File.ReadAllText(App.IniPath))
                   form = App.Start(File.ReadAllText(App.IniPath))
                   Assert.Equal("null", form.ComboBox1.Text)
                   App.Close(form)
               End Sub)
    End Sub

    <Fact>
    Sub Menu_opens_about_shows_the_ini_path_and_exits()
        Ui.Run(Sub()
                   Dim form = App.Start()
                   form.AboutToolStripMenuItem.PerformClick()
                   ' DoEvents lets the click's result show before the check.
                   Application.DoEvents()
                   Assert.True(DrasaRex.My.MyProject.Forms.firmware.Visible)
                   DrasaRex.My.MyProject.Forms.firmware.Close()

                   Dim shown As String = Nothing
                   ' The expectation is keyed on the ini path, and the handler records the message
                   ' text before pressing OK.
                   App.Expect(App.Folder & "\MIREREX.ini", Sub(d)
                                                            shown = App.MessageText(d)
                                                            App.Press(d, "OK")
                                                        End Sub)
                   form.PołożeniePlikuiniToolStripMenuItem.PerformClick()
                   Assert.Equal(App.Folder & "\MIREREX.ini", shown)

                   form.ExitToolStripMenuItem.PerformClick()
                   Application.DoEvents()
                   ' Exit disposes the form.
                   Assert.True(form.IsDisposed)
               End Sub)
    End Sub

End Class
