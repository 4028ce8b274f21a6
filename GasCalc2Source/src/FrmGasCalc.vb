' Runs the main window: a tree selects gas-analysis actions or calculations, a grid lists the
' gases of the open analysis file, and a details panel shows either the selected gas or a
' calculation control fed with it. Menu items mostly just select a tree node, so
' TreeView1_AfterSelect dispatches new, edit, copy, delete and every calculation. All of these act
' on the shared clsGasAnalysis.CurrentGas, which the grid selection sets. File and edit actions
' depend on the license state. The form also localizes its texts, registers the Excel add-in in
' per-user Office options, opens example workbooks and switches display units.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms


Public Class FrmGasCalc
    ''' <summary>
    ''' Seventeen slots (0 to 16), so the example menu numbers 1 to 16 index the array directly.
    ''' Slot 0 is not read by any caller in this class. The order must match the
    ''' MenuItem_Excel_ExampleNN handlers and SetExcelExamplesEnabled.
    ''' </summary>
    Private Shared _ExampleFiles_EN As String() = New String(16) {"", "Example 01 Gas Properties.xlsx", "Example 02 Combustion.xlsx", _
        "Example 03 CO2 Emission factor.xlsx", "Example 04 Methane Number.xlsx", "Example 05 SGERG.xlsx", "Example 06 AGA8.xlsx", _
        "Example 07 GERG2008.xlsx", "Example 08 GWater.xlsx", "Example 09 Transport Properties.xlsx", "Example 10 Compressor.xlsx", _
        "Example 11 Heater.xlsx", "Example 12 Conversion of Gas Analyses.xlsx", "Example 13 K factor correction(G685).xlsx", _
        "Example 14 Mixing of 2 Gases.xlsm", "Example 15 Orifice Plate.xlsx", "Example 16 LNG Transport.xlsx"}
    ''' <summary>
    ''' German counterpart of _ExampleFiles_EN, with the same slot numbering. GetExampleFileName
    ''' picks it only when the language identifier is "DE". It must keep the same length and order
    ''' as the English list.
    ''' </summary>
    Private Shared _ExampleFiles_DE As String() = New String(16) {"", "Beispiel 01 Gaskennwerte.xlsx", "Beispiel 02 Verbrennung.xlsx", _
        "Beispiel 03 CO2 Emissionsfaktor.xlsx", "Beispiel 04 Methanzahl.xlsx", "Beispiel 05 SGERG.xlsx", "Beispiel 06 AGA8.xlsx", _
        "Beispiel 07 GERG2008.xlsx", "Beispiel 08 GWater.xlsx", "Beispiel 09 Transportgrößen.xlsx", "Beispiel 10 Verdichter.xlsx", _
        "Beispiel 11 Vorwärmer.xlsx", "Beispiel 12 Umrechnung Gasanalysen.xlsx", "Beispiel 13 K-Zahl Korrektur(G685).xlsx", _
        "Beispiel 14 Mischung von 2 Gasen.xlsm", "Beispiel 15 Blendengleichung.xlsx", "Beispiel 16 LNG Transport.xlsx"}

    ''' <summary>
    ''' Shared application object. The license checks in this form read its LicenseHandler, and Load
    ''' uses it to build the demo gases for the sum check.
    ''' </summary>
    Friend Shared App As New GasCalc.Application
    Friend Shared FunktionsUebersicht As New ClsFunktionsUebersicht

#Region "####################    Menü                                    ####################"

#Region "####################    Dim                                     ####################"
    
    ''' <summary>
    ''' Language menu entries in the order returned by ClsMultiLanguage.getLanguageList.
    ''' wSetMenuItemToEnable needs this array, so wAddLanguageListToMenuItem must run before
    ''' initLanguageVars.
    ''' </summary>
    Private menuLang As MenuItem()

    ''' <summary>
    ''' Shared display-unit switch, set only by the two Units menu handlers. False goes with the
    ''' MPa/K item being checked and True with the bar/°C item.
    ''' </summary>
    Friend Shared ConvertUnitsToBarAndC As Boolean
    ''' <summary>
    ''' Window title prefix built from the major and minor parts of the application version.
    ''' wSetLicenceMessageIntoRightStatusBarAndMyFrameTitleText and ShowLimitedFunctionsDialog
    ''' append license wording to it.
    ''' </summary>
    Private FRAMETITLETEXT As String = "GasCalc " & String.Format("{0}.{1}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor) & " ®"
    ''' <summary>
    ''' Custom status bar that replaces the designer's StatusBar1, which is hidden. Panel 0 holds
    ''' context text, 1 the progress bar, 2 the license text and 3 the open file name.
    ''' </summary>
    Private MyStatusBar As ProgressStatus = New ProgressStatus
#End Region '##################################################################################################




#End Region '##################################################################################################


#Region "####################    Constructor, Destructor & Load & FormClosing ####################"
    ''' <summary>
    ''' The order of these steps matters. The file name from the command line is stored before the
    ''' list loads. The language menu must exist before initLanguageVars reads menuLang. The status
    ''' bar panels must exist before the license text is written into panel 2.
    ''' </summary>
    Public Sub New()


        ' Only the first command-line argument is used; any others are ignored.
        If My.Application.CommandLineArgs.Count > 0 Then
            ClsSettings.CurrentOpenFileName = My.Application.CommandLineArgs.Item(0)
        End If
        'This call is required by the Windows Form Designer.
        InitializeComponent()


        Me.Text = FRAMETITLETEXT

        wLoadGANListe()
        wAddLanguageListToMenuItem(MILanguage)
        wLoadStatusBar()
        initLanguageVars()
        ' Runs on every start, so stale registrations of the old add-in file are removed before
        ' the user can enable the current one.
        DisableOldExcelAddIn()
        CheckLicense()
    End Sub

    ''' <summary>
    ''' The tree is built here, not in the constructor, and both top-level groups start expanded.
    ''' </summary>
    Private Sub FrmGasCalc_Load(sender As Object, e As EventArgs) Handles Me.Load
        BuildTree()

        ' we test whether the values in the enumeration will give us a valid result
        For Each v As GasCalc.DemoGan In [Enum].GetValues(GetType(GasCalc.DemoGan))
            Dim x As GasCalc.IGan = App.CreateDemoGan(v)

            If Math.Abs(100 - x.Sum) > 0.00001 Then
                Debugger.Break()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Closing is cancelled only when there are unsaved changes and the user answers No to the
    ''' discard prompt.
    ''' </summary>
    Private Sub FrmGasCalc_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If clsGasAnalysis.HasChanges AndAlso Not AskToContinue() Then
            e.Cancel = True
        End If
    End Sub

#End Region


#Region "####################    Events & Functions                      ####################"
    ''' <summary>
    ''' Rebuilds the whole tree from scratch. Top-level node 0 is the gas-analysis group, and node 1
    ''' holds the calculations. Each CalculationTreeNode carries its own ICalculation instance,
    ''' which ShowCalculation hands to the details control. The numbers passed with each node are
    ''' image indexes.
    ''' </summary>
    Private Sub BuildTree()
        Me.TreeView1.Nodes.Clear()
        ' The first top-level node must keep New, Edit, Copy and Delete as children 0 to 3.
        ' TreeView1_AfterSelect and the MINewAnalysis, MIEdit, MICopy and MIDelete handlers find
        ' these actions by index, so reordering them changes which action runs.
        Me.TreeView1.Nodes.AddRange(New TreeNode() {New LocalizedTreeNode("FrmGasCalc_Menu_Gan", 2, New TreeNode() {New LocalizedTreeNode("FrmGasCalc_Menu_GanNew", 0), New LocalizedTreeNode("FrmGasCalc_Menu_GanEdit", 1), New LocalizedTreeNode("FrmGasCalc_Menu_GanCopy", 4), New LocalizedTreeNode("FrmGasCalc_Menu_GanDelete", 3)}), New LocalizedTreeNode("FrmGasCalc_Menu_Calc", 5, New TreeNode() {New LocalizedTreeNode("FrmGasCalc_Menu_CalcGprop", 10, New TreeNode() {New CalculationTreeNode("FrmGasCalc_Menu_CalcGpropRefFixed", 7, New GasPropCalculationFixed), New CalculationTreeNode("FrmGasCalc_Menu_CalcGpropRefVariable", 7, New GasPropCalculationVariable)}), New CalculationTreeNode("FrmGasCalc_Menu_CalcComb", 7, New CombustionCalculation), New LocalizedTreeNode("FrmGasCalc_Menu_CalcCO2", 10, New TreeNode() {New CalculationTreeNode("FrmGasCalc_Menu_CalcCO2X21", 7, New CO2Calculation), New CalculationTreeNode("FrmGasCalc_Menu_CalcCO2HsRho", 7, New CO2HsRhoCalculation)}), New LocalizedTreeNode("FrmGasCalc_Menu_CalcMnum", 10, New TreeNode() {New CalculationTreeNode("FrmGasCalc_Menu_CalcMnumX21", 7, New MNumX21Calculation), New CalculationTreeNode("FrmGasCalc_Menu_CalcMnumHsRho", 7, New MNumHsRhoCalculation)}), New LocalizedTreeNode("FrmGasCalc_Menu_CalcSgerg", 10, New TreeNode() {New CalculationTreeNode("FrmGasCalc_Menu_CalcSgergPT", 7, New SGergX21Calculation), New CalculationTreeNode("FrmGasCalc_Menu_CalcSgergHsRho", 7, New SGergHsRhoCalculation)}), New CalculationTreeNode("FrmGasCalc_Menu_CalcAga8", 7, New AGA8Calculation), New LocalizedTreeNode("FrmGasCalc_Menu_CalcGerg", 10, New TreeNode() {New CalculationTreeNode("FrmGasCalc_Menu_CalcGergPhys", 7, New GergPhysCalculation), New CalculationTreeNode("FrmGasCalc_Menu_CalcGergFlash", 7, New GergFlashCalculation), New CalculationTreeNode("FrmGasCalc_Menu_CalcGergPhase", 7, New GergPhaseCalculation)}), New LocalizedTreeNode("FrmGasCalc_Menu_CalcGWater", 10, New TreeNode() {New CalculationTreeNode("FrmGasCalc_Menu_CalcGWaterCont", 7, New GWaterContCalculation), New CalculationTreeNode("FrmGasCalc_Menu_CalcGWaterDew", 7, New GWaterDewCalculation)}), New LocalizedTreeNode("FrmGasCalc_Menu_CalcTranprop", 10, New TreeNode() {New CalculationTreeNode("FrmGasCalc_Menu_CalcTranpropPT", 7, New TranPropPTCalculation), New CalculationTreeNode("FrmGasCalc_Menu_CalcTranpropDT", 7, New TranPropDTCalculation)}), New LocalizedTreeNode("FrmGasCalc_Menu_CalcCompress", 10, New TreeNode() {New CalculationTreeNode("FrmGasCalc_Menu_CalcCompressA", 7, New CompressorACalculation), New CalculationTreeNode("FrmGasCalc_Menu_CalcCompressB", 7, New CompressorBCalculation), New CalculationTreeNode("FrmGasCalc_Menu_CalcCompressC", 7, New CompressorCCalculation)}), New CalculationTreeNode("CalcNameFull_CalcHeater", 7, New HeaterCalculation), New CalculationTreeNode("FrmGasCalc_Menu_CalcOrifice", 7, New OrificeCalculation), New CalculationTreeNode("FrmGasCalc_Menu_CalcExtend", 12, New ExtendCalculation)})})
        ' Only the two top-level groups are expanded. Nested calculation groups such as the
        ' gas-property or compressor variants stay collapsed.
        Me.TreeView1.Nodes(0).Expand()
        Me.TreeView1.Nodes(1).Expand()
    End Sub


    ''' <summary>
    ''' Only a single selected row updates the shared current gas; with zero or several rows it
    ''' keeps its last value. Every control in the details panel is refreshed: calculation controls
    ''' get the row converted to a gas-analysis object, and the details control gets the raw row.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged
        Dim rows As DataGridViewSelectedRowCollection = DirectCast(sender, DataGridView).SelectedRows
        If rows.Count = 1 Then
            clsGasAnalysis.CurrentGas = CType(CType(rows.Item(0).DataBoundItem, DataRowView).Row, GasAnalysis.GasRow)
            For Each c As Control In Me.PanelDetails.Controls
                Dim cc As CalculationControl = TryCast(c, CalculationControl)
                If cc IsNot Nothing Then
                    cc.Gan = clsGasAnalysis.ConvertToGAN(clsGasAnalysis.CurrentGas)
                Else
                    Dim cd As GanDetailsControl = TryCast(c, GanDetailsControl)
                    If cd IsNot Nothing Then
                        cd.Gan = clsGasAnalysis.CurrentGas
                    End If
                End If
            Next
            ' The status text shows the gas name only while the gas-analysis root node is
            ' selected. When a calculation is selected, panel 0 keeps that calculation's
            ' description.
            If Me.TreeView1.SelectedNode IsNot Nothing AndAlso Me.TreeView1.Nodes(0) Is Me.TreeView1.SelectedNode Then
                Me.wSetStatusBarText(clsGasAnalysis.CurrentGas.Name)
            End If
        Else
            ' With no single row selected, for example right after wLoadGANListe clears the
            ' selection, the status text is blanked while the root node is selected.
            If Me.TreeView1.SelectedNode IsNot Nothing AndAlso Me.TreeView1.Nodes(0) Is Me.TreeView1.SelectedNode Then
                Me.wSetStatusBarText(String.Empty)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Negative indexes come from header cells, so the bounds check makes a header double-click do
    ''' nothing. Cell double-clicks call Edit directly rather than through the tree.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDoubleClick
        If e.ColumnIndex >= 0 AndAlso e.ColumnIndex < Me.DataGridView1.ColumnCount AndAlso e.RowIndex >= 0 AndAlso e.RowIndex < Me.DataGridView1.RowCount Then
            Edit()
        End If
    End Sub

    Private Sub TreeView1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TreeView1.KeyPress
        ' Enter toggles the selected node between expanded and collapsed. Marking it handled stops
        ' the key from being processed any further.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            If Me.TreeView1.SelectedNode.IsExpanded Then
                Me.TreeView1.SelectedNode.Collapse()
            Else
                Me.TreeView1.SelectedNode.Expand()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Central dispatcher for the tree. Each action node first calls ShowGanDetails, which moves
    ''' the selection back to the root node. That raises this handler once more for the root, and it
    ''' also means a later click on the same action counts as a new selection and runs the action
    ''' again. The menu handlers depend on this by selecting the action nodes.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect


        If Me.TreeView1.Nodes(0) Is Me.TreeView1.SelectedNode Then
            ShowGanDetails()
        ElseIf Me.TreeView1.Nodes(0).Nodes(0) Is Me.TreeView1.SelectedNode Then
            ShowGanDetails()
            NewAnalysis()
        ElseIf Me.TreeView1.Nodes(0).Nodes(1) Is Me.TreeView1.SelectedNode Then
            ShowGanDetails()
            Edit()
        ElseIf Me.TreeView1.Nodes(0).Nodes(2) Is Me.TreeView1.SelectedNode Then
            ShowGanDetails()
            Copy()
        ElseIf Me.TreeView1.Nodes(0).Nodes(3) Is Me.TreeView1.SelectedNode Then
            ShowGanDetails()
            Delete()
        ElseIf TypeOf Me.TreeView1.SelectedNode Is CalculationTreeNode Then
            ShowCalculation(DirectCast(Me.TreeView1.SelectedNode, CalculationTreeNode).Calculation)
        End If


    End Sub

    ''' <summary>
    ''' Reuses an existing calculation control and only swaps its calculation, so the current gas
    ''' and layout stay in place. The panel is cleared and a new control built only when it holds
    ''' something else, such as the gas details view. Pack runs in both cases.
    ''' </summary>
    Private Sub ShowCalculation(ByVal calc As ICalculation)
        wSetStatusBarText(calc.Description)
        Dim calcControl As CalculationControl = Nothing
        For Each c As Control In Me.PanelDetails.Controls
            calcControl = TryCast(c, CalculationControl)
            If calcControl IsNot Nothing Then
                Exit For
            End If
        Next
        If calcControl Is Nothing Then
            Me.SuspendLayout()
            For Each c As Control In Me.PanelDetails.Controls
                c.Dispose()
            Next
            Me.PanelDetails.Controls.Clear()
            ' A new control takes the current gas at creation time. Later grid selections reach it
            ' through DataGridView1_SelectionChanged.
            calcControl = New CalculationControl With {
                .Dock = DockStyle.Fill,
                .Site = Me.PanelDetails.Site,
                .Gan = clsGasAnalysis.ConvertToGAN(clsGasAnalysis.CurrentGas)
            }
            Me.PanelDetails.Controls.Add(calcControl)
            Me.ResumeLayout()
        End If
        calcControl.Calculation = calc
        calcControl.Pack()
    End Sub

    ''' <summary>
    ''' Always replaces the panel contents with a new details control bound to the current gas row,
    ''' even if one is already shown.
    ''' </summary>
    Private Sub ShowGanDetails()
        For Each c As Control In Me.PanelDetails.Controls
            c.Dispose()
        Next
        Me.PanelDetails.Controls.Clear()
        Dim details As New GanDetailsControl With {
            .Dock = DockStyle.Fill,
            .Gan = clsGasAnalysis.CurrentGas
        }
        Me.PanelDetails.Controls.Add(details)
        ' Moving the selection back to the root lets the same action node be chosen again. It
        ' raises AfterSelect for the root when another node was selected.
        Me.TreeView1.SelectedNode = Me.TreeView1.Nodes(0)
        ' With no current gas, for example after a delete, the status text is cleared instead of
        ' reading a name from a missing row.
        Me.wSetStatusBarText(If(details.Gan Is Nothing, String.Empty, details.Gan.Name))
    End Sub


    ''' <summary>
    ''' Selects the calculation node stored in a menu item's Tag, so the normal AfterSelect path
    ''' shows it. Items whose Tag is not a CalculationTreeNode are ignored.
    ''' </summary>
    Private Sub TreeNodeGeneratedMenuItemClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim gen As CalculationTreeNode = TryCast(DirectCast(sender, MenuItem).Tag, CalculationTreeNode)
        If gen IsNot Nothing Then
            Me.TreeView1.SelectedNode = gen
        End If
    End Sub



    ''' <summary>
    ''' The four gas menu actions select the matching child of node 0 instead of calling the action.
    ''' AfterSelect then shows the gas details and runs it. The indexes 0 to 3 must match the child
    ''' order in BuildTree.
    ''' </summary>
    Private Sub MINewAnalysis_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MINewAnalysis.Click
        Me.TreeView1.SelectedNode = Me.TreeView1.Nodes(0).Nodes(0)
    End Sub
    Private Sub MIEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIEdit.Click
        Me.TreeView1.SelectedNode = Me.TreeView1.Nodes(0).Nodes(1)
    End Sub
    Private Sub MICopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MICopy.Click
        Me.TreeView1.SelectedNode = Me.TreeView1.Nodes(0).Nodes(2)
    End Sub
    Private Sub MIDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIDelete.Click
        Me.TreeView1.SelectedNode = Me.TreeView1.Nodes(0).Nodes(3)
    End Sub


    Private Sub MIOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIOpen.Click
        LoadFile()
    End Sub

    Private Sub MISave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MISave.Click
        SaveFile()
    End Sub
    Private Sub MenuItemExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem2.Click
        ExitProg()
    End Sub

    ''' <summary>
    ''' Selecting the gas-analysis root shows the details of the current gas through AfterSelect.
    ''' </summary>
    Private Sub listenContextMenuGAN(ByVal sender As Object, ByVal e As EventArgs)
        Me.TreeView1.SelectedNode = Me.TreeView1.Nodes(0)
    End Sub

    Private Sub MenuItemSaveAs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MISaveAs.Click
        SaveFileAs()
    End Sub


    ''' <summary>
    ''' Clears the loaded analysis and its file name only when there is nothing unsaved or the user
    ''' agrees to discard it.
    ''' </summary>
    Private Sub MINewDatabase_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MINewDatabase.Click
        If Not clsGasAnalysis.HasChanges OrElse AskToContinue() Then
            clsGasAnalysis.ClearAnalysisAndFileName()
        End If
    End Sub

    ''' <summary>
    ''' The license states are compared as integers, so any state at or above Valid allows the
    ''' action; lower states show the short limited-functions notice. The list is reloaded after the
    ''' modal dialog whatever the user chose in it.
    ''' </summary>
    Private Sub NewAnalysis()
        If CInt(App.LicenseHandler.MaximumModuleState) >= CInt(GasCalc.LicenseState.Valid) Then
            Dim NewGan As New FrmNeuEditCopy(Me, New ClsFunktionsUebersicht)
            NewGan.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_GanNew")
            NewGan.ShowDialog()
            wLoadGANListe()
        Else
            ShowLimitedFunctionsDialog()
        End If

    End Sub
    ''' <summary>
    ''' Does nothing when no gas is selected. The True argument opens the dialog in edit mode on the
    ''' selected row, where Copy passes False.
    ''' </summary>
    Private Sub Edit()
        If CInt(App.LicenseHandler.MaximumModuleState) >= CInt(GasCalc.LicenseState.Valid) Then
            If Not clsGasAnalysis.CurrentGas Is Nothing Then
                Dim NewGan As New FrmNeuEditCopy(Me, New ClsFunktionsUebersicht, clsGasAnalysis.CurrentGas, True)
                NewGan.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_GanEdit")
                NewGan.ShowDialog()
                wLoadGANListe()
            End If
        Else
            ShowLimitedFunctionsDialog()
        End If


    End Sub
    ''' <summary>
    ''' Same flow as Edit, but with False so the dialog works on a copy of the selected gas; the
    ''' list is reloaded afterwards to show the result.
    ''' </summary>
    Private Sub Copy()
        If CInt(App.LicenseHandler.MaximumModuleState) >= CInt(GasCalc.LicenseState.Valid) Then
            If Not clsGasAnalysis.CurrentGas Is Nothing Then
                Dim NewGan As New FrmNeuEditCopy(Me, New ClsFunktionsUebersicht, clsGasAnalysis.CurrentGas, False)
                NewGan.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_GanCopy")
                NewGan.ShowDialog()
                wLoadGANListe()
            End If
        Else
            ShowLimitedFunctionsDialog()

        End If

    End Sub
    ''' <summary>
    ''' Asks for confirmation using the gas id, removes the row, clears the current gas and reloads
    ''' the list. Clearing CurrentGas first means the rebuilt panels do not point at the removed
    ''' row.
    ''' </summary>
    Private Sub Delete()

        If CInt(App.LicenseHandler.MaximumModuleState) >= CInt(GasCalc.LicenseState.Valid) Then
            If Not clsGasAnalysis.CurrentGas Is Nothing Then
                Dim currentGasRow As GasAnalysis.GasRow = clsGasAnalysis.CurrentGas
                If currentGasRow IsNot Nothing Then
                    ' Any answer other than Yes leaves the gas in place.
                    If New ClsMessage(103, CStr(currentGasRow.Gas_Id)).Message() <> MsgBoxResult.Yes Then
                        Exit Sub
                    End If

                    clsGasAnalysis.RemoveGas(currentGasRow)
                    clsGasAnalysis.CurrentGas = Nothing
                    wLoadGANListe()
                End If
            End If
        Else
            ShowLimitedFunctionsDialog()

        End If


    End Sub
    ''' <summary>
    ''' Checks for unsaved changes before the dialog opens, so cancelling the prompt leaves the
    ''' loaded analysis untouched. Only one .xga file can be chosen.
    ''' </summary>
    Private Sub LoadFile()
        If CInt(App.LicenseHandler.MaximumModuleState) >= CInt(GasCalc.LicenseState.Valid) Then
            If Not clsGasAnalysis.HasChanges OrElse AskToContinue() Then
                Dim myFD As New OpenFileDialog With {
                    .Multiselect = False,
                    .Filter = "XML Gas Analysis|*.xga"
                }
                If myFD.ShowDialog() = DialogResult.OK Then
                    ' The new name must be stored before ReLoadFile, which is called without
                    ' arguments. If ClsSettings raises PropertyChanged, FileChanged updates the
                    ' file panel of the status bar.
                    ClsSettings.CurrentOpenFileName = myFD.FileName
                    clsGasAnalysis.ReLoadFile()
                    wLoadGANListe()
                End If
            End If
        Else
            ShowLimitedFunctionsDialog()

        End If

    End Sub
    ''' <summary>
    ''' Saves under the current file name. A write-protected file gets its own message, and any
    ''' other error shows the file name and the exception text. Both error paths then fall back to
    ''' Save As, so the user can choose another location.
    ''' </summary>
    Private Sub SaveFile()
        If CInt(App.LicenseHandler.MaximumModuleState) >= CInt(GasCalc.LicenseState.Valid) Then
            Try
                clsGasAnalysis.SaveFile(ClsSettings.CurrentOpenFileName)
                wLoadGANListe()
            Catch x As UnauthorizedAccessException
                Dim Text As String = ClsMultiLanguage.getItemNameFor("ErrorMessageWriteProtectedFile")
                Dim Caption As String = ClsMultiLanguage.getItemNameFor("ErrorCaptionWriteProtectedFile")
                MessageBox.Show(Text, Caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                SaveFileAs()
            Catch ex As Exception
                Dim Text As String = String.Format(ClsMultiLanguage.getItemNameFor("ErrorMessageCouldNotSaveFile"), ClsSettings.CurrentOpenFileName, ex.Message)
                Dim Caption As String = ClsMultiLanguage.getItemNameFor("ErrorCaptionCouldNotSaveFile")
                MessageBox.Show(Text, Caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                SaveFileAs()
            End Try
        Else
            ShowLimitedFunctionsDialog()

        End If

    End Sub
    ''' <summary>
    ''' The dialog starts with the current file name. A failed save only shows a message; it does
    ''' not reopen the dialog or reload the list.
    ''' </summary>
    Private Sub SaveFileAs()
        If CInt(App.LicenseHandler.MaximumModuleState) >= CInt(GasCalc.LicenseState.Valid) Then
            Dim mySFD As New SaveFileDialog
            mySFD.Filter = "XML Gas Analysis|*.xga"
            mySFD.FileName = ClsSettings.CurrentOpenFileName
            If mySFD.ShowDialog() = DialogResult.OK Then
                Try
                    clsGasAnalysis.SaveFile(mySFD.FileName)
                Catch ex As Exception
                    Dim Text As String = String.Format(ClsMultiLanguage.getItemNameFor("ErrorMessageCouldNotSaveFile"), mySFD.FileName, ex.Message)
                    Dim Caption As String = ClsMultiLanguage.getItemNameFor("ErrorCaptionCouldNotSaveFile")
                    MessageBox.Show(Text, Caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        Else
            ShowLimitedFunctionsDialog()

        End If

    End Sub

    ''' <summary>
    ''' Returns True only for Yes, which is also the default button. Callers treat True as
    ''' permission to discard the unsaved changes.
    ''' </summary>
    Private Function AskToContinue() As Boolean

        Dim Text As String = ClsMultiLanguage.getItemNameFor("ErrorMessageUnsavedChanges")
        Dim Caption As String = ClsMultiLanguage.getItemNameFor("ErrorCaptionUnsavedChanges")
        If MessageBox.Show(Text, Caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            Return True
        Else
            Return False
        End If


    End Function

    ''' <summary>
    ''' Shows a short notice window with the frame title plus part 2 of the "$"-separated license
    ''' messages. For a message text "a$b$c$d", Split gives "c" at index 2. The window has zero
    ''' client height, stays on top for one second while the UI thread sleeps, and is then disposed.
    ''' </summary>
    Private Sub ShowLimitedFunctionsDialog()

        Dim myWorking As FrmWorking
        myWorking = New FrmWorking(Me)
        myWorking.Text = Me.FRAMETITLETEXT & "  " & Split(ClsMultiLanguage.getItemNameFor("LicenceMessages"), "$")(2)


        myWorking.ClientSize = New System.Drawing.Size(340, 0)
        myWorking.TopMost = True
        myWorking.Show()
        System.Threading.Thread.Sleep(1000)
        myWorking.Dispose()

    End Sub


    Private Sub ExitProg()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Prints a report for the current gas together with the calculation in the details panel. When
    ''' the panel shows gas details, calc stays Nothing and the report gets only the gas. Without a
    ''' current gas nothing happens.
    ''' </summary>
    Private Sub MIPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIPrint.Click
        Dim gan As GasAnalysis.GasRow = clsGasAnalysis.CurrentGas
        Dim cc As CalculationControl = Nothing
        Dim calc As ICalculation = Nothing
        If gan IsNot Nothing Then
            For Each c As Control In Me.PanelDetails.Controls
                cc = TryCast(c, CalculationControl)
                If cc IsNot Nothing Then
                    calc = cc.Calculation
                    Exit For
                End If
            Next
            Dim report As ReportFrame
            ' Extended calculations first ask which outputs to include, and Cancel aborts
            ' printing. Every other calculation prints with its default output.
            If TypeOf calc Is ExtendCalculation Then
                Dim frmExtended As New FrmPrintExtended(calc.OutputArguments)

                If frmExtended.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If

                report = New ReportFrame(gan, calc, frmExtended.SelectedOutput)
            Else
                report = New ReportFrame(gan, calc)
            End If

            report.ShowDialog()
        End If
    End Sub

#End Region

#Region "####################    Menü Events Help                        ####################"

    ''' <summary>
    ''' The help PDFs are expected under StartupPath\Help\&lt;language&gt;\. For language "EN" this
    ''' opens ...\Help\EN\1_User_manual_EN.pdf with the program associated with PDF files. A missing
    ''' file or handler shows the exception message instead of crashing.
    ''' </summary>
    Private Sub MenuItemUserManual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemUserManual.Click

        Dim Language As String = ClsMultiLanguage.LanguageIdentifier

        Try
            Process.Start(System.Windows.Forms.Application.StartupPath & "\Help\" & Language & "\1_User_manual_" & Language & ".pdf")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Same pattern as the user manual, with the functional survey document for the current
    ''' language.
    ''' </summary>
    Private Sub MenuItemFunc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemFunc.Click

        Dim Language As String = ClsMultiLanguage.LanguageIdentifier

        Try
            Process.Start(System.Windows.Forms.Application.StartupPath & "\Help\" & Language & "\2_Functional_survey_" & Language & ".pdf")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Same pattern, with the application range document for the current language.
    ''' </summary>
    Private Sub MenuItemAppArea_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemAppArea.Click

        Dim Language As String = ClsMultiLanguage.LanguageIdentifier

        Try
            Process.Start(System.Windows.Forms.Application.StartupPath & "\Help\" & Language & "\3_Application_range_" & Language & ".pdf")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Same pattern, with the gas component assignment document for the current language.
    ''' </summary>
    Private Sub MenuItemAllocation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemAllocation.Click

        Dim Language As String = ClsMultiLanguage.LanguageIdentifier

        Try
            Process.Start(System.Windows.Forms.Application.StartupPath & "\Help\" & Language & "\4_Assignment_gas_components_" & Language & ".pdf")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub MenuItemLiterature_Click(sender As Object, e As EventArgs) Handles MenuItemLiterature.Click
        Dim literature As New FrmLiterature(Me)
        literature.ShowDialog()
    End Sub
    ''' <summary>
    ''' The wait cursor covers the construction of the info form and the whole modal dialog. It is
    ''' reset only after the dialog closes.
    ''' </summary>
    Private Sub MIInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIInfo.Click
        Me.Cursor = Cursors.WaitCursor
        Dim infoFrom As FrmInfo = New FrmInfo()
        infoFrom.ShowDialog(Me)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub MILicense_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MILicense.Click
        App.LicenseHandler.FormLicense()
    End Sub

#End Region


    ''''''''''''Statusleiste initialisieren ''''


#Region "####################    Statusleiste                            ####################"
    ''' <summary>
    ''' Builds the four panels of the custom status bar and puts it where the hidden designer status
    ''' bar was docked. Panel 0 has a fixed width of 250, panel 1 a fixed 200 for the progress bar,
    ''' panel 2 stretches, and panel 3 sizes to the file name.
    ''' </summary>
    Private Sub wLoadStatusBar()
        Dim myP0 As New StatusBarPanel
        Dim myP1 As New StatusBarPanel
        Dim myP2 As New StatusBarPanel
        Dim myP3 As New StatusBarPanel

        myP0.Text = ""
        myP0.Width = 250

        ' Panel 2 starts with the designer label's text. The license wording replaces it later in
        ' wSetLicenceMessageIntoRightStatusBarAndMyFrameTitleText.
        myP2.Text = Me.Status2.Text

        myP1.AutoSize = StatusBarPanelAutoSize.None
        myP1.Width = 200
        myP2.AutoSize = StatusBarPanelAutoSize.Spring
        myP3.AutoSize = StatusBarPanelAutoSize.Contents

        With MyStatusBar
            .Panels.Add(myP0)
            .Panels.Add(myP1)
            .Panels.Add(myP2)
            .Panels.Add(myP3)
            .ShowPanels = True

            .setProgressBar = 1 '' hier einstellen, welches Panel den Fortschrittsbalken aufnimmt
            .progressBar.Minimum = 0
            .progressBar.Maximum = 100

        End With
        MyStatusBar.Dock = Me.StatusBar1.Dock
        Me.StatusBar1.Visible = False
        Me.Controls.Add(MyStatusBar)
        MyStatusBar.progressBar.Value = 0
        ' The handler is attached before the manual call, so later file-name changes reach
        ' FileChanged. The manual call shows the name that was set from the command line, or "New
        ' File", immediately.
        AddHandler ClsSettings.PropertyChanged, AddressOf Me.FileChanged
        FileChanged(Nothing, New System.ComponentModel.PropertyChangedEventArgs("CurrentOpenFileName"))
    End Sub
    Private Sub wSetStatusBarText(ByVal text As String)
        Me.MyStatusBar.Panels(0).Text = text
    End Sub
    ''' <summary>
    ''' Reacts only to CurrentOpenFileName; other property changes are ignored. A null or empty name
    ''' shows "New File". Otherwise the panel shows only the file name, and the tooltip shows the
    ''' full path.
    ''' </summary>
    Private Sub FileChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
        If e.PropertyName = "CurrentOpenFileName" Then
            If String.IsNullOrEmpty(ClsSettings.CurrentOpenFileName) Then
                Me.MyStatusBar.Panels(3).Text = "New File"
                Me.MyStatusBar.Panels(3).ToolTipText = ""
            Else
                Me.MyStatusBar.Panels(3).Text = IO.Path.GetFileName(ClsSettings.CurrentOpenFileName)
                Me.MyStatusBar.Panels(3).ToolTipText = ClsSettings.CurrentOpenFileName
            End If
        End If
    End Sub
#End Region


    '''''''''''' Labels und DataGridView anpassen ! ''''
    Private Sub wLoadGANListe()

        ' The columns are set up before rebinding, and the selection is cleared afterwards. A
        ' clear or changed selection raises SelectionChanged, which updates the detail controls or
        ' blanks the status text.
        clsGasAnalysis.InitGasTableColumns(Me.DataGridView1)
        Me.DataGridView1.DataSource = clsGasAnalysis.CurrentAnalysis.Gas
        Me.DataGridView1.ClearSelection()

    End Sub
    ''' <summary>
    ''' Fixed widths for the first five columns. It assumes InitGasTableColumns has already created
    ''' at least five columns, which the constructor order ensures because wLoadGANListe runs before
    ''' initLanguageVars.
    ''' </summary>
    Private Sub wSetPropertiesForDataGridView1()
        With Me.DataGridView1
            .Columns(0).Width = 50
            .Columns(1).Width = 150
            .Columns(2).Width = 120
            .Columns(3).Width = 110
            .Columns(4).Width = 100
        End With
    End Sub


    '''''''''''' Sprache anpassen '''''''''''

#Region "####################    Sprache vorbereiten                     ####################"

    'Sprache beim Start initialisieren

    Private Sub initLanguageVars()

        wSetMenuItemToEnable()
        wSetLanguage()

    End Sub

    ''' <summary>
    ''' Applies the current language to the tree, the menus, the labels and grid widths, and then
    ''' the license text in the title and status bar. It runs at start-up and after every language
    ''' switch.
    ''' </summary>
    Private Sub wSetLanguage()

        wSetTreeLanguage()
        wSetMenuLanguage()
        wSetAdvancedComponentLanguage()
        wSetLicenceMessageIntoRightStatusBarAndMyFrameTitleText()
    End Sub

    Private Sub wSetTreeLanguage()
        Me.LblInfoMenuLinks.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_LblInfoMenuLinks")
        For Each node As TreeNode In Me.TreeView1.Nodes
            Me.RefreshLanguage(node)
        Next
    End Sub

    ''' <summary>
    ''' Walks the tree depth first and lets each LocalizedTreeNode reload its own text. Plain
    ''' TreeNode entries are skipped, but their children are still visited.
    ''' </summary>
    Private Sub RefreshLanguage(ByVal node As TreeNode)
        Dim locN As LocalizedTreeNode = TryCast(node, LocalizedTreeNode)
        If locN IsNot Nothing Then
            locN.RefreshLanguage()
        End If
        For Each n As TreeNode In node.Nodes
            RefreshLanguage(n)
        Next
    End Sub
    ''' <summary>
    ''' Copies the localized text from a LocalizedTreeNode stored in the item's Tag, then recurses
    ''' into sub-items. Items without such a Tag keep their text.
    ''' </summary>
    Private Sub RefreshLanguage(ByVal item As MenuItem)
        Dim locN As LocalizedTreeNode = TryCast(item.Tag, LocalizedTreeNode)
        If locN IsNot Nothing Then
            item.Text = locN.Text
        End If
        For Each n As MenuItem In item.MenuItems
            RefreshLanguage(n)
        Next
    End Sub

    Private Sub wSetMenuLanguage()
        Me.MIGasanalusisOben1.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Gan")
        Me.MINewAnalysis.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_GanNew")
        Me.MIEdit.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_GanEdit")
        Me.MICopy.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_GanCopy")
        Me.MIDelete.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_GanDelete")
        Me.MINewDatabase.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_NewDatabase")
        Me.MISave.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_GanSave")
        Me.MIOpen.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_GanOpen")
        Me.MISaveAs.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_GanSaveAs")
        Me.MenuItem2.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_GanExit")
        Me.MIReportOben3.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Report")
        Me.MIPrint.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_ReportPrint")
        Me.MILanguage.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_ViewLanguage")
        Me.MIHelpOben6.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Help")
        Me.MIHelpF1.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Help")
        Me.MenuItemUserManual.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_HelpHelpUserManual")
        Me.MenuItemFunc.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_HelpHelpFunction")
        Me.MenuItemAppArea.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_HelpHelpAppArea")
        Me.MenuItemAllocation.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_HelpHelpAllocation")
        Me.MenuItemLiterature.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_HelpLiterature")
        Me.MIInfo.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_HelpInfo")
        Me.MILicense.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_HelpLicence")

        Me.MIUnits.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Units")
        Me.MIUnits_bar_C.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Units_bar_C")
        Me.MIUnits_MPa_K.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Units_MPa_K")

        Me.MenuItem_Excel.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Excel")
        Me.MenuItem_Excel_EnableAddIn.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Excel_EnableAddIn")
        Me.MenuItem_Excel_DisableAddIn.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Excel_DisableAddIn")
        Me.MenuItem_Excel_Example01.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Excel_Example01")
        Me.MenuItem_Excel_Example02.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Excel_Example02")
        Me.MenuItem_Excel_Example03.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Excel_Example03")
        Me.MenuItem_Excel_Example04.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Excel_Example04")
        Me.MenuItem_Excel_Example05.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Excel_Example05")
        Me.MenuItem_Excel_Example06.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Excel_Example06")
        Me.MenuItem_Excel_Example07.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Excel_Example07")
        Me.MenuItem_Excel_Example08.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Excel_Example08")
        Me.MenuItem_Excel_Example09.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Excel_Example09")
        Me.MenuItem_Excel_Example10.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Excel_Example10")
        Me.MenuItem_Excel_Example11.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Excel_Example11")
        Me.MenuItem_Excel_Example12.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Excel_Example12")
        Me.MenuItem_Excel_Example13.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Excel_Example13")
        Me.MenuItem_Excel_Example14.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Excel_Example14")
        Me.MenuItem_Excel_Example15.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Excel_Example15")
        Me.MenuItem_Excel_Example16.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Excel_Example16")
    End Sub


    Private Sub wSetAdvancedComponentLanguage()
        Me.Label9.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Label9")

        wSetPropertiesForDataGridView1()
    End Sub

    ''' <summary>
    ''' Checks the license string for "Demo", then "Test", then "Full", and the first match wins.
    ''' Demo and Test put their wording into both the title and status panel 2; Test also appends
    ''' the end date of the test period. Full changes only the status panel, and any other license
    ''' text changes nothing.
    ''' </summary>
    Private Sub wSetLicenceMessageIntoRightStatusBarAndMyFrameTitleText()
        If ClsStart.licence.IndexOf("Demo") <> -1 Then 'wir sind in der Lizenzversion Demo
            Me.Text = Nothing
            Me.Text = FRAMETITLETEXT & "  " & Split(ClsMultiLanguage.getItemNameFor("LicenceMessages"), "$")(2)

            MyStatusBar.Panels(2).Text = Split(ClsMultiLanguage.getItemNameFor("LicenceMessages"), "$")(2)
        ElseIf ClsStart.licence.IndexOf("Test") <> -1 Then
            Me.Text = Nothing
            Me.Text = FRAMETITLETEXT & "  " & Split(ClsMultiLanguage.getItemNameFor("LicenceMessages"), "$")(3) & " " & ClsStart.endTestDate

            MyStatusBar.Panels(2).Text = Split(ClsMultiLanguage.getItemNameFor("LicenceMessages"), "$")(3) & " " & ClsStart.endTestDate
        ElseIf ClsStart.licence.IndexOf("Full") <> -1 Then
            MyStatusBar.Panels(2).Text = Split(ClsMultiLanguage.getItemNameFor("LicenceMessages"), "$")(1)
        End If
    End Sub

    ''' <summary>
    ''' Creates one menu entry per available language, using the language identifier itself as the
    ''' entry text. wMenuLanguage_Click relies on this because it uses that text as the new
    ''' identifier.
    ''' </summary>
    Private Sub wAddLanguageListToMenuItem(ByRef menuItem As MenuItem)

        Dim sLC As String() = ClsMultiLanguage.getLanguageList()
        Dim myEnd As Integer = sLC.Length

        ReDim menuLang(myEnd - 1)
        For i As Integer = 0 To myEnd - 1

            menuLang(i) = New MenuItem(sLC(i))
            menuLang(i).Index = i
            menuItem.MenuItems.Add(menuLang(i))
            AddHandler menuLang(i).Click, AddressOf Me.wMenuLanguage_Click

        Next

    End Sub
    Private Sub wMenuLanguage_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The clicked entry's text becomes the active language identifier for every later
        ' getItemNameFor lookup.
        ClsMultiLanguage.LanguageIdentifier = DirectCast(sender, MenuItem).Text

        ' The gas list is built anew with headers in the new language (its selection refreshes
        ' the details panel), and the tree selection runs again for the status text.
        wLoadGANListe()
        wSetMenuItemToEnable()
        wSetLanguage()
        ' Passing Nothing for the event arguments works because the handler only reads the tree's
        ' selected node.
        TreeView1_AfterSelect(Me.TreeView1, Nothing)
    End Sub

    ''' <summary>
    ''' Entries from index 2 onward are enabled except the current language, which cannot be chosen
    ''' again, and "RU", which is always disabled. For the identifiers "DE", "EN" and "RU" with "EN"
    ''' active, only "DE" stays clickable. Entries 0 and 1 are never changed here.
    ''' </summary>
    Private Sub wSetMenuItemToEnable()
        For i As Integer = 2 To menuLang.Length - 1
            If menuLang(i).Text = ClsMultiLanguage.LanguageIdentifier Then
                menuLang(i).Enabled = False
            Else
                menuLang(i).Enabled = True
            End If
            If menuLang(i).Text = "RU" Then
                menuLang(i).Enabled = False
            End If
        Next
    End Sub
#End Region

#Region "####################    Excel ADD-IN                            ####################"

    Private ReadOnly Property InstalledExcelVersions(ByVal localMachine As Microsoft.Win32.RegistryKey) As ICollection(Of String)
        Get
            Dim keyName As String = "SOFTWARE\Microsoft\Office\"
            If keyName.Length < 1 Then
                Return (New List(Of String))
            End If
            ' Returns the version keys under Office that contain an Excel subkey, such as "16.0";
            ' key names compare without case, as the registry does. If the Office key is missing,
            ' the list is empty.
            Using subkey As Microsoft.Win32.RegistryKey = localMachine.OpenSubKey(keyName)
                If subkey Is Nothing Then
                    Return (New List(Of String))
                End If
                Dim result As New List(Of String)
                For Each vers As String In subkey.GetSubKeyNames()
                    Using versSubkey As Microsoft.Win32.RegistryKey = subkey.OpenSubKey(vers)
                        For Each sub_ As String In versSubkey.GetSubKeyNames()
                            If String.Equals(sub_, "Excel", StringComparison.OrdinalIgnoreCase) Then
                                result.Add(vers)
                            End If
                        Next
                    End Using
                Next
                Return (result)
            End Using
        End Get
    End Property

    ''' <summary>
    ''' Checks the 32-bit registry view first and the 64-bit view second. True means at least one
    ''' Office version key in either view has an Excel subkey.
    ''' </summary>
    Private ReadOnly Property IsExcelInstalled As Boolean
        Get
            Using localMachine As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
                If InstalledExcelVersions(localMachine).Count > 0 Then
                    Return True
                End If
            End Using

            Using localMachine As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
                If InstalledExcelVersions(localMachine).Count > 0 Then
                    Return True
                End If
            End Using

            Return False
        End Get
    End Property

    ''' <summary>
    ''' The add-in files are expected next to the running assembly. The x64 flag picks between the
    ''' 64-bit file and the 32-bit file.
    ''' </summary>
    Private Function GetExcelAddInPath(ByVal x64 As Boolean) As String
        If x64 Then
            Return System.IO.Path.GetDirectoryName([Assembly].GetExecutingAssembly.Location) & "\GasCalcAddIn64.xll"
        Else
            Return System.IO.Path.GetDirectoryName([Assembly].GetExecutingAssembly.Location) & "\GasCalcAddIn.xll"
        End If
    End Function

    'The AddIn is no longer compatible with this version.
    'If there is an old version of the AddIn enabled and you enable the new one, it will not work correcty.
    'Therefore we will search for and disable any old registrations of the AddIn and also remove the menu entries.
    Private Sub DisableOldExcelAddIn()

        Using myLocalMachine As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
            ' Only the 32-bit registry views are searched. Every per-user OPEN value whose path
            ' ends in the old .xla file name, with or without a closing quote, is deleted.
            For Each excelVersion In InstalledExcelVersions(myLocalMachine)

                Dim optionsKeyname As String = "SOFTWARE\Microsoft\Office\" & excelVersion & "\Excel\Options"

                Using myCurrentUser As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.CurrentUser, Microsoft.Win32.RegistryView.Registry32)
                    Using myOptionsKey As Microsoft.Win32.RegistryKey = myCurrentUser.OpenSubKey(optionsKeyname, True)
                        If myOptionsKey Is Nothing Then Continue For
                        ' GetValueNames returns an array, so deleting values inside this loop does
                        ' not disturb the enumeration.
                        For Each valName In myOptionsKey.GetValueNames()
                            If valName.StartsWith("open", StringComparison.OrdinalIgnoreCase) Then
                                Dim val = myOptionsKey.GetValue(valName)
                                If val IsNot Nothing Then
                                    Dim sVal As String = val.ToString()
                                    If sVal.EndsWith("GasCalc.xla", StringComparison.OrdinalIgnoreCase) OrElse sVal.EndsWith("GasCalc.xla""", StringComparison.OrdinalIgnoreCase) Then
                                        myOptionsKey.DeleteValue(valName)
                                    End If
                                End If
                            End If
                        Next
                    End Using
                End Using
            Next
        End Using

    End Sub

    ''' <summary>
    ''' True when any per-user value whose name starts with "open" (ignoring case) ends with either
    ''' add-in file name. The closing-quote variants match the quoted paths that EnableExcelAddIn
    ''' writes. Versions without an Options key count as not enabled.
    ''' </summary>
    Private Function IsExcelAddInEnabled(ByVal currentUser As Microsoft.Win32.RegistryKey, ByVal excelVersion As String) As Boolean

        Dim OptionsKeyname As String = "SOFTWARE\Microsoft\Office\" & excelVersion & "\Excel\Options"

        Using myOptionsKey As Microsoft.Win32.RegistryKey = currentUser.OpenSubKey(OptionsKeyname)
            If myOptionsKey Is Nothing Then Return False
            For Each valName In myOptionsKey.GetValueNames()
                If valName.StartsWith("open", StringComparison.OrdinalIgnoreCase) Then
                    Dim val = myOptionsKey.GetValue(valName)
                    If val IsNot Nothing Then
                        Dim sVal As String = val.ToString()
                        If sVal.EndsWith("GasCalcAddIn.xll", StringComparison.OrdinalIgnoreCase) OrElse sVal.EndsWith("GasCalcAddIn.xll""", StringComparison.OrdinalIgnoreCase) _
                        OrElse sVal.EndsWith("GasCalcAddIn64.xll", StringComparison.OrdinalIgnoreCase) OrElse sVal.EndsWith("GasCalcAddIn64.xll""", StringComparison.OrdinalIgnoreCase) Then
                            Return True
                        End If
                    End If
                End If
            Next
        End Using

        Return False
    End Function

    ''' <summary>
    ''' Checks every installed version in the 32-bit views and then in the 64-bit views, and stops
    ''' at the first enabled registration. The Excel menu uses it to decide which of Enable or
    ''' Disable is offered.
    ''' </summary>
    Private ReadOnly Property IsExcelAddInEnabledForMenu As Boolean
        Get

            Using myLocalMachine As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
                Using myCurrentUser As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.CurrentUser, Microsoft.Win32.RegistryView.Registry32)
                    For Each excelVersion In InstalledExcelVersions(myLocalMachine)
                        If IsExcelAddInEnabled(myCurrentUser, excelVersion) Then
                            Return True
                        End If
                    Next
                End Using
            End Using

            Using myLocalMachine As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
                Using myCurrentUser As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.CurrentUser, Microsoft.Win32.RegistryView.Registry64)
                    For Each excelVersion In InstalledExcelVersions(myLocalMachine)
                        If IsExcelAddInEnabled(myCurrentUser, excelVersion) Then
                            Return True
                        End If
                    Next
                End Using
            End Using

            Return False
        End Get
    End Property

    ''' <summary>
    ''' Appends a new OPEN value after the highest existing one, so entries for other add-ins are
    ''' kept. Names whose suffix is not an integer are ignored when finding the highest number.
    ''' Nothing is written when the version has no Options key for this user.
    ''' </summary>
    Private Sub EnableExcelAddIn(ByVal currentUser As Microsoft.Win32.RegistryKey, ByVal x64 As Boolean, ByVal excelVersion As String)

        Dim OptionsKeyname As String = "SOFTWARE\Microsoft\Office\" & excelVersion & "\Excel\Options"

        Using myOptionsKey As Microsoft.Win32.RegistryKey = currentUser.OpenSubKey(OptionsKeyname, True)

            If myOptionsKey Is Nothing Then
                Return
            End If

            ' retrieve last options number
            Dim maxNumber = -1
            Dim name As String

            For Each valName In myOptionsKey.GetValueNames()
                If valName.StartsWith("open", StringComparison.OrdinalIgnoreCase) Then
                    name = valName
                    If name.Length = 4 Then
                        maxNumber = 0
                    Else
                        Dim number As Integer
                        If Integer.TryParse(name.Substring(4), number) Then
                            maxNumber = Math.Max(maxNumber, number)
                        End If
                    End If
                End If
            Next

            ' With no OPEN values, maxNumber stays -1 and the new name is plain "OPEN". If only
            ' OPEN1 and OPEN3 exist, maxNumber is 3 and the new name is "OPEN4".
            Dim addNumber = maxNumber + 1

            Dim valueName = "OPEN"
            If addNumber > 0 Then
                valueName += addNumber.ToString(Globalization.CultureInfo.InvariantCulture)
            End If

            ' The path is written inside double quotes. This is why the enable and disable checks
            ' also accept a value ending in the file name followed by a quote.
            myOptionsKey.SetValue(valueName, """" & GetExcelAddInPath(x64) & """")
        End Using

    End Sub

    ''' <summary>
    ''' Removes every OPEN value that points at either add-in file, in 32-bit or 64-bit form, quoted
    ''' or not. Other add-ins' entries are left alone.
    ''' </summary>
    Private Sub DisableExcelAddIn(ByVal currentUser As Microsoft.Win32.RegistryKey, ByVal excelVersion As String)

        Dim OptionsKeyname As String = "SOFTWARE\Microsoft\Office\" & excelVersion & "\Excel\Options"

        Using myOptionsKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(OptionsKeyname, True)
            If myOptionsKey Is Nothing Then Return

            For Each valName In myOptionsKey.GetValueNames()


                If valName.StartsWith("open", StringComparison.OrdinalIgnoreCase) Then
                    Dim val = myOptionsKey.GetValue(valName)
                    If val IsNot Nothing Then
                        Dim sVal As String = val.ToString()
                        If sVal.EndsWith("GasCalcAddIn.xll", StringComparison.OrdinalIgnoreCase) OrElse sVal.EndsWith("GasCalcAddIn.xll""", StringComparison.OrdinalIgnoreCase) _
                        OrElse sVal.EndsWith("GasCalcAddIn64.xll", StringComparison.OrdinalIgnoreCase) OrElse sVal.EndsWith("GasCalcAddIn64.xll""", StringComparison.OrdinalIgnoreCase) Then
                            myOptionsKey.DeleteValue(valName)
                        End If
                    End If
                End If
            Next

        End Using

    End Sub

    ''' <summary>
    ''' Enables each example item only when value is True and its workbook exists for the current
    ''' language. A False value disables all sixteen items.
    ''' </summary>
    Private Sub SetExcelExamplesEnabled(ByVal value As Boolean)
        SetExcelExampleEnabledIfFileExists(Me.MenuItem_Excel_Example01, 1, value)
        SetExcelExampleEnabledIfFileExists(Me.MenuItem_Excel_Example02, 2, value)
        SetExcelExampleEnabledIfFileExists(Me.MenuItem_Excel_Example03, 3, value)
        SetExcelExampleEnabledIfFileExists(Me.MenuItem_Excel_Example04, 4, value)
        SetExcelExampleEnabledIfFileExists(Me.MenuItem_Excel_Example05, 5, value)
        SetExcelExampleEnabledIfFileExists(Me.MenuItem_Excel_Example06, 6, value)
        SetExcelExampleEnabledIfFileExists(Me.MenuItem_Excel_Example07, 7, value)
        SetExcelExampleEnabledIfFileExists(Me.MenuItem_Excel_Example08, 8, value)
        SetExcelExampleEnabledIfFileExists(Me.MenuItem_Excel_Example09, 9, value)
        SetExcelExampleEnabledIfFileExists(Me.MenuItem_Excel_Example10, 10, value)
        SetExcelExampleEnabledIfFileExists(Me.MenuItem_Excel_Example11, 11, value)
        SetExcelExampleEnabledIfFileExists(Me.MenuItem_Excel_Example12, 12, value)
        SetExcelExampleEnabledIfFileExists(Me.MenuItem_Excel_Example13, 13, value)
        SetExcelExampleEnabledIfFileExists(Me.MenuItem_Excel_Example14, 14, value)
        SetExcelExampleEnabledIfFileExists(Me.MenuItem_Excel_Example15, 15, value)
        SetExcelExampleEnabledIfFileExists(Me.MenuItem_Excel_Example16, 16, value)
    End Sub

    Private Sub SetExcelExampleEnabledIfFileExists(ByVal menuItem As MenuItem, ByVal number As Integer, ByVal value As Boolean)
        If value AndAlso IO.File.Exists(GetExampleFileName(number)) Then
            menuItem.Enabled = True
        Else
            menuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the file in Excel through the newest version that has the add-in enabled, using the
    ''' 64-bit registry view first and the 32-bit view second. Once a version is found in a view,
    ''' the method returns whether or not it could start the program. It reaches the 32-bit view
    ''' only when no enabled version exists in the 64-bit view.
    ''' </summary>
    Private Sub StartExcel(ByVal file As String)

        Using localMachine As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
            Using currentUser As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.CurrentUser, Microsoft.Win32.RegistryView.Registry64)
                Dim excelVersion As String = getMaxExcelVersion(localMachine, currentUser)
                If excelVersion <> "0.0" Then
                    Dim installRootKeyname As String = "SOFTWARE\Microsoft\Office\" & excelVersion & "\Excel\InstallRoot"

                    Using installRootKey As Microsoft.Win32.RegistryKey = localMachine.OpenSubKey(installRootKeyname)

                        If installRootKey Is Nothing Then Return
                        Dim pathObj = installRootKey.GetValue("Path")
                        If pathObj Is Nothing Then Return

                        ' Starts EXCEL.EXE from the version's InstallRoot path and passes the
                        ' workbook path in quotes, so paths with spaces stay one argument.
                        Process.Start(pathObj.ToString() & "\EXCEL.EXE", """" & file & """")
                        Return
                    End Using
                End If
            End Using
        End Using

        Using localMachine As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
            Using currentUser As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.CurrentUser, Microsoft.Win32.RegistryView.Registry32)
                Dim excelVersion As String = getMaxExcelVersion(localMachine, currentUser)
                If excelVersion <> "0.0" Then
                    Dim installRootKeyname As String = "SOFTWARE\Microsoft\Office\" & excelVersion & "\Excel\InstallRoot"

                    Using installRootKey As Microsoft.Win32.RegistryKey = localMachine.OpenSubKey(installRootKeyname)

                        If installRootKey Is Nothing Then Return
                        Dim pathObj = installRootKey.GetValue("Path")
                        If pathObj Is Nothing Then Return
                        Process.Start(pathObj.ToString() & "\EXCEL.EXE", """" & file & """")
                        Return
                    End Using
                End If

            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns the highest numeric version key that has the add-in enabled for this user, or "0.0"
    ''' when there is none. StartExcel treats "0.0" as "none found". For enabled versions "15.0" and
    ''' "16.0" the result is "16.0"; non-numeric keys are skipped.
    ''' </summary>
    Private Function getMaxExcelVersion(ByVal localMachine As Microsoft.Win32.RegistryKey, ByVal currentUser As Microsoft.Win32.RegistryKey) As String
        Dim excelVersion = "0.0"
        For Each versionNumbers In Me.InstalledExcelVersions(localMachine)
            If IsExcelAddInEnabled(currentUser, versionNumbers) Then
                If IsNumeric(versionNumbers) Then
                    If CDbl(excelVersion) < CDbl(versionNumbers) Then
                        excelVersion = versionNumbers
                    End If
                End If
            End If
        Next
        Return excelVersion
    End Function

    ''' <summary>
    ''' Number must be 1 to 16 to name a workbook. The "DE" identifier, matched without case,
    ''' selects the German list and the Examples\DE folder; every other language uses the English
    ''' list. For number 4 in English this gives &lt;assembly folder&gt;\Examples\EN\Example 04
    ''' Methane Number.xlsx.
    ''' </summary>
    Private Function GetExampleFileName(ByVal number As Integer) As String
        Dim fn As String
        If String.Equals(ClsMultiLanguage.LanguageIdentifier, "DE", StringComparison.OrdinalIgnoreCase) Then
            fn = System.IO.Path.GetDirectoryName([Assembly].GetExecutingAssembly.Location) & "\Examples\DE\" & _ExampleFiles_DE(number)
        Else
            fn = System.IO.Path.GetDirectoryName([Assembly].GetExecutingAssembly.Location) & "\Examples\EN\" & _ExampleFiles_EN(number)
        End If
        Return fn
    End Function

    ''' <summary>
    ''' The registry is read again each time the menu opens, so changes made outside the program
    ''' appear. The examples are enabled only while Disable is offered, which means an add-in
    ''' registration exists. Without Excel, every item is disabled.
    ''' </summary>
    Private Sub MenuItem_Excel_Popup(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Excel.Popup
        If IsExcelInstalled Then
            Me.MenuItem_Excel_DisableAddIn.Enabled = IsExcelAddInEnabledForMenu
            Me.MenuItem_Excel_EnableAddIn.Enabled = Not IsExcelAddInEnabledForMenu
            SetExcelExamplesEnabled(Me.MenuItem_Excel_DisableAddIn.Enabled)
        Else
            Me.MenuItem_Excel_DisableAddIn.Enabled = False
            Me.MenuItem_Excel_EnableAddIn.Enabled = False
            SetExcelExamplesEnabled(False)
        End If
    End Sub

    ''' <summary>
    ''' Runs for every installed version in both registry views. Existing registrations are removed
    ''' first, so repeated enabling does not pile up OPEN values. The 64-bit view gets the 64-bit
    ''' add-in path and the 32-bit view gets the 32-bit path.
    ''' </summary>
    Private Sub MenuItem_Excel_EnableAddIn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Excel_EnableAddIn.Click

        Using localMachine As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
            Using currentUser As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.CurrentUser, Microsoft.Win32.RegistryView.Registry64)
                For Each excelVersion In InstalledExcelVersions(localMachine)
                    DisableExcelAddIn(currentUser, excelVersion)
                    EnableExcelAddIn(currentUser, True, excelVersion)
                Next
            End Using
        End Using

        Using localMachine As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
            Using currentUser As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.CurrentUser, Microsoft.Win32.RegistryView.Registry32)
                For Each excelVersion In InstalledExcelVersions(localMachine)
                    DisableExcelAddIn(currentUser, excelVersion)
                    EnableExcelAddIn(currentUser, False, excelVersion)
                Next
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Removes the add-in registrations for every installed version in the 32-bit views and then in
    ''' the 64-bit views.
    ''' </summary>
    Private Sub MenuItem_Excel_DisableAddIn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Excel_DisableAddIn.Click

        Using localMachine As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
            Using currentUser As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.CurrentUser, Microsoft.Win32.RegistryView.Registry32)
                For Each excelVersion In InstalledExcelVersions(localMachine)
                    DisableExcelAddIn(currentUser, excelVersion)
                Next
            End Using
        End Using

        Using localMachine As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
            Using currentUser As Microsoft.Win32.RegistryKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.CurrentUser, Microsoft.Win32.RegistryView.Registry64)
                For Each excelVersion In InstalledExcelVersions(localMachine)
                    DisableExcelAddIn(currentUser, excelVersion)
                Next
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Each example item opens its own workbook number in the current language through StartExcel.
    ''' </summary>
    Private Sub MenuItem_Excel_Example01_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Excel_Example01.Click
        StartExcel(GetExampleFileName(1))
    End Sub
    Private Sub MenuItem_Excel_Example02_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Excel_Example02.Click
        StartExcel(GetExampleFileName(2))
    End Sub
    Private Sub MenuItem_Excel_Example03_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Excel_Example03.Click
        StartExcel(GetExampleFileName(3))
    End Sub

    Private Sub MenuItem_Excel_Example04_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Excel_Example04.Click
        StartExcel(GetExampleFileName(4))
    End Sub

    Private Sub MenuItem_Excel_Example05_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Excel_Example05.Click
        StartExcel(GetExampleFileName(5))
    End Sub

    Private Sub MenuItem_Excel_Example06_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Excel_Example06.Click
        StartExcel(GetExampleFileName(6))
    End Sub

    Private Sub MenuItem_Excel_Example07_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Excel_Example07.Click
        StartExcel(GetExampleFileName(7))
    End Sub

    Private Sub MenuItem_Excel_Example08_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Excel_Example08.Click
        StartExcel(GetExampleFileName(8))
    End Sub

    Private Sub MenuItem_Excel_Example09_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Excel_Example09.Click
        StartExcel(GetExampleFileName(9))
    End Sub

    Private Sub MenuItem_Excel_Example10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Excel_Example10.Click
        StartExcel(GetExampleFileName(10))
    End Sub

    Private Sub MenuItem_Excel_Example11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Excel_Example11.Click
        StartExcel(GetExampleFileName(11))
    End Sub

    Private Sub MenuItem_Excel_Example12_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Excel_Example12.Click
        StartExcel(GetExampleFileName(12))
    End Sub

    Private Sub MenuItem_Excel_Example13_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Excel_Example13.Click
        StartExcel(GetExampleFileName(13))
    End Sub

    Private Sub MenuItem_Excel_Example14_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Excel_Example14.Click
        StartExcel(GetExampleFileName(14))
    End Sub

    Private Sub MenuItem_Excel_Example15_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Excel_Example15.Click
        StartExcel(GetExampleFileName(15))
    End Sub

    Private Sub MenuItem_Excel_Example16_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem_Excel_Example16.Click
        StartExcel(GetExampleFileName(16))
    End Sub

#End Region

#Region "####################    Units                                   ####################"

    ''' <summary>
    ''' The Calculation assignment after the flag has changed makes each calculation control
    ''' redisplay its results with MPa/K. The check marks always show exactly one of the two unit
    ''' items as checked.
    ''' </summary>
    Private Sub MIUnits_mPA_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIUnits_MPa_K.Click

        For Each c As Control In Me.PanelDetails.Controls
            Dim cc As CalculationControl = TryCast(c, CalculationControl)
            If cc IsNot Nothing Then
                cc.Calculation = cc.Calculation 'Recalculate calculation with new Units
            End If
        Next
        Me.MIUnits_MPa_K.Checked = True
        Me.MIUnits_bar_C.Checked = False
        ' From here on the shared flag selects MPa/K, and every later reassignment or new
        ' calculation display sees the new setting.
        ConvertUnitsToBarAndC = False

        For Each c As Control In Me.PanelDetails.Controls
            Dim cc As CalculationControl = TryCast(c, CalculationControl)
            If cc IsNot Nothing Then
                cc.Calculation = cc.Calculation 'recalculate calculation with new Units
            End If
        Next
    End Sub
    ''' <summary>
    ''' Mirror of the MPa/K handler. It sets the flag to True and checks the bar/°C item, then
    ''' reassigns each calculation so its values are shown with bar/°C.
    ''' </summary>
    Private Sub MIUnits_bar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MIUnits_bar_C.Click
        For Each c As Control In Me.PanelDetails.Controls
            Dim cc As CalculationControl = TryCast(c, CalculationControl)
            If cc IsNot Nothing Then
                cc.Calculation = cc.Calculation 'Recalculate calculation with new Units
            End If
        Next
        Me.MIUnits_MPa_K.Checked = False
        Me.MIUnits_bar_C.Checked = True
        ConvertUnitsToBarAndC = True
        For Each c As Control In Me.PanelDetails.Controls
            Dim cc As CalculationControl = TryCast(c, CalculationControl)
            If cc IsNot Nothing Then
                cc.Calculation = cc.Calculation 'Recalculate calculation with new Units
            End If
        Next
    End Sub
#End Region

#Region "####################    License                                   ####################"

    ''' <summary>
    ''' Only states above Demo are checked, and the default date means there is no expiry to report.
    ''' The warning is shown when the earliest module expiry is 15 days away or less; an already
    ''' expired license has a negative count and is warned too. For an expiry ten days ahead,
    ''' diffDays is 10 and the message reports 10.
    ''' </summary>
    Private Sub CheckLicense()
        If App.LicenseHandler.MaximumModuleState > GasCalc.LicenseState.Demo Then
            Dim myExpirationDate = App.LicenseHandler.MinimumModuleExpireDate
            If myExpirationDate <> Nothing Then
                Dim diffDays As Long = DateDiff(DateInterval.Day, Now, myExpirationDate)
                If diffDays <= 15 Then
                    MsgBox(String.Format(ClsMultiLanguage.getItemNameFor("ErrorLicenseExpiredInDays"), diffDays))
                End If
            End If
        End If
    End Sub
#End Region

End Class
