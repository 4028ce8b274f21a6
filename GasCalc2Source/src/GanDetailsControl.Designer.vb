<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GanDetailsControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblHeaderDetails = New System.Windows.Forms.Label()
        Me.lblHeaderComponents = New System.Windows.Forms.Label()
        Me.lblAnalysisID = New System.Windows.Forms.Label()
        Me.lblGasName = New System.Windows.Forms.Label()
        Me.lblSamplingPoint = New System.Windows.Forms.Label()
        Me.lblSamplingTime = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ColumnId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnComponent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSymbol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMole = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnVol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblAnalysedBy = New System.Windows.Forms.Label()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        TableLayoutPanel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        TableLayoutPanel1.ColumnCount = 2
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel1.Controls.Add(Me.lblHeaderDetails, 0, 0)
        TableLayoutPanel1.Controls.Add(Me.lblHeaderComponents, 1, 0)
        TableLayoutPanel1.Controls.Add(Me.lblAnalysisID, 0, 1)
        TableLayoutPanel1.Controls.Add(Me.lblGasName, 0, 2)
        TableLayoutPanel1.Controls.Add(Me.lblSamplingPoint, 0, 3)
        TableLayoutPanel1.Controls.Add(Me.lblSamplingTime, 0, 4)
        TableLayoutPanel1.Controls.Add(Me.DataGridView1, 1, 1)
        TableLayoutPanel1.Controls.Add(Me.lblAnalysedBy, 0, 5)
        TableLayoutPanel1.Controls.Add(Me.DataGridView2, 1, 6)
        TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 7
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel1.Size = New System.Drawing.Size(760, 585)
        TableLayoutPanel1.TabIndex = 0
        '
        'lblHeaderDetails
        '
        Me.lblHeaderDetails.AutoSize = True
        Me.lblHeaderDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHeaderDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHeaderDetails.Location = New System.Drawing.Point(5, 5)
        Me.lblHeaderDetails.Margin = New System.Windows.Forms.Padding(5)
        Me.lblHeaderDetails.Name = "lblHeaderDetails"
        Me.lblHeaderDetails.Size = New System.Drawing.Size(77, 13)
        Me.lblHeaderDetails.TabIndex = 0
        Me.lblHeaderDetails.Text = "Header Details"
        '
        'lblHeaderComponents
        '
        Me.lblHeaderComponents.AutoSize = True
        Me.lblHeaderComponents.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHeaderComponents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHeaderComponents.Location = New System.Drawing.Point(92, 5)
        Me.lblHeaderComponents.Margin = New System.Windows.Forms.Padding(5)
        Me.lblHeaderComponents.Name = "lblHeaderComponents"
        Me.lblHeaderComponents.Size = New System.Drawing.Size(663, 13)
        Me.lblHeaderComponents.TabIndex = 1
        Me.lblHeaderComponents.Text = "Header Components"
        '
        'lblAnalysisID
        '
        Me.lblAnalysisID.AutoSize = True
        Me.lblAnalysisID.BackColor = System.Drawing.SystemColors.Window
        Me.lblAnalysisID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAnalysisID.Location = New System.Drawing.Point(3, 23)
        Me.lblAnalysisID.Name = "lblAnalysisID"
        Me.lblAnalysisID.Size = New System.Drawing.Size(81, 45)
        Me.lblAnalysisID.TabIndex = 2
        Me.lblAnalysisID.Text = "Analysis ID:"
        '
        'lblGasName
        '
        Me.lblGasName.AutoSize = True
        Me.lblGasName.BackColor = System.Drawing.SystemColors.Window
        Me.lblGasName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblGasName.Location = New System.Drawing.Point(3, 68)
        Me.lblGasName.Name = "lblGasName"
        Me.lblGasName.Size = New System.Drawing.Size(81, 45)
        Me.lblGasName.TabIndex = 3
        Me.lblGasName.Text = "Gas name:"
        '
        'lblSamplingPoint
        '
        Me.lblSamplingPoint.AutoSize = True
        Me.lblSamplingPoint.BackColor = System.Drawing.SystemColors.Window
        Me.lblSamplingPoint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSamplingPoint.Location = New System.Drawing.Point(3, 113)
        Me.lblSamplingPoint.Name = "lblSamplingPoint"
        Me.lblSamplingPoint.Size = New System.Drawing.Size(81, 45)
        Me.lblSamplingPoint.TabIndex = 4
        Me.lblSamplingPoint.Text = "Sampling point:"
        '
        'lblSamplingTime
        '
        Me.lblSamplingTime.AutoSize = True
        Me.lblSamplingTime.BackColor = System.Drawing.SystemColors.Window
        Me.lblSamplingTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSamplingTime.Location = New System.Drawing.Point(3, 158)
        Me.lblSamplingTime.Name = "lblSamplingTime"
        Me.lblSamplingTime.Size = New System.Drawing.Size(81, 45)
        Me.lblSamplingTime.TabIndex = 5
        Me.lblSamplingTime.Text = "Sampling time:"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnId, Me.ColumnComponent, Me.ColumnSymbol, Me.ColumnMole, Me.ColumnVol, Me.ColumnMas})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(87, 23)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        TableLayoutPanel1.SetRowSpan(Me.DataGridView1, 5)
        Me.DataGridView1.RowTemplate.Height = 20
        Me.DataGridView1.Size = New System.Drawing.Size(673, 542)
        Me.DataGridView1.TabIndex = 6
        '
        'ColumnId
        '
        Me.ColumnId.DataPropertyName = "Id"
        Me.ColumnId.HeaderText = "[ID]"
        Me.ColumnId.Name = "ColumnId"
        Me.ColumnId.ReadOnly = True
        Me.ColumnId.Width = 20
        '
        'ColumnComponent
        '
        Me.ColumnComponent.DataPropertyName = "Component"
        Me.ColumnComponent.HeaderText = "[Component]"
        Me.ColumnComponent.Name = "ColumnComponent"
        Me.ColumnComponent.ReadOnly = True
        Me.ColumnComponent.Width = 250
        '
        'ColumnSymbol
        '
        Me.ColumnSymbol.DataPropertyName = "Symbol"
        Me.ColumnSymbol.HeaderText = "[Symbol]"
        Me.ColumnSymbol.Name = "ColumnSymbol"
        Me.ColumnSymbol.ReadOnly = True
        Me.ColumnSymbol.Width = 64
        '
        'ColumnMole
        '
        Me.ColumnMole.DataPropertyName = "Mol"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "0.0000"
        Me.ColumnMole.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColumnMole.HeaderText = "[Mole]"
        Me.ColumnMole.Name = "ColumnMole"
        Me.ColumnMole.ReadOnly = True
        Me.ColumnMole.Width = 64
        '
        'ColumnVol
        '
        Me.ColumnVol.DataPropertyName = "Vol"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle5.Format = "0.0000"
        Me.ColumnVol.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColumnVol.HeaderText = "[Vol]"
        Me.ColumnVol.Name = "ColumnVol"
        Me.ColumnVol.ReadOnly = True
        Me.ColumnVol.Width = 64
        '
        'ColumnMas
        '
        Me.ColumnMas.DataPropertyName = "Mas"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "0.0000"
        Me.ColumnMas.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColumnMas.HeaderText = "[mg/m³]"
        Me.ColumnMas.Name = "ColumnMas"
        Me.ColumnMas.ReadOnly = True
        Me.ColumnMas.Width = 64
        '
        'lblAnalysedBy
        '
        Me.lblAnalysedBy.AutoSize = True
        Me.lblAnalysedBy.BackColor = System.Drawing.SystemColors.Window
        Me.lblAnalysedBy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAnalysedBy.Location = New System.Drawing.Point(3, 203)
        Me.lblAnalysedBy.Name = "lblAnalysedBy"
        TableLayoutPanel1.SetRowSpan(Me.lblAnalysedBy, 2)
        Me.lblAnalysedBy.Size = New System.Drawing.Size(81, 382)
        Me.lblAnalysedBy.TabIndex = 7
        Me.lblAnalysedBy.Text = "Analysed by:"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView2.Location = New System.Drawing.Point(87, 565)
        Me.DataGridView2.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.Size = New System.Drawing.Size(673, 20)
        Me.DataGridView2.TabIndex = 8
        '
        'GanDetailsControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(TableLayoutPanel1)
        Me.Name = "GanDetailsControl"
        Me.Size = New System.Drawing.Size(760, 585)
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblHeaderDetails As System.Windows.Forms.Label
    Friend WithEvents lblHeaderComponents As System.Windows.Forms.Label
    Friend WithEvents lblAnalysisID As System.Windows.Forms.Label
    Friend WithEvents lblGasName As System.Windows.Forms.Label
    Friend WithEvents lblSamplingPoint As System.Windows.Forms.Label
    Friend WithEvents lblSamplingTime As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblAnalysedBy As System.Windows.Forms.Label
    Friend WithEvents ColumnMas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnComponent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnSymbol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnMole As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnVol As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
