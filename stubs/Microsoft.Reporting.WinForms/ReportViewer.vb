' Stand-in for Microsoft.Reporting.WinForms (the report viewer of the report designer tools),
' which is not to be had here. Only the members GasCalc2's ReportFrame uses: ReportViewer with
' LocalReport (ReportEmbeddedResource, DataSources) and RefreshReport; ReportDataSource (Name,
' Value). It renders no layout: RefreshReport loads the named .rdlc from the program, reads the
' data sets and fields it names and lists the rows of the matching data sources as plain text.
' Errors (missing layout or data source) are shown in the control, as the real viewer does.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Text
Imports System.Windows.Forms

Namespace Microsoft.Reporting.WinForms

    Public Class ReportViewer
        Inherits Control

        Private ReadOnly _LocalReport As New LocalReport()
        Private ReadOnly _Output As New TextBox() With {.Multiline = True, .ReadOnly = True, .WordWrap = False,
            .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9.0!)}

        Public Sub New()
            Me.Controls.Add(_Output)
        End Sub

        Public ReadOnly Property LocalReport As LocalReport
            Get
                Return _LocalReport
            End Get
        End Property

        ''' <summary>
        ''' Loads the layout from the calling program (or the entry assembly) and shows its data.
        ''' </summary>
        <MethodImpl(MethodImplOptions.NoInlining)>
        Public Sub RefreshReport()
            Try
                _Output.Text = _LocalReport.ToText(Assembly.GetCallingAssembly(), Assembly.GetEntryAssembly())
            Catch ex As Exception
                _Output.Text = "An error occurred during local report processing." & Environment.NewLine & ex.Message
            End Try
        End Sub
    End Class

    Public Class LocalReport
        ''' <summary>
        ''' Manifest name of the .rdlc layout in the calling program.
        ''' </summary>
        Public Property ReportEmbeddedResource As String

        Public ReadOnly Property DataSources As New Collection(Of ReportDataSource)

        ''' <summary>
        ''' One block per data set of the layout: its name, the field names, then one line per row.
        ''' </summary>
        Friend Function ToText(ParamArray assemblies As Assembly()) As String
            If String.IsNullOrEmpty(ReportEmbeddedResource) Then
                Throw New InvalidOperationException("The report definition for report '' has not been specified.")
            End If
            Dim holder As Assembly = assemblies.FirstOrDefault(
                Function(a) a IsNot Nothing AndAlso a.GetManifestResourceInfo(ReportEmbeddedResource) IsNot Nothing)
            If holder Is Nothing Then
                Throw New InvalidOperationException("The report definition for report '" & ReportEmbeddedResource & "' has not been specified.")
            End If
            Dim layout As XDocument
            Using s = holder.GetManifestResourceStream(ReportEmbeddedResource)
                layout = XDocument.Load(s)
            End Using

            Dim text As New StringBuilder()
            For Each dataSet In layout.Descendants().Where(Function(e) e.Name.LocalName = "DataSet")
                Dim name As String = CStr(dataSet.Attribute("Name"))
                Dim source As ReportDataSource = DataSources.FirstOrDefault(Function(d) d.Name = name)
                If source Is Nothing Then
                    Throw New InvalidOperationException("A data source instance has not been supplied for the data source '" & name & "'.")
                End If
                Dim fields As String() = dataSet.Descendants().Where(Function(e) e.Name.LocalName = "DataField").Select(Function(e) e.Value).ToArray()
                Dim lines As New List(Of String())
                lines.Add(fields)
                For Each item In RowsOf(source.Value)
                    Dim properties = TypeDescriptor.GetProperties(item)
                    lines.Add(fields.Select(Function(f) FieldText(properties.Find(f, True), item)).ToArray())
                Next
                ' A single row (texts, the gas description) reads better as one field per line.
                If lines.Count = 2 AndAlso fields.Length > 0 Then
                    lines = Enumerable.Range(0, fields.Length).Select(Function(i) {fields(i), lines(1)(i)}).ToList()
                End If
                text.AppendLine(name)
                Dim widths = Enumerable.Range(0, lines(0).Length).Select(Function(i) lines.Max(Function(l) l(i).Length)).ToArray()
                For Each line In lines
                    text.AppendLine("  " & String.Join("  ", line.Select(Function(v, i) v.PadRight(widths(i)))).TrimEnd())
                Next
                text.AppendLine()
            Next
            Return text.ToString()
        End Function

        ''' <summary>
        ''' A BindingSource or list gives its items, a DataTable its rows, a single object itself.
        ''' </summary>
        Private Shared Function RowsOf(value As Object) As IEnumerable
            Dim list As Object = ListBindingHelper.GetList(value)
            If list Is Nothing Then Return New Object() {}
            If TypeOf list Is IEnumerable Then Return DirectCast(list, IEnumerable)
            Return New Object() {list}
        End Function

        Private Shared Function FieldText(field As PropertyDescriptor, item As Object) As String
            If field Is Nothing Then Return "#Error"
            Dim value As Object = field.GetValue(item)
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            Return Convert.ToString(value)
        End Function
    End Class

    Public Class ReportDataSource
        ''' <summary>
        ''' The data-set name the layout refers to.
        ''' </summary>
        Public Property Name As String

        ''' <summary>
        ''' The rows: a BindingSource, DataTable or list.
        ''' </summary>
        Public Property Value As Object
    End Class

End Namespace
