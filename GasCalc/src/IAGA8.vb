' Declares the COM-visible AGA8 calculation contract. Calc_AGA8 takes a gan object, p, T and a
' check flag. Its companion read-only properties expose Z through JThom as Object values, plus Err
' and ConvertedGan as IGan. The fixed Guid pins the interface identity for COM clients.
Imports System.Runtime.InteropServices

<Guid("9744BED9-1FA1-4B4F-9A57-C3EC1361C23D"), ComVisible(True)>
Public Interface IAGA8
    Sub Calc_AGA8(gan As Object,
                  p As Double,
                  T As Double,
                  check As Short)

    ''' <summary>
    ''' Object members marshal to COM as VARIANT.
    ''' </summary>
    ReadOnly Property Z As Object
    ReadOnly Property K As Object
    ReadOnly Property Rho As Object
    ReadOnly Property u As Object
    ReadOnly Property h As Object
    ReadOnly Property s As Object
    ReadOnly Property cv As Object
    ReadOnly Property cp As Object
    ReadOnly Property cp0 As Object
    ReadOnly Property w As Object
    ReadOnly Property kappa As Object
    ReadOnly Property JThom As Object
    ReadOnly Property Err As Integer
    ReadOnly Property ConvertedGan As IGan
End Interface
