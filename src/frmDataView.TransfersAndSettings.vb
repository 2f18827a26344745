' Manages transfers and settings for two data sets: a names table (dsName/dtName) and a passwords
' table (dsPwd/dtPwd). The shared flags GestNames and GestPasswords choose which one upload, print
' and sort work on. When data has unsaved changes, upload and closing first show frmReqToSave and
' then read the shared ExitFlag to decide whether to go on. The Activated handler recomputes the
' limits (MaxNOMI, MaxPassword, MaxCaratteri and others) from Articolo and SysType, and the status
' bar percentages use those limits. CheckAvailableCOM stores the first usable serial port in
' COMPort, asking WMI first and trying each port by opening it if WMI throws.
Imports System.Data
Imports System.Math
Imports System.ComponentModel
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports System.Management


Partial Public Class frmDataView
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Replaces the active table with data loaded through frmUpl, after offering to save. ExitFlag
    ''' is the go-ahead: it is set here when nothing changed, and otherwise the code uses whatever
    ''' value it holds once frmReqToSave closes. It is cleared before the upload so later prompts
    ''' start from False. UpldSuccTerm, read after frmUpl closes, decides whether the grid style and
    ''' the record count are refreshed.
    ''' </summary>
    Private Sub DoUpload()
        Dim frmReq As frmReqToSave
        Dim frmUploadC As frmUpl


        If GestNames Then
            ' Either the DataSet's tracked changes or the separate dsChanged flag counts as
            ' unsaved work for the names table.
            If (dsName.HasChanges Or dsChanged) Then
                'Need to save?
                SaveFileForUpl = True
                frmReq = New frmReqToSave
                frmReq.ShowDialog(Me)
                SaveFileForUpl = False
            Else
                ExitFlag = True
            End If

            If ExitFlag Then
                ExitFlag = False
                frmUploadC = New frmUpl
                ' The title, count and path are reset before loading. The placeholder
                ' "NotAValidPath" is what the Activated handler tests to show Text30 instead of a
                ' file path.
                FileName = Text68(Language)
                nRecord = 0
                XMLPath = "NotAValidPath"
                DataGrid1.CaptionText = FileName
                ResetColumnProperty()
                ClearTable()
                ClearTable()
                frmUploadC.ShowDialog(Me)
                If UpldSuccTerm Then
                    FormatGridTableStyle()
                    ' Worked example: nRecord 250 and MaxNOMI 1000 give Text29, then "250 /
                    ' 1000", then 0.25 formatted by FormatPercent. The double space comes from
                    ' Str, which puts a leading space before a positive number.
                    StatusBar1.Panels(1).Text = Text29(Language) + CStr(nRecord) + " / " + Str(MaxNOMI) + " (" + FormatPercent(nRecord / MaxNOMI) + ")"
                End If
                ' Column properties are set again with False whether or not the upload succeeded;
                ' BtnVerifica passes True instead.
                SetColumnProperty(False)
                StatusBar1.Panels(0).Text = Text30(Language)
            End If

        ElseIf GestPasswords Then

            ' The password branch tests only the DataSet's own change tracking; there is no
            ' separate changed flag for passwords.
            If dsPwd.HasChanges = True Then
                'Need to save?
                SaveFileForUpl = True
                frmReq = New frmReqToSave
                frmReq.ShowDialog(Me)
                SaveFileForUpl = False
            Else
                ExitFlag = True
            End If

            If ExitFlag Then
                ExitFlag = False
                frmUploadC = New frmUpl
                FileNamePwd = Text68(Language)
                XMLPwdPath = "NotAValidPath"
                Me.DataGridPwd.CaptionText = FileNamePwd
                ResetColumnPwdProperty()
                ' The password set is emptied with a single dsPwd.Clear() rather than through
                ' ClearTable.
                dsPwd.Clear()
                frmUploadC.ShowDialog(Me)
                If UpldSuccTerm Then
                    FormatPwdGridTableStyle()
                    ' Row index dtPwd.Count is one past the last loaded row, so the cursor lands
                    ' after the loaded data in column 0.
                    DataGridPwd.CurrentCell = New DataGridCell(dtPwd.Count, 0)
                    StatusBar1.Panels(1).Text = Text119(Language) + ": " + CStr(dtPwd.Count) + " / " + Str(MaxPassword) + " (" + FormatPercent(dtPwd.Count / MaxPassword) + ")"
                End If
                SetColumnPwdProperty(False)
                StatusBar1.Panels(0).Text = Text30(Language)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Copies the grid's visible headers and widths into the DataTable columns, then passes the
    ''' DataSet to PrintHandler for a preview. Each column gets the ExtendedProperties entry
    ''' "PrintWidth": -1 by default, or the Width of the grid column style whose MappingName equals
    ''' the column name. A matching style also supplies the column Caption.
    ''' </summary>
    Private Sub DatasetPrint()

        Dim Column As Integer
        Dim NumberOfColumns, TableIndex As Integer
        Dim cst As GridColumnStylesCollection
        Dim cs As DataGridColumnStyle
        Dim Tab As DataTable


        TableIndex = 0

        If GestNames Then
            Try 'Put the column caption into a new variable
                cst = DataGrid1.TableStyles(TableIndex).GridColumnStyles
                'Get the number of columns in the table
                NumberOfColumns = dsName.Tables(TableIndex).Columns.Count - 1
                Tab = dsName.Tables(TableIndex)
                'The first column is the CellID: hide it for print
                'At the end Hide PID, TID, CID, Change
                For Column = 0 To NumberOfColumns
                    ' ExtendedProperties is a Hashtable-based collection, and Add throws on a key
                    ' that already exists, so the entry is cleared before every Add.
                    Tab.Columns(Column).ExtendedProperties.Clear()
                    Tab.Columns(Column).ExtendedProperties.Add("PrintWidth", -1)
                    For Each cs In cst
                        If cs.MappingName = Tab.Columns(Column).ColumnName Then
                            Tab.Columns(Column).Caption = cs.HeaderText
                            Tab.Columns(Column).ExtendedProperties.Clear()
                            Tab.Columns(Column).ExtendedProperties.Add("PrintWidth", cs.Width)
                            Exit For
                        End If
                    Next
                Next
                Tab = Nothing
            Catch ex1 As ArgumentOutOfRangeException
                NumberOfColumns = Column - 1

            Catch ex As Exception
                ' Any other error is wrapped with the original as InnerException, and the preview
                ' below is never reached.
                Throw New Exception("Error setting column captions.", ex)
            End Try
            ' Both branches build the handler the same way and differ only in the dataset, the
            ' title and the grid that supplied the styles.
            Dim printHandlerCM As New PrintHandler With {.LineThreshold = 500, .NumberOfColumns = NumberOfColumns}
            printHandlerCM.DataSetToPrint = dsName 'The Dataset
            printHandlerCM.ReportTitle = FileName
            printHandlerCM.TableIndex = TableIndex 'The table index within the ds (usually 0)
            printHandlerCM.PrintPreview()
        ElseIf GestPasswords Then
            Try 'Put the column caption into a new variable
                cst = DataGridPwd.TableStyles(TableIndex).GridColumnStyles
                'Get the number of columns in the table
                NumberOfColumns = dsPwd.Tables(TableIndex).Columns.Count - 1
                Tab = dsPwd.Tables(TableIndex)
                'The first column is the CellID: hide it for print
                Tab.Columns(0).ExtendedProperties.Clear()
                Tab.Columns(0).ExtendedProperties.Add("PrintWidth", -1)
                For Each cs In cst
                    If cs.MappingName = Tab.Columns(0).ColumnName Then
                        Tab.Columns(0).Caption = cs.HeaderText
                        Tab.Columns(0).ExtendedProperties.Clear()
                        Tab.Columns(0).ExtendedProperties.Add("PrintWidth", cs.Width)
                        Exit For
                    End If
                Next
                Tab = Nothing
            Catch ex1 As ArgumentOutOfRangeException
                NumberOfColumns = Column - 1

            Catch ex As Exception
                Throw New Exception("Error setting column captions.", ex)
            End Try

            Dim printHandlerCP As New PrintHandler With {.LineThreshold = 500, .NumberOfColumns = NumberOfColumns}
            printHandlerCP.DataSetToPrint = dsPwd 'The Dataset
            printHandlerCP.ReportTitle = FileNamePwd
            printHandlerCP.TableIndex = TableIndex 'The table index within the ds (usually 0)
            printHandlerCP.PrintPreview()

        End If
    End Sub
    ''' <summary>
    ''' Sets every menu, toolbar tooltip, button tooltip, tab caption and settings label from the
    ''' TextNN(Language) lookups. Calling it again after Language changes relabels the form in
    ''' place.
    ''' </summary>
    Private Sub SelectLangText()

        MnuFile.Text = Text17(Language)
        MnuApri.Text = Text18(Language)
        MnuSalva.Text = Text19(Language)
        MnuSaveAs.Text = Text20(Language)
        MnuStampa.Text = Text21(Language)
        MnuEsci.Text = Text70(Language)
        mnuConnessione.Text = Text86(Language)
        mnuDownload.Text = Text87(Language)
        mnuUpload.Text = Text28(Language)
        MnuConfigurazione.Text = Text22(Language)
        MnuGenerale.Text = Text23(Language)
        MnuGuida.Text = Text24(Language)
        MnuInformazioni.Text = Text25(Language)

        'Toolbar
        ToolBarBtnApri.ToolTipText = Text57(Language)
        ToolBarBtnSalva.ToolTipText = Text58(Language)
        ToolBarBtnCerca.ToolTipText = Text59(Language)
        ToolBarBtnCancella.ToolTipText = Text60(Language)
        ToolBarBtnClr.ToolTipText = Text61(Language)
        ToolBarBtnConfig.ToolTipText = Text62(Language)
        ToolBarBtnStampa.ToolTipText = Text63(Language)
        ToolBarBtnDwnld.ToolTipText = Text64(Language)
        ToolBarBtnUpl.ToolTipText = Text65(Language)
        ToolBarBtnSortASC.ToolTipText = Text94(Language)
        ToolBarBtnSomma.ToolTipText = Text99(Language)
        ToolBarBtnHelp.ToolTipText = Text66(Language)
        ToolBarBtnEsci.ToolTipText = Text70(Language)

        'Left Panel
        Label1.Text = Text26(Language)
        ' The Activated handler later extends this title with the model and the COM port.
        Me.Text = Text92(Language)

        'Left Panel
        ToolTip.SetToolTip(Me.BtnVerifica, Text117(Language)) 'Verifica dati contenuti nella rubrica
        ' The names and passwords download/upload buttons share the same strings, Text64 and
        ' Text65.
        ToolTip.SetToolTip(Me.BtnDownload, Text64(Language)) 'Download della rubrica
        ToolTip.SetToolTip(Me.BtnUpload, Text65(Language)) 'Upload della rubrica
        ToolTip.SetToolTip(Me.BtnImportExcel, Text121(Language)) 'Importa rubrica da Excel

        ToolTip.SetToolTip(Me.BtnVerificaPwd, Text133(Language)) 'Verifica dati Combinazioni
        ToolTip.SetToolTip(Me.BtnDownloadPwd, Text64(Language)) 'Download delle combinazioni
        ToolTip.SetToolTip(Me.BtnUploadPwd, Text65(Language)) 'Upload delle combinazioni
        ToolTip.SetToolTip(Me.BtnImportExcelPwd, Text121(Language)) 'Importa le combinazioni da Excel

        'Right Panel
        TabRubrica.Text = Text118(Language)
        TabPassword.Text = Text119(Language)
        TabAvanzate.Text = Text120(Language)

        GBOrdRecRubr.Text = Text122(Language)
        RBOrdCampoNome.Text = Text80(Language)
        RBOrdCodSB.Text = Text47(Language)
        RBOrdCodInd.Text = Text7(Language)

        CBEnWelcomeMess.Text = Text154(Language)
        LblMessBenv.Text = Text155(Language)

        CBEnInsertCodeMess.Text = Text156(Language)
        LblInsertCodeMess.Text = Text157(Language)

        CBEnScrollNamesMess.Text = Text162(Language)
        ' The scroll and find labels both use Text164.
        LblScrollNamesMess.Text = Text164(Language)

        CBEnFindNamesMess.Text = Text163(Language)
        LblFindNamesMess.Text = Text164(Language)

    End Sub
    ''' <summary>
    ''' Sorts by rewriting the table: Select returns the rows ordered by ColumnName, they are copied
    ''' into an empty clone, the live table is cleared and the copies are imported back. The clone
    ''' has the same schema and no rows, and ImportRow keeps each row's values and RowState.
    ''' </summary>
    Private Sub DatasetSort()
        Dim ColumnName As String
        Dim SortName As DataTable
        Dim dr As DataRow
        Dim FoundName() As DataRow
        Dim i As Integer

        If GestNames Then
            ColumnName = "Utente"

            SortName = dtName.Clone()
            SortName.TableName = "SortName"

            'Select with sort
            FoundName = dtName.Select("Utente<>'" + Text79(Language) + "' OR Codice > 0", ColumnName, DataViewRowState.CurrentRows)  '6.0.4

            'Reload
            For i = 0 To FoundName.Length - 1
                dr = FoundName(i)
                SortName.ImportRow(dr)
            Next

            'DG Refresh
            dtName.Clear()
            For Each dr In SortName.Rows
                dtName.ImportRow(dr)
            Next
            ' The count is recomputed after the rewrite, so rows dropped by the filter no longer
            ' count toward MaxNOMI.
            nRecord = dsName.Name.Rows.Count
            StatusBar1.Panels(1).Text = Text29(Language) + CStr(nRecord) + " / " + Str(MaxNOMI) + " (" + FormatPercent(nRecord / MaxNOMI) + ")"
        ElseIf GestPasswords Then
            ColumnName = "Codice"

            SortName = dtPwd.Clone()
            SortName.TableName = "SortPassword"

            'Select with sort
            FoundName = dtPwd.Select("Codice<>'" + Text47(Language) + "'", ColumnName, DataViewRowState.CurrentRows)  '6.0.4

            'Reload
            For i = 0 To FoundName.Length - 1
                dr = FoundName(i)
                SortName.ImportRow(dr)
            Next

            'DG Refresh
            dtPwd.Clear()
            For Each dr In SortName.Rows
                dtPwd.ImportRow(dr)
            Next
            StatusBar1.Panels(1).Text = Text119(Language) + ": " + CStr(dtPwd.Count) + " / " + Str(MaxPassword) + " (" + FormatPercent(dtPwd.Count / MaxPassword) + ")"
        End If
    End Sub
    Private Sub frmDataView_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub MnuSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuSalva.Click
        SaveDataset()
    End Sub

    ''' <summary>
    ''' Sets COMPort to the lowest of COM1 to COM8 that counts as usable. Port n is marked when a
    ''' WMI instance Name contains "(COMn)" and its Status is "OK"; a later match can overwrite an
    ''' earlier one. Only if a WMI step throws does it fall back to trial opens. If no port
    ''' qualifies, COMPort keeps its previous value.
    ''' </summary>
    Private Sub CheckAvailableCOM()

        Dim cnt As Integer
        ' Bounds 0 to 8 let the array be indexed directly by port number; index 0 is never used.
        Dim nPort(8) As Boolean ' To 8 COM
        Dim str As String = ""
        Dim colUsb As ManagementObjectCollection
        Dim ser As Rs232
        Dim ex As Exception



        Try

            Dim RefWmi As New System.Management.ManagementClass("Win32_SerialPort")
            colUsb = RefWmi.GetInstances

            For Each objItem As System.Management.ManagementObject In colUsb
                For cnt = 1 To 8
                    str = "(COM" + cnt.ToString + ")"
                    ' The comparison ignores case. The closing parenthesis keeps "(COM1)" from
                    ' matching inside "(COM10)".
                    If InStr(objItem("Name"), str, CompareMethod.Text) > 0 Then
                        If objItem("Status") = "OK" Then
                            nPort(cnt) = True
                        Else
                            nPort(cnt) = False ' Cable Unplugged
                        End If
                    End If
                Next cnt
            Next

            ' This second pass runs after Win32_SerialPort, so a PnP entry with a status other
            ' than "OK" can clear a port the first pass marked.
            Dim RefWmiPnp As New System.Management.ManagementClass("Win32_PnPEntity")
            colUsb = RefWmiPnp.GetInstances

            For Each objItem As System.Management.ManagementObject In colUsb
                For cnt = 1 To 8
                    str = "(COM" + cnt.ToString + ")"
                    If InStr(objItem("Name"), str, CompareMethod.Text) > 0 Then
                        If objItem("Status") = "OK" Then
                            nPort(cnt) = True
                        Else
                            nPort(cnt) = False ' Cable Unplugged
                        End If
                    End If
                Next cnt
            Next

        Catch ex1 As Exception
            ' The fallback tests all eight ports again with one Rs232 object. Each port that opens
            ' is marked and each one that throws is unmarked, whatever WMI found before the throw.
            ser = New Rs232

            For cnt = 1 To 8
                Try
                    ' Opens port cnt at 9600 baud, 8 data bits, no parity and one stop bit; a
                    ' throw counts the port as unusable.
                    ser.Open(cnt, 9600, 8, Rs232.DataParity.Parity_None, Rs232.DataStopBit.StopBit_1, 4096)
                    ser.Close()
                    nPort(cnt) = True
                Catch ex
                    ' ser is closed on both paths before the same object tries the next port.
                    ser.Close()
                    nPort(cnt) = False
                End Try
            Next cnt
        End Try

        'Read the status
        For cnt = 1 To 8
            ' The first marked port wins, so if COM2 and COM5 both pass, COMPort becomes 2.
            If nPort(cnt) Then
                COMPort = cnt
                Exit For
            End If
        Next cnt

    End Sub

    ''' <summary>
    ''' Handles every close request. It prompts for the names, then the passwords, and exits the
    ''' application only when each prompt shown leaves ExitFlag True. GestNames and GestPasswords
    ''' are switched before each prompt so the shared flags point at the dataset it concerns; they
    ''' stay as last set afterwards.
    ''' </summary>
    Private Sub frmDataView_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Application.Exit raises this event once more while it closes the forms; that close goes
        ' through, or each Exit would start the next one.
        Static exiting As Boolean
        If exiting Then Exit Sub
        exiting = True
        ' One dialog instance is shown up to twice, once per dataset that has changes.
        Dim frmReq As New frmReqToSave

        If dsName.HasChanges Or dsChanged Then
            'Need to save?
            GestNames = True
            GestPasswords = False
            frmReq.ShowDialog(Me)
            If ExitFlag Then
                ExitFlag = False
                ' The passwords are checked only after the names prompt has returned with ExitFlag
                ' True.
                If dsPwd.HasChanges Then
                    GestNames = False
                    GestPasswords = True
                    frmReq.ShowDialog(Me)
                    If ExitFlag Then
                        Application.Exit()
                    End If
                Else
                    Application.Exit()
                End If
            End If
        ElseIf dsPwd.HasChanges Then
            GestNames = False
            GestPasswords = True
            frmReq.ShowDialog(Me)
            If ExitFlag Then
                Application.Exit()
            End If
        Else
            Application.Exit()
        End If

        ' This call always cancels the form's own close, so a prompt that leaves ExitFlag False
        ' keeps the form open.
        e.Cancel = True
        ' The Static flag survives between calls and is cleared so the next close request runs the
        ' prompts again.
        exiting = False
    End Sub

    'Verifica se devo aggiornare il form per variazioni di modello
    Private Sub frmDataView_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Runs on every activation, so all limits are rebuilt from Articolo, SysType and SysMode
        ' each time the form regains focus. MaxPassword and MaxChPwd start at 0 and are raised
        ' only for Art3360 and Art3451.
        MaxPassword = 0
        MaxChPwd = 0
        If (((Articolo = Art3340_3342 Or Articolo = Art3360 Or Articolo = Art3451) And (SysType = SIMPLEBUS Or SysType = SIMPLEBUS_TOP)) Or (Articolo = Art3350_3352 And SysType = COMELBUS)) Then
            DoubleLine = True
        Else
            DoubleLine = False
        End If
        ' Each model sets its own MaxNOMI and MaxCaratteri; an unlisted model falls back to
        ' MaxNomiSimple and 16.
        If (SysType = SIMPLEBUS Or SysType = SIMPLEBUS_TOP) Then
            MaxCodice = MaxCodiceSimple
            MaxPlot = MaxPlotSimplebus
            If (Articolo = Art3340_3342) Then
                MaxNOMI = MaxNomi3340
                MaxCaratteri = 18
            ElseIf (Articolo = Art3360) Then
                MaxNOMI = MaxNomi3360
                MaxCaratteri = 20
                MaxPassword = MaxPwd3360
                MaxChPwd = 6
            ElseIf (Articolo = Art1998_A) Then
                MaxNOMI = MaxNomi1998A
                MaxCaratteri = 16
            ElseIf (Articolo = Art3072_A) Then
                MaxNOMI = MaxNomi3072
                MaxCaratteri = 18
            ElseIf (Articolo = Art3070_A) Then
                MaxNOMI = MaxNomi3070
                MaxCaratteri = 18
            ElseIf (Articolo = Art3451) Then
                MaxNOMI = MaxNomi3451
                MaxCaratteri = 20
                MaxPassword = MaxPwd3451
                MaxChPwd = 6
            ElseIf (Articolo = Art3072_B) Then
                MaxNOMI = MaxNomi3072B
                MaxCaratteri = 18
            ElseIf (Articolo = Art3070_B) Then
                MaxNOMI = MaxNomi3070B
                MaxCaratteri = 18
            Else
                MaxNOMI = MaxNomiSimple
                MaxCaratteri = 16
            End If

            ' These two SysMode values cap the length afterwards. For example, Art3360 drops from
            ' 20 to 18 and Art3072_A drops from 18 to 16.
            If SysMode = CODICE_INDNomeImmotec Or SysMode = CODICE_StandardImmotec Then
                If Articolo = Art3360 Or Articolo = Art3451 Then
                    MaxCaratteri = 18
                Else
                    MaxCaratteri = 16
                End If
            End If

            'Disable Upload
            If Articolo = Art1998_A Then
                Me.ToolBarBtnUpl.Enabled = False
                Me.mnuUpload.Enabled = False
                Me.BtnUpload.Enabled = False
            Else
                Me.ToolBarBtnUpl.Enabled = True
                Me.mnuUpload.Enabled = True
                Me.BtnUpload.Enabled = True
            End If

            ' The password and advanced tabs open only for Art3360 and Art3451, the same models
            ' that get a nonzero MaxPassword.
            If Articolo = Art3360 Or Articolo = Art3451 Then
                TabPassword.Enabled = True
                TabAvanzate.Enabled = True
            Else
                TabPassword.Enabled = False
                TabAvanzate.Enabled = False
            End If
            TabControl1.Refresh()

            ' With COMPort 3 the title ends in " - COM3", after the model name taken from
            ' ComboSimplebus.
            Me.Text = Text92(Language) + " - " + ComboSimplebus(Articolo) + " - COM" + COMPort.ToString

        ElseIf (SysType = COMELBUS) Then
            ' For COMELBUS the plot limit is fixed at 500. Models other than Art3350_3352 get 1500
            ' names and no upload, and the password and advanced tabs are always off. With any
            ' other SysType the earlier limits and title stay as they were.
            MaxCodice = MaxCodiceComelbus
            MaxPlot = 500
            If (Articolo = Art3350_3352) Then
                MaxNOMI = MaxNomi3350
                MaxCaratteri = 18
                Me.ToolBarBtnUpl.Enabled = True
                Me.mnuUpload.Enabled = True
                Me.BtnUpload.Enabled = True
            Else
                MaxNOMI = 1500
                MaxCaratteri = 16
                Me.ToolBarBtnUpl.Enabled = False
                Me.mnuUpload.Enabled = False
                Me.BtnUpload.Enabled = False
            End If
            TabPassword.Enabled = False
            TabAvanzate.Enabled = False
            TabControl1.Refresh()

            Me.Text = Text92(Language) + " - " + ComboComelbus(Articolo) + " - COM" + COMPort.ToString()
        End If

        If MultiDownload Then
            NumericUpDown1.Visible = True
            NumericUpDown1.Enabled = True
            Label2.Visible = True
            NumericUpDown1.Value = Ind232
        Else
            NumericUpDown1.Visible = False
            NumericUpDown1.Enabled = False
            Label2.Visible = False
        End If


        'not in call itself but when form is Activated()
        NumericUpDown1.Value = Ind232


        If GestNames Then
            StatusBar1.Panels(1).Text = Text29(Language) + CStr(nRecord) + " / " + Str(MaxNOMI) + " (" + FormatPercent(nRecord / MaxNOMI) + ")"
            ' The file path is shown unless DoUpload replaced it with the placeholder.
            If XMLPath IsNot "NotAValidPath" Then
                StatusBar1.Panels(0).Text = XMLPath
            Else

                StatusBar1.Panels(0).Text = Text30(Language)
            End If
        ElseIf GestPasswords Then
            StatusBar1.Panels(1).Text = Text119(Language) + ": " + CStr(dtPwd.Count) + " / " + Str(MaxPassword) + " (" + FormatPercent(dtPwd.Count / MaxPassword) + ")"
            If XMLPwdPath IsNot "NotAValidPath" Then
                StatusBar1.Panels(0).Text = XMLPwdPath
            Else

                StatusBar1.Panels(0).Text = Text30(Language)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Listens to both ValueChanged and TextChanged. Val reads only leading digits and the result
    ''' is clamped to 0..255: "300" gives 255, "12x" gives 12, and "-5" or "abc" gives 0.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged, NumericUpDown1.TextChanged
        ' Ind232 follows the box's text: under Mono typed digits do not always reach Value.
        Ind232 = Max(0, Min(255, Val(NumericUpDown1.Text)))
    End Sub

    '*****************************************
    'AVANZATE - WELCOME
    '*****************************************
    Private Sub CBEnWelcomeMess_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBEnWelcomeMess.CheckedChanged
        ' Each of these check-box handlers only shows or hides its own message panel; nothing is
        ' stored here.
        If Me.CBEnWelcomeMess.Checked Then
            Me.PanelWelcomeMess.Visible = True
        Else
            Me.PanelWelcomeMess.Visible = False
        End If
    End Sub

    '*****************************************
    'AVANZATE - INSERT BY CODE
    '*****************************************
    Private Sub CBEnInsertCodeMess_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBEnInsertCodeMess.CheckedChanged
        If Me.CBEnInsertCodeMess.Checked Then
            Me.PanelInsertCodeMsg.Visible = True
        Else
            Me.PanelInsertCodeMsg.Visible = False
        End If
    End Sub
    '*****************************************
    'AVANZATE - SCROLL MODE
    '*****************************************
    Private Sub CBEnScrollNamesMess_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBEnScrollNamesMess.CheckedChanged
        If Me.CBEnScrollNamesMess.Checked Then
            Me.PanelScrollNamesMsg.Visible = True
        Else
            Me.PanelScrollNamesMsg.Visible = False
        End If
    End Sub
    '*****************************************
    'AVANZATE - BY NAME
    '*****************************************
    Private Sub CBEnFindNamesMess_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBEnFindNamesMess.CheckedChanged
        If Me.CBEnFindNamesMess.Checked Then
            Me.PanelFindNamesMsg.Visible = True
        Else
            Me.PanelFindNamesMsg.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the names column properties with True, unlike the False that DoUpload passes after
    ''' loading.
    ''' </summary>
    Private Sub BtnVerifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVerifica.Click
        ResetColumnProperty()
        SetColumnProperty(True)
    End Sub

    Private Sub BtnVerificaPwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVerificaPwd.Click
        ' The password counterpart: it resets the column properties, then sets them with True.
        ResetColumnPwdProperty()
        SetColumnPwdProperty(True)
    End Sub


End Class
