' Holds the shared GasCalc application object and a NetOffice wrapper around the running Excel,
' and rewrites worksheet formulas that still call functions through an external 'GasCalc.xla'
' workbook reference. Init builds the GasCalc object and the old-to-new function name table, then
' wraps Excel so that its workbook-open event runs the conversion for each opened workbook. The
' conversion walks the formula cells, removes the workbook prefix, renames functions from the
' table and writes each formula back. Ranges whose write throws are kept as MyExcelRange values,
' so they are not retried and can be listed in the final report. TransposeArray reads the calling
' range's shape from the same Excel wrapper.
Imports ExcelDna.Integration

Partial Public Class GasCalcFunctions

    Private Shared _GasCalcApp As GasCalc.Application
    ''' <summary>
    ''' Declared WithEvents so that assigning it in Init attaches the WorkbookOpenEvent handler
    ''' below.
    ''' </summary>
    Private Shared WithEvents ExcelApp As NetOffice.ExcelApi.Application

    ''' <summary>
    ''' Maps old function names to their current names. Keys are matched case-insensitively, both
    ''' here and in the formula search.
    ''' </summary>
    Private Shared functionNamesConverter As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Friend Shared Sub Init()
        Try
            ' Runs before the Excel wrapper is created, so the name table is full before any
            ' workbook-open event can use it.
            InitializeGasCalc()
            ExcelApp = New NetOffice.ExcelApi.Application(Nothing, ExcelDna.Integration.ExcelDnaUtil.Application)

            InitialisizeMenu()

        Catch ex As Exception

        End Try
    End Sub

    Friend Shared ReadOnly Property GasCalcApp As GasCalc.Application
        Get
            Return _GasCalcApp
        End Get
    End Property

    Private Shared Sub InitializeGasCalc()
        _GasCalcApp = New GasCalc.Application()
        ' Cleared first, because Dictionary.Add throws on a key that is already present if this
        ' method runs a second time.
        functionNamesConverter.Clear()
        fillNamesConverter()
    End Sub

    Private Shared Sub fillNamesConverter()
        functionNamesConverter.Add("Gas_Rhon", "Gas_Rho_n")
        functionNamesConverter.Add("Gas_Rhon_x21", "Gas_Rho_n_x21")
        functionNamesConverter.Add("x58_vol_x58_mol", "Gas_x58_vol_x58_mol")
        functionNamesConverter.Add("x58_mas_x58_mol", "Gas_x58_mas_x58_mol")
        functionNamesConverter.Add("x58_mol_x58_vol", "Gas_x58_mol_x58_vol")
        functionNamesConverter.Add("x58_mol_c58_vol", "Gas_x58_mol_c58_vol")
        functionNamesConverter.Add("x58_mol_x58_mas", "Gas_x58_mol_x58_mas")
        functionNamesConverter.Add("x58_mol_c58_mas", "Gas_x58_mol_c58_mas")
        functionNamesConverter.Add("MN_21", "MN_RG_x21")
        functionNamesConverter.Add("MN_s", "MN_RG_s")
        functionNamesConverter.Add("GERG08_Phaseenv", "Gerg08_Phase_Env")
        functionNamesConverter.Add("Comb_Prop_res9", "Comb_Prop_Res9")
        functionNamesConverter.Add("Comb_dew_T", "Comb_Dew_T")
        functionNamesConverter.Add("Orifice_Kappa", "Orifice_kappa")
        functionNamesConverter.Add("Orifice_Rhon", "Orifice_Rho_n")
        functionNamesConverter.Add("Orifice_T_kor", "Orifice_T_cor")
        functionNamesConverter.Add("Tprop_DynVis", "Transport_DynVis")
        functionNamesConverter.Add("Tprop_DynVis_d", "Transport_DynVis_d")
        functionNamesConverter.Add("Tprop_KinVis", "Transport_KinVis")
        functionNamesConverter.Add("Tprop_KinVis_d", "Transport_KinVis_d")
        functionNamesConverter.Add("Tprop_lambda", "Transport_Lambda")
        functionNamesConverter.Add("Tprop_lambda_d", "Transport_Lambda_d")
    End Sub

    Private Shared Sub ExcelApp_WorkbookOpen(wBook As NetOffice.ExcelApi.Workbook) Handles ExcelApp.WorkbookOpenEvent
        CheckForAutoUpdate(wBook)
    End Sub

    Private Shared Sub CheckForAutoUpdate(wBook As NetOffice.ExcelApi.Workbook)
        ' Stays True until the user agrees to convert. Once False, it also means that a conversion
        ' took place, so the summary at the end is shown.
        Dim ask As Boolean = True
        Dim currentWorksheetName As String = ""
        Dim stillErrors As New Text.StringBuilder()
        Try
            Dim newValues As New List(Of MyExcelRange)
            Dim errorValues As New List(Of MyExcelRange)
            For Each ws As NetOffice.ExcelApi.Worksheet In wBook.Worksheets
                currentWorksheetName = ws.Name
                ' Sheets whose used range is a single cell are skipped.
                If ws.UsedRange.Count > 1 Then
                    Dim hasArray As Boolean

                    ' Excel throws when a sheet holds no formula; such a sheet has nothing to convert.
                    Dim formulaCells As NetOffice.ExcelApi.Range
                    Try
                        formulaCells = ws.Cells.SpecialCells(NetOffice.ExcelApi.Enums.XlCellType.xlCellTypeFormulas)
                    Catch ex As Exception
                        Continue For
                    End Try
                    For Each cellText As NetOffice.ExcelApi.Range In formulaCells
                        Dim sFormula As String = ""
                        hasArray = False

                        ' A cell inside an array formula reports the array's shared formula, so
                        ' that formula must be read and written through FormulaArray.
                        If (CBool(cellText.HasArray)) Then
                            hasArray = True
                            sFormula = cellText.FormulaArray.ToString().Trim()
                        Else
                            sFormula = cellText.Formula.ToString().Trim()
                        End If

                        Dim indexOfGasCalcXlaFromulas As Integer = sFormula.IndexOf("GasCalc.xla'!", 0, StringComparison.OrdinalIgnoreCase)
                        Dim hasChanged As Boolean = False
                        ' Example: ='C:\x\GasCalc.xla'!Gas_Rhon(A1). The backward search from the
                        ' match finds the quote that opens the path, and the text from that quote
                        ' through the "!" is cut out, which leaves =Gas_Rhon(A1). The loop repeats
                        ' until no prefix remains.
                        Do While (indexOfGasCalcXlaFromulas > 0)

                            If (ask = True) Then
                                ' Answering No leaves the whole routine before any cell has been
                                ' changed, and no further workbooks are asked about until the next
                                ' open event.
                                If (MsgBox("Old GasCalc-AddIn usage found. Automatic convertion?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes) Then
                                    Exit Sub
                                Else
                                    ask = False
                                End If
                            End If

                            Dim posGasCalc As Integer = sFormula.LastIndexOf("'", indexOfGasCalcXlaFromulas)
                            Dim newPosition = indexOfGasCalcXlaFromulas + "GasCalc.xla'!".Length
                            sFormula = sFormula.Substring(0, posGasCalc) & sFormula.Substring(newPosition)

                            hasChanged = True
                            indexOfGasCalcXlaFromulas = sFormula.IndexOf("GasCalc.xla'!", 0, StringComparison.OrdinalIgnoreCase)
                        Loop

                        If (hasChanged) Then
                            ' Names are renamed only in formulas that had a prefix removed. The
                            ' search includes "(" so that Gas_Rhon does not match Gas_Rhon_x21.
                            ' Replace then swaps every occurrence of the exact text that was
                            ' found, for example =Gas_Rhon(A1) becomes =Gas_Rho_n(A1).
                            For Each oldName As String In functionNamesConverter.Keys
                                Dim indexOldFunciton As Integer = sFormula.IndexOf(oldName & "(", 0, StringComparison.OrdinalIgnoreCase)
                                If (indexOldFunciton > 0) Then
                                    Dim oldFunction As String = sFormula.Substring(indexOldFunciton, oldName.Length)
                                    sFormula = sFormula.Replace(oldFunction, functionNamesConverter(oldName))
                                End If
                            Next

                            'Spezialfall Compress_ dh_ C
                            If (currentWorksheetName.Contains("Compress_ C") AndAlso sFormula.Contains("Compress_dh_C")) Then
                                ' Adds the fixed range $D$6:$D$26 as the new first argument of
                                ' every Compress_dh_C call on matching sheets.
                                sFormula = sFormula.Replace("Compress_dh_C(", "Compress_dh_C($D$6:$D$26,")
                            End If

                            Dim rngFormel2 = cellText
                            ' For an array formula, the whole array range is written at once. Its
                            ' other cells then no longer hold the prefix, so they are left
                            ' unchanged when the loop reaches them.
                            If (hasArray) Then
                                rngFormel2 = cellText.CurrentArray
                            End If

                            Dim myRange As New MyExcelRange(rngFormel2)
                            ' List.Contains uses the Equals override on MyExcelRange, so an array
                            ' range that has already failed is not written again from one of its
                            ' other cells.
                            If Not errorValues.Contains(myRange) Then
                                Try
                                    If (hasArray) Then
                                        rngFormel2.FormulaArray = sFormula
                                    Else
                                        rngFormel2.Formula = sFormula
                                    End If
                                    newValues.Add(New MyExcelRange(rngFormel2))
                                Catch ex As Exception
                                    Dim myExc As New MyExcelRange(rngFormel2)
                                    errorValues.Add(myExc)
                                    stillErrors.AppendLine(" - " & myExc.ToString())
                                End Try
                            End If

                        End If
                    Next
                End If
            Next

            If (Not ask) Then
                If (stillErrors.Length > 0) Then
                    Dim sb As New Text.StringBuilder()
                    ' Example: 8 successful writes and 2 failed ones give "8/10 formulas converted
                    ' automatically".
                    sb.AppendFormat("{0}/{1} formulas converted automatically", newValues.Count, newValues.Count + errorValues.Count)
                    sb.AppendLine()
                    sb.AppendLine()
                    sb.AppendFormat("Please convert the formulas in the following {0} cells manually!", errorValues.Count)
                    sb.AppendLine()
                    sb.Append(stillErrors.ToString())
                    Dim error_form As New ErrorFrame(sb.ToString())
                Else
                    MsgBox("Conversion finished!")
                End If
            End If
        Catch ex As Exception
            If (Not ask) Then
                MsgBox(String.Format("Conversion failed !{0}Exception --> {1}", vbCrLf, ex.ToString()))
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Identifies a range by its top-left row and column and its row and column counts, so that two
    ''' wrappers of the same block compare as equal.
    ''' </summary>
    Private Class MyExcelRange
        Private _Range As NetOffice.ExcelApi.Range

        Public Sub New(range As NetOffice.ExcelApi.Range)
            _Range = range
        End Sub

        Public Overrides Function GetHashCode() As Integer
            ' Packs the four numbers into byte-sized bit fields. For the single cell B3 this is
            ' (3<<24)|(1<<16)|(2<<8)|1. Larger values overlap in the hash, but Equals still
            ' compares every field.
            Return (_Range.Row << 24) Or (_Range.Rows.Count << 16) Or (_Range.Column << 8) Or (_Range.Columns.Count)
        End Function

        Public Overrides Function Equals(obj As Object) As Boolean
            Dim other As MyExcelRange = TryCast(obj, MyExcelRange)

            If other Is Nothing Then Return False
            If other._Range.Row <> Me._Range.Row Then Return False
            If other._Range.Rows.Count <> Me._Range.Rows.Count Then Return False
            If other._Range.Column <> Me._Range.Column Then Return False
            If other._Range.Columns.Count <> Me._Range.Columns.Count Then Return False

            Return True
        End Function

        Public Overrides Function ToString() As String
            ' The sum is more than 2 only when the range has more than one cell. Example: a block
            ' at B4 with 3 rows and 2 columns gives 'Sheet'!B4:C6.
            If (Me._Range.Rows.Count + Me._Range.Columns.Count) > 2 Then
                Dim maxRow As Integer = Me._Range.Row + Me._Range.Rows.Count - 1
                Dim maxColumn As Integer = Me._Range.Column + Me._Range.Columns.Count - 1
                Return String.Format("'{0}'!{1}{2}:{3}{4}", CType(_Range.Worksheet, NetOffice.ExcelApi._Worksheet).Name, GetColumnName(_Range.Column), _Range.Row, GetColumnName(maxColumn), maxRow)
            Else
                Return String.Format("'{0}'!{1}{2}", CType(_Range.Worksheet, NetOffice.ExcelApi._Worksheet).Name, GetColumnName(_Range.Column), _Range.Row)
            End If
        End Function

        ''' <summary>
        ''' Converts a 1-based column number into letters in bijective base 26. Example: for 28, pos
        ''' 27 gives 27 mod 26 = 1, which is "B", and floor(27/26) = 1. Then pos 0 gives "A", so the
        ''' result is "AB". A value of 0 or less gives an empty string.
        ''' </summary>
        Private Shared Function GetColumnName(pos As Integer) As String
            Dim result As String = ""
            While (pos > 0)
                pos -= 1
                result = ChrW(pos Mod 26 + 65) & result
                pos = CInt(Math.Floor(pos / 26.0))
            End While
            Return result
        End Function

    End Class

    Private Function ReferenceToRange(xlRef As ExcelReference) As Object
        ' xlfReftext with True returns the reference as an A1-style text address, which the COM
        ' Range call then resolves.
        Dim adress As String = CStr(XlCall.Excel(XlCall.xlfReftext, xlRef, True))
        ReferenceToRange = ExcelDnaUtil.Application.Range(adress)
    End Function

    ''' <summary>
    ''' Hidden from Excel's function list. A caller range that is taller than it is wide receives
    ''' the transposed array, so a row of results fills a column. Any other shape gets the array
    ''' unchanged.
    ''' </summary>
    <ExcelFunction(IsHidden:=True)>
    Public Shared Function TransposeArray(ByVal arrOld As Object) As Object
        If ExcelApp.Caller.Rows.Count > ExcelApp.Caller.Columns.Count Then
            TransposeArray = ExcelApp.WorksheetFunction.Transpose(arrOld)
        Else
            TransposeArray = arrOld
        End If
    End Function

End Class
