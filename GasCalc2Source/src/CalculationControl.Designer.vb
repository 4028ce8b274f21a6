<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalculationControl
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
        Dim layoutInputGan As System.Windows.Forms.TableLayoutPanel
        Dim layoutOutputGan As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblInputArgumentsHeader = New System.Windows.Forms.Label()
        Me.panelAutoScroll = New System.Windows.Forms.Panel()
        Me.layoutInputTable = New System.Windows.Forms.TableLayoutPanel()
        Me.lblOutputGanHeader = New System.Windows.Forms.Label()
        Me.GanControl = New GasCalc2.Source.GanControl()
        Me.lblOutputArgumentsHeader = New System.Windows.Forms.Label()
        Me.dgvOutputArguments = New System.Windows.Forms.DataGridView()
        Me.dgvOutputArgumentsColumnModule = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvOutputArgumentsColumnParameter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvOutputArgumentsColumnSymbol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvOutputArgumentsColumnUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvOutputArgumentsColumnValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ckBoxDiagram = New System.Windows.Forms.CheckBox()
        Me.ckBoxSeperateWindow = New System.Windows.Forms.CheckBox()
        Me.panelDiagramOrTable = New System.Windows.Forms.Panel()
        Me.layoutSplitInput = New System.Windows.Forms.SplitContainer()
        Me.layoutSplitOutputVertical = New System.Windows.Forms.SplitContainer()
        Me.layoutSplitOutputHorizontal = New System.Windows.Forms.SplitContainer()
        Me.layoutMain = New System.Windows.Forms.TableLayoutPanel()
        Me.lblCalculationTitle = New System.Windows.Forms.Label()
        layoutInputGan = New System.Windows.Forms.TableLayoutPanel()
        layoutOutputGan = New System.Windows.Forms.TableLayoutPanel()
        TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        layoutInputGan.SuspendLayout()
        Me.panelAutoScroll.SuspendLayout()
        layoutOutputGan.SuspendLayout()
        TableLayoutPanel5.SuspendLayout()
        CType(Me.dgvOutputArguments, System.ComponentModel.ISupportInitialize).BeginInit()
        TableLayoutPanel2.SuspendLayout()
        Me.layoutSplitInput.Panel1.SuspendLayout()
        Me.layoutSplitInput.Panel2.SuspendLayout()
        Me.layoutSplitInput.SuspendLayout()
        Me.layoutSplitOutputVertical.Panel1.SuspendLayout()
        Me.layoutSplitOutputVertical.Panel2.SuspendLayout()
        Me.layoutSplitOutputVertical.SuspendLayout()
        Me.layoutSplitOutputHorizontal.Panel1.SuspendLayout()
        Me.layoutSplitOutputHorizontal.Panel2.SuspendLayout()
        Me.layoutSplitOutputHorizontal.SuspendLayout()
        Me.layoutMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'layoutInputGan
        '
        layoutInputGan.BackColor = System.Drawing.SystemColors.Window
        layoutInputGan.ColumnCount = 1
        layoutInputGan.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        layoutInputGan.Controls.Add(Me.lblInputArgumentsHeader, 0, 0)
        layoutInputGan.Controls.Add(Me.panelAutoScroll, 0, 1)
        layoutInputGan.Dock = System.Windows.Forms.DockStyle.Fill
        layoutInputGan.Location = New System.Drawing.Point(0, 0)
        layoutInputGan.Name = "TableLayoutPanel3"
        layoutInputGan.RowCount = 2
        layoutInputGan.RowStyles.Add(New System.Windows.Forms.RowStyle())
        layoutInputGan.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        layoutInputGan.Size = New System.Drawing.Size(213, 484)
        layoutInputGan.TabIndex = 0
        '
        'lblInputArgumentsHeader
        '
        Me.lblInputArgumentsHeader.AutoSize = True
        Me.lblInputArgumentsHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblInputArgumentsHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInputArgumentsHeader.Location = New System.Drawing.Point(3, 3)
        Me.lblInputArgumentsHeader.Margin = New System.Windows.Forms.Padding(3)
        Me.lblInputArgumentsHeader.Name = "lblInputArgumentsHeader"
        Me.lblInputArgumentsHeader.Size = New System.Drawing.Size(207, 13)
        Me.lblInputArgumentsHeader.TabIndex = 0
        Me.lblInputArgumentsHeader.Text = "Label1"
        '
        'panelAutoScroll
        '
        Me.panelAutoScroll.AutoScroll = True
        Me.panelAutoScroll.Controls.Add(Me.layoutInputTable)
        Me.panelAutoScroll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelAutoScroll.Location = New System.Drawing.Point(0, 19)
        Me.panelAutoScroll.Margin = New System.Windows.Forms.Padding(0)
        Me.panelAutoScroll.Name = "panelAutoScroll"
        Me.panelAutoScroll.Size = New System.Drawing.Size(213, 465)
        Me.panelAutoScroll.TabIndex = 1
        '
        'layoutInputTable
        '
        Me.layoutInputTable.AutoSize = True
        Me.layoutInputTable.ColumnCount = 1
        Me.layoutInputTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.layoutInputTable.Dock = System.Windows.Forms.DockStyle.Top
        Me.layoutInputTable.Location = New System.Drawing.Point(0, 0)
        Me.layoutInputTable.Name = "layoutInputTable"
        Me.layoutInputTable.RowCount = 1
        Me.layoutInputTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.layoutInputTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
        Me.layoutInputTable.Size = New System.Drawing.Size(213, 0)
        Me.layoutInputTable.TabIndex = 1
        '
        'layoutOutputGan
        '
        layoutOutputGan.BackColor = System.Drawing.SystemColors.Window
        layoutOutputGan.ColumnCount = 1
        layoutOutputGan.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        layoutOutputGan.Controls.Add(Me.lblOutputGanHeader, 0, 0)
        layoutOutputGan.Controls.Add(Me.GanControl, 0, 1)
        layoutOutputGan.Dock = System.Windows.Forms.DockStyle.Fill
        layoutOutputGan.Location = New System.Drawing.Point(0, 0)
        layoutOutputGan.Name = "TableLayoutPanel4"
        layoutOutputGan.RowCount = 2
        layoutOutputGan.RowStyles.Add(New System.Windows.Forms.RowStyle())
        layoutOutputGan.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        layoutOutputGan.Size = New System.Drawing.Size(277, 484)
        layoutOutputGan.TabIndex = 0
        '
        'lblOutputGanHeader
        '
        Me.lblOutputGanHeader.AutoSize = True
        Me.lblOutputGanHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblOutputGanHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOutputGanHeader.Location = New System.Drawing.Point(3, 3)
        Me.lblOutputGanHeader.Margin = New System.Windows.Forms.Padding(3)
        Me.lblOutputGanHeader.Name = "lblOutputGanHeader"
        Me.lblOutputGanHeader.Size = New System.Drawing.Size(271, 13)
        Me.lblOutputGanHeader.TabIndex = 0
        Me.lblOutputGanHeader.Text = "Label1"
        '
        'GanControl
        '
        Me.GanControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GanControl.Filter = Nothing
        Me.GanControl.Gan = Nothing
        Me.GanControl.Location = New System.Drawing.Point(3, 22)
        Me.GanControl.Name = "GanControl"
        Me.GanControl.Size = New System.Drawing.Size(271, 459)
        Me.GanControl.TabIndex = 1
        '
        'TableLayoutPanel5
        '
        TableLayoutPanel5.BackColor = System.Drawing.SystemColors.Window
        TableLayoutPanel5.ColumnCount = 1
        TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel5.Controls.Add(Me.lblOutputArgumentsHeader, 0, 0)
        TableLayoutPanel5.Controls.Add(Me.dgvOutputArguments, 0, 1)
        TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        TableLayoutPanel5.Name = "TableLayoutPanel5"
        TableLayoutPanel5.RowCount = 2
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel5.Size = New System.Drawing.Size(252, 211)
        TableLayoutPanel5.TabIndex = 0
        '
        'lblOutputArgumentsHeader
        '
        Me.lblOutputArgumentsHeader.AutoSize = True
        Me.lblOutputArgumentsHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblOutputArgumentsHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOutputArgumentsHeader.Location = New System.Drawing.Point(3, 3)
        Me.lblOutputArgumentsHeader.Margin = New System.Windows.Forms.Padding(3)
        Me.lblOutputArgumentsHeader.Name = "lblOutputArgumentsHeader"
        Me.lblOutputArgumentsHeader.Size = New System.Drawing.Size(246, 13)
        Me.lblOutputArgumentsHeader.TabIndex = 0
        Me.lblOutputArgumentsHeader.Text = "Label1"
        '
        'dgvOutputArguments
        '
        Me.dgvOutputArguments.AllowUserToAddRows = False
        Me.dgvOutputArguments.AllowUserToDeleteRows = False
        Me.dgvOutputArguments.AllowUserToResizeRows = False
        Me.dgvOutputArguments.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvOutputArguments.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOutputArguments.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvOutputArgumentsColumnModule, Me.dgvOutputArgumentsColumnParameter, Me.dgvOutputArgumentsColumnSymbol, Me.dgvOutputArgumentsColumnUnit, Me.dgvOutputArgumentsColumnValue})
        Me.dgvOutputArguments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvOutputArguments.Location = New System.Drawing.Point(3, 22)
        Me.dgvOutputArguments.Name = "dgvOutputArguments"
        Me.dgvOutputArguments.ReadOnly = True
        Me.dgvOutputArguments.RowHeadersVisible = False
        Me.dgvOutputArguments.RowTemplate.Height = 20
        Me.dgvOutputArguments.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOutputArguments.Size = New System.Drawing.Size(246, 186)
        Me.dgvOutputArguments.TabIndex = 1
        '
        'dgvOutputArgumentsColumnModule
        '
        Me.dgvOutputArgumentsColumnModule.DataPropertyName = "Module"
        Me.dgvOutputArgumentsColumnModule.HeaderText = "[Module]"
        Me.dgvOutputArgumentsColumnModule.Name = "dgvOutputArgumentsColumnModule"
        Me.dgvOutputArgumentsColumnModule.ReadOnly = True
        Me.dgvOutputArgumentsColumnModule.Visible = False
        '
        'dgvOutputArgumentsColumnParameter
        '
        Me.dgvOutputArgumentsColumnParameter.DataPropertyName = "Name"
        Me.dgvOutputArgumentsColumnParameter.HeaderText = "[Parameter]"
        Me.dgvOutputArgumentsColumnParameter.Name = "dgvOutputArgumentsColumnParameter"
        Me.dgvOutputArgumentsColumnParameter.ReadOnly = True
        '
        'dgvOutputArgumentsColumnSymbol
        '
        Me.dgvOutputArgumentsColumnSymbol.DataPropertyName = "Symbol"
        Me.dgvOutputArgumentsColumnSymbol.HeaderText = "[Symbol]"
        Me.dgvOutputArgumentsColumnSymbol.Name = "dgvOutputArgumentsColumnSymbol"
        Me.dgvOutputArgumentsColumnSymbol.ReadOnly = True
        Me.dgvOutputArgumentsColumnSymbol.Width = 64
        '
        'dgvOutputArgumentsColumnUnit
        '
        Me.dgvOutputArgumentsColumnUnit.DataPropertyName = "DisplayUnit"
        Me.dgvOutputArgumentsColumnUnit.HeaderText = "[Unit]"
        Me.dgvOutputArgumentsColumnUnit.Name = "dgvOutputArgumentsColumnUnit"
        Me.dgvOutputArgumentsColumnUnit.ReadOnly = True
        Me.dgvOutputArgumentsColumnUnit.Width = 64
        '
        'dgvOutputArgumentsColumnValue
        '
        Me.dgvOutputArgumentsColumnValue.DataPropertyName = "FormatedValue"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgvOutputArgumentsColumnValue.DefaultCellStyle = DataGridViewCellStyle20
        Me.dgvOutputArgumentsColumnValue.HeaderText = "[Value]"
        Me.dgvOutputArgumentsColumnValue.Name = "dgvOutputArgumentsColumnValue"
        Me.dgvOutputArgumentsColumnValue.ReadOnly = True
        Me.dgvOutputArgumentsColumnValue.Width = 64
        '
        'TableLayoutPanel2
        '
        TableLayoutPanel2.BackColor = System.Drawing.SystemColors.Window
        TableLayoutPanel2.ColumnCount = 2
        TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel2.Controls.Add(Me.ckBoxDiagram, 0, 0)
        TableLayoutPanel2.Controls.Add(Me.ckBoxSeperateWindow, 1, 0)
        TableLayoutPanel2.Controls.Add(Me.panelDiagramOrTable, 0, 1)
        TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        TableLayoutPanel2.Name = "TableLayoutPanel2"
        TableLayoutPanel2.RowCount = 2
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel2.Size = New System.Drawing.Size(252, 269)
        TableLayoutPanel2.TabIndex = 0
        '
        'ckBoxDiagram
        '
        Me.ckBoxDiagram.AutoSize = True
        Me.ckBoxDiagram.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ckBoxDiagram.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ckBoxDiagram.Location = New System.Drawing.Point(0, 0)
        Me.ckBoxDiagram.Margin = New System.Windows.Forms.Padding(0)
        Me.ckBoxDiagram.Name = "ckBoxDiagram"
        Me.ckBoxDiagram.Size = New System.Drawing.Size(171, 17)
        Me.ckBoxDiagram.TabIndex = 0
        Me.ckBoxDiagram.Text = "CheckBox1"
        Me.ckBoxDiagram.UseVisualStyleBackColor = False
        '
        'ckBoxSeperateWindow
        '
        Me.ckBoxSeperateWindow.AutoSize = True
        Me.ckBoxSeperateWindow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ckBoxSeperateWindow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ckBoxSeperateWindow.Location = New System.Drawing.Point(171, 0)
        Me.ckBoxSeperateWindow.Margin = New System.Windows.Forms.Padding(0)
        Me.ckBoxSeperateWindow.Name = "ckBoxSeperateWindow"
        Me.ckBoxSeperateWindow.Size = New System.Drawing.Size(81, 17)
        Me.ckBoxSeperateWindow.TabIndex = 0
        Me.ckBoxSeperateWindow.Text = "CheckBox1"
        Me.ckBoxSeperateWindow.UseVisualStyleBackColor = False
        '
        'panelDiagramOrTable
        '
        TableLayoutPanel2.SetColumnSpan(Me.panelDiagramOrTable, 2)
        Me.panelDiagramOrTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelDiagramOrTable.Location = New System.Drawing.Point(3, 20)
        Me.panelDiagramOrTable.Name = "panelDiagramOrTable"
        Me.panelDiagramOrTable.Size = New System.Drawing.Size(246, 246)
        Me.panelDiagramOrTable.TabIndex = 1
        '
        'layoutSplitInput
        '
        Me.layoutSplitInput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.layoutSplitInput.Location = New System.Drawing.Point(3, 22)
        Me.layoutSplitInput.Name = "layoutSplitInput"
        '
        'layoutSplitInput.Panel1
        '
        Me.layoutSplitInput.Panel1.Controls.Add(layoutInputGan)
        Me.layoutSplitInput.Panel1MinSize = 213
        '
        'layoutSplitInput.Panel2
        '
        Me.layoutSplitInput.Panel2.Controls.Add(Me.layoutSplitOutputVertical)
        Me.layoutSplitInput.Size = New System.Drawing.Size(750, 484)
        Me.layoutSplitInput.SplitterDistance = 213
        Me.layoutSplitInput.TabIndex = 0
        '
        'layoutSplitOutputVertical
        '
        Me.layoutSplitOutputVertical.Dock = System.Windows.Forms.DockStyle.Fill
        Me.layoutSplitOutputVertical.Location = New System.Drawing.Point(0, 0)
        Me.layoutSplitOutputVertical.Name = "layoutSplitOutputVertical"
        '
        'layoutSplitOutputVertical.Panel1
        '
        Me.layoutSplitOutputVertical.Panel1.Controls.Add(layoutOutputGan)
        Me.layoutSplitOutputVertical.Panel1MinSize = 277
        '
        'layoutSplitOutputVertical.Panel2
        '
        Me.layoutSplitOutputVertical.Panel2.Controls.Add(Me.layoutSplitOutputHorizontal)
        Me.layoutSplitOutputVertical.Size = New System.Drawing.Size(533, 484)
        Me.layoutSplitOutputVertical.SplitterDistance = 277
        Me.layoutSplitOutputVertical.TabIndex = 0
        '
        'layoutSplitOutputHorizontal
        '
        Me.layoutSplitOutputHorizontal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.layoutSplitOutputHorizontal.Location = New System.Drawing.Point(0, 0)
        Me.layoutSplitOutputHorizontal.Name = "layoutSplitOutputHorizontal"
        Me.layoutSplitOutputHorizontal.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'layoutSplitOutputHorizontal.Panel1
        '
        Me.layoutSplitOutputHorizontal.Panel1.Controls.Add(TableLayoutPanel5)
        '
        'layoutSplitOutputHorizontal.Panel2
        '
        Me.layoutSplitOutputHorizontal.Panel2.Controls.Add(TableLayoutPanel2)
        Me.layoutSplitOutputHorizontal.Size = New System.Drawing.Size(252, 484)
        Me.layoutSplitOutputHorizontal.SplitterDistance = 211
        Me.layoutSplitOutputHorizontal.TabIndex = 0
        '
        'layoutMain
        '
        Me.layoutMain.ColumnCount = 1
        Me.layoutMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.layoutMain.Controls.Add(Me.layoutSplitInput, 0, 1)
        Me.layoutMain.Controls.Add(Me.lblCalculationTitle, 0, 0)
        Me.layoutMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.layoutMain.Location = New System.Drawing.Point(0, 0)
        Me.layoutMain.Name = "layoutMain"
        Me.layoutMain.RowCount = 2
        Me.layoutMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.layoutMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.layoutMain.Size = New System.Drawing.Size(756, 509)
        Me.layoutMain.TabIndex = 0
        '
        'lblCalculationTitle
        '
        Me.lblCalculationTitle.AutoSize = True
        Me.lblCalculationTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCalculationTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCalculationTitle.ForeColor = System.Drawing.Color.Brown
        Me.lblCalculationTitle.Location = New System.Drawing.Point(3, 3)
        Me.lblCalculationTitle.Margin = New System.Windows.Forms.Padding(3)
        Me.lblCalculationTitle.Name = "lblCalculationTitle"
        Me.lblCalculationTitle.Size = New System.Drawing.Size(750, 13)
        Me.lblCalculationTitle.TabIndex = 1
        Me.lblCalculationTitle.Text = "Label1"
        '
        'CalculationControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.layoutMain)
        Me.Name = "CalculationControl"
        Me.Size = New System.Drawing.Size(756, 509)
        layoutInputGan.ResumeLayout(False)
        layoutInputGan.PerformLayout()
        Me.panelAutoScroll.ResumeLayout(False)
        Me.panelAutoScroll.PerformLayout()
        layoutOutputGan.ResumeLayout(False)
        layoutOutputGan.PerformLayout()
        TableLayoutPanel5.ResumeLayout(False)
        TableLayoutPanel5.PerformLayout()
        CType(Me.dgvOutputArguments, System.ComponentModel.ISupportInitialize).EndInit()
        TableLayoutPanel2.ResumeLayout(False)
        TableLayoutPanel2.PerformLayout()
        Me.layoutSplitInput.Panel1.ResumeLayout(False)
        Me.layoutSplitInput.Panel2.ResumeLayout(False)
        Me.layoutSplitInput.ResumeLayout(False)
        Me.layoutSplitOutputVertical.Panel1.ResumeLayout(False)
        Me.layoutSplitOutputVertical.Panel2.ResumeLayout(False)
        Me.layoutSplitOutputVertical.ResumeLayout(False)
        Me.layoutSplitOutputHorizontal.Panel1.ResumeLayout(False)
        Me.layoutSplitOutputHorizontal.Panel2.ResumeLayout(False)
        Me.layoutSplitOutputHorizontal.ResumeLayout(False)
        Me.layoutMain.ResumeLayout(False)
        Me.layoutMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents lblCalculationTitle As System.Windows.Forms.Label
    Private WithEvents lblInputArgumentsHeader As System.Windows.Forms.Label
    Private WithEvents lblOutputGanHeader As System.Windows.Forms.Label
    Private WithEvents lblOutputArgumentsHeader As System.Windows.Forms.Label
    Private WithEvents ckBoxDiagram As System.Windows.Forms.CheckBox
    Private WithEvents ckBoxSeperateWindow As System.Windows.Forms.CheckBox
    Private WithEvents GanControl As Source.GanControl
    Private WithEvents panelDiagramOrTable As System.Windows.Forms.Panel
    Private WithEvents layoutMain As System.Windows.Forms.TableLayoutPanel
    Private WithEvents layoutSplitOutputVertical As System.Windows.Forms.SplitContainer
    Private WithEvents layoutSplitOutputHorizontal As System.Windows.Forms.SplitContainer
    Private WithEvents dgvOutputArguments As System.Windows.Forms.DataGridView
    Private WithEvents layoutSplitInput As System.Windows.Forms.SplitContainer
    Friend WithEvents panelAutoScroll As System.Windows.Forms.Panel
    Private WithEvents layoutInputTable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgvOutputArgumentsColumnModule As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvOutputArgumentsColumnParameter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvOutputArgumentsColumnSymbol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvOutputArgumentsColumnUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvOutputArgumentsColumnValue As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
