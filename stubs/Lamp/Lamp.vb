' Lamp.vb - a stand-in for the DrasaRex lamp, the LED device the program talks to. The start
' command and the tests run it in place of the hardware. It is not the lamp's firmware: it plays
' the lamp's side of the protocol in shared/lamp.md on a pseudo-terminal (the serial port)
' and on TCP 127.0.0.1:2000, and keeps a real memory, a real clock and a real upload state.
'
' Usage: Lamp.exe <port-path> <memory-file> <firmware-file> [--id TEXT]
'   port-path      becomes a symlink to the pty slave; the program opens it as its serial port
'   memory-file    one address=value line each, read at start, rewritten after every change
'   firmware-file  the last uploaded image (all bytes of the good blocks), written at EOT
'   --id TEXT      the answer to #89 (default 8cha)
'
' Log lines on stdout, one per event:
'   ready <slave path>             the pty symlink and the TCP listener are up
'   tcp connected / tcp closed     a TCP client came or went
'   <link> <- #N f1 f2 ...         a command and its fields (link is serial or tcp)
'   <link> -> TEXT                 the reply text (byte 26 follows it on the wire)
'   upload {                       the first { after #100
'   upload NAK                     the NAK sent for it
'   upload SOH                     a block starts
'   upload block N ACK|NAK         block number N was good or bad
'   upload EOT N bytes             the upload ended and N bytes were kept
'   error TEXT                     something failed (at start the lamp then exits with code 1)

Module Lamp

    Const FirmwareVersion As String = "12"

    ' Bytes are text one to one (ISO-8859-1), so every byte survives as a character.
    ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)

    ' The lamp's state, shared by the serial link and every TCP client. lampLock guards it.
    ReadOnly lampLock As New Object
    ReadOnly memory As New Dictionary(Of String, String)
    Dim clockOffset As TimeSpan = TimeSpan.Zero   ' lamp clock minus PC clock
    Dim btName As String = ""
    Dim idText As String = "8cha"
    Dim memoryFile As String
    Dim firmwareFile As String

    ReadOnly logLock As New Object
    Dim master As Integer

    <DllImport("libc", SetLastError:=True)> Function posix_openpt(flags As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Function grantpt(fd As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Function unlockpt(fd As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Function ptsname(fd As Integer) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)> Function open(path As String, flags As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Function tcgetattr(fd As Integer, termios As Byte()) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Sub cfmakeraw(termios As Byte())
    End Sub
    <DllImport("libc", SetLastError:=True)> Function tcsetattr(fd As Integer, action As Integer, termios As Byte()) As Integer
    End Function
    <DllImport("libc", EntryPoint:="read", SetLastError:=True)> Function libc_read(fd As Integer, buf As Byte(), count As IntPtr) As IntPtr
    End Function
    <DllImport("libc", EntryPoint:="write", SetLastError:=True)> Function libc_write(fd As Integer, buf As Byte(), count As IntPtr) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)> Function readlink(path As String, buf As Byte(), size As IntPtr) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)> Function unlink(path As String) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Function symlink(target As String, linkPath As String) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Function rename(oldPath As String, newPath As String) As Integer
    End Function

    Const O_RDWR_NOCTTY As Integer = &H102
    Const EINTR As Integer = 4

    Function Main(args As String()) As Integer
        If args.Length <> 3 AndAlso Not (args.Length = 5 AndAlso args(3) = "--id") Then
            Console.Error.WriteLine("usage: Lamp.exe <port-path> <memory-file> <firmware-file> [--id TEXT]")
            Return 2
        End If
        Dim portPath As String = args(0)
        memoryFile = args(1)
        firmwareFile = args(2)
        If args.Length = 5 Then idText = args(4)

        LoadMemory()

        ' The pty: the master is the lamp's end, the slave is the program's serial port.
        master = posix_openpt(O_RDWR_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then
            Return Fail("cannot make a pty, errno " & Marshal.GetLastWin32Error())
        End If
        Dim slavePath As String = Marshal.PtrToStringAnsi(ptsname(master))

        ' The slave stays open here for good, so the master keeps working while the program
        ' closes and reopens the port.
        Dim slave As Integer = open(slavePath, O_RDWR_NOCTTY)
        If slave < 0 Then Return Fail("cannot open " & slavePath & ", errno " & Marshal.GetLastWin32Error())
        Dim termios(255) As Byte
        If tcgetattr(slave, termios) <> 0 Then Return Fail("tcgetattr failed, errno " & Marshal.GetLastWin32Error())
        cfmakeraw(termios)
        If tcsetattr(slave, 0, termios) <> 0 Then Return Fail("tcsetattr failed, errno " & Marshal.GetLastWin32Error())

        ' port-path becomes a symlink to the slave; an old symlink there is replaced.
        Dim linkBuf(4095) As Byte
        If readlink(portPath, linkBuf, New IntPtr(linkBuf.Length)).ToInt64() >= 0 Then unlink(portPath)
        If symlink(slavePath, portPath) <> 0 Then
            Return Fail("cannot make symlink " & portPath & ", errno " & Marshal.GetLastWin32Error())
        End If

        Dim listener As New TcpListener(IPAddress.Loopback, 2000)
        listener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        listener.Start()

        Dim serial As New Link("serial", AddressOf SerialRead, AddressOf SerialWrite)
        Dim serialThread As New Thread(AddressOf serial.Run)
        serialThread.IsBackground = True
        serialThread.Start()

        Log("ready " & slavePath)

        ' One thread per TCP client; runs until the process is killed.
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim clientThread As New Thread(Sub() ServeTcp(client))
            clientThread.IsBackground = True
            clientThread.Start()
        Loop
    End Function

    Function Fail(text As String) As Integer
        Log("error " & text)
        Return 1
    End Function

    Sub Log(text As String)
        SyncLock logLock
            Console.Out.WriteLine(text)
            Console.Out.Flush()
        End SyncLock
    End Sub

#Region "Serial (pty master)"

    ReadOnly serialBuf(4095) As Byte
    Dim serialCount As Integer
    Dim serialPos As Integer

    ' Next byte from the program; blocks until one comes.
    Function SerialRead() As Integer
        Do While serialPos >= serialCount
            Dim n As Integer = CInt(libc_read(master, serialBuf, New IntPtr(serialBuf.Length)))
            If n > 0 Then
                serialCount = n
                serialPos = 0
            ElseIf n < 0 AndAlso Marshal.GetLastWin32Error() = EINTR Then
                ' interrupted by a signal: read again
            Else
                Log("error serial read returned " & n & ", errno " & Marshal.GetLastWin32Error())
                Thread.Sleep(100)
            End If
        Loop
        serialPos += 1
        Return serialBuf(serialPos - 1)
    End Function

    Sub SerialWrite(data As Byte())
        Dim sent As Integer = 0
        Do While sent < data.Length
            Dim part(data.Length - sent - 1) As Byte
            Array.Copy(data, sent, part, 0, part.Length)
            Dim n As Integer = CInt(libc_write(master, part, New IntPtr(part.Length)))
            If n > 0 Then
                sent += n
            ElseIf n < 0 AndAlso Marshal.GetLastWin32Error() = EINTR Then
                ' interrupted by a signal: write again
            Else
                Log("error serial write returned " & n & ", errno " & Marshal.GetLastWin32Error())
                Exit Sub
            End If
        Loop
    End Sub

#End Region

    Sub ServeTcp(client As TcpClient)
        Log("tcp connected")
        Try
            Using client
                Dim stream As NetworkStream = client.GetStream()
                Dim tcp As New Link("tcp", Function() stream.ReadByte(), Sub(data) stream.Write(data, 0, data.Length))
                tcp.Run()
            End Using
        Catch ex As IOException
            ' the client went away in the middle of a read or write
        End Try
        Log("tcp closed")
    End Sub

#Region "The lamp's state"

    Sub LoadMemory()
        If Not File.Exists(memoryFile) Then Exit Sub
        For Each line As String In File.ReadAllLines(memoryFile, Latin1)
            Dim eq As Integer = line.IndexOf("="c)
            If eq > 0 Then memory(line.Substring(0, eq)) = line.Substring(eq + 1)
        Next
    End Sub

    ' Called with lampLock held.
    Sub SaveMemory()
        Dim text As New StringBuilder
        For Each pair As KeyValuePair(Of String, String) In memory
            text.Append(pair.Key & "=" & pair.Value & vbLf)
        Next
        SaveFile(memoryFile, Latin1.GetBytes(text.ToString()))
    End Sub

    ' Writes a temp file and renames it over the target, so a reader never sees half a file.
    Sub SaveFile(path As String, data As Byte())
        Dim temp As String = path & ".tmp"
        File.WriteAllBytes(temp, data)
        If rename(temp, path) <> 0 Then Log("error cannot rename " & temp & ", errno " & Marshal.GetLastWin32Error())
    End Sub

    Function LampClock() As DateTime
        SyncLock lampLock
            Return DateTime.Now + clockOffset
        End SyncLock
    End Function

    ' Runs one command and gives its reply text.
    Function Answer(number As String, fields As String()) As String
        Select Case number
            Case "89"
                Return idText
            Case "88"
                Return FirmwareVersion
            Case "1"
                Select Case fields(0)
                    Case "1736" : Return CStr(LampClock().Hour)
                    Case "1744" : Return CStr(LampClock().Minute)
                    Case "1746" : Return CStr(LampClock().Second)
                End Select
                SyncLock lampLock
                    If memory.ContainsKey(fields(0)) Then Return memory(fields(0))
                End SyncLock
                Return "0"
            Case "2"
                SyncLock lampLock
                    memory(fields(0)) = fields(1)
                    SaveMemory()
                End SyncLock
                Return "OK"
            Case "3"
                Dim v(5) As Integer
                For i As Integer = 0 To 5
                    If Not Integer.TryParse(fields(i), v(i)) Then Return "Err"
                Next
                Dim setTo As DateTime
                Try
                    setTo = New DateTime(2000 + v(0), v(1), v(2), v(3), v(4), v(5))
                Catch ex As ArgumentOutOfRangeException
                    Return "Err"
                End Try
                SyncLock lampLock
                    clockOffset = setTo - DateTime.Now
                End SyncLock
                Return "OK"
            Case "87"
                SyncLock lampLock
                    btName = fields(0)
                End SyncLock
                Return "OK"
            Case "95"
                Return "OK"
            Case "100", "202"
                Return "Resetting..."
            Case Else
                Return "Err"
        End Select
    End Function

    Function FieldCount(number As String) As Integer
        Select Case number
            Case "1", "87" : Return 1
            Case "2" : Return 2
            Case "3" : Return 6
            Case Else : Return 0
        End Select
    End Function

#End Region

    ' One link to the lamp (the serial port or one TCP client): reads commands and upload
    ' blocks from it and answers on it.
    Class Link
        ReadOnly name As String
        ReadOnly readOne As Func(Of Integer)
        ReadOnly send As Action(Of Byte())

        ' Upload state: set by #100, ended by EOT (or #202).
        Dim waitingForUpload As Boolean
        Dim nakSent As Boolean
        Dim nextBlock As Integer
        ReadOnly image As New List(Of Byte)

        Sub New(name As String, readOne As Func(Of Integer), send As Action(Of Byte()))
            Me.name = name
            Me.readOne = readOne
            Me.send = send
        End Sub

        Sub Run()
            Try
                Do
                    Dim b As Integer = ReadByte()
                    If b = Asc("#") Then
                        Command()
                    ElseIf waitingForUpload Then
                        Upload(b)
                    End If
                    ' Outside an upload anything but # (such as a lone CR) is ignored.
                Loop
            Catch ex As EndOfStreamException
                ' the link closed
            End Try
        End Sub

        Function ReadByte() As Integer
            Dim b As Integer = readOne()
            If b < 0 Then Throw New EndOfStreamException()
            Return b
        End Function

        ' Text up to the next CR.
        Function ReadField() As String
            Dim text As New StringBuilder
            Do
                Dim b As Integer = ReadByte()
                If b = 13 Then Return text.ToString()
                text.Append(ChrW(b))
            Loop
        End Function

        ' The # has been read: the number, the fields, then one reply.
        Sub Command()
            Dim number As String = ReadField()
            Dim fields(FieldCount(number) - 1) As String
            Dim logLine As String = name & " <- #" & number
            For i As Integer = 0 To fields.Length - 1
                fields(i) = ReadField()
                logLine &= " " & fields(i)
            Next
            Log(logLine)

            Dim reply As String = Answer(number, fields)
            If number = "100" Then
                waitingForUpload = True
                nakSent = False
                nextBlock = 1
                image.Clear()
            ElseIf number = "202" Then
                waitingForUpload = False
            End If
            Log(name & " -> " & reply)
            send(Latin1.GetBytes(reply & ChrW(26)))
        End Sub

        ' One byte where a block would start, while waiting for an upload.
        Sub Upload(b As Integer)
            Select Case b
                Case Asc("{")
                    If Not nakSent Then
                        nakSent = True
                        Log("upload {")
                        Log("upload NAK")
                        send({21})
                    End If
                Case 1
                    Log("upload SOH")
                    ' block number, 255 minus it, 128 data bytes, checksum
                    Dim block(130) As Byte
                    For i As Integer = 0 To 130
                        block(i) = CByte(ReadByte())
                    Next
                    Dim sum As Integer = 0
                    For i As Integer = 2 To 129
                        sum += block(i)
                    Next
                    Dim good As Boolean = block(0) = (nextBlock And 255) AndAlso
                                          block(1) = 255 - block(0) AndAlso
                                          block(130) = (sum And 255)
                    If good Then
                        For i As Integer = 2 To 129
                            image.Add(block(i))
                        Next
                        nextBlock += 1
                    End If
                    Log("upload block " & block(0) & If(good, " ACK", " NAK"))
                    send({CByte(If(good, 6, 21))})
                Case 4
                    SyncLock lampLock
                        SaveFile(firmwareFile, image.ToArray())
                    End SyncLock
                    Log("upload EOT " & image.Count & " bytes")
                    waitingForUpload = False
            End Select
        End Sub
    End Class

End Module
