' Tree node that carries an ICalculation alongside the localization key and image index it hands
' to its base; the calculation is fixed at construction.
Imports GasCalc

Public Class CalculationTreeNode
    Inherits LocalizedTreeNode

    Private _Calculation As ICalculation


    Public Sub New(localizationLookup As String, imgIndex As Int32, calc As ICalculation)
        MyBase.New(localizationLookup, imgIndex)
        RefreshLanguage()
        _Calculation = calc
    End Sub


    Public ReadOnly Property Calculation As ICalculation
        Get
            Return _Calculation
        End Get
    End Property

End Class
