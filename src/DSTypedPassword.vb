''' <summary>
''' Typed DataSet of the password list: one table "Password" with one text column Codice (hex
''' digits for Art. 3360, decimal for Art. 3451, up to 6 characters), kept with ReadXml and
''' WriteXml.
''' </summary>
<Serializable()> _
Public Class DSTypedPassword
    Inherits DataSet

    Private tablePassword As PasswordDataTable

    ''' <summary>
    ''' Builds the single table and adds it to Tables, so DataSet calls such as Clear, AcceptChanges
    ''' and WriteXml reach it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        DataSetName = "DSTypedPassword"
        tablePassword = New PasswordDataTable()
        Tables.Add(tablePassword)
    End Sub

    Public ReadOnly Property Password() As PasswordDataTable
        Get
            Return tablePassword
        End Get
    End Property

    <Serializable()> _
    Public Class PasswordDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("Password")
            ' Codice is text, so hex codes and decimal codes fit in the same column.
            Columns.Add("Codice", GetType(String))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Public ReadOnly Property CodiceColumn() As DataColumn
            Get
                Return Columns("Codice")
            End Get
        End Property

        Public Function NewPasswordRow() As PasswordRow
            ' NewRow creates the row through NewRowFromBuilder, which makes a PasswordRow, so this
            ' cast holds.
            Return CType(NewRow(), PasswordRow)
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New PasswordDataTable()
        End Function

        Public Overrides Function Clone() As DataTable
            ' The new table's constructor already adds Codice, so only the name is copied; rows
            ' are not.
            Dim cln As DataTable = CreateInstance()
            cln.TableName = TableName
            Return cln
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New PasswordRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(PasswordRow)
        End Function
    End Class

    Public Class PasswordRow
        Inherits DataRow

        ''' <summary>
        ''' Only the table creates rows, through NewRowFromBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
