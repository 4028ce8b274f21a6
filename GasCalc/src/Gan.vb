' Holds a gas composition as 59 doubles in one array, where slots 1 to 58 each back one named
' component property and slot 0 is reached only through the array, Sum, Clear and the scaling
' methods. Callers fill the slots through the constructor or the properties. They may then scale
' with MultiplyBy or DivideBy, bring the total to 100 with Normalize, or fold slots 22 to 58 into
' lower slots with ConvertTo21Components. ToArray hands out the live array, while To21Components
' and To59IsoComponents build new arrays, the latter in a different slot order. Clone and Equals
' work on the whole array, so two instances match only when every slot is exactly equal.
Imports System
Imports System.Linq
Imports System.Text
Imports System.Globalization



'''<summary>
'''Gaszusammensetzung
'''</summary>
<System.Security.Permissions.FileIOPermission( _
    System.Security.Permissions.SecurityAction.Assert, _
Unrestricted:=true)> _
<System.Security.Permissions.SecurityPermission( _
    System.Security.Permissions.SecurityAction.Assert, _
Unrestricted:=True)> _
Friend Class Gan
    Implements IGan

    ''' <summary>
    ''' Backing store for every component property, indexed by slot number; its length stays 59 for
    ''' every instance, which Equals, Clone, IsX21 and To59IsoComponents depend on.
    ''' </summary>
    Private Data As Double()

    Public Sub New()
        ' Upper bound 58 gives slots 0 to 58, all zero, so a new instance has Sum 0 and IsX21
        ' True.
        Data = New Double(58) {}
    End Sub

    ''' <summary>
    ''' Copies components(i) into slot i, so a shorter array leaves the higher slots at zero and
    ''' components(0) lands in slot 0, which no property exposes. The values are copied rather than
    ''' the array kept, so later changes to the caller's array do not reach this instance.
    ''' </summary>
    Public Sub New(ByVal components As Double())
        ' Runs the parameterless constructor first so Data already exists at full size before the
        ' checks and the copy.
        Me.New()
        If (components Is Nothing) Then
            Throw New ArgumentNullException("components")
        End If

        ' Any array of 60 or more elements is rejected here, before anything is copied.
        If (components.Length > 59) Then
            Throw New ArgumentException("Max 58 Components!", "components")
        End If

        System.Array.Copy(components, Data, components.Length)

    End Sub

#Region "Properties"

    ''' <summary>
    ''' Slot 16 is also the target into which ConvertTo21Components adds slots 54, 57 and 58.
    ''' </summary>
    Public Property Ar() As Double Implements IGan.Ar
        Get
            Return Data(16)
        End Get
        Set(ByVal value As Double)
            Data(16) = value
        End Set
    End Property

    ''' <summary>
    ''' Slot 41 lies above 21, so a nonzero value makes IsX21 False, and ConvertTo21Components moves
    ''' it into slot 10.
    ''' </summary>
    Public Property c_C6H12() As Double Implements IGan.c_C6H12
        Get
            Return Data(41)
        End Get
        Set(ByVal value As Double)
            Data(41) = value
        End Set
    End Property

    Public Property C2H2() As Double Implements IGan.C2H2
        Get
            Return Data(37)
        End Get
        Set(ByVal value As Double)
            Data(37) = value
        End Set
    End Property

    Public Property C2H4() As Double Implements IGan.C2H4
        Get
            Return Data(27)
        End Get
        Set(ByVal value As Double)
            Data(27) = value
        End Set
    End Property

    Public Property C2H6() As Double Implements IGan.C2H6
        Get
            Return Data(4)
        End Get
        Set(ByVal value As Double)
            Data(4) = value
        End Set
    End Property

    Public Property C3H4() As Double Implements IGan.C3H4
        Get
            Return Data(34)
        End Get
        Set(ByVal value As Double)
            Data(34) = value
        End Set
    End Property

    Public Property C3H6() As Double Implements IGan.C3H6
        Get
            Return Data(28)
        End Get
        Set(ByVal value As Double)
            Data(28) = value
        End Set
    End Property

    Public Property C3H8() As Double Implements IGan.C3H8
        Get
            Return Data(5)
        End Get
        Set(ByVal value As Double)
            Data(5) = value
        End Set
    End Property

    Public Property C5H10() As Double Implements IGan.C5H10
        Get
            Return Data(38)
        End Get
        Set(ByVal value As Double)
            Data(38) = value
        End Set
    End Property

    Public Property C6H6() As Double Implements IGan.C6H6
        Get
            Return Data(44)
        End Get
        Set(ByVal value As Double)
            Data(44) = value
        End Set
    End Property

    Public Property C7H14() As Double Implements IGan.C7H14
        Get
            Return Data(40)
        End Get
        Set(ByVal value As Double)
            Data(40) = value
        End Set
    End Property

    Public Property C7H8() As Double Implements IGan.C7H8
        Get
            Return Data(45)
        End Get
        Set(ByVal value As Double)
            Data(45) = value
        End Set
    End Property

    Public Property C8H10() As Double Implements IGan.C8H10
        Get
            Return Data(46)
        End Get
        Set(ByVal value As Double)
            Data(46) = value
        End Set
    End Property

    Public Property C8H16() As Double Implements IGan.C8H16
        Get
            Return Data(43)
        End Get
        Set(ByVal value As Double)
            Data(43) = value
        End Set
    End Property

    Public Property CH3OH() As Double Implements IGan.CH3OH
        Get
            Return Data(48)
        End Get
        Set(ByVal value As Double)
            Data(48) = value
        End Set
    End Property

    Public Property CH3SH() As Double Implements IGan.CH3SH
        Get
            Return Data(49)
        End Get
        Set(ByVal value As Double)
            Data(49) = value
        End Set
    End Property

    ''' <summary>
    ''' Slot 1 is the lowest slot ToString prints, the first slot Normalize checks for the rounding
    ''' remainder, and it stays at position 1 in To59IsoComponents.
    ''' </summary>
    Public Property CH4() As Double Implements IGan.CH4
        Get
            Return Data(1)
        End Get
        Set(ByVal value As Double)
            Data(1) = value
        End Set
    End Property

    Public Property cis_2_C4H8() As Double Implements IGan.cis_2_C4H8
        Get
            Return Data(30)
        End Get
        Set(ByVal value As Double)
            Data(30) = value
        End Set
    End Property

    Public Property CO() As Double Implements IGan.CO
        Get
            Return Data(19)
        End Get
        Set(ByVal value As Double)
            Data(19) = value
        End Set
    End Property

    Public Property CO2() As Double Implements IGan.CO2
        Get
            Return Data(3)
        End Get
        Set(ByVal value As Double)
            Data(3) = value
        End Set
    End Property

    Public Property COS() As Double Implements IGan.COS
        Get
            Return Data(52)
        End Get
        Set(ByVal value As Double)
            Data(52) = value
        End Set
    End Property

    Public Property CS2() As Double Implements IGan.CS2
        Get
            Return Data(53)
        End Get
        Set(ByVal value As Double)
            Data(53) = value
        End Set
    End Property

    Public Property H2() As Double Implements IGan.H2
        Get
            Return Data(17)
        End Get
        Set(ByVal value As Double)
            Data(17) = value
        End Set
    End Property

    Public Property H2O() As Double Implements IGan.H2O
        Get
            Return Data(20)
        End Get
        Set(ByVal value As Double)
            Data(20) = value
        End Set
    End Property

    Public Property H2S() As Double Implements IGan.H2S
        Get
            Return Data(21)
        End Get
        Set(ByVal value As Double)
            Data(21) = value
        End Set
    End Property

    Public Property HCN() As Double Implements IGan.HCN
        Get
            Return Data(51)
        End Get
        Set(ByVal value As Double)
            Data(51) = value
        End Set
    End Property

    Public Property He() As Double Implements IGan.He
        Get
            Return Data(15)
        End Get
        Set(ByVal value As Double)
            Data(15) = value
        End Set
    End Property

    Public Property i_C4H10() As Double Implements IGan.i_C4H10
        Get
            Return Data(7)
        End Get
        Set(ByVal value As Double)
            Data(7) = value
        End Set
    End Property

    Public Property i_C4H8() As Double Implements IGan.i_C4H8
        Get
            Return Data(32)
        End Get
        Set(ByVal value As Double)
            Data(32) = value
        End Set
    End Property

    Public Property i_C5H12() As Double Implements IGan.i_C5H12
        Get
            Return Data(9)
        End Get
        Set(ByVal value As Double)
            Data(9) = value
        End Set
    End Property

    Public Property i_C6H14() As Double Implements IGan.i_C6H14
        Get
            Return Data(23)
        End Get
        Set(ByVal value As Double)
            Data(23) = value
        End Set
    End Property

    Public Property Kr() As Double Implements IGan.Kr
        Get
            Return Data(57)
        End Get
        Set(ByVal value As Double)
            Data(57) = value
        End Set
    End Property

    Public Property n_C10H22() As Double Implements IGan.n_C10H22
        Get
            Return Data(14)
        End Get
        Set(ByVal value As Double)
            Data(14) = value
        End Set
    End Property

    Public Property n_C4H10() As Double Implements IGan.n_C4H10
        Get
            Return Data(6)
        End Get
        Set(ByVal value As Double)
            Data(6) = value
        End Set
    End Property

    Public Property n_C5H12() As Double Implements IGan.n_C5H12
        Get
            Return Data(8)
        End Get
        Set(ByVal value As Double)
            Data(8) = value
        End Set
    End Property

    Public Property n_C6H14() As Double Implements IGan.n_C6H14
        Get
            Return Data(10)
        End Get
        Set(ByVal value As Double)
            Data(10) = value
        End Set
    End Property

    Public Property n_C7H16() As Double Implements IGan.n_C7H16
        Get
            Return Data(11)
        End Get
        Set(ByVal value As Double)
            Data(11) = value
        End Set
    End Property

    Public Property n_C8H18() As Double Implements IGan.n_C8H18
        Get
            Return Data(12)
        End Get
        Set(ByVal value As Double)
            Data(12) = value
        End Set
    End Property

    Public Property n_C9H20() As Double Implements IGan.n_C9H20
        Get
            Return Data(13)
        End Get
        Set(ByVal value As Double)
            Data(13) = value
        End Set
    End Property

    Public Property N2() As Double Implements IGan.N2
        Get
            Return Data(2)
        End Get
        Set(ByVal value As Double)
            Data(2) = value
        End Set
    End Property

    Public Property N2O() As Double Implements IGan.N2O
        Get
            Return Data(56)
        End Get
        Set(ByVal value As Double)
            Data(56) = value
        End Set
    End Property

    Public Property Ne() As Double Implements IGan.Ne
        Get
            Return Data(54)
        End Get
        Set(ByVal value As Double)
            Data(54) = value
        End Set
    End Property

    ''' <summary>
    ''' Slot 22 is the first slot that IsX21 checks and that ConvertTo21Components clears; its
    ''' amount is added to slot 8.
    ''' </summary>
    Public Property neo_C5H12() As Double Implements IGan.neo_C5H12
        Get
            Return Data(22)
        End Get
        Set(ByVal value As Double)
            Data(22) = value
        End Set
    End Property

    Public Property NH3() As Double Implements IGan.NH3
        Get
            Return Data(50)
        End Get
        Set(ByVal value As Double)
            Data(50) = value
        End Set
    End Property

    Public Property o_C8H10() As Double Implements IGan.o_C8H10
        Get
            Return Data(47)
        End Get
        Set(ByVal value As Double)
            Data(47) = value
        End Set
    End Property

    Public Property O2() As Double Implements IGan.O2
        Get
            Return Data(18)
        End Get
        Set(ByVal value As Double)
            Data(18) = value
        End Set
    End Property

    Public Property SO2() As Double Implements IGan.SO2
        Get
            Return Data(55)
        End Get
        Set(ByVal value As Double)
            Data(55) = value
        End Set
    End Property

    Public Property tra_2_C4H8() As Double Implements IGan.tra_2_C4H8
        Get
            Return Data(31)
        End Get
        Set(ByVal value As Double)
            Data(31) = value
        End Set
    End Property

    Public Property Xe() As Double Implements IGan.Xe
        Get
            Return Data(58)
        End Get
        Set(ByVal value As Double)
            Data(58) = value
        End Set
    End Property

    Public Property z_5_C6H12() As Double Implements IGan.z_5_C6H12
        Get
            Return Data(39)
        End Get
        Set(ByVal value As Double)
            Data(39) = value
        End Set
    End Property

    Public Property z1_2_C4H6() As Double Implements IGan.z1_2_C4H6
        Get
            Return Data(35)
        End Get
        Set(ByVal value As Double)
            Data(35) = value
        End Set
    End Property

    Public Property z1_3_C4H6() As Double Implements IGan.z1_3_C4H6
        Get
            Return Data(36)
        End Get
        Set(ByVal value As Double)
            Data(36) = value
        End Set
    End Property

    Public Property z1_C4H8() As Double Implements IGan.z1_C4H8
        Get
            Return Data(29)
        End Get
        Set(ByVal value As Double)
            Data(29) = value
        End Set
    End Property

    Public Property z1_C5H10() As Double Implements IGan.z1_C5H10
        Get
            Return Data(33)
        End Get
        Set(ByVal value As Double)
            Data(33) = value
        End Set
    End Property

    Public Property z2_2_C6H14() As Double Implements IGan.z2_2_C6H14
        Get
            Return Data(25)
        End Get
        Set(ByVal value As Double)
            Data(25) = value
        End Set
    End Property

    Public Property z2_3_C6H14() As Double Implements IGan.z2_3_C6H14
        Get
            Return Data(26)
        End Get
        Set(ByVal value As Double)
            Data(26) = value
        End Set
    End Property

    Public Property z3_C6H14() As Double Implements IGan.z3_C6H14
        Get
            Return Data(24)
        End Get
        Set(ByVal value As Double)
            Data(24) = value
        End Set
    End Property

    Public Property z6_C7H14() As Double Implements IGan.z6_C7H14
        Get
            Return Data(42)
        End Get
        Set(ByVal value As Double)
            Data(42) = value
        End Set
    End Property

    ''' <summary>
    ''' Adds all 59 slots, slot 0 included; an empty instance gives 0, and a NaN or infinity in any
    ''' slot carries into the total.
    ''' </summary>
    Public ReadOnly Property Sum() As Double Implements IGan.Sum
        Get
            Dim total As Double

            For Each component As Double In Data
                total += component
            Next

            Return total
        End Get
    End Property

    ''' <summary>
    ''' True when slots 22 to 58 are all exactly zero, meaning the composition fits in the slots
    ''' To21Components returns; slots 0 to 21 are not inspected, and a NaN slot counts as nonzero
    ''' because NaN &lt;&gt; 0 is True.
    ''' </summary>
    Public ReadOnly Property IsX21() As Boolean Implements IGan.IsX21
        Get
            For i As Integer = 22 To 58
                If Data(i) <> 0 Then Return False
            Next

            Return True
        End Get
    End Property

    ''' <summary>
    ''' Returns True unconditionally, whatever the slots hold.
    ''' </summary>
    Public ReadOnly Property IsX58() As Boolean Implements IGan.IsX58
        Get
            Return True
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Zeroes every slot in place, slot 0 included; an array obtained earlier from ToArray sees the
    ''' change because it is the same array.
    ''' </summary>
    Public Sub Clear() Implements IGan.Clear
        For n As Integer = 0 To Data.Length - 1
            Data(n) = 0
        Next
    End Sub

    ''' <summary>
    ''' Scales all slots so they add to 100, rounds each to four decimals, then puts the rounding
    ''' leftover on the largest slot. Sum must be nonzero: at 0 the factor is infinite and the slots
    ''' become NaN or infinity. Example: slots 1, 2 and 3 at 1 each become 33.3333 after rounding,
    ''' leaving about 0.0001; slot 1, first of the tied largest, gets it and ends at 33.3334.
    ''' </summary>
    Public Sub Normalize() Implements IGan.Normalize
        ' The factor is computed from Sum once, before any slot changes, so every slot is
        ' multiplied by the same value.
        MultiplyBy(100 / Sum)

        For n As Integer = 0 To Data.Length - 1
            ' Multiplying by 10000, rounding and dividing back keeps four decimals; Math.Round
            ' without a mode sends exact halves to the even neighbour.
            Data(n) = Math.Round(Data(n) * 10000) / 10000
        Next

        ' Measured after rounding, so [rem] is only the small gap between the rounded total and
        ' 100 and may be positive, negative or zero.
        Dim [rem] = 100 - Sum
        ' Starting at Double.MinValue ensures the first slot compared always replaces it, even if
        ' all values are negative.
        Dim mc As Double = Double.MinValue

        ' The maximum is taken over all 59 slots, slot 0 included.
        For Each component As Double In Data
            mc = Math.Max(component, mc)
        Next

        ' The remainder goes to the first slot from 1 upward whose value equals the maximum, so
        ' ties go to the lowest index; the loop stops after that one change.
        For n As Integer = 1 To 58
            If Data(n) = mc Then
                Data(n) += [rem]
                Return
            End If
        Next

    End Sub

    ''' <summary>
    ''' Divides every slot in place; a divisor of 0 gives infinities or NaN under floating-point
    ''' rules rather than an exception.
    ''' </summary>
    Public Sub DivideBy(divisor As Double) Implements IGan.DivideBy

        For n As Integer = 0 To Data.Length - 1
            Data(n) /= divisor
        Next

    End Sub

    ''' <summary>
    ''' Scales every slot in place, slot 0 included; Normalize uses it with 100 / Sum.
    ''' </summary>
    Public Sub MultiplyBy(factor As Double) Implements IGan.MultiplyBy

        For n As Integer = 0 To Data.Length - 1
            Data(n) *= factor
        Next

    End Sub


    ''' <summary>
    ''' Adds each of slots 22 to 58 exactly once into one of slots 1, 3, 4, 5, 6, 8, 10, 11, 12 or
    ''' 16, then clears 22 to 58. As a result Sum stays the same apart from floating-point rounding,
    ''' and IsX21 becomes True. Slots 0, 2, 7, 9, 13 to 15 and 17 to 21 are left unchanged. The
    ''' instance itself is modified; To21Components shows how to fold without touching the original.
    ''' </summary>
    Public Sub ConvertTo21Components() Implements IGan.ConvertTo21Components

        Data(1) += Data(50) '[X21]CH4 + [X58]NH3
        Data(3) += Data(56) '[X21]CO2 + [X58]N2O
        Data(4) += Data(27) + Data(37) + Data(48) + Data(51) '[X21]C2H6 + [X58]C2H4 + C2H2 + CH3OH + HCN
        Data(5) += Data(28) + Data(34) + Data(49) '[X21]C3H8 + [X58]C3H6 + C3H4 + CH3SH
        ' Slot 6 collects eight slots; for example 1 in slot 29 and 0.5 in slot 52 raise slot 6 by
        ' 1.5.
        Data(6) += Data(29) + Data(30) + Data(31) + Data(32) + Data(35) + Data(36) + Data(52) + Data(55)
        Data(8) += Data(22) + Data(33) + Data(38) + Data(44) + Data(53)
        Data(10) += Data(23) + Data(24) + Data(25) + Data(26) + Data(39) + Data(41) + Data(45)
        Data(11) += Data(40) + Data(42) + Data(46) + Data(47)
        Data(12) += Data(43)
        ' Slot 16 collects slots 54, 57 and 58.
        Data(16) += Data(54) + Data(57) + Data(58)

        ' Must run after all the additions above, because they read these slots; clearing first
        ' would drop their amounts from the total.
        For n As Integer = 22 To 58
            Data(n) = 0
        Next

    End Sub


    ''' <summary>
    ''' Returns the backing array itself, so writes through the result change this instance, and
    ''' later changes here show in the result; Equals compares against this array of the other
    ''' instance.
    ''' </summary>
    Public Function ToArray() As Double() Implements IGan.ToArray
        Return Data
    End Function

    ''' <summary>
    ''' Folds a clone so this instance keeps its slots 22 to 58, then copies slots 0 to 21 of the
    ''' folded clone into a new array the caller owns.
    ''' </summary>
    Public Function To21Components() As Double() Implements IGan.To21Components

        Dim converted As IGan = Clone()
        converted.ConvertTo21Components()
        ' Upper bound 21 gives 22 elements, matching slots 0 to 21.
        Dim result = New Double(21) {}

        Array.Copy(converted.ToArray(), result, result.Length)

        Return result
    End Function

    ''' <summary>
    ''' Builds a new 60-element array in another order: positions 0 and 59 are 0, positions 1 to 58
    ''' each take one of slots 1 to 58 exactly once, and slot 0 is dropped. For example CH4 (slot 1)
    ''' stays at position 1, C2H6 (slot 4) moves to 2, neo_C5H12 (slot 22) to 8 and N2 (slot 2) to
    ''' 52.
    ''' </summary>
    Public Function To59IsoComponents() As Double() Implements IGan.To59IsoComponents

        Return (New Double() _
        {0, Data(1), Data(4), Data(5), Data(6), Data(7), Data(8), Data(9), Data(22), _
        Data(10), Data(23), Data(24), Data(25), Data(26), Data(11), Data(12), Data(13), _
        Data(14), Data(27), Data(28), Data(29), Data(30), Data(31), Data(32), Data(33), _
        Data(34), Data(35), Data(36), Data(37), Data(38), Data(39), Data(40), Data(41), _
        Data(42), Data(43), Data(44), Data(45), Data(46), Data(47), Data(48), Data(49), _
        Data(17), Data(20), Data(21), Data(50), Data(51), Data(19), Data(52), Data(53), _
        Data(15), Data(54), Data(16), Data(2), Data(18), Data(3), Data(55), Data(56), _
        Data(57), Data(58), 0})

    End Function

    ''' <summary>
    ''' Lists every slot from 1 up with a value above zero as the slot number, a space, the value in
    ''' invariant format and two spaces. Zero, negative and NaN slots and slot 0 are skipped. For
    ''' CH4 90.5 and N2 9.5 it gives '1 90.5  2 9.5  ', and an empty composition gives an empty
    ''' string.
    ''' </summary>
    Public Overrides Function ToString() As String Implements IGan.ToString
        Dim sb = New StringBuilder()

        For i As Integer = 1 To Data.Length - 1
            If Data(i) > 0 Then
                sb.Append(i)
                sb.Append(" ")
                sb.Append(Data(i).ToString(CultureInfo.InvariantCulture))
                sb.Append("  ")
            End If
        Next

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Matches any IGan whose ToArray has the same length and exactly equal values slot by slot. No
    ''' tolerance is applied, so 33.3333 and 33.33330001 differ, and a NaN slot makes an instance
    ''' unequal even to itself.
    ''' </summary>
    Public Overrides Function Equals(other As Object) As Boolean Implements IGan.Equals

        Dim otherGan As IGan = TryCast(other, IGan)

        If otherGan Is Nothing Then
            Return False
        End If

        Dim compare = otherGan.ToArray()

        If compare Is Nothing Then
            Return False
        End If

        ' A length mismatch is rejected before the loop so that compare(n) never runs past the end
        ' of the other array.
        If compare.Length <> Data.Length Then
            Return False
        End If

        For n As Integer = 0 To Data.Length - 1
            If compare(n) <> Data(n) Then
                Return False
            End If
        Next

        Return True
    End Function


    ''' <summary>
    ''' Copies the values into a fresh 59-slot instance, so the clone and this one share no array
    ''' and can be changed independently.
    ''' </summary>
    Public Function Clone() As IGan Implements IGan.Clone
        Dim copy As Gan = New Gan()
        For n As Integer = 0 To Data.Length - 1
            copy.Data(n) = Data(n)
        Next
        Return copy
    End Function

End Class
