Public Class CheckBoxInputControl
    Private _Argument As CheckBoxInputArgument

    Public Sub New(ByVal argument As CheckBoxInputArgument)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        cbName.Checked = argument.Value <> 0
        Me._Argument = argument
        cbName.Text = argument.Name
    End Sub

    ''' <summary>
    ''' Value gets 1 or 0, not a Boolean. The box starts from the argument's Value, and Value is
    ''' written only when the state changes.
    ''' </summary>
    Private Sub cbName_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbName.CheckStateChanged
        If _Argument IsNot Nothing Then
            If cbName.Checked Then
                _Argument.Value = 1
            Else
                _Argument.Value = 0
            End If
        End If
    End Sub
End Class
