' Stand-in for Microsoft.Reporting.WinForms (the report viewer of the report designer tools),
' which is not to be had here. Only the members GasCalc2's ReportFrame uses: ReportViewer with
' LocalReport (ReportEmbeddedResource, DataSources) and RefreshReport; ReportDataSource (Name,
' Value). For now the viewer is an empty control and shows nothing.
Imports System.Collections.ObjectModel
Imports System.Windows.Forms

Namespace Microsoft.Reporting.WinForms

    Public Class ReportViewer
        Inherits Control

        Private ReadOnly _LocalReport As New LocalReport()

        Public ReadOnly Property LocalReport As LocalReport
            Get
                Return _LocalReport
            End Get
        End Property

        ''' <summary>
        ''' Redraws the viewer after the layout or its data sources changed.
        ''' </summary>
        Public Sub RefreshReport()
            Me.Invalidate()
        End Sub
    End Class

    Public Class LocalReport
        ''' <summary>
        ''' Manifest name of the .rdlc layout in the calling program.
        ''' </summary>
        Public Property ReportEmbeddedResource As String

        Public ReadOnly Property DataSources As New Collection(Of ReportDataSource)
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
