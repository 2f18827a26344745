Imports System.Reflection
Imports System.Threading

''' <summary>
''' Test helper: runs the program's forms on one UI thread and answers their modal dialogs and
''' message boxes, so that no dialog hangs a test run. A message box that no answer takes is
''' recorded in Messages and closed with its first button.
''' </summary>
Public Module UI

    Private ReadOnly work As New Concurrent.BlockingCollection(Of Action)
    Private uiThread As Thread
    Private WithEvents ticker As System.Windows.Forms.Timer
    Private ReadOnly handled As New HashSet(Of Form)
    ' Every form the tests met stays referenced and is not finalized: under Mono the finalizer of
    ' a dialog lays out its owner, whose fonts may already be finalized, and that kills the run.
    Private ReadOnly kept As New List(Of Form)
    Private ReadOnly answers As New List(Of Tuple(Of Func(Of Form, Boolean), Action(Of Form)))

    ''' <summary>The texts of the message boxes shown since the last Reset.</summary>
    Public ReadOnly Messages As New List(Of String)

    ''' <summary>Runs body on the UI thread and waits for it; its exception is rethrown here.</summary>
    Public Sub Run(ByVal body As Action, Optional ByVal seconds As Integer = 90)
        SyncLock work
            If uiThread Is Nothing Then
                uiThread = New Thread(AddressOf Loop_) With {.IsBackground = True}
                uiThread.SetApartmentState(ApartmentState.STA)
                uiThread.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim()
        work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ex
                     End Try
                     done.Set()
                 End Sub)
        If Not done.Wait(seconds * 1000) Then Throw New TimeoutException("The UI did not finish; open forms: " & String.Join(", ", OpenFormNames()))
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub Loop_()
        ticker = New System.Windows.Forms.Timer With {.Interval = 50}
        ticker.Start()
        For Each a In work.GetConsumingEnumerable()
            a()
        Next
    End Sub

    Private Function OpenFormNames() As List(Of String)
        Dim names As New List(Of String)
        Try
            For Each f As Form In Application.OpenForms
                names.Add(f.GetType().Name & "(" & f.Text & ")")
            Next
        Catch
        End Try
        Return names
    End Function

    ''' <summary>Clears the recorded messages and any answer left over.</summary>
    Public Sub Reset()
        Messages.Clear()
        answers.Clear()
    End Sub

    ''' <summary>Answers the next modal form of type T that opens with act.</summary>
    Public Sub Answer(Of T As Form)(ByVal act As Action(Of T))
        answers.Add(Tuple.Create(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) TypeOf f Is T, Sub(f) act(DirectCast(f, T))))
    End Sub

    ''' <summary>Answers the next message box with the button that gives result.</summary>
    Public Sub AnswerMessage(ByVal result As DialogResult)
        answers.Add(Tuple.Create(Of Func(Of Form, Boolean), Action(Of Form))(AddressOf IsMessageBox,
            Sub(f)
                Messages.Add(MessageText(f))
                ClickButton(f, result)
            End Sub))
    End Sub

    ''' <summary>Answers the next file dialog with path and its Open or Save button.</summary>
    Public Sub AnswerFile(ByVal file As String)
        answers.Add(Tuple.Create(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) f.GetType().FullName.StartsWith("System.Windows.Forms.CommonDialog"),
            Sub(f)
                ' Mono's dialog lists its folder on a worker thread, which fails if the dialog is
                ' gone before the listing comes back.
                Pump(700)
                f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
            End Sub))
    End Sub

    ''' <summary>
    ''' Types text into box as the keyboard does under Mono: each key reaches the box as the messages
    ''' that an X key press becomes (key down, character, key up), each offered to PreProcessMessage
    ''' and then to the window procedure, as the message loop does. Returns the characters that a
    ''' KeyPress handler refused.
    ''' </summary>
    Public Function Type(ByVal box As Control, ByVal text As String) As Integer
        Dim refused = 0
        Dim count As KeyPressEventHandler = Sub(s, e) If e.Handled Then refused += 1
        AddHandler box.KeyPress, count
        For Each c In text
            Dim key = If(Char.IsLetterOrDigit(c) OrElse c = " "c OrElse c = ControlChars.Cr OrElse c = ControlChars.Tab, AscW(Char.ToUpperInvariant(c)), 0)
            ' A key down that PreProcessMessage takes is not translated into a character.
            If key = 0 OrElse Not Send(box, &H100, key) Then Send(box, &H102, AscW(c))
            If key <> 0 Then Send(box, &H101, key)
        Next
        RemoveHandler box.KeyPress, count
        Pump(50)
        Return refused
    End Function

    ''' <summary>Clicks target at x, y of its client area: the left button's down and up messages.</summary>
    Public Sub Click(ByVal target As Control, ByVal x As Integer, ByVal y As Integer)
        Send(target, &H201, 1, (y << 16) Or x)
        Send(target, &H202, 0, (y << 16) Or x)
        Pump(50)
    End Sub

    ''' <summary>Offers the message to PreProcessMessage, then to the window procedure; True when the first took it.</summary>
    Private Function Send(ByVal target As Control, ByVal msg As Integer, ByVal wParam As Integer, Optional ByVal lParam As Integer = 0) As Boolean
        Dim m = Message.Create(target.Handle, msg, New IntPtr(wParam), New IntPtr(lParam))
        If target.PreProcessMessage(m) Then Return True
        GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {m})
        Return False
    End Function

    ''' <summary>
    ''' A new file name in this run's own folder: the file dialogs list the folder of their last
    ''' file, and a temporary folder that many runs fill makes Mono's list view too big to draw.
    ''' </summary>
    Public Function TempFile(ByVal prefix As String, Optional ByVal extension As String = "") As String
        Dim folder = Path.Combine(Path.GetTempPath(), "1249-tests-" & Diagnostics.Process.GetCurrentProcess().Id)
        Directory.CreateDirectory(folder)
        Return Path.Combine(folder, prefix & Guid.NewGuid().ToString("N") & extension)
    End Function

    ''' <summary>Processes the UI thread's events for the given time.</summary>
    Public Sub Pump(Optional ByVal milliseconds As Integer = 300)
        Dim watch = Diagnostics.Stopwatch.StartNew()
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While watch.ElapsedMilliseconds < milliseconds
    End Sub

    Public Function IsMessageBox(ByVal f As Form) As Boolean
        Return f.GetType().Name = "MessageBoxForm"
    End Function

    Public Function MessageText(ByVal f As Form) As String
        Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If field Is Nothing Then Return f.Text
        Return CStr(field.GetValue(f))
    End Function

    Public Sub ClickButton(ByVal f As Form, ByVal result As DialogResult)
        For Each c As Control In f.Controls
            Dim b = TryCast(c, Button)
            If b IsNot Nothing AndAlso b.DialogResult = result Then
                b.PerformClick()
                Exit Sub
            End If
        Next
        f.DialogResult = result
    End Sub

    ''' <summary>Clicks toolbar button index of bar as a user does.</summary>
    Public Sub ClickToolBar(ByVal bar As ToolBar, ByVal index As Integer)
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(bar, New Object() {New ToolBarButtonClickEventArgs(bar.Buttons(index))})
        Pump(100)
    End Sub

    ''' <summary>Returns the last shown visible form of type T.</summary>
    Public Function FindForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().LastOrDefault(Function(f) f.Visible)
    End Function

    Private Sub ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ticker.Tick
        Dim forms As New List(Of Form)
        For Each f As Form In Application.OpenForms
            forms.Add(f)
            If Not kept.Contains(f) Then
                kept.Add(f)
                GC.SuppressFinalize(f)
            End If
        Next
        handled.RemoveWhere(Function(f) Not f.Visible)
        For Each f In forms
            If Not f.Visible OrElse Not f.Modal OrElse handled.Contains(f) Then Continue For
            handled.Add(f)
            Dim taken = answers.FirstOrDefault(Function(a) a.Item1(f))
            If taken IsNot Nothing Then
                answers.Remove(taken)
                ' Run from the dialog's own message loop, not inside this Tick, so that a dialog
                ' the answer opens is answered too.
                f.BeginInvoke(taken.Item2, f)
            ElseIf IsMessageBox(f) Then
                Messages.Add(MessageText(f))
                Dim first = f.Controls.OfType(Of Button)().FirstOrDefault()
                If first IsNot Nothing Then first.PerformClick() Else f.Close()
            End If
        Next
    End Sub

End Module
