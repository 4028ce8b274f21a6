''' <summary>
''' Typed DataSet of the texts in MultiLanguage.xml: table Multilanguage with ID, KeyWord and one
''' column per language (DE, EN) from index 2 on.
''' </summary>
<Serializable()>
Partial Friend Class Multilanguage
    Inherits DataSet

    ''' <summary>
    ''' The field initializer creates the table before the constructor body runs, so New can add it
    ''' to Tables. The property below returns this same instance.
    ''' </summary>
    Private ReadOnly _Multilanguage As New MultilanguageDataTable()

    Public Sub New()
        DataSetName = "Multilanguage"
        ' Registers the typed table in Tables, so DataSet operations see the same object that the
        ' Multilanguage property returns.
        Tables.Add(_Multilanguage)
    End Sub

    Public ReadOnly Property Multilanguage() As MultilanguageDataTable
        Get
            Return _Multilanguage
        End Get
    End Property

    <Serializable()>
    Partial Friend Class MultilanguageDataTable
        Inherits DataTable
        Implements IEnumerable

        Public Sub New()
            TableName = "Multilanguage"
            ' The order of the columns fixes their indexes: ID is 0, KeyWord 1, DE 2 and EN 3.
            Columns.Add("ID", GetType(Integer))
            Columns.Add("KeyWord", GetType(String))
            Columns.Add("DE", GetType(String))
            Columns.Add("EN", GetType(String))
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            ' Enumerates Rows, so For Each yields DataRow objects, which are MultilanguageRow
            ' instances because of the two overrides below.
            Return Rows.GetEnumerator()
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(MultilanguageRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
            ' DataTable calls this for each new row, so NewRow and loaded rows come back as
            ' MultilanguageRow.
            Return New MultilanguageRow(builder)
        End Function
    End Class

    Partial Friend Class MultilanguageRow
        Inherits DataRow

        Friend Sub New(rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ID() As Integer
            Get
                Return CInt(Me("ID"))
            End Get
            Set(value As Integer)
                Me("ID") = value
            End Set
        End Property

        Public Property KeyWord() As String
            Get
                Return CStr(Me("KeyWord"))
            End Get
            Set(value As String)
                Me("KeyWord") = value
            End Set
        End Property

        Public Property DE() As String
            Get
                ' CStr throws InvalidCastException when the cell holds DBNull. A text missing in
                ' one language therefore fails here rather than returning Nothing.
                Return CStr(Me("DE"))
            End Get
            Set(value As String)
                Me("DE") = value
            End Set
        End Property

        Public Property EN() As String
            Get
                Return CStr(Me("EN"))
            End Get
            Set(value As String)
                Me("EN") = value
            End Set
        End Property
    End Class
End Class
