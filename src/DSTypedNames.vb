''' <summary>
''' Typed DataSet of the names list: one table "Name" whose columns are, in order, Utente (name),
''' Codice (call code), CodiceInd (indirect code), Plot (zone), BridetiaKey (key) and ID (the
''' random order key of RandomizeNameRecords). The lists are kept with ReadXml and WriteXml.
''' </summary>
<Serializable()> _
Public Class DSTypedNames
    Inherits DataSet

    Private tableName As NameDataTable

    Public Sub New()
        MyBase.New()
        DataSetName = "DSTypedNames"
        tableName = New NameDataTable()
        Tables.Add(tableName)
    End Sub

    Public ReadOnly Property Name() As NameDataTable
        Get
            Return tableName
        End Get
    End Property

    <Serializable()> _
    Public Class NameDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("Name")
            Columns.Add("Utente", GetType(String))
            Columns.Add("Codice", GetType(Integer))
            Columns.Add("CodiceInd", GetType(String))
            Columns.Add("Plot", GetType(Integer))
            Columns.Add("BridetiaKey", GetType(String))
            Columns.Add("ID", GetType(Integer))
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Public ReadOnly Property UtenteColumn() As DataColumn
            Get
                Return Columns("Utente")
            End Get
        End Property

        Public ReadOnly Property CodiceColumn() As DataColumn
            Get
                Return Columns("Codice")
            End Get
        End Property

        Public ReadOnly Property CodiceIndColumn() As DataColumn
            Get
                Return Columns("CodiceInd")
            End Get
        End Property

        Public ReadOnly Property PlotColumn() As DataColumn
            Get
                Return Columns("Plot")
            End Get
        End Property

        Public ReadOnly Property BridetiaKeyColumn() As DataColumn
            Get
                Return Columns("BridetiaKey")
            End Get
        End Property

        Public Function NewNameRow() As NameRow
            Return CType(NewRow(), NameRow)
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New NameDataTable()
        End Function

        Public Overrides Function Clone() As DataTable
            ' The new instance already holds the columns, so only the table's own settings are
            ' copied.
            Dim cln As DataTable = CreateInstance()
            cln.TableName = TableName
            Return cln
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New NameRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(NameRow)
        End Function
    End Class

    Public Class NameRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
