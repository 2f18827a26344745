' Handles the data view form's toolbar, its startup and its XML files for two lists: a name
' directory held in PublicVar.dsName and a list of password codes held in PublicVar.dsPwd. The
' flags GestNames, GestPasswords and GestAdvanced pick which block of the toolbar handler answers
' a button index, and Load starts the form in names mode. Load sets the capacity and field-length
' limits from SysType and Articolo before it builds the grid styles, because the column styles
' read those limits. Opening and saving happen in two steps: a Show...Dlg method shows the dialog,
' and the FileOk handler then reads or writes, either replacing or merging according to
' AddDataset. LoadingFile stays True while rows are read and bound to the grid.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Xml
Imports System.Threading
Imports System.Globalization

Partial Public Class frmDataView
    Inherits System.Windows.Forms.Form

    '11/02/10

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        ' Each mode block ends in Exit Sub, so only the first block whose flag is True handles the
        ' click. The order of checks is names, then passwords, then advanced.
        If PublicVar.GestNames Then

            ' Buttons are told apart only by their position in ToolBar1.Buttons, so reordering the
            ' toolbar changes what each button does in all three blocks.
            Select Case ToolBar1.Buttons.IndexOf(e.Button)
                Case 0
                    ' dsChanged is checked as well as HasChanges because a merged open accepts the
                    ' merged rows, which leaves HasChanges False even though the merged list was
                    ' never saved.
                    If PublicVar.dsName.HasChanges() Or PublicVar.dsChanged Then
                        Dim FrmReqToSave As New frmReqToSave()
                        FrmReqToSave.ShowDialog(Me)
                        Thread.Sleep(100)

                        ' The open dialog appears after the save prompt no matter what the user
                        ' picks there, since the prompt's result is not checked.
                        ShowOpenFileDlg()
                    Else
                        ShowOpenFileDlg()
                    End If
                    Exit Select

                Case 1
                    SaveDataset()
                    Exit Select

                Case 2 'Find record.
                    DataGrid1.Focus()
                    Dim FrmFind As New frmFind()
                    FrmFind.ShowDialog(Me)
                    ' frmFind leaves -1 in SelRecord when there is no row to go to. Any other
                    ' value is taken as a row index and the cursor moves to column 0 of that row.
                    If PublicVar.SelRecord = -1 Then Exit Select
                    DataGrid1.CurrentCell = New DataGridCell(PublicVar.SelRecord, 0)
                    Exit Select

                Case 3
                    Dim FrmClrAllInfo As New frmClrAllInfo()
                    FrmClrAllInfo.ShowDialog(Me)
                    Exit Select

                Case 4
                    ' A DataGrid shows an empty new-record row at index Rows.Count. The check
                    ' against nRecord means the clear dialog opens only for a row that already
                    ' holds data.
                    PublicVar.RowSel = Me.DataGrid1.CurrentCell.RowNumber
                    If PublicVar.RowSel < PublicVar.nRecord Then
                        Dim FrmClearInfo As New frmClearInfo()
                        FrmClearInfo.ShowDialog(Me)
                    End If
                    ' The count is read again after the dialog because rows may have been removed.
                    ' For example, 150 rows with MaxNOMI 1500 shows "150 /  1500 (10.00%)", since
                    ' Str puts a leading space before a positive number.
                    PublicVar.nRecord = PublicVar.dsName.Name.Rows.Count
                    StatusBar1.Panels(1).Text = PublicVar.Text29(PublicVar.Language) & PublicVar.nRecord & " / " & Str(PublicVar.MaxNOMI) & " (" & FormatPercent((PublicVar.nRecord / PublicVar.MaxNOMI)) & ")"
                    Exit Select

                Case 5
                    ConfigParam()
                    Exit Select

                Case 6
                    DatasetPrint()
                    Exit Select

                Case 7
                    DoDownload()
                    Exit Select

                Case 8
                    DoUpload()
                    Exit Select

                Case 9
                    ' Sorting is skipped in the two CODICE_INDNoNome modes, which are the modes
                    ' whose grid has no Utente column.
                    If PublicVar.SysMode <> CODICE_INDNoNome And PublicVar.SysMode <> CODICE_INDNoNomeAlfaNum Then DatasetSort()
                    Exit Select

                Case 10
                    ' AddDataset is read by OpenFileDlg2_FileOk. When it is True the next open
                    ' merges the file into the current list; when it is False the open replaces
                    ' the list.
                    PublicVar.AddDataset = Not PublicVar.AddDataset
                    Exit Select

                Case 11 'Help
                    Help.ShowHelp(Me, Directory.GetCurrentDirectory() & "\Help.htm")
                    Exit Select

                Case 12
                    Close()
                    Exit Select

            End Select
            ' Exit Sub keeps the password and advanced blocks from running after a names-mode
            ' click.
            Exit Sub

        End If

        If PublicVar.GestPasswords Then

            Select Case ToolBar1.Buttons.IndexOf(e.Button)
                Case 0 ' Open file
                    ' Unlike names mode, only HasChanges is checked here, because the password
                    ' open never sets dsChanged.
                    If PublicVar.dsPwd.HasChanges() Then
                        Dim FrmReqToSave As New frmReqToSave()
                        FrmReqToSave.ShowDialog(Me)
                        Thread.Sleep(100)

                        ShowOpenFileDlg()
                    Else
                        ShowOpenFileDlg()
                    End If
                    Exit Select
                Case 1
                    SaveDataset()
                    Exit Select
                ' VB Select Case does not fall through, so Find (button 2) does nothing in
                ' password mode.
                Case 2
                Case 3
                    Dim FrmClrAllInfo As New frmClrAllInfo()
                    FrmClrAllInfo.ShowDialog(Me)
                    Exit Select
                Case 4
                    PublicVar.RowSel = DataGridPwd.CurrentCell.RowNumber
                    ' dtPwd.Count plays the role that nRecord plays for names: a row index equal
                    ' to the count is the grid's empty new-record row.
                    If PublicVar.RowSel < PublicVar.dtPwd.Count Then
                        Dim FrmClearInfo As New frmClearInfo()
                        FrmClearInfo.ShowDialog(Me)
                    End If
                    ' Unlike names mode, the count shown here is not stored anywhere; it is read
                    ' again from dtPwd each time.
                    StatusBar1.Panels(1).Text = PublicVar.Text119(PublicVar.Language) & ": " & PublicVar.dtPwd.Count & " / " & Str(PublicVar.MaxPassword) & " (" & FormatPercent(PublicVar.dtPwd.Count / PublicVar.MaxPassword) & ")"
                    Exit Select
                Case 5
                    ConfigParam()
                    Exit Select
                Case 6
                    DatasetPrint()
                    Exit Select
                Case 7
                    DoDownload()
                    Exit Select
                Case 8
                    DoUpload()
                    Exit Select
                Case 9
                    DatasetSort()
                    Exit Select
                Case 10
                    PublicVar.AddDataset = Not PublicVar.AddDataset
                    Exit Select
                Case 11 'Help
                    Help.ShowHelp(Me, Directory.GetCurrentDirectory() & "\Help.htm")
                    Exit Select
                Case 12
                    Close()
                    Exit Select
            End Select
            Exit Sub

        End If

        If PublicVar.GestAdvanced Then

            ' In advanced mode the empty Case labels make buttons 0 to 4, 6 and 9 do nothing. Only
            ' configuration, download, upload, the merge toggle, help and close respond.
            Select Case ToolBar1.Buttons.IndexOf(e.Button)
                Case 0
                Case 1
                Case 2
                Case 3
                Case 4
                Case 6
                Case 9
                Case 5
                    ConfigParam()
                Case 7
                    DoDownload()
                Case 8
                    DoUpload()
                Case 10
                    PublicVar.AddDataset = Not PublicVar.AddDataset
                Case 11 'Help
                    Help.ShowHelp(Me, Directory.GetCurrentDirectory() & "\Help.htm")
                Case 12
                    Close()
            End Select

        End If

    End Sub

    ''' <summary>
    ''' The order of steps matters: the language texts and limits must be set before
    ''' FormatGridTableStyle runs, because the column headers, MaxLength values and row height are
    ''' taken from them at that point.
    ''' </summary>
    Private Sub frmDataView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Check per COM
        '11/02/10
        CheckAvailableCOM()

        ' Runs before the grid styles are built, because every header and null text reads
        ' PublicVar.TextNN(Language).
        SelectLangText()

        ' Sets the first value of DoubleLine, which makes grid rows taller and the Utente text box
        ' multiline. The COMELBUS branch below sets DoubleLine again.
        If (PublicVar.Articolo = Art3340_3342 Or PublicVar.Articolo = Art3360 Or PublicVar.Articolo = Art3451) And (PublicVar.SysType = SIMPLEBUS Or PublicVar.SysType = SIMPLEBUS_TOP) _
        Or (PublicVar.Articolo = Art3350_3352 And PublicVar.SysType = COMELBUS) Then
            PublicVar.DoubleLine = True
        Else
            PublicVar.DoubleLine = False
        End If

        ' Both values are reset to 0 so that only Art3360 and Art3451 under SIMPLEBUS or
        ' SIMPLEBUS_TOP get a password code length and a password count. Every other combination
        ' keeps 0, which also becomes the password column's MaxLength.
        PublicVar.MaxChPwd = 0 ' Lunghezza del campo Codice per Password
        PublicVar.MaxPassword = 0

        If PublicVar.SysType = SIMPLEBUS Or PublicVar.SysType = SIMPLEBUS_TOP Then
            PublicVar.MaxCodice = MaxCodiceSimple ' Indice massimo num. cod.
            PublicVar.MaxPlot = MaxPlotSimplebus ' Indice massimo num. plot.
            If PublicVar.Articolo = Art3340_3342 Then
                PublicVar.MaxNOMI = MaxNomi3340 'Indice massimo NOMI
                PublicVar.MaxCaratteri = 18 ' Lunghezza del campo Utente
            ElseIf PublicVar.Articolo = Art3360 Then
                PublicVar.MaxNOMI = MaxNomi3360 'Indice massimo NOMI
                PublicVar.MaxCaratteri = 20 ' Lunghezza del campo Utente
                PublicVar.MaxChPwd = 6 ' Lunghezza del campo Codice per Password
                PublicVar.MaxPassword = MaxPwd3360 ' Num. max. Codici Utente con password associata
            ElseIf PublicVar.Articolo = Art1998_A Then
                PublicVar.MaxNOMI = MaxNomi1998A 'Indice massimo NOMI
                PublicVar.MaxCaratteri = 16 ' Lunghezza del campo Utente
            ElseIf PublicVar.Articolo = Art3072_A Then
                PublicVar.MaxNOMI = MaxNomi3072 'Indice massimo NOMI
                PublicVar.MaxCaratteri = 18 ' Lunghezza del campo Utente
            ElseIf PublicVar.Articolo = Art3070_A Then
                PublicVar.MaxNOMI = MaxNomi3070 'Indice massimo NOMI
                PublicVar.MaxCaratteri = 18 ' Lunghezza del campo Utente
            ElseIf PublicVar.Articolo = Art3451 Then
                PublicVar.MaxNOMI = MaxNomi3451 'Indice massimo NOMI
                PublicVar.MaxCaratteri = 20 ' Lunghezza del campo Utente
                PublicVar.MaxChPwd = 6 ' Lunghezza del campo Codice per Password
                PublicVar.MaxPassword = MaxPwd3451 ' Num. max. Codici Utente con password associata
            ElseIf PublicVar.Articolo = Art3072_B Then
                PublicVar.MaxNOMI = MaxNomi3072B 'Indice massimo NOMI
                PublicVar.MaxCaratteri = 18 ' Lunghezza del campo Utente
            ElseIf PublicVar.Articolo = Art3070_B Then
                PublicVar.MaxNOMI = MaxNomi3070B 'Indice massimo NOMI
                PublicVar.MaxCaratteri = 18 ' Lunghezza del campo Utente
            Else
                PublicVar.MaxNOMI = MaxNomiSimple 'Indice massimo NOMI
                PublicVar.MaxCaratteri = 16 ' Lunghezza del campo Utente
            End If
            ' The Immotec modes override the Utente length set by the article: 18 for Art3360 and
            ' Art3451, and 16 for any other article.
            If PublicVar.SysMode = CODICE_INDNomeImmotec Or PublicVar.SysMode = CODICE_StandardImmotec Then
                If PublicVar.Articolo = Art3360 Or PublicVar.Articolo = Art3451 Then PublicVar.MaxCaratteri = 18 Else PublicVar.MaxCaratteri = 16
            End If
        ElseIf PublicVar.SysType = COMELBUS Then
            PublicVar.MaxCodice = MaxCodiceComelbus ' Indice massimo num. cod.
            PublicVar.MaxPlot = 500 'Indice massimo num. plot.
            If PublicVar.Articolo = Art3350_3352 Then
                PublicVar.MaxNOMI = MaxNomi3350 'Indice massimo NOMI
                PublicVar.MaxCaratteri = 18 ' Lunghezza del campo Utente
                PublicVar.DoubleLine = True
            Else
                PublicVar.MaxNOMI = 1500 'Indice massimo NOMI
                PublicVar.MaxCaratteri = 16 ' Lunghezza del campo Utente
                PublicVar.DoubleLine = False
            End If
        End If

        ' "NotAValidPath" is the marker for having no file to load; the merged open in
        ' OpenFileDlg2_FileOk also sets it.
        If PublicVar.XMLPath <> "NotAValidPath" Then
            Try
                PublicVar.LoadingFile = True
                PublicVar.dsName.ReadXml(PublicVar.XMLPath)
                ' Accepting right after the read marks the loaded rows as unchanged, so opening a
                ' file by itself does not trigger the save prompt.
                PublicVar.dsName.AcceptChanges()
                PublicVar.nRecord = PublicVar.dsName.Name.Rows.Count
                ' If ReadXml throws, this line is skipped and the status panel keeps its text from
                ' the designer.
                StatusBar1.Panels(1).Text = PublicVar.Text29(PublicVar.Language) & PublicVar.nRecord & " / " & Str(PublicVar.MaxNOMI) & " (" & FormatPercent((PublicVar.nRecord / PublicVar.MaxNOMI)) & ")"
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
            End Try
        End If

        ' The table style is built before DataSource is set. DataGrid matches the style to the
        ' table through MappingName, and only the columns added to the style are shown.
        FormatGridTableStyle()
        DataGrid1.DataSource = PublicVar.dsName.Tables(PublicVar.TABLE)
        SetColumnProperty(False)
        ' LoadingFile is cleared only after SetColumnProperty, so that step still sees the form as
        ' loading.
        PublicVar.LoadingFile = False

        FormatPwdGridTableStyle()
        DataGridPwd.DataSource = PublicVar.dsPwd.Tables(PublicVar.TABLE_PWD)
        SetColumnPwdProperty(False)

        TabControl1.SelectedTab = TabRubrica
        ' Load always starts in names mode on the TabRubrica tab. Switching to the other modes is
        ' done by other code.
        PublicVar.GestNames = True
        PublicVar.GestPasswords = False
        PublicVar.GestAdvanced = False
        RbCh8InsCodeMess.Checked = True
        RbCh8ScrollNamesMess.Checked = True
        RbCh8FindNamesMess.Checked = True

        'Stringa del separatore. 11/02/10
        '03/02/11
        m_SeparatoreElenco = CultureInfo.CurrentCulture.TextInfo.ListSeparator

    End Sub

    Private Sub SaveFileDlg1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDlg1.FileOk

        ' The write goes to whichever list is active. The dialog's FileName also becomes the
        ' current path, so the caption and status bar point to the file just written.
        If PublicVar.GestNames Then
            ' Changes are accepted once written, so HasChanges is false after a save and the
            ' next open does not ask to save again; a write that fails leaves them to save.
            PublicVar.XMLPath = SaveFileDlg1.FileName
            PublicVar.FileName = Path.GetFileName(PublicVar.XMLPath)
            DataGrid1.CaptionText = PublicVar.FileName
            PublicVar.dsName.WriteXml(PublicVar.XMLPath)
            PublicVar.dsName.AcceptChanges()
            StatusBar1.Panels(0).Text = PublicVar.XMLPath
            Exit Sub
        End If

        ' The password list keeps its own path and file name, separate from the names list. Saving
        ' here does not change XMLPath.
        If PublicVar.GestPasswords Then
            PublicVar.XMLPwdPath = SaveFileDlg1.FileName
            PublicVar.FileNamePwd = Path.GetFileName(PublicVar.XMLPwdPath)
            DataGridPwd.CaptionText = PublicVar.FileNamePwd
            PublicVar.dsPwd.WriteXml(PublicVar.XMLPwdPath)
            PublicVar.dsPwd.AcceptChanges()
            StatusBar1.Panels(0).Text = PublicVar.XMLPwdPath
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the names grid from scratch. It clears the old styles, creates new column objects,
    ''' chooses which columns appear from SysType and SysMode, and attaches the key handlers to the
    ''' new text boxes. It can be called again, because each call starts from cleared styles and
    ''' fresh columns.
    ''' </summary>
    Public Overridable Sub FormatGridTableStyle()

        Dim GridTableStyle1 As New DataGridTableStyle() ' Create the table style.
        ' Without this Clear, the next Add would fail, because DataGrid rejects a second table
        ' style with the same MappingName.
        DataGrid1.TableStyles.Clear()

        'STYLE Intesta Datagrid
        With DataGrid1
            .AllowSorting = False
            .BackColor = Color.White ' The table background is the form color.
            .BackgroundColor = Color.White ' The area around the table.
            .BorderStyle = BorderStyle.None
            .CaptionBackColor = Color.Gray
            .CaptionFont = New Font("Tahoma", 10, FontStyle.Bold)
            .CaptionForeColor = Color.Bisque
            .CaptionText = PublicVar.FileName
            .Font = New Font("Lucida Sans Typewriter", 10)
            .ParentRowsBackColor = Color.White
            .ParentRowsForeColor = Color.White
        End With

        'STYLE Datagrid
        With GridTableStyle1
            .AlternatingBackColor = Color.White
            .AllowSorting = False
            .BackColor = Color.White
            .ForeColor = Color.Black
            .GridLineColor = Color.Gray
            .HeaderBackColor = Color.Gray
            .HeaderFont = New Font("Tahoma", 8, FontStyle.Bold)
            .HeaderForeColor = Color.White
            .SelectionBackColor = Color.White
            .SelectionForeColor = Color.White
            .MappingName = PublicVar.TABLE ' Set the table mapping.
            .PreferredColumnWidth = 125
            ' A row 35 pixels high makes room for the second line that a multiline Utente cell can
            ' hold.
            If PublicVar.DoubleLine Then .PreferredRowHeight = 35
        End With

        'Create the column style.
        Dim CodiceTextBoxColumn As New DataGridTextBoxColumn
        Dim UtenteTextBoxColumn As New DataGridTextBoxColumn
        Dim CodiceNumTextBoxColumn As New DataGridTextBoxColumn
        Dim CodiceIndTextBoxColumn As New DataGridTextBoxColumn
        Dim PlotTextBoxColumn As New DataGridTextBoxColumn

        'CODICE
        With CodiceTextBoxColumn
            .HeaderText = PublicVar.Text114(PublicVar.Language)
            .NullText = "(" & PublicVar.Text114(PublicVar.Language) & ")"
            .MappingName = "BridetiaKey"
            .Alignment = HorizontalAlignment.Center
            .Width = 70
        End With

        'UTENTE
        With UtenteTextBoxColumn
            .HeaderText = PublicVar.Text80(PublicVar.Language) 'HeaderText Utente 
            .NullText = "(" & PublicVar.Text79(PublicVar.Language) & ")" 'DataColumn è vuota
            .MappingName = "Utente" 'TABLE.FieldName
            .Width = 155
            ' These editing limits apply only to the SIMPLEBUS system types. Under COMELBUS the
            ' Utente text box keeps its default length and casing.
            If PublicVar.SysType = SIMPLEBUS Or PublicVar.SysType = SIMPLEBUS_TOP Then
                .TextBox.CharacterCasing = CharacterCasing.Upper
                .TextBox.AutoSize = True
                .TextBox.WordWrap = False
                If PublicVar.DoubleLine Then
                    .TextBox.Multiline = True
                    ' A multiline box counts the CR LF line break as two characters. For example,
                    ' MaxCaratteri 20 gives 22, which is 20 letters plus one line break.
                    .TextBox.MaxLength = PublicVar.MaxCaratteri + 2
                Else
                    .TextBox.Multiline = False
                    .TextBox.MaxLength = PublicVar.MaxCaratteri
                End If
            End If
        End With

        'CODICE NUM
        With CodiceNumTextBoxColumn
            .HeaderText = PublicVar.Text47(PublicVar.Language)
            .NullText = "(" & PublicVar.Text47(PublicVar.Language) & ")"
            .MappingName = "Codice"
            .Alignment = HorizontalAlignment.Center
            .Width = 75
            If PublicVar.SysType = SIMPLEBUS Or PublicVar.SysType = SIMPLEBUS_TOP Then
                .TextBox.MaxLength = 3
                .TextBox.CharacterCasing = CharacterCasing.Upper
            End If
        End With

        'CODICE IND
        With CodiceIndTextBoxColumn
            .HeaderText = PublicVar.Text7(PublicVar.Language)
            .NullText = "(" & PublicVar.Text47(PublicVar.Language) & ")"
            .MappingName = "CodiceInd"
            .Alignment = HorizontalAlignment.Center
            .Width = 120
            If PublicVar.SysType = SIMPLEBUS Or PublicVar.SysType = SIMPLEBUS_TOP Then
                .TextBox.MaxLength = 6
                .TextBox.CharacterCasing = CharacterCasing.Upper
            End If
        End With

        'PLOT
        With PlotTextBoxColumn
            .HeaderText = PublicVar.Text167(PublicVar.Language)
            .NullText = "(" & PublicVar.Text47(PublicVar.Language) & ")"
            .MappingName = "Plot"
            .Alignment = HorizontalAlignment.Center
            .Width = 75
            If PublicVar.SysType = SIMPLEBUS Or PublicVar.SysType = SIMPLEBUS_TOP Then
                .TextBox.MaxLength = 3
                .TextBox.CharacterCasing = CharacterCasing.Upper
            End If
        End With

        ' The column layout depends on SysType and SysMode. SysType 2 shows the same columns as
        ' SysType 1 plus Plot. SysMode 2 and 4 drop the name column, and 5 and 6 add BridetiaKey.
        ' SysType 0 shows Plot only in SysMode 1. Any other SysMode adds no columns.
        Select Case PublicVar.SysType
            Case SIMPLEBUS 'Min
                Select Case PublicVar.SysMode
                    Case STANDARD
                        GridTableStyle1.GridColumnStyles.AddRange(New DataGridColumnStyle() {UtenteTextBoxColumn, CodiceNumTextBoxColumn})
                    Case CODICE_INDNome, CODICE_INDNomeAlfaNum
                        GridTableStyle1.GridColumnStyles.AddRange(New DataGridColumnStyle() {UtenteTextBoxColumn, CodiceNumTextBoxColumn, CodiceIndTextBoxColumn})
                    Case CODICE_INDNoNome, CODICE_INDNoNomeAlfaNum
                        GridTableStyle1.GridColumnStyles.AddRange(New DataGridColumnStyle() {CodiceNumTextBoxColumn, CodiceIndTextBoxColumn})
                    Case CODICE_INDNomeImmotec
                        GridTableStyle1.GridColumnStyles.AddRange(New DataGridColumnStyle() {UtenteTextBoxColumn, CodiceNumTextBoxColumn, CodiceIndTextBoxColumn, CodiceTextBoxColumn})
                    Case CODICE_StandardImmotec
                        GridTableStyle1.GridColumnStyles.AddRange(New DataGridColumnStyle() {UtenteTextBoxColumn, CodiceNumTextBoxColumn, CodiceTextBoxColumn})
                End Select
            Case SIMPLEBUS_TOP 'Lap
                Select Case PublicVar.SysMode
                    Case STANDARD
                        GridTableStyle1.GridColumnStyles.AddRange(New DataGridColumnStyle() {UtenteTextBoxColumn, PlotTextBoxColumn, CodiceNumTextBoxColumn})
                    Case CODICE_INDNome, CODICE_INDNomeAlfaNum
                        GridTableStyle1.GridColumnStyles.AddRange(New DataGridColumnStyle() {UtenteTextBoxColumn, PlotTextBoxColumn, CodiceNumTextBoxColumn, CodiceIndTextBoxColumn})
                    Case CODICE_INDNoNome, CODICE_INDNoNomeAlfaNum
                        GridTableStyle1.GridColumnStyles.AddRange(New DataGridColumnStyle() {PlotTextBoxColumn, CodiceNumTextBoxColumn, CodiceIndTextBoxColumn})
                    Case CODICE_INDNomeImmotec
                        GridTableStyle1.GridColumnStyles.AddRange(New DataGridColumnStyle() {UtenteTextBoxColumn, PlotTextBoxColumn, CodiceNumTextBoxColumn, CodiceIndTextBoxColumn, CodiceTextBoxColumn})
                    Case CODICE_StandardImmotec
                        GridTableStyle1.GridColumnStyles.AddRange(New DataGridColumnStyle() {UtenteTextBoxColumn, PlotTextBoxColumn, CodiceNumTextBoxColumn, CodiceTextBoxColumn})
                End Select
            Case COMELBUS '1249
                ' COMELBUS shows Plot only in CODICE_6DIGIT mode. Every other mode shows just
                ' Utente and Codice.
                If PublicVar.SysMode = CODICE_6DIGIT Then
                    GridTableStyle1.GridColumnStyles.AddRange(New DataGridColumnStyle() {UtenteTextBoxColumn, PlotTextBoxColumn, CodiceNumTextBoxColumn})
                Else
                    GridTableStyle1.GridColumnStyles.AddRange(New DataGridColumnStyle() {UtenteTextBoxColumn, CodiceNumTextBoxColumn})
                End If
        End Select

        'Set the table style into the table.
        DataGrid1.TableStyles.Add(GridTableStyle1)
        ' Every shown column gets the shared DataGridTextBox_KeyPress filter. A column created but
        ' not added to the style gets no handler from this loop.
        For Each column As DataGridTextBoxColumn In GridTableStyle1.GridColumnStyles
            AddHandler column.TextBox.KeyPress, AddressOf DataGridTextBox_KeyPress
        Next

        ' The Utente column is stored even in the NoNome modes, where it is not added to the grid.
        ' The extra KeyDown and KeyPress handlers are then attached to a text box that is never
        ' shown.
        PublicVar.CampoNomeTextBoxColumn = UtenteTextBoxColumn 'Column Collegata alla TextBox
        PublicVar.CampoNomeGridTextBox = CType(PublicVar.CampoNomeTextBoxColumn.TextBox, DataGridTextBox)
        AddHandler PublicVar.CampoNomeGridTextBox.KeyDown, AddressOf OnNameDataRowBtndown
        AddHandler PublicVar.CampoNomeGridTextBox.KeyPress, AddressOf OnNameDataRowBtnPress

        ' Runs last, after the style is attached, so that it acts on the columns just added.
        ResetColumnProperty()

    End Sub

    ''' <summary>
    ''' Builds the password grid the same way as the names grid, but with a single Codice column
    ''' whose length limit is MaxChPwd, as set in Load.
    ''' </summary>
    Public Overridable Sub FormatPwdGridTableStyle()

        Dim GridTableStyle2 As New DataGridTableStyle() 'Create the table style.
        DataGridPwd.TableStyles.Clear()

        'STYLE Intesta Datagrid
        With DataGridPwd
            .AllowSorting = False
            .BackColor = Color.White 'The table background is the form color.
            .BackgroundColor = Color.White 'The area around the table.
            .BorderStyle = BorderStyle.None
            .CaptionBackColor = Color.Gray
            .CaptionFont = New Font("Tahoma", 10, FontStyle.Bold)
            .CaptionForeColor = Color.Bisque
            .CaptionText = PublicVar.FileNamePwd
            .Font = New Font("Lucida Sans Typewriter", 10)
            .ParentRowsBackColor = Color.White
            .ParentRowsForeColor = Color.White
        End With

        'STYLE Datagrid
        With GridTableStyle2
            .AlternatingBackColor = Color.White
            .AllowSorting = False
            .BackColor = Color.White
            .ForeColor = Color.Black
            .GridLineColor = Color.Gray
            .HeaderBackColor = Color.Gray
            .HeaderFont = New Font("Tahoma", 8, FontStyle.Bold)
            .HeaderForeColor = Color.White
            .SelectionBackColor = Color.White
            .SelectionForeColor = Color.White
            .MappingName = PublicVar.TABLE_PWD 'table name
            .PreferredColumnWidth = 125

        End With

        'Create the column style.
        Dim CodiceNumPwdTextBoxColumn As New DataGridTextBoxColumn

        'CODICE NUM PWD
        With CodiceNumPwdTextBoxColumn
            .HeaderText = PublicVar.Text47(PublicVar.Language)
            .NullText = "(" & PublicVar.Text47(PublicVar.Language) & ")"
            .MappingName = "Codice"
            .Alignment = HorizontalAlignment.Center
            .Width = 75
            ' The limit is MaxChPwd: 6 for Art3360 and Art3451, and 0 for every other article.
            .TextBox.MaxLength = PublicVar.MaxChPwd
            .TextBox.CharacterCasing = CharacterCasing.Upper
        End With

        GridTableStyle2.GridColumnStyles.AddRange(New DataGridColumnStyle() {CodiceNumPwdTextBoxColumn})

        'Set the table style into the table.
        DataGridPwd.TableStyles.Add(GridTableStyle2)
        ' The password column gets the same KeyPress filter as the names columns, plus its own
        ' KeyDown and KeyPress handlers below.
        AddHandler CodiceNumPwdTextBoxColumn.TextBox.KeyPress, AddressOf DataGridTextBox_KeyPress

        PublicVar.CampoPwdTextBoxColumn = CodiceNumPwdTextBoxColumn 'Column Collegata alla TextBox
        PublicVar.CampoPwdGridTextBox = CType(PublicVar.CampoPwdTextBoxColumn.TextBox, DataGridTextBox)
        AddHandler PublicVar.CampoPwdGridTextBox.KeyDown, AddressOf OnPwdDataRowBtndown
        AddHandler PublicVar.CampoPwdGridTextBox.KeyPress, AddressOf OnPwdDataRowBtnPress

        ResetColumnPwdProperty()

    End Sub

    ''' <summary>
    ''' DataSet.Clear removes the rows of every table in dsName but keeps the schema, so a later
    ''' ReadXml still fills the same Name table.
    ''' </summary>
    Private Sub ClearTable()
        PublicVar.dsName.Clear()
    End Sub

    ''' <summary>
    ''' Only shows the dialog. The file is written by SaveFileDlg1_FileOk, and the dialog result is
    ''' not used here.
    ''' </summary>
    Private Sub ShowSaveFileDlg()
        Try
            With SaveFileDlg1
                .Filter = "File XML (*.xml)|*.xml"
                If PublicVar.GestNames Then
                    'STRINGHE DI LINGUA STANDARTD DEI DSNOMI
                    .Title = PublicVar.Text81(PublicVar.Language)
                ElseIf PublicVar.GestPasswords Then
                    'STRINGHE DI LINGUA DEI DSPASSWORD
                    .Title = PublicVar.Text128(PublicVar.Language)
                End If
                ' RestoreDirectory sets the process's current directory back after the dialog
                ' closes, so CurDir and the Help.htm path do not follow the user's browsing.
                .InitialDirectory = CurDir()
                .RestoreDirectory = True
                .ShowHelp = True
                .ValidateNames = True
                .ShowDialog()
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
        End Try
    End Sub

    ''' <summary>
    ''' Like the save dialog, this only shows the dialog. Reading the file and binding the grid are
    ''' done in OpenFileDlg2_FileOk.
    ''' </summary>
    Private Sub ShowOpenFileDlg()
        Try
            With OpenFileDlg2
                .InitialDirectory = CurDir()
                .CheckFileExists = True
                .CheckPathExists = True
                .DefaultExt = "xml"
                .DereferenceLinks = True
                .Filter = "Text files (*.xml)|*.xml|All files|*.*"
                .Multiselect = False
                .RestoreDirectory = True
                .ShowHelp = True
                .ShowReadOnly = False
                .Title = PublicVar.Text69(PublicVar.Language)
                .ValidateNames = True
                .ShowDialog()
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the chosen file into the active list. When AddDataset is False it clears the list
    ''' first; otherwise it merges the file into the rows already there. It then refreshes the
    ''' count, caption and status bar, and ends by reapplying the column properties.
    ''' </summary>
    Private Sub OpenFileDlg2_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDlg2.FileOk

        If PublicVar.GestNames Then
            PublicVar.LoadingFile = True
            PublicVar.XMLPath = OpenFileDlg2.FileName
            PublicVar.FileName = Path.GetFileName(PublicVar.XMLPath)
            ' Replace mode empties the table before reading. In merge mode the existing rows stay,
            ' and ReadXml adds the file's rows to them.
            If Not PublicVar.AddDataset Then
                ClearTable()
                ClearTable()
            ElseIf PublicVar.nRecord > 0 Then
                PublicVar.dsChanged = True
                PublicVar.FileName = PublicVar.Text68(PublicVar.Language)
            End If
            DataGrid1.CaptionText = PublicVar.FileName
            ' nRecord is set to 0 before the read, so the count is not left at its old value while
            ' the rows are being replaced.
            PublicVar.nRecord = 0
            ResetColumnProperty()

            ' A file that cannot be read is reported, and the rows read before the fault stay.
            Try
                PublicVar.dsName.ReadXml(PublicVar.XMLPath)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
            End Try
            ' AcceptChanges runs even after a failed read. The rows that were loaded therefore
            ' count as unchanged, and only dsChanged can mark a merge as still unsaved.
            PublicVar.dsName.AcceptChanges()
            ' After a merge the path is replaced by the marker, so a later save cannot mistake the
            ' merged list for the last file opened.
            If PublicVar.AddDataset Then PublicVar.XMLPath = "NotAValidPath"

            DataGrid1.DataSource = PublicVar.dtName
            PublicVar.nRecord = PublicVar.dsName.Name.Rows.Count
            If PublicVar.nRecord = -1 Then
                PublicVar.nRecord = 0 'First record is empty
            ElseIf PublicVar.nRecord > PublicVar.MaxNOMI Then
                MsgBox(PublicVar.Text31(PublicVar.Language), MsgBoxStyle.Exclamation, Application.ProductName)
            End If
            StatusBar1.Panels(1).Text = PublicVar.Text29(PublicVar.Language) & PublicVar.nRecord & " / " & Str(PublicVar.MaxNOMI) & " (" & FormatPercent((PublicVar.nRecord / PublicVar.MaxNOMI)) & ")"

            'Aggiorna barra Status
            If PublicVar.XMLPath IsNot "NotAValidPath" Then
                ' IsNot compares string references. The marker assigned above is the same interned
                ' literal, so this branch runs for a real file name and the else branch runs after
                ' a merge.
                StatusBar1.Panels(0).Text = PublicVar.XMLPath
            Else
                StatusBar1.Panels(0).Text = PublicVar.Text30(PublicVar.Language)
            End If

            ' Cleared before SetColumnProperty, unlike in Load, where the flag stays True until
            ' after that call.
            PublicVar.LoadingFile = False
            ' A replaced list has nothing left to save; a merged one keeps the flag set above.
            If Not PublicVar.AddDataset Then PublicVar.dsChanged = False
            SetColumnProperty(False)
            Exit Sub
        End If

        If PublicVar.GestPasswords Then
            ' Works the same way as the names branch, but it uses dsPwd, XMLPwdPath and
            ' MaxPassword and sets no dsChanged flag.
            PublicVar.LoadingFile = True
            PublicVar.XMLPwdPath = OpenFileDlg2.FileName
            PublicVar.FileNamePwd = Path.GetFileName(PublicVar.XMLPwdPath)
            ' In replace mode dsPwd is emptied before the read. Otherwise the file's codes are
            ' added to the ones already loaded.
            If Not PublicVar.AddDataset Then
                PublicVar.dsPwd.Clear()
                PublicVar.dsPwd.Clear()
            ElseIf PublicVar.dtPwd.Count > 0 Then
                PublicVar.FileNamePwd = PublicVar.Text68(PublicVar.Language)
            End If
            DataGridPwd.CaptionText = PublicVar.FileNamePwd
            ResetColumnPwdProperty()

            Try
                PublicVar.dsPwd.ReadXml(PublicVar.XMLPwdPath)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
            End Try
            PublicVar.dsPwd.AcceptChanges()
            ' The path marker is set after every merged open, even one into an empty list, so the
            ' status bar then shows Text30 instead of a path.
            If PublicVar.AddDataset Then PublicVar.XMLPwdPath = "NotAValidPath"

            DataGridPwd.DataSource = PublicVar.dtPwd
            ' When there are more codes than MaxPassword, a warning is shown but the codes stay
            ' loaded.
            If PublicVar.dtPwd.Count <> -1 Then
                If PublicVar.dtPwd.Count > PublicVar.MaxPassword Then MsgBox(PublicVar.Text129(PublicVar.Language), MsgBoxStyle.Exclamation, Application.ProductName)
            End If
            StatusBar1.Panels(1).Text = PublicVar.Text119(PublicVar.Language) & ": " & PublicVar.dtPwd.Count & " / " & Str(PublicVar.MaxPassword) & " (" & FormatPercent(PublicVar.dtPwd.Count / PublicVar.MaxPassword) & ")"

            'Aggiorna barra Status
            If PublicVar.XMLPwdPath IsNot "NotAValidPath" Then
                ' Reached only when XMLPwdPath is a real file name and not the marker object
                ' assigned above.
                StatusBar1.Panels(0).Text = PublicVar.XMLPwdPath
            Else
                StatusBar1.Panels(0).Text = PublicVar.Text30(PublicVar.Language)
            End If

            PublicVar.LoadingFile = False
            SetColumnPwdProperty(False)
        End If

    End Sub

    ''' <summary>
    ''' Save As always shows the dialog. Where the data is written depends on which mode flag is set
    ''' when the dialog's FileOk fires.
    ''' </summary>
    Private Sub MnuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuSaveAs.Click
        ShowSaveFileDlg()
    End Sub

    Private Sub MnuEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEsci.Click
        Close()
    End Sub

    Private Sub MnuStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuStampa.Click
        DatasetPrint()
    End Sub

    ''' <summary>
    ''' Unlike toolbar button 0, the menu opens the file dialog straight away, with no
    ''' unsaved-changes prompt.
    ''' </summary>
    Private Sub MnuApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuApri.Click
        ShowOpenFileDlg()
    End Sub

End Class
