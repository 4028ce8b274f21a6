' Supplies one plotted curve: diagram, curve and axis titles plus its points as PointF values.
Imports GasCalc

Public Interface IDiagramOutput
    ReadOnly Property DiagramTitle As String
    ReadOnly Property DiagramCurveTitle As String
    ReadOnly Property DiagramXTitle As String
    ReadOnly Property DiagramYTitle As String
    ReadOnly Property DiagramData As ICollection(Of PointF)
End Interface
