' Shows the components of a gas analysis in a grid, with a second grid beneath it acting as a
' totals footer. Setting Gan or Filter rebuilds the backing DataTable. It lists only component
' numbers from 1 to 58 whose Filter entry is positive, with the amount taken from Gan. The footer
' grid copies the content grid's column widths and header styles, and its header cells carry a
' label and the Gan sum. UpdateLanguage refreshes the headings.
Imports GasCalc

Public Class GanControl
    Public Sub New()

        _Data = New DataTable()
        ' This call is required by the designer.
        InitializeComponent()

        _Data = New DataTable()
        ' The table locale follows the UI culture, the same culture UpdateSum formats the sum
        ' with.
        _Data.Locale = Globalization.CultureInfo.CurrentUICulture

        ' Add any initialization after the InitializeComponent() call.
        UpdateLanguage()
        ' The blue heading matches the blue footer headers that carry the sum.
        ColumnMol.HeaderCell.Style.ForeColor = Color.Blue

        _Data.Columns.Add("Id", GetType(Int32))
        _Data.Columns.Add("Component", GetType(String))
        _Data.Columns.Add("Symbol", GetType(String))
        ' Column order must match the object array added per row in UpdateTable: number,
        ' translated name, symbol, amount.
        _Data.Columns.Add("Mol", GetType(String))

        dgvContent.DataSource = _Data

        ' Builds the footer once the content columns exist. It is rebuilt whenever a content
        ' column's width changes.
        UpdateFooter()

    End Sub

#Region "Public Interface"

    Public Property Gan As IGan
        Set(value As IGan)
            _Gan = value
            ' Rows appear only once both Gan and Filter are set. Setting just one of them leaves
            ' the table empty.
            UpdateTable()
        End Set
        Get
            Return _Gan
        End Get
    End Property

    Public Property Filter As IGan
        Set(value As IGan)
            _Filter = value
            UpdateTable()
        End Set
        Get
            Return _Filter
        End Get
    End Property

#End Region

#Region "Functions"

    ''' <summary>
    ''' Column headings in the current language; CalculationControl calls it again on a language
    ''' change.
    ''' </summary>
    Friend Sub UpdateLanguage()
        ColumnId.HeaderText = ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnID")
        ColumnComponenet.HeaderText = ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnGasComp")
        ColumnSymbol.HeaderText = ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnSymbol")
        ColumnMol.HeaderText = ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnMole")
    End Sub

    Private Sub dgvContent_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As DataGridViewColumnEventArgs) Handles dgvContent.ColumnWidthChanged
        UpdateFooter()
    End Sub

    Private Sub UpdateFooter()
        ' add matching columns
        dgvFooter.Columns.Clear()
        Dim height As Integer = 0
        For Each col As DataGridViewColumn In dgvContent.Columns
            ' The placeholder header text gives each header a measurable preferred height before
            ' the text is cleared below.
            Dim colIndex As Integer = dgvFooter.Columns.Add(col.Name & "_Foot", "XXX")
            Dim colCopy As DataGridViewColumn = dgvFooter.Columns(colIndex)
            colCopy.Width = col.Width
            colCopy.HeaderCell.Style = col.HeaderCell.Style.Clone()
            ' The tallest copied header decides the footer row height.
            height = Math.Max(height, colCopy.HeaderCell.PreferredSize.Height)
        Next

        ' do some styling
        For Each col As DataGridViewColumn In dgvFooter.Columns
            col.HeaderCell.Style.ForeColor = Color.Blue
            col.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            col.HeaderText = ""
        Next

        ' set height of the footer row to the height of its header content
        If height <> tableLayout.RowStyles(1).Height Then
            ' Row 1 of tableLayout holds the footer grid. Its height is written only when it
            ' differs.
            tableLayout.RowStyles(1).Height = height
        End If

        ' Recreating the columns dropped the label and sum texts, so they are written again.
        UpdateSum()
    End Sub

    Private Sub UpdateTable()
        _Data.Clear()
        If Gan IsNot Nothing AndAlso Filter IsNot Nothing Then


            ' The loop index is the component number used by both ToArray arrays. For example, if
            ' Filter.ToArray(5) is 0.2 and Gan.ToArray(5) is 1.5, a row {5, translated name,
            ' symbol, 1.5} is added.
            For i = 1 To 58
                If Filter.ToArray(i) > 0 Then
                    _Data.Rows.Add(New Object() {i, ClsMultiLanguage.getItemNameFor(i), clsGasAnalysis.Symbols(i), Gan.ToArray(i)})
                End If
            Next

            UpdateSum()
        End If
    End Sub

    Private Function GetStringForToStringFormatNumberLength(ByVal theNumber As String) As String

        Dim numberParts() As String
        numberParts = theNumber.Split(System.Globalization.CultureInfo.CurrentUICulture.NumberFormat.NumberDecimalSeparator)

        If numberParts.Length > 1 Then

            Dim theResult As String = "0."
            For i As Integer = 1 To numberParts(1).Length
                theResult += "0"
            Next

            Return theResult
        Else
            ' unable to build a reliable formating pattern
            Return Nothing
        End If

    End Function

    Private Sub UpdateSum()
        ' there sure can be more than two columns
        If dgvFooter.Columns.Count > 3 Then
            ' Footer column 2 gets the label and column 3 the total, mirroring the content columns
            ' at those positions.
            dgvFooter.Columns(2).HeaderText = ClsMultiLanguage.getItemNameFor("FrmGasCalc_C1TrueDBGrid2ColumnFooter")
            If Gan IsNot Nothing Then
                ' The sum is shown with four decimals in the UI culture. For example, 100 appears
                ' as 100.0000, or 100,0000 where a comma is the decimal separator.
                dgvFooter.Columns(3).HeaderText = Gan.Sum.ToString("0.0000", Globalization.CultureInfo.CurrentUICulture)
            End If
            ' Invalidate repaints the footer so the new header texts show.
            dgvFooter.Invalidate()
        End If
    End Sub

#End Region

#Region "Member"

    Private _Data As DataTable
    Private _Gan As IGan
    Private _Filter As IGan


#End Region

End Class
