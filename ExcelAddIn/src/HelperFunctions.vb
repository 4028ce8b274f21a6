' Shared helpers for the worksheet functions: one turns a cell range into a gas analysis object,
' and the other limits the check level to 0, 1 or 2.
Imports ExcelDna.Integration
Imports GasCalc
Imports GasCalcFunctions

Module HelperFunctions
    '''<summary>
    ''' Convert object array to gan object
    ''' </summary>
    ''' <param name="gan">Array with gan components</param>
    ''' <returns>gan object</returns>
    Friend Function ConvertToIGan(gan() As Object) As IGan
        Dim components As New List(Of Double)
        Dim sum As Double = 0.0
        For Each [cobj] As Object In gan
            ' Empty cells count as zero. Any other value goes through CDbl, and a failure on
            ' non-numeric text reaches the cell as the caller's error message.
            If TypeOf [cobj] Is ExcelEmpty Then
                components.Add(0.0)
            Else
                Dim component As Double = CDbl([cobj])
                sum += component
                components.Add(component)
            End If
        Next
        ' Check number of components
        If components.Count() <> 21 AndAlso components.Count() <> 58 Then
            Throw (New Exception("Gan must have 21 or 58 components"))
        End If
        ' Check gan sum
        If Math.Abs(100.0 - sum) > 0.001 Then
            Throw (New Exception("Gan sum is not 100%"))
        End If
        ' A leading zero is inserted so that component i sits at array index i.
        components.Insert(0, 0.0)
        Return GasCalcApp.CreateGanFromComponents(components.ToArray())
    End Function
    Friend Sub CheckParameter(ByVal check As Short)
        If check < 0 OrElse check > 2 Then Throw (New Exception("Illegal check parameter value"))
    End Sub
End Module
