<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The start as a user goes through it: frmSet, then frmDataView with the chosen list.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' Gives the element name for each position in a row: value 0 becomes Utente, 1 Codice, 2
    ''' CodiceInd, 3 Plot and 4 BridetiaKey, so a row can hold at most five values.
    ''' </summary>
    Private Shared ReadOnly Fields() As String = {"Utente", "Codice", "CodiceInd", "Plot", "BridetiaKey"}

    ''' <summary>
    ''' Writes a names list file; each row gives name;code;indirect code;zone;key, and an empty
    ''' or missing field is left out.
    ''' </summary>
    Public Shared Function WriteList(ByVal ParamArray rows() As String) As String
        ' TempFile puts the list in this process's own test folder under a fresh name, so two
        ' calls never write the same file.
        Dim file = TempFile("list", ".xml")
        Dim xml As New Text.StringBuilder("<DSTypedNames>")
        For Each row In rows
            xml.Append("<Name>")
            ' Split keeps empty values, so "ROSSI;;3" gives three values and the 3 still lands at
            ' index 2, CodiceInd.
            Dim values = row.Split(";"c)
            For i = 0 To values.Length - 1
                ' A skipped value leaves no element at all; "ROSSI;1" becomes
                ' <Name><Utente>ROSSI</Utente><Codice>1</Codice></Name>.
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
        ' AcceptChanges after the Clear calls and a dsChanged of False leave the shared data empty
        ' and marked unedited, so every start begins from the same state, whatever an earlier test
        ' loaded.
        PublicVar.dsName.Clear()
        PublicVar.dsPwd.Clear()
        PublicVar.dsName.AcceptChanges()
        PublicVar.dsChanged = False
        Dim setForm As New frmSet()
        setForm.Show()
        ' Lets the new form finish showing before its controls are set.
        Pump()
        ' Index 2 is the same language index that the language test restores in its Finally block.
        setForm.CboBox1.SelectedIndex = 2
        setForm.RdBtn3.Checked = True
        setForm.RdBtnSbStandard.Checked = True
        setForm.ComboBoxSimple.SelectedIndex = 0
        ' choose runs after the defaults, so it can override any of them.
        If choose IsNot Nothing Then choose(setForm)
        ' The file choice and path are set after choose, so every start loads listFile whatever
        ' choose changed.
        setForm.RdBtn5.Checked = True
        setForm.TxtBox1.Text = listFile
        setForm.BtnAHEAD.PerformClick()
        ' Lets the Next click open and load the main window; if none is visible, FindForm returns
        ' Nothing.
        Pump()
        Return FindForm(Of frmDataView)()
    End Function

    ''' <summary>
    ''' Hides every open form, without the program's exit prompt; the grids of a hidden main
    ''' window let go of the shared lists, so that no edit left in them reaches the next test.
    ''' </summary>
    Public Shared Sub CloseAll()
        ' The forms are copied to a list first, so the loop does not enumerate
        ' Application.OpenForms while it acts on its forms.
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
        ' Run executes the body on the shared UI thread; Reset drops messages and answers left by
        ' an earlier test.
        Run(Sub()
                Reset()
                Dim view = StartWith(WriteList("ROSSI;1", "BIANCHI;2", "VERDI;3"))
                Try
                    Assert.NotNull(view)
                    Assert.True(view.Visible)
                    ' The rows must keep the order of the file.
                    Assert.Equal(New String() {"ROSSI", "BIANCHI", "VERDI"}, PublicVar.dtName.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Utente"))).ToArray())
                    ' Counts the rows as the grid's binding sees them: 3 for three names.
                    Assert.Equal(3, view.BindingContext(view.DataGrid1.DataSource).Count)
                    ' StartWith's defaults give SysMode 0 and SysType 1.
                    Assert.Equal(0, PublicVar.SysMode)
                    Assert.Equal(1, PublicVar.SysType)
                    ' An empty Messages means no message box appeared during the start.
                    Assert.Empty(Messages)
                Finally
                    CloseAll()
                End Try
            End Sub)
    End Sub

    ''' <summary>An explicit language, and Auto following the system's language.</summary>
    <Theory>
    <InlineData(3, "en-US", 2)>
    <InlineData(0, "de-DE", 3)>
    <InlineData(0, "nb-NO", 10)>
    Public Sub LanguageChoiceTranslatesTheScreens(ByVal choice As Integer, ByVal culture As String, ByVal language As Integer)
        Run(Sub()
                Reset()
                ' The culture is set before the form exists, so the Auto choice reads it when it
                ' is selected.
                Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(culture)
                Dim setForm As New frmSet()
                Try
                    setForm.Show()
                    Pump()
                    ' Moving to another index first makes the next assignment a real change, so
                    ' SelectedIndexChanged fires even when choice is already selected; choice 0
                    ' goes 1 then 0, and choice 3 goes 0 then 3.
                    setForm.CboBox1.SelectedIndex = If(choice = 0, 1, 0)
                    setForm.CboBox1.SelectedIndex = choice
                    Assert.Equal(language, PublicVar.Language)
                    ' The texts are looked up by the resulting language number; for de-DE with
                    ' Auto that is 3, so the button must show Text15(3).
                    Assert.Equal(PublicVar.Text15(language), setForm.BtnAHEAD.Text)
                    Assert.Equal(PublicVar.Text16(language), setForm.Text)
                Finally
                    ' The UI thread is shared by all tests, so its culture and the language index
                    ' are put back for the next test.
                    Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("en-US")
                    setForm.CboBox1.SelectedIndex = 2
                    CloseAll()
                End Try
            End Sub)
    End Sub

    ''' <summary>
    ''' After a switch of calling mode or system, the article is the one the shown combo gives and
    ''' the Comelbus mode the one its radio shows.
    ''' </summary>
    <Fact>
    Public Sub ArticleAndModeFollowTheShownChoiceAfterASwitch()
        Run(Sub()
                Reset()
                Dim setForm As New frmSet()
                Try
                    setForm.Show()
                    Pump()
                    setForm.CboBox1.SelectedIndex = 2
                    setForm.ComboBoxSimple.SelectedIndex = 3
                    ' After index 3 on the simple combo, picking the Immotec radio must give
                    ' Articolo 0, the value of the combo now shown.
                    setForm.RdBtnSbStandardImmotec.Checked = True
                    Assert.Equal(0, PublicVar.Articolo)
                    setForm.ComboBoxSbImmotec.SelectedIndex = 1
                    ' Going to RdBtn0 and back to RdBtn3 must reset the Immotec combo from 1 to 0,
                    ' while its radio stays checked, giving SysType 1, SysMode 6 and Articolo 0.
                    setForm.RdBtn0.Checked = True
                    Assert.Equal(0, PublicVar.SysMode)
                    setForm.RdBtn3.Checked = True
                    Assert.Equal(0, setForm.ComboBoxSbImmotec.SelectedIndex)
                    Assert.Equal(New Integer() {1, 6, 0}, New Integer() {PublicVar.SysType, PublicVar.SysMode, PublicVar.Articolo})
                Finally
                    CloseAll()
                End Try
            End Sub)
    End Sub

    ''' <summary>The system, calling mode and article chosen on frmSet, as the main window takes them.</summary>
    <Theory>
    <InlineData("top", 1, 4, 2, 1, 5, 3500, 20)>
    <InlineData("simplebus", 3, 1, 1, 3, 5, 3500, 20)>
    <InlineData("simplebus", 6, 2, 1, 6, 6, 4000, 18)>
    <InlineData("comelbus", 1, 2, 0, 1, 2, 1500, 16)>
    Public Sub ChoicesOfFrmSetReachTheMainWindow(ByVal system As String, ByVal mode As Integer, ByVal article As Integer, ByVal sysType As Integer, ByVal sysMode As Integer, ByVal articolo As Integer, ByVal names As Integer, ByVal length As Integer)
        Run(Sub()
                Reset()
                Dim view = StartWith(WriteList("ROSSI;1"), Sub(f)
                                                               Dim combo As ComboBox
                                                               If system = "comelbus" Then
                                                                   f.RdBtn0.Checked = True
                                                                   f.RadioButton2.Checked = True
                                                                   combo = f.ComboBoxComel
                                                               Else
                                                                   If system = "top" Then f.RadioSbTop.Checked = True
                                                                   ' mode indexes this array, so mode 6 picks
                                                                   ' RdBtnSbStandardImmotec.
                                                                   Dim radios = New RadioButton() {f.RdBtnSbStandard, f.RdBtnSbIndNome, f.RdBtnSbInd, f.RdBtnSbCodIndAlfaNumNome, f.RdBtnSbCodIndAlfaNum, f.RdBtnSbImmotecInd, f.RdBtnSbStandardImmotec}
                                                                   radios(mode).Checked = True
                                                                   ' Modes 0 to 2 use the simple combo, 3 and 4 the
                                                                   ' alphanumeric one, and 5 and 6 the Immotec one; the
                                                                   ' top entry at index 0 is only a placeholder that
                                                                   ' the next line replaces.
                                                                   combo = New ComboBox() {f.ComboBoxSimple, f.ComboBoxSimple, f.ComboBoxCodAlfanum, f.ComboBoxSbImmotec}(If(system = "top" AndAlso mode < 3, 0, If(mode < 3, 1, If(mode < 5, 2, 3))))
                                                                   If system = "top" AndAlso mode < 3 Then combo = f.ComboBoxSbTop
                                                               End If
                                                               ' The article is set after the radio, on the combo
                                                               ' that radio shows; for simplebus mode 6 with
                                                               ' article 2, this gives SysMode 6, Articolo 6, 4000
                                                               ' names and 18 characters.
                                                               combo.SelectedIndex = article
                                                           End Sub)
                Try
                    ' Comparing one array reports all five values together when any of them
                    ' differs.
                    Assert.Equal(New Integer() {sysType, sysMode, articolo, names, length}, New Integer() {PublicVar.SysType, PublicVar.SysMode, PublicVar.Articolo, PublicVar.MaxNOMI, PublicVar.MaxCaratteri})
                Finally
                    CloseAll()
                End Try
            End Sub)
    End Sub

End Class
