''' <summary>
''' Download and upload through the serial port, against the stand-in of the directory module
''' (stubs/DirectoryModule) on COM7 of the tests' folder.
''' </summary>
Public Class SerialTests

    ''' <summary>
    ''' The port the module is opened on. Downloads must set PublicVar.COMPort to it, and
    ''' Configuration must offer only this COM radio.
    ''' </summary>
    Private Const Port As Integer = 7

    ''' <summary>Runs body with a stand-in module of the given system and mode, then stops it.</summary>
    Private Shared Sub WithModule(ByVal system As String, ByVal mode As Integer, ByVal body As Action(Of DirectoryModule), Optional ByVal width As Integer = 18, Optional ByVal address As Integer = 0)
        ' The width defaults to 18 and the address to 0, and the module's storage is a fresh
        ' temporary file. Stop runs in Finally, so the port is freed even when an assertion in
        ' body fails, and the next test can open the same port.
        Dim device As New DirectoryModule(Port, system, mode, address, TempFile("module", ".txt")) With {.Width = width}
        device.Start()
        Try
            body(device)
        Finally
            device.Stop()
        End Try
    End Sub

    ''' <summary>The module's file as a new module reads it.</summary>
    Private Shared Function Stored(ByVal device As DirectoryModule) As DirectoryModule
        ' A new DirectoryModule with the same system, mode, address and file loads what was
        ' written to disk. Checks therefore see the saved state, not the lists the running module
        ' holds.
        Dim copy As New DirectoryModule(Port, device.SystemType, device.Mode, device.Address, device.FilePath)
        copy.Load()
        Return copy
    End Function

    Private Shared Function Rows(ByVal device As DirectoryModule) As String()
        ' Each entry becomes Name;Code;CodeInd;Plot;Key, and the rows are sorted so expectations
        ' need not follow the module's storage order. For example, ROSSI with code 1 in standard
        ' mode gives "ROSSI;1;;0;": empty CodeInd, Plot 0 and an empty Key.
        Return Stored(device).Names.Select(Function(e) String.Join(";", e.Name, e.Code, e.CodeInd, e.Plot, e.Key)).OrderBy(Function(s) s).ToArray()
    End Function

    ''' <summary>Clicks a download button of the main window, then Download and OK in frmDwld.</summary>
    Private Shared Sub PressDownload(ByVal button As Button)
        ' The frmDwld answer is set before the button is clicked. It starts the transfer with
        ' btnDwld and then ends the dialog with btnAnnulla. The button is clicked with a mouse
        ' click at (5,5) inside it, then messages are pumped.
        Answer(Of frmDwld)(Sub(f)
                               f.btnDwld.PerformClick()
                               f.btnAnnulla.PerformClick()
                           End Sub)
        Click(button, 5, 5)
        Pump(100)
    End Sub

    ''' <summary>Starts the program on the list and clicks the download button and Download.</summary>
    Private Shared Sub Download(ByVal list As String, ByVal choose As Action(Of frmSet), Optional ByVal before As Action(Of frmDataView) = Nothing)
        ' Reset runs before each start so settings from earlier tests do not carry over. before
        ' runs after startup and before the download, and CloseAll in Finally closes the windows
        ' even when a step throws.
        Run(Sub()
                Reset()
                Dim view = StartTests.StartWith(list, choose)
                Try
                    If before IsNot Nothing Then before(view)
                    PressDownload(view.BtnDownload)
                Finally
                    StartTests.CloseAll()
                End Try
            End Sub)
    End Sub

    ''' <summary>The frmSet choice of a system and a calling mode, article at index 0.</summary>
    Private Shared Function Choice(ByVal system As String, ByVal mode As Integer) As Action(Of frmSet)
        ' For comelbus, RdBtn0 picks the system, mode 0 picks RadioButton1 and any other mode
        ' RadioButton2, and the method returns before the other radios are touched. For "top",
        ' RadioSbTop is checked, then mode indexes the seven SB radios; a mode above 6 would be
        ' out of range. Any other system leaves the system radio as frmSet shows it.
        Return Sub(f)
                   If system = "comelbus" Then
                       f.RdBtn0.Checked = True
                       If mode = 0 Then f.RadioButton1.Checked = True Else f.RadioButton2.Checked = True
                       Exit Sub
                   End If
                   If system = "top" Then f.RadioSbTop.Checked = True
                   Dim radios = New RadioButton() {f.RdBtnSbStandard, f.RdBtnSbIndNome, f.RdBtnSbInd, f.RdBtnSbCodIndAlfaNumNome, f.RdBtnSbCodIndAlfaNum, f.RdBtnSbImmotecInd, f.RdBtnSbStandardImmotec}
                   radios(mode).Checked = True
               End Sub
    End Function

    <Fact>
    Public Sub DownloadSimplebusStandardReachesTheModule()
        WithModule("simplebus", 0, Sub(device)
                                       ' With no choice, frmSet keeps its own selection, which
                                       ' must match the simplebus module in mode 0 for the names
                                       ' to be accepted.
                                       Download(StartTests.WriteList("ROSSI;1", "BIANCHI;2", "VERDI;3"), Nothing)
                                       Assert.Equal(PublicVar.Text41(PublicVar.Language), Messages.Last())
                                       Assert.Equal(Port, PublicVar.COMPort)
                                       Assert.Equal(New String() {"BIANCHI;2;;0;", "ROSSI;1;;0;", "VERDI;3;;0;"}, Rows(device))
                                   End Sub)
    End Sub

    ''' <summary>
    ''' From these rows: at width 18, modes 1 and top 1 zero-fill CodeInd "123" to "000123", while
    ''' at width 16 mode 5 gives "00123". Mode 2 sends empty names, and mode 3 pads "AB1" with
    ''' spaces to six characters. Top modes keep the Plot column (10, 20, 30), and modes 5 and 6
    ''' keep the key. The last row cuts a 20-letter name to its first 18 letters.
    ''' </summary>
    <Theory>
    <InlineData("simplebus", 1, 18, "ROSSI;1;123|BIANCHI;2;456|VERDI;3;789", "BIANCHI;2;000456;0;|ROSSI;1;000123;0;|VERDI;3;000789;0;")>
    <InlineData("simplebus", 2, 18, "ROSSI;1;123|BIANCHI;2;456|VERDI;3;789", ";1;000123;0;|;2;000456;0;|;3;000789;0;")>
    <InlineData("simplebus", 3, 18, "ROSSI;1;AB1|BIANCHI;2;CD2|VERDI;3;EF3", "BIANCHI;2;CD2   ;0;|ROSSI;1;AB1   ;0;|VERDI;3;EF3   ;0;")>
    <InlineData("top", 0, 18, "ROSSI;1;;10|BIANCHI;2;;20|VERDI;3;;30", "BIANCHI;2;;20;|ROSSI;1;;10;|VERDI;3;;30;")>
    <InlineData("top", 1, 18, "ROSSI;1;123;10|BIANCHI;2;456;20|VERDI;3;789;30", "BIANCHI;2;000456;20;|ROSSI;1;000123;10;|VERDI;3;000789;30;")>
    <InlineData("simplebus", 5, 16, "ROSSI;1;123;;1|BIANCHI;2;456;;2|VERDI;3;789;;1", "BIANCHI;2;00456;0;2|ROSSI;1;00123;0;1|VERDI;3;00789;0;1")>
    <InlineData("simplebus", 6, 16, "ROSSI;1;;;1|BIANCHI;2;;;2|VERDI;3;;;1", "BIANCHI;2;;0;2|ROSSI;1;;0;1|VERDI;3;;0;1")>
    <InlineData("top", 6, 16, "ROSSI;1;;10;1|BIANCHI;2;;20;2|VERDI;3;;30;1", "BIANCHI;2;;20;2|ROSSI;1;;10;1|VERDI;3;;30;1")>
    <InlineData("comelbus", 0, 18, "ROSSI;1001|BIANCHI;1002|VERDI;1003", "BIANCHI;1002;;0;|ROSSI;1001;;0;|VERDI;1003;;0;")>
    <InlineData("comelbus", 1, 18, "ROSSI;1001;;11|BIANCHI;1002;;12|VERDI;1003;;13", "BIANCHI;1002;;12;|ROSSI;1001;;11;|VERDI;1003;;13;")>
    <InlineData("simplebus", 0, 18, "ABCDEFGHIJKLMNOPQRST;1|BIANCHI;2", "ABCDEFGHIJKLMNOPQR;1;;0;|BIANCHI;2;;0;")>
    Public Sub DownloadNamesReachTheModuleFieldByField(ByVal system As String, ByVal mode As Integer, ByVal width As Integer, ByVal list As String, ByVal expected As String)
        WithModule(system, mode, Sub(device)
                                     ' Each "|" part of list is one file line for WriteList. The
                                     ' width is passed on as WithModule's optional width, so the
                                     ' module stores names at the width the row expects.
                                     Download(StartTests.WriteList(list.Split("|"c)), Choice(system, mode))
                                     Assert.Equal(PublicVar.Text41(PublicVar.Language), Messages.Last())
                                     Assert.Equal(expected.Split("|"c), Rows(device))
                                 End Sub, width)
    End Sub

    <Fact>
    Public Sub DownloadToAFullModuleAsksAndErasesFirst()
        WithModule("simplebus", 0, Sub(device)
                                       ' A saved OLD entry makes the module non-empty. The Yes
                                       ' answer is queued before the download, so the Text88
                                       ' question is answered, the module is erased, and only the
                                       ' three new names remain.
                                       device.Names.Add(New DirectoryModule.Entry With {.Name = "OLD", .Code = 9})
                                       device.Save()
                                       AnswerMessage(DialogResult.Yes)
                                       Download(StartTests.WriteList("ROSSI;1", "BIANCHI;2", "VERDI;3"), Nothing)
                                       Assert.Equal(PublicVar.Text88(PublicVar.Language), Messages.First())
                                       Assert.Equal(PublicVar.Text41(PublicVar.Language), Messages.Last())
                                       Assert.Equal(New String() {"BIANCHI;2;;0;", "ROSSI;1;;0;", "VERDI;3;;0;"}, Rows(device))
                                   End Sub)
    End Sub

    <Fact>
    Public Sub NoToTheEraseQuestionLeavesTheModuleAsItWas()
        WithModule("simplebus", 0, Sub(device)
                                       device.Names.Add(New DirectoryModule.Entry With {.Name = "OLD", .Code = 9})
                                       device.Save()
                                       ' The No answer is queued inside before, after the program
                                       ' has started. The only message must then be Text88, and
                                       ' the module still holds just OLD.
                                       Download(StartTests.WriteList("ROSSI;1"), Nothing, Sub(view) AnswerMessage(DialogResult.No))
                                       Assert.Equal(New String() {PublicVar.Text88(PublicVar.Language)}, Messages.ToArray())
                                       Assert.Equal(New String() {"OLD;9;;0;"}, Rows(device))
                                   End Sub)
    End Sub

    <Fact>
    Public Sub ModuleInAnotherModeRefusesTheNames()
        ' The module runs mode 1 while frmSet keeps its default choice. The download must report
        ' Text39 first and write nothing.
        WithModule("simplebus", 1, Sub(device)
                                       Download(StartTests.WriteList("ROSSI;1", "BIANCHI;2", "VERDI;3"), Nothing)
                                       Assert.Equal(PublicVar.Text39(PublicVar.Language), Messages.First())
                                       Assert.Empty(Rows(device))
                                   End Sub)
    End Sub

    <Fact>
    Public Sub MultiDownloadWithAnotherIdReportsTheFailedConnection()
        ' Configuration enables multi-download with ID 5, while the module sits at address 3. The
        ' mismatch must give exactly one message, Text35, and an empty module.
        WithModule("simplebus", 0, Sub(device)
                                       Download(StartTests.WriteList("ROSSI;1"), Nothing,
                                                Sub(view)
                                                    Answer(Of frmConfig)(Sub(f)
                                                                             f.CheckBoxMultiDown.Checked = True
                                                                             f.NumericUpDown1.Value = 5
                                                                             f.btnOK.PerformClick()
                                                                         End Sub)
                                                    ClickToolBar(view.ToolBar1, 5)
                                                End Sub)
                                       Assert.Equal(PublicVar.Text35(PublicVar.Language), Messages.Single())
                                       Assert.Empty(Rows(device))
                                   End Sub, address:=3)
        ' MultiDownload is shared state set through Configuration in this test. It is put back to
        ' False so later tests do not start in multi-download mode.
        PublicVar.MultiDownload = False
    End Sub

    ''' <summary>
    ''' The multi-download ID set with frmSet's arrows, typed in the main window's box and typed in
    ''' Configuration, each as the address of the next download, against a module at address 5.
    ''' </summary>
    <Fact>
    Public Sub MultiDownloadIdByArrowsOrTypedIsTheAddressSent()
        ' One entry per download: whether Text41 (the message expected after a successful
        ' download) appeared. The expected sequence is success with the ID from frmSet's arrows,
        ' failure after typing 0 in the main window, and success after typing 5 in Configuration.
        Dim results As New List(Of Boolean)
        WithModule("simplebus", 0, Sub(device)
                                       ListTests.WithView("ROSSI;1", Sub(view)
                                                                         Dim typeId = Sub(box As NumericUpDown, id As String)
                                                                                          ' The whole text is selected first, so the typed ID
                                                                                          ' replaces the current value instead of being added
                                                                                          ' to it.
                                                                                          box.Select(0, box.Text.Length)
                                                                                          Type(box, id)
                                                                                      End Sub
                                                                         Dim download = Sub()
                                                                                            ' Messages are cleared so each result reflects only
                                                                                            ' its own download.
                                                                                            Messages.Clear()
                                                                                            PressDownload(view.BtnDownload)
                                                                                            results.Add(Messages.Contains(PublicVar.Text41(PublicVar.Language)))
                                                                                        End Sub
                                                                         download()
                                                                         typeId(view.NumericUpDown1, "0")
                                                                         download()
                                                                         Answer(Of frmConfig)(Sub(f)
                                                                                                  typeId(f.NumericUpDown1, "5")
                                                                                                  f.btnOK.PerformClick()
                                                                                              End Sub)
                                                                         ClickToolBar(view.ToolBar1, 5)
                                                                         download()
                                                                     End Sub,
                                                          Sub(f)
                                                              f.CheckBoxMultiDown.Checked = True
                                                              ' The spinner is the NumericUpDown's child that is
                                                              ' not a TextBox. Five clicks near its top edge, in
                                                              ' the middle, step the ID up to the address 5 the
                                                              ' module was started with.
                                                              Dim spinner = f.NumericUpDown1.Controls.Cast(Of Control)().Single(Function(c) Not TypeOf c Is TextBox)
                                                              For i = 1 To 5
                                                                  Click(spinner, spinner.Width \ 2, 2)
                                                              Next
                                                          End Sub)
                                   End Sub, address:=5)
        ' Restores the shared flag before the results are checked, so a failed assertion cannot
        ' leave multi-download on.
        PublicVar.MultiDownload = False
        Assert.Equal(New Boolean() {True, False, True}, results.ToArray())
    End Sub

    <Fact>
    Public Sub ConfigurationOffersTheModulesPort()
        WithModule("simplebus", 0, Sub(device)
                                       Run(Sub()
                                               Reset()
                                               Dim view = StartTests.StartWith(StartTests.WriteList("ROSSI;1"))
                                               Try
                                                   Dim offered As New List(Of Integer)
                                                   Answer(Of frmConfig)(Sub(f)
                                                                            Dim radios = New RadioButton() {f.RadioBtnCOM1, f.RadioBtnCOM2, f.RadioBtnCOM3, f.RadioBtnCOM4, f.RadioBtnCOM5, f.RadioBtnCOM6, f.RadioBtnCOM7, f.RadioBtnCOM8}
                                                                            ' n runs from 1 to 8 and maps to radios(n - 1). Only
                                                                            ' enabled radios are collected, and the assertion
                                                                            ' below requires that list to be exactly {7}.
                                                                            offered.AddRange(Enumerable.Range(1, 8).Where(Function(n) radios(n - 1).Enabled))
                                                                            Assert.True(f.RadioBtnCOM7.Checked)
                                                                            f.btnOK.PerformClick()
                                                                        End Sub)
                                                   ClickToolBar(view.ToolBar1, 5)
                                                   Assert.Equal(New Integer() {Port}, offered.ToArray())
                                                   Assert.Equal(Port, PublicVar.COMPort)
                                               Finally
                                                   StartTests.CloseAll()
                                               End Try
                                           End Sub)
                                   End Sub)
    End Sub

    ''' <summary>Under Mono a dialog shown with ShowDialog(owner) and ended by Hide leaves its owner disabled.</summary>
    <Fact>
    Public Sub DialogsGiveTheMainWindowBack()
        ' The second list is written before the module starts, so it is ready when the open step's
        ' file answer is used.
        Dim other = StartTests.WriteList("NERI;4")
        WithModule("simplebus", 0, Sub(device)
                                       ListTests.WithView("ROSSI;1|BIANCHI;2", Sub(view)
                                                                                   Dim find = Sub(name As String)
                                                                                                  Answer(Of frmFind)(Sub(f)
                                                                                                                         f.TxtBox1.Text = name
                                                                                                                         f.BtnTrova.PerformClick()
                                                                                                                     End Sub)
                                                                                                  ClickToolBar(view.ToolBar1, 2)
                                                                                              End Sub
                                                                                   ' Each dialog (Find, Download, Upload, and the save
                                                                                   ' prompt followed by a file choice) is followed by a
                                                                                   ' check that the main window is enabled again. Each
                                                                                   ' failure message names the step that left it
                                                                                   ' disabled.
                                                                                   find("BIANCHI")
                                                                                   Assert.True(view.Enabled, "after Find")
                                                                                   PressDownload(view.BtnDownload)
                                                                                   Assert.True(view.Enabled, "after Download")
                                                                                   Answer(Of frmUpl)(Sub(f) f.btnUpl.PerformClick())
                                                                                   view.BtnUpload.PerformClick()
                                                                                   Pump(100)
                                                                                   Assert.True(view.Enabled, "after Upload")
                                                                                   Answer(Of frmReqToSave)(Sub(f) f.btnNo.PerformClick())
                                                                                   AnswerFile(other)
                                                                                   ' Toolbar button 0 first raises frmReqToSave,
                                                                                   ' answered No, then takes the file from AnswerFile.
                                                                                   ' Finding NERI at row 0 afterwards proves the other
                                                                                   ' list was loaded.
                                                                                   ClickToolBar(view.ToolBar1, 0)
                                                                                   Assert.True(view.Enabled, "after the save prompt")
                                                                                   find("NERI")
                                                                                   Assert.Equal(0, PublicVar.SelRecord)
                                                                                   ' Only the download's Text41 and the upload's Text37
                                                                                   ' may appear; the searches and the open must add no
                                                                                   ' message.
                                                                                   Assert.Equal(New String() {PublicVar.Text41(PublicVar.Language), PublicVar.Text37(PublicVar.Language)}, Messages.ToArray())
                                                                               End Sub)
                                   End Sub)
    End Sub

    ''' <summary>
    ''' Three rows typed, Download refused for a code over 240, the code corrected, then two downloads:
    ''' the grid shows each row's own code, and clicks on its cells move no code into another row.
    ''' </summary>
    <Fact>
    Public Sub CodeCorrectedAfterARefusedDownloadStaysInItsRow()
        WithModule("simplebus", 0, Sub(device)
                                       ListTests.WithView("", Sub(view)
                                                                  Dim grid = view.DataGrid1
                                                                  ' The tab moves from the name cell to the code cell,
                                                                  ' and the CR commits the row. VERDI's code 300 is
                                                                  ' what makes the first download fail with Text82.
                                                                  Dim typed = New String() {"ROSSI" & vbTab & "12", "BIANCHI" & vbTab & "7", "VERDI" & vbTab & "300"}
                                                                  For row = 0 To 2
                                                                      ListTests.ClickCell(grid, row, 0)
                                                                      ListTests.TypeInGrid(grid, typed(row) & vbCr)
                                                                  Next
                                                                  Click(view.BtnDownload, 5, 5)
                                                                  Pump(100)
                                                                  Assert.Equal(PublicVar.Text82(PublicVar.Language), Messages.Last())
                                                                  ListTests.ClickCell(grid, 2, 1)
                                                                  ' Selecting the visible edit box's whole text makes
                                                                  ' "30" replace 300 instead of being added to it.
                                                                  grid.Controls.OfType(Of DataGridTextBox)().Single(Function(b) b.Visible).SelectAll()
                                                                  ListTests.TypeInGrid(grid, "30" & vbCr)
                                                                  For pass = 1 To 2
                                                                      PressDownload(view.BtnDownload)
                                                                      ' After each download, every visible grid editor
                                                                      ' must show the value of the cell it lies over. A
                                                                      ' stale editor would show another row's code.
                                                                      For Each box In grid.Controls.OfType(Of DataGridTextBox)().Where(Function(b) b.Visible)
                                                                          Dim cell = grid.HitTest(box.Left + 1, box.Top + 1)
                                                                          Assert.Equal(grid(cell.Row, cell.Column).ToString(), box.Text)
                                                                      Next
                                                                      ' Moving through these cells commits any open edit.
                                                                      ' The pairs are then rebuilt by zipping the name and
                                                                      ' code columns row by row and sorting them, and each
                                                                      ' name must keep its own code.
                                                                      ListTests.ClickCell(grid, 2, 1)
                                                                      ListTests.ClickCell(grid, 0, 1)
                                                                      ListTests.ClickCell(grid, 0, 0)
                                                                      Assert.Equal(New String() {"BIANCHI;7", "ROSSI;12", "VERDI;30"}, ListTests.Column("Utente").Zip(ListTests.Column("Codice"), Function(n, c) n & ";" & c).OrderBy(Function(s) s).ToArray())
                                                                      Assert.Equal(New String() {"BIANCHI;7;;0;", "ROSSI;12;;0;", "VERDI;30;;0;"}, Rows(device))
                                                                  Next
                                                              End Sub)
                                   End Sub)
    End Sub

    ''' <summary>Starts the program with article (SB Standard), goes to tab and runs body there.</summary>
    Private Shared Sub OnTab(ByVal article As Integer, ByVal tab As Func(Of frmDataView, TabPage), ByVal body As Action(Of frmDataView), Optional ByVal choose As Action(Of frmSet) = Nothing)
        ' choose runs first, then ComboBoxSimple is set to article, so the article always wins
        ' over choose. Assert.Same confirms the tab switch took effect before body runs.
        Run(Sub()
                Reset()
                Dim view = StartTests.StartWith(StartTests.WriteList("ROSSI;1"), Sub(f)
                                                                                     If choose IsNot Nothing Then choose(f)
                                                                                     f.ComboBoxSimple.SelectedIndex = article
                                                                                 End Sub)
                Try
                    view.TabControl1.SelectedTab = tab(view)
                    Pump(100)
                    Assert.Same(tab(view), view.TabControl1.SelectedTab)
                    body(view)
                    Pump(100)
                Finally
                    StartTests.CloseAll()
                End Try
            End Sub)
    End Sub

    ''' <summary>
    ''' Passwords are zero-filled on the left to six characters: "1A2B" becomes "001A2B", "4711"
    ''' becomes "004711", and "123" becomes "000123". Both sides are sorted because the stored order
    ''' is not checked.
    ''' </summary>
    <Theory>
    <InlineData(5, "1A2B", "001A2B")>
    <InlineData(6, "4711", "004711")>
    Public Sub DownloadPasswordsReachTheModule(ByVal article As Integer, ByVal password As String, ByVal expected As String)
        WithModule("simplebus", 0, Sub(device)
                                       OnTab(article, Function(v) v.TabPassword,
                                             Sub(view)
                                                 PublicVar.dtPwd.Rows.Add(password)
                                                 PublicVar.dtPwd.Rows.Add("123")
                                                 PressDownload(view.BtnDownloadPwd)
                                             End Sub)
                                       Assert.Equal(PublicVar.Text41(PublicVar.Language), Messages.Last())
                                       Assert.Equal(New String() {expected, "000123"}.OrderBy(Function(p) p), Stored(device).Passwords.OrderBy(Function(p) p))
                                   End Sub)
    End Sub

    <Fact>
    Public Sub DownloadMessagesReachTheModule()
        WithModule("simplebus", 0, Sub(device)
                                       OnTab(5, Function(v) v.TabAvanzate,
                                             Sub(view)
                                                 ' The four enabled messages are stored under keys J,
                                                 ' L, M and P.
                                                 view.CBEnWelcomeMess.Checked = True
                                                 Type(view.TbWelcMsg, "WELCOME" & vbCr & "HOME")
                                                 view.CBEnInsertCodeMess.Checked = True
                                                 view.RbCh14InsCodeMess.Checked = True
                                                 Type(view.TbInsCodeMsg, "INSERT" & vbCr & "CODE")
                                                 view.CBEnScrollNamesMess.Checked = True
                                                 view.TbScrollNamesMsg.Text = "NAMES"
                                                 view.CBEnFindNamesMess.Checked = True
                                                 view.RbCh14FindNamesMess.Checked = True
                                                 view.TbFindNamesMsg.Text = "FIND"
                                                 PressDownload(view.BtnDownloadAdv)
                                             End Sub)
                                       Assert.Equal(PublicVar.Text41(PublicVar.Language), Messages.Last())
                                       Dim m = Stored(device).Messages
                                       Assert.Equal(New String() {"J", "L", "M", "P"}, m.Keys.ToArray())
                                       ' In the welcome text the CR becomes three spaces, giving
                                       ' "WELCOME   HOME" (14 characters), which is filled with
                                       ' spaces to 40.
                                       Assert.Equal("WELCOME   HOME".PadRight(40), m("J"))
                                       ' Each line or message ends with a NUL and is space-filled:
                                       ' "INSERT" plus NUL plus 3 spaces and "CODE" plus NUL plus
                                       ' 5 spaces are 10 characters each, "NAMES" fills 24 and
                                       ' "FIND" fills 14.
                                       Assert.Equal("INSERT" & vbNullChar & Space(3) & "CODE" & vbNullChar & Space(5), m("L"))
                                       Assert.Equal("NAMES" & vbNullChar & Space(18), m("M"))
                                       Assert.Equal("FIND" & vbNullChar & Space(9), m("P"))
                                   End Sub)
    End Sub

    ''' <summary>Starts the program with choose and uploads from the module.</summary>
    Private Shared Sub Upload(ByVal choose As Action(Of frmSet), Optional ByVal before As Action(Of frmDataView) = Nothing, Optional ByVal passwords As Boolean = False)
        ' For passwords, TabPassword is selected before BtnUploadPwd is clicked. Otherwise the
        ' names upload button is used. The frmUpl answer is queued first in both cases.
        Run(Sub()
                Reset()
                Dim view = StartTests.StartWith(StartTests.WriteList("ROSSI;1"), choose)
                Try
                    If before IsNot Nothing Then before(view)
                    Answer(Of frmUpl)(Sub(f) f.btnUpl.PerformClick())
                    If passwords Then
                        view.TabControl1.SelectedTab = view.TabPassword
                        view.BtnUploadPwd.PerformClick()
                    Else
                        view.BtnUpload.PerformClick()
                    End If
                    Pump(100)
                Finally
                    StartTests.CloseAll()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub UploadBringsNamesWithKeyAndZone()
        ' A top module in mode 5 at width 16. The uploaded rows keep the module's order (NERI,
        ' then GIALLI) with their CodeInd, Plot and key. The module still holds both names
        ' afterwards, since delete-after-upload is off.
        WithModule("top", 5, Sub(device)
                                 device.Names.Add(New DirectoryModule.Entry With {.Name = "NERI", .Code = 4, .CodeInd = "00321", .Plot = 12, .Key = "2"})
                                 device.Names.Add(New DirectoryModule.Entry With {.Name = "GIALLI", .Code = 5, .CodeInd = "00654", .Plot = 34, .Key = "1"})
                                 device.Save()
                                 Upload(Choice("top", 5))
                                 Assert.Equal(PublicVar.Text37(PublicVar.Language), Messages.Last())
                                 Assert.Equal(New String() {"NERI;4;00321;12;2", "GIALLI;5;00654;34;1"},
                                              PublicVar.dtName.Rows.Cast(Of DataRow)().Select(Function(r) String.Join(";", r("Utente"), r("Codice"), r("CodiceInd"), r("Plot"), r("BridetiaKey"))).ToArray())
                                 Assert.Equal(2, Stored(device).Names.Count)
                             End Sub, 16)
    End Sub

    <Fact>
    Public Sub UploadWithDeleteLeavesTheModuleEmpty()
        ' With ChkBoxCancNomi set in Configuration, the upload still brings NERI into the grid but
        ' leaves the module with no names. The single password is kept.
        WithModule("simplebus", 0, Sub(device)
                                       device.Names.Add(New DirectoryModule.Entry With {.Name = "NERI", .Code = 4})
                                       device.Passwords.Add("00ABCD")
                                       device.Save()
                                       Upload(Nothing, Sub(view)
                                                           Answer(Of frmConfig)(Sub(f)
                                                                                    f.ChkBoxCancNomi.Checked = True
                                                                                    f.btnOK.PerformClick()
                                                                                End Sub)
                                                           ClickToolBar(view.ToolBar1, 5)
                                                       End Sub)
                                       Assert.Equal(PublicVar.Text37(PublicVar.Language), Messages.Last())
                                       Assert.Equal("NERI", PublicVar.dtName.Rows(0)("Utente"))
                                       Assert.Empty(Stored(device).Names)
                                       Assert.Single(Stored(device).Passwords)
                                   End Sub)
        ' UplMode is shared state changed through Configuration in this test, so it is reset to 0
        ' for later tests.
        PublicVar.UplMode = 0
    End Sub

    <Fact>
    Public Sub UploadBringsPasswords()
        WithModule("simplebus", 0, Sub(device)
                                       device.Passwords.AddRange({"00ABCD", "001234"})
                                       device.Save()
                                       ' Article 5 is chosen for the password upload. Rows arrive
                                       ' in dtPwd's Codice column in the module's order.
                                       Upload(Sub(f) f.ComboBoxSimple.SelectedIndex = 5, Nothing, True)
                                       Assert.Equal(PublicVar.Text37(PublicVar.Language), Messages.Last())
                                       Assert.Equal(New String() {"00ABCD", "001234"}, PublicVar.dtPwd.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Codice"))).ToArray())
                                   End Sub)
    End Sub

End Class
