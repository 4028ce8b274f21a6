''' <summary>
''' Lets the user create a new gas analysis, copy an existing one or edit one in place, working on a
''' GasRow in clsGasAnalysis.CurrentAnalysis. The constructor picks the mode from its arguments,
''' then the grid is built from a database framework table and filled with mole values from
''' clsGasAnalysis.ConvertToGAN. Each cell edit is written back to the row through SaveGANtoGas.
''' CmdNext works in two stages: the first locks the input and checks the component sum against 100,
''' the second saves and closes. Any other close undoes the work: in edit mode it restores a
''' snapshot, otherwise it deletes the added row.
''' </summary>
Public Class FrmNeuEditCopy
    Private FuncList As ClsFunktionsUebersicht
    Private gas As GasAnalysis.GasRow
    ''' <summary>
    ''' Snapshot of the edited row, kept in a separate GasAnalysis dataset; it is set only in edit
    ''' mode, and FormClosing uses whether it is Nothing to choose between restoring and deleting.
    ''' </summary>
    Private SavedGas As GasAnalysis.GasRow
    Private toEdit As Boolean
    ''' <summary>
    ''' Total of the mole column as last computed by calculateSum; CmdNext_Click compares it with
    ''' 100.
    ''' </summary>
    Private sum As Double

    Private myObjDB As ClsDB

    ''' <summary>
    ''' Holds the values of the displayed gas, where grid row x maps to array index x + 1.
    ''' </summary>
    Private GanDB As GasCalc.IGan

#Region "New + init"
    ''' <summary>
    ''' Constructor for a brand-new analysis: it passes no source gas, so the new-row branch below
    ''' runs.
    ''' </summary>
    Sub New(ByVal myOwner As FrmGasCalc, ByVal obj As ClsFunktionsUebersicht)
        Me.New(myOwner, obj, Nothing, False)

    End Sub

    Sub New(ByVal myOwner As FrmGasCalc, ByVal obj As ClsFunktionsUebersicht, ByVal gas As GasAnalysis.GasRow, ByVal toEdit As Boolean)
        If Not gas Is Nothing Then
            If toEdit Then
                ' Edit mode: the caller's row is edited live, and a copy goes into a separate
                ' dataset so that a cancel can copy it back.
                Dim Analysis = New GasAnalysis
                SavedGas = Analysis.Gas.NewGasRow
                SavedGas.Name = ""
                SavedGas.Gas_Id = 0
                Analysis.Gas.Rows.Add(SavedGas)

                clsGasAnalysis.CopyGas(gas, SavedGas)
                Me.gas = gas
            Else
                ' Copy mode: a fresh row with blank text fields is added to the current analysis
                ' and then filled from the source by CopyGas; being in the table lets FormClosing
                ' delete it on cancel.
                Me.gas = clsGasAnalysis.CurrentAnalysis.Gas.NewGasRow
                Me.gas.Name = ""
                Me.gas.AnalysisID = ""
                Me.gas.AnalysedBy = ""
                Me.gas.SamplingPoint = ""
                Me.gas.SamplingTime = Date.Today

                clsGasAnalysis.CurrentAnalysis.Gas.AddGasRow(Me.gas)
                clsGasAnalysis.CopyGas(gas, Me.gas)
            End If
        Else
            ' New mode: blank row with the next free AnalysisID, also added to the table so a
            ' cancel can delete it.
            Me.gas = clsGasAnalysis.CurrentAnalysis.Gas.NewGasRow
            Me.gas.Name = ""
            Me.gas.AnalysisID = GetNextGasId()
            Me.gas.AnalysedBy = ""
            Me.gas.SamplingPoint = ""
            Me.gas.SamplingTime = Date.Today

            clsGasAnalysis.CurrentAnalysis.Gas.AddGasRow(Me.gas)

        End If

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.Owner = myOwner
        Me.FuncList = obj
        Me.toEdit = toEdit
        ' loadLanguage must run first, because it sets the CmdNext caption that CmdNext_Click
        ' compares against to tell its stages apart.
        Call loadLanguage()
        Call init()
    End Sub

    ''' <summary>
    ''' Counts up from 1 and returns the first number, as text, that no row uses as AnalysisID; with
    ''' "1", "2" and "4" taken it returns "3".
    ''' </summary>
    Private Function GetNextGasId() As String
        Dim GasId = 1
        Do
            Dim CurrentId = GasId.ToString
            If clsGasAnalysis.CurrentAnalysis.Gas.Select("AnalysisID = '" & CurrentId & "'").Length = 0 Then
                Return CurrentId
            Else
                GasId += 1
            End If
        Loop
    End Function

    ''' <summary>
    ''' The ClsDB object has to exist before the grid is built, since
    ''' fillDataGridView1NewWithFramework reads its framework table from it.
    ''' </summary>
    Private Sub init()
        'zu Beginn generierung eines clsdb Objektes
        myObjDB = New ClsDB("")

        'initialisierung des Grid
        Call initDataGridView1New()

    End Sub

    ''' <summary>
    ''' initialisierung des dataGrid1New
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub initDataGridView1New()
        'Spaltenüberschriften mit Sprachdaten füllen
        Me.DataGridView1New.Columns(0).HeaderText = ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnID")
        Me.DataGridView1New.Columns(1).HeaderText = ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnGasComp")
        Me.DataGridView1New.Columns(2).HeaderText = ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnSymbol")
        Me.DataGridView1New.Columns(3).HeaderText = ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnMole")

        Me.DataGridView2Footer.Columns(2).HeaderText = ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnFooter")

        'füllt das Grid1 mit standart Daten (Rows und part if Columns)
        Call fillDataGridView1NewWithFramework()

        'hier werden die Analysedaten reingefüllt.
        Call fillFrameWithAnalysis()
        Call calculateSum()

    End Sub

    ''' <summary>
    ''' füllt das Grid mit Framework
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub fillDataGridView1NewWithFramework()
        ' The grid gets one row per table row, and cells are copied by column position, so the
        ' table needs at least as many columns as the grid.
        Dim tbl As DataTable = myObjDB.wGetFrameworkForOutputGAN(58).Tables(0)

        'anzahl der Rows dem Grid dazu schreiben
        Me.DataGridView1New.Rows.Add(tbl.Rows.Count)
        'jede Row durchlaufn
        For intRows As Integer = 0 To Me.DataGridView1New.Rows.Count - 1
            'die Spalten den Frameworkdaten dazuschreiben
            For intColumns As Integer = 0 To Me.DataGridView1New.Columns.Count - 1
                Me.DataGridView1New.Rows(intRows).Cells(intColumns).Value = tbl.Rows(intRows).Item(intColumns).ToString
            Next
        Next
    End Sub

    ''' <summary>
    ''' fülle das Framework - grid mit infos aus der Datenbank (geladen oder aus Datasource des frmGasCalc)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub fillFrameWithAnalysis()
        ' Column 3 gets up to four decimals, e.g. 12.345678 shows as "12.3457" and 5 shows as "5".
        GanDB = clsGasAnalysis.ConvertToGAN(gas)

        For x As Integer = 0 To Me.DataGridView1New.Rows.Count - 1
            Me.DataGridView1New.Rows(x).Cells(3).Value = Format(GanDB.ToArray(x + 1), "0.####")
        Next

        ' Existing bindings are cleared first, because WinForms refuses a second binding on the
        ' same control property.
        Me.TxtBGasName.DataBindings.Clear()
        Me.TxtBGasName.DataBindings.Add(New Binding("Text", gas, "Name"))

        Me.TxtBSamplingPoint.DataBindings.Clear()
        Me.TxtBSamplingPoint.DataBindings.Add(New Binding("Text", gas, "SamplingPoint"))

        Me.TxtTimeSampling.DataBindings.Clear()
        Me.TxtTimeSampling.DataBindings.Add(New Binding("Value", gas, "SamplingTime"))

        Me.TxtBAnalsisID.DataBindings.Clear()
        Me.TxtBAnalsisID.DataBindings.Add(New Binding("Text", gas, "AnalysisId"))

        Me.TxtBAnalysedBy.DataBindings.Clear()
        Me.TxtBAnalysedBy.DataBindings.Add(New Binding("Text", gas, "AnalysedBy"))

        Call calculateSum()
    End Sub

    ''' <summary>
    ''' Adds up column 3; a cell that cannot convert to Double counts as 0, so "abc" adds nothing.
    ''' CmdNext is enabled only when the total is above zero.
    ''' </summary>
    Private Sub calculateSum()
        Dim d As Double = 0
        For i As Integer = 0 To Me.DataGridView1New.Rows.Count - 1
            Try
                d = d + CType(Me.DataGridView1New.Rows(i).Cells(3).Value, Double)
            Catch ex As Exception
                d = d + 0.0
            End Try
        Next
        sum = d

        Me.DataGridView2Footer.Columns(3).HeaderText = Format(sum, "0.0000")

        If sum > 0 Then
            Me.CmdNext.Enabled = True
        Else
            Me.CmdNext.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Loads column 3 into a new GAN object, applies its Normalize and writes the values back with
    ''' four to six decimals.
    ''' </summary>
    Private Sub normalize()
        Dim gan As GasCalc.IGan = FrmGasCalc.App.CreateGan

        For x As Integer = 0 To Me.DataGridView1New.Rows.Count - 1
            gan.ToArray()(x + 1) = Me.DataGridView1New.Rows(x).Cells(3).Value
        Next
        gan.Normalize()

        For x As Integer = 0 To Me.DataGridView1New.Rows.Count - 1
            Me.DataGridView1New.Rows(x).Cells(3).Value = Format(gan.ToArray(x + 1), "0.0000##")
        Next
    End Sub


    ''' <summary>
    ''' event für anpassung der breite(grid und footer)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DataGridView1New_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1New.ColumnWidthChanged
        Me.DataGridView2Footer.Columns(0).Width = Me.DataGridView1New.Columns(0).Width
        Me.DataGridView2Footer.Columns(1).Width = Me.DataGridView1New.Columns(1).Width
        Me.DataGridView2Footer.Columns(2).Width = Me.DataGridView1New.Columns(2).Width
        Me.DataGridView2Footer.Columns(3).Width = Me.DataGridView1New.Columns(3).Width
    End Sub

    ''' <summary>
    ''' Starts editing as soon as a cell becomes current, so typing goes straight into it.
    ''' </summary>
    Private Sub DataGridView1New_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1New.CurrentCellChanged
        If DataGridView1New.CurrentCell IsNot Nothing Then
            DataGridView1New.BeginEdit(True)
        End If
    End Sub

    Private Sub DataGridView1New_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1New.CellEndEdit
        Dim cell = DataGridView1New.Rows(e.RowIndex).Cells(e.ColumnIndex)
        Dim editValue As Double = 0

        ' TryParse leaves 0 on failure, so unparsable input becomes 0 before the row is saved and
        ' the sum recomputed.
        Double.TryParse(cell.Value, editValue)
        cell.Value = editValue

        Call SaveGANtoGas()
        Call calculateSum()
    End Sub

#End Region

    Private Sub CmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdNext.Click
        Dim defaultFont As Font = DataGridView1New.Rows(0).DefaultCellStyle.Font

        ' The language entry holds both captions separated by '$': part 1 is the input stage and
        ' part 2 the confirm stage, and the current caption shows which stage is active.
        If CmdNext.Text = ClsMultiLanguage.getItemNameFor("FrmNeuEditCopy_CmdNext").Split("$"c)(1) Then

            CmdNext.Focus()

            Me.CmdBack.Visible = True
            Me.DataGridView1New.ReadOnly = True
            Me.PnlDeteils.Enabled = False
            Me.CmdNext.Text = ClsMultiLanguage.getItemNameFor("FrmNeuEditCopy_CmdNext").Split("$"c)(2)


            For intColumns As Integer = 0 To Me.DataGridView1New.Columns.Count - 1
                Me.DataGridView1New.Columns(intColumns).DefaultCellStyle.BackColor = Drawing.Color.Silver
            Next
            ' Rows with a nonzero amount are shown in bold while locked.
            For x As Integer = 0 To Me.DataGridView1New.Rows.Count - 1
                If CDbl(Me.DataGridView1New.Rows(x).Cells(3).Value) > 0 Then
                    Me.DataGridView1New.Rows(x).DefaultCellStyle.Font = New Font("Sans Serif", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                End If
            Next
            ' A gap over 1 is refused and the form returns to input; a gap from 0.0001 to 1 asks
            ' the user. E.g. sum 99.5 gives gap 0.5 and the hint "<= 99.9999 %", while 100.00005
            ' passes with no prompt.
            Dim differenz = Math.Abs(sum - 100)
            If differenz > 1 Then
                MsgBox(ClsMultiLanguage.getItemNameFor("ErrorComponentSumFarOutsideApplicationRange"))
                CmdBack_Click(Nothing, Nothing)
            ElseIf differenz >= 0.0001 Then
                Dim t = ""
                If sum < 100 Then
                    t = "<= 99.9999 %"
                ElseIf sum > 100 Then
                    t = ">= 100.0001 %"
                End If

                Select Case New ClsMessage(33, t).Message
                    ' Yes normalizes, No returns to input, and any other answer keeps the locked
                    ' stage with the values unchanged.
                    Case MsgBoxResult.Yes
                        Call normalize()
                    Case MsgBoxResult.No
                        CmdBack_Click(Nothing, Nothing)
                    Case Else
                End Select
            End If
            ' Recomputed because normalize may have changed the column.
            Call calculateSum()

        ElseIf CmdNext.Text = ClsMultiLanguage.getItemNameFor("FrmNeuEditCopy_CmdNext").Split("$"c)(2) Then
            ' Second stage: saves the grid and clears UndoChanges so FormClosing keeps the
            ' changes.
            Call SaveGANtoGas()
            UndoChanges = False
            Me.FindForm.Close()
        End If
    End Sub

    ''' <summary>
    ''' Makes sure the gas has a components row, creating one linked by Gas_Id if needed, then
    ''' rebuilds a GAN from column 3 and passes it to UpdateFromGAN.
    ''' </summary>
    Private Sub SaveGANtoGas()
        Dim comp As GasAnalysis.ComponentsRow

        If gas.GetComponentsRows.Length > 0 Then
            comp = gas.GetComponentsRows(0)
        Else
            comp = clsGasAnalysis.CurrentAnalysis.Components.NewComponentsRow()
            comp.Gas_Id = gas.Gas_Id
            clsGasAnalysis.CurrentAnalysis.Components.Rows.Add(comp)
        End If

        Dim gan As GasCalc.IGan = FrmGasCalc.App.CreateGan

        For x As Integer = 0 To Me.DataGridView1New.Rows.Count - 1
            gan.ToArray()(x + 1) = Me.DataGridView1New.Rows(x).Cells(3).Value
        Next

        clsGasAnalysis.UpdateFromGAN(Me.gas, gan)
    End Sub

    'Fall--------------------------------------------
    ' System ist im Dateneditier -Modus und der CmdNext - Button wird gedrückt
    'Dadurch kann keine Dateneingabe gemacht werden mehr dann ist das Grid.Readonly
    'und der Panel Deteils disabled - danach wird die Schaltfläche 'CmdNext' aktiviert,
    'das rechnen wird erlauubt.

    Private Sub CmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBack.Click
        ' Returns to the input stage: only the mole column stays editable, the details panel is
        ' re-enabled, and the bold rows go back to regular. CmdNext_Click also calls this when a
        ' sum is refused.
        Me.CmdBack.Visible = False
        Me.DataGridView1New.ReadOnly = False
        Me.DataGridView1New.Columns(0).ReadOnly = True
        Me.DataGridView1New.Columns(1).ReadOnly = True
        Me.DataGridView1New.Columns(2).ReadOnly = True
        Me.PnlDeteils.Enabled = True

        For intColumns As Integer = 0 To Me.DataGridView1New.Columns.Count - 1
            Me.DataGridView1New.Columns(intColumns).DefaultCellStyle.BackColor = Drawing.Color.White
        Next
        For x As Integer = 0 To Me.DataGridView1New.Rows.Count - 1
            If CDbl(Me.DataGridView1New.Rows(x).Cells(3).Value) > 0 Then
                Me.DataGridView1New.Rows(x).DefaultCellStyle.Font = New Font("Sans Serif", 8.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            End If
        Next

        Me.CmdNext.Text = ClsMultiLanguage.getItemNameFor("FrmNeuEditCopy_CmdNext").Split("$"c)(1)
    End Sub

    Private Sub CmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancel.Click
        ' UndoChanges is still True here, so FormClosing reverts the row.
        Me.FindForm.Close()
    End Sub

    ''' <summary>
    ''' Captions come from ClsMultiLanguage; several reuse keys of FrmGasCalc.
    ''' </summary>
    Private Sub loadLanguage()
        Me.LblDeteils.Text = ClsMultiLanguage.getItemNameFor("FrmNeuEditCopy_LblDeteils")
        Me.Label8.Text = ClsMultiLanguage.getItemNameFor("FrmNeuEditCopy_Label8")
        Me.CmdBack.Text = ClsMultiLanguage.getItemNameFor("FrmNeuEditCopy_CmdBack")
        Me.CmdCancel.Text = ClsMultiLanguage.getItemNameFor("FrmNeuEditCopy_CmdCancel")

        Me.Label2.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Label2")
        Me.Label3.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Label3")
        Me.Label4.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Label4")
        Me.Label6.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Label5")
        Me.Label7.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Label6")
        Me.CmdNext.Text = ClsMultiLanguage.getItemNameFor("FrmNeuEditCopy_CmdNext").Split("$"c)(1)

    End Sub

    ''' <summary>
    ''' Starts True, and only the confirm stage of CmdNext sets it to False.
    ''' </summary>
    Private UndoChanges As Boolean = True
    Private Sub FrmNeuEditCopy_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Edit mode copies the snapshot back over the row; new and copy modes delete the row added
        ' in the constructor.
        If UndoChanges Then
            If SavedGas IsNot Nothing Then
                clsGasAnalysis.CopyGas(SavedGas, gas)
            Else
                gas.Delete()
            End If
        End If
    End Sub
End Class
