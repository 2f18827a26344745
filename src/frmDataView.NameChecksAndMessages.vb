' Validates the rows of the name grid and limits what can be typed in the grid's name and password
' cells and in two multi-line message boxes. CheckNameEntries runs up to five checks over the rows
' of dtName, always in the same order: Codice range, Plot range, Utente format and uniqueness,
' CodiceInd format and uniqueness, and uniqueness per BridetiaKey. SysType and SysMode decide
' which checks run, and the first one that fails marks the offending cells with column errors,
' refreshes DataGrid1 and returns False. The key handlers read the shared SysType, DoubleLine,
' MaxCaratteri and Articolo values. Each one either marks a key handled, shows a warning from a
' message table indexed by Language, or appends a CR LF so the next character starts a new line.
' Each message box pairs a KeyPress handler, which wraps or refuses input at a line limit, with a
' TextChanged handler that undoes any edit that still leaves a line too long.
Partial Public Class frmDataView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Key-down handling for CampoNomeGridTextBox, active only for SIMPLEBUS and SIMPLEBUS_TOP with
    ''' DoubleLine set. In that case a name is a first line of 10 characters and a second line of at
    ''' most MaxCaratteri - 10 characters, joined by CR LF. This method inserts the break, while
    ''' OnNameDataRowBtnPress warns about a full second line.
    ''' </summary>
    Private Sub OnNameDataRowBtndown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim SearchString As String
        Dim I1 As Integer

        If SysType = SIMPLEBUS Or SysType = SIMPLEBUS_TOP Then
            SearchString = CampoNomeGridTextBox.Text
            ' I1 is the 1-based position of the CR, or 0 while the name is still on one line.
            I1 = InStr(SearchString, Chr(13) & Chr(10))

            If DoubleLine Then
                If InStr(SearchString, Chr(13) & Chr(10)) <> 0 Then
                    ' This gives the length after the break: "ABCDEFGHIJ" & CR LF & "KL" has
                    ' length 14 and I1 = 11, so 14 - 11 - 1 = 2, the second line's length. With
                    ' MaxCaratteri = 20, keys are marked handled once the second line holds 10
                    ' characters.
                    If CampoNomeGridTextBox.Text.Length - I1 - 1 >= MaxCaratteri - 10 Then
                        e.Handled = True
                        Exit Sub
                    End If
                Else
                    ' When the single line has exactly 10 characters, any key other than Back or
                    ' Delete first appends CR LF. The key is not marked handled, so it is still
                    ' processed after the new break.
                    If CampoNomeGridTextBox.Text.Length = 10 And InStr(SearchString, Chr(13) & Chr(10)) = 0 And e.KeyCode <> Windows.Forms.Keys.Back And e.KeyCode <> Windows.Forms.Keys.Delete Then
                        CampoNomeGridTextBox.AppendText(Chr(13) & Chr(10))
                        Exit Sub
                    End If

                    ' Page Down (Keys.Next) forces an early break on a line shorter than 10
                    ' characters, and the key itself is always marked handled here.
                    If e.KeyCode = Windows.Forms.Keys.Next Then
                        If (InStr(SearchString, Chr(13) & Chr(10)) = 0) And (Len(SearchString) < 10) Then
                            CampoNomeGridTextBox.AppendText(Chr(13) & Chr(10))
                        End If
                        e.Handled = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Key-press counterpart for CampoNomeGridTextBox. When the second line already holds
    ''' MaxCaratteri - 10 characters, any character except Backspace (8) and DEL (127) shows the
    ''' Text125 warning and is discarded, so deleting still works at the limit.
    ''' </summary>
    Private Sub OnNameDataRowBtnPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim SearchString As String
        Dim I1 As Integer

        If SysType = SIMPLEBUS Or SysType = SIMPLEBUS_TOP Then
            SearchString = CampoNomeGridTextBox.Text
            I1 = InStr(SearchString, Chr(13) & Chr(10))

            If DoubleLine Then
                If InStr(SearchString, Chr(13) & Chr(10)) <> 0 Then
                    If CampoNomeGridTextBox.Text.Length - I1 - 1 >= MaxCaratteri - 10 Then
                        If e.KeyChar <> Chr(8) And e.KeyChar <> Chr(127) Then
                            MsgBox(Text125(Language), MsgBoxStyle.Exclamation, Application.ProductName)
                            e.Handled = True
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
    End Sub


    Private Sub OnPwdDataRowBtndown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub

    ''' <summary>
    ''' Filters characters typed in the password cell according to Articolo; other Articolo values
    ''' are not filtered. For Art3360, under the default binary comparison, the blocked ranges leave
    ''' only 0-9, A-F, a-f and control characters such as Backspace. Any blocked character shows the
    ''' Text135 warning and is discarded.
    ''' </summary>
    Private Sub OnPwdDataRowBtnPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Select Case Articolo
            Case Art3360
                If ((e.KeyChar >= "G") And (e.KeyChar <= "`")) Or _
                    ((e.KeyChar >= "g") And (e.KeyChar <= "~")) Or _
                    ((e.KeyChar >= Chr(32)) And (e.KeyChar <= "/")) Or _
                    ((e.KeyChar >= ":") And (e.KeyChar <= "@")) Or _
                    (e.KeyChar >= ChrW(128)) Then
                    MsgBox(Text135(Language), MsgBoxStyle.Exclamation, Application.ProductName)
                    e.Handled = True
                End If
            Case Art3451
                ' For Art3451 everything from ':' to '~', the characters from space to '/' and
                ' anything from 128 up are blocked, so only digits and control characters get
                ' through.
                If ((e.KeyChar >= ":") And (e.KeyChar <= "~")) Or _
                    ((e.KeyChar >= Chr(32)) And (e.KeyChar <= "/")) Or _
                    (e.KeyChar >= ChrW(128)) Then
                    MsgBox(Text135(Language), MsgBoxStyle.Exclamation, Application.ProductName)
                    e.Handled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when every enabled check passes. The checks run in a fixed order, and the
    ''' first one that fails returns False at once, leaving its cell errors visible in DataGrid1.
    ''' Errors from later checks therefore appear only after earlier ones are fixed. Because each
    ''' check exits as soon as ColCampo turns False, ColCampo is still True whenever the next check
    ''' starts.
    ''' </summary>
    Public Function CheckNameEntries() As Boolean
        Dim DataRows() As DataRow, DataRowEl As DataRow
        Dim dtName_Clone As DataTable
        Dim SortedList1 As New SortedList
        Dim IndexItem As Integer
        Dim DupName As Integer
        Dim TestName As String
        Dim CitazRicercaDupl As Integer
        Dim CodeArticolo As Boolean = False
        Dim NameArticolo As Boolean = False
        Dim CodeIndArticolo As Boolean = False
        Dim NameIndArticolo As Boolean = False
        Dim PlotArticolo As Boolean = False
        Dim ColCampo As Boolean = True
        Dim CitazErrore As String

        'Msg di segnalazione di inserimento utente duplicato
        CitazErrore = Text124(Language)

        dtName_Clone = dtName.Clone
        dtName_Clone.TableName = "CheckValue"

        ' Only rows whose Utente differs from Text79(Language), or whose Codice is above 0, are
        ' checked. A row that still holds that text and has no positive Codice is skipped by every
        ' check.
        DataRows = dtName.Select("Utente<>'" & Text79(Language) & "' OR Codice > 0", "", DataViewRowState.CurrentRows)

        ' SysMode decides which stages run. PlotArticolo gates the Codice check, NameIndArticolo
        ' the Plot check, CodeArticolo the Utente check, NameArticolo the CodiceInd check, and
        ' CodeIndArticolo the BridetiaKey uniqueness check.
        If SysType = SIMPLEBUS Or SysType = SIMPLEBUS_TOP Then
            'I Master hanno solo il nome
            Select Case SysMode
                Case STANDARD
                    CodeArticolo = True
                    NameArticolo = False
                Case CODICE_INDNome, CODICE_INDNomeAlfaNum
                    CodeArticolo = True
                    NameArticolo = True
                Case CODICE_INDNoNome, CODICE_INDNoNomeAlfaNum
                    CodeArticolo = False
                    NameArticolo = True
                Case CODICE_INDNomeImmotec
                    CodeArticolo = True
                    NameArticolo = False
                    CodeIndArticolo = True
                Case CODICE_StandardImmotec
                    CodeArticolo = False
                    NameArticolo = False
                    CodeIndArticolo = True
            End Select

            ' PlotArticolo is set on both branches, so the Codice range check always runs.
            ' NameIndArticolo, and with it the Plot check, is set only for SIMPLEBUS_TOP.
            PlotArticolo = True
            If SysType = SIMPLEBUS_TOP Then
                NameIndArticolo = True
            End If
        Else 'ASTRO

            'Impostazione articoli da testare
            If SysMode = CODICE_6DIGIT Then 'Pannello non diabetico
                CodeArticolo = True
                NameArticolo = False
            Else
                CodeArticolo = True
                NameArticolo = False
            End If

            ' On this branch both SysMode cases enable the same checks: Codice and Utente run, and
            ' CodiceInd and the key check do not.
            PlotArticolo = True

        End If

        'Controllo validità codice
        If PlotArticolo Then
            ' A null Codice is always an error. The upper bound depends on SysType: above 240
            ' fails for the SIMPLEBUS types, above 9999 fails for COMELBUS, and there is no bound
            ' otherwise. ClearErrors wipes every column error on the row, which removes marks left
            ' by an earlier call.
            For Each DataRowEl In DataRows
                If IsDBNull(DataRowEl("Codice")) Then
                    ColCampo = False
                    DataRowEl.SetColumnError("Codice", "Codice mancante")
                Else
                    If SysType = SIMPLEBUS Or SysType = SIMPLEBUS_TOP Then
                        If DataRowEl("Codice") > 240 Then
                            ColCampo = False
                            DataRowEl.SetColumnError("Codice", "Codice errato")
                        Else
                            DataRowEl.ClearErrors()
                        End If
                    ElseIf SysType = COMELBUS Then
                        If DataRowEl("Codice") > 9999 Then
                            ColCampo = False
                            DataRowEl.SetColumnError("Codice", "Codice errato")
                        Else
                            DataRowEl.ClearErrors()
                        End If
                    Else
                        DataRowEl.ClearErrors()
                    End If
                End If
            Next

            ' Only the SIMPLEBUS types and COMELBUS get a message box; other types return False
            ' with just the marked cells.
            If ColCampo = False Then
                DataGrid1.Refresh()
                If SysType = SIMPLEBUS Or SysType = SIMPLEBUS_TOP Then
                    MsgBox(Text82(Language), MsgBoxStyle.Information, Application.ProductName)
                ElseIf SysType = COMELBUS Then
                    MsgBox(Text100(Language), MsgBoxStyle.Information, Application.ProductName)
                End If
                CheckNameEntries = ColCampo
                Exit Function
            End If
        End If

        'Controllo validità plot
        If NameIndArticolo Then

            ' This check is reached only for SIMPLEBUS_TOP, where a missing Plot or a Plot above
            ' 500 is an error.
            For Each DataRowEl In DataRows
                If IsDBNull(DataRowEl("Plot")) Then
                    ColCampo = False
                    DataRowEl.SetColumnError("Plot", "Plot mancante")
                Else
                    If SysType = SIMPLEBUS_TOP Then
                        If DataRowEl("Plot") > 500 Then
                            ColCampo = False
                            DataRowEl.SetColumnError("Plot", "Codice errato")
                        Else
                            DataRowEl.ClearErrors()
                        End If
                    ElseIf SysType = COMELBUS Then
                        If DataRowEl("Plot") > 99 Then
                            ColCampo = False
                            DataRowEl.SetColumnError("Plot", "Codice errato")
                        Else
                            DataRowEl.ClearErrors()
                        End If
                    Else
                        DataRowEl.ClearErrors()
                    End If
                End If
            Next

            If ColCampo = False Then
                DataGrid1.Refresh()
                If SysType = SIMPLEBUS Or SysType = SIMPLEBUS_TOP Then
                    MsgBox(Text161(Language), MsgBoxStyle.Information, Application.ProductName)
                ElseIf SysType = COMELBUS Then
                    MsgBox(Text101(Language), MsgBoxStyle.Information, Application.ProductName)
                End If
                CheckNameEntries = ColCampo
                Exit Function
            End If
        End If

        'Controllo validità nome utente
        If CodeArticolo Then

            Dim NumCarattMax As Integer

            ' With DoubleLine set, a name may contain the CR LF pair, so two extra characters are
            ' allowed: MaxCaratteri = 20 accepts up to 22.
            NumCarattMax = MaxCaratteri
            If DoubleLine Then
                NumCarattMax += 2
            End If

            ' DupName advances for every row of DataRows, null names included, so the value stored
            ' with each key is that row's position in DataRows.
            DupName = 0

            SortedList1.Clear()

            For Each DataRowEl In DataRows
                If Not IsDBNull(DataRowEl("Utente")) Then

                    TestName = DataRowEl("Utente")

                    Try
                        ' SortedList.Add throws when the key is already present, which is how a
                        ' repeated name is detected. The first repeat ends the whole check.
                        SortedList1.Add(TestName, DupName)
                    Catch exceptionName As Exception
                        MessageBox.Show(CitazErrore & TestName, Application.ProductName)
                        IndexItem = SortedList1.IndexOfKey(TestName)
                        ' The value stored for the first occurrence is its position in DataRows,
                        ' and it becomes the selected grid row.
                        DataGrid1.CurrentRowIndex = SortedList1.GetByIndex(IndexItem)

                        For CitazRicercaDupl = 0 To nRecord - 1
                            ' Deleted rows are skipped before their Utente is read, because
                            ' reading a column of a deleted row throws. OrElse keeps the null test
                            ' from running on them. Every live row carrying the repeated name is
                            ' marked, not only the two rows that collided.
                            If dtName.Rows(CitazRicercaDupl).RowState = DataRowState.Deleted OrElse IsDBNull(dtName.Rows(CitazRicercaDupl)("Utente")) Then Continue For
                            If TestName = dtName.Rows(CitazRicercaDupl)("Utente") Then
                                dtName.Rows(CitazRicercaDupl).SetColumnError("Utente", "Nome duplicato")
                            End If
                        Next

                        DataGrid1.Refresh()
                        CheckNameEntries = False
                        Exit Function
                    End Try

                    ' The name is tested for length over NumCarattMax first, then for any
                    ' lowercase letter (it must equal its upper-case form), then for a CR LF while
                    ' DoubleLine is off. Unlike a repeat, these failures mark the row and the loop
                    ' continues, so every bad name is flagged before the method returns.
                    If TestName.Length > NumCarattMax Then
                        ColCampo = False
                        DataRowEl.SetColumnError("Utente", "Nome troppo lungo")
                    ElseIf TestName <> TestName.ToUpper Then
                        ColCampo = False
                        DataRowEl.SetColumnError("Utente", "Nome errato")
                    ElseIf Not DoubleLine And InStr(TestName, Chr(13) & Chr(10)) <> 0 Then
                        ColCampo = False
                        DataRowEl.SetColumnError("Utente", "Nome errato")
                    Else
                        DataRowEl.ClearErrors()
                    End If
                Else
                    ' A missing name is an error, yet DupName still advances below so later
                    ' positions stay aligned with DataRows.
                    ColCampo = False
                    DataRowEl.SetColumnError("Utente", "Nome mancante")
                End If
                DupName += 1
            Next

            If ColCampo = False Then
                DataGrid1.Refresh()
                CheckNameEntries = ColCampo
                Exit Function
            End If
        End If

        'Controllo validità codice indiretto
        If NameArticolo Then

            Dim CarattValido As Boolean = True
            Dim BkSpace As Integer

            DupName = 0

            SortedList1.Clear()

            For Each DataRowEl In DataRows

                ' CarattValido is reset for each row. If it ends False, a repeated CodiceInd is
                ' tolerated for this row.
                CarattValido = True

                If Not IsDBNull(DataRowEl("CodiceInd")) Then

                    TestName = DataRowEl("CodiceInd")

                    Try
                        ' As with names, a repeated CodiceInd throws here. Whether the repeat is
                        ' reported depends on Articolo and on the Codice and Plot of the rows that
                        ' share it.
                        SortedList1.Add(TestName, DupName)
                    Catch exceptionName As Exception
                        'Verifica che le try sullo stesso articolo non siano dell'errore
                        If Articolo = Art3360 Or Articolo = Art3451 Then
                            ' This scan runs only for Art3360 and Art3451, and it also meets the
                            ' current row. It stops with CarattValido True at the first row with
                            ' this CodiceInd whose Codice differs, or, on SIMPLEBUS_TOP, whose
                            ' Plot differs. On SIMPLEBUS, two rows with CodiceInd "12" and Codice
                            ' 5 end the scan False and the repeat is accepted; if one row has
                            ' Codice 6, the repeat is reported. For any other SysType, a matching
                            ' Codice sets True, so the repeat is always reported.
                            For CitazRicercaDupl = 0 To nRecord - 1
                                If dtName.Rows(CitazRicercaDupl).RowState = DataRowState.Deleted OrElse IsDBNull(dtName.Rows(CitazRicercaDupl)("CodiceInd")) Then Continue For
                                If TestName = dtName.Rows(CitazRicercaDupl)("CodiceInd") Then
                                    If DataRowEl("Codice") = dtName.Rows(CitazRicercaDupl)("Codice") Then
                                        If SysType = SIMPLEBUS Then
                                            CarattValido = False
                                        ElseIf SysType = SIMPLEBUS_TOP Then
                                            If DataRowEl("Plot") = dtName.Rows(CitazRicercaDupl)("Plot") Then
                                                CarattValido = False
                                            Else
                                                CarattValido = True
                                                Exit For
                                            End If
                                        Else
                                            CarattValido = True
                                            Exit For
                                        End If
                                    Else
                                        CarattValido = True
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                        ' A tolerated repeat skips this block and goes on to the format checks;
                        ' the key stays registered only for its first row.
                        If CarattValido Then
                            MessageBox.Show(CitazErrore & TestName, Application.ProductName)
                            IndexItem = SortedList1.IndexOfKey(TestName)
                            DataGrid1.CurrentRowIndex = SortedList1.GetByIndex(IndexItem)
                            For CitazRicercaDupl = 0 To nRecord - 1
                                If dtName.Rows(CitazRicercaDupl).RowState = DataRowState.Deleted OrElse IsDBNull(dtName.Rows(CitazRicercaDupl)("CodiceInd")) Then Continue For
                                If TestName = dtName.Rows(CitazRicercaDupl)("CodiceInd") Then
                                    dtName.Rows(CitazRicercaDupl).SetColumnError("CodiceInd", "Codice Indiretto duplicato")
                                End If
                            Next
                            DataGrid1.Refresh()
                            CheckNameEntries = False
                            Exit Function
                        End If
                    End Try

                    ' In the AlfaNum modes only Art3360 is restricted, to 0-9 and upper-case A-F,
                    ' and other Articolo values accept any character. In the remaining modes every
                    ' character must be a digit.
                    If SysMode = CODICE_INDNomeAlfaNum Or SysMode = CODICE_INDNoNomeAlfaNum Then
                        'Controllo caratteri validi
                        If Articolo = Art3360 Then
                            For BkSpace = 0 To TestName.Length - 1
                                If (Not (TestName(BkSpace) >= "0" And TestName(BkSpace) <= "9")) And (Not (TestName(BkSpace) >= "A" And TestName(BkSpace) <= "F")) Then
                                    ColCampo = False
                                    DataRowEl.SetColumnError("CodiceInd", "Codice errato")
                                    Exit For
                                End If
                            Next
                        End If
                    Else
                        For BkSpace = 0 To TestName.Length - 1
                            If (TestName(BkSpace) < "0") Or (TestName(BkSpace) > "9") Then
                                ColCampo = False
                                DataRowEl.SetColumnError("CodiceInd", "Codice errato")
                                Exit For
                            End If
                        Next
                    End If

                    ' ColCampo is not reset per row. After one row fails, later rows skip this
                    ' length test and the clearing below. In the four CODICE_IND modes the limit
                    ' is 6 characters.
                    If ColCampo Then
                        If SysMode = CODICE_INDNome Or SysMode = CODICE_INDNoNome Or SysMode = CODICE_INDNomeAlfaNum Or SysMode = CODICE_INDNoNomeAlfaNum Then
                            If TestName.Length > 6 Then
                                ColCampo = False
                                DataRowEl.SetColumnError("CodiceInd", "Codice errato")
                            End If
                        ElseIf SysMode = CODICE_INDNomeImmotec Then
                            If TestName.Length > 5 Then
                                ColCampo = False
                                DataRowEl.SetColumnError("CodiceInd", "Codice errato")
                            End If
                        End If
                    End If
                Else
                    ' A missing CodiceInd is an error; DupName still advances below.
                    ColCampo = False
                    DataRowEl.SetColumnError("CodiceInd", "Codice Indiretto mancante")
                End If

                If ColCampo Then
                    DataRowEl.ClearErrors()
                End If

                DupName += 1
            Next

            If ColCampo = False Then
                DataGrid1.Refresh()
                CheckNameEntries = ColCampo
                Exit Function
            End If
        End If

        'Per bridetia, controllo unicità delle chiavi
        If CodeIndArticolo Then

            Dim TestNameImm As String, Campo As String

            DupName = 0

            SortedList1.Clear()

            ' In CODICE_INDNomeImmotec the pair of BridetiaKey and CodiceInd must be unique, so
            ' the same code may appear once under each key.
            If SysMode = CODICE_INDNomeImmotec Then
                For Each DataRowEl In DataRows
                    If Not IsDBNull(DataRowEl("CodiceInd")) And (Not IsDBNull(DataRowEl("BridetiaKey"))) Then

                        ' The key is BridetiaKey followed by CodiceInd left-padded with zeros to 5
                        ' characters. For example, key "1" with code "42" gives "100042", so "42"
                        ' and "00042" count as the same code. Longer codes are not cut.
                        TestNameImm = DataRowEl("CodiceInd")

                        'Formattazione per controllo unicita'
                        While TestNameImm.Length < 5
                            TestNameImm = "0" & TestNameImm
                        End While
                        TestNameImm = DataRowEl("BridetiaKey") & TestNameImm

                        Try
                            SortedList1.Add(TestNameImm, DupName)
                        Catch exceptionName As Exception
                            'Msg di segnalazione di inserimento utente duplicato
                            MessageBox.Show(CitazErrore & TestNameImm, Application.ProductName)
                            'Posizionamento sulla riga relativa al duplicato
                            IndexItem = SortedList1.IndexOfKey(TestNameImm)
                            DataGrid1.CurrentRowIndex = SortedList1.GetByIndex(IndexItem)
                            'Marcatura di tutte le occorrenze duplicate
                            For CitazRicercaDupl = 0 To nRecord - 1
                                If dtName.Rows(CitazRicercaDupl).RowState = DataRowState.Deleted OrElse IsDBNull(dtName.Rows(CitazRicercaDupl)("CodiceInd")) Then Continue For
                                ' The marking loop rebuilds each live row's key the same way, so
                                ' rows that differ only by leading zeros are marked together.
                                Campo = dtName.Rows(CitazRicercaDupl)("CodiceInd")
                                While Campo.Length < 5
                                    Campo = "0" & Campo
                                End While
                                Campo = dtName.Rows(CitazRicercaDupl)("BridetiaKey") & Campo
                                If TestNameImm = Campo Then
                                    dtName.Rows(CitazRicercaDupl).SetColumnError("CodiceInd", "Codice duplicato")
                                    dtName.Rows(CitazRicercaDupl).SetColumnError("BridetiaKey", "Chiave duplicata")
                                End If
                            Next
                            DataGrid1.Refresh()
                            CheckNameEntries = False
                            Exit Function
                        End Try

                        ' The key must be exactly "1" or "2". This is tested only after the row
                        ' has passed the uniqueness check.
                        If DataRowEl("BridetiaKey") <> "2" And DataRowEl("BridetiaKey") <> "1" Then
                            ColCampo = False
                            DataRowEl.SetColumnError("BridetiaKey", "Chiave Bridetia errata")
                        Else
                            DataRowEl.ClearErrors()
                        End If
                    Else
                        ' Each missing field is marked separately, and the row is never added to
                        ' the key list.
                        ColCampo = False
                        If IsDBNull(DataRowEl("CodiceInd")) Then
                            DataRowEl.SetColumnError("CodiceInd", "Codice mancante")
                        End If
                        If IsDBNull(DataRowEl("BridetiaKey")) Then
                            DataRowEl.SetColumnError("BridetiaKey", "Chiave mancante")
                        End If
                    End If
                    DupName += 1
                Next
            ElseIf SysMode = CODICE_StandardImmotec Then
                ' In CODICE_StandardImmotec CodeArticolo is False, so Utente is checked here only
                ' for presence and for uniqueness per key, not for length or case.
                For Each DataRowEl In DataRows

                    If Not IsDBNull(DataRowEl("Utente")) And (Not IsDBNull(DataRowEl("BridetiaKey"))) Then

                        TestNameImm = DataRowEl("Utente")

                        ' With MaxCaratteri = 6, "ANNA" and key 1 give "ANNA   1", so the same
                        ' name under key 1 and key 2 is allowed. "ANNA" and "ANNA " collide,
                        ' because padding makes them equal. Names longer than MaxCaratteri are not
                        ' cut.
                        TestNameImm = TestNameImm.PadRight(MaxCaratteri) & " " & DataRowEl("BridetiaKey")

                        Try
                            SortedList1.Add(TestNameImm, DupName)
                        Catch exceptionName As Exception
                            'Msg di segnalazione di inserimento utente duplicato
                            MessageBox.Show(CitazErrore & TestNameImm, Application.ProductName)
                            'Posizionamento sulla riga relativa al duplicato
                            IndexItem = SortedList1.IndexOfKey(TestNameImm)
                            DataGrid1.CurrentRowIndex = SortedList1.GetByIndex(IndexItem)
                            'Marcatura di tutte le occorrenze duplicate
                            For CitazRicercaDupl = 0 To nRecord - 1
                                If dtName.Rows(CitazRicercaDupl).RowState = DataRowState.Deleted OrElse IsDBNull(dtName.Rows(CitazRicercaDupl)("Utente")) Then Continue For
                                Campo = dtName.Rows(CitazRicercaDupl)("Utente")
                                ' Each live row's key is rebuilt with the same padding, so all
                                ' rows equal to the repeated key get both cells marked.
                                Campo = Campo.PadRight(MaxCaratteri) & " " & dtName.Rows(CitazRicercaDupl)("BridetiaKey")
                                If TestNameImm = Campo Then
                                    dtName.Rows(CitazRicercaDupl).SetColumnError("Utente", "Nome duplicato")
                                    dtName.Rows(CitazRicercaDupl).SetColumnError("BridetiaKey", "Chiave duplicata")
                                End If
                            Next
                            DataGrid1.Refresh()
                            CheckNameEntries = False
                            Exit Function
                        End Try

                        If DataRowEl("BridetiaKey") <> "2" And DataRowEl("BridetiaKey") <> "1" Then
                            ColCampo = False
                            DataRowEl.SetColumnError("BridetiaKey", "Chiave Bridetia errata")
                        Else
                            DataRowEl.ClearErrors()
                        End If
                    Else
                        ColCampo = False
                        If IsDBNull(DataRowEl("Utente")) Then
                            DataRowEl.SetColumnError("Utente", "Nome mancante")
                        End If
                        If IsDBNull(DataRowEl("BridetiaKey")) Then
                            DataRowEl.SetColumnError("BridetiaKey", "Chiave mancante")
                        End If
                    End If
                    DupName += 1
                Next
            End If

            If ColCampo = False Then
                DataGrid1.Refresh()
                CheckNameEntries = ColCampo
                Exit Function
            End If
        End If

        ' Reaching this point means every enabled check passed. With at least one record, any
        ' errors left on the checked rows are cleared.
        If ColCampo = True And nRecord > 0 Then
            For Each DataRowEl In DataRows
                DataRowEl.ClearErrors()
            Next
        ElseIf ColCampo = False Then
            MsgBox(Text126(Language), MsgBoxStyle.Information, Application.ProductName)
        End If

        CheckNameEntries = ColCampo

        DataGrid1.Refresh()
    End Function

    ''' <summary>
    ''' Keeps every welcome-message line at 10 characters or fewer. When any line is longer after a
    ''' change, such as a paste, TextBox.Undo reverts the last edit. TbWelcMsg_KeyPress stops most
    ''' typed overruns before they get here.
    ''' </summary>
    Private Sub TbWelcMsg_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbWelcMsg.TextChanged
        Dim CharCnt As Integer
        Dim MaxChar As Integer

        MaxChar = 10

        If TbWelcMsg.Lines.Length > 0 Then
            For CharCnt = 0 To TbWelcMsg.Lines.Length - 1

                If TbWelcMsg.Lines(CharCnt).Length > MaxChar Then
                    TbWelcMsg.Undo()
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' Shapes the welcome message as at most 4 lines of 10 characters. Enter is refused once 4
    ''' lines exist. For other keys, the loop finds the line that holds the caret and, if that line
    ''' is full, either starts a new line or refuses the character.
    ''' </summary>
    Private Sub TbWelcMsg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TbWelcMsg.KeyPress
        Dim CharCntOld As Integer
        Dim CharInd As Integer
        Dim LenRec As Integer
        Dim MaxChar As Integer

        MaxChar = 10

        If e.KeyChar = Chr(10) Or e.KeyChar = Chr(13) Then
            'Return. Non ci sono righe vuote e bisogna essere in fondo all'ultima riga.
            If TbWelcMsg.Lines.Length = 4 Then
                MsgBox(Text125(Language), MsgBoxStyle.Exclamation, Application.ProductName)
                e.Handled = True
                Exit Sub
            End If
        Else
            If TbWelcMsg.Lines.Length > 0 Then

                For CharCntOld = 0 To TbWelcMsg.Lines.Length() - 1
                    LenRec = TbWelcMsg.Lines(CharCntOld).Length
                    CharInd = CharInd + LenRec
                    If CharInd >= TbWelcMsg.SelectionStart Then
                        ' Backspace (8) and DEL (127) always pass, so a full line can still be
                        ' shortened.
                        If (e.KeyChar = Chr(127)) Or (e.KeyChar = Chr(8)) Then
                            Exit For
                        End If
                        If LenRec = MaxChar Then
                            ' Typing at the very end of a full last line, with fewer than 4 lines,
                            ' appends CR LF and lets the character through onto the new line. For
                            ' example, "ABCDEFGHIJ" with the caret at 10 wraps. A full line
                            ' anywhere else is refused with the Text125 warning.
                            If CharCntOld = TbWelcMsg.Lines.Length - 1 And TbWelcMsg.Lines.Length < 4 And CharInd = TbWelcMsg.SelectionStart Then
                                TbWelcMsg.AppendText(Chr(13) & Chr(10))
                                Exit Sub
                            Else
                                MsgBox(Text125(Language), MsgBoxStyle.Exclamation, Application.ProductName)
                                e.Handled = True
                                Exit Sub
                            End If
                        End If
                        Exit For
                    End If
                    'Questa somma serve per andare sul primo carattere della nuova riga
                    CharInd += 2
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Undoes an edit that leaves the first line longer than MaxLenFirstRow_InsCodeMsg or the
    ''' second line longer than MaxLenSecondRow_InsCodeMsg. Lines after the second are not measured.
    ''' </summary>
    Private Sub TbInsCodeMsg_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbInsCodeMsg.TextChanged
        Dim LenRec As Integer
        Dim CharCnt As Integer

        If TbInsCodeMsg.Lines.Length > 0 Then
            For CharCnt = 0 To TbInsCodeMsg.Lines.Length - 1
                LenRec = TbInsCodeMsg.Lines(CharCnt).Length
                If (LenRec > MaxLenFirstRow_InsCodeMsg And CharCnt = 0) Or (LenRec > MaxLenSecondRow_InsCodeMsg And CharCnt = 1) Then
                    TbInsCodeMsg.Undo()
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Uses the same caret walk as TbWelcMsg_KeyPress, for a two-line message with a separate limit
    ''' per line. Enter is refused once two lines exist.
    ''' </summary>
    Private Sub TbInsCodeMsg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TbInsCodeMsg.KeyPress
        Dim CharCntOld As Integer
        Dim CharInd As Integer
        Dim LenRec As Integer

        If e.KeyChar = Chr(10) Or e.KeyChar = Chr(13) Then
            'Return. Non ci sono righe vuote e bisogna essere in fondo all'ultima riga.
            If TbInsCodeMsg.Lines.Length = 2 Then
                MsgBox(Text125(Language), MsgBoxStyle.Exclamation, Application.ProductName)
                e.Handled = True
                Exit Sub
            End If
        Else
            If TbInsCodeMsg.Lines.Length > 0 Then

                For CharCntOld = 0 To TbInsCodeMsg.Lines.Length() - 1
                    LenRec = TbInsCodeMsg.Lines(CharCntOld).Length
                    CharInd = CharInd + LenRec
                    If CharInd >= TbInsCodeMsg.SelectionStart Then
                        If (e.KeyChar = Chr(127)) Or (e.KeyChar = Chr(8)) Then
                            Exit For
                        End If
                        If (LenRec = MaxLenFirstRow_InsCodeMsg And CharCntOld = 0) Then
                            ' A full first line wraps only while it is the only line and the caret
                            ' sits at its end; otherwise the character is refused.
                            If TbInsCodeMsg.Lines.Length < 2 And CharInd = TbInsCodeMsg.SelectionStart Then
                                TbInsCodeMsg.AppendText(Chr(13) & Chr(10))
                                Exit Sub
                            Else
                                MsgBox(Text125(Language), MsgBoxStyle.Exclamation, Application.ProductName)
                                e.Handled = True
                                Exit Sub
                            End If
                        End If
                        ' A full second line never wraps, so typing cannot make the message grow
                        ' past two lines.
                        If (LenRec = MaxLenSecondRow_InsCodeMsg And CharCntOld = 1) Then
                            MsgBox(Text125(Language), MsgBoxStyle.Exclamation, Application.ProductName)
                            e.Handled = True
                            Exit Sub
                        End If
                        Exit For
                    End If
                    'Si somma 2 per far tenere conto di Chr(13) & Chr(10); 
                    'Questa somma serve per andare sul primo carattere della nuova riga
                    CharInd += 2
                Next
            End If
        End If
    End Sub

End Class
