''' <summary>
''' Download and upload through the serial port, against the stand-in of the directory module
''' (stubs/DirectoryModule) on COM7 of the tests' folder.
''' </summary>
Public Class SerialTests

    Private Const Port As Integer = 7

    ''' <summary>Runs body with a stand-in module of the given system and mode, then stops it.</summary>
    Private Shared Sub WithModule(ByVal system As String, ByVal mode As Integer, ByVal body As Action(Of DirectoryModule), Optional ByVal width As Integer = 18, Optional ByVal address As Integer = 0)
        Dim device As New DirectoryModule(Port, system, mode, address, Path.Combine(Path.GetTempPath(), "module" & Guid.NewGuid().ToString("N") & ".txt")) With {.Width = width}
        device.Start()
        Try
            body(device)
        Finally
            device.Stop()
        End Try
    End Sub

    ''' <summary>The module's file as a new module reads it.</summary>
    Private Shared Function Stored(ByVal device As DirectoryModule) As DirectoryModule
        Dim copy As New DirectoryModule(Port, device.SystemType, device.Mode, device.Address, device.FilePath)
        copy.Load()
        Return copy
    End Function

    Private Shared Function Rows(ByVal device As DirectoryModule) As String()
        Return Stored(device).Names.Select(Function(e) String.Join(";", e.Name, e.Code, e.CodeInd, e.Plot, e.Key)).OrderBy(Function(s) s).ToArray()
    End Function

    ''' <summary>Starts the program on the list and clicks the download button and Download.</summary>
    Private Shared Sub Download(ByVal list As String, ByVal choose As Action(Of frmSet), Optional ByVal before As Action(Of frmDataView) = Nothing)
        Run(Sub()
                Reset()
                Dim view = StartTests.StartWith(list, choose)
                Try
                    If before IsNot Nothing Then before(view)
                    Answer(Of frmDwld)(Sub(f)
                                           f.btnDwld.PerformClick()
                                           f.btnAnnulla.PerformClick()
                                       End Sub)
                    view.BtnDownload.PerformClick()
                    Pump(100)
                Finally
                    StartTests.CloseAll()
                End Try
            End Sub)
    End Sub

    ''' <summary>The frmSet choice of a system and a calling mode, article at index 0.</summary>
    Private Shared Function Choice(ByVal system As String, ByVal mode As Integer) As Action(Of frmSet)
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
                                       Download(StartTests.WriteList("ROSSI;1", "BIANCHI;2", "VERDI;3"), Nothing)
                                       Assert.Equal(PublicVar.Text41(PublicVar.Language), Messages.Last())
                                       Assert.Equal(Port, PublicVar.COMPort)
                                       Assert.Equal(New String() {"BIANCHI;2;;0;", "ROSSI;1;;0;", "VERDI;3;;0;"}, Rows(device))
                                   End Sub)
    End Sub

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
    Public Sub DownloadNamesReachTheModuleFieldByField(ByVal system As String, ByVal mode As Integer, ByVal width As Integer, ByVal list As String, ByVal expected As String)
        WithModule(system, mode, Sub(device)
                                     Download(StartTests.WriteList(list.Split("|"c)), Choice(system, mode))
                                     Assert.Equal(PublicVar.Text41(PublicVar.Language), Messages.Last())
                                     Assert.Equal(expected.Split("|"c), Rows(device))
                                 End Sub, width)
    End Sub

    <Fact>
    Public Sub DownloadToAFullModuleAsksAndErasesFirst()
        WithModule("simplebus", 0, Sub(device)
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
    Public Sub ModuleInAnotherModeRefusesTheNames()
        WithModule("simplebus", 1, Sub(device)
                                       Download(StartTests.WriteList("ROSSI;1", "BIANCHI;2", "VERDI;3"), Nothing)
                                       Assert.Equal(PublicVar.Text39(PublicVar.Language), Messages.First())
                                       Assert.Empty(Rows(device))
                                   End Sub)
    End Sub

    <Fact>
    Public Sub MultiDownloadWithAnotherIdReportsTheFailedConnection()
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
        PublicVar.MultiDownload = False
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

End Class
