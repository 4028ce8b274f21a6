' Shows the given outputs in a grid with a print check box per row and lets the user pick which
' ones to print. The constructor binds the collection and sets the localized captions. The Load
' event then restores each row's check state from the ExtendedReport settings table, matched by
' LocalizationLookup. CmdNext writes the check states back to that table and closes with OK, after
' which the caller reads SelectedOutput. Cancel closes without touching the settings.
Imports GasCalc2.Source.ClsMultiLanguage

Public Class FrmPrintExtended

    ''' <summary>
    ''' Bound directly as the grid's data source, so each grid row's DataBoundItem is an element of
    ''' this collection.
    ''' </summary>
    Private _Outputs As ICollection(Of LocalizedArgument)

    Public Sub New(ByVal outputs As ICollection(Of LocalizedArgument))

        ' Dieser Aufruf ist erforderlich.
        InitializeComponent()
        _Outputs = outputs
        loadLanguage()
        init()

    End Sub

    Private Sub init()
        ' Only the designer columns appear; otherwise the grid would add a column for each public
        ' property of LocalizedArgument.
        Me.DataGridView1ExtPrint.AutoGenerateColumns = False
        Me.DataGridView1ExtPrint.DataSource = _Outputs
    End Sub

    ''' <summary>
    ''' Selects all output-entries whose check-box is marked
    ''' </summary>
    ''' <value></value>
    ''' <returns>List(of LocalizedArgument)</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property SelectedOutput() As ICollection(Of LocalizedArgument)
        Get
            Dim selectedRows As New List(Of LocalizedArgument)

            For Each row As DataGridViewRow In DataGridView1ExtPrint.Rows
                Dim output As LocalizedArgument
                output = row.DataBoundItem
                ' The check cell is read as a Boolean. Rows are returned in grid order.
                If row.Cells(ColumnCheck.Name).Value Then
                    selectedRows.Add(output)
                End If
            Next

            Return selectedRows
        End Get
    End Property

    'loads values for check-boxes from the settings
    Private Sub loadCheckBoxesFromDB()
        ' For each row, the settings rows are searched linearly for the first whose Funktionsname
        ' equals the output's LocalizationLookup. An output with no match is shown ticked, so new
        ' outputs default to being printed.
        For Each row As DataGridViewRow In DataGridView1ExtPrint.Rows
            Dim output As LocalizedArgument = row.DataBoundItem
            Dim argExist As Boolean = False
            For Each _repo As Settings.ExtendedReportRow In ClsSettings.Instance.ExtendedReport.Rows
                If _repo.Funktionsname.Equals(output.LocalizationLookup) Then
                    argExist = True
                    row.Cells(ColumnCheck.Name).Value = _repo.WirdGedruckt
                    ' Only the first matching settings row is used; any later duplicates are
                    ' ignored.
                    Exit For
                End If

            Next

            If Not argExist Then
                row.Cells(ColumnCheck.Name).Value = True
            End If
        Next
    End Sub

    'updates values in the settings
    Private Sub updateCheckBoxesInDB()
        ' Uses the same first-match lookup as loadCheckBoxesFromDB. After this runs, each
        ' displayed output has a settings row holding its current check state.
        For Each row As DataGridViewRow In DataGridView1ExtPrint.Rows
            Dim output As LocalizedArgument = row.DataBoundItem
            Dim argExist As Boolean = False
            For Each _repo As Settings.ExtendedReportRow In ClsSettings.Instance.ExtendedReport.Rows
                If _repo.Funktionsname.Equals(output.LocalizationLookup) Then
                    argExist = True
                    _repo.WirdGedruckt = row.Cells(ColumnCheck.Name).Value
                    Exit For
                End If
            Next

            If Not argExist Then
                ' The new row stays detached until Rows.Add places it in the table.
                Dim repo As Settings.ExtendedReportRow = ClsSettings.Instance.ExtendedReport.NewExtendedReportRow
                repo.Funktionsname = output.LocalizationLookup
                repo.WirdGedruckt = row.Cells(ColumnCheck.Name).Value
                ClsSettings.Instance.ExtendedReport.Rows.Add(repo)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lädt alle Anzeigetexte
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub loadLanguage()

        'Alle Anzeigetexte aus der Datenbank laden
        Me.Text = getItemNameFor("FrmPrintExtend_TitelText") & " " & _
            getItemNameFor("CalcNameFull_CalcExtend")

        Me.CmdCancel.Text = getItemNameFor("FrmPrintExtend_CmdCancel")
        Me.CmdNext.Text = getItemNameFor("FrmPrintExtend_CmdNext")
        Me.ColumnModule.HeaderText = getItemNameFor("FrmPrintExtend_C1TrueDBGrid1ColumnCalcName")
        Me.ColumnArgument.HeaderText = getItemNameFor("FrmCalcPane_C1TrueDBGrid2ColumnParam")
        Me.ColumnSymbol.HeaderText = getItemNameFor("FrmCalcPane_C1TrueDBGrid2ColumnSymbol")
        Me.ColumnUnit.HeaderText = getItemNameFor("FrmCalcPane_C1TrueDBGrid2ColumnPhysUnit")
        Me.ColumnValue.HeaderText = getItemNameFor("FrmCalcPane_C1TrueDBGrid2ColumnVal")
        Me.ColumnCheck.HeaderText = getItemNameFor("FrmPrintExtend_C1TrueDBGrid1ColumnToPrint")

        ' Forces a repaint so the new header texts show.
        Me.DataGridView1ExtPrint.Invalidate()
    End Sub

    Private Sub CmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdNext.Click
        ' The settings are written before closing, so the stored choices match what SelectedOutput
        ' returns.
        updateCheckBoxesInDB()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancel.Click
        ' The settings are left unchanged, so the next opening shows the previous choices.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub FrmPrintExtended_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs after the constructor has bound the data source, so the grid rows whose check cells
        ' are filled here exist.
        loadCheckBoxesFromDB()
    End Sub
End Class
