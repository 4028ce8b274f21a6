' Shows one gas analysis row as labelled header fields and a component grid in mole, volume and
' mass terms, with a second grid acting as a totals footer. Assigning Gan runs UpdateData, which
' relabels everything from language lookups, converts the row to a mole analysis, derives volume
' and mass analyses from it, and refills the bound DataTable while accumulating the three sums.
' The sum fields are shared with the width-change handler, which rebuilds the footer from them.
' UpdateData must set the sums before calling that handler.
Imports GasCalc

Public Class GanDetailsControl
    Dim _Gan As GasAnalysis.GasRow
    Dim _Data As DataTable

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _Data = New DataTable()
        ' UpdateData adds row values by position, so this column order must match the order values
        ' are added there.
        _Data.Columns.Add("ID", GetType(Int32))
        _Data.Columns.Add("Component", GetType(String))
        _Data.Columns.Add("Symbol", GetType(String))
        _Data.Columns.Add("Mol", GetType(Double))
        _Data.Columns.Add("Vol", GetType(Double))
        _Data.Columns.Add("Mas", GetType(Double))
        ' The grid keeps its designer-defined columns instead of generating one per table column.
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.DataSource = _Data
    End Sub


    Public Property Gan As GasAnalysis.GasRow
        Get
            Return _Gan
        End Get
        Set(value As GasAnalysis.GasRow)
            ' Every assignment, including Nothing, rebuilds the labels, the table and the footer.
            _Gan = value
            UpdateData()
        End Set
    End Property


    ''' <summary>
    ''' These start as NaN, so the footer shows the culture's NaN symbol until an analysis has been
    ''' displayed.
    ''' </summary>
    Dim _MolSum As Double = Double.NaN
    Dim _VolSum As Double = Double.NaN
    Dim _MasSum As Double = Double.NaN

    Private Sub UpdateData()
        Helpers.SuspendAllLayout(Me)
        ' Captions are reset from the lookup on every call before values are appended, so repeated
        ' updates do not stack suffixes.
        lblHeaderDetails.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_LblDetails")
        lblHeaderComponents.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Label7")
        lblAnalysisID.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Label5").Trim()
        lblGasName.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Label2").Trim()
        lblSamplingPoint.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Label3").Trim()
        lblSamplingTime.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Label4").Trim()
        lblAnalysedBy.Text = ClsMultiLanguage.getItemNameFor("FrmGasCalc_Label6").Trim()


        ColumnId.HeaderText = ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnID")
        ColumnComponent.HeaderText = ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnGasComp")
        ColumnSymbol.HeaderText = ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnSymbol")
        ColumnMole.HeaderText = ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnMole")
        ColumnVol.HeaderText = ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnVol")
        ColumnMas.HeaderText = ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnMgProM3")

        Dim i As Int32
        If Not Gan Is Nothing Then
            ' A space and the value follow the trimmed caption, so a caption "ID:" with AnalysisID
            ' 42 becomes "ID: 42".
            lblAnalysisID.Text += String.Format(" {0}", Gan.AnalysisID)
            lblGasName.Text += String.Format(" {0}", Gan.Name)
            lblSamplingPoint.Text += String.Format(" {0}", Gan.SamplingPoint)
            lblSamplingTime.Text += String.Format(" {0}", Gan.SamplingTime)
            lblAnalysedBy.Text += String.Format(" {0}", Gan.AnalysedBy)

            Dim molGan As GasCalc.IGan = clsGasAnalysis.ConvertToGAN(Gan)

            ' Both bases are 0 here, so the volume and mass columns and sums are filled from the
            ' derived analyses below.
            Dim BasisVolType As Int16 = 0 ' 0=15C/1bar 1=293.15K/1.01325bar
            Dim BasisMassType As Int16 = 0 ' 0=15C/1bar 1=273.15K/1.01325bar
            ' The volume and mass analyses are both derived from the mole analysis, not from each
            ' other.
            Dim volGan As GasCalc.IGan = FrmGasCalc.App.GasProp.X58_mol_x58_vol(molGan, 2, BasisVolType)
            Dim masGan As GasCalc.IGan = FrmGasCalc.App.GasProp.X58_mol_c58_mas(molGan, 2, BasisMassType)

            ' Sums are reset because the loop only adds to them.
            _MolSum = 0
            _VolSum = 0
            _MasSum = 0

            _Data.Clear()

            ' Component index i serves as row ID, symbol index and lookup key. Components with
            ' zero mole fraction get no row and add nothing to any sum. If only 1 and 3 are
            ' nonzero, the table has two rows, with IDs 1 and 3.
            For i = 1 To 58
                If molGan.ToArray(i) <> 0 Then
                    Dim Row As New List(Of Object)
                    Row.Add(i)
                    Row.Add(ClsMultiLanguage.getItemNameFor(i))
                    Row.Add(clsGasAnalysis.Symbols(i))

                    Row.Add(molGan.ToArray(i))
                    _MolSum += molGan.ToArray(i)

                    If BasisVolType = 0 Then
                        Row.Add(volGan.ToArray(i))
                        _VolSum += volGan.ToArray(i)
                    Else
                        Row.Add(Double.NaN)
                    End If

                    If BasisMassType = 0 Then
                        Row.Add(masGan.ToArray(i))
                        _MasSum += masGan.ToArray(i)
                    Else
                        Row.Add(Double.NaN)
                    End If

                    _Data.Rows.Add(Row.ToArray())
                End If

            Next
        Else
            ' With no analysis, the table is emptied and the footer shows NaN sums.
            _MolSum = Double.NaN
            _VolSum = Double.NaN
            _MasSum = Double.NaN
            _Data.Clear()
        End If
        ' Called directly to refresh the footer with the new sums. The handler ignores its sender
        ' and e.
        DataGridView1_ColumnWidthChanged(Nothing, Nothing)
        DataGridView1.Invalidate()
        Helpers.ResumeAllLayout(Me)
    End Sub

    Private Sub DataGridView1_ClientSizeChanged(sender As Object, e As EventArgs) Handles DataGridView1.ClientSizeChanged
        ' Adds every other column's width plus one pixel each. The component column takes what
        ' remains. With a client width of 500 and five others at 60, 80, 70, 70 and 70, x is 355
        ' and the component column gets 145.
        Dim x = 0
        For Each col As DataGridViewColumn In DataGridView1.Columns

            If Not Object.ReferenceEquals(col, ColumnComponent) Then
                x += col.Width + 1
            End If
        Next
        ColumnComponent.Width = DataGridView1.ClientSize.Width - x
    End Sub

    'Syncronize with DataGridView2 which is used as footer
    Private Sub DataGridView1_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged
        ' Footer columns are recreated each time, so their count and widths mirror the main grid.
        DataGridView2.Columns.Clear()
        For Each col As DataGridViewColumn In DataGridView1.Columns
            Dim footerCol As New DataGridViewColumn(New DataGridViewTextBoxCell())
            footerCol.Width = col.Width
            DataGridView2.Columns.Add(footerCol)
        Next
        'Compatibility with old look
        DataGridView2.Columns(2).HeaderText = ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnFooter")
        DataGridView2.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns(3).HeaderText = String.Format("{0:0.0000}", _MolSum)
        DataGridView2.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns(4).HeaderText = String.Format("{0:0.0000}", _VolSum)
        DataGridView2.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Columns(5).HeaderText = String.Format("{0:0.0000}", _MasSum)
        DataGridView2.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView2.Invalidate()
    End Sub


End Class
