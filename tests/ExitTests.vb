''' <summary>Ending the program: Quit on frmSet, and the main window's exit with nothing to save.</summary>
Public Class ExitTests

    <Fact>
    Public Sub BrowsedFileOrNewListThenQuit()
        Dim file = StartTests.WriteList("NERI;4")
        Run(Sub()
                Reset()
                Dim setForm As New frmSet()
                setForm.Show()
                Pump()
                setForm.RdBtn5.Checked = True
                ' The file answer is queued before the Browse click that opens the dialog, so the
                ' chosen path lands in both TxtBox1 and PublicVar.XMLPath.
                AnswerFile(file)
                setForm.BtnBrowse.PerformClick()
                Assert.Equal(file, setForm.TxtBox1.Text)
                Assert.Equal(file, PublicVar.XMLPath)
                ' Switching to RdBtn4 drops the browsed path: XMLPath goes back to the literal
                ' NotAValidPath and the path box is hidden.
                setForm.RdBtn4.Checked = True
                Assert.Equal("NotAValidPath", PublicVar.XMLPath)
                Assert.False(setForm.TxtBox1.Visible)
                setForm.BtnQUIT.PerformClick()
                Pump()
                Assert.True(setForm.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExitWithNothingToSaveEndsTheProgram()
        Run(Sub()
                Reset()
                Dim view = StartTests.StartWith(StartTests.WriteList("ROSSI;1"))
                ' With the list just loaded and unchanged, toolbar button 12 closes the window at
                ' once and no message box is raised.
                ClickToolBar(view.ToolBar1, 12)
                Pump()
                Assert.True(view.IsDisposed)
                Assert.Empty(Messages)
            End Sub)
    End Sub

End Class
