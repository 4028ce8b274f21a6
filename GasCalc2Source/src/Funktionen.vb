''' <summary>
''' Typed DataSet of the function overview in Funktionen.xml: table Funktion with ID, Funktionsname,
''' AnzahlNKSt (decimals) and the "$"-separated texts DEStringGasCalc and ENStringGasCalc.
''' </summary>
<Serializable()>
Partial Friend Class Funktionen
    Inherits DataSet

    ''' <summary>
    ''' The only table instance, created with the DataSet and added to Tables in the constructor, so
    ''' Funktion returns the same table that Tables holds.
    ''' </summary>
    Private ReadOnly _Funktion As New FunktionDataTable()

    Public Sub New()
        ' DataSetName becomes the root element name when the DataSet is written as XML.
        DataSetName = "Funktionen"
        Tables.Add(_Funktion)
    End Sub

    Public ReadOnly Property Funktion() As FunktionDataTable
        Get
            Return _Funktion
        End Get
    End Property

    <Serializable()>
    Partial Friend Class FunktionDataTable
        Inherits DataTable
        Implements IEnumerable

        ''' <summary>
        ''' All five columns are fixed here. AnzahlNKSt is stored as String and has no typed
        ''' property on FunktionRow, so it is read as row("AnzahlNKSt").
        ''' </summary>
        Public Sub New()
            TableName = "Funktion"
            Columns.Add("ID", GetType(Integer))
            Columns.Add("Funktionsname", GetType(String))
            Columns.Add("AnzahlNKSt", GetType(String))
            Columns.Add("DEStringGasCalc", GetType(String))
            Columns.Add("ENStringGasCalc", GetType(String))
        End Sub

        ''' <summary>
        ''' Enumerates Rows, so For Each over the table yields the DataRow objects, which are
        ''' FunktionRow instances because of the two overrides below.
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Rows.GetEnumerator()
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(FunktionRow)
        End Function

        ''' <summary>
        ''' Together with GetRowType, this makes NewRow and loaded rows come back as FunktionRow, so
        ''' the typed properties can be used after a cast.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
            Return New FunktionRow(builder)
        End Function
    End Class

    Partial Friend Class FunktionRow
        Inherits DataRow

        Friend Sub New(rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ID() As Integer
            Get
                ' The getters cast the cell directly, so reading a DBNull cell throws
                ' InvalidCastException.
                Return CInt(Me("ID"))
            End Get
            Set(value As Integer)
                Me("ID") = value
            End Set
        End Property

        Public Property Funktionsname() As String
            Get
                Return CStr(Me("Funktionsname"))
            End Get
            Set(value As String)
                Me("Funktionsname") = value
            End Set
        End Property

        Public Property DEStringGasCalc() As String
            Get
                Return CStr(Me("DEStringGasCalc"))
            End Get
            Set(value As String)
                Me("DEStringGasCalc") = value
            End Set
        End Property

        Public Property ENStringGasCalc() As String
            Get
                Return CStr(Me("ENStringGasCalc"))
            End Get
            Set(value As String)
                Me("ENStringGasCalc") = value
            End Set
        End Property
    End Class
End Class
