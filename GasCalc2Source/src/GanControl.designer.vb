<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GanControl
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tableLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvContent = New System.Windows.Forms.DataGridView()
        Me.ColumnId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnComponenet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSymbol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFooter = New System.Windows.Forms.DataGridView()
        Me.tableLayout.SuspendLayout()
        CType(Me.dgvContent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvFooter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tableLayout
        '
        Me.tableLayout.ColumnCount = 1
        Me.tableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tableLayout.Controls.Add(Me.dgvContent, 0, 0)
        Me.tableLayout.Controls.Add(Me.dgvFooter, 0, 1)
        Me.tableLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tableLayout.Location = New System.Drawing.Point(0, 0)
        Me.tableLayout.Name = "tableLayout"
        Me.tableLayout.RowCount = 2
        Me.tableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tableLayout.Size = New System.Drawing.Size(256, 458)
        Me.tableLayout.TabIndex = 0
        '
        'dgvContent
        '
        Me.dgvContent.AllowUserToAddRows = False
        Me.dgvContent.AllowUserToDeleteRows = False
        Me.dgvContent.AllowUserToResizeRows = False
        Me.dgvContent.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvContent.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvContent.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnId, Me.ColumnComponenet, Me.ColumnSymbol, Me.ColumnMol})
        Me.dgvContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvContent.Location = New System.Drawing.Point(0, 0)
        Me.dgvContent.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvContent.Name = "dgvContent"
        Me.dgvContent.ReadOnly = True
        Me.dgvContent.RowHeadersVisible = False
        Me.dgvContent.RowTemplate.Height = 20
        Me.dgvContent.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvContent.Size = New System.Drawing.Size(256, 438)
        Me.dgvContent.TabIndex = 0
        '
        'ColumnId
        '
        Me.ColumnId.DataPropertyName = "Id"
        Me.ColumnId.HeaderText = "[ID]"
        Me.ColumnId.Name = "ColumnId"
        Me.ColumnId.ReadOnly = True
        Me.ColumnId.Width = 23
        '
        'ColumnComponenet
        '
        Me.ColumnComponenet.DataPropertyName = "Component"
        Me.ColumnComponenet.HeaderText = "[Component]"
        Me.ColumnComponenet.Name = "ColumnComponenet"
        Me.ColumnComponenet.ReadOnly = True
        '
        'ColumnSymbol
        '
        Me.ColumnSymbol.DataPropertyName = "Symbol"
        Me.ColumnSymbol.HeaderText = "[Symbol]"
        Me.ColumnSymbol.Name = "ColumnSymbol"
        Me.ColumnSymbol.ReadOnly = True
        Me.ColumnSymbol.Width = 64
        '
        'ColumnMol
        '
        Me.ColumnMol.DataPropertyName = "Mol"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Blue
        Me.ColumnMol.DefaultCellStyle = DataGridViewCellStyle1
        Me.ColumnMol.HeaderText = "[Mol %]"
        Me.ColumnMol.Name = "ColumnMol"
        Me.ColumnMol.ReadOnly = True
        Me.ColumnMol.Width = 64
        '
        'dgvFooter
        '
        Me.dgvFooter.AllowUserToAddRows = False
        Me.dgvFooter.AllowUserToDeleteRows = False
        Me.dgvFooter.AllowUserToResizeColumns = False
        Me.dgvFooter.AllowUserToResizeRows = False
        Me.dgvFooter.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvFooter.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFooter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvFooter.Location = New System.Drawing.Point(0, 438)
        Me.dgvFooter.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvFooter.Name = "dgvFooter"
        Me.dgvFooter.RowHeadersVisible = False
        Me.dgvFooter.Size = New System.Drawing.Size(256, 20)
        Me.dgvFooter.TabIndex = 1
        '
        'GanControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tableLayout)
        Me.Name = "GanControl"
        Me.Size = New System.Drawing.Size(256, 458)
        Me.tableLayout.ResumeLayout(False)
        CType(Me.dgvContent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFooter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents tableLayout As System.Windows.Forms.TableLayoutPanel
    Private WithEvents dgvContent As System.Windows.Forms.DataGridView
    Private WithEvents dgvFooter As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnComponenet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnSymbol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnMol As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
