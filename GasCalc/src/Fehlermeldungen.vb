Imports System.Xml.Serialization

''' <summary>
''' Typed DataSet of the error texts in Fehlermeldungen.xml (Fehlermeldungen.xsd): table Fehlermeldung with ErrNo and Message.
''' </summary>
<Serializable(), XmlRoot("Fehlermeldungen")>
Partial Friend Class Fehlermeldungen
    Inherits DataSet

    Private ReadOnly _Fehlermeldung As New FehlermeldungDataTable()

    Public Sub New()
        DataSetName = "Fehlermeldungen"
        Tables.Add(_Fehlermeldung)
    End Sub

    Public ReadOnly Property Fehlermeldung() As FehlermeldungDataTable
        Get
            Return _Fehlermeldung
        End Get
    End Property

    <Serializable()>
    Partial Friend Class FehlermeldungDataTable
        Inherits DataTable
        Implements IEnumerable

        Public Sub New()
            TableName = "Fehlermeldung"
            Columns.Add("ErrNo", GetType(Long))
            Columns.Add("Message", GetType(String))
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Rows.GetEnumerator()
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(FehlermeldungRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
            Return New FehlermeldungRow(builder)
        End Function
    End Class

    Partial Friend Class FehlermeldungRow
        Inherits DataRow

        Friend Sub New(rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ErrNo() As Long
            Get
                Return CLng(Me("ErrNo"))
            End Get
            Set(value As Long)
                Me("ErrNo") = value
            End Set
        End Property

        Public Property Message() As String
            Get
                Return CStr(Me("Message"))
            End Get
            Set(value As String)
                Me("Message") = value
            End Set
        End Property
    End Class
End Class
