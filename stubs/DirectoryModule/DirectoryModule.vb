' A background thread started by Start reads the pty master in packet mode. A packet whose first
' byte is 0 carries data, which Receive collects between STX and ETX and passes to Handle; a
' read-flush report only counts a clearing. Handle continues an open download session (names,
' passwords or messages) and otherwise passes the frame to Command, which starts a new exchange.
' Send only queues replies. SendDue, called after every read attempt under the same lock, writes
' the head of the queue once its conditions hold and then runs its Done action. Finish saves the
' lists to the file and acknowledges.
Imports System.Runtime.InteropServices
Imports System.Threading

''' <summary>
''' Stand-in for the directory module behind the Art.1249B serial interface, a device that cannot
''' be had here. It opens a pty, links its slave as COM&lt;port&gt; in the working folder (Mono opens
''' "COM" &amp; n there), keeps its directory (names with code, indirect code, zone and key,
''' passwords, messages) in a text file, and speaks the frames that frmDwld and frmUpl write and
''' read: STX command address ETX to begin, STX 6 ETX (ACK), 7 (refusal), 8 or 9 (list not empty);
''' C and D erase; 5, 9, G and H upload (9 and H then erase). The program clears its input before
''' it waits for a frame, so each frame goes out only after the program has left its input alone
''' for QuietMs, and each upload record only after the program has cleared its input since the
''' last one (packet mode on the pty reports each clearing). Its system, calling mode, address,
''' name width and file are set when it starts:
'''     mono DirectoryModule.exe --port 1 --system simplebus|top|comelbus --mode 0 --address 0
'''                              --file module.txt [--width 18]
''' </summary>
Public Class DirectoryModule

    Private Const STX As Byte = 2
    Private Const ETX As Byte = 3
    Private Const QuietMs As Integer = 80

    Public Class Entry
        Public Name As String = ""
        Public Code As Integer
        Public CodeInd As String = ""
        Public Plot As Integer
        Public Key As String = ""
    End Class

    Private Class Outgoing
        Public Frame As Byte()
        Public AfterClear As Boolean
        Public Done As Action
    End Class

    Public ReadOnly Port As Integer
    Public ReadOnly SystemType As String
    Public ReadOnly Mode As Integer
    Public ReadOnly Address As Integer
    Public ReadOnly FilePath As String
    Public Width As Integer = 18

    Public ReadOnly Names As New List(Of Entry)
    Public ReadOnly Passwords As New List(Of String)
    Public ReadOnly Messages As New SortedDictionary(Of String, String)

    Private master As Integer = -1
    Private slave As Integer = -1
    Private worker As Thread
    Private running As Boolean
    Private ReadOnly clock As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
    Private lastEvent As Long
    Private clears, clearsAtSend As Integer
    Private ReadOnly frame As New List(Of Byte)
    Private inFrame As Boolean
    Private session As Char = " "c
    Private newNames As List(Of Entry)
    Private newPasswords As List(Of String)
    Private ReadOnly pending As New Queue(Of Outgoing)

    Public Sub New(ByVal port As Integer, ByVal systemType As String, ByVal mode As Integer, ByVal address As Integer, ByVal filePath As String)
        Me.Port = port
        Me.SystemType = systemType
        Me.Mode = mode
        Me.Address = address
        Me.FilePath = filePath
    End Sub

    Public Shared Sub Main(ByVal args() As String)
        Dim opt As New Dictionary(Of String, String)
        For i = 0 To args.Length - 2 Step 2
            opt(args(i).TrimStart("-"c)) = args(i + 1)
        Next
        Dim m As New DirectoryModule(CInt(opt("port")), opt("system"), CInt(opt("mode")), CInt(opt("address")), opt("file"))
        If opt.ContainsKey("width") Then m.Width = CInt(opt("width"))
        m.Start()
        Console.WriteLine("Directory module stand-in on COM" & m.Port & " (" & m.SystemType & ", mode " & m.Mode & ", address " & m.Address & ", file " & m.FilePath & ")")
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Public Sub Start()
        Load()
        master = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then Throw New IOException("no pty")
        Dim slavePath = Marshal.PtrToStringAnsi(ptsname(master))
        Diagnostics.Process.Start("stty", "-F " & slavePath & " raw -echo").WaitForExit()
        ' Kept open so that the pty stays up while the program opens and closes the port.
        slave = open(slavePath, O_RDWR Or O_NOCTTY)
        Dim one As Integer = 1
        ioctl(master, TIOCPKT, one)
        fcntl(master, F_SETFL, O_NONBLOCK)
        Dim link = Path.Combine(Directory.GetCurrentDirectory(), "COM" & Port)
        File.Delete(link)
        symlink(slavePath, link)
        running = True
        worker = New Thread(AddressOf Run) With {.IsBackground = True}
        worker.Start()
    End Sub

    Public Sub [Stop]()
        running = False
        worker.Join()
        close(slave)
        close(master)
        File.Delete(Path.Combine(Directory.GetCurrentDirectory(), "COM" & Port))
    End Sub

    Private Sub Run()
        Dim buffer(4095) As Byte
        While running
            Dim n = read(master, buffer, New IntPtr(buffer.Length)).ToInt32()
            If n > 0 Then
                SyncLock Me
                    If buffer(0) = 0 Then
                        For i = 1 To n - 1
                            Receive(buffer(i))
                        Next
                    ElseIf (buffer(0) And TIOCPKT_FLUSHREAD) <> 0 Then
                        clears += 1
                    End If
                    lastEvent = clock.ElapsedMilliseconds
                End SyncLock
            Else
                Thread.Sleep(5)
            End If
            SyncLock Me
                SendDue()
            End SyncLock
        End While
    End Sub

    Private Sub Receive(ByVal b As Byte)
        If b = STX Then
            frame.Clear()
            inFrame = True
        ElseIf inFrame And b = ETX Then
            inFrame = False
            Dim text As New String(frame.Select(Function(c) ChrW(c)).ToArray())
            If text.Length > 0 Then Handle(text(0), text.Substring(1))
        ElseIf inFrame Then
            frame.Add(b)
        End If
    End Sub

    Private Sub Handle(ByVal cmd As Char, ByVal rest As String)
        Select Case session
            Case "1"c
                If cmd = "2"c Or cmd = "4"c Then
                    Dim e = DecodeName(rest)
                    If e IsNot Nothing Then newNames.Add(e) Else session = " "c
                    Reply(e IsNot Nothing)
                    Exit Sub
                End If
                If cmd = "3"c Then
                    Names.Clear()
                    Names.AddRange(newNames)
                    Finish()
                    Exit Sub
                End If
            Case "E"c
                If cmd = "F"c Then
                    newPasswords.Add(rest)
                    Reply(True)
                    Exit Sub
                End If
                If cmd = "3"c Then
                    Passwords.Clear()
                    Passwords.AddRange(newPasswords)
                    Finish()
                    Exit Sub
                End If
            Case "I"c
                If cmd >= "J"c And cmd <= "P"c Then
                    Messages(cmd) = rest
                    Reply(True)
                    Exit Sub
                End If
                If cmd = "3"c Then
                    Finish()
                    Exit Sub
                End If
        End Select
        Command(cmd, rest)
    End Sub

    ''' <summary>The first frame of an exchange; frames for another address get no answer.</summary>
    Private Sub Command(ByVal cmd As Char, ByVal rest As String)
        Dim target As Integer
        Dim field = If(SystemType = "comelbus", Mid(rest, 2, 2), Mid(rest, 1, 2))
        If Not Integer.TryParse(field, Globalization.NumberStyles.HexNumber, Nothing, target) OrElse target <> Address Then Exit Sub
        pending.Clear()
        session = " "c
        Select Case cmd
            Case "1"c
                If SystemType = "comelbus" AndAlso Mid(rest, 1, 1) <> CStr(Mode) Then
                    Reply(False)
                ElseIf Names.Count > 0 Then
                    Send(New Byte() {8})
                Else
                    session = cmd
                    newNames = New List(Of Entry)
                    Reply(True)
                End If
            Case "E"c
                If Passwords.Count > 0 Then
                    Send(New Byte() {9})
                Else
                    session = cmd
                    newPasswords = New List(Of String)
                    Reply(True)
                End If
            Case "I"c
                session = cmd
                Reply(True)
            Case "C"c
                Names.Clear()
                Finish()
            Case "D"c
                Passwords.Clear()
                Finish()
            Case "5"c, "9"c
                Upload(Header(Names.Count, ModeLetter()), Names.Select(Function(e) Latin1("2" & EncodeName(e))), "3" & New String("0"c, EncodeName(New Entry).Length), Sub() If cmd = "9"c Then Names.Clear() : Save())
            Case "G"c, "H"c
                Upload(Header(Passwords.Count, ""), Passwords.Select(Function(p) Latin1("F" & p)), "3000000", Sub() If cmd = "H"c Then Passwords.Clear() : Save())
        End Select
    End Sub

    Private Sub Finish()
        session = " "c
        Save()
        Reply(True)
    End Sub

    Private Sub Reply(ByVal ok As Boolean)
        Send(New Byte() {If(ok, CByte(6), CByte(7))})
    End Sub

    Private Sub Send(ByVal payload As Byte(), Optional ByVal afterClear As Boolean = False, Optional ByVal done As Action = Nothing)
        Dim f As New List(Of Byte) From {STX}
        f.AddRange(payload)
        f.Add(ETX)
        pending.Enqueue(New Outgoing With {.Frame = f.ToArray(), .AfterClear = afterClear, .Done = done})
    End Sub

    Private Sub Upload(ByVal header As Byte(), ByVal records As IEnumerable(Of Byte()), ByVal last As String, ByVal done As Action)
        Send(header)
        For Each r In records
            Send(r, True)
        Next
        Send(Latin1(last), True, done)
    End Sub

    ''' <summary>The count as two bytes; a high byte of 3 would read as ETX, so it goes as &amp;HF3.</summary>
    Private Shared Function Header(ByVal count As Integer, ByVal letter As String) As Byte()
        Dim high = CByte(count \ 256)
        If high = 3 Then high = &HF3
        Dim h As New List(Of Byte)(Latin1(letter))
        h.Add(high)
        h.Add(CByte(count Mod 256))
        Return h.ToArray()
    End Function

    Private Sub SendDue()
        If pending.Count = 0 Then Exit Sub
        Dim item = pending.Peek()
        If item.AfterClear AndAlso clears = clearsAtSend Then Exit Sub
        If clock.ElapsedMilliseconds - lastEvent < QuietMs Then Exit Sub
        pending.Dequeue()
        write(master, item.Frame, New IntPtr(item.Frame.Length))
        clearsAtSend = clears
        lastEvent = clock.ElapsedMilliseconds
        If item.Done IsNot Nothing Then item.Done.Invoke()
    End Sub

    Private Function ModeLetter() As String
        If SystemType = "comelbus" Then Return "AB".Substring(Mode, 1)
        If SystemType = "top" Then Return "NOPQRST".Substring(Mode, 1)
        Return "678GHIJ".Substring(Mode, 1)
    End Function

    ''' <summary>Characters after the name in a record of this system and mode.</summary>
    Private Function Tail() As Integer
        Dim t = New Integer() {0, 6, 6, 6, 6, 8, 2}(Mode)
        If SystemType = "top" Then t = New Integer() {9, 9, 9, 9, 9, 11, 11}(Mode)
        Return t
    End Function

    ''' <summary>A downloaded record after its command letter, or Nothing when it does not fit this module.</summary>
    Private Function DecodeName(ByVal r As String) As Entry
        Dim e As New Entry
        Try
            If SystemType = "comelbus" Then
                If r.Length <> 6 + Width Then Return Nothing
                e.Code = CInt(r.Substring(0, 4))
                e.Plot = CInt(r.Substring(4, 2))
                e.Name = r.Substring(6).TrimEnd()
                Return e
            End If
            If r.Length <> 4 + Width + Tail() Then Return Nothing
            e.Code = CInt(r.Substring(0, 4))
            e.Name = r.Substring(4, Width).TrimEnd()
            Dim t = r.Substring(4 + Width)
            Select Case Mode
                Case 1, 2, 3, 4 : e.CodeInd = t.Substring(0, 6)
                Case 5 : e.Key = t.Substring(2, 1) : e.CodeInd = t.Substring(3, 5)
                Case 6 : e.Key = t.Substring(1, 1)
            End Select
            If SystemType = "top" Then e.Plot = CInt(t.Substring(t.Length - 3))
            Return e
        Catch ex As InvalidCastException
            Return Nothing
        End Try
    End Function

    ''' <summary>An uploaded record after its command letter, in the layout frmUpl.DecodeNameString reads.</summary>
    Private Function EncodeName(ByVal e As Entry) As String
        Dim name = e.Name.PadRight(Width).Substring(0, Width)
        If SystemType = "comelbus" Then Return e.Code.ToString("0000") & e.Plot.ToString("00") & name
        Dim t As String = ""
        Select Case Mode
            Case 1, 2, 3, 4 : t = e.CodeInd.PadLeft(6, "0"c)
            Case 5 : t = "  " & e.Key.PadRight(1) & e.CodeInd.PadLeft(5, "0"c)
            Case 6 : t = " " & e.Key.PadRight(1)
        End Select
        If SystemType = "top" Then
            If Mode = 0 Or Mode = 6 Then t &= "000000"
            t &= e.Plot.ToString("000")
        End If
        Return e.Code.ToString("000") & name & t
    End Function

    Private Shared Function Latin1(ByVal s As String) As Byte()
        Return s.Select(Function(c) CByte(AscW(c) And &HFF)).ToArray()
    End Function

    Public Sub Load()
        Names.Clear()
        Passwords.Clear()
        Messages.Clear()
        If Not File.Exists(FilePath) Then Exit Sub
        For Each line In File.ReadAllLines(FilePath)
            Dim f = line.Split(ControlChars.Tab)
            Select Case f(0)
                Case "width" : Width = CInt(f(1))
                Case "name" : Names.Add(New Entry With {.Name = f(1), .Code = CInt(f(2)), .CodeInd = f(3), .Plot = CInt(f(4)), .Key = f(5)})
                Case "password" : Passwords.Add(f(1))
                Case "message" : Messages(f(1)) = f(2).Replace("\0", vbNullChar)
            End Select
        Next
    End Sub

    Public Sub Save()
        Dim lines As New List(Of String) From {"width" & vbTab & Width}
        For Each e In Names
            lines.Add(String.Join(vbTab, "name", e.Name, e.Code, e.CodeInd, e.Plot, e.Key))
        Next
        For Each p In Passwords
            lines.Add("password" & vbTab & p)
        Next
        For Each m In Messages
            lines.Add(String.Join(vbTab, "message", m.Key, m.Value.Replace(vbNullChar, "\0")))
        Next
        File.WriteAllLines(FilePath, lines)
    End Sub

    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &H100
    Private Const O_NONBLOCK As Integer = &H800
    Private Const F_SETFL As Integer = 4
    Private Const TIOCPKT As ULong = &H5420
    Private Const TIOCPKT_FLUSHREAD As Byte = 1

    <DllImport("libc")> Private Shared Function posix_openpt(ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function grantpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function unlockpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function ptsname(ByVal fd As Integer) As IntPtr
    End Function
    <DllImport("libc")> Private Shared Function open(ByVal path As String, ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function close(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function ioctl(ByVal fd As Integer, ByVal request As ULong, ByRef arg As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function fcntl(ByVal fd As Integer, ByVal cmd As Integer, ByVal arg As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function read(ByVal fd As Integer, <Out()> ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    End Function
    <DllImport("libc")> Private Shared Function write(ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    End Function
    <DllImport("libc")> Private Shared Function symlink(ByVal target As String, ByVal link As String) As Integer
    End Function

End Class
