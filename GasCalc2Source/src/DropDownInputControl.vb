''' <summary>
''' Shows one drop-down argument as a headed combo box. Each key/text pair of the argument's Values
''' becomes an item whose Value is the key. The item whose key equals the argument's current value
''' is preselected, and choosing an item writes its key back to the argument.
''' </summary>
Public Class DropDownInputControl

    Private _Argument As DropDownInputArgument

    Public Sub New(argument As DropDownInputArgument)

        ' This call is required by the designer.
        InitializeComponent()

        _Argument = argument

        For Each value In argument.Values

            Dim item As New DropDownValue(value.Key, value.Value)

            Dim index = ComboBox1.Items.Add(item)
            ' Setting SelectedIndex here already raises SelectedIndexChanged, which writes the
            ' same key back to the argument. If several keys match, the last one stays selected.
            If item.Value = argument.Value Then
                ComboBox1.SelectedIndex = index
            End If

        Next
        lblHeading.Text = argument.Name

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Class DropDownValue
        Private _Text As String
        Private _Value As Object
        Public Sub New(value As Object, text As String)
            _Value = value
            _Text = text
        End Sub

        Public ReadOnly Property Value As Object
            Get
                Return _Value
            End Get
        End Property

        Public ReadOnly Property Text As String
            Get
                ' Translated through the language table on each read rather than stored
                ' translated.
                Return ClsMultiLanguage.getItemNameFor(_Text)
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Private Sub SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim Item As DropDownValue = TryCast(ComboBox1.SelectedItem, DropDownValue)
        If Item IsNot Nothing Then
            _Argument.Value = Item.Value
        End If
    End Sub
End Class
