Imports System.Threading
Imports System.Windows.Forms
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Report ▸ Print: the layout ReportFrame picks and the tables it fills, and the extended
''' calculation's choice of outputs. Forms are shown, so these run under Xvfb.
''' </summary>
<Collection("GasCalc2")>
Public Class ReportTests
    Private Shared Function DemoGas() As GasAnalysis.GasRow
        ' The demo file is reloaded on every call, so each test starts from the first gas of
        ' example.xga whatever earlier tests did.
        ClsSettings.CurrentOpenFileName = FrmGasCalc.App.LicenseHandler.FullPath & "example.xga"
        Return clsGasAnalysis.CurrentAnalysis.Gas(0)
    End Function

    ''' <summary>
    ''' Runs the calculation on the demo gas as CalculationControl does and waits for it.
    ''' </summary>
    Private Shared Function Run(Of T As ICalculation)(calc As T, gas As GasAnalysis.GasRow) As T
        Dim done As New ManualResetEventSlim()
        ' The handler is attached before the start so that a quick finish is not missed.
        AddHandler calc.CalculationFinished, Sub(s, e) done.Set()
        ' Only IGanCalculation implementations get the converted gas, and it has to be set before
        ' StartCalculation.
        If TypeOf calc Is IGanCalculation Then DirectCast(calc, IGanCalculation).InputGan = clsGasAnalysis.ConvertToGAN(gas)
        calc.StartCalculation()
        ' Wait blocks for up to 60000 ms, one minute, and the test then fails instead of hanging.
        Assert.True(done.Wait(60000), "calculation did not finish")
        Return calc
    End Function

    ''' <summary>
    ''' Shows the frame (its Load picks the layout) and returns the layout's resource name, which
    ''' the program must hold.
    ''' </summary>
    Private Shared Function Layout(frame As ReportFrame) As String
        ' The layout is chosen in Load, which runs on Show, so the resource name can only be read
        ' after showing.
        frame.Show()
        Dim name = frame.Controls.OfType(Of ReportViewer)().Single().LocalReport.ReportEmbeddedResource
        frame.Close()
        ' A null result would mean the chosen name matches no embedded report in the program
        ' assembly.
        Assert.NotNull(GetType(ReportFrame).Assembly.GetManifestResourceInfo(name))
        Return name
    End Function

    <Fact>
    Public Sub GasCalculationFillsValuesInputsAndComposition()
        Dim gas = DemoGas()
        Dim heater = Run(New HeaterCalculation(), gas)
        Using frame As New ReportFrame(gas, heater)
            Dim data = frame.DataSetGAN
            ' Printed values are the calculation's formatted strings, in the same order, and each
            ' must also parse as a Double.
            Assert.Equal(heater.OutputArguments.Select(Function(a) a.FormatedValue), data.CalculateValues.Select(Function(r) r.Value))
            Assert.All(data.CalculateValues, Sub(r) Double.Parse(r.Value))
            Assert.Equal(heater.InputArguments.Count, data.UserInput.Count)
            ' Skip(1) leaves out the first element of the converted array, and the composition
            ' table holds one row per remaining nonzero entry, so five nonzero components give
            ' five rows.
            Assert.Equal(clsGasAnalysis.ConvertToGAN(gas).ToArray().Skip(1).Count(Function(x) x <> 0), data.GanDetails.Count)
            Assert.Equal(heater.Description, data.ReportLanguage(0).TableCalcValues_Title)
            Assert.Equal("GasCalc2.Source.ReportWithGan.rdlc", Layout(frame))
        End Using
        ' With bar/°C the printed unit goes with the printed value.
        FrmGasCalc.ConvertUnitsToBarAndC = True
        ' Try/Finally resets the shared flag so later tests in the collection see the default
        ' units again.
        Try
            Using frame As New ReportFrame(gas, heater)
                ' With the flag on, at least one unit is °C and no value is still printed in K.
                Assert.Contains("°C", frame.DataSetGAN.CalculateValues.Select(Function(r) r.Unit))
                Assert.DoesNotContain("K", frame.DataSetGAN.CalculateValues.Select(Function(r) r.Unit))
            End Using
        Finally
            FrmGasCalc.ConvertUnitsToBarAndC = False
        End Try
    End Sub

    <Fact>
    Public Sub GasAloneListsTheCompositionAndOtherCalculationsDoNot()
        Dim gas = DemoGas()
        ' Passing Nothing as the calculation prints the composition alone, with no calculated
        ' values and no inputs.
        Using frame As New ReportFrame(gas, Nothing)
            Assert.NotEqual(0, frame.DataSetGAN.GanDetails.Count)
            Assert.Equal(0, frame.DataSetGAN.CalculateValues.Count + frame.DataSetGAN.UserInput.Count)
            Assert.Equal("GasCalc2.Source.ReportGanAlone.rdlc", Layout(frame))
        End Using
        ' This calculation's report carries values but no composition table, which selects the
        ' layout without GAN.
        Using frame As New ReportFrame(gas, Run(New CO2HsRhoCalculation(), gas))
            Assert.Equal(0, frame.DataSetGAN.GanDetails.Count)
            Assert.NotEqual(0, frame.DataSetGAN.CalculateValues.Count)
            Assert.Equal("GasCalc2.Source.ReportWithoutGan.rdlc", Layout(frame))
        End Using
    End Sub

    <Fact>
    Public Sub TableCalculationPrintsBeforeAndAfterItsFirstRun()
        Dim gas = DemoGas()
        Dim combustion As New CombustionCalculation()
        Using frame As New ReportFrame(gas, combustion)
            ' Before the first run the combustion table is empty, yet the plain GAN layout is
            ' still chosen.
            Assert.Equal(0, frame.DataSetGAN.Table7.Count)
            Assert.Equal("GasCalc2.Source.ReportWithGan.rdlc", Layout(frame))
        End Using
        ' The same object is reused, so the second frame sees the results of this run.
        Run(combustion, gas)
        Using frame As New ReportFrame(gas, combustion)
            Assert.Equal(6, frame.DataSetGAN.Table7.Count)
            Assert.Equal("N2", frame.DataSetGAN.Table7(0).Col1)
            ' The calculation's last column title becomes the heading Table7_Col7.
            Assert.Equal(combustion.ColumnProperties.Last().Title, frame.DataSetGAN.ReportLanguage(0).Table7_Col7)
            Assert.Equal("GasCalc2.Source.ReportWithGanWithTable7.rdlc", Layout(frame))
        End Using
    End Sub

    <Fact>
    Public Sub DiagramKeepsItsTitleAndCurveTitleApart()
        Dim gas = DemoGas()
        Dim phase = Run(New GergPhaseCalculation(), gas)
        Using frame As New ReportFrame(gas, phase)
            Dim texts = frame.DataSetGAN.ReportLanguage(0)
            ' Diagram title and curve title go to separate report-language fields.
            Assert.Equal(phase.DiagramTitle, texts.Chart_Title)
            Assert.Equal(phase.DiagramCurveTitle, texts.Chart_CurveTitle)
            ' Each diagram point becomes one DiagramData row.
            Assert.Equal(phase.DiagramData.Count, frame.DataSetGAN.DiagramData.Count)
            Assert.Equal("GasCalc2.Source.ReportWithGanWithDiagram.rdlc", Layout(frame))
        End Using
    End Sub

    ''' <summary>
    ''' Unchecking an output in FrmPrintExtended leaves it out of the report and is remembered in
    ''' the settings for the next print.
    ''' </summary>
    <Fact>
    Public Sub ExtendedPrintRemembersTheChosenOutputs()
        Dim gas = DemoGas()
        Dim extended As New ExtendCalculation()
        Dim first As LocalizedArgument = extended.OutputArguments.First()
        ' The stored print choice for the first output is found by its LocalizationLookup key, and
        ' no such row may exist yet.
        Dim stored = ClsSettings.Instance.ExtendedReport.Cast(Of Settings.ExtendedReportRow)().FirstOrDefault(Function(r) r.Funktionsname = first.LocalizationLookup)
        ' before stays Nothing when there was no row, which lets the Finally choose between
        ' deleting the row and restoring its old value.
        Dim before As Object = If(stored Is Nothing, Nothing, CObj(stored.WirdGedruckt))
        Try
            Dim selected As ICollection(Of LocalizedArgument)
            Using dialog As New FrmPrintExtended(extended.OutputArguments)
                AddHandler dialog.Shown, Sub()
                                             ' Inside Shown, the first row's check cell is cleared
                                             ' and Next is clicked, which closes the dialog with
                                             ' OK.
                                             dialog.DataGridView1ExtPrint.Rows(0).Cells(dialog.ColumnCheck.Name).Value = False
                                             dialog.CmdNext.PerformClick()
                                         End Sub
                Assert.Equal(DialogResult.OK, dialog.ShowDialog())
                selected = dialog.SelectedOutput
            End Using
            ' Exactly the unchecked output is missing, and all the others remain.
            Assert.DoesNotContain(first, selected)
            Assert.Equal(extended.OutputArguments.Count - 1, selected.Count)

            Using dialog As New FrmPrintExtended(extended.OutputArguments)
                ' Cancelling must still report the earlier choice, which shows that it was
                ' remembered in the settings.
                AddHandler dialog.Shown, Sub() dialog.CmdCancel.PerformClick()
                Assert.Equal(DialogResult.Cancel, dialog.ShowDialog())
                Assert.Equal(selected, dialog.SelectedOutput)
            End Using

            ' Handing the selection to ReportFrame limits CalculateValues to those outputs and
            ' picks the extended layout.
            Using frame As New ReportFrame(gas, extended, selected)
                Assert.Equal(selected.Count, frame.DataSetGAN.CalculateValues.Count)
                Assert.Equal("GasCalc2.Source.ReportExtended.rdlc", Layout(frame))
            End Using
        Finally
            ' First rather than FirstOrDefault, because the dialog is expected to have written
            ' this row.
            Dim row = ClsSettings.Instance.ExtendedReport.Cast(Of Settings.ExtendedReportRow)().First(Function(r) r.Funktionsname = first.LocalizationLookup)
            ' This puts the settings row back as it was found, so other tests and later prints are
            ' unaffected.
            If before Is Nothing Then row.Delete() Else row.WirdGedruckt = CBool(before)
        End Try
    End Sub
End Class
