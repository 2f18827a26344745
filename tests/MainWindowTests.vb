''' <summary>
''' The screens that frmDataView opens on the names list, each through its toolbar button or menu.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Starts the main window on three rows, with rows split by "|" and name and code by ";".
    ''' ROSSI, BIANCHI and VERDI become rows 0, 1 and 2 with codes 1 to 3, and the row numbers and
    ''' name orders asserted below depend on this.
    ''' </summary>
    Private Shared Sub WithList(ByVal body As Action(Of frmDataView))
        ListTests.WithView("ROSSI;1|BIANCHI;2|VERDI;3", body)
    End Sub

    ''' <summary>
    ''' Reads the "Utente" column in row order, so each comparison below checks the exact order of
    ''' the names as well as the names themselves.
    ''' </summary>
    Private Shared Function Names() As String()
        Return ListTests.Column("Utente")
    End Function

    <Fact>
    Public Sub ConfigurationOkKeepsTheSettings()
        WithList(Sub(view)
                     Dim opened = False
                     ' The frmConfig answer is set up before toolbar button 5 is clicked, so it is
                     ' ready when the dialog opens. The flag opened proves the dialog actually
                     ' appeared.
                     Answer(Of frmConfig)(Sub(f)
                                              opened = True
                                              f.btnOK.PerformClick()
                                          End Sub)
                     ClickToolBar(view.ToolBar1, 5)
                     Assert.True(opened)
                     ' OK on unchanged settings must leave SysType at 1, SysMode at 0 and Articolo
                     ' at 0, with no message shown.
                     Assert.Equal(1, PublicVar.SysType)
                     Assert.Equal(0, PublicVar.SysMode)
                     Assert.Equal(0, PublicVar.Articolo)
                     Assert.Empty(Messages)
                     ' Cancel after another bus was clicked keeps the bus of the settings.
                     Answer(Of frmConfig)(Sub(f)
                                              f.RadioBtnSbTop.Checked = True
                                              f.BtnAnnulla.PerformClick()
                                          End Sub)
                     ClickToolBar(view.ToolBar1, 5)
                     Assert.Equal(1, PublicVar.SysType)
                 End Sub)
    End Sub

    <Fact>
    Public Sub FindMovesToTheNameAndReportsAMiss()
        WithList(Sub(view)
                     ' Toolbar button 2 opens frmFind with a search on the name field. The
                     ' lower-case "verdi" still lands on row 2, so the match does not depend on
                     ' case.
                     Answer(Of frmFind)(Sub(f)
                                            f.ChkBoxCampoNome.Checked = True
                                            f.TxtBox1.Text = "verdi"
                                            f.BtnTrova.PerformClick()
                                        End Sub)
                     ClickToolBar(view.ToolBar1, 2)
                     Assert.Equal(2, view.DataGrid1.CurrentCell.RowNumber)

                     ' Here the name is absent from the list. After Trova, BtnEsci is also pressed
                     ' to end the dialog, while the first search ends with Trova alone.
                     Answer(Of frmFind)(Sub(f)
                                            f.ChkBoxCampoNome.Checked = True
                                            f.TxtBox1.Text = "NERI"
                                            f.BtnTrova.PerformClick()
                                            f.BtnEsci.PerformClick()
                                        End Sub)
                     ClickToolBar(view.ToolBar1, 2)
                     ' A miss shows exactly one message, Text50 in the current language, and sets
                     ' SelRecord to -1.
                     Assert.Equal(PublicVar.Text50(PublicVar.Language), Messages.Single())
                     Assert.Equal(-1, PublicVar.SelRecord)
                 End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRowAsksAndCancelKeepsIt()
        WithList(Sub(view)
                     ' Row 1 (BIANCHI) is made current, so the delete acts on it and the survivors
                     ' are ROSSI and VERDI.
                     view.DataGrid1.CurrentCell = New DataGridCell(1, 0)
                     ' Cancel is tried first: the list must keep all three names in their order.
                     Answer(Of frmClearInfo)(Sub(f) f.btnAnnulla.PerformClick())
                     ClickToolBar(view.ToolBar1, 4)
                     Assert.Equal(New String() {"ROSSI", "BIANCHI", "VERDI"}, Names())

                     Answer(Of frmClearInfo)(Sub(f) f.btnOk.PerformClick())
                     ClickToolBar(view.ToolBar1, 4)
                     Assert.Equal(New String() {"ROSSI", "VERDI"}, Names())
                     ' After a confirmed delete, nRecord drops to 2 and the second status panel
                     ' begins with Text29 followed by "2 / ".
                     Assert.Equal(2, PublicVar.nRecord)
                     Assert.StartsWith(PublicVar.Text29(PublicVar.Language) & "2 / ", view.StatusBar1.Panels(1).Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub DeleteAllEmptiesTheList()
        WithList(Sub(view)
                     ' Toolbar button 3 opens frmClrAllInfo. Annulla keeps the three names, and
                     ' the second time the dialog must show Text44 before OK empties the list and
                     ' sets dsChanged.
                     Answer(Of frmClrAllInfo)(Sub(f) f.btnAnnulla.PerformClick())
                     ClickToolBar(view.ToolBar1, 3)
                     Assert.Equal(3, Names().Length)
                     Answer(Of frmClrAllInfo)(Sub(f)
                                                  Assert.Equal(PublicVar.Text44(PublicVar.Language), f.LblMsg.Text)
                                                  f.btnOk.PerformClick()
                                              End Sub)
                     ClickToolBar(view.ToolBar1, 3)
                     Assert.Empty(Names())
                     Assert.True(PublicVar.dsChanged)
                 End Sub)
    End Sub

    <Fact>
    Public Sub InformationShowsNameAndVersion()
        WithList(Sub(view)
                     ' product stays Nothing unless the frmAbout handler ran, so the final
                     ' comparison also proves the menu opened the dialog.
                     Dim product As String = Nothing
                     Answer(Of frmAbout)(Sub(f)
                                             product = f.LblProduct.Text & " " & f.LblVersion.Text
                                             f.btnOk.PerformClick()
                                         End Sub)
                     view.MnuInformazioni.PerformClick()
                     Pump(100)
                     Assert.Equal("1249 1.0.0", product)
                 End Sub)
    End Sub

    ''' <summary>Imports csv through Import CSV: the separator's button, name and code columns 1 and 2.</summary>
    Friend Shared Sub ImportCsv(ByVal view As frmDataView, ByVal csv As String, ByVal separator As Func(Of frmExcel, RadioButton), ByVal skipFirstLine As Boolean)
        ' The file path is typed straight into TxtBoxFileName. Indexes 1 and 2 of the two combo
        ' boxes pick the name and code columns, and the first-line box decides whether a header
        ' row is dropped.
        Answer(Of frmExcel)(Sub(f)
                                f.TxtBoxFileName.Text = csv
                                separator(f).Checked = True
                                f.CBScartaPrimaRiga.Checked = skipFirstLine
                                f.CbColCampoNome.SelectedIndex = 1
                                f.CbColCodDiretto.SelectedIndex = 2
                                f.btnOk.PerformClick()
                            End Sub)
        view.BtnImportExcel.PerformClick()
        Pump(100)
    End Sub

    <Fact>
    Public Sub ImportCsvReadsTheChosenColumnsAndWritesTheXml()
        ' The file has a header plus two rows, and the first line is skipped. Only NERI and GIALLI
        ' remain, replacing the three starting names, with GIALLI's code read as 8.
        Dim csv = TempFile("import", ".csv")
        File.WriteAllText(csv, "Name;Code" & vbCrLf & "NERI;7" & vbCrLf & "GIALLI;8" & vbCrLf)
        WithList(Sub(view)
                     ImportCsv(view, csv, Function(f) f.rbPuntoVirgola, True)
                     Assert.Equal(New String() {"NERI", "GIALLI"}, Names())
                     Assert.Equal(8, PublicVar.dtName.Rows(1)("Codice"))
                     ' The import saves the list as XML beside the csv, with the same name and an
                     ' .xml extension. Reading it back into DSTypedNames gives the two imported
                     ' rows.
                     Assert.Equal(Path.ChangeExtension(csv, ".xml"), PublicVar.XMLPath)
                     Dim saved As New DSTypedNames()
                     saved.ReadXml(PublicVar.XMLPath)
                     Assert.Equal(2, saved.Name.Count)
                     Assert.Empty(Messages)
                 End Sub)
    End Sub

    ''' <summary>A tab-separated file, and a file whose extension is in capitals, import their names.</summary>
    <Theory>
    <InlineData(True, ".csv")>
    <InlineData(False, ".CSV")>
    Public Sub ImportCsvTakesTabsAndACapitalExtension(ByVal tabs As Boolean, ByVal extension As String)
        ' The first case pairs tabs with ".csv", the second pairs ";" with ".CSV". Neither file
        ' has a header, so skipFirstLine is False and all three rows must arrive.
        Dim csv = TempFile("import", extension)
        Dim separator = If(tabs, vbTab, ";")
        File.WriteAllText(csv, "NERI" & separator & "7" & vbCrLf & "GIALLI" & separator & "8" & vbCrLf & "BLU" & separator & "9" & vbCrLf)
        WithList(Sub(view)
                     ImportCsv(view, csv, Function(f) If(tabs, f.rbTab, f.rbPuntoVirgola), False)
                     Assert.Equal(New String() {"NERI", "GIALLI", "BLU"}, Names())
                     Assert.Empty(Messages)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ExitWithChangesAsksToSave()
        WithList(Sub(view)
                     ' Renaming row 0 leaves dsName with pending changes. Closing then asks
                     ' through frmReqToSave, and Annulla must keep the window open and the changes
                     ' unsaved.
                     PublicVar.dtName.Rows(0)("Utente") = "NERI"
                     Dim asked = False
                     Answer(Of frmReqToSave)(Sub(f)
                                                 asked = True
                                                 f.btnAnnulla.PerformClick()
                                             End Sub)
                     view.Close()
                     Pump(100)
                     Assert.True(asked)
                     Assert.True(view.Visible)
                     Assert.True(PublicVar.dsName.HasChanges())
                 End Sub)
    End Sub

End Class
