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

    <Fact>
    Public Sub DownloadSimplebusStandardReachesTheModule()
        WithModule("simplebus", 0, Sub(device)
                                       Download(StartTests.WriteList("ROSSI;1", "BIANCHI;2", "VERDI;3"), Nothing)
                                       Assert.Equal(PublicVar.Text41(PublicVar.Language), Messages.Last())
                                       Assert.Equal(Port, PublicVar.COMPort)
                                       Assert.Equal(New String() {"BIANCHI;2;;0;", "ROSSI;1;;0;", "VERDI;3;;0;"}, Rows(device))
                                   End Sub)
    End Sub

End Class
