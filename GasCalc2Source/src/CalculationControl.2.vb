''' <summary>
''' Picks the input control for an argument by its runtime type: a DropDownInputControl or a
''' GroupedInputControl, otherwise ArgumentException. GroupedInputControl calls it for each of its
''' inputs, so groups can nest.
''' </summary>
Module CalculationControl

    Public Function GetControlForArgument(argument As Argument) As Control

        Dim dropDownInputArgument = TryCast(argument, DropDownInputArgument)

        If dropDownInputArgument IsNot Nothing Then
            Return New DropDownInputControl(dropDownInputArgument)
        End If

        Dim groupedInputArgument = TryCast(argument, GroupedInputArgument)

        If groupedInputArgument IsNot Nothing Then
            Return New GroupedInputControl(groupedInputArgument)
        End If

        Throw New ArgumentException(String.Format("Unable to find control for argument of type {0}", argument.GetType().Name))
    End Function

End Module
