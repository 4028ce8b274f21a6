Imports GasCalc

''' <summary>
''' Joint interface to all gas calculations regardless of their input and 
''' output format.
''' </summary>
Public Interface ICalculation
    ''' <summary>
    ''' Localized text that explains the role of the calculation and the 
    ''' meaning of its output.
    ''' </summary>
    ReadOnly Property Description As String

    ''' <summary>
    ''' Inputs and outputs use different argument types: CalculationArgument for inputs,
    ''' LocalizedArgument for outputs.
    ''' </summary>
    ReadOnly Property InputArguments As ICollection(Of CalculationArgument)
    ReadOnly Property OutputArguments As ICollection(Of LocalizedArgument)

    ReadOnly Property ShowModuleNameInOutputTable As Boolean


    ''' <summary>
    ''' The Sub returns nothing, so completion is only signalled through CalculationFinished;
    ''' callers should read OutputArguments after that event.
    ''' </summary>
    Sub StartCalculation()

    ''' <summary>
    ''' Event raised when the calculation is completed
    ''' </summary>
    Event CalculationFinished As EventHandler(Of EventArgs)

End Interface
