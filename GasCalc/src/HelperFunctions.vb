''' <summary>
''' Shifts arrays between the 1-based layout of IGan.ToArray and the 0-based layout of the native modules.
''' </summary>
Friend Module HelperFunctions
    ''' <summary>
    ''' A copy of the array without its element 0.
    ''' </summary>
    Friend Function DropFirstElemet(Of T)(arr As T()) As T()
        Dim result(arr.Length - 2) As T
        Array.Copy(arr, 1, result, 0, result.Length)
        Return result
    End Function

    ''' <summary>
    ''' A new array with value in front of the elements of arr.
    ''' </summary>
    Friend Function InsertFirstElement(Of T)(value As T, arr As T()) As T()
        Dim result(arr.Length) As T
        result(0) = value
        Array.Copy(arr, 0, result, 1, arr.Length)
        Return result
    End Function
End Module
