<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The start as a user goes through it: frmSet, then frmDataView with the chosen list.
''' </summary>
Public Class StartTests

    Private Shared ReadOnly Fields() As String = {"Utente", "Codice", "CodiceInd", "Plot", "BridetiaKey"}

    ''' <summary>
    ''' Writes a names list file; each row gives name;code;indirect code;zone;key, and an empty
    ''' or missing field is left out.
    ''' </summary>
    Public Shared Function WriteList(ByVal ParamArray rows() As String) As String
        Dim file = Path.Combine(Path.GetTempPath(), "list" & Guid.NewGuid().ToString("N") & ".xml")
        Dim xml As New Text.StringBuilder("<DSTypedNames>")
        For Each row In rows
            xml.Append("<Name>")
            Dim values = row.Split(";"c)
            For i = 0 To values.Length - 1
                If values(i) <> "" Then xml.Append("<" & Fields(i) & ">" & values(i) & "</" & Fields(i) & ">")
            Next
            xml.Append("</Name>")
        Next
        IO.File.WriteAllText(file, xml.Append("</DSTypedNames>").ToString())
        Return file
    End Function

    ''' <summary>
    ''' Goes through frmSet with the list file and the choice that choose makes (Simplebus, Art.
    ''' 3340 - 3342, Standard when it is Nothing), then Next, and returns the main window.
    ''' </summary>
    Public Shared Function StartWith(ByVal listFile As String, Optional ByVal choose As Action(Of frmSet) = Nothing) As frmDataView
        PublicVar.dsName.Clear()
        PublicVar.dsPwd.Clear()
        PublicVar.dsName.AcceptChanges()
        PublicVar.dsChanged = False
        Dim setForm As New frmSet()
        setForm.Show()
        Pump()
        setForm.CboBox1.SelectedIndex = 2
        setForm.RdBtn3.Checked = True
        setForm.RdBtnSbStandard.Checked = True
        setForm.ComboBoxSimple.SelectedIndex = 0
        If choose IsNot Nothing Then choose(setForm)
        setForm.RdBtn5.Checked = True
        setForm.TxtBox1.Text = listFile
        setForm.BtnAHEAD.PerformClick()
        Pump()
        Return FindForm(Of frmDataView)()
    End Function

    ''' <summary>
    ''' Hides every open form, without the program's exit prompt; the grids of a hidden main
    ''' window let go of the shared lists, so that no edit left in them reaches the next test.
    ''' </summary>
    Public Shared Sub CloseAll()
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Hide()
            Dim view = TryCast(f, frmDataView)
            If view IsNot Nothing Then
                view.DataGrid1.DataSource = Nothing
                view.DataGridPwd.DataSource = Nothing
            End If
        Next
    End Sub

    <Fact>
    Public Sub NextShowsTheListOfTheChosenFile()
        Run(Sub()
                Reset()
                Dim view = StartWith(WriteList("ROSSI;1", "BIANCHI;2", "VERDI;3"))
                Try
                    Assert.NotNull(view)
                    Assert.True(view.Visible)
                    Assert.Equal(New String() {"ROSSI", "BIANCHI", "VERDI"}, PublicVar.dtName.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Utente"))).ToArray())
                    Assert.Equal(3, view.BindingContext(view.DataGrid1.DataSource).Count)
                    Assert.Equal(0, PublicVar.SysMode)
                    Assert.Equal(1, PublicVar.SysType)
                    Assert.Empty(Messages)
                Finally
                    CloseAll()
                End Try
            End Sub)
    End Sub

End Class
