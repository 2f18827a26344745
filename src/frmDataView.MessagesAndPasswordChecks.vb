Imports System.IO
Imports System.Data.OleDb

Partial Public Class frmDataView
    Inherits System.Windows.Forms.Form

    Private Enum ItemType
        Directory = 1
        File = 2
        Driver = 3
    End Enum

    ''' <summary>
    ''' Keeps the scroll-names message to two lines within the per-line limits; TextChanged catches
    ''' edits that bypass this handler.
    ''' </summary>
    Private Sub TbScrollNamesMsg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TbScrollNamesMsg.KeyPress
        Dim iLenRow, Ir, TotLen As Integer
        TotLen = 0
        Ir = 0
        iLenRow = 0
        ' Enter is refused once two lines exist, so the message never gets a third line from the
        ' keyboard.
        If e.KeyChar = Chr(10) Or e.KeyChar = Chr(13) Then 'controllo del tasto Invio
            If TbScrollNamesMsg.Lines.Length = 2 Then
                MsgBox(Text125(Language), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Application.ProductName)
                e.Handled = True
                Exit Sub
            End If
        Else
            If TbScrollNamesMsg.Lines.Length > 0 Then
                For Ir = 0 To TbScrollNamesMsg.Lines.Length - 1
                    iLenRow = TbScrollNamesMsg.Lines(Ir).Length
                    TotLen = TotLen + iLenRow
                    If TotLen >= TbScrollNamesMsg.SelectionStart Then
                        ' Delete and Backspace always pass, so a full line can still be shortened.
                        If e.KeyChar = Chr(127) OrElse e.KeyChar = Chr(Keys.Back) Then 'elimina o cancella
                            Exit For
                        End If
                        ' With a full first line and the caret at its end, a line break is
                        ' appended instead of refusing the key. The key is not marked handled, so
                        ' the character is still typed.
                        If iLenRow = MaxLenFirstRow_ScrollNamesMsg And Ir = 0 Then
                            If TbScrollNamesMsg.Lines.Length < 2 And TotLen = TbScrollNamesMsg.SelectionStart Then
                                TbScrollNamesMsg.AppendText(vbCrLf)
                                Exit Sub
                            Else
                                MsgBox(Text125(Language), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Application.ProductName)
                                e.Handled = True
                                Exit Sub
                            End If
                        ElseIf iLenRow = MaxLenSecondRow_ScrollNamesMsg And Ir = 1 Then
                            MsgBox(Text125(Language), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Application.ProductName)
                            e.Handled = True
                            Exit Sub
                        Else
                            ' The caret's line still has room, so the key is allowed.
                            Exit For 'aggiunta una riga vuota e si passa alla seconda riga
                        End If
                    Else ' somma per posizionarsi alla fine della proxima linea
                        TotLen = TotLen + 2
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub TbScrollNamesMsg_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbScrollNamesMsg.TextChanged
        Dim iLenRow, Ir As Integer
        Ir = 0
        iLenRow = 0
        If TbScrollNamesMsg.Lines.Length > 0 Then
            For Ir = 0 To TbScrollNamesMsg.Lines.Length - 1
                iLenRow = TbScrollNamesMsg.Lines(Ir).Length
                If (iLenRow > MaxLenFirstRow_ScrollNamesMsg And Ir = 0) Or (iLenRow > MaxLenSecondRow_ScrollNamesMsg And Ir = 1) Then TbScrollNamesMsg.Undo()
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same rules as the scroll-names message, using the FindNames limits.
    ''' </summary>
    Private Sub TbFindNamesMsg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TbFindNamesMsg.KeyPress
        Dim iLenRow, Ir, TotLen As Integer
        TotLen = 0
        Ir = 0
        iLenRow = 0
        If e.KeyChar = Chr(10) Or e.KeyChar = Chr(13) Then 'controllo del tasto Invio
            If TbFindNamesMsg.Lines.Length = 2 Then
                MsgBox(Text125(Language), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Application.ProductName)
                e.Handled = True
                Exit Sub
            End If
        Else
            If TbFindNamesMsg.Lines.Length > 0 Then
                For Ir = 0 To TbFindNamesMsg.Lines.Length - 1
                    iLenRow = TbFindNamesMsg.Lines(Ir).Length
                    TotLen = TotLen + iLenRow
                    If TotLen >= TbFindNamesMsg.SelectionStart Then
                        If e.KeyChar = Chr(127) OrElse e.KeyChar = Chr(Keys.Back) Then 'elimina o cancella
                            Exit For
                        End If
                        If iLenRow = MaxLenFirstRow_FindNamesMsg And Ir = 0 Then
                            If TbFindNamesMsg.Lines.Length < 2 And TotLen = TbFindNamesMsg.SelectionStart Then
                                TbFindNamesMsg.AppendText(vbCrLf)
                                Exit Sub
                            Else
                                MsgBox(Text125(Language), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Application.ProductName)
                                e.Handled = True
                                Exit Sub
                            End If
                        ElseIf iLenRow = MaxLenSecondRow_FindNamesMsg And Ir = 1 Then
                            MsgBox(Text125(Language), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Application.ProductName)
                            e.Handled = True
                            Exit Sub
                        Else
                            Exit For 'aggiunta una riga vuota e si passa alla seconda riga
                        End If
                    Else ' somma per posizionarsi alla fine della proxima linea
                        TotLen = TotLen + 2
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same check as the scroll-names TextChanged, using the FindNames limits.
    ''' </summary>
    Private Sub TbFindNamesMsg_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbFindNamesMsg.TextChanged
        Dim iLenRow, Ir As Integer
        Ir = 0
        iLenRow = 0
        If TbFindNamesMsg.Lines.Length > 0 Then
            For Ir = 0 To TbFindNamesMsg.Lines.Length - 1
                iLenRow = TbFindNamesMsg.Lines(Ir).Length
                If (iLenRow > MaxLenFirstRow_FindNamesMsg And Ir = 0) Or (iLenRow > MaxLenSecondRow_FindNamesMsg And Ir = 1) Then TbFindNamesMsg.Undo()
            Next
        End If
    End Sub
    ''' <summary>
    ''' Returns False at the first duplicate code without checking the remaining rows. Otherwise
    ''' every row is checked and errors are set per row.
    ''' </summary>
    Public Function CheckPwdEntries() As Boolean
        Dim Ir, k As Integer
        Dim dr As DataRow
        Dim drArr() As DataRow
        k = 0
        Ir = 0
        Dim ListOfKey As New SortedList
        Dim mess1 As String = Text124(Language)
        Dim strZeri1 As String
        Dim CheckOk As Boolean = True
        ' Skips rows whose code equals Text47, with quotes doubled for the filter expression.
        drArr = dtPwd.Select("Codice<>'" & Text47(Language).Replace("'", "''") & "'", "", DataViewRowState.CurrentRows)

        Ir = 0
        ListOfKey.Clear()
        For Each dr In drArr
            If Not IsDBNull(dr.Item("Codice")) Then
                strZeri1 = dr.Item("Codice")
                'copiare le chiavi per poi localizzare il codice dup.
                Try
                    ' SortedList.Add throws on a key that is already present, which is how a
                    ' duplicate is found. Ir is the row's index in drArr.
                    ListOfKey.Add(strZeri1, Ir)
                Catch ex As Exception
                    MessageBox.Show(mess1 & strZeri1, Application.ProductName)
                    k = ListOfKey.IndexOfKey(strZeri1)
                    ' Moves the grid to the index stored for the first occurrence of the code.
                    DataGridPwd.CurrentRowIndex = CInt(ListOfKey.GetByIndex(k))
                    For o As Integer = 0 To dtPwd.Count - 1
                        If dtPwd.Rows(o).RowState = DataRowState.Deleted OrElse IsDBNull(dtPwd.Rows(o).Item("Codice")) Then Continue For
                        If strZeri1 = dtPwd.Rows(o).Item("Codice") Then
                            dtPwd.Rows(o).SetColumnError("Codice", "Password Duplicata")
                        End If
                    Next
                    DataGridPwd.Refresh()
                    Return False
                End Try

                ' Only digits and uppercase A-F are accepted, so lowercase hex fails.
                If Articolo = Art3360 Then    'scheda temporizzata HEX
                    For jj As Integer = 0 To strZeri1.Length - 1
                        If Not ((strZeri1.Chars(jj) >= "0" And strZeri1.Chars(jj) <= "9") Or _
                                 (strZeri1.Chars(jj) >= "A" And strZeri1.Chars(jj) <= "F")) Then
                            CheckOk = False
                            dr.SetColumnError("Codice", "Password errata")
                            Exit For
                        End If
                    Next
                End If
                If Articolo = Art3451 Then    'scheda temporizzata DEC
                    For jj As Integer = 0 To strZeri1.Length - 1
                        If Not ((strZeri1.Chars(jj) >= "0" And strZeri1.Chars(jj) <= "9")) Then
                            CheckOk = False
                            dr.SetColumnError("Codice", "Password errata")
                            Exit For
                        End If
                    Next
                End If
                ' Length must be 1 to MaxChPwd. Once an earlier row has failed, a valid row keeps
                ' any errors it already had.
                If strZeri1.Length > MaxChPwd Or strZeri1.Length = 0 Then
                    CheckOk = False
                    dr.SetColumnError("Codice", "Password errata")
                Else
                    If CheckOk Then dr.ClearErrors()
                End If
            Else
                CheckOk = False
                dr.SetColumnError("Codice", "Codice mancante")
            End If
            ' Counts null-code rows too, so Ir stays equal to the drArr index.
            Ir += 1
        Next
        ' When all rows pass but the table is empty, the grid is only refreshed and True is
        ' returned.
        If CheckOk And dtPwd.Count > 0 Then
            For Each dr In drArr
                dr.ClearErrors()
            Next
        Else
            DataGridPwd.Refresh()
            If Not CheckOk Then MsgBox(Text127(Language), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Application.ProductName)
        End If
        Return CheckOk
    End Function

    Private Sub DataGridPwd_CurrentCellChanged(sender As System.Object, e As System.EventArgs) Handles DataGridPwd.CurrentCellChanged
        ' Str pads positive numbers with a leading space. Because / is floating division,
        ' MaxPassword = 0 gives Infinity or NaN instead of an exception.
        StatusBar1.Panels(1).Text = Text119(Language) & ": " & dtPwd.Count & " / " & Str(MaxPassword) & " (" & FormatPercent(dtPwd.Count / MaxPassword) & ")"
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires on unchecking, and this handler does not test Checked. Total
    ''' length is the sum of both lines, here 16 + 16 = 32.
    ''' </summary>
    Private Sub RbCh8InsCodeMess_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RbCh8InsCodeMess.CheckedChanged
        MaxLenFirstRow_InsCodeMsg = 16
        MaxLenSecondRow_InsCodeMsg = 16
        MaxLen_InsCodeMsg = 32
        LblInsertCodeMess.Text = Text157(Language)
    End Sub

    Private Sub RbCh14InsCodeMess_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RbCh14InsCodeMess.CheckedChanged
        ' Unchecking raises this too; it then leaves the limits and the text to the other radio.
        If Not RbCh14InsCodeMess.Checked Then Exit Sub
        MaxLenFirstRow_InsCodeMsg = 10
        MaxLenSecondRow_InsCodeMsg = 10
        MaxLen_InsCodeMsg = 20
        ' Clears the text because text written under the larger limits may not fit in 10
        ' characters per line.
        TbInsCodeMsg.Text = ""
        LblInsertCodeMess.Text = Text158(Language)
    End Sub

    Private Sub RbCh8ScrollNamesMess_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RbCh8ScrollNamesMess.CheckedChanged
        MaxLenFirstRow_ScrollNamesMsg = 12
        MaxLenSecondRow_ScrollNamesMsg = 12
        MaxLen_ScrollNamesMsg = 24
        LblScrollNamesMess.Text = Text164(Language)
    End Sub

    Private Sub RbCh14ScrollNamesMess_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RbCh14ScrollNamesMess.CheckedChanged
        ' Unchecking raises this too; it then leaves the limits and the text to the other radio.
        If Not RbCh14ScrollNamesMess.Checked Then Exit Sub
        MaxLenFirstRow_ScrollNamesMsg = 7
        MaxLenSecondRow_ScrollNamesMsg = 7
        MaxLen_ScrollNamesMsg = 14
        ' Clears the text because text written for 12 characters per line may not fit in 7.
        TbScrollNamesMsg.Text = ""
        LblScrollNamesMess.Text = Text165(Language)
    End Sub

    Private Sub RbCh8FindNamesMess_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RbCh8FindNamesMess.CheckedChanged
        MaxLenFirstRow_FindNamesMsg = 12
        MaxLenSecondRow_FindNamesMsg = 12
        MaxLen_FindNamesMsg = 24
        LblFindNamesMess.Text = Text164(Language)
    End Sub

    Private Sub RbCh14FindNamesMess_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RbCh14FindNamesMess.CheckedChanged
        ' Unchecking raises this too; it then leaves the limits and the text to the other radio.
        If Not RbCh14FindNamesMess.Checked Then Exit Sub
        MaxLenFirstRow_FindNamesMsg = 7
        MaxLenSecondRow_FindNamesMsg = 7
        MaxLen_FindNamesMsg = 14
        ' Clears the text for the same reason as the scroll-names message.
        TbFindNamesMsg.Text = ""
        LblFindNamesMess.Text = Text165(Language)
    End Sub

    ''' <summary>
    ''' Mono's DataGrid, entered on an empty list, edits its new-row line without adding that row
    ''' to the list, and the first row typed is lost; moving to the cell through CurrentCell adds
    ''' it, as every later new row is added.
    ''' </summary>
    Private Sub DataGrid_Enter(sender As System.Object, e As System.EventArgs) Handles DataGrid1.Enter, DataGridPwd.Enter
        Dim grid As DataGrid = DirectCast(sender, DataGrid)
        If grid.BindingContext(grid.DataSource).Count = 0 Then grid.CurrentCell = New DataGridCell(0, 0)
    End Sub

    ''' <summary>
    ''' Mono's DataGrid, moving to a cell, commits that cell from its column's editor, which may
    ''' still hold the text last typed in another row. A hidden editor is marked as not editing, so
    ''' nothing is committed from it until the user types in it again. When the list is rebuilt (the
    ''' shuffle and the sorts), Mono's grid also opens an editor on each row it passes through and
    ''' leaves the last one on screen with that row's text, so every edit is ended here: a move
    ''' that the user makes opens the new cell's editor after this event.
    ''' </summary>
    Private Sub DataGrid_CurrentCellChanged(sender As System.Object, e As System.EventArgs) Handles DataGrid1.CurrentCellChanged, DataGridPwd.CurrentCellChanged
        Dim grid As DataGrid = DirectCast(sender, DataGrid)
        For Each style As DataGridTableStyle In grid.TableStyles
            For Each column As DataGridColumnStyle In style.GridColumnStyles
                grid.EndEdit(column, grid.CurrentCell.RowNumber, True)
            Next
        Next
        For Each c As Control In grid.Controls
            If TypeOf c Is DataGridTextBox AndAlso Not c.Visible Then DirectCast(c, DataGridTextBox).IsInEditOrNavigateMode = True
        Next
    End Sub

    ''' <summary>
    ''' Mono hands the character of the Tab that moved the grid to another cell to the editor that
    ''' the key left, now hidden, which then counts as typed in and is committed into the row that its
    ''' column reaches next. A character for a hidden editor is dropped and the editor left unedited.
    ''' </summary>
    Private Sub DataGridTextBox_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs)
        Dim box As DataGridTextBox = DirectCast(sender, DataGridTextBox)
        If Not box.Visible Then
            e.Handled = True
            box.IsInEditOrNavigateMode = True
        End If
    End Sub

    Private Sub DataGrid1_Leave(sender As System.Object, e As System.EventArgs) Handles DataGrid1.Leave
        ' Recounts the names on leaving the grid so the status bar reflects rows added or deleted
        ' there.
        nRecord = dsName.Name.Rows.Count
        StatusBar1.Panels(1).Text = Text29(Language) & nRecord & " / " & Str(MaxNOMI) & " (" & FormatPercent(nRecord / MaxNOMI) & ")"
    End Sub
End Class
