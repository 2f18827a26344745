Imports System.Reflection

''' <summary>
''' The jobs of the main window on the names and password lists that need no serial port, and
''' the rules they rest on.
''' </summary>
Public Class ListTests

    ''' <summary>
    ''' Starts the main window on a fresh list built from rows, runs body on it and closes every
    ''' window even when body throws. Rows are separated by | and fields by ;, and choose is handed
    ''' on to StartTests.StartWith for frmSet.
    ''' </summary>
    Friend Shared Sub WithView(ByVal rows As String, ByVal body As Action(Of frmDataView), Optional ByVal choose As Action(Of frmSet) = Nothing)
        Run(Sub()
                Reset()
                ' An empty rows string gives an empty list, since "".Split would yield one empty
                ' string and so one blank row.
                Dim view = StartTests.StartWith(StartTests.WriteList(If(rows = "", New String() {}, rows.Split("|"c))), choose)
                Try
                    body(view)
                Finally
                    StartTests.CloseAll()
                End Try
            End Sub)
    End Sub

    Friend Shared Function Column(ByVal name As String) As String()
        ' Reads one column of dtName as strings in row order, skipping deleted rows, whose values
        ' cannot be read, and turning DBNull into an empty string; rows ROSSI, a deleted BIANCHI
        ' and VERDI give {ROSSI, VERDI}.
        Return PublicVar.dtName.Rows.Cast(Of DataRow)().Where(Function(r) r.RowState <> DataRowState.Deleted).Select(Function(r) If(IsDBNull(r(name)), "", CStr(r(name)))).ToArray()
    End Function

    ''' <summary>Clicks the cell at row, column of grid as the mouse does: a cell editor shown over it takes the click.</summary>
    Friend Shared Sub ClickCell(ByVal grid As DataGrid, ByVal row As Integer, ByVal column As Integer)
        Dim cell = grid.GetCellBounds(row, column)
        ' Aims 4 px inside the cell's left edge at mid height: for a cell at (40, 20) that is 18
        ' high, the point is (44, 29).
        Dim point As New Drawing.Point(cell.X + 4, cell.Y + cell.Height \ 2)
        Dim target As Control = grid.Controls.OfType(Of DataGridTextBox)().FirstOrDefault(Function(b) b.Visible AndAlso b.Bounds.Contains(point))
        ' If a visible editor covers the point, the point is moved into the editor's own
        ' coordinates, so an editor at (38, 19) turns (44, 29) into (6, 10); otherwise the grid
        ' takes the click in its own coordinates.
        If target Is Nothing Then target = grid Else point.Offset(-target.Left, -target.Top)
        Click(target, point.X, point.Y)
    End Sub

    ''' <summary>Types text into grid as the keyboard does, each key into the cell editor shown then.</summary>
    Friend Shared Sub TypeInGrid(ByVal grid As DataGrid, ByVal text As String)
        For Each c In text
            ' The visible editor is looked up again for each key, because Tab or Enter can move
            ' editing to another cell; Single fails the test if no editor, or more than one, is
            ' visible.
            Type(grid.Controls.OfType(Of DataGridTextBox)().Single(Function(b) b.Visible), c)
        Next
    End Sub

    Private Shared Function GridColumns(ByVal grid As DataGrid) As String()
        ' The mapping names of the first table style, in order, show which fields the grid
        ' displays.
        Return grid.TableStyles(0).GridColumnStyles.Cast(Of DataGridColumnStyle)().Select(Function(c) c.MappingName).ToArray()
    End Function

    <Fact>
    Public Sub ConfigurationChangesTheColumnsAndRules()
        WithView("ROSSI;1;123", Sub(view)
                                    ' With the starting configuration the grid shows only Utente
                                    ' and Codice; RdBtnSbIndNome in frmConfig then sets SysMode 1,
                                    ' adds CodiceInd and makes that column unique.
                                    Assert.Equal(New String() {"Utente", "Codice"}, GridColumns(view.DataGrid1))
                                    Answer(Of frmConfig)(Sub(f)
                                                             f.RdBtnSbIndNome.Checked = True
                                                             f.btnOK.PerformClick()
                                                         End Sub)
                                    view.MnuGenerale.PerformClick()
                                    Pump(100)
                                    Assert.Equal(1, PublicVar.SysMode)
                                    Assert.Equal(New String() {"Utente", "Codice", "CodiceInd"}, GridColumns(view.DataGrid1))
                                    Assert.True(PublicVar.dtName.CodiceIndColumn.Unique)
                                End Sub)
    End Sub

    <Fact>
    Public Sub OpenReplacesTheListAndSumAppendsTheNext()
        Dim second = StartTests.WriteList("NERI;4", "GIALLI;5")
        Dim third = StartTests.WriteList("BLU;6")
        WithView("ROSSI;1", Sub(view)
                                ' Each file answer is queued before the click that opens the file
                                ' dialog it is meant for.
                                AnswerFile(second)
                                view.MnuApri.PerformClick()
                                Pump(100)
                                Assert.Equal(New String() {"NERI", "GIALLI"}, Column("Utente"))
                                Assert.Equal(second, PublicVar.XMLPath)
                                ' Toolbar button 10 turns sum mode on, and open (button 0) then
                                ' appends the third list, so the status bar counts 3 and XMLPath
                                ' becomes NotAValidPath. The Finally turns it off again so that
                                ' later opens replace the list.
                                ClickToolBar(view.ToolBar1, 10)
                                Try
                                    AnswerFile(third)
                                    ClickToolBar(view.ToolBar1, 0)
                                    Assert.Equal(New String() {"NERI", "GIALLI", "BLU"}, Column("Utente"))
                                    Assert.StartsWith(PublicVar.Text29(PublicVar.Language) & "3 / ", view.StatusBar1.Panels(1).Text)
                                    Assert.Equal("NotAValidPath", PublicVar.XMLPath)
                                Finally
                                    ClickToolBar(view.ToolBar1, 10)
                                End Try
                                Dim asked = False
                                ' The appended rows leave changes, so the next open asks to save;
                                ' answering No goes on to the broken file, whose unclosed XML
                                ' raises exactly one message and leaves LoadingFile false.
                                Answer(Of frmReqToSave)(Sub(f)
                                                            asked = True
                                                            f.btnNo.PerformClick()
                                                        End Sub)
                                Dim broken = TempFile("broken", ".xml")
                                IO.File.WriteAllText(broken, "<DSTypedNames><Name><Utente>X</Utente>")
                                AnswerFile(broken)
                                ClickToolBar(view.ToolBar1, 0)
                                Assert.True(asked)
                                Assert.Single(Messages)
                                Assert.False(PublicVar.LoadingFile)
                            End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickInTheTreeOpensTheList()
        Dim file = StartTests.WriteList("NERI;4", "GIALLI;5")
        Dim broken = TempFile("broken", ".xml")
        IO.File.WriteAllText(broken, "<DSTypedNames><Name><Utente>X</Utente>")
        WithView("ROSSI;1", Sub(view)
                                ' Walks the tree from / down to path, expanding each level,
                                ' selects the node and raises the tree's double click through the
                                ' protected OnDoubleClick.
                                Dim open = Sub(path As String)
                                               Dim node = view.TreeView.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "/")
                                               For Each part In path.Split("/"c).Where(Function(p) p <> "")
                                                   node.Expand()
                                                   node = node.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = part)
                                               Next
                                               view.TreeView.SelectedNode = node
                                               GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(view.TreeView, New Object() {EventArgs.Empty})
                                               Pump(100)
                                           End Sub
                                open(file)
                                Assert.Equal(New String() {"NERI", "GIALLI"}, Column("Utente"))
                                ' XMLPath may hold backslashes, so they are turned into / before
                                ' it is compared with the path written.
                                Assert.Equal(file, PublicVar.XMLPath.Replace("\", "/"))
                                ' A broken file opened from the tree gives one message and clears
                                ' LoadingFile, as an open from the toolbar does.
                                open(broken)
                                Assert.Single(Messages)
                                Assert.False(PublicVar.LoadingFile)
                            End Sub)
    End Sub

    <Fact>
    Public Sub TooManyNamesForTheModelWarn()
        ' Builds 1000 rows, N1 to N1000, each with code 1; with ComboBoxSimple index 2 the limit
        ' is 999 names, so all 1000 are loaded but Text31 is shown.
        Dim big = StartTests.WriteList(Enumerable.Range(1, 1000).Select(Function(i) "N" & i & ";1").ToArray())
        WithView("ROSSI;1", Sub(view)
                                Assert.Equal(999, PublicVar.MaxNOMI)
                                AnswerFile(big)
                                view.MnuApri.PerformClick()
                                Pump(100)
                                Assert.Equal(1000, PublicVar.nRecord)
                                Assert.Contains(PublicVar.Text31(PublicVar.Language), Messages)
                            End Sub, Sub(f) f.ComboBoxSimple.SelectedIndex = 2)
    End Sub

    <Fact>
    Public Sub VerifyAcceptsAGoodList()
        WithView("ROSSI;1|BIANCHI;2", Sub(view)
                                          view.BtnVerifica.PerformClick()
                                          Pump(100)
                                          ' A list without faults ends with Text123 as the only
                                          ' message.
                                          Assert.Equal(PublicVar.Text123(PublicVar.Language), Messages.Single())
                                      End Sub)
    End Sub

    ''' <summary>Each fault that Verifica finds, with the cell it marks and its message.</summary>
    <Theory>
    <InlineData(0, "ROSSI;1|ROSSI;2", 1, "Utente", "Nome duplicato", "124")>
    <InlineData(0, "ABCDEFGHIJKLMNOPQRSTU;1", 0, "Utente", "Nome troppo lungo", "126")>
    <InlineData(0, "Rossi;1", 0, "Utente", "Nome errato", "126")>
    <InlineData(0, ";5", 0, "Utente", "Nome mancante", "126")>
    <InlineData(0, "ROSSI;241", 0, "Codice", "Codice errato", "82")>
    <InlineData(1, "ROSSI;1;12A", 0, "CodiceInd", "Codice errato", "126")>
    <InlineData(1, "ROSSI;1;123|BIANCHI;2;123", 1, "CodiceInd", "Codice Indiretto duplicato", "126")>
    <InlineData(6, "ROSSI;1;;;3", 0, "BridetiaKey", "Chiave Bridetia errata", "126")>
    <InlineData(5, "VERDI;3;;;1|ROSSI;1;123;;1|BIANCHI;2;123;;1", 2, "CodiceInd", "Codice duplicato", "124")>
    Public Sub VerifyMarksTheFaultyCell(ByVal mode As Integer, ByVal rows As String, ByVal row As Integer, ByVal field As String, ByVal mark As String, ByVal message As String)
        ' mode indexes radios below, so 6 chooses RdBtnSbStandardImmotec; message is the number of
        ' a PublicVar TextNNN field read by reflection, so "124" gives Text124 in the current
        ' language, and some message shown must start with it; mark is the column error expected
        ' on row at field.
        WithView(rows, Sub(view)
                           view.BtnVerifica.PerformClick()
                           Pump(100)
                           Dim text = CType(GetType(PublicVar).GetField("Text" & message).GetValue(Nothing), String())(PublicVar.Language)
                           Assert.Contains(Messages, Function(m) m.StartsWith(text))
                           Assert.Equal(mark, PublicVar.dtName.Rows(row).GetColumnError(field))
                       End Sub, Sub(f)
                                    ' The order of this array fixes what each mode value in the
                                    ' InlineData means.
                                    Dim radios = New RadioButton() {f.RdBtnSbStandard, f.RdBtnSbIndNome, f.RdBtnSbInd, f.RdBtnSbCodIndAlfaNumNome, f.RdBtnSbCodIndAlfaNum, f.RdBtnSbImmotecInd, f.RdBtnSbStandardImmotec}
                                    radios(mode).Checked = True
                                End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesTheFileAndSaveAsAnother()
        Dim other = TempFile("saved", ".xml")
        WithView("ROSSI;1", Sub(view)
                                Dim file = PublicVar.XMLPath
                                ' Changing a cell gives the dataset changes; toolbar button 1
                                ' writes them to the current file and leaves HasChanges false.
                                PublicVar.dtName.Rows(0)("Utente") = "NERI"
                                ClickToolBar(view.ToolBar1, 1)
                                Assert.Contains("<Utente>NERI</Utente>", IO.File.ReadAllText(file))
                                Assert.False(PublicVar.dsName.HasChanges())
                                ' Save As takes the queued answer as the new file and makes it the
                                ' current XMLPath.
                                AnswerFile(other)
                                view.MnuSaveAs.PerformClick()
                                Pump(100)
                                Assert.Equal(other, PublicVar.XMLPath)
                                Assert.Contains("<Utente>NERI</Utente>", IO.File.ReadAllText(other))
                            End Sub)
    End Sub

    <Theory>
    <InlineData(True, "NERI")>
    <InlineData(False, "ROSSI")>
    Public Sub OpeningAnotherFileAsksToSaveTheChanges(ByVal save As Boolean, ByVal stored As String)
        Dim second = StartTests.WriteList("BLU;6")
        WithView("ROSSI;1", Sub(view)
                                Dim file = PublicVar.XMLPath
                                PublicVar.dtName.Rows(0)("Utente") = "NERI"
                                ' save picks the answer to the prompt: Ok stores NERI in the old
                                ' file before BLU opens, and No leaves ROSSI there; in both cases
                                ' the new list holds only BLU.
                                Answer(Of frmReqToSave)(Sub(f) If save Then f.btnOk.PerformClick() Else f.btnNo.PerformClick())
                                AnswerFile(second)
                                ClickToolBar(view.ToolBar1, 0)
                                Assert.Contains("<Utente>" & stored & "</Utente>", IO.File.ReadAllText(file))
                                Assert.Equal(New String() {"BLU"}, Column("Utente"))
                            End Sub)
    End Sub

    <Fact>
    Public Sub SavePromptAsksForAFileWhenThePathCannotBeWritten()
        Dim second = StartTests.WriteList("BLU;6")
        Dim other = TempFile("saved", ".xml")
        WithView("ROSSI;1", Sub(view)
                                ' A file name of 304 characters (300 letters plus .xml) cannot be
                                ' written, so Ok on the prompt must lead to a file chosen through
                                ' the dialog.
                                PublicVar.XMLPath = IO.Path.Combine(IO.Path.GetDirectoryName(PublicVar.XMLPath), New String("a"c, 300) & ".xml")
                                PublicVar.dtName.Rows(0)("Utente") = "NERI"
                                Answer(Of frmReqToSave)(Sub(f) f.btnOk.PerformClick())
                                ' Two file answers are queued in the order the dialogs come: first
                                ' other as the save target, then second for the open.
                                AnswerFile(other)
                                AnswerFile(second)
                                ClickToolBar(view.ToolBar1, 0)
                                Assert.Contains("<Utente>NERI</Utente>", IO.File.ReadAllText(other))
                                Assert.Equal(New String() {"BLU"}, Column("Utente"))
                            End Sub)
    End Sub

    <Fact>
    Public Sub CancelOnTheSavePromptKeepsTheListFromUpload()
        WithView("ROSSI;1", Sub(view)
                                PublicVar.dtName.Rows(0)("Utente") = "NERI"
                                ' Annulla stops the upload before frmUpl opens and keeps the
                                ' unsaved edit in the list.
                                Answer(Of frmReqToSave)(Sub(f) f.btnAnnulla.PerformClick())
                                view.BtnUpload.PerformClick()
                                Pump(100)
                                Assert.Null(FindForm(Of frmUpl)())
                                Assert.Equal(New String() {"NERI"}, Column("Utente"))
                            End Sub)
    End Sub

    <Fact>
    Public Sub SortByNameCodeAndIndirectCode()
        ' Fields are name;code;indirect code: VERDI 2 300, BIANCHI 3 100, ROSSI 1 200. Button 9
        ' sorts by name, RBOrdCodSB sorts by code to give ROSSI, VERDI, BIANCHI, and RBOrdCodInd
        ' sorts by indirect code to give BIANCHI, ROSSI, VERDI.
        WithView("VERDI;2;300|BIANCHI;3;100|ROSSI;1;200", Sub(view)
                                                              ClickToolBar(view.ToolBar1, 9)
                                                              Assert.Equal(New String() {"BIANCHI", "ROSSI", "VERDI"}, Column("Utente"))
                                                              view.RBOrdCodSB.Checked = True
                                                              Assert.Equal(New String() {"ROSSI", "VERDI", "BIANCHI"}, Column("Utente"))
                                                              view.RBOrdCodInd.Checked = True
                                                              Assert.Equal(New String() {"BIANCHI", "ROSSI", "VERDI"}, Column("Utente"))
                                                          End Sub, Sub(f) f.RdBtnSbIndNome.Checked = True)
    End Sub

    <Fact>
    Public Sub ComelbusSortsByZoneThenCode()
        ' The fourth field is the zone: BIANCHI in zone 10 comes first, then ROSSI and VERDI in
        ' zone 20, ordered by code 1 before 2.
        WithView("VERDI;2;;20|BIANCHI;3;;10|ROSSI;1;;20", Sub(view)
                                                              view.RBOrdCodSB.Checked = True
                                                              Assert.Equal(New String() {"BIANCHI", "ROSSI", "VERDI"}, Column("Utente"))
                                                          End Sub, Sub(f)
                                                                       f.RdBtn0.Checked = True
                                                                       f.RadioButton2.Checked = True
                                                                   End Sub)
    End Sub

    <Fact>
    Public Sub ImportRefusesAMissingOrNonCsvFile()
        Dim text = TempFile("list", ".txt")
        IO.File.WriteAllText(text, "A;1")
        Dim uneven = TempFile("list", ".csv")
        IO.File.WriteAllText(uneven, "A;1" & vbCrLf & "B;2;3" & vbCrLf)
        Dim beside = StartTests.WriteList("ROSSI;1")
        ' The list file is moved to the CSV's name with .xml, so an XML file already sits beside
        ' the CSV.
        IO.File.Move(beside, IO.Path.ChangeExtension(uneven, ".xml"))
        WithView("ROSSI;1", Sub(view)
                                ' In one dialog: Ok on a missing path, Ok on a .txt file, then
                                ' Annulla. Each refused Ok leaves its message twice, giving
                                ' missing, missing, notCsv, notCsv, and the list stays ROSSI.
                                Answer(Of frmExcel)(Sub(f)
                                                        f.TxtBoxFileName.Text = "/nowhere/list.csv"
                                                        f.btnOk.PerformClick()
                                                        f.TxtBoxFileName.Text = text
                                                        f.btnOk.PerformClick()
                                                        f.btnAnnulla.PerformClick()
                                                    End Sub)
                                view.BtnImportExcel.PerformClick()
                                Pump(100)
                                Dim missing = PublicVar.Text138(PublicVar.Language)
                                Dim notCsv = PublicVar.Text137(PublicVar.Language)
                                Assert.Equal(New String() {missing, missing, notCsv, notCsv}, Messages.ToArray())
                                Assert.Equal(New String() {"ROSSI"}, Column("Utente"))
                                ' A row longer than the first stops the read, and the XML beside the CSV stays.
                                Messages.Clear()
                                ' The second row of uneven has three fields against two in the
                                ' first, so the import stops with one message, and the XML beside
                                ' the CSV still holds ROSSI.
                                MainWindowTests.ImportCsv(view, uneven, Function(f) f.rbPuntoVirgola, False)
                                Assert.Single(Messages)
                                Assert.Contains("<Utente>ROSSI</Utente>", IO.File.ReadAllText(IO.Path.ChangeExtension(uneven, ".xml")))
                            End Sub)
    End Sub

    <Fact>
    Public Sub ImportReadsEveryChosenField()
        Dim csv = TempFile("import", ".csv")
        IO.File.WriteAllText(csv, "1,NERI,2,00123,12" & vbCrLf & "2,GIALLI,1,00456,34" & vbCrLf)
        WithView("ROSSI;1;;5;1", Sub(view)
                                     Answer(Of frmExcel)(Sub(f)
                                                             f.TxtBoxFileName.Text = csv
                                                             f.rbVirgola.Checked = True
                                                             f.CBScartaPrimaRiga.Checked = False
                                                             ' Each combo index picks a comma-separated field of
                                                             ' the CSV by position: 1 the first (code 1), 2 the
                                                             ' second (NERI), 3 the third (BridetiaKey 2), 4 the
                                                             ' fourth (00123) and 5 the fifth (Plot 12); the
                                                             ' first line is kept because CBScartaPrimaRiga is
                                                             ' off.
                                                             f.CbColCodDiretto.SelectedIndex = 1
                                                             f.CbColCampoNome.SelectedIndex = 2
                                                             f.CbColKeyBridetia.SelectedIndex = 3
                                                             f.CbColCodIndiretto.SelectedIndex = 4
                                                             f.CbColCodPlot.SelectedIndex = 5
                                                             f.btnOk.PerformClick()
                                                         End Sub)
                                     view.BtnImportExcel.PerformClick()
                                     Pump(100)
                                     Assert.Equal(New String() {"NERI", "GIALLI"}, Column("Utente"))
                                     Assert.Equal(New String() {"1", "2"}, Column("Codice"))
                                     Assert.Equal(New String() {"2", "1"}, Column("BridetiaKey"))
                                     ' Indirect codes keep their leading zeros, so 00123 is stored
                                     ' as that text and not as 123.
                                     Assert.Equal(New String() {"00123", "00456"}, Column("CodiceInd"))
                                     Assert.Equal(New String() {"12", "34"}, Column("Plot"))
                                 End Sub, Sub(f)
                                              f.RadioSbTop.Checked = True
                                              f.RdBtnSbImmotecInd.Checked = True
                                          End Sub)
    End Sub

    ''' <summary>The password cell lets through hex digits on Art. 3360 and decimal digits on Art. 3451.</summary>
    <Theory>
    <InlineData(5, "1AG", "1A")>
    <InlineData(6, "12A", "12")>
    Public Sub PasswordCellFiltersItsKeys(ByVal article As Integer, ByVal typed As String, ByVal kept As String)
        WithView("ROSSI;1", Sub(view)
                                view.TabControl1.SelectedTab = view.TabPassword
                                Pump(100)
                                ' The password cell editor is emptied first, so kept is compared
                                ' against the typed keys only.
                                Dim box = PublicVar.CampoPwdGridTextBox
                                box.Text = ""
                                ' Article index 5 keeps hex digits, so in 1AG only the G is
                                ' refused; index 6 keeps decimal digits, so in 12A only the A is
                                ' refused. The one refused key gives the count 1 and a single
                                ' Text135 message.
                                Assert.Equal(1, Type(box, typed))
                                Assert.Equal(kept, box.Text)
                                Assert.Equal(PublicVar.Text135(PublicVar.Language), Messages.Single())
                            End Sub, Sub(f) f.ComboBoxSimple.SelectedIndex = article)
    End Sub

    <Fact>
    Public Sub PasswordListIsVerifiedSavedAndImported()
        Dim saved = TempFile("pwd", ".xml")
        Dim csv = TempFile("pwd", ".csv")
        IO.File.WriteAllText(csv, "CAFE" & vbCrLf & "BEEF" & vbCrLf)
        WithView("ROSSI;1", Sub(view)
                                view.TabControl1.SelectedTab = view.TabPassword
                                Pump(100)
                                PublicVar.dtPwd.Rows.Add("1A2B")
                                ' The lower-case ab is marked Password errata on row 1 and Text127
                                ' is shown; once it is changed to the upper-case AB, verifying
                                ' ends with Text136 alone.
                                PublicVar.dtPwd.Rows.Add("ab")
                                view.BtnVerificaPwd.PerformClick()
                                Assert.Equal("Password errata", PublicVar.dtPwd.Rows(1).GetColumnError("Codice"))
                                Assert.Contains(PublicVar.Text127(PublicVar.Language), Messages)
                                PublicVar.dtPwd.Rows(1)("Codice") = "AB"
                                Messages.Clear()
                                view.BtnVerificaPwd.PerformClick()
                                Assert.Equal(PublicVar.Text136(PublicVar.Language), Messages.Single())
                                AnswerFile(saved)
                                ' Saving from the password tab takes the queued answer as its file
                                ' and writes the codes there.
                                ClickToolBar(view.ToolBar1, 1)
                                Assert.Contains("<Codice>1A2B</Codice>", IO.File.ReadAllText(saved))
                                Answer(Of frmExcel)(Sub(f)
                                                        f.TxtBoxFileName.Text = csv
                                                        f.CBScartaPrimaRiga.Checked = False
                                                        f.btnOk.PerformClick()
                                                    End Sub)
                                view.BtnImportExcelPwd.PerformClick()
                                Pump(100)
                                ' The import replaces the password rows: 1A2B and AB are gone, and
                                ' the two CSV codes remain because the first line is kept.
                                Assert.Equal(New String() {"CAFE", "BEEF"}, PublicVar.dtPwd.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Codice"))).ToArray())
                            End Sub, Sub(f) f.ComboBoxSimple.SelectedIndex = 5)
    End Sub

    <Fact>
    Public Sub NameCellBreaksTheFirstLineAndLimitsTheSecond()
        WithView("ROSSI;1", Sub(view)
                                ClickCell(view.DataGrid1, 0, 0)
                                ' 19 letters are typed: the first line breaks after 10, and
                                ' lines(1) must be a prefix of KLMNOPQR with 7 or 8 letters, so S
                                ' never lands; the upper bound is MaxCaratteri less the 10 letters
                                ' of the first line.
                                TypeInGrid(view.DataGrid1, "ABCDEFGHIJKLMNOPQRS")
                                ' Mono's MaxLength may stop the second line a letter before the rule does.
                                Dim lines = PublicVar.CampoNomeGridTextBox.Text.Split(New String() {vbCrLf}, StringSplitOptions.None)
                                Assert.Equal("ABCDEFGHIJ", lines(0))
                                Assert.StartsWith(lines(1), "KLMNOPQR")
                                Assert.InRange(lines(1).Length, 7, PublicVar.MaxCaratteri - 10)
                            End Sub)
    End Sub

    ''' <summary>After Configuration switches Art. 3340 - 3342 to Art. 3042, a name is one line of 16 letters.</summary>
    <Fact>
    Public Sub ArticleChosenInConfigurationSetsTheNameRules()
        WithView("ROSSI;1", Sub(view)
                                Answer(Of frmConfig)(Sub(f)
                                                         ' With index 1 chosen in frmConfig and then toolbar
                                                         ' button 5, the first 16 of 20 typed letters stay on
                                                         ' one line, with no break.
                                                         f.ComboBoxSimple.SelectedIndex = 1
                                                         f.btnOK.PerformClick()
                                                     End Sub)
                                ClickToolBar(view.ToolBar1, 5)
                                ClickCell(view.DataGrid1, 0, 0)
                                TypeInGrid(view.DataGrid1, "ABCDEFGHIJKLMNOPQRST")
                                Assert.Equal("ABCDEFGHIJKLMNOP", PublicVar.CampoNomeGridTextBox.Text)
                            End Sub)
    End Sub

    ''' <summary>
    ''' Three rows typed into an empty list, as a user types them, then the second row's code changed
    ''' and the third row's code and the first row's name clicked, then the first row's code changed
    ''' and left with Tab through the next row: each row keeps what was typed in it.
    ''' </summary>
    <Fact>
    Public Sub RowsTypedIntoTheGridsStayWhereTheyWereTyped()
        WithView("", Sub(view)
                         Dim grid = view.DataGrid1
                         ClickCell(grid, 0, 0)
                         ' Tab moves from the name to the code and from the code to the next row,
                         ' and Enter ends the third row, so three rows of name and code are filled
                         ' in this order.
                         TypeInGrid(grid, "ROSSI" & vbTab & "1" & vbTab & "BIANCHI" & vbTab & "2" & vbTab & "VERDI" & vbTab & "3" & vbCr)
                         ClickCell(grid, 1, 1)
                         TypeInGrid(grid, "7")
                         ClickCell(grid, 2, 1)
                         ClickCell(grid, 0, 0)
                         ' Focus leaves the grid for the tree before dtName is read, so the open
                         ' cell edit is closed first.
                         view.TreeView.Focus()
                         Pump(100)
                         Assert.Equal(New String() {"ROSSI", "BIANCHI", "VERDI"}, Column("Utente"))
                         Assert.Equal(New String() {"1", "7", "3"}, Column("Codice"))
                         ClickCell(grid, 0, 1)
                         ' After 9, three Tabs leave row 0's code and pass through row 1 without
                         ' typing, so row 1 keeps 7.
                         TypeInGrid(grid, "9" & vbTab & vbTab & vbTab)
                         ClickCell(grid, 0, 0)
                         Assert.Equal(New String() {"ROSSI", "BIANCHI", "VERDI"}, Column("Utente"))
                         Assert.Equal(New String() {"9", "7", "3"}, Column("Codice"))
                     End Sub)
        WithView("", Sub(view)
                         view.TabControl1.SelectedTab = view.TabPassword
                         Pump(100)
                         Dim grid = view.DataGridPwd
                         ClickCell(grid, 0, 0)
                         ' Enter after each code moves to a new row; row 1 is then retyped as
                         ' ABCD, and the click on row 2 leaves it.
                         TypeInGrid(grid, "1A2B" & vbCr & "3C4D" & vbCr & "5E6F" & vbCr)
                         ClickCell(grid, 1, 0)
                         TypeInGrid(grid, "ABCD")
                         ClickCell(grid, 2, 0)
                         view.TreeView.Focus()
                         Pump(100)
                         Assert.Equal(New String() {"1A2B", "ABCD", "5E6F"}, PublicVar.dtPwd.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Codice"))).ToArray())
                     End Sub, Sub(f) f.ComboBoxSimple.SelectedIndex = 5)
    End Sub

    ''' <summary>The message boxes of the Avanzate tab keep to their lines and line lengths.</summary>
    <Fact>
    Public Sub MessagesKeepToTheirLineLimits()
        WithView("ROSSI;1", Sub(view)
                                view.TabControl1.SelectedTab = view.TabAvanzate
                                view.CBEnWelcomeMess.Checked = True
                                Assert.True(view.PanelWelcomeMess.Visible)
                                ' 40 characters fill TbWelcMsg as four lines of 10 with a count of
                                ' 0; one more Enter is refused with a count of 1, since the box
                                ' already holds four lines.
                                Assert.Equal(0, Type(view.TbWelcMsg, "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789ABCD"))
                                Assert.Equal(New String() {"ABCDEFGHIJ", "KLMNOPQRST", "UVWXYZ0123", "456789ABCD"}, view.TbWelcMsg.Lines)
                                Assert.Equal(1, Type(view.TbWelcMsg, vbCr))

                                view.CBEnInsertCodeMess.Checked = True
                                view.RbCh14InsCodeMess.Checked = True
                                ' With RbCh14, TbInsCodeMsg takes two lines of 10, so the 21st
                                ' letter U is refused; further on, RbCh8 gives TbScrollNamesMsg
                                ' two lines of 12 and refuses Y, and RbCh14 gives TbFindNamesMsg
                                ' two lines of 7 and refuses O.
                                Assert.Equal(1, Type(view.TbInsCodeMsg, "ABCDEFGHIJKLMNOPQRSTU"))
                                Assert.Equal(New String() {"ABCDEFGHIJ", "KLMNOPQRST"}, view.TbInsCodeMsg.Lines)

                                view.CBEnScrollNamesMess.Checked = True
                                view.RbCh8ScrollNamesMess.Checked = True
                                Assert.Equal(1, Type(view.TbScrollNamesMsg, "ABCDEFGHIJKLMNOPQRSTUVWXY"))
                                Assert.Equal(New String() {"ABCDEFGHIJKL", "MNOPQRSTUVWX"}, view.TbScrollNamesMsg.Lines)

                                view.CBEnFindNamesMess.Checked = True
                                view.RbCh14FindNamesMess.Checked = True
                                Assert.Equal(1, Type(view.TbFindNamesMsg, "ABCDEFGHIJKLMNO"))
                                Assert.Equal(New String() {"ABCDEFG", "HIJKLMN"}, view.TbFindNamesMsg.Lines)
                                ' Each of the four refusals shows Text125 once, giving four equal
                                ' messages.
                                Assert.Equal(4, Messages.Count)
                                Assert.All(Messages, Sub(m) Assert.Equal(PublicVar.Text125(PublicVar.Language), m))
                            End Sub, Sub(f) f.ComboBoxSimple.SelectedIndex = 5)
    End Sub

End Class
