<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportFrame
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim ReportDataSource2 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim ReportDataSource3 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim ReportDataSource4 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim ReportDataSource5 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim ReportDataSource6 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim ReportDataSource7 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim ReportDataSource8 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportFrame))
        Me.GanDescriptionBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReportLanguageBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataSetGAN = New GasCalc2.Source.DataSetGAN()
        Me.CalculateValuesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.UserInputBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GanDetailsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Table7BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Table5BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DiagramDataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        CType(Me.GanDescriptionBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportLanguageBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSetGAN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CalculateValuesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserInputBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GanDetailsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Table7BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Table5BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiagramDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GanDescriptionBindingSource
        '
        Me.GanDescriptionBindingSource.DataMember = "GanDescription"
        '
        'ReportLanguageBindingSource
        '
        Me.ReportLanguageBindingSource.DataMember = "ReportLanguage"
        Me.ReportLanguageBindingSource.DataSource = Me.DataSetGAN
        '
        'DataSetGAN
        '
        Me.DataSetGAN.DataSetName = "DataSetGAN"
        Me.DataSetGAN.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'CalculateValuesBindingSource
        '
        Me.CalculateValuesBindingSource.DataMember = "CalculateValues"
        Me.CalculateValuesBindingSource.DataSource = Me.DataSetGAN
        '
        'UserInputBindingSource
        '
        Me.UserInputBindingSource.DataMember = "UserInput"
        Me.UserInputBindingSource.DataSource = Me.DataSetGAN
        '
        'GanDetailsBindingSource
        '
        Me.GanDetailsBindingSource.DataMember = "GanDetails"
        Me.GanDetailsBindingSource.DataSource = Me.DataSetGAN
        '
        'Table7BindingSource
        '
        Me.Table7BindingSource.DataMember = "Table7"
        Me.Table7BindingSource.DataSource = Me.DataSetGAN
        '
        'Table5BindingSource
        '
        Me.Table5BindingSource.DataMember = "Table5"
        Me.Table5BindingSource.DataSource = Me.DataSetGAN
        '
        'DiagramDataBindingSource
        '
        Me.DiagramDataBindingSource.DataMember = "DiagramData"
        Me.DiagramDataBindingSource.DataSource = Me.DataSetGAN
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "GasCalc2_Source_GanDescription"
        ReportDataSource1.Value = Me.GanDescriptionBindingSource
        ReportDataSource2.Name = "DataSetGAN_ReportLanguage"
        ReportDataSource2.Value = Me.ReportLanguageBindingSource
        ReportDataSource3.Name = "DataSetGAN_CalculateValues"
        ReportDataSource3.Value = Me.CalculateValuesBindingSource
        ReportDataSource4.Name = "DataSetGAN_UserInput"
        ReportDataSource4.Value = Me.UserInputBindingSource
        ReportDataSource5.Name = "DataSetGAN_GanDetails"
        ReportDataSource5.Value = Me.GanDetailsBindingSource
        ReportDataSource6.Name = "DataSetGAN_Table7"
        ReportDataSource6.Value = Me.Table7BindingSource
        ReportDataSource7.Name = "DataSetGAN_Table5"
        ReportDataSource7.Value = Me.Table5BindingSource
        ReportDataSource8.Name = "DataSetGAN_DiagramData"
        ReportDataSource8.Value = Me.DiagramDataBindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource2)
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource3)
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource4)
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource5)
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource6)
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource7)
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource8)
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(839, 663)
        Me.ReportViewer1.TabIndex = 0
        '
        'ReportFrame
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(839, 663)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "ReportFrame"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ReportFrame"
        CType(Me.GanDescriptionBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportLanguageBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSetGAN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CalculateValuesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserInputBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GanDetailsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Table7BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Table5BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DiagramDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GanDescriptionBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents GanDetailsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DataSetGAN As GasCalc2.Source.DataSetGAN
    Friend WithEvents ReportLanguageBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents UserInputBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents CalculateValuesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Table7BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Table5BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DiagramDataBindingSource As System.Windows.Forms.BindingSource
    Private WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
End Class
