' Extends ICalculation with a settable IGan input and two read-only IGan results.
Imports GasCalc

Public Interface IGanCalculation
    Inherits ICalculation

    Property InputGan As IGan
    ReadOnly Property OutputGanFilter As IGan
    ReadOnly Property OutputGan As IGan
End Interface
