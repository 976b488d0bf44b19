' Test helpers: the program's windows on one UI thread, its dialogs answered as a person answers
' them, and the lamp stand-in (stubs/Lamp) as a process with its own memory file.

''' <summary>
''' Runs test code on one thread with a message loop, where the program's forms and their default
''' instances (My.Forms) live, as they do on the program's own UI thread.
''' </summary>
Public Module Ui
    Private context As SynchronizationContext
    Private ReadOnly started As New Object

    Public Sub Run(body As Action)
        SyncLock started
            If context Is Nothing Then
                Dim ready As New ManualResetEvent(False)
                Dim loopThread As New Thread(Sub()
                                                 context = New WindowsFormsSynchronizationContext()
                                                 SynchronizationContext.SetSynchronizationContext(context)
                                                 ready.Set()
                                                 Application.Run()
                                             End Sub)
                loopThread.SetApartmentState(ApartmentState.STA)
                loopThread.IsBackground = True
                loopThread.Start()
                ready.WaitOne()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEvent(False)
        context.Post(Sub(state)
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub, Nothing)
        If Not done.WaitOne(TimeSpan.FromMinutes(4)) Then Throw New TimeoutException("The UI thread did not finish the test.")
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub
End Module

''' <summary>The program as a person uses it: its main window, its buttons and its dialogs.</summary>
Public Module App
    Public ReadOnly Folder As String = Path.GetDirectoryName(GetType(DrasaRex.Form1).Assembly.Location)
    Public ReadOnly IniPath As String = Path.Combine(Folder, "MIREREX.ini")

    Private ReadOnly answers As New List(Of KeyValuePair(Of String, Action(Of Form)))
    Private ReadOnly unexpected As New List(Of String)
    Private ReadOnly answering As New List(Of Form)
    Private watcher As System.Windows.Forms.Timer

    ''' <summary>Shows Form1 as the program creates it (its default instance), after writing MIREREX.ini.</summary>
    Public Function Start(Optional ini As String = "[Settings]" & vbLf & "Lamp_ip=127.0.0.1") As DrasaRex.Form1
        If ini Is Nothing Then File.Delete(IniPath) Else File.WriteAllText(IniPath, ini)
        If watcher Is Nothing Then
            watcher = New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler watcher.Tick, AddressOf Answer
            watcher.Start()
        End If
        ' A test that failed may have left its windows open.
        For Each leftover As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            leftover.Close()
        Next
        answers.Clear()
        unexpected.Clear()
        Dim form As DrasaRex.Form1 = DrasaRex.My.MyProject.Forms.Form1
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>Closes the window as the user does and checks that no dialog came unasked.</summary>
    Public Sub Close(form As Form)
        form.Close()
        Application.DoEvents()
        Assert.Empty(unexpected)
        Assert.Empty(answers)
    End Sub

    ''' <summary>Brings the tabs that hold the control to the front.</summary>
    Public Sub ShowPage(control As Control)
        Dim parent As Control = control.Parent
        While parent IsNot Nothing
            If TypeOf parent Is TabPage Then CType(parent.Parent, TabControl).SelectedTab = CType(parent, TabPage)
            parent = parent.Parent
        End While
        Application.DoEvents()
    End Sub

    ''' <summary>Brings the control's page to the front and clicks it.</summary>
    Public Sub Click(control As Control)
        ShowPage(control)
        Assert.True(control.Enabled, control.Name & " is disabled")
        CType(control, IButtonControl).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Connects to the lamp stand-in as the user does: its port in the box, then Connect.</summary>
    Public Sub Connect(form As DrasaRex.Form1, lamp As Lamp)
        form.ComboBox1.Text = lamp.Port
        Click(form.Button2)
        Assert.True(form.SerialPort1.IsOpen)
    End Sub

    ''' <summary>Lets the window run for a while, its timers included.</summary>
    Public Sub Wait(milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        While Now < until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Moves a slider as the user drags it, so that it raises Scroll.</summary>
    Public Sub Scroll(slider As TrackBar, value As Integer)
        slider.Value = value
        GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(slider, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ''' <summary>A control of the form by name, for those the program keeps private.</summary>
    Public Function Find(Of T As Control)(form As Form, name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>The next dialog with this title or message gets this answer once it is on screen.</summary>
    Public Sub Expect(titleOrMessage As String, answer As Action(Of Form))
        answers.Add(New KeyValuePair(Of String, Action(Of Form))(titleOrMessage, answer))
    End Sub

    ''' <summary>Presses the dialog's button with this caption.</summary>
    Public Sub Press(dialog As Form, caption As String)
        Dim button As Button = AllControls(dialog).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = caption)
        button.PerformClick()
    End Sub

    ''' <summary>Types a file name into a file dialog and presses its Open or Save button.</summary>
    Public Sub ChooseFile(dialog As Form, fileName As String)
        Dim box As ComboBox = AllControls(dialog).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
        box.Text = fileName
        Dim button As Button = AllControls(dialog).OfType(Of Button)().First(Function(b) {"Open", "Save"}.Contains(b.Text.Replace("&", "")))
        button.PerformClick()
    End Sub

    ''' <summary>The text a message box shows.</summary>
    Public Function MessageText(dialog As Form) As String
        Dim field = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(field Is Nothing, "", CStr(field.GetValue(dialog)))
    End Function

    Private Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If Not dialog.Modal OrElse Not dialog.Visible OrElse answering.Contains(dialog) Then Continue For
            Dim index As Integer = answers.FindIndex(Function(a) dialog.Text = a.Key OrElse MessageText(dialog) = a.Key)
            If index >= 0 Then
                Dim act As Action(Of Form) = answers(index).Value
                answers.RemoveAt(index)
                ' Answered after this tick, so that a dialog the answer opens is answered too.
                answering.Add(dialog)
                dialog.BeginInvoke(New MethodInvoker(Sub()
                                                         act(dialog)
                                                         answering.Remove(dialog)
                                                     End Sub))
            Else
                unexpected.Add(dialog.Text & ": " & MessageText(dialog))
                dialog.Close()
            End If
        Next
    End Sub
End Module

''' <summary>The lamp stand-in, started with a fresh memory file, on a pty and on TCP port 2000.</summary>
Public Class Lamp
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "lamp-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Port As String = Path.Combine(Folder, "lamp.port")
    Public ReadOnly MemoryFile As String = Path.Combine(Folder, "memory.txt")
    Public ReadOnly FirmwareFile As String = Path.Combine(Folder, "firmware.bin")
    Private ReadOnly lines As New List(Of String)
    Private process As Process

    Public Sub New()
        Directory.CreateDirectory(Folder)
        Start()
    End Sub

    ''' <summary>Starts the stand-in, answering id to #89 when one is given.</summary>
    Public Sub Start(Optional id As String = Nothing)
        [Stop]()
        Dim exe As String = Path.Combine(App.Folder, "Lamp.exe")
        Dim info As New ProcessStartInfo("mono", String.Format("""{0}"" ""{1}"" ""{2}"" ""{3}""", exe, Port, MemoryFile, FirmwareFile) & If(id Is Nothing, "", " --id " & id))
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        process = New Process With {.StartInfo = info}
        AddHandler process.OutputDataReceived, Sub(s, e)
                                                   If e.Data IsNot Nothing Then SyncLock lines : lines.Add(e.Data) : End SyncLock
                                               End Sub
        process.Start()
        process.BeginOutputReadLine()
        Dim until As Date = Now.AddSeconds(30)
        While Not Log().Any(Function(l) l.StartsWith("ready")) AndAlso Now < until
            Thread.Sleep(50)
        End While
        Assert.Contains(Log(), Function(l) l.StartsWith("ready"))
    End Sub

    Public Sub [Stop]()
        If process Is Nothing Then Exit Sub
        If Not process.HasExited Then process.Kill()
        process.WaitForExit()
        process = Nothing
        SyncLock lines : lines.Clear() : End SyncLock
    End Sub

    ''' <summary>Stops the stand-in's process where it is, or lets it go on.</summary>
    Public Sub Pause(paused As Boolean)
        Process.Start("kill", If(paused, "-STOP ", "-CONT ") & process.Id).WaitForExit()
    End Sub

    ''' <summary>What the stand-in has logged: the commands it got and what it did.</summary>
    Public Function Log() As String()
        SyncLock lines
            Return lines.ToArray()
        End SyncLock
    End Function

    ''' <summary>The lamp's memory as its file holds it.</summary>
    Public Function Memory() As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        If File.Exists(MemoryFile) Then
            ' A value sent with a line break in it (RichTextBox text under Mono) spans two lines.
            For Each line As String In File.ReadAllLines(MemoryFile).Where(Function(l) l.Contains("="))
                result(line.Substring(0, line.IndexOf("="c))) = line.Substring(line.IndexOf("="c) + 1)
            Next
        End If
        Return result
    End Function

    ''' <summary>Puts values in the lamp's memory before a test, over the lamp's TCP side.</summary>
    Public Sub SetMemory(ParamArray pairs() As String)
        For Each pair As String In pairs
            Send("2", pair.Split("="c)(0), pair.Split("="c)(1))
        Next
    End Sub

    ''' <summary>Sends one command over the lamp's TCP side and gives its reply.</summary>
    Public Function Send(ParamArray fields() As String) As String
        Using client As New TcpClient("127.0.0.1", 2000)
            Dim stream As NetworkStream = client.GetStream()
            Dim command() As Byte = Text.Encoding.ASCII.GetBytes("#" & String.Join(vbCr, fields) & vbCr)
            stream.Write(command, 0, command.Length)
            Dim reply As New Text.StringBuilder
            Dim b As Integer = stream.ReadByte()
            While b <> 26
                reply.Append(ChrW(b))
                b = stream.ReadByte()
            End While
            Return reply.ToString()
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop]()
        Directory.Delete(Folder, True)
    End Sub
End Class
