' Partial form code that imports name and password lists from delimited text files, keeps the name
' table re-sorted or shuffled, and tracks which tab is active. Each import runs the frmExcel
' dialog, reads the file through csvHelper, copies the mapped columns into the shared tables in
' PublicVar, saves them as XML and refreshes the grid and status bar. The UplInCourse and
' LoadingFile flags stay raised for the whole import. Sorting and shuffling rebuild dtName in
' place. The tab handlers set exactly one of the GestNames, GestPasswords and GestAdvanced flags.
Imports System
Imports System.IO
Imports System.Data
Imports Art1249Services
Imports System.Management

Partial Public Class frmDataView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports a name list only when the dialog returns OK, replacing the current Name table. Its
    ''' own name is then used as a fresh XML file path.
    ''' </summary>
    Private Sub BtnImportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImportExcel.Click

        Dim Row As DataRow
        Dim nIndex As Integer
        Dim ReadOK As Boolean = True
        Dim dlg As New frmExcel(m_SeparatoreElenco)

        dlg.ShowDialog(Me)

        If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
            ' The record count and column settings are reset before the table is emptied, so the
            ' grid holds no stale layout while rows are added.
            PublicVar.nRecord = 0
            ResetColumnProperty()
            ClearTable()
            ClearTable()
            PublicVar.UplInCourse = True
            PublicVar.LoadingFile = True
            Cursor.Current = Cursors.WaitCursor
            Try
                Dim oCSV As New csvHelper
                m_SeparatoreElenco = dlg.SeparatoreElenco
                ' The separator chosen in the dialog is kept in m_SeparatoreElenco, so the next
                ' import opens with the same choice.
                Dim Tab As DataTable = oCSV.GetDataTableFromCSVFile(dlg.TxtBoxFileName.Text, dlg.CBScartaPrimaRiga.Checked, m_SeparatoreElenco)
                Dim nI As Integer
                For nI = 0 To Tab.Rows.Count - 1
                    Row = PublicVar.dtName.NewNameRow
                    ' In each column combo, index 0 means no column is mapped, so the CSV column
                    ' is SelectedIndex - 1; for example, SelectedIndex 3 reads CSV column 2.
                    If dlg.CbColCampoNome.SelectedIndex > 0 Then
                        Try
                            Row("Utente") = Tab.Rows(nI).Item(dlg.CbColCampoNome.SelectedIndex - 1)
                        Catch
                            ' A failed field shows a message but does not skip the row, so the row
                            ' is still added with that field left unset.
                            MsgBox(PublicVar.Text142(PublicVar.Language), MsgBoxStyle.Critical, Application.ProductName)
                        End Try
                    End If
                    If dlg.CbColCodPlot.SelectedIndex > 0 Then
                        Try
                            Row("Plot") = Tab.Rows(nI).Item(dlg.CbColCodPlot.SelectedIndex - 1)
                        Catch
                            MsgBox(PublicVar.Text144(PublicVar.Language), MsgBoxStyle.Critical, Application.ProductName)
                        End Try
                    End If
                    If dlg.CbColCodDiretto.SelectedIndex > 0 Then
                        Try
                            Row("Codice") = Tab.Rows(nI).Item(dlg.CbColCodDiretto.SelectedIndex - 1)
                        Catch
                            MsgBox(PublicVar.Text143(PublicVar.Language), MsgBoxStyle.Critical, Application.ProductName)
                        End Try
                    End If
                    If dlg.CbColCodIndiretto.SelectedIndex > 0 Then
                        Try
                            Row("CodiceInd") = Tab.Rows(nI).Item(dlg.CbColCodIndiretto.SelectedIndex - 1)
                        Catch
                            MsgBox(PublicVar.Text145(PublicVar.Language), MsgBoxStyle.Critical, Application.ProductName)
                        End Try
                    End If
                    If dlg.CbColKeyBridetia.SelectedIndex > 0 Then
                        Try
                            Row("BridetiaKey") = Tab.Rows(nI).Item(dlg.CbColKeyBridetia.SelectedIndex - 1)
                        Catch
                            MsgBox(PublicVar.Text146(PublicVar.Language), MsgBoxStyle.Critical, Application.ProductName)
                        End Try
                    End If
                    PublicVar.dsName.Tables("Name").Rows.Add(Row)
                Next
            Catch ex As Exception
                MessageBox.Show(ex.Message, Application.ProductName)
                ReadOK = False
            End Try
            ' AcceptChanges marks the imported rows as unchanged, so they count as the saved
            ' baseline rather than as edits.
            PublicVar.dsName.AcceptChanges()
            PublicVar.UplInCourse = False
            PublicVar.LoadingFile = False
            ' Relies on the chosen file name containing ".csv" in any case; the first occurrence
            ' is removed and ".xml" is appended, so "D:\Lists\Names.CSV" becomes
            ' "D:\Lists\Names.xml".
            nIndex = dlg.TxtBoxFileName.Text.ToLower.IndexOf(".csv")
            PublicVar.XMLPath = dlg.TxtBoxFileName.Text.Remove(nIndex, 4)
            PublicVar.XMLPath = PublicVar.XMLPath & ".xml"
            PublicVar.FileName = Path.GetFileName(PublicVar.XMLPath)
            DataGrid1.CaptionText = PublicVar.FileName
            ' The XML is written next to the CSV and replaces any file of the same name, unless
            ' the CSV could not be read.
            If ReadOK Then PublicVar.dsName.WriteXml(PublicVar.XMLPath)
            DataGrid1.DataSource = PublicVar.dtName
            PublicVar.nRecord = PublicVar.dsName.Name.Rows.Count
            If PublicVar.nRecord = -1 Then
                PublicVar.nRecord = 0
            Else
                ' Going over MaxNOMI only brings up a warning; every row is kept.
                If PublicVar.nRecord > PublicVar.MaxNOMI Then
                    MsgBox(PublicVar.Text31(PublicVar.Language), MsgBoxStyle.Exclamation, Application.ProductName)
                End If
            End If
            ' Str pads positive numbers with a leading space, and FormatPercent shows the fill
            ' ratio; for example, 150 of 500 gives "30.00%".
            StatusBar1.Panels(1).Text = PublicVar.Text29(PublicVar.Language) & PublicVar.nRecord & " / " & _
                       Str(PublicVar.MaxNOMI) & " (" & FormatPercent(PublicVar.nRecord / PublicVar.MaxNOMI) & ")"
            StatusBar1.Panels(0).Text = DataGrid1.CaptionText
            ' Just imported and written to disk, so the data set starts unmodified.
            PublicVar.dsChanged = False
            Cursor.Current = Cursors.Default
            SetColumnProperty(False)
        End If
    End Sub

    ''' <summary>
    ''' Password counterpart of the name import, using the same dialog, but only the direct-code
    ''' column mapping is read and every other mapping is ignored.
    ''' </summary>
    Private Sub BtnImportExcelPwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImportExcelPwd.Click

        Dim Row As DataRow
        Dim ReadOK As Boolean = True
        Dim dlg As New frmExcel(m_SeparatoreElenco)

        dlg.ShowDialog(Me)

        If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
            ResetColumnPwdProperty()
            PublicVar.dsPwd.Clear()
            PublicVar.dsPwd.Clear()
            PublicVar.UplInCourse = True
            PublicVar.LoadingFile = True
            Cursor.Current = Cursors.WaitCursor
            Try
                Dim oCSV As New csvHelper
                m_SeparatoreElenco = dlg.SeparatoreElenco
                Dim Tab As DataTable = oCSV.GetDataTableFromCSVFile(dlg.TxtBoxFileName.Text, dlg.CBScartaPrimaRiga.Checked, m_SeparatoreElenco)
                Dim nI As Integer
                For nI = 0 To Tab.Rows.Count - 1
                    ' Each CSV row gives one Password row, even when no code column is mapped, in
                    ' which case the row has no code.
                    Row = PublicVar.dtPwd.NewPasswordRow
                    If dlg.CbColCodDiretto.SelectedIndex > 0 Then
                        Try
                            Row("Codice") = Tab.Rows(nI).Item(dlg.CbColCodDiretto.SelectedIndex - 1)
                        Catch
                            MsgBox(PublicVar.Text143(PublicVar.Language), MsgBoxStyle.Critical, Application.ProductName)
                        End Try
                    End If
                    PublicVar.dsPwd.Password.Rows.Add(Row)
                Next
            Catch ex As Exception
                MessageBox.Show(ex.Message, Application.ProductName)
                ReadOK = False
            End Try
            PublicVar.dsPwd.AcceptChanges()
            PublicVar.UplInCourse = False
            PublicVar.LoadingFile = False
            ' The file name is fixed and relative, so the XML goes to the process's current
            ' directory whatever CSV was picked.
            PublicVar.XMLPwdPath = "provaPwd.xml"
            PublicVar.FileNamePwd = Path.GetFileName(PublicVar.XMLPwdPath)
            DataGridPwd.CaptionText = PublicVar.FileNamePwd
            If ReadOK Then PublicVar.dsPwd.WriteXml(PublicVar.XMLPwdPath)
            DataGridPwd.DataSource = PublicVar.dtPwd
            ' As with names, going over MaxPassword only warns; nothing is removed.
            If PublicVar.dtPwd.Count > PublicVar.MaxPassword Then
                MsgBox(PublicVar.Text129(PublicVar.Language), MsgBoxStyle.Exclamation, Application.ProductName)
            End If
            StatusBar1.Panels(0).Text = DataGridPwd.CaptionText
            StatusBar1.Panels(1).Text = PublicVar.Text119(PublicVar.Language) & ": " & CStr(PublicVar.dtPwd.Count) & " / " & _
                       Str(PublicVar.MaxPassword) & " (" & FormatPercent(PublicVar.dtPwd.Count / PublicVar.MaxPassword) & ")"
            Cursor.Current = Cursors.Default
            SetColumnPwdProperty(False)
        End If
    End Sub

    ''' <summary>
    ''' Draws each tab header by hand so that a disabled page's caption appears in gray, since
    ''' TabPage.Enabled alone does not change how the header looks.
    ''' </summary>
    Private Sub TabControl1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem
        ' Handle the DrawItem event hadler so tab[1]
        ' can be disabled with changing its View
        Dim myTab As TabPage = TabControl1.TabPages(e.Index)
        If Not myTab.Enabled Then
            ' Brushes.Gray is a shared system brush and is not disposed, unlike the SolidBrush
            ' created in the other branch.
            Dim b As Brush = Brushes.Gray
            Dim r As Rectangle = e.Bounds
            e.Graphics.DrawString(myTab.Text, myTab.Font, b, r.X, r.Y)
        Else
            Dim b As New SolidBrush(myTab.ForeColor)
            Dim r As Rectangle = e.Bounds
            e.Graphics.DrawString(myTab.Text, myTab.Font, b, r.X, r.Y)
            b.Dispose()
        End If
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Picking a disabled tab sends the selection back to TabRubrica; that change raises this
        ' event again, and the Rubrica branch then sets the flags and status bar.
        If TabControl1.SelectedTab Is TabPassword Then
            If Not TabPassword.Enabled Then
                TabControl1.SelectedTab = TabRubrica
            Else
                PublicVar.GestNames = False
                PublicVar.GestPasswords = True
                PublicVar.GestAdvanced = False
                ' The status bar shows the current password count against MaxPassword, in the same
                ' format as the import.
                StatusBar1.Panels(1).Text = PublicVar.Text119(PublicVar.Language) & ": " & CStr(PublicVar.dtPwd.Count) & " / " & _
                  Str(PublicVar.MaxPassword) & " (" & FormatPercent(PublicVar.dtPwd.Count / PublicVar.MaxPassword) & ")"
                If PublicVar.XMLPwdPath IsNot "NotAValidPath" Then
                    StatusBar1.Panels(0).Text = PublicVar.XMLPwdPath
                Else
                    StatusBar1.Panels(0).Text = PublicVar.Text30(PublicVar.Language)
                End If
            End If
        ElseIf TabControl1.SelectedTab Is TabAvanzate Then
            If Not TabAvanzate.Enabled Then
                TabControl1.SelectedTab = TabRubrica
            Else
                PublicVar.GestNames = False
                PublicVar.GestPasswords = False
                ' Unlike the other tabs, the advanced tab leaves the status bar panels as they
                ' were.
                PublicVar.GestAdvanced = True
            End If
        ElseIf TabControl1.SelectedTab Is TabRubrica Then
            PublicVar.GestNames = True
            PublicVar.GestPasswords = False
            PublicVar.GestAdvanced = False
            ' nRecord is only refreshed by the import, sort and shuffle routines, so this shows
            ' the last count they stored.
            StatusBar1.Panels(1).Text = PublicVar.Text29(PublicVar.Language) & PublicVar.nRecord & " / " & _
                     Str(PublicVar.MaxNOMI) & " (" & FormatPercent(PublicVar.nRecord / PublicVar.MaxNOMI) & ")"
            If PublicVar.XMLPath IsNot "NotAValidPath" Then
                StatusBar1.Panels(0).Text = PublicVar.XMLPath
            Else
                StatusBar1.Panels(0).Text = PublicVar.Text30(PublicVar.Language)
            End If
        End If
    End Sub

    Private Sub RBOrdCampoNome_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBOrdCampoNome.CheckedChanged
        ' CheckedChanged also fires on the button being unchecked, so the sort runs only for the
        ' newly checked one.
        If RBOrdCampoNome.Checked Then
            DatasetSort()
        End If
    End Sub

    ''' <summary>
    ''' Reorders dtName by indirect code by copying the rows in sorted order and reloading the
    ''' table, so the physical row order, which the grid shows, matches the sort.
    ''' </summary>
    Private Sub RBOrdCodInd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBOrdCodInd.CheckedChanged
        Dim sort As String = "CodiceInd"
        Dim dta As DataTable
        Dim SortRow As DataRow
        Dim rows As DataRow()
        Dim i As Integer
        If RBOrdCodInd.Checked Then
            ' Clone copies only the schema, giving an empty table with the same columns to stage
            ' the sorted rows.
            dta = PublicVar.dtName.Clone
            dta.TableName = "SortCodiceInd"
            ' The filter keeps a row if its Utente differs from the localized Text79 text or its
            ' Codice is above zero, so a row with that text and no positive code is dropped by the
            ' re-sort.
            rows = PublicVar.dtName.Select("Utente<>'" & PublicVar.Text79(PublicVar.Language) & "' OR Codice > 0", sort, DataViewRowState.CurrentRows)
            For i = 0 To rows.Length - 1 Step 1
                SortRow = rows(i)
                ' The rows are copied before dtName is cleared, because Clear removes the rows
                ' that the selected array refers to.
                dta.ImportRow(SortRow)
            Next
            PublicVar.dtName.Clear()
            For Each SortRow In dta.Rows
                PublicVar.dtName.ImportRow(SortRow)
            Next
            ' The count is read again because the filter may have dropped rows.
            PublicVar.nRecord = PublicVar.dsName.Name.Rows.Count
            StatusBar1.Panels(1).Text = PublicVar.Text29(PublicVar.Language) & PublicVar.nRecord & " / " & _
                            Str(PublicVar.MaxNOMI) & " (" & FormatPercent(PublicVar.nRecord / PublicVar.MaxNOMI) & ")"
        End If
    End Sub

    Private Sub RBOrdCodSB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBOrdCodSB.CheckedChanged
        Dim sort As String
        Dim dta As DataTable
        Dim SortRow As DataRow
        Dim rows As DataRow()
        Dim i As Integer
        If RBOrdCodSB.Checked Then
            dta = PublicVar.dtName.Clone
            dta.TableName = "SortCodiceSB"
            ' On sys1249B systems rows are grouped by Plot first, then ordered by Codice within
            ' each plot; other systems sort by Codice only.
            If PublicVar.SysType = tSystemType.sys1249B Then
                sort = "Plot,Codice"
            Else
                sort = "Codice"
            End If
            rows = PublicVar.dtName.Select("Utente<>'" & PublicVar.Text79(PublicVar.Language) & "' OR Codice > 0", sort, DataViewRowState.CurrentRows)
            For i = 0 To rows.Length - 1 Step 1
                SortRow = rows(i)
                dta.ImportRow(SortRow)
            Next
            PublicVar.dtName.Clear()
            For Each SortRow In dta.Rows
                PublicVar.dtName.ImportRow(SortRow)
            Next
            PublicVar.nRecord = PublicVar.dsName.Name.Rows.Count
            StatusBar1.Panels(1).Text = PublicVar.Text29(PublicVar.Language) & PublicVar.nRecord & " / " & _
                           Str(PublicVar.MaxNOMI) & " (" & FormatPercent(PublicVar.nRecord / PublicVar.MaxNOMI) & ")"
        End If
    End Sub

    Private Sub BtnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpload.Click
        ' Both name and password tabs use the same upload and download routines.
        DoUpload()
    End Sub

    Private Sub BtnDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDownload.Click
        DoDownload()
    End Sub

    Private Sub BtnUploadPwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUploadPwd.Click
        DoUpload()
    End Sub

    Private Sub BtnDownloadPwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDownloadPwd.Click
        DoDownload()
    End Sub

    Private Sub BtnDownloadAdv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDownloadAdv.Click
        DoDownload()
    End Sub

    ''' <summary>
    ''' Shuffles the name table by giving each row a random ID and re-sorting on that ID, with the
    ''' same copy-and-reload steps and filter as the sort handlers.
    ''' </summary>
    Private Sub RandomizeNameRecords()
        Dim sort As String = "ID"
        Dim dta As DataTable
        Dim SortRow As DataRow
        Dim rows As DataRow()
        Dim rnd As Random
        Dim i As Integer
        Dim dt As DateTime = DateTime.Now
        ' The seed is the current millisecond, so only 1000 distinct orders are possible and runs
        ' started within the same millisecond value repeat the same order.
        rnd = New Random(dt.Millisecond)
        For i = 0 To PublicVar.dtName.Count - 1 Step 1
            SortRow = PublicVar.dtName.Rows(i)
            ' IDs range from 0 to 2999999 and may repeat; rows with the same ID keep whatever
            ' relative order Select returns.
            SortRow("ID") = rnd.Next(3000000)
        Next
        ' Changes are accepted before the copy so that the new IDs are the rows' current values
        ' and the reloaded rows carry no pending edits.
        PublicVar.dsName.AcceptChanges()
        dta = PublicVar.dtName.Clone
        dta.TableName = "RndName"
        rows = PublicVar.dtName.Select("Utente<>'" & PublicVar.Text79(PublicVar.Language) & "' OR Codice > 0", sort, DataViewRowState.CurrentRows)
        For i = 0 To rows.Length - 1 Step 1
            SortRow = rows(i)
            dta.ImportRow(SortRow)
        Next
        PublicVar.dtName.Clear()
        For Each SortRow In dta.Rows
            PublicVar.dtName.ImportRow(SortRow)
        Next
        PublicVar.nRecord = PublicVar.dsName.Name.Rows.Count
        StatusBar1.Panels(1).Text = PublicVar.Text29(PublicVar.Language) & PublicVar.nRecord & " / " & _
                        Str(PublicVar.MaxNOMI) & " (" & FormatPercent(PublicVar.nRecord / PublicVar.MaxNOMI) & ")"
    End Sub

End Class
