Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Win32

''' <summary>
''' GasCalc2's menu jobs as a user meets them in Demo mode, through the main window where they
''' need one (run under Xvfb).
''' </summary>
<Collection("GasCalc2")>
Public Class MenuTests
    Implements IDisposable

    ''' <summary>
    ''' Runs the action while every modal window it opens is answered with its default button, or
    ''' closed; returns the titles of those windows.
    ''' </summary>
    Private Shared Function Answering(action As Action) As List(Of String)
        ' Drives GasCalc2's main window and dialogs from the test thread. Answering starts a
        ' WinForms timer that answers or closes every modal form and records its title; this works
        ' because a modal dialog's message loop still dispatches the timer's ticks on the same
        ' thread. Part reads designer-private members by reflection, and Click clicks a MenuItem
        ' found that way. The program's state is static (FrmGasCalc.App,
        ' ClsSettings.CurrentOpenFileName and clsGasAnalysis.CurrentAnalysis), so tests reopen a
        ' copy of example.xga. They share one xUnit collection and run one at a time. Disposed
        ' windows are removed from ClsSettings' static PropertyChanged event so it no longer calls
        ' into them.
        Dim titles As New List(Of String)
        Using answer As New Timer With {.Interval = 100}
            AddHandler answer.Tick, Sub()
                                        ' The modal forms are copied to a list first, because
                                        ' answering them closes forms and changes OpenForms during
                                        ' the loop.
                                        For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                                            titles.Add(dialog.Text)
                                            Dim accept = TryCast(dialog.AcceptButton, Button)
                                            ' A dialog with no enabled default button is closed,
                                            ' so every dialog still ends.
                                            If accept IsNot Nothing AndAlso accept.Enabled Then accept.PerformClick() Else dialog.Close()
                                        Next
                                    End Sub
            answer.Start()
            ' Ticks only arrive while something pumps messages on this thread, such as a modal
            ' dialog's loop; once the action returns, Using disposes the timer.
            action()
        End Using
        Return titles
    End Function

    ''' <summary>
    ''' A designer part of a window, where the designer keeps it private.
    ''' </summary>
    Private Shared Function Part(Of T)(owner As Object, name As String) As T
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim member = owner.GetType().GetProperty(name, flags)
        ' The property is tried first, because VB compiles WithEvents fields into properties; a
        ' plain field is read otherwise. A name that matches neither fails with a null reference.
        Return DirectCast(If(member IsNot Nothing, member.GetValue(owner), owner.GetType().GetField(name, flags).GetValue(owner)), T)
    End Function

    Private Shared Sub Click(window As FrmGasCalc, item As String)
        Part(Of MenuItem)(window, item).PerformClick()
    End Sub

    ''' <summary>
    ''' The program has one main window for its life: windows a test has closed stop listening
    ''' for the open file's name.
    ''' </summary>
    Private Shared Sub ForgetClosedWindows()
        ' VB stores a Shared event's delegate in a private static field named after the event plus
        ' "Event".
        Dim listeners = GetType(ClsSettings).GetField("PropertyChangedEvent", BindingFlags.NonPublic Or BindingFlags.Static)
        Dim all = DirectCast(listeners.GetValue(Nothing), [Delegate])
        If all IsNot Nothing Then
            ' Only handlers whose target Form is not disposed are kept; every target is expected
            ' to be a Form. Combining an empty array gives Nothing, which clears the event.
            listeners.SetValue(Nothing, [Delegate].Combine(all.GetInvocationList().Where(Function(h) Not DirectCast(h.Target, Form).IsDisposed).ToArray()))
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ForgetClosedWindows()
    End Sub

    Private Shared Sub OpenExample()
        Dim file As String = Path.Combine(Path.GetTempPath(), "MenuTests.xga")
        ' A copy is opened so tests can change and delete gases without touching the installed
        ' example; True overwrites a previous copy.
        IO.File.Copy(FrmGasCalc.App.LicenseHandler.FullPath & "example.xga", file, True)
        ClsSettings.CurrentOpenFileName = file
        ' ReLoadFile reads the file named by CurrentOpenFileName, so that name is set first.
        clsGasAnalysis.ReLoadFile()
    End Sub

    ''' <summary>
    ''' The main window as the program starts it. The test host's first argument becomes the open
    ''' file as a user's would; it names no file, so its read error is answered.
    ''' </summary>
    Private Shared Function NewMainWindow() As FrmGasCalc
        ForgetClosedWindows()
        ' The licence text is set before the window is built.
        ClsStart.licence = FrmGasCalc.App.LicenseHandler.LicenseStateAsString
        Dim window As FrmGasCalc = Nothing
        ' Construction reports a read error for the test host's first argument, which names no
        ' file; Answering answers it.
        Answering(Sub() window = New FrmGasCalc())
        window.Show()
        Return window
    End Function

    ''' <summary>
    ''' The main window on a copy of example.xga, showing the details of its first gas.
    ''' </summary>
    Private Shared Function ShowMainWindow() As FrmGasCalc
        Dim window = NewMainWindow()
        OpenExample()
        ' Nodes(0) is the gas analysis node, whose details panel shows the current gas.
        Part(Of TreeView)(window, "TreeView1").SelectedNode = Part(Of TreeView)(window, "TreeView1").Nodes(0)
        Return window
    End Function

    <Fact>
    Public Sub LiteratureCopiesTheDocumentAndAMissingOneLeavesNoFile()
        ' OpenDocument is private, so it is called through reflection.
        Dim open As MethodInfo = GetType(FrmLiterature).GetMethod("OpenDocument", BindingFlags.NonPublic Or BindingFlags.Instance)
        Using literature As New FrmLiterature(Nothing)
            Dim document = FrmLiterature.DOCUMENTS.First(Function(d) d.Active = FrmLiterature.Active.Allways)
            Dim copy As String = Path.Combine(Application.UserAppDataPath, document.FileName)
            ' The copy is deleted first, so the comparison below sees a copy made by this call.
            File.Delete(copy)
            ' Mono's shell start of a .pdf fails (it starts no viewer); its message is answered.
            Answering(Sub() open.Invoke(literature, {document}))
            Using resource = GetType(FrmLiterature).Assembly.GetManifestResourceStream("GasCalc2.Source." & document.FileName),
                  copied As New MemoryStream
                resource.CopyTo(copied)
                ' The copy must match, byte for byte, the resource embedded under
                ' "GasCalc2.Source." plus the file name.
                Assert.Equal(copied.ToArray(), File.ReadAllBytes(copy))
            End Using
            File.Delete(copy)

            ' Number 99 has no embedded resource, so exactly one message window appears and no
            ' file is written.
            Dim missing As New FrmLiterature.LiteratureDocument(FrmLiterature.Active.Allways, 99, "[99]_Missing.pdf", "")
            copy = Path.Combine(Application.UserAppDataPath, missing.FileName)
            File.Delete(copy)
            Assert.Single(Answering(Sub() open.Invoke(literature, {missing})))
            Assert.False(File.Exists(copy))
        End Using
    End Sub

    <Fact>
    Public Sub HelpShowsInfoAndLicenceAndHasItsDocumentsForEveryLanguage()
        Using window = ShowMainWindow()
            Dim shown As New List(Of String)
            shown.AddRange(Answering(Sub() Click(window, "MIInfo")))
            shown.AddRange(Answering(Sub() Click(window, "MILicense")))
            ' Info shows its localized title and the licence window shows "License ©", in that
            ' order.
            Assert.Equal({ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_HelpInfo"), "License ©"}, shown)
        End Using
        ' The Help folder sits beside the assembly, with a sub-folder per language holding four
        ' PDFs, each named by its prefix plus the language code.
        Dim help As String = Path.Combine(Path.GetDirectoryName(GetType(FrmGasCalc).Assembly.Location), "Help")
        For Each language In ClsMultiLanguage.getLanguageList()
            For Each document In {"1_User_manual_", "2_Functional_survey_", "3_Application_range_", "4_Assignment_gas_components_"}
                Assert.True(File.Exists(Path.Combine(help, language, document & language & ".pdf")), document & language)
            Next
        Next
    End Sub

    <Fact>
    Public Sub GasListChangesStayBehindTheLicence()
        Using window = ShowMainWindow()
            For Each item In {"MINewAnalysis", "MIEdit", "MICopy", "MIDelete", "MIOpen", "MISave", "MISaveAs"}
                ' In Demo mode none of these items opens a dialog or alters the list: the 15 gases
                ' stay and HasChanges stays False.
                Assert.Empty(Answering(Sub() Click(window, item)))
            Next
            Assert.Equal(15, clsGasAnalysis.CurrentAnalysis.Gas.Count)
            Assert.False(clsGasAnalysis.HasChanges)
        End Using
    End Sub

    <Fact>
    Public Sub NewDatabaseClearsTheAnalysisAndItsDetailsShowNoGas()
        Using window = ShowMainWindow()
            ' New database empties the analysis and clears the open file's name.
            Click(window, "MINewDatabase")
            Assert.Equal(0, clsGasAnalysis.CurrentAnalysis.Gas.Count)
            Assert.Equal("", ClsSettings.CurrentOpenFileName)

            ' New shows the details first; with no gas they stay empty (then the licence notice).
            Click(window, "MINewAnalysis")
            ' Exactly one details control is expected in PanelDetails.
            Dim details = Part(Of Panel)(window, "PanelDetails").Controls.OfType(Of GanDetailsControl)().Single()
            Assert.Null(details.Gan)
            Assert.Equal(0, details.DataGridView1.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ExitAsksAboutChangesAndClosesOnAFirstArgumentNamingNoFile()
        Dim window = ShowMainWindow()
        Dim gases As New GasAnalysis
        gases.ReadXml(ClsSettings.CurrentOpenFileName)
        gases.Gas(0).Delete()
        ' Deleting a gas in the file on disk makes it differ from the loaded analysis. Exit then
        ' asks the unsaved-changes question, whose default answer lets the window close.
        gases.WriteXml(ClsSettings.CurrentOpenFileName)
        Assert.Equal({ClsMultiLanguage.getItemNameFor("ErrorCaptionUnsavedChanges")}, Answering(Sub() Click(window, "MenuItem2")))
        Assert.True(window.IsDisposed)

        window = NewMainWindow()
        ' The test host's first command-line argument becomes the open file's name; with no gases
        ' loaded, Exit closes without asking.
        Assert.Equal(Environment.GetCommandLineArgs()(1), ClsSettings.CurrentOpenFileName)
        Assert.Equal(0, clsGasAnalysis.CurrentAnalysis.Gas.Count)
        Assert.Empty(Answering(Sub() Click(window, "MenuItem2")))
        Assert.True(window.IsDisposed)
    End Sub

    <Fact>
    Public Sub GasDetailsGiveVolumeAndMassConcentrations()
        OpenExample()
        Using details As New GanDetailsControl With {.Gan = clsGasAnalysis.CurrentAnalysis.Gas(0)}
            Dim rows = details.DataGridView1.Rows.Cast(Of DataGridViewRow)().ToList()
            ' The grid has one row for each non-zero component of the gas.
            Assert.Equal(clsGasAnalysis.ConvertToGAN(details.Gan).ToArray().Count(Function(x) x <> 0), rows.Count)
            ' The volume column adds up to 100 to three decimals, the mole and volume values of
            ' the first row differ, and every mass value is positive.
            Assert.Equal(100.0, rows.Sum(Function(r) CDbl(r.Cells(details.ColumnVol.Index).Value)), 3)
            Assert.NotEqual(CDbl(rows(0).Cells(details.ColumnMole.Index).Value), CDbl(rows(0).Cells(details.ColumnVol.Index).Value))
            Assert.All(rows, Sub(r) Assert.True(CDbl(r.Cells(details.ColumnMas.Index).Value) > 0))
        End Using
    End Sub

    <Fact>
    Public Sub EditDialogTakesAnEmptyCellAsZero()
        OpenExample()
        Dim gas = clsGasAnalysis.CurrentAnalysis.Gas(0)
        Dim methane As Double = clsGasAnalysis.ConvertToGAN(gas).CH4
        Using dialog As New FrmNeuEditCopy(Nothing, New ClsFunktionsUebersicht, gas, True)
            dialog.Show()
            ' The user clears methane's cell; the dialog's cancel then restores the gas.
            Dim grid = dialog.DataGridView1New
            ' Row 0, column 3 is the cell whose emptying sets methane to 0.
            grid.CurrentCell = grid.Rows(0).Cells(3)
            grid.EditingControl.Text = ""
            ' EndEdit commits the empty text, and the dialog writes 0 into the gas at once, before
            ' any OK.
            grid.EndEdit()
            Assert.Equal(0.0, clsGasAnalysis.ConvertToGAN(gas).CH4)
            dialog.Close()
        End Using
        ' Closing the dialog without accepting restores the original methane value.
        Assert.Equal(methane, clsGasAnalysis.ConvertToGAN(gas).CH4)
    End Sub

    <Fact>
    Public Sub ACalculationShownAgainAfterTheDetailsComputes()
        Using window = ShowMainWindow()
            Dim tree = Part(Of TreeView)(window, "TreeView1")
            Dim node = tree.Nodes(1).Nodes.OfType(Of CalculationTreeNode)().First(Function(n) TypeOf n.Calculation Is AGA8Calculation)
            tree.SelectedNode = node
            ' Moving to the details node and back replaces the calculation panel with a new one.
            tree.SelectedNode = tree.Nodes(0)
            tree.SelectedNode = node
            ' The result reaches the new panel only when the disposed one no longer listens.
            Dim outputGas = Part(Of GanControl)(Part(Of Panel)(window, "PanelDetails").Controls.OfType(Of CalculationControl)().Single(), "GanControl")
            ' The result comes from a background calculation through UI messages, so the loop
            ' pumps them with DoEvents for up to 30 seconds.
            Dim until As Date = Date.Now.AddSeconds(30)
            While outputGas.Gan Is Nothing AndAlso Date.Now < until
                Application.DoEvents()
            End While
            Assert.NotNull(outputGas.Gan)
        End Using
    End Sub

    <Fact>
    Public Sub AChangedValueOfAGasIsAnUnsavedChange()
        OpenExample()
        ' Changing any value of a gas, here its name, counts as an unsaved change.
        clsGasAnalysis.CurrentAnalysis.Gas(0).Name &= " renamed"
        Assert.True(clsGasAnalysis.HasChanges)
    End Sub

    <Fact>
    Public Sub TheCurrentGasIsOneOfTheOpenAnalysis()
        OpenExample()
        clsGasAnalysis.CurrentGas = clsGasAnalysis.CurrentAnalysis.Gas(1)
        ' Removing the current gas, at index 1, makes gas 0 current, and reloading the file keeps
        ' the first gas current.
        clsGasAnalysis.RemoveGas()
        Assert.Same(clsGasAnalysis.CurrentAnalysis.Gas(0), clsGasAnalysis.CurrentGas)
        clsGasAnalysis.ReLoadFile()
        Assert.Same(clsGasAnalysis.CurrentAnalysis.Gas(0), clsGasAnalysis.CurrentGas)
    End Sub

    <Fact>
    Public Sub UnitsConvertTheShownCalculation()
        Using window = ShowMainWindow()
            Dim node = Part(Of TreeView)(window, "TreeView1").Nodes(1).Nodes.OfType(Of CalculationTreeNode)().First(Function(n) TypeOf n.Calculation Is HeaterCalculation)
            Part(Of TreeView)(window, "TreeView1").SelectedNode = node
            ' The Heater calculation's first input is a pressure and its first output a
            ' temperature.
            Dim pressure As CalculationArgument = node.Calculation.InputArguments.First()
            Dim temperature As CalculationArgument = node.Calculation.OutputArguments.First()
            Click(window, "MIUnits_bar_C")
            Assert.Equal({"bar", "°C"}, {pressure.DisplayUnit, temperature.DisplayUnit})
            ' The stored Value stays in MPa while the display is in bar, ten times larger.
            ' Entering 70 bar stores 7 MPa, which then shows as 7 again in MPa.
            Assert.Equal(10 * CDbl(pressure.Value), CDbl(pressure.DisplayValue), 6)
            pressure.DisplayValue = 70.0
            Assert.Equal(7.0, CDbl(pressure.Value), 6)
            Click(window, "MIUnits_MPa_K")
            Assert.Equal({"MPa", "K"}, {pressure.DisplayUnit, temperature.DisplayUnit})
            Assert.Equal(7.0, CDbl(pressure.DisplayValue), 6)
        End Using
    End Sub

    <Fact>
    Public Sub AnInputKeepsTheFocusUntilItsTextIsANumber()
        Dim pressure As New CalculationArgument("p", "p", "MPa", 1.0)
        Using form As New Form
            Dim input As New NumericInputControl(pressure)
            Dim other As New TextBox
            form.Controls.AddRange({input, other})
            form.Show()
            ' The user types into the box and leaves it with Tab.
            Dim box = Part(Of TextBox)(input, "txtInput")
            box.Focus()
            box.Text = "x"
            ' With "x" in the box, tabbing away fails validation and the box keeps the focus.
            form.SelectNextControl(box, True, True, True, True)
            Assert.True(box.Focused)
            ' A minus typed over the selected text starts a negative number.
            box.SelectAll()
            Dim minus As New KeyPressEventArgs("-"c)
            ' OnKeyPress is protected, so it is invoked by reflection; a minus over selected text
            ' is not swallowed.
            GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {minus})
            Assert.False(minus.Handled)
            box.Text = "5"
            form.SelectNextControl(box, True, True, True, True)
            ' Once the text is "5", focus moves on and 5.0 is written into the argument.
            Assert.True(other.Focused)
            Assert.Equal(5.0, CDbl(pressure.Value))
        End Using
    End Sub

    <Fact>
    Public Sub LanguageSwitchesTheWindowTheDetailsAndTheCalculation()
        Using window = ShowMainWindow()
            Try
                For Each language In {"DE", "EN"}
                    ' The language item is found by its displayed text, "DE" or "EN".
                    Part(Of MenuItem)(window, "MILanguage").MenuItems.Cast(Of MenuItem)().Single(Function(m) m.Text = language).PerformClick()
                    Assert.Equal(ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Gan"), Part(Of MenuItem)(window, "MIGasanalusisOben1").Text)
                    Assert.Equal(ClsMultiLanguage.getItemNameFor("FrmGasCalc_Menu_Gan"), Part(Of TreeView)(window, "TreeView1").Nodes(0).Text)
                    Assert.Equal(ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid1ColumnGasName"), Part(Of DataGridView)(window, "DataGridView1").Columns(1).HeaderText)
                    Dim details = Part(Of Panel)(window, "PanelDetails").Controls.OfType(Of GanDetailsControl)().Single()
                    Assert.Equal(ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnGasComp"), details.ColumnComponent.HeaderText)
                Next
                Part(Of TreeView)(window, "TreeView1").SelectedNode = Part(Of TreeView)(window, "TreeView1").Nodes(1).Nodes.OfType(Of CalculationTreeNode)().First()
                Part(Of MenuItem)(window, "MILanguage").MenuItems.Cast(Of MenuItem)().Single(Function(m) m.Text = "DE").PerformClick()
                Dim calculation = Part(Of Panel)(window, "PanelDetails").Controls.OfType(Of CalculationControl)().Single()
                Assert.Equal(calculation.Calculation.Description, Part(Of StatusBar)(window, "MyStatusBar").Panels(0).Text)
                Assert.Equal(ClsMultiLanguage.getItemNameFor("FrmCalcPane_Label2"), Part(Of Label)(calculation, "lblInputArgumentsHeader").Text)
                Assert.Equal(ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnGasComp"), Part(Of GanControl)(calculation, "GanControl").ColumnComponenet.HeaderText)

                ' A box the user unchecked stays unchecked when the new language rebuilds the inputs.
                calculation.Calculation = New MNumX21Calculation
                Dim box = Function() Part(Of TableLayoutPanel)(calculation, "layoutInputTable").Controls.OfType(Of CheckBoxInputControl)().First().cbName
                box().CheckState = CheckState.Unchecked
                ' Setting the identifier directly rebuilds the inputs in the new language.
                ClsMultiLanguage.LanguageIdentifier = "EN"
                Assert.False(box().Checked)
                Assert.Equal(0, CInt(calculation.Calculation.InputArguments.First().Value))
            Finally
                ' The language is static state, so English is restored even when an assertion
                ' fails.
                ClsMultiLanguage.LanguageIdentifier = "EN"
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ExcelAddInIsEnabledAndDisabledInTheOfficeKeys()
        ' The test creates this Office version key in both registry hives and deletes both trees
        ' in Finally.
        Const office As String = "SOFTWARE\Microsoft\Office\99.0"
        Const options As String = office & "\Excel\Options"
        ' Mono's registry drops a key's other handles when one is closed: each look opens its own.
        Dim values = Function() Registry.CurrentUser.OpenSubKey(options).GetValueNames()
        Registry.LocalMachine.CreateSubKey(office & "\Excel").Close()
        Registry.CurrentUser.CreateSubKey(options).Close()
        Try
            ' An old .xla entry is stored under OPEN; once the main window is shown, no values
            ' remain under Options.
            Registry.SetValue("HKEY_CURRENT_USER\" & options, "OPEN", """C:\Old\GasCalc.xla""")
            Using window = ShowMainWindow()
                Assert.Empty(values())

                Click(window, "MenuItem_Excel_EnableAddIn")
                Assert.EndsWith("GasCalcAddIn.xll""", CStr(Registry.GetValue("HKEY_CURRENT_USER\" & options, "OPEN", Nothing)))
                ' OnPopup is invoked as if the Excel menu were opened, which refreshes its items:
                ' Enable off, Disable on, Example01 off.
                GetType(MenuItem).GetMethod("OnPopup", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Part(Of MenuItem)(window, "MenuItem_Excel"), {EventArgs.Empty})
                Assert.Equal({False, True, False}, {"MenuItem_Excel_EnableAddIn", "MenuItem_Excel_DisableAddIn", "MenuItem_Excel_Example01"}.Select(Function(m) Part(Of MenuItem)(window, m).Enabled))

                Click(window, "MenuItem_Excel_DisableAddIn")
                ' Disabling removes the .xll entry again, leaving no values.
                Assert.Empty(values())
            End Using
        Finally
            Registry.CurrentUser.DeleteSubKeyTree(office)
            Registry.LocalMachine.DeleteSubKeyTree(office)
        End Try
    End Sub
End Class
