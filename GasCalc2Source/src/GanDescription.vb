''' <summary>
''' Holds five text fields that describe a gas analysis: gas name, sampling point, sampling time,
''' analysis ID and analyst. The parameterless constructor leaves every field Nothing, to be filled
''' through the read-write properties. The other constructor copies the values once from a
''' GasAnalysis.GasRow, so later changes to that row do not reach this object. The sampling time is
''' kept as a string, whatever type the row's SamplingTime holds. No field is validated.
''' </summary>
Friend Class GanDescription
    Private _GasName As String
    Private _SamplingPoint As String
    Private _SamplingDate As String
    Private _AnalysisID As String
    Private _AnalysedBy As String

    Public Sub New()

    End Sub

    Public Sub New(ByVal gas As GasAnalysis.GasRow)
        Me._GasName = gas.Name
        Me._SamplingPoint = gas.SamplingPoint
        Me._SamplingDate = gas.SamplingTime
        Me._AnalysisID = gas.AnalysisID
        Me._AnalysedBy = gas.AnalysedBy
    End Sub


    Public Property GD_GasName() As String
        Get
            Return Me._GasName
        End Get
        Set(ByVal value As String)
            Me._GasName = value
        End Set
    End Property

    Public Property GD_SamplingPoint() As String
        Get
            Return Me._SamplingPoint
        End Get
        Set(ByVal value As String)
            Me._SamplingPoint = value
        End Set
    End Property

    Public Property GD_SamplingDate() As String
        Get
            Return Me._SamplingDate
        End Get
        Set(ByVal value As String)
            Me._SamplingDate = value
        End Set
    End Property

    Public Property GD_AnalysisID() As String
        Get
            Return Me._AnalysisID
        End Get
        Set(ByVal value As String)
            Me._AnalysisID = value
        End Set
    End Property


    Public Property GD_AnalysedBy() As String
        Get
            Return Me._AnalysedBy
        End Get
        Set(ByVal value As String)
            Me._AnalysedBy = value
        End Set
    End Property

End Class
