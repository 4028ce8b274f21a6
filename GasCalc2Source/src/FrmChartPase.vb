' On load, the form copies the title, the axis titles and the first curve of the chart passed to
' it into its own ZedGraph control, drawing that curve with circle symbols.
Imports ZedGraph

Public Class FrmChartPase

    Private zedGraphC As ZedGraph.ZedGraphControl
    Private language As ClsMultiLanguage
    Friend Sub New(ByVal zedGraphC As ZedGraph.ZedGraphControl)
        InitializeComponent()
        Me.zedGraphC = zedGraphC
    End Sub

    Private Sub FrmChartPase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Built with Nothing, the form shows its chart unchanged.
        If Me.zedGraphC IsNot Nothing Then
            Dim g As GraphPane = ZedGraphPhaseS.GraphPane
            g.Title.Text = zedGraphC.GraphPane.Title.Text
            g.XAxis.Title.Text = zedGraphC.GraphPane.XAxis.Title.Text
            g.YAxis.Title.Text = zedGraphC.GraphPane.YAxis.Title.Text

            ' The source chart must hold at least one curve, and only curve 0 is taken.
            ZedGraphPhaseS.GraphPane.AddCurve(zedGraphC.GraphPane.CurveList(0).Label.Text, zedGraphC.GraphPane.CurveList(0).Points, zedGraphC.GraphPane.CurveList(0).Color, SymbolType.Circle)
            ' Recomputes the axis ranges for the newly added points.
            ZedGraphPhaseS.AxisChange()

        End If
    End Sub
End Class
