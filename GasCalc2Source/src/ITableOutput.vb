''' <summary>
''' Exposes results as a DataTable together with a collection of TableOutputColumnProperties.
''' </summary>
Public Interface ITableOutput

    ReadOnly Property TableOutput As DataTable
    ReadOnly Property ColumnProperties As ICollection(Of TableOutputColumnProperties)
End Interface
