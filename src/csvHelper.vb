Imports System.IO
Imports Microsoft.VisualBasic.FileIO 'To work with csv easily

Public Class csvHelper
    ''' <summary>
    ''' <remarks>Returns a DataTable from a CSV file</remarks>
    ''' </summary>
    ''' <param name="csv_file_path">Path to my file</param>
    ''' <returns></returns>
    ''' <remarks>The way in wich this function works is:<br />
    ''' 1. We create a DataTable<br />
    ''' 2. We loop all the lines of the file, and with the first line read we add a column to the DataTable for every column inside the file<br />
    ''' 3. The columns are named C0, C1, C2... and every line is added as a row</remarks>
    Function GetDataTableFromCSVFile(ByVal csv_file_path As String, ByVal SkipFirstLine As Boolean, ByVal Separator As String) As DataTable
        Dim csvData As New DataTable
        Try
            ' Any other extension returns an empty table with no message. The case is ignored, as
            ' frmExcel ignores it.
            If csv_file_path.ToLower.EndsWith(".csv") Then
                Using csvReader As New TextFieldParser(csv_file_path)
                    csvReader.SetDelimiters(New [String]() {Separator})
                    csvReader.HasFieldsEnclosedInQuotes = True

                    If SkipFirstLine Then
                        csvReader.ReadFields()
                    End If

                    Dim flag As Boolean = True
                    While Not csvReader.EndOfData
                        Dim fields As String() = csvReader.ReadFields()
                        If flag Then
                            ' Columns are sized from the first row read, so a later row with more
                            ' fields fails to add.
                            CreateDataTableColumns(csvData, fields)
                            flag = False
                        End If

                        For k As Integer = 0 To fields.Length - 1
                            If fields(k) = "" Then
                                fields(k) = Nothing
                            End If
                        Next
                        csvData.Rows.Add(fields)
                    End While
                End Using
            End If

        Catch ex As Exception
            ' Any failure ends reading and goes to the caller, which reports it.
            Throw
        End Try
        Return csvData

    End Function
    ''' <summary>
    '''  Adds one column to the DataTable for every field, named C0, C1, C2...
    '''  The columns allow null values.
    ''' </summary>
    ''' <param name="csvData"></param>
    ''' <param name="colFields"></param>
    Private Shared Sub CreateDataTableColumns(ByRef csvData As DataTable, ByVal colFields As String())

        Dim i As Integer: i = 0


        For Each columnField As String In colFields


            ' Interlocked.Increment returns the new value, and i - 1 is read after it, so Min
            ' picks the old value: with i = 0 the call gives Min(1, 0) = 0, naming the column
            ' "C0".
            Dim datacolumn As New DataColumn(String.Format("C{0}", Math.Min(Threading.Interlocked.Increment(i), i - 1)))
            datacolumn.AllowDBNull = True

            csvData.Columns.Add(datacolumn)
        Next

    End Sub

End Class
