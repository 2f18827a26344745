Imports System.IO


Partial Public Class frmDataView
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "


#End Region


    ''' <summary>
    ''' The count is refreshed on every cell move because rows are added and removed directly in the
    ''' grid.
    ''' </summary>
    Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged
        ' Aggiorna contatore nomi
        nRecord = dsName.Name.Rows.Count
        ' Str keeps a leading space for positive numbers, so 120 names out of 300 read "120 /
        ' 300" followed by 40% in the regional percent format.
        StatusBar1.Panels.Item(1).Text = Text29(Language) & CStr(nRecord) & " / " & Str(MaxNOMI) & " (" & FormatPercent(nRecord / MaxNOMI) & ")"
    End Sub


    ''' <summary>
    ''' Reapplies the grid format and column rules for the settings just chosen. ShowMsg is False,
    ''' so no result message appears. The rules are applied without a reset first.
    ''' </summary>
    Public Sub ConfigParam()
        Dim frmdlg As New frmConfig
        frmdlg.ShowDialog(Me)
        ' The article's limits are worked out in Activated, which Mono raises only after this.
        frmDataView_Activated(Me, EventArgs.Empty)
        'set e formatta le griglie di dati a seconda della configurazione selezionata
        FormatGridTableStyle()
        SetColumnProperty(False)
        FormatPwdGridTableStyle()
        SetColumnPwdProperty(False)
    End Sub
    Private Sub MnuGenerale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuGenerale.Click
        '''' Procedura per mostrare il dialogo di parametri generali
        ConfigParam()
    End Sub
    Private Sub SaveDataset()
        ''' Procedura per salvare il DataSet in un file xml su disco

        If GestNames Then
            'salva il database dei Nominativi prima di scaricare
            Try
                ' Constraints are cleared before writing and stay cleared afterwards until
                ' SetColumnProperty runs again. A list with no file is not written, and a path
                ' that WriteXml refuses becomes the marker, so the check below asks for a file.
                ResetColumnProperty()
                If XMLPath <> "NotAValidPath" Then dsName.WriteXml(XMLPath)
            Catch eDirPath As System.IO.PathTooLongException
                XMLPath = "NotAValidPath"
            Catch eNotSupp As System.NotSupportedException
                XMLPath = "NotAValidPath"
            End Try

            ' This marker is set after a merge, when there is no single source file to save back
            ' to.
            If XMLPath = "NotAValidPath" Then
                ' Il file XML può essere stato cancellato dal dischetto. 
                Try
                    With SaveFileDlg1
                        .Filter = "File XML (*.xml)|*.xml"
                        .Title = Text81(Language)
                        .InitialDirectory = CurDir()
                        ' RestoreDirectory keeps the dialog from changing the process's current
                        ' directory, which both CurDir and the help file path read.
                        .RestoreDirectory = True
                        .ShowHelp = True
                        .ValidateNames = True
                        .ShowDialog()
                    End With
                Catch e As Exception
                    MsgBox(e.Message, MsgBoxStyle.Exclamation, Application.ProductName)
                End Try
            Else
                ' Rows are marked unchanged only when they were written to a real path.
                dsName.AcceptChanges()

            End If
            dsChanged = False

        ElseIf GestPasswords Then

            'salva il database delle Password prima di scaricare
            Try
                ResetColumnPwdProperty()
                If XMLPwdPath <> "NotAValidPath" Then dsPwd.WriteXml(XMLPwdPath)
            Catch eDirPath As System.IO.PathTooLongException
                XMLPwdPath = "NotAValidPath"
            Catch eNotSupp As System.NotSupportedException
                XMLPwdPath = "NotAValidPath"
            End Try

            If XMLPwdPath = "NotAValidPath" Then
                ' Il file XML è stato cancellato dal dischetto. 
                Try
                    With SaveFileDlg1
                        .Filter = "File XML (*.xml)|*.xml"
                        .Title = Text128(Language)
                        .InitialDirectory = CurDir()
                        .RestoreDirectory = True
                        .ShowHelp = True
                        .ValidateNames = True
                        .ShowDialog()
                    End With
                Catch e As Exception
                    MsgBox(e.Message, MsgBoxStyle.Exclamation, Application.ProductName)
                End Try
            Else
                dsPwd.AcceptChanges()
            End If

        End If
    End Sub
    Private Sub LoadTreeView()
        ' Procedura per riempire la finestra del tree per lo stema dei driver 
        Dim strName As Object
        Dim nom As Object

        TreeView.Nodes.Clear()
        ' Each drive gets a DUMMY child so that the expand arrow shows before its contents are
        ' read. BeforeExpand replaces it with the real folders and files.
        For Each strName In IO.Directory.GetLogicalDrives

            nom = TreeView.Nodes.Add(strName)
            nom.Nodes.Add(DUMMY)
            nom.Tag = ItemType.Driver

            ' These image indices must match the ones in TreeView_AfterSelect.
            If strName = "A:\" Then
                nom.ImageIndex = 3
            ElseIf strName = "C:\" Then
                nom.ImageIndex = 6
            Else
                nom.ImageIndex = 2
            End If
        Next
    End Sub
    ''' <summary>
    ''' Children are read only on expansion, and they are read again on every expansion. An
    ''' IOException, such as a drive with no media, rebuilds the whole tree and collapses every
    ''' node. A message is shown only for A:\ and D:\.
    ''' </summary>
    Private Sub TreeView_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView.BeforeExpand
        ' si verifica un evento di espansione del nodo selezionato nella vista
        ' notifica se non è possibile leggere il contenuto del nodo

        Try
            ' rimuovere il nodo dummy del sottoalbero dalla directory
            e.Node.Nodes.Clear()

            ' aggiungere le cartelle e i file del nodo padre 
            AddFolders(e.Node)
            AddFiles(e.Node)

            ' cambia il tipo di imagine quando il nodo selezionato è una cartella
            If e.Node.Tag = ItemType.Directory Then e.Node.ImageIndex = 1

        Catch ex1 As IOException
            'mostra un dialogo per notificare che non è possibile visualizzare il contenuto del nodo
            'perchè il floppy non è presente nell'apposito drive 
            LoadTreeView()
            If e.Node.Text = "D:\" Then
                MsgBox(Text32(Language), MsgBoxStyle.Exclamation, Application.ProductName)
            ElseIf e.Node.Text = "A:\" Then
                MsgBox(Text33(Language), MsgBoxStyle.Exclamation, Application.ProductName)
            End If
        Catch ex2 As Exception
            ' Visualizza qualsiasi altra eccezione generata
            ' e la notifica all'utente
            MsgBox(ex2.ToString(), MsgBoxStyle.Exclamation, Application.ProductName)
        End Try
    End Sub
    ''' <summary>
    ''' The node's path. On a root drive "/" FullPath begins "/" &amp; PathSeparator, which Mono
    ''' reads as a network path, so that pair is made one "/".
    ''' </summary>
    Private Function NodePath(ByVal nod As TreeNode) As String
        Return nod.FullPath.Replace("/" & TreeView.PathSeparator, "/")
    End Function
    Private Sub AddFolders(ByVal nod As TreeNode)
        ' Procedura per aggiungere cartelle nel treeview
        Dim strDirPath As String
        Dim nod1 As TreeNode

        ' FullPath joins node texts with the tree's PathSeparator, so node texts must stay the
        ' bare folder and drive names for the result to be a valid path.
        For Each strDirPath In Directory.GetDirectories(NodePath(nod))
            nod1 = nod.Nodes.Add(Path.GetFileName(strDirPath))
            nod1.Tag = ItemType.Directory
            ' Aggiunge il nodo dummy alla cartella appena aggiunta 
            nod1.Nodes.Add(DUMMY)
        Next
    End Sub
    Private Sub AddFiles(ByVal nod As TreeNode)
        ' Procedura per aggiungere i File xml nel treeview
        Dim strFilePath As String
        Dim nod1 As TreeNode
        Dim FileObj As FileInfo


        For Each strFilePath In Directory.GetFiles(NodePath(nod))

            ' limita la visualizazzione dei file a soli xml
            FileObj = New FileInfo(strFilePath)
            ' Only files with the ".xml" extension are listed. Folders are always listed, even
            ' those with no XML files in them.
            If FileObj.Extension = ".xml" Then
                nod1 = nod.Nodes.Add(Path.GetFileName(strFilePath))
                nod1.Tag = ItemType.File
                nod1.ImageIndex = 5
            End If
        Next
    End Sub
    Private Sub TreeView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView.DoubleClick
        ' Procedura di caricamento del dataset Nomi o Password dal file XML selezionato in Treeview

        If Not TreeView.SelectedNode Is Nothing Then
            If TreeView.SelectedNode.Tag = ItemType.File Then
                If GestNames Then
                    XMLPath = NodePath(TreeView.SelectedNode)
                    FileName = Path.GetFileName(XMLPath)

                    ' When AddDataset is set, rows are appended to those already loaded, and with
                    ' existing rows the caption becomes a generic title instead of the file name.
                    If Not AddDataset Then
                        ' L'utente decide di sostituire il Dataset: elimina i dati vecchi
                        ClearTable()
                        ClearTable()

                    ElseIf nRecord > 0 Then
                        ' L'utente non ha salvato le ultime modifiche
                        dsChanged = True
                        FileName = Text68(Language)
                    End If

                    ' Constraints are lifted before ReadXml so that a file whose rows clash with
                    ' the current mode, or with rows already loaded when merging, still loads.
                    ' SetColumnProperty(False) at the end reapplies them.
                    ResetColumnProperty()
                    LoadingFile = True
                    Try
                        dsName.ReadXml(NodePath(TreeView.SelectedNode))
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
                    End Try
                    dsName.AcceptChanges()

                    ' A merged list has no single file behind it, so this marker makes SaveDataset
                    ' ask for a file name instead of writing back.
                    If AddDataset Then XMLPath = "NotAValidPath"

                    ' Aggiorna contatore e Statusbar con dati alla fine del Caricamento
                    nRecord = dsName.Name.Rows.Count
                    ' Going over the limit only warns; the rows stay loaded.
                    If nRecord > MaxNOMI Then
                        'se abbiamo caricato troppi nomi visualizzeremo l'avvertimento
                        MsgBox(Text31(Language), MsgBoxStyle.Exclamation, Application.ProductName)
                        'Con questo messaggio comunichiamo all'utente il numero massimo di nomi possibili
                        '  e quelli già inseriti. Il file comunque è caricato.
                    End If

                    DataGrid1.DataSource = dtName


                    StatusBar1.Panels.Item(1).Text = Text29(Language) & CStr(nRecord) & " / " & Str(MaxNOMI) & " (" & FormatPercent(nRecord / MaxNOMI) & ")"

                    If XMLPath IsNot "NotAValidPath" Then
                        StatusBar1.Panels.Item(0).Text = XMLPath
                    Else
                        StatusBar1.Panels.Item(0).Text = Text30(Language)
                    End If
                    DataGrid1.CaptionText = FileName
                    LoadingFile = False


                    ' Set del contenuto delle Colonne (formattazione specifica)
                    SetColumnProperty(False)

                ElseIf GestPasswords Then

                    XMLPwdPath = NodePath(TreeView.SelectedNode)
                    FileNamePwd = Path.GetFileName(XMLPwdPath)

                    If Not AddDataset Then
                        ' L'utente decide di sostituire il Dataset: elimina i dati vecchi
                        dsPwd.Clear()
                        dsPwd.Clear()

                    ElseIf dtPwd.Count > 0 Then

                        ' L'utente non ha salvato le ultime modifiche
                        FileNamePwd = Text68(Language)

                    End If

                    ResetColumnPwdProperty()
                    LoadingFile = True
                    Try
                        dsPwd.ReadXml(NodePath(TreeView.SelectedNode))
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
                    End Try
                    dsPwd.AcceptChanges()


                    If AddDataset Then XMLPwdPath = "NotAValidPath"


                    ' Aggiorna contatore e Statusbar con dati alla fine del Caricamento
                    If dtPwd.Count > MaxPassword Then
                        'se abbiamo caricato troppe password visualizzeremo l'avvertimento
                        MsgBox(Text129(Language), MsgBoxStyle.Exclamation, Application.ProductName)
                        'Con questo messaggio comunichiamo all'utente il numero massimo di password possibili
                        '  e quelle già inserite. Il file comunque è caricato.
                    End If

                    DataGridPwd.DataSource = dtPwd

                    ' Row index dvPwd.Count is one past the last data row, which puts the cursor
                    ' on the empty append row.
                    DataGridPwd.CurrentCell = New DataGridCell(dvPwd.Count, 0)

                    StatusBar1.Panels.Item(1).Text = Text119(Language) & ": " & dtPwd.Count & _
                            " / " & Str(MaxPassword) & " (" & _
                            FormatPercent(dtPwd.Count / MaxPassword) & ")"

                    If XMLPwdPath IsNot "NotAValidPath" Then
                        StatusBar1.Panels.Item(0).Text = XMLPwdPath
                    Else
                        StatusBar1.Panels.Item(0).Text = Text30(Language)
                    End If

                    DataGridPwd.CaptionText = FileNamePwd

                    LoadingFile = False

                    ' Set del contenuto delle Colonne (formattazione specifica)
                    SetColumnPwdProperty(False)

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Directories aren't handled here; their image follows expand (1) and collapse (0).
    ''' </summary>
    Private Sub TreeView_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView.AfterSelect
        ' Procedura per evidenziare il nodo selezionato in Treeview con l'immagine appropriata
        ' a seconda che faccia riferimento ad un drive o ad un file xml

        If TreeView.SelectedNode.Tag = ItemType.Driver Then
            If e.Node.Text = "A:\" Then
                e.Node.SelectedImageIndex = 3
            ElseIf e.Node.Text = "C:\" Then
                e.Node.SelectedImageIndex = 6
            Else
                e.Node.SelectedImageIndex = 2
            End If
        ElseIf TreeView.SelectedNode.Tag = ItemType.File Then
            e.Node.SelectedImageIndex = 5
        End If
    End Sub
    Private Sub TreeView_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView.BeforeCollapse
        'Procedura per evidenziare la cartella precedentemente selezionata con l'immagine appropriata
        'se il nodo corrente fa riferirmiento ad una cartella(ItemType.Directory)
        If e.Node.Tag = ItemType.Directory Then e.Node.ImageIndex = 0
    End Sub
    ''' <summary>
    ''' Turning Unique or AllowDBNull on throws when rows already hold duplicates or nulls, so a
    ''' failure partway leaves the earlier columns constrained. Cases 0 to 4 don't touch PrimaryKey,
    ''' so a key set by mode 5 or 6 stays until ResetColumnProperty runs.
    ''' </summary>
    Public Overridable Function SetColumnProperty(ByVal ShowMsg As Boolean) As Boolean
        'Procedura per impostare le proprietà della tabella Name in relazione al sistema impostato

        Try

            If SysType = SIMPLEBUS Or SysType = SIMPLEBUS_TOP Then  ' Main case

                Select Case SysMode

                    Case STANDARD 'Utente unico con sistema di aggiornamento Gruppi 
                        dtName.UtenteColumn.Unique = True
                        dtName.UtenteColumn.AllowDBNull = False
                        dtName.CodiceIndColumn.Unique = False
                        dtName.CodiceIndColumn.AllowDBNull = True
                        dtName.CodiceColumn.AllowDBNull = False
                        dtName.CodiceColumn.Unique = False
                        SetColumnProperty = True

                    Case CODICE_INDNome, CODICE_INDNomeAlfaNum 'Utente unico 

                        dtName.UtenteColumn.Unique = True
                        dtName.UtenteColumn.AllowDBNull = False
                        dtName.CodiceColumn.Unique = False
                        dtName.CodiceColumn.AllowDBNull = False
                        If Articolo = Art3360 Or Articolo = Art3451 Then

                            ' 5. Att., "Elenco Immobili" e Delega
                            dtName.CodiceIndColumn.Unique = False
                        Else
                            dtName.CodiceIndColumn.Unique = True

                        End If

                        dtName.CodiceIndColumn.AllowDBNull = False
                        SetColumnProperty = True


                    Case CODICE_INDNoNome, CODICE_INDNoNomeAlfaNum ' gruppo

                        dtName.UtenteColumn.Unique = False
                        dtName.UtenteColumn.AllowDBNull = True

                        dtName.CodiceColumn.Unique = False
                        dtName.CodiceColumn.AllowDBNull = False
                        If Articolo = Art3360 Or Articolo = Art3451 Then ' 5. Attach. e Delega: numerazione immobili

                            dtName.CodiceIndColumn.Unique = False
                        Else
                            dtName.CodiceIndColumn.Unique = True
                        End If

                        dtName.CodiceIndColumn.AllowDBNull = False
                        SetColumnProperty = True


                    Case CODICE_INDNomeImmotec ' 5 . Attachment (Bridetia modality)

                        dtName.UtenteColumn.Unique = True
                        dtName.UtenteColumn.AllowDBNull = False
                        dtName.CodiceColumn.Unique = False
                        dtName.CodiceColumn.AllowDBNull = False

                        dtName.CodiceIndColumn.Unique = False
                        dtName.CodiceIndColumn.AllowDBNull = False

                        dtName.BridetiaKeyColumn.Unique = False
                        dtName.BridetiaKeyColumn.AllowDBNull = False

                        Dim PrimaryKeyColumns(1) As DataColumn
                        PrimaryKeyColumns(0) = dtName.CodiceIndColumn
                        PrimaryKeyColumns(1) = dtName.BridetiaKeyColumn
                        ' Assigning a primary key also makes the pair unique and non-null. Two
                        ' rows may share CodiceInd only if their BridetiaKey differs.
                        dtName.PrimaryKey = PrimaryKeyColumns

                        SetColumnProperty = True

                    Case CODICE_StandardImmotec 'Delega (Bridetia modality)
                        dtName.UtenteColumn.Unique = False
                        dtName.UtenteColumn.AllowDBNull = False

                        dtName.CodiceColumn.Unique = False
                        dtName.CodiceColumn.AllowDBNull = False

                        dtName.CodiceIndColumn.Unique = False
                        dtName.CodiceIndColumn.AllowDBNull = True


                        dtName.BridetiaKeyColumn.Unique = False
                        dtName.BridetiaKeyColumn.AllowDBNull = False

                        Dim PrimaryKeyColumns(1) As DataColumn
                        PrimaryKeyColumns(0) = dtName.UtenteColumn
                        PrimaryKeyColumns(1) = dtName.BridetiaKeyColumn
                        ' Here the key pair is Utente plus BridetiaKey, which is why Utente alone
                        ' is not unique in this mode.
                        dtName.PrimaryKey = PrimaryKeyColumns

                        SetColumnProperty = True
                End Select

                'Common Parameters

                If SysType = SIMPLEBUS_TOP Then

                    dtName.PlotColumn.Unique = False
                    dtName.PlotColumn.AllowDBNull = False

                Else ' Pseudo case

                    dtName.PlotColumn.Unique = False
                    dtName.PlotColumn.AllowDBNull = True
                End If

            ElseIf SysMode = CODICE_6DIGIT Then ' Manuale 

                dtName.UtenteColumn.Unique = True
                dtName.UtenteColumn.AllowDBNull = False
                dtName.CodiceColumn.Unique = False
                dtName.CodiceColumn.AllowDBNull = False
                dtName.CodiceIndColumn.Unique = False
                dtName.CodiceIndColumn.AllowDBNull = True
                dtName.PlotColumn.Unique = False
                dtName.PlotColumn.AllowDBNull = False
                SetColumnProperty = True

            Else            'Pseudo Case for Cellulari 
                dtName.UtenteColumn.Unique = True
                dtName.UtenteColumn.AllowDBNull = False
                dtName.CodiceColumn.Unique = False
                dtName.CodiceColumn.AllowDBNull = False
                dtName.CodiceIndColumn.Unique = False
                dtName.CodiceIndColumn.AllowDBNull = True
                dtName.PlotColumn.Unique = False
                dtName.PlotColumn.AllowDBNull = True
                SetColumnProperty = True
            End If

        Catch e As Exception
            MsgBox(Text85(Language), MsgBoxStyle.Information, Application.ProductName)
            SetColumnProperty = False
        End Try

        ' The return value is always what CheckNameEntries reports, even after a constraint
        ' failure above.
        Dim Result As Boolean = CheckNameEntries()

        If ShowMsg Then
            If Result Then
                MsgBox(Text123(Language), MsgBoxStyle.Information, Application.ProductName)
            Else
                MsgBox(Text126(Language), MsgBoxStyle.Information, Application.ProductName)
            End If
        End If

        SetColumnProperty = Result


    End Function

    ''' <summary>
    ''' Clears every uniqueness, not-null and key rule on the Name table, so that reading, merging
    ''' or writing rows that break the current mode's rules can't throw. Every column that any
    ''' branch of SetColumnProperty constrains must be listed here, or its rule outlives the reset.
    ''' </summary>
    Private Sub ResetColumnProperty()
        'Ripristina lo status delle colonne a niente
        dtName.UtenteColumn.Unique = False
        dtName.UtenteColumn.AllowDBNull = True
        dtName.CodiceIndColumn.Unique = False
        dtName.CodiceIndColumn.AllowDBNull = True
        dtName.CodiceColumn.Unique = False
        dtName.CodiceColumn.AllowDBNull = True

        dtName.PlotColumn.Unique = False
        dtName.PlotColumn.AllowDBNull = True

        dtName.BridetiaKeyColumn.Unique = False
        dtName.BridetiaKeyColumn.AllowDBNull = True

        ' No primary key: this removes any key set by modes 5 or 6.
        dtName.PrimaryKey = Nothing
    End Sub
    Public Overridable Function SetColumnPwdProperty(ByVal ShowMsg As Boolean) As Boolean
        'Procedura per impostare le proprietà della tabella Pwd
        Try
            dtPwd.CodiceColumn.Unique = True
            dtPwd.CodiceColumn.AllowDBNull = False


            SetColumnPwdProperty = True

        Catch e As Exception
            MsgBox(Text85(Language), MsgBoxStyle.Information, Application.ProductName)
            SetColumnPwdProperty = False
            ' Unlike the Name table, a failure here returns False at once and CheckPwdEntries is
            ' not run.
            Exit Function
        End Try

        Dim Result As Boolean = CheckPwdEntries()

        If ShowMsg Then

            If Result Then
                MsgBox(Text136(Language), MsgBoxStyle.Information, Application.ProductName)
            Else
                MsgBox(Text127(Language), MsgBoxStyle.Information, Application.ProductName)
            End If
        End If

        SetColumnPwdProperty = Result

    End Function
    Private Sub ResetColumnPwdProperty()
        'Ripristina lo status delle colonne a niente
        dtPwd.CodiceColumn.Unique = False
        dtPwd.CodiceColumn.AllowDBNull = True
    End Sub
    Private Sub MnuInformazioni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuInformazioni.Click
        'Show info dialog
        Dim InfoDlg As New frmAbout
        InfoDlg.ShowDialog()
    End Sub
    Private Sub mnuDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDownload.Click
        'Show the download window in case of click on the Download option in the menu
        DoDownload()
    End Sub
    Private Sub mnuUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpload.Click
        DoUpload()
    End Sub
    ''' <summary>
    ''' Help.htm is resolved against the process's current directory, not the program's folder.
    ''' </summary>
    Private Sub MnuGuida_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuGuida.Click
        'Aprire la guida con un browser 
        Help.ShowHelp(Me, Directory.GetCurrentDirectory + "\" + "Help.htm")
    End Sub
    ''' <summary>
    ''' Only the first of GestNames, GestPasswords and GestAdvanced that is set is acted on. Names
    ''' and passwords are sent only when their column rules hold for every row.
    ''' </summary>
    Private Sub DoDownload()
        ' Procedura automatica per eseguire il download nel dispositivo

        If GestNames Then
            ' Gestione Nomi

            If SetColumnProperty(False) Then 'se il tipo di telefono è adeguato...
                ' Names are shuffled for Articolo 0, 2 and 3, and sorted for Articolo 6 only
                ' outside SysMode 2.
                If nRecord > 0 Then 'se ci sono nomi caricati...
                    '   Procedura automatica randomizza dei Nomi 
                    If Articolo = Art3340_3342 Or Articolo = Art3072_A Or Articolo = Art3070_A Then
                        RandomizeNameRecords()
                    End If
                    '   Procedura per l'ordinamento idei Nomi in caso di Bridetia e 5.Attach.
                    If Articolo = Art3451 And Not SysMode = CODICE_INDNoNome Then
                        '(se Artcolo =6 sempre Bridetia Mode cioè SysMode <> 2)
                        DatasetSort()
                    End If

                    Dim DwldDlg As New frmDwld
                    DwldDlg.ShowDialog(Me) 'mostra la finestra di dialogo che permette di inviare eventualmente

                Else
                    MsgBox(Text27(Language), MsgBoxStyle.Information, Application.ProductName)
                End If
            End If
        ElseIf GestPasswords Then
            If SetColumnPwdProperty(False) Then 'se il tipo di telefono è adeguato...
                If dtPwd.Count > 0 Then 'se ci sono password caricate...

                    '   Procedura per l'ordinamento idei Nomi in caso di Delega
                    If Articolo = Art3451 Then
                        ' For passwords, Articolo 6 sorts whatever the SysMode.
                        DatasetSort()
                    End If

                    Dim DwldDlg As New frmDwld
                    DwldDlg.ShowDialog(Me) 'mostra la finestra di dialogo che permette di inviare eventualmente

                Else
                    MsgBox(Text130(Language), MsgBoxStyle.Information, Application.ProductName)
                End If
            End If
        ElseIf GestAdvanced Then
            ' Crea le stringhe dei messaggi per ogni possibile utilizzo
            If CBEnWelcomeMess.Checked Then
                ' An unchecked box clears its string, so text left in that box is not sent.
                ' Lines go on joined by CR LF: Mono's TextBox keeps a typed Return as LF.
                WelcomeMsgStr = String.Join(vbCrLf, TbWelcMsg.Lines)
            Else
                WelcomeMsgStr = ""
            End If

            If CBEnInsertCodeMess.Checked Then
                InsertCodeMsgStr = String.Join(vbCrLf, TbInsCodeMsg.Lines)
            Else
                InsertCodeMsgStr = ""
            End If

            If CBEnScrollNamesMess.Checked Then
                ScrollNamesMsgStr = String.Join(vbCrLf, TbScrollNamesMsg.Lines)
            Else
                ScrollNamesMsgStr = ""
            End If

            If CBEnFindNamesMess.Checked Then
                FindNameMsgStr = String.Join(vbCrLf, TbFindNamesMsg.Lines)
            Else
                FindNameMsgStr = ""
            End If
            Dim DwldDlg As New frmDwld
            DwldDlg.ShowDialog(Me) 'mostra la finestra di dialogo che permette di inviare eventualmente
        End If
    End Sub

End Class
