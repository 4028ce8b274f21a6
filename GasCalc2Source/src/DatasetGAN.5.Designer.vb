Option Strict Off
Option Explicit On

Partial Public Class DataSetGAN
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ReportLanguageRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TableDetails_Col1() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.TableDetails_Col1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte TableDetails_Col1 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.TableDetails_Col1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TableDetails_Col2() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.TableDetails_Col2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte TableDetails_Col2 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.TableDetails_Col2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TableDetails_Col3() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.TableDetails_Col3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte TableDetails_Col3 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.TableDetails_Col3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TableDetails_Col4() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.TableDetails_Col4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte TableDetails_Col4 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.TableDetails_Col4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TableDetails_Footer() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.TableDetails_FooterColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte TableDetails_Footer in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.TableDetails_FooterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TableInput_Title() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.TableInput_TitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte TableInput_Title in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.TableInput_TitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TableInput_Col0() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.TableInput_Col0Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte TableInput_Col0 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.TableInput_Col0Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TableInput_Col1() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.TableInput_Col1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte TableInput_Col1 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.TableInput_Col1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TableInput_Col2() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.TableInput_Col2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte TableInput_Col2 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.TableInput_Col2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TableInput_Col3() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.TableInput_Col3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte TableInput_Col3 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.TableInput_Col3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TableInput_Col4() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.TableInput_Col4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte TableInput_Col4 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.TableInput_Col4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TableCalcValues_Title() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.TableCalcValues_TitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte TableCalcValues_Title in Tabelle ReportLanguage ist DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.TableCalcValues_TitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TableCalcValues_Col1() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.TableCalcValues_Col1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte TableCalcValues_Col1 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.TableCalcValues_Col1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TableCalcValues_Col2() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.TableCalcValues_Col2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte TableCalcValues_Col2 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.TableCalcValues_Col2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TableCalcValues_Col3() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.TableCalcValues_Col3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte TableCalcValues_Col3 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.TableCalcValues_Col3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TableCalcValues_Col4() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.TableCalcValues_Col4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte TableCalcValues_Col4 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.TableCalcValues_Col4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Table7_Title() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.Table7_TitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Table7_Title in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.Table7_TitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Table7_Col1() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.Table7_Col1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Table7_Col1 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.Table7_Col1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Table7_Col2() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.Table7_Col2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Table7_Col2 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.Table7_Col2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Table7_Col3() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.Table7_Col3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Table7_Col3 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.Table7_Col3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Table7_Col4() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.Table7_Col4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Table7_Col4 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.Table7_Col4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Table7_Col5() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.Table7_Col5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Table7_Col5 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.Table7_Col5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Table7_Col6() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.Table7_Col6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Table7_Col6 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.Table7_Col6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Table7_Col7() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.Table7_Col7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Table7_Col7 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.Table7_Col7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Table5_Title() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.Table5_TitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Table5_Title in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.Table5_TitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Table5_Col1() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.Table5_Col1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Table5_Col1 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.Table5_Col1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Table5_Col2() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.Table5_Col2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Table5_Col2 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.Table5_Col2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Table5_Col3() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.Table5_Col3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Table5_Col3 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.Table5_Col3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Table5_Col4() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.Table5_Col4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Table5_Col4 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.Table5_Col4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Table5_Col5() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.Table5_Col5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Table5_Col5 in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.Table5_Col5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Chart_Title() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.Chart_TitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Chart_Title in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.Chart_TitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Chart_X() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.Chart_XColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Chart_X in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.Chart_XColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Chart_Y() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.Chart_YColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Chart_Y in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.Chart_YColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Chart_CurveTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.Chart_CurveTitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Chart_CurveTitle in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.Chart_CurveTitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GasCalcVersion() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportLanguage.GasCalcVersionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte GasCalcVersion in Tabelle ReportLanguage ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReportLanguage.GasCalcVersionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsGasComposNull() As Boolean
            Return Me.IsNull(Me.tableReportLanguage.GasComposColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetGasComposNull()
            Me(Me.tableReportLanguage.GasComposColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsGanNrNull() As Boolean
            Return Me.IsNull(Me.tableReportLanguage.GanNrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetGanNrNull()
            Me(Me.tableReportLanguage.GanNrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsGanNameNull() As Boolean
            Return Me.IsNull(Me.tableReportLanguage.GanNameColumn)
        End Function
        
    End Class
    
End Class
