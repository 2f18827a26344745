''' <summary>
''' The jobs of the main window that end outside the list: help and print.
''' </summary>
Public Class HelpPrintTests

    <Fact>
    Public Sub HelpHandsHelpHtmToTheViewer()
        Dim record = TempFile("viewer")
        Dim viewer = record & ".sh"
        ' The viewer is a shell script that appends its first argument to record, one line per
        ' call, so each help request leaves the path it was given.
        File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$1"" >> " & record & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & viewer).WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
        Run(Sub()
                Reset()
                Dim view = StartTests.StartWith(StartTests.WriteList("ROSSI;1"))
                Try
                    ' Help is asked twice, once from toolbar button 11 and once from the MnuGuida
                    ' menu, so record must end with two lines.
                    ClickToolBar(view.ToolBar1, 11)
                    view.MnuGuida.PerformClick()
                Finally
                    StartTests.CloseAll()
                End Try
            End Sub)
        Dim watch = Diagnostics.Stopwatch.StartNew()
        ' The script runs outside this process, so the test polls every 50 ms for up to 10 s until
        ' both lines are written; on timeout the count check below fails.
        While (Not File.Exists(record) OrElse File.ReadAllLines(record).Length < 2) AndAlso watch.ElapsedMilliseconds < 10000
            Threading.Thread.Sleep(50)
        End While
        Dim pages = File.ReadAllLines(record)
        Assert.Equal(2, pages.Length)
        ' Both requests must name the same absolute Help.htm in the current directory, and the
        ' first named file must hold the main window's heading.
        Assert.All(pages, Sub(p) Assert.Equal(Path.Combine(Directory.GetCurrentDirectory(), "Help.htm"), p))
        Assert.Contains("<h2>The main window</h2>", File.ReadAllText(pages(0)))
    End Sub

    ''' <summary>
    ''' Starts the program with choose, runs body, prints from the toolbar and presses the print
    ''' button of the preview as a user does; returns the text of the PDF that cups-pdf writes.
    ''' </summary>
    Private Shared Function PrintFromPreview(ByVal choose As Action(Of frmSet), ByVal body As Action(Of frmDataView)) As String
        ' Counting the PDFs already in HOME/PDF lets the wait below tell a newly written file from
        ' older ones.
        Dim output = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Dim before = If(Directory.Exists(output), Directory.GetFiles(output, "*.pdf").Length, 0)
        Run(Sub()
                Reset()
                Dim view = StartTests.StartWith(StartTests.WriteList("ROSSI;1", "BIANCHI;2", "VERDI;3"), choose)
                Try
                    body(view)
                    ' The preview handler is queued before the print click: it presses button 0 of
                    ' the preview's own toolbar, which prints, and then closes the preview.
                    Answer(Of PrintPreviewDialog)(Sub(d)
                                                      ClickToolBar(d.Controls.OfType(Of ToolBar)().Single(), 0)
                                                      d.Close()
                                                  End Sub)
                    ClickToolBar(view.ToolBar1, 6)
                    Assert.Empty(Messages)
                Finally
                    StartTests.CloseAll()
                End Try
            End Sub)
        Dim watch = Diagnostics.Stopwatch.StartNew()
        ' Waits up to 30 s, checking every 200 ms, until the PDF count differs from before; the
        ' newest file by write time is then read.
        While (Not Directory.Exists(output) OrElse Directory.GetFiles(output, "*.pdf").Length = before) AndAlso watch.ElapsedMilliseconds < 30000
            Threading.Thread.Sleep(200)
        End While
        Dim pdf = Directory.GetFiles(output, "*.pdf").OrderBy(Function(f) File.GetLastWriteTimeUtc(f)).Last()
        ' pdftotext writes the text to standard output when the output name is -, and that output
        ' is read in full and returned.
        Dim info As New Diagnostics.ProcessStartInfo("pdftotext", "'" & pdf & "' -") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Return Diagnostics.Process.Start(info).StandardOutput.ReadToEnd()
    End Function

    <Fact>
    Public Sub PrintButtonOfThePreviewPrintsTheNamesAndThePasswords()
        Dim text = PrintFromPreview(Nothing, Sub(view)
                                             End Sub)
        For Each word In {"User name", "Code", "ROSSI", "BIANCHI", "VERDI"}
            Assert.Contains(word, text)
        Next
        ' ComboBoxSimple index 5 with the password tab selected makes the print carry the password
        ' list: the codes appear and the names do not.
        text = PrintFromPreview(Sub(f) f.ComboBoxSimple.SelectedIndex = 5,
                                Sub(view)
                                    view.TabControl1.SelectedTab = view.TabPassword
                                    Pump(100)
                                    PublicVar.dtPwd.Rows.Add("1A2B")
                                    PublicVar.dtPwd.Rows.Add("3C4D")
                                End Sub)
        For Each word In {"Code", "1A2B", "3C4D"}
            Assert.Contains(word, text)
        Next
        Assert.DoesNotContain("ROSSI", text)
    End Sub

End Class
