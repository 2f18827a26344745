Imports System.Drawing.Printing

''' <summary>
''' Prints one table of a DataSet with a print preview: each column whose ExtendedProperties
''' "PrintWidth" is not -1 is printed under its Caption at that width, the rows run over as many
''' pages as they need, and ReportTitle heads every page. Text77 is shown when no printer is
''' installed.
''' </summary>
Public Class PrintHandler

    ''' <summary>Longest cell text, in characters, that is printed; longer text is cut.</summary>
    Public Property LineThreshold() As Integer
    ''' <summary>Index of the last column of the table that may be printed.</summary>
    Public Property NumberOfColumns() As Integer
    Public Property DataSetToPrint() As DataSet
    Public Property ReportTitle() As String
    Public Property TableIndex() As Integer

    Private WithEvents mDocument As PrintDocument
    Private mNextRow As Integer

    Public Sub PrintPreview()
        If PrinterSettings.InstalledPrinters.Count = 0 Then
            MsgBox(Text77(Language), MsgBoxStyle.Exclamation, Application.ProductName)
            Exit Sub
        End If
        mDocument = New PrintDocument()
        mDocument.DocumentName = ReportTitle
        Using dlg As New PrintPreviewDialog()
            dlg.Document = mDocument
            ' Mono's dialog has a ToolBar whose print button (Tag 0) does not print; the .NET
            ' Framework's has a ToolStrip that prints by itself.
            For Each c As Control In dlg.Controls
                If TypeOf c Is ToolBar Then AddHandler DirectCast(c, ToolBar).ButtonClick, AddressOf PreviewToolBar_ButtonClick
            Next
            dlg.ShowDialog()
        End Using
    End Sub

    Private Sub PreviewToolBar_ButtonClick(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs)
        If Not Equals(e.Button.Tag, 0) Then Exit Sub
        ' The preview left its PreviewPrintController on the document.
        mDocument.PrintController = New StandardPrintController()
        mDocument.Print()
    End Sub

    Private Sub mDocument_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles mDocument.BeginPrint
        mNextRow = 0
    End Sub

    Private Sub mDocument_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles mDocument.PrintPage
        Dim table As DataTable = DataSetToPrint.Tables(TableIndex)
        Dim g As Graphics = e.Graphics
        Dim y As Single = e.MarginBounds.Top
        Using titleFont As New Font("Tahoma", 12, FontStyle.Bold), headFont As New Font("Tahoma", 9, FontStyle.Bold), rowFont As New Font("Tahoma", 9)
            g.DrawString(ReportTitle, titleFont, Brushes.Black, e.MarginBounds.Left, y)
            y += titleFont.GetHeight(g) * 2
            PrintLine(g, headFont, table, Nothing, e.MarginBounds.Left, y)
            y += headFont.GetHeight(g) * 1.5F
            While mNextRow < table.Rows.Count AndAlso y + rowFont.GetHeight(g) * 2 <= e.MarginBounds.Bottom
                If table.Rows(mNextRow).RowState <> DataRowState.Deleted Then
                    Dim lines As Integer = PrintLine(g, rowFont, table, table.Rows(mNextRow), e.MarginBounds.Left, y)
                    y += rowFont.GetHeight(g) * lines + 2
                End If
                mNextRow += 1
            End While
        End Using
        e.HasMorePages = mNextRow < table.Rows.Count
    End Sub

    ''' <summary>
    ''' Draws the captions (row Nothing) or one row across the printable columns and returns the
    ''' number of text lines the tallest cell took.
    ''' </summary>
    Private Function PrintLine(ByVal g As Graphics, ByVal f As Font, ByVal table As DataTable, ByVal row As DataRow, ByVal x As Single, ByVal y As Single) As Integer
        Dim lines As Integer = 1
        For c As Integer = 0 To Math.Min(NumberOfColumns, table.Columns.Count - 1)
            Dim col As DataColumn = table.Columns(c)
            Dim width As Integer = -1
            If col.ExtendedProperties.ContainsKey("PrintWidth") Then width = CInt(col.ExtendedProperties("PrintWidth"))
            If width <> -1 Then
                Dim text As String
                If row Is Nothing Then text = col.Caption Else text = row(c).ToString()
                If LineThreshold > 0 AndAlso text.Length > LineThreshold Then text = text.Substring(0, LineThreshold)
                g.DrawString(text, f, Brushes.Black, x, y)
                lines = Math.Max(lines, text.Split(ControlChars.Lf).Length)
                x += width
            End If
        Next
        Return lines
    End Function

End Class
