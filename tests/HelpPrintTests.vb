''' <summary>
''' The jobs of the main window that end outside the list: help and print.
''' </summary>
Public Class HelpPrintTests

    <Fact>
    Public Sub HelpHandsHelpHtmToTheViewer()
        Dim record = TempFile("viewer")
        Dim viewer = record & ".sh"
        File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$1"" >> " & record & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & viewer).WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
        Run(Sub()
                Reset()
                Dim view = StartTests.StartWith(StartTests.WriteList("ROSSI;1"))
                Try
                    ClickToolBar(view.ToolBar1, 11)
                    view.MnuGuida.PerformClick()
                Finally
                    StartTests.CloseAll()
                End Try
            End Sub)
        Dim watch = Diagnostics.Stopwatch.StartNew()
        While (Not File.Exists(record) OrElse File.ReadAllLines(record).Length < 2) AndAlso watch.ElapsedMilliseconds < 10000
            Threading.Thread.Sleep(50)
        End While
        Dim pages = File.ReadAllLines(record)
        Assert.Equal(2, pages.Length)
        Assert.All(pages, Sub(p) Assert.Equal(Path.Combine(Directory.GetCurrentDirectory(), "Help.htm"), p))
        Assert.Contains("<h2>The main window</h2>", File.ReadAllText(pages(0)))
    End Sub

    <Fact>
    Public Sub PrintPreviewsTheListAndPrintsIt()
        Dim output = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Dim before = If(Directory.Exists(output), Directory.GetFiles(output, "*.pdf").Length, 0)
        Dim pages As Integer = 0
        Run(Sub()
                Reset()
                Dim view = StartTests.StartWith(StartTests.WriteList("ROSSI;1", "BIANCHI;2", "VERDI;3"))
                Try
                    Answer(Of PrintPreviewDialog)(Sub(d)
                                                      Dim preview As New Drawing.Printing.PreviewPrintController()
                                                      d.Document.PrintController = preview
                                                      d.Document.Print()
                                                      pages = preview.GetPreviewPageInfo().Length
                                                      d.Document.PrintController = New Drawing.Printing.StandardPrintController()
                                                      d.Document.Print()
                                                      d.Close()
                                                  End Sub)
                    ClickToolBar(view.ToolBar1, 6)
                    Assert.Empty(Messages)
                Finally
                    StartTests.CloseAll()
                End Try
            End Sub)
        Assert.Equal(1, pages)
        Dim watch = Diagnostics.Stopwatch.StartNew()
        While (Not Directory.Exists(output) OrElse Directory.GetFiles(output, "*.pdf").Length = before) AndAlso watch.ElapsedMilliseconds < 30000
            Threading.Thread.Sleep(200)
        End While
        Dim pdf = Directory.GetFiles(output, "*.pdf").OrderBy(Function(f) File.GetLastWriteTimeUtc(f)).Last()
        Dim info As New Diagnostics.ProcessStartInfo("pdftotext", "'" & pdf & "' -") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Dim text = Diagnostics.Process.Start(info).StandardOutput.ReadToEnd()
        For Each word In {"User name", "Code", "ROSSI", "BIANCHI", "VERDI"}
            Assert.Contains(word, text)
        Next
    End Sub

End Class
