Option Strict Off
Option Explicit On

Partial Public Class DataSetGAN
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ReportLanguageDataTable
        Inherits Global.System.Data.TypedTableBase(Of ReportLanguageRow)
        
        Private columnGasCompos As Global.System.Data.DataColumn
        
        Private columnGanNr As Global.System.Data.DataColumn
        
        Private columnGanName As Global.System.Data.DataColumn
        
        Private columnGanSPoint As Global.System.Data.DataColumn
        
        Private columnGanSDate As Global.System.Data.DataColumn
        
        Private columnGanAnalysisID As Global.System.Data.DataColumn
        
        Private columnGanAnalysedBy As Global.System.Data.DataColumn
        
        Private columnTableDetails_Title As Global.System.Data.DataColumn
        
        Private columnTableDetails_Col1 As Global.System.Data.DataColumn
        
        Private columnTableDetails_Col2 As Global.System.Data.DataColumn
        
        Private columnTableDetails_Col3 As Global.System.Data.DataColumn
        
        Private columnTableDetails_Col4 As Global.System.Data.DataColumn
        
        Private columnTableDetails_Footer As Global.System.Data.DataColumn
        
        Private columnTableInput_Title As Global.System.Data.DataColumn
        
        Private columnTableInput_Col0 As Global.System.Data.DataColumn
        
        Private columnTableInput_Col1 As Global.System.Data.DataColumn
        
        Private columnTableInput_Col2 As Global.System.Data.DataColumn
        
        Private columnTableInput_Col3 As Global.System.Data.DataColumn
        
        Private columnTableInput_Col4 As Global.System.Data.DataColumn
        
        Private columnTableCalcValues_Title As Global.System.Data.DataColumn
        
        Private columnTableCalcValues_Col1 As Global.System.Data.DataColumn
        
        Private columnTableCalcValues_Col2 As Global.System.Data.DataColumn
        
        Private columnTableCalcValues_Col3 As Global.System.Data.DataColumn
        
        Private columnTableCalcValues_Col4 As Global.System.Data.DataColumn
        
        Private columnTable7_Title As Global.System.Data.DataColumn
        
        Private columnTable7_Col1 As Global.System.Data.DataColumn
        
        Private columnTable7_Col2 As Global.System.Data.DataColumn
        
        Private columnTable7_Col3 As Global.System.Data.DataColumn
        
        Private columnTable7_Col4 As Global.System.Data.DataColumn
        
        Private columnTable7_Col5 As Global.System.Data.DataColumn
        
        Private columnTable7_Col6 As Global.System.Data.DataColumn
        
        Private columnTable7_Col7 As Global.System.Data.DataColumn
        
        Private columnTable5_Title As Global.System.Data.DataColumn
        
        Private columnTable5_Col1 As Global.System.Data.DataColumn
        
        Private columnTable5_Col2 As Global.System.Data.DataColumn
        
        Private columnTable5_Col3 As Global.System.Data.DataColumn
        
        Private columnTable5_Col4 As Global.System.Data.DataColumn
        
        Private columnTable5_Col5 As Global.System.Data.DataColumn
        
        Private columnChart_Title As Global.System.Data.DataColumn
        
        Private columnChart_X As Global.System.Data.DataColumn
        
        Private columnChart_Y As Global.System.Data.DataColumn
        
        Private columnChart_CurveTitle As Global.System.Data.DataColumn
        
        Private columnGasCalcVersion As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ReportLanguageRowDeleted As ReportLanguageRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddReportLanguageRow(ByVal row As ReportLanguageRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddReportLanguageRow( _
                    ByVal GasCompos As String,  _
                    ByVal GanNr As String,  _
                    ByVal GanName As String,  _
                    ByVal GanSPoint As String,  _
                    ByVal GanSDate As String,  _
                    ByVal GanAnalysisID As String,  _
                    ByVal GanAnalysedBy As String,  _
                    ByVal TableDetails_Title As String,  _
                    ByVal TableDetails_Col1 As String,  _
                    ByVal TableDetails_Col2 As String,  _
                    ByVal TableDetails_Col3 As String,  _
                    ByVal TableDetails_Col4 As String,  _
                    ByVal TableDetails_Footer As String,  _
                    ByVal TableInput_Title As String,  _
                    ByVal TableInput_Col0 As String,  _
                    ByVal TableInput_Col1 As String,  _
                    ByVal TableInput_Col2 As String,  _
                    ByVal TableInput_Col3 As String,  _
                    ByVal TableInput_Col4 As String,  _
                    ByVal TableCalcValues_Title As String,  _
                    ByVal TableCalcValues_Col1 As String,  _
                    ByVal TableCalcValues_Col2 As String,  _
                    ByVal TableCalcValues_Col3 As String,  _
                    ByVal TableCalcValues_Col4 As String,  _
                    ByVal Table7_Title As String,  _
                    ByVal Table7_Col1 As String,  _
                    ByVal Table7_Col2 As String,  _
                    ByVal Table7_Col3 As String,  _
                    ByVal Table7_Col4 As String,  _
                    ByVal Table7_Col5 As String,  _
                    ByVal Table7_Col6 As String,  _
                    ByVal Table7_Col7 As String,  _
                    ByVal Table5_Title As String,  _
                    ByVal Table5_Col1 As String,  _
                    ByVal Table5_Col2 As String,  _
                    ByVal Table5_Col3 As String,  _
                    ByVal Table5_Col4 As String,  _
                    ByVal Table5_Col5 As String,  _
                    ByVal Chart_Title As String,  _
                    ByVal Chart_X As String,  _
                    ByVal Chart_Y As String,  _
                    ByVal Chart_CurveTitle As String,  _
                    ByVal GasCalcVersion As String) As ReportLanguageRow
            Dim rowReportLanguageRow As ReportLanguageRow = CType(Me.NewRow,ReportLanguageRow)
            Dim columnValuesArray() As Object = New Object() {GasCompos, GanNr, GanName, GanSPoint, GanSDate, GanAnalysisID, GanAnalysedBy, TableDetails_Title, TableDetails_Col1, TableDetails_Col2, TableDetails_Col3, TableDetails_Col4, TableDetails_Footer, TableInput_Title, TableInput_Col0, TableInput_Col1, TableInput_Col2, TableInput_Col3, TableInput_Col4, TableCalcValues_Title, TableCalcValues_Col1, TableCalcValues_Col2, TableCalcValues_Col3, TableCalcValues_Col4, Table7_Title, Table7_Col1, Table7_Col2, Table7_Col3, Table7_Col4, Table7_Col5, Table7_Col6, Table7_Col7, Table5_Title, Table5_Col1, Table5_Col2, Table5_Col3, Table5_Col4, Table5_Col5, Chart_Title, Chart_X, Chart_Y, Chart_CurveTitle, GasCalcVersion}
            rowReportLanguageRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowReportLanguageRow)
            Return rowReportLanguageRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ReportLanguageDataTable = CType(MyBase.Clone,ReportLanguageDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ReportLanguageDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnGasCompos = MyBase.Columns("GasCompos")
            Me.columnGanNr = MyBase.Columns("GanNr")
            Me.columnGanName = MyBase.Columns("GanName")
            Me.columnGanSPoint = MyBase.Columns("GanSPoint")
            Me.columnGanSDate = MyBase.Columns("GanSDate")
            Me.columnGanAnalysisID = MyBase.Columns("GanAnalysisID")
            Me.columnGanAnalysedBy = MyBase.Columns("GanAnalysedBy")
            Me.columnTableDetails_Title = MyBase.Columns("TableDetails_Title")
            Me.columnTableDetails_Col1 = MyBase.Columns("TableDetails_Col1")
            Me.columnTableDetails_Col2 = MyBase.Columns("TableDetails_Col2")
            Me.columnTableDetails_Col3 = MyBase.Columns("TableDetails_Col3")
            Me.columnTableDetails_Col4 = MyBase.Columns("TableDetails_Col4")
            Me.columnTableDetails_Footer = MyBase.Columns("TableDetails_Footer")
            Me.columnTableInput_Title = MyBase.Columns("TableInput_Title")
            Me.columnTableInput_Col0 = MyBase.Columns("TableInput_Col0")
            Me.columnTableInput_Col1 = MyBase.Columns("TableInput_Col1")
            Me.columnTableInput_Col2 = MyBase.Columns("TableInput_Col2")
            Me.columnTableInput_Col3 = MyBase.Columns("TableInput_Col3")
            Me.columnTableInput_Col4 = MyBase.Columns("TableInput_Col4")
            Me.columnTableCalcValues_Title = MyBase.Columns("TableCalcValues_Title")
            Me.columnTableCalcValues_Col1 = MyBase.Columns("TableCalcValues_Col1")
            Me.columnTableCalcValues_Col2 = MyBase.Columns("TableCalcValues_Col2")
            Me.columnTableCalcValues_Col3 = MyBase.Columns("TableCalcValues_Col3")
            Me.columnTableCalcValues_Col4 = MyBase.Columns("TableCalcValues_Col4")
            Me.columnTable7_Title = MyBase.Columns("Table7_Title")
            Me.columnTable7_Col1 = MyBase.Columns("Table7_Col1")
            Me.columnTable7_Col2 = MyBase.Columns("Table7_Col2")
            Me.columnTable7_Col3 = MyBase.Columns("Table7_Col3")
            Me.columnTable7_Col4 = MyBase.Columns("Table7_Col4")
            Me.columnTable7_Col5 = MyBase.Columns("Table7_Col5")
            Me.columnTable7_Col6 = MyBase.Columns("Table7_Col6")
            Me.columnTable7_Col7 = MyBase.Columns("Table7_Col7")
            Me.columnTable5_Title = MyBase.Columns("Table5_Title")
            Me.columnTable5_Col1 = MyBase.Columns("Table5_Col1")
            Me.columnTable5_Col2 = MyBase.Columns("Table5_Col2")
            Me.columnTable5_Col3 = MyBase.Columns("Table5_Col3")
            Me.columnTable5_Col4 = MyBase.Columns("Table5_Col4")
            Me.columnTable5_Col5 = MyBase.Columns("Table5_Col5")
            Me.columnChart_Title = MyBase.Columns("Chart_Title")
            Me.columnChart_X = MyBase.Columns("Chart_X")
            Me.columnChart_Y = MyBase.Columns("Chart_Y")
            Me.columnChart_CurveTitle = MyBase.Columns("Chart_CurveTitle")
            Me.columnGasCalcVersion = MyBase.Columns("GasCalcVersion")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnGasCompos = New Global.System.Data.DataColumn("GasCompos", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGasCompos)
            Me.columnGanNr = New Global.System.Data.DataColumn("GanNr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGanNr)
            Me.columnGanName = New Global.System.Data.DataColumn("GanName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGanName)
            Me.columnGanSPoint = New Global.System.Data.DataColumn("GanSPoint", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGanSPoint)
            Me.columnGanSDate = New Global.System.Data.DataColumn("GanSDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGanSDate)
            Me.columnGanAnalysisID = New Global.System.Data.DataColumn("GanAnalysisID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGanAnalysisID)
            Me.columnGanAnalysedBy = New Global.System.Data.DataColumn("GanAnalysedBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGanAnalysedBy)
            Me.columnTableDetails_Title = New Global.System.Data.DataColumn("TableDetails_Title", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTableDetails_Title)
            Me.columnTableDetails_Col1 = New Global.System.Data.DataColumn("TableDetails_Col1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTableDetails_Col1)
            Me.columnTableDetails_Col2 = New Global.System.Data.DataColumn("TableDetails_Col2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTableDetails_Col2)
            Me.columnTableDetails_Col3 = New Global.System.Data.DataColumn("TableDetails_Col3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTableDetails_Col3)
            Me.columnTableDetails_Col4 = New Global.System.Data.DataColumn("TableDetails_Col4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTableDetails_Col4)
            Me.columnTableDetails_Footer = New Global.System.Data.DataColumn("TableDetails_Footer", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTableDetails_Footer)
            Me.columnTableInput_Title = New Global.System.Data.DataColumn("TableInput_Title", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTableInput_Title)
            Me.columnTableInput_Col0 = New Global.System.Data.DataColumn("TableInput_Col0", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTableInput_Col0)
            Me.columnTableInput_Col1 = New Global.System.Data.DataColumn("TableInput_Col1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTableInput_Col1)
            Me.columnTableInput_Col2 = New Global.System.Data.DataColumn("TableInput_Col2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTableInput_Col2)
            Me.columnTableInput_Col3 = New Global.System.Data.DataColumn("TableInput_Col3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTableInput_Col3)
            Me.columnTableInput_Col4 = New Global.System.Data.DataColumn("TableInput_Col4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTableInput_Col4)
            Me.columnTableCalcValues_Title = New Global.System.Data.DataColumn("TableCalcValues_Title", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTableCalcValues_Title)
            Me.columnTableCalcValues_Col1 = New Global.System.Data.DataColumn("TableCalcValues_Col1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTableCalcValues_Col1)
            Me.columnTableCalcValues_Col2 = New Global.System.Data.DataColumn("TableCalcValues_Col2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTableCalcValues_Col2)
            Me.columnTableCalcValues_Col3 = New Global.System.Data.DataColumn("TableCalcValues_Col3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTableCalcValues_Col3)
            Me.columnTableCalcValues_Col4 = New Global.System.Data.DataColumn("TableCalcValues_Col4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTableCalcValues_Col4)
            Me.columnTable7_Title = New Global.System.Data.DataColumn("Table7_Title", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTable7_Title)
            Me.columnTable7_Col1 = New Global.System.Data.DataColumn("Table7_Col1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTable7_Col1)
            Me.columnTable7_Col2 = New Global.System.Data.DataColumn("Table7_Col2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTable7_Col2)
            Me.columnTable7_Col3 = New Global.System.Data.DataColumn("Table7_Col3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTable7_Col3)
            Me.columnTable7_Col4 = New Global.System.Data.DataColumn("Table7_Col4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTable7_Col4)
            Me.columnTable7_Col5 = New Global.System.Data.DataColumn("Table7_Col5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTable7_Col5)
            Me.columnTable7_Col6 = New Global.System.Data.DataColumn("Table7_Col6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTable7_Col6)
            Me.columnTable7_Col7 = New Global.System.Data.DataColumn("Table7_Col7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTable7_Col7)
            Me.columnTable5_Title = New Global.System.Data.DataColumn("Table5_Title", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTable5_Title)
            Me.columnTable5_Col1 = New Global.System.Data.DataColumn("Table5_Col1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTable5_Col1)
            Me.columnTable5_Col2 = New Global.System.Data.DataColumn("Table5_Col2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTable5_Col2)
            Me.columnTable5_Col3 = New Global.System.Data.DataColumn("Table5_Col3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTable5_Col3)
            Me.columnTable5_Col4 = New Global.System.Data.DataColumn("Table5_Col4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTable5_Col4)
            Me.columnTable5_Col5 = New Global.System.Data.DataColumn("Table5_Col5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTable5_Col5)
            Me.columnChart_Title = New Global.System.Data.DataColumn("Chart_Title", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChart_Title)
            Me.columnChart_X = New Global.System.Data.DataColumn("Chart_X", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChart_X)
            Me.columnChart_Y = New Global.System.Data.DataColumn("Chart_Y", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChart_Y)
            Me.columnChart_CurveTitle = New Global.System.Data.DataColumn("Chart_CurveTitle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChart_CurveTitle)
            Me.columnGasCalcVersion = New Global.System.Data.DataColumn("GasCalcVersion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGasCalcVersion)
            Me.columnGanNr.Caption = "Title"
            Me.columnGanName.Caption = "GasComposText"
            Me.columnGanSPoint.Caption = "Column1"
            Me.columnGanAnalysedBy.Caption = "Column1"
            Me.columnTableDetails_Title.Caption = "Column1"
            Me.columnTableDetails_Col1.Caption = "Column1"
            Me.columnTableDetails_Col2.Caption = "Column1"
            Me.columnTableDetails_Col3.Caption = "Column1"
            Me.columnTableDetails_Col4.Caption = "Column1"
            Me.columnTableInput_Col1.Caption = "Column1"
            Me.columnTableInput_Col2.Caption = "Column1"
            Me.columnTableInput_Col3.Caption = "Column1"
            Me.columnTableInput_Col4.Caption = "Column1"
            Me.columnTableCalcValues_Title.Caption = "Column1"
            Me.columnTableCalcValues_Col1.Caption = "Column1"
            Me.columnTableCalcValues_Col2.Caption = "Column1"
            Me.columnTableCalcValues_Col3.Caption = "Column1"
            Me.columnTableCalcValues_Col4.Caption = "Column1"
            Me.columnTable7_Title.Caption = "Column1"
            Me.columnTable7_Col2.Caption = "TableComb_Col1"
            Me.columnTable7_Col3.Caption = "TableComb_Col1"
            Me.columnTable7_Col4.Caption = "TableComb_Col1"
            Me.columnTable7_Col5.Caption = "TableComb_Col1"
            Me.columnTable7_Col6.Caption = "TableComb_Col1"
            Me.columnTable7_Col7.Caption = "TableComb_Col1"
            Me.columnTable5_Title.Caption = "TableComb_Col1"
            Me.columnTable5_Col1.Caption = "TableComb_Col1"
            Me.columnTable5_Col2.Caption = "TableComb_Col1"
            Me.columnTable5_Col3.Caption = "TableComb_Col1"
            Me.columnChart_Title.Caption = "TableComb_Col1"
            Me.columnChart_X.Caption = "TableComb_Col1"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewReportLanguageRow() As ReportLanguageRow
            Return CType(Me.NewRow,ReportLanguageRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ReportLanguageRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ReportLanguageRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ReportLanguageRowChanged(Me, New ReportLanguageRowChangeEvent(CType(e.Row,ReportLanguageRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ReportLanguageRowChanging(Me, New ReportLanguageRowChangeEvent(CType(e.Row,ReportLanguageRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ReportLanguageRowDeleted(Me, New ReportLanguageRowChangeEvent(CType(e.Row,ReportLanguageRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ReportLanguageRowDeleting(Me, New ReportLanguageRowChangeEvent(CType(e.Row,ReportLanguageRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveReportLanguageRow(ByVal row As ReportLanguageRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DataSetGAN = New DataSetGAN()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "ReportLanguageDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class DiagramDataDataTable
        Inherits Global.System.Data.TypedTableBase(Of DiagramDataRow)
        
        Private columnX As Global.System.Data.DataColumn
        
        Private columnY As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "DiagramData"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property XColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnX
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property YColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As DiagramDataRow
            Get
                Return CType(Me.Rows(index),DiagramDataRow)
            End Get
        End Property
        
    End Class
    
End Class
