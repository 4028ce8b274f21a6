Option Strict Off
Option Explicit On

'''<summary>
'''The parts of the typed DataSet DataSetGAN that none of the five DataSetGAN*.Designer.vb
'''slices holds: the DataSet itself, the row event delegates and classes, the tables GanDetails,
'''UserInput and CalculateValues, and the missing members of Table7, Table5, ReportLanguage and
'''DiagramData.
'''</summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DataSetGAN"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class DataSetGAN
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Typed handle to the table named "GanDetails" in Tables. InitClass sets it to a fresh table.
    ''' InitVars sets it again by name after a Clone or a removal from Tables, so it is Nothing
    ''' whenever no table of that name is present.
    ''' </summary>
    Private tableGanDetails As GanDetailsDataTable
    
    ''' <summary>
    ''' Typed handle to the "UserInput" table. It follows the same lifecycle as the other table
    ''' fields: created in InitClass, re-read by name in InitVars, exposed through the UserInput
    ''' property.
    ''' </summary>
    Private tableUserInput As UserInputDataTable
    
    ''' <summary>
    ''' Typed handle to the "CalculateValues" table. SchemaChanged refreshes it through InitVars
    ''' when a table is removed, so it can become Nothing at run time.
    ''' </summary>
    Private tableCalculateValues As CalculateValuesDataTable
    
    ''' <summary>
    ''' Typed handle to the "Table7" table. InitVars looks it up by that exact name, which the
    ''' Table7DataTable constructor assigns.
    ''' </summary>
    Private tableTable7 As Table7DataTable
    
    ''' <summary>
    ''' Typed handle to the "Table5" table, kept in step with Tables by InitClass and InitVars.
    ''' </summary>
    Private tableTable5 As Table5DataTable
    
    ''' <summary>
    ''' Typed handle to the "ReportLanguage" table. The ReportLanguageDataTable constructor sets
    ''' that name, and InitVars depends on it matching.
    ''' </summary>
    Private tableReportLanguage As ReportLanguageDataTable
    
    ''' <summary>
    ''' Typed handle to the "DiagramData" table, the last of the seven tables that InitClass adds.
    ''' </summary>
    Private tableDiagramData As DiagramDataDataTable
    
    ''' <summary>
    ''' Backing value for the overridden SchemaSerializationMode. It starts as IncludeSchema, so
    ''' serialized output carries the schema unless a caller changes it. The base class never sees
    ''' this field, which is why Clone copies it by hand.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        ' BeginInit and EndInit bracket the schema build, so the base DataSet can hold back
        ' finishing the schema until InitClass has added all seven tables.
        Me.BeginInit
        Me.InitClass
        ' The same handler goes on both the Tables and Relations collections, but only after
        ' InitClass has run. The seven table adds therefore never reach SchemaChanged. From here
        ' on, every later change to either collection passes through SchemaChanged, which acts
        ' only on removals.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GanDetails() As GanDetailsDataTable
        Get
            ' Returns the cached field without looking in Tables. After the table is removed from
            ' Tables, SchemaChanged resets the field to Nothing, so callers that allow removals
            ' must test for Nothing. Browsable(false) hides the property from property grids, and
            ' Content visibility tells designer serialization to treat it as content rather than a
            ' reference.
            Return Me.tableGanDetails
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property UserInput() As UserInputDataTable
        Get
            ' Returns the cached UserInput field. It is Nothing only after a table with that name
            ' has been removed and InitVars has run.
            Return Me.tableUserInput
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property CalculateValues() As CalculateValuesDataTable
        Get
            ' Returns the cached CalculateValues field, refreshed by InitVars on Clone and on
            ' removals.
            Return Me.tableCalculateValues
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Table7() As Table7DataTable
        Get
            ' Returns the cached Table7 field without a lookup by name.
            Return Me.tableTable7
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Table5() As Table5DataTable
        Get
            ' Returns the cached Table5 field. It is Nothing if that table has been removed from
            ' Tables.
            Return Me.tableTable5
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ReportLanguage() As ReportLanguageDataTable
        Get
            ' Returns the cached ReportLanguage field, set by InitClass and refreshed by InitVars.
            Return Me.tableReportLanguage
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DiagramData() As DiagramDataDataTable
        Get
            ' Returns the cached DiagramData field, the table whose rows are DiagramDataRow
            ' objects with X and Y values.
            Return Me.tableDiagramData
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            ' Reads this class's own field rather than the base value. Because the property is
            ' overridable, base DataSet code that reads SchemaSerializationMode gets this value.
            Return Me._schemaSerializationMode
        End Get
        Set
            ' Only stores the value. InitClass sets IncludeSchema through this same setter, and
            ' Clone passes the current value on to the copy.
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        ' The base DataSet calls this hook when it must rebuild the typed schema itself, such as
        ' when deserializing data written without a schema. It repeats the constructor's
        ' BeginInit, InitClass and EndInit so the seven typed tables exist before rows are loaded
        ' into them. It does not attach the SchemaChanged handler.
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The base clone copies the schema, not the rows, into a new DataSetGAN. The typed table
        ' fields of that copy are then re-read from its own Tables by name through InitVars, which
        ' also makes each table re-read its column fields.
        Dim cln As DataSetGAN = CType(MyBase.Clone,DataSetGAN)
        cln.InitVars
        ' SchemaSerializationMode lives in a private field that the base clone knows nothing
        ' about, so without this line the copy would keep IncludeSchema whatever this instance
        ' holds.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning false keeps designer serialization from writing out the Tables collection. The
        ' schema is rebuilt by InitClass on construction instead.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ' Same as ShouldSerializeTables, for Relations. InitClass creates no relations.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' Writes the dataset's XML schema into an in-memory stream so it can be read back as an
        ' XmlSchema object. Passing Nothing as the encoding lets XmlTextWriter use its default
        ' encoding.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' The writer leaves the stream position at the end. Without rewinding to 0, the reader
        ' would see no content and the schema read would fail.
        stream.Position = 0
        ' Passing Nothing as the validation handler means any schema error raised while reading is
        ' thrown, not reported through a callback.
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        ' Shortcut used by Clone and SchemaChanged. It re-reads both the seven table fields and,
        ' through each table's own InitVars, their column fields.
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' The lookup by name returns Nothing when no such table exists. The CType throws
        ' InvalidCastException if a table named "GanDetails" exists but is a plain DataTable
        ' rather than a GanDetailsDataTable.
        Me.tableGanDetails = CType(MyBase.Tables("GanDetails"),GanDetailsDataTable)
        ' With initTable False only the table handles are refreshed. With True each non-Nothing
        ' table also re-reads its column fields. For example, after Tables.Remove(ds.Table5) the
        ' Table5 handle becomes Nothing and its column refresh is skipped, while the other six are
        ' refreshed as usual.
        If (initTable = true) Then
            If (Not (Me.tableGanDetails) Is Nothing) Then
                Me.tableGanDetails.InitVars
            End If
        End If
        ' Same lookup, cast and guarded column refresh for "UserInput". Each of the seven blocks
        ' is independent, so one missing table does not stop the others from being refreshed.
        Me.tableUserInput = CType(MyBase.Tables("UserInput"),UserInputDataTable)
        If (initTable = true) Then
            If (Not (Me.tableUserInput) Is Nothing) Then
                Me.tableUserInput.InitVars
            End If
        End If
        ' Refreshes the "CalculateValues" handle and, if present, its five column fields.
        Me.tableCalculateValues = CType(MyBase.Tables("CalculateValues"),CalculateValuesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCalculateValues) Is Nothing) Then
                Me.tableCalculateValues.InitVars
            End If
        End If
        ' Refreshes the "Table7" handle. The cast needs the table in that slot to be a
        ' Table7DataTable.
        Me.tableTable7 = CType(MyBase.Tables("Table7"),Table7DataTable)
        If (initTable = true) Then
            If (Not (Me.tableTable7) Is Nothing) Then
                Me.tableTable7.InitVars
            End If
        End If
        ' Refreshes the "Table5" handle. Nothing here means the table was removed and the Table5
        ' property will return Nothing.
        Me.tableTable5 = CType(MyBase.Tables("Table5"),Table5DataTable)
        If (initTable = true) Then
            If (Not (Me.tableTable5) Is Nothing) Then
                Me.tableTable5.InitVars
            End If
        End If
        ' Refreshes the "ReportLanguage" handle and, when initTable is True, its column fields.
        Me.tableReportLanguage = CType(MyBase.Tables("ReportLanguage"),ReportLanguageDataTable)
        If (initTable = true) Then
            If (Not (Me.tableReportLanguage) Is Nothing) Then
                Me.tableReportLanguage.InitVars
            End If
        End If
        ' Refreshes the "DiagramData" handle, the last of the seven. The order of these blocks has
        ' no effect, since each one only reads Tables.
        Me.tableDiagramData = CType(MyBase.Tables("DiagramData"),DiagramDataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDiagramData) Is Nothing) Then
                Me.tableDiagramData.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        ' DataSetName is used as the root element name when the dataset is written as XML. It
        ' matches the XmlRoot name "DataSetGAN" on the class, and the empty Prefix adds no
        ' namespace prefix to elements.
        Me.DataSetName = "DataSetGAN"
        Me.Prefix = ""
        ' This goes through the overridden setter. Because InitClass also runs from
        ' InitializeDerivedDataSet, that path resets the mode to IncludeSchema as well.
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' Each table's constructor sets its own TableName, so the names InitVars looks up exist as
        ' soon as they are added. The add order fixes the indexes in Tables: GanDetails 0,
        ' UserInput 1, CalculateValues 2, Table7 3, Table5 4, ReportLanguage 5, DiagramData 6.
        Me.tableGanDetails = New GanDetailsDataTable()
        ' Tables.Add rejects a second table with the same name. InitClass therefore runs only on
        ' an instance whose Tables does not already hold these names, as in the constructor.
        MyBase.Tables.Add(Me.tableGanDetails)
        Me.tableUserInput = New UserInputDataTable()
        MyBase.Tables.Add(Me.tableUserInput)
        Me.tableCalculateValues = New CalculateValuesDataTable()
        MyBase.Tables.Add(Me.tableCalculateValues)
        Me.tableTable7 = New Table7DataTable()
        MyBase.Tables.Add(Me.tableTable7)
        Me.tableTable5 = New Table5DataTable()
        MyBase.Tables.Add(Me.tableTable5)
        Me.tableReportLanguage = New ReportLanguageDataTable()
        MyBase.Tables.Add(Me.tableReportLanguage)
        Me.tableDiagramData = New DiagramDataDataTable()
        MyBase.Tables.Add(Me.tableDiagramData)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeGanDetails() As Boolean
        ' Private members named ShouldSerialize plus a property name are found by reflection under
        ' the ComponentModel naming rule. Returning False tells designer serialization to skip the
        ' GanDetails property, in line with ShouldSerializeTables.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeUserInput() As Boolean
        ' Keeps designer serialization from writing the UserInput property, found by name through
        ' the same naming rule.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeCalculateValues() As Boolean
        ' Keeps designer serialization from writing the CalculateValues property.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeTable7() As Boolean
        ' Keeps designer serialization from writing the Table7 property.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeTable5() As Boolean
        ' Keeps designer serialization from writing the Table5 property.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeReportLanguage() As Boolean
        ' Keeps designer serialization from writing the ReportLanguage property.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeDiagramData() As Boolean
        ' Keeps designer serialization from writing the DiagramData property.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals trigger a rebind, so a removed table's handle becomes Nothing instead of
        ' pointing at a table no longer in the set. An Add does not rebind: a table added later
        ' under one of the seven names is picked up only at the next InitVars call, on a removal
        ' or a Clone. Removing a relation also lands here and simply re-reads the same tables.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Handlers receive the raising GanDetailsDataTable as sender and a GanDetailsRowChangeEvent
    ''' holding the typed row and the DataRowAction.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub GanDetailsRowChangeEventHandler(ByVal sender As Object, ByVal e As GanDetailsRowChangeEvent)
    
    ''' <summary>
    ''' Handler shape for the four UserInput row events. The sender is the UserInputDataTable that
    ''' raised the event.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub UserInputRowChangeEventHandler(ByVal sender As Object, ByVal e As UserInputRowChangeEvent)
    
    ''' <summary>
    ''' Handler shape for CalculateValues row events, carrying a typed CalculateValuesRow.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub CalculateValuesRowChangeEventHandler(ByVal sender As Object, ByVal e As CalculateValuesRowChangeEvent)
    
    ''' <summary>
    ''' Handler shape for Table7 row events, carrying a typed Table7Row.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub Table7RowChangeEventHandler(ByVal sender As Object, ByVal e As Table7RowChangeEvent)
    
    ''' <summary>
    ''' Handler shape for Table5 row events, raised from the Table5DataTable overrides of
    ''' OnRowChanged and related methods.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub Table5RowChangeEventHandler(ByVal sender As Object, ByVal e As Table5RowChangeEvent)
    
    ''' <summary>
    ''' Handler shape for ReportLanguage row events, carrying a typed ReportLanguageRow.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub ReportLanguageRowChangeEventHandler(ByVal sender As Object, ByVal e As ReportLanguageRowChangeEvent)
    
    ''' <summary>
    ''' Handler shape for DiagramData row events, carrying a typed DiagramDataRow.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub DiagramDataRowChangeEventHandler(ByVal sender As Object, ByVal e As DiagramDataRowChangeEvent)
    
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class GanDetailsDataTable
        Inherits Global.System.Data.TypedTableBase(Of GanDetailsRow)
        
        ''' <summary>
        ''' Column handles are set by InitClass when the table is built and re-read by name in
        ''' InitVars after a Clone. Indexing a row by these DataColumn objects avoids a lookup by
        ''' name.
        ''' </summary>
        Private columnComponent As Global.System.Data.DataColumn
        
        Private columnSymbol As Global.System.Data.DataColumn
        
        Private columnUnit As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The Value column holds Double, unlike the Value columns of UserInput and
        ''' CalculateValues, which hold String.
        ''' </summary>
        Private columnValue As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            ' TableName must be set before the table joins the dataset: DataSetGAN.InitVars finds
            ' it under "GanDetails", and Tables.Add uses the name to detect duplicates.
            MyBase.New
            Me.TableName = "GanDetails"
            ' BeginInit and EndInit bracket column creation so the base table can hold back
            ' finishing its schema until all four columns exist.
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ComponentColumn() As Global.System.Data.DataColumn
            Get
                ' Exposes the column object for indexing rows, sorting or filtering without
                ' repeating the name string. It is set by InitClass and refreshed by InitVars.
                Return Me.columnComponent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SymbolColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the Symbol column, the second entry in the ItemArray order.
                Return Me.columnSymbol
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property UnitColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the Unit column, the third entry in the ItemArray order.
                Return Me.columnUnit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ValueColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the Double-typed Value column, the last entry in the ItemArray order.
                Return Me.columnValue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every row in Rows, including rows marked Deleted that have not yet been
                ' accepted, so it can be larger than the number of live rows.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As GanDetailsRow
            Get
                ' The index is zero-based and passed straight to Rows, which throws
                ' IndexOutOfRangeException when it is out of range. The cast holds because
                ' NewRowFromBuilder makes every row of this table a GanDetailsRow.
                Return CType(Me.Rows(index),GanDetailsRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Raised from OnRowChanging before a change is committed. It carries the typed row and the
        ''' action, such as Add or Change.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event GanDetailsRowChanging As GanDetailsRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowChanged after the change has been applied.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event GanDetailsRowChanged As GanDetailsRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowDeleting before a row is deleted, including deletions done through
        ''' RemoveGanDetailsRow.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event GanDetailsRowDeleting As GanDetailsRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowDeleted after the deletion.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event GanDetailsRowDeleted As GanDetailsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddGanDetailsRow(ByVal row As GanDetailsRow)
            ' Attaches a row built by NewGanDetailsRow. Rows.Add throws if the row already belongs
            ' to this or another table, and adding it raises the Changing and Changed events with
            ' action Add.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddGanDetailsRow(ByVal Component As String, ByVal Symbol As String, ByVal Unit As String, ByVal Value As Double) As GanDetailsRow
            ' Creates a detached typed row of this table and fills it from the arguments by
            ' position.
            Dim rowGanDetailsRow As GanDetailsRow = CType(Me.NewRow,GanDetailsRow)
            ' The array order must match the column order from InitClass. For example,
            ' AddGanDetailsRow("a", "b", "c", 2.5) gives Component "a", Symbol "b", Unit "c" and
            ' Value 2.5.
            Dim columnValuesArray() As Object = New Object() {Component, Symbol, Unit, Value}
            ' Setting ItemArray writes every column in one step, converting each boxed value to
            ' its column's type.
            rowGanDetailsRow.ItemArray = columnValuesArray
            ' The row joins the table only here, so the Changing and Changed events fire with
            ' action Add before the row is returned.
            Me.Rows.Add(rowGanDetailsRow)
            Return rowGanDetailsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base clone copies structure, not rows, into a fresh instance built by
            ' CreateInstance. InitVars then points the copy's column fields at the copy's own
            ' columns instead of leaving them Nothing.
            Dim cln As GanDetailsDataTable = CType(MyBase.Clone,GanDetailsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base class calls this whenever it needs a new instance of the same table type,
            ' so the copy is a GanDetailsDataTable and the CType in Clone succeeds.
            Return New GanDetailsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            ' Each lookup by name returns Nothing when the column is absent. A renamed column in
            ' the schema would leave the matching property returning Nothing.
            Me.columnComponent = MyBase.Columns("Component")
            Me.columnSymbol = MyBase.Columns("Symbol")
            Me.columnUnit = MyBase.Columns("Unit")
            Me.columnValue = MyBase.Columns("Value")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            ' The Nothing third argument is the column expression, so each column stores values
            ' and is not computed. Element mapping writes each value as a child element in XML
            ' output.
            Me.columnComponent = New Global.System.Data.DataColumn("Component", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComponent)
            Me.columnSymbol = New Global.System.Data.DataColumn("Symbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbol)
            Me.columnUnit = New Global.System.Data.DataColumn("Unit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUnit)
            ' Value is declared as Double, so assigning text that cannot be converted to a Double
            ' fails when the row is written.
            Me.columnValue = New Global.System.Data.DataColumn("Value", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValue)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewGanDetailsRow() As GanDetailsRow
            ' Returns a detached row with this table's columns. It is not in Rows, and Count is
            ' unchanged, until AddGanDetailsRow is called with it.
            Return CType(Me.NewRow,GanDetailsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' The base NewRow calls this for every new row, which is why all rows of this table
            ' are GanDetailsRow and the casts in Item and the event overrides hold.
            Return New GanDetailsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Tells the base class which row type to use when it builds typed row arrays, such as
            ' the results of Select, so those arrays hold GanDetailsRow.
            Return GetType(GanDetailsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base call runs first, so handlers on the untyped RowChanged event see the change
            ' before typed subscribers. The test on the hidden event field skips building the
            ' event argument when no one has subscribed.
            MyBase.OnRowChanged(e)
            If (Not (Me.GanDetailsRowChangedEvent) Is Nothing) Then
                RaiseEvent GanDetailsRowChanged(Me, New GanDetailsRowChangeEvent(CType(e.Row,GanDetailsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Same order for changes in progress: untyped RowChanging handlers run first, then
            ' GanDetailsRowChanging with the typed row.
            MyBase.OnRowChanging(e)
            If (Not (Me.GanDetailsRowChangingEvent) Is Nothing) Then
                RaiseEvent GanDetailsRowChanging(Me, New GanDetailsRowChangeEvent(CType(e.Row,GanDetailsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Runs after a deletion. The row passed on is the deleted row, whose current values
            ' may no longer be readable.
            MyBase.OnRowDeleted(e)
            If (Not (Me.GanDetailsRowDeletedEvent) Is Nothing) Then
                RaiseEvent GanDetailsRowDeleted(Me, New GanDetailsRowChangeEvent(CType(e.Row,GanDetailsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Runs before a deletion, while the row's values can still be read. The event argument
            ' is only built when someone has subscribed.
            MyBase.OnRowDeleting(e)
            If (Not (Me.GanDetailsRowDeletingEvent) Is Nothing) Then
                RaiseEvent GanDetailsRowDeleting(Me, New GanDetailsRowChangeEvent(CType(e.Row,GanDetailsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveGanDetailsRow(ByVal row As GanDetailsRow)
            ' Rows.Remove deletes the row and drops it at once, raising the Deleting and Deleted
            ' events. Unlike calling Delete on the row, it leaves no Deleted-state row for change
            ' tracking.
            Me.Rows.Remove(row)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class UserInputDataTable
        Inherits Global.System.Data.TypedTableBase(Of UserInputRow)
        
        ''' <summary>
        ''' Column handles for the four UserInput columns, set in InitClass and refreshed by
        ''' InitVars after a Clone.
        ''' </summary>
        Private columnParameter As Global.System.Data.DataColumn
        
        Private columnSymbol As Global.System.Data.DataColumn
        
        Private columnUnit As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Value here is a String column, so numeric input is stored as text and any parsing is up
        ''' to the code that reads it.
        ''' </summary>
        Private columnValue As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            ' The name "UserInput" must match the lookup in DataSetGAN.InitVars, and it is
            ' assigned before BeginInit and InitClass build the columns.
            MyBase.New
            Me.TableName = "UserInput"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ParameterColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the Parameter column, the first entry in the ItemArray order.
                Return Me.columnParameter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SymbolColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the Symbol column, the second entry in the ItemArray order.
                Return Me.columnSymbol
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property UnitColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the Unit column, the third entry in the ItemArray order.
                Return Me.columnUnit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ValueColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the String-typed Value column, the fourth entry in the ItemArray order.
                Return Me.columnValue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts all rows in Rows, including those marked Deleted but not yet accepted.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As UserInputRow
            Get
                ' Zero-based typed access. It throws IndexOutOfRangeException for an index outside
                ' the rows, and the cast holds because this table builds every row as a
                ' UserInputRow.
                Return CType(Me.Rows(index),UserInputRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Fired from OnRowChanging before a UserInput row change is committed.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event UserInputRowChanging As UserInputRowChangeEventHandler
        
        ''' <summary>
        ''' Fired from OnRowChanged once the change is in place.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event UserInputRowChanged As UserInputRowChangeEventHandler
        
        ''' <summary>
        ''' Fired from OnRowDeleting before a UserInput row is deleted.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event UserInputRowDeleting As UserInputRowChangeEventHandler
        
        ''' <summary>
        ''' Fired from OnRowDeleted after a UserInput row is deleted.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event UserInputRowDeleted As UserInputRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddUserInputRow(ByVal row As UserInputRow)
            ' Attaches a detached row from NewUserInputRow. It throws if the row already belongs
            ' to a table, and raises the row events with action Add.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddUserInputRow(ByVal Parameter As String, ByVal Symbol As String, ByVal Unit As String, ByVal Value As String) As UserInputRow
            ' Builds a detached typed row that is filled from the four strings below.
            Dim rowUserInputRow As UserInputRow = CType(Me.NewRow,UserInputRow)
            ' The order follows InitClass. For example, AddUserInputRow("p", "s", "u", "12.5")
            ' stores the Value as the text "12.5", not as a number.
            Dim columnValuesArray() As Object = New Object() {Parameter, Symbol, Unit, Value}
            rowUserInputRow.ItemArray = columnValuesArray
            ' The row enters the table here, raising UserInputRowChanging and UserInputRowChanged
            ' with action Add.
            Me.Rows.Add(rowUserInputRow)
            Return rowUserInputRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' Copies structure only. InitVars makes the copy's column fields point at the copy's
            ' own columns.
            Dim cln As UserInputDataTable = CType(MyBase.Clone,UserInputDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Lets the base class create a UserInputDataTable for copies, keeping the cast in
            ' Clone valid.
            Return New UserInputDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            ' Re-reads the four column fields by name. A missing name yields Nothing for that
            ' field.
            Me.columnParameter = MyBase.Columns("Parameter")
            Me.columnSymbol = MyBase.Columns("Symbol")
            Me.columnUnit = MyBase.Columns("Unit")
            Me.columnValue = MyBase.Columns("Value")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            ' All four columns, including Value, are String columns with no expression, each
            ' written as an XML element.
            Me.columnParameter = New Global.System.Data.DataColumn("Parameter", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnParameter)
            Me.columnSymbol = New Global.System.Data.DataColumn("Symbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbol)
            Me.columnUnit = New Global.System.Data.DataColumn("Unit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUnit)
            Me.columnValue = New Global.System.Data.DataColumn("Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValue)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewUserInputRow() As UserInputRow
            ' Returns a detached UserInputRow. It is counted only after AddUserInputRow attaches
            ' it.
            Return CType(Me.NewRow,UserInputRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Called by the base NewRow, so every row of this table is a UserInputRow.
            Return New UserInputRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Lets the base class build typed UserInputRow arrays, such as the results of Select.
            Return GetType(UserInputRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base handlers run first. The typed event is only built and raised when
            ' UserInputRowChanged has subscribers.
            MyBase.OnRowChanged(e)
            If (Not (Me.UserInputRowChangedEvent) Is Nothing) Then
                RaiseEvent UserInputRowChanged(Me, New UserInputRowChangeEvent(CType(e.Row,UserInputRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Forwards changes in progress to UserInputRowChanging subscribers after the base
            ' handling.
            MyBase.OnRowChanging(e)
            If (Not (Me.UserInputRowChangingEvent) Is Nothing) Then
                RaiseEvent UserInputRowChanging(Me, New UserInputRowChangeEvent(CType(e.Row,UserInputRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Forwards completed deletions to UserInputRowDeleted subscribers.
            MyBase.OnRowDeleted(e)
            If (Not (Me.UserInputRowDeletedEvent) Is Nothing) Then
                RaiseEvent UserInputRowDeleted(Me, New UserInputRowChangeEvent(CType(e.Row,UserInputRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Forwards deletions in progress to UserInputRowDeleting subscribers while the row
            ' values are still readable.
            MyBase.OnRowDeleting(e)
            If (Not (Me.UserInputRowDeletingEvent) Is Nothing) Then
                RaiseEvent UserInputRowDeleting(Me, New UserInputRowChangeEvent(CType(e.Row,UserInputRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveUserInputRow(ByVal row As UserInputRow)
            ' Removes the row at once, raising the Deleting and Deleted events. No Deleted-state
            ' row remains afterwards.
            Me.Rows.Remove(row)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class CalculateValuesDataTable
        Inherits Global.System.Data.TypedTableBase(Of CalculateValuesRow)
        
        ''' <summary>
        ''' Column handles for the five CalculateValues columns. Module is the only column not also
        ''' found in UserInput.
        ''' </summary>
        Private columnParameter As Global.System.Data.DataColumn
        
        Private columnSymbol As Global.System.Data.DataColumn
        
        Private columnUnit As Global.System.Data.DataColumn
        
        Private columnValue As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Handle for the String column named "Module". It is refreshed by InitVars like the
        ''' others.
        ''' </summary>
        Private columnModule As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            ' TableName "CalculateValues" is what DataSetGAN.InitVars looks up. It is set before
            ' the columns are built.
            MyBase.New
            Me.TableName = "CalculateValues"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ParameterColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the Parameter column, the first entry in the ItemArray order.
                Return Me.columnParameter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SymbolColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the Symbol column, the second entry in the ItemArray order.
                Return Me.columnSymbol
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property UnitColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the Unit column, the third entry in the ItemArray order.
                Return Me.columnUnit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ValueColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the Value column, which is a String, as in UserInput.
                Return Me.columnValue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ModuleColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the Module column, the fifth and last entry in the ItemArray order.
                Return Me.columnModule
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts rows in Rows, including rows marked Deleted but not yet accepted.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As CalculateValuesRow
            Get
                ' Zero-based typed access that throws IndexOutOfRangeException for a bad index.
                Return CType(Me.Rows(index),CalculateValuesRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Fired before a CalculateValues row change is committed.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CalculateValuesRowChanging As CalculateValuesRowChangeEventHandler
        
        ''' <summary>
        ''' Fired after a CalculateValues row change is committed.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CalculateValuesRowChanged As CalculateValuesRowChangeEventHandler
        
        ''' <summary>
        ''' Fired before a CalculateValues row is deleted.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CalculateValuesRowDeleting As CalculateValuesRowChangeEventHandler
        
        ''' <summary>
        ''' Fired after a CalculateValues row is deleted.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CalculateValuesRowDeleted As CalculateValuesRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddCalculateValuesRow(ByVal row As CalculateValuesRow)
            ' Attaches a row from NewCalculateValuesRow and raises the Add row events. It throws
            ' if the row already belongs to a table.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddCalculateValuesRow(ByVal Parameter As String, ByVal Symbol As String, ByVal Unit As String, ByVal Value As String, ByVal _Module As String) As CalculateValuesRow
            ' The last parameter is spelled _Module because Module is a reserved word in Visual
            ' Basic. It still fills the column named "Module".
            Dim rowCalculateValuesRow As CalculateValuesRow = CType(Me.NewRow,CalculateValuesRow)
            ' The order follows InitClass. For example, AddCalculateValuesRow("p", "s", "u",
            ' "3.2", "m") sets Parameter "p", Symbol "s", Unit "u", Value "3.2" and Module "m".
            Dim columnValuesArray() As Object = New Object() {Parameter, Symbol, Unit, Value, _Module}
            rowCalculateValuesRow.ItemArray = columnValuesArray
            ' The row joins the table here, so the typed Changing and Changed events fire with
            ' action Add.
            Me.Rows.Add(rowCalculateValuesRow)
            Return rowCalculateValuesRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' Copies structure only, then re-reads the five column fields of the copy by name.
            Dim cln As CalculateValuesDataTable = CType(MyBase.Clone,CalculateValuesDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Makes the base class create CalculateValuesDataTable instances for copies.
            Return New CalculateValuesDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            ' Re-reads all five column fields by name. Nothing is stored for any name that is
            ' absent.
            Me.columnParameter = MyBase.Columns("Parameter")
            Me.columnSymbol = MyBase.Columns("Symbol")
            Me.columnUnit = MyBase.Columns("Unit")
            Me.columnValue = MyBase.Columns("Value")
            Me.columnModule = MyBase.Columns("Module")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            ' Every column is String with no expression and element mapping. Module is added last,
            ' so it is the fifth ItemArray entry.
            Me.columnParameter = New Global.System.Data.DataColumn("Parameter", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnParameter)
            Me.columnSymbol = New Global.System.Data.DataColumn("Symbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbol)
            Me.columnUnit = New Global.System.Data.DataColumn("Unit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUnit)
            Me.columnValue = New Global.System.Data.DataColumn("Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValue)
            Me.columnModule = New Global.System.Data.DataColumn("Module", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnModule)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewCalculateValuesRow() As CalculateValuesRow
            ' Returns a detached CalculateValuesRow that is not yet counted in Rows.
            Return CType(Me.NewRow,CalculateValuesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Makes every row of this table a CalculateValuesRow, which the casts in Item and the
            ' events rely on.
            Return New CalculateValuesRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Lets the base class build typed CalculateValuesRow arrays.
            Return GetType(CalculateValuesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.CalculateValuesRowChangedEvent) Is Nothing) Then
                ' Raised after the base handlers, and only when CalculateValuesRowChanged has
                ' subscribers.
                RaiseEvent CalculateValuesRowChanged(Me, New CalculateValuesRowChangeEvent(CType(e.Row,CalculateValuesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.CalculateValuesRowChangingEvent) Is Nothing) Then
                ' Raised after the base handlers for changes in progress, and only when there are
                ' subscribers.
                RaiseEvent CalculateValuesRowChanging(Me, New CalculateValuesRowChangeEvent(CType(e.Row,CalculateValuesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.CalculateValuesRowDeletedEvent) Is Nothing) Then
                ' Raised after a deletion is complete.
                RaiseEvent CalculateValuesRowDeleted(Me, New CalculateValuesRowChangeEvent(CType(e.Row,CalculateValuesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.CalculateValuesRowDeletingEvent) Is Nothing) Then
                ' Raised before a deletion, while the row values are still readable.
                RaiseEvent CalculateValuesRowDeleting(Me, New CalculateValuesRowChangeEvent(CType(e.Row,CalculateValuesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveCalculateValuesRow(ByVal row As CalculateValuesRow)
            ' Deletes and removes the row at once, raising the Deleting and Deleted events.
            Me.Rows.Remove(row)
        End Sub
    End Class
    
    Partial Public Class Table7DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            ' The name "Table7" is set before InitClass so that DataSetGAN.InitVars can find the
            ' table by that name once it is added.
            MyBase.New
            Me.TableName = "Table7"
            ' BeginInit and EndInit bracket InitClass, as in the other tables.
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Col1Column() As Global.System.Data.DataColumn
            Get
                ' Returns the Col1 column handle, kept in a field so rows can be indexed by column
                ' object.
                Return Me.columnCol1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Col2Column() As Global.System.Data.DataColumn
            Get
                ' Returns the Col2 column handle.
                Return Me.columnCol2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Col3Column() As Global.System.Data.DataColumn
            Get
                ' Returns the Col3 column handle.
                Return Me.columnCol3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Col4Column() As Global.System.Data.DataColumn
            Get
                ' Returns the Col4 column handle.
                Return Me.columnCol4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Col5Column() As Global.System.Data.DataColumn
            Get
                ' Returns the Col5 column handle.
                Return Me.columnCol5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Col6Column() As Global.System.Data.DataColumn
            Get
                ' Returns the Col6 column handle.
                Return Me.columnCol6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Col7Column() As Global.System.Data.DataColumn
            Get
                ' Returns the Col7 column handle.
                Return Me.columnCol7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts all rows in Rows, including rows marked Deleted but not yet accepted.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As Table7Row
            Get
                ' Zero-based typed access. It throws IndexOutOfRangeException for an index outside
                ' the rows.
                Return CType(Me.Rows(index),Table7Row)
            End Get
        End Property
    End Class
    
    Partial Public Class Table5DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Called by the base NewRow, so every row of this table is a Table5Row. The typed
            ' casts in the event overrides below rely on this.
            Return New Table5Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Lets the base class build typed Table5Row arrays, such as the results of Select.
            Return GetType(Table5Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base handlers run first. The Table5RowChangeEvent is built only when
            ' Table5RowChanged has subscribers.
            MyBase.OnRowChanged(e)
            If (Not (Me.Table5RowChangedEvent) Is Nothing) Then
                RaiseEvent Table5RowChanged(Me, New Table5RowChangeEvent(CType(e.Row,Table5Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Forwards changes in progress to Table5RowChanging subscribers after the base
            ' handling.
            MyBase.OnRowChanging(e)
            If (Not (Me.Table5RowChangingEvent) Is Nothing) Then
                RaiseEvent Table5RowChanging(Me, New Table5RowChangeEvent(CType(e.Row,Table5Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Forwards completed deletions to Table5RowDeleted subscribers.
            MyBase.OnRowDeleted(e)
            If (Not (Me.Table5RowDeletedEvent) Is Nothing) Then
                RaiseEvent Table5RowDeleted(Me, New Table5RowChangeEvent(CType(e.Row,Table5Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Forwards deletions in progress to Table5RowDeleting subscribers while the row can
            ' still be read.
            MyBase.OnRowDeleting(e)
            If (Not (Me.Table5RowDeletingEvent) Is Nothing) Then
                RaiseEvent Table5RowDeleting(Me, New Table5RowChangeEvent(CType(e.Row,Table5Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveTable5Row(ByVal row As Table5Row)
            ' Deletes and removes the row at once, raising the Deleting and Deleted events. No
            ' Deleted-state row is left behind.
            Me.Rows.Remove(row)
        End Sub
    End Class
    
    Partial Public Class ReportLanguageDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            ' The name "ReportLanguage" is set before InitClass and must match the lookup in
            ' DataSetGAN.InitVars.
            MyBase.New
            Me.TableName = "ReportLanguage"
            ' BeginInit and EndInit bracket InitClass, as in the other typed tables.
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property GasComposColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the GasCompos column handle. The columns below are grouped by name
                ' prefix: Gan, TableDetails, TableInput, TableCalcValues, Table7, Table5 and
                ' Chart.
                Return Me.columnGasCompos
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property GanNrColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the GanNr column handle.
                Return Me.columnGanNr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property GanNameColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the GanName column handle.
                Return Me.columnGanName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property GanSPointColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the GanSPoint column handle.
                Return Me.columnGanSPoint
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property GanSDateColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the GanSDate column handle.
                Return Me.columnGanSDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property GanAnalysisIDColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the GanAnalysisID column handle.
                Return Me.columnGanAnalysisID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property GanAnalysedByColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the GanAnalysedBy column handle.
                Return Me.columnGanAnalysedBy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TableDetails_TitleColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the TableDetails_Title column. This and the TableDetails_ columns below
                ' share a name prefix with the GanDetails table.
                Return Me.columnTableDetails_Title
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TableDetails_Col1Column() As Global.System.Data.DataColumn
            Get
                ' Returns the TableDetails_Col1 column.
                Return Me.columnTableDetails_Col1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TableDetails_Col2Column() As Global.System.Data.DataColumn
            Get
                ' Returns the TableDetails_Col2 column.
                Return Me.columnTableDetails_Col2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TableDetails_Col3Column() As Global.System.Data.DataColumn
            Get
                ' Returns the TableDetails_Col3 column.
                Return Me.columnTableDetails_Col3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TableDetails_Col4Column() As Global.System.Data.DataColumn
            Get
                ' Returns the TableDetails_Col4 column.
                Return Me.columnTableDetails_Col4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TableDetails_FooterColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the TableDetails_Footer column.
                Return Me.columnTableDetails_Footer
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TableInput_TitleColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the TableInput_Title column. The TableInput_ columns number from Col0,
                ' unlike the other groups, which start at Col1.
                Return Me.columnTableInput_Title
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TableInput_Col0Column() As Global.System.Data.DataColumn
            Get
                ' Returns the TableInput_Col0 column.
                Return Me.columnTableInput_Col0
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TableInput_Col1Column() As Global.System.Data.DataColumn
            Get
                ' Returns the TableInput_Col1 column.
                Return Me.columnTableInput_Col1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TableInput_Col2Column() As Global.System.Data.DataColumn
            Get
                ' Returns the TableInput_Col2 column.
                Return Me.columnTableInput_Col2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TableInput_Col3Column() As Global.System.Data.DataColumn
            Get
                ' Returns the TableInput_Col3 column.
                Return Me.columnTableInput_Col3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TableInput_Col4Column() As Global.System.Data.DataColumn
            Get
                ' Returns the TableInput_Col4 column.
                Return Me.columnTableInput_Col4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TableCalcValues_TitleColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the TableCalcValues_Title column, first of its group of five.
                Return Me.columnTableCalcValues_Title
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TableCalcValues_Col1Column() As Global.System.Data.DataColumn
            Get
                ' Returns the TableCalcValues_Col1 column.
                Return Me.columnTableCalcValues_Col1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TableCalcValues_Col2Column() As Global.System.Data.DataColumn
            Get
                ' Returns the TableCalcValues_Col2 column.
                Return Me.columnTableCalcValues_Col2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TableCalcValues_Col3Column() As Global.System.Data.DataColumn
            Get
                ' Returns the TableCalcValues_Col3 column.
                Return Me.columnTableCalcValues_Col3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TableCalcValues_Col4Column() As Global.System.Data.DataColumn
            Get
                ' Returns the TableCalcValues_Col4 column.
                Return Me.columnTableCalcValues_Col4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Table7_TitleColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the Table7_Title column. The Table7_ group has Col1 to Col7, one for
                ' each column of the Table7 table.
                Return Me.columnTable7_Title
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Table7_Col1Column() As Global.System.Data.DataColumn
            Get
                ' Returns the Table7_Col1 column.
                Return Me.columnTable7_Col1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Table7_Col2Column() As Global.System.Data.DataColumn
            Get
                ' Returns the Table7_Col2 column.
                Return Me.columnTable7_Col2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Table7_Col3Column() As Global.System.Data.DataColumn
            Get
                ' Returns the Table7_Col3 column.
                Return Me.columnTable7_Col3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Table7_Col4Column() As Global.System.Data.DataColumn
            Get
                ' Returns the Table7_Col4 column.
                Return Me.columnTable7_Col4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Table7_Col5Column() As Global.System.Data.DataColumn
            Get
                ' Returns the Table7_Col5 column.
                Return Me.columnTable7_Col5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Table7_Col6Column() As Global.System.Data.DataColumn
            Get
                ' Returns the Table7_Col6 column.
                Return Me.columnTable7_Col6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Table7_Col7Column() As Global.System.Data.DataColumn
            Get
                ' Returns the Table7_Col7 column.
                Return Me.columnTable7_Col7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Table5_TitleColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the Table5_Title column. The Table5_ group has Col1 to Col5.
                Return Me.columnTable5_Title
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Table5_Col1Column() As Global.System.Data.DataColumn
            Get
                ' Returns the Table5_Col1 column.
                Return Me.columnTable5_Col1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Table5_Col2Column() As Global.System.Data.DataColumn
            Get
                ' Returns the Table5_Col2 column.
                Return Me.columnTable5_Col2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Table5_Col3Column() As Global.System.Data.DataColumn
            Get
                ' Returns the Table5_Col3 column.
                Return Me.columnTable5_Col3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Table5_Col4Column() As Global.System.Data.DataColumn
            Get
                ' Returns the Table5_Col4 column.
                Return Me.columnTable5_Col4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Table5_Col5Column() As Global.System.Data.DataColumn
            Get
                ' Returns the Table5_Col5 column.
                Return Me.columnTable5_Col5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Chart_TitleColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the Chart_Title column.
                Return Me.columnChart_Title
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Chart_XColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the Chart_X column.
                Return Me.columnChart_X
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Chart_YColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the Chart_Y column.
                Return Me.columnChart_Y
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Chart_CurveTitleColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the Chart_CurveTitle column.
                Return Me.columnChart_CurveTitle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property GasCalcVersionColumn() As Global.System.Data.DataColumn
            Get
                ' Returns the GasCalcVersion column handle.
                Return Me.columnGasCalcVersion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts all rows in Rows, including rows marked Deleted but not yet accepted.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ReportLanguageRow
            Get
                ' Zero-based typed access. It throws IndexOutOfRangeException for an index outside
                ' the rows.
                Return CType(Me.Rows(index),ReportLanguageRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Typed event for ReportLanguage row changes in progress, using
        ''' ReportLanguageRowChangeEvent as its argument.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ReportLanguageRowChanging As ReportLanguageRowChangeEventHandler
        
        ''' <summary>
        ''' Typed event for completed ReportLanguage row changes.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ReportLanguageRowChanged As ReportLanguageRowChangeEventHandler
        
        ''' <summary>
        ''' Typed event for ReportLanguage rows about to be deleted.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ReportLanguageRowDeleting As ReportLanguageRowChangeEventHandler
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class DiagramDataRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached typed owner table, so the X and Y properties can reach the XColumn and YColumn
        ''' handles without casting Table on each access.
        ''' </summary>
        Private tableDiagramData As DiagramDataDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Me.Table is already set by the base constructor from the builder. The cast holds
            ' because DiagramDataDataTable is the table that creates these rows.
            Me.tableDiagramData = CType(Me.Table,DiagramDataDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property X() As Double
            Get
                Try 
                    ' Reads the cell by column object. Under Option Strict Off, CType turns a
                    ' stored number into Double, while a DBNull cell makes the conversion throw
                    ' InvalidCastException.
                    Return CType(Me(Me.tableDiagramData.XColumn),Double)
                Catch e As Global.System.InvalidCastException
                    ' Rewraps the cast failure as StrongTypingException, with a message naming
                    ' column X of table DiagramData as DBNull and the original exception as inner.
                    ' For example, reading X on a new row before X is set lands here.
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte X in Tabelle DiagramData ist DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the Double in the X column. The typed property offers no way to write
                ' DBNull back.
                Me(Me.tableDiagramData.XColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Y() As Double
            Get
                Try 
                    ' Same conversion as X, on the YColumn handle. A DBNull cell makes CType throw
                    ' InvalidCastException.
                    Return CType(Me(Me.tableDiagramData.YColumn),Double)
                Catch e As Global.System.InvalidCastException
                    ' Rewraps the failure as StrongTypingException naming column Y of table
                    ' DiagramData, with the cast error kept as the inner exception.
                    Throw New Global.System.Data.StrongTypingException("Der Wert für Spalte Y in Tabelle DiagramData ist DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the Double in the Y column.
                Me(Me.tableDiagramData.YColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class GanDetailsRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The typed row the event concerns. It is set once in the constructor and only read
        ''' afterwards.
        ''' </summary>
        Private eventRow As GanDetailsRow
        
        ''' <summary>
        ''' The DataRowAction passed on from the base event, such as Add when a row is added, Change
        ''' on an edit, or Delete on removal.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As GanDetailsRow, ByVal action As Global.System.Data.DataRowAction)
            ' Captures the row and action from the table's overridden OnRowChanged, OnRowChanging,
            ' OnRowDeleting or OnRowDeleted.
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As GanDetailsRow
            Get
                ' The same row object that is in the table, not a copy, so changes made through it
                ' affect the table.
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                ' Lets a handler tell apart, for example, an Add from a Change when both arrive
                ' through the same event.
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class UserInputRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Typed UserInput row the event concerns, fixed at construction.
        ''' </summary>
        Private eventRow As UserInputRow
        
        ''' <summary>
        ''' Action copied from the base row event.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As UserInputRow, ByVal action As Global.System.Data.DataRowAction)
            ' Built by UserInputDataTable's event overrides from the base event's row and action.
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As UserInputRow
            Get
                ' Returns the live UserInputRow in the table.
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                ' Returns the DataRowAction that triggered the event.
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class CalculateValuesRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Typed CalculateValues row the event concerns, fixed at construction.
        ''' </summary>
        Private eventRow As CalculateValuesRow
        
        ''' <summary>
        ''' Action copied from the base row event.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As CalculateValuesRow, ByVal action As Global.System.Data.DataRowAction)
            ' Built by CalculateValuesDataTable's event overrides only when the matching typed
            ' event has subscribers.
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As CalculateValuesRow
            Get
                ' Returns the live CalculateValuesRow in the table.
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                ' Returns the DataRowAction that triggered the event.
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class Table7RowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Typed Table7 row the event concerns, fixed at construction.
        ''' </summary>
        Private eventRow As Table7Row
        
        ''' <summary>
        ''' Action copied from the base row event.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As Table7Row, ByVal action As Global.System.Data.DataRowAction)
            ' Stores the row and action. Neither can be changed afterwards, since both properties
            ' are read-only.
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As Table7Row
            Get
                ' Returns the Table7Row passed to the constructor.
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                ' Returns the DataRowAction passed to the constructor.
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class Table5RowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Typed Table5 row the event concerns, fixed at construction.
        ''' </summary>
        Private eventRow As Table5Row
        
        ''' <summary>
        ''' Action copied from the base row event.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As Table5Row, ByVal action As Global.System.Data.DataRowAction)
            ' Built by Table5DataTable's OnRowChanged and related overrides from the base event's
            ' row and action.
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As Table5Row
            Get
                ' Returns the live Table5Row in the table.
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                ' Returns the DataRowAction that triggered the event.
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class ReportLanguageRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Typed ReportLanguage row the event concerns, fixed at construction.
        ''' </summary>
        Private eventRow As ReportLanguageRow
        
        ''' <summary>
        ''' Action copied from the base row event.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As ReportLanguageRow, ByVal action As Global.System.Data.DataRowAction)
            ' Stores the row and action for ReportLanguage row event handlers to read.
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As ReportLanguageRow
            Get
                ' Returns the ReportLanguageRow passed to the constructor.
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                ' Returns the DataRowAction passed to the constructor.
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class DiagramDataRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Typed DiagramData row the event concerns, fixed at construction.
        ''' </summary>
        Private eventRow As DiagramDataRow
        
        ''' <summary>
        ''' Action copied from the base row event.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As DiagramDataRow, ByVal action As Global.System.Data.DataRowAction)
            ' Stores the row and action. Both are read-only afterwards.
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As DiagramDataRow
            Get
                ' Returns the DiagramDataRow, whose X and Y may throw StrongTypingException if the
                ' cells hold DBNull.
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                ' Returns the DataRowAction that triggered the event.
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
