<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrintExtended
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DataGridView1ExtPrint As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
    Friend WithEvents ColumnModule As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnArgument As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnSymbol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CmdNext As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPrintExtended))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.CmdCancel = New System.Windows.Forms.Button
        Me.CmdNext = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.DataGridView1ExtPrint = New System.Windows.Forms.DataGridView
        Me.ColumnModule = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnArgument = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnSymbol = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnUnit = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnValue = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DataGridView1ExtPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Window
        Me.Panel2.Controls.Add(Me.CmdCancel)
        Me.Panel2.Controls.Add(Me.CmdNext)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 565)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(680, 40)
        Me.Panel2.TabIndex = 2
        '
        'CmdCancel
        '
        Me.CmdCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.CmdCancel.Location = New System.Drawing.Point(576, 6)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Size = New System.Drawing.Size(92, 29)
        Me.CmdCancel.TabIndex = 5
        Me.CmdCancel.Text = "&cancel"
        Me.CmdCancel.UseVisualStyleBackColor = False
        '
        'CmdNext
        '
        Me.CmdNext.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdNext.BackColor = System.Drawing.SystemColors.Control
        Me.CmdNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.CmdNext.Location = New System.Drawing.Point(480, 6)
        Me.CmdNext.Name = "CmdNext"
        Me.CmdNext.Size = New System.Drawing.Size(92, 29)
        Me.CmdNext.TabIndex = 4
        Me.CmdNext.Text = "&step1>"
        Me.CmdNext.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.DataGridView1ExtPrint)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(680, 565)
        Me.Panel3.TabIndex = 3
        '
        'DataGridView1ExtPrint
        '
        Me.DataGridView1ExtPrint.AllowUserToAddRows = False
        Me.DataGridView1ExtPrint.AllowUserToDeleteRows = False
        Me.DataGridView1ExtPrint.AllowUserToResizeRows = False
        Me.DataGridView1ExtPrint.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DataGridView1ExtPrint.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1ExtPrint.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnModule, Me.ColumnArgument, Me.ColumnSymbol, Me.ColumnUnit, Me.ColumnValue, Me.ColumnCheck})
        Me.DataGridView1ExtPrint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1ExtPrint.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1ExtPrint.Name = "DataGridView1ExtPrint"
        Me.DataGridView1ExtPrint.RowHeadersVisible = False
        Me.DataGridView1ExtPrint.RowTemplate.Height = 18
        Me.DataGridView1ExtPrint.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1ExtPrint.Size = New System.Drawing.Size(680, 565)
        Me.DataGridView1ExtPrint.TabIndex = 0
        '
        'ColumnModule
        '
        Me.ColumnModule.DataPropertyName = "Module"
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Silver
        Me.ColumnModule.DefaultCellStyle = DataGridViewCellStyle1
        Me.ColumnModule.HeaderText = "[Module]"
        Me.ColumnModule.Name = "ColumnModule"
        Me.ColumnModule.Width = 140
        '
        'ColumnArgument
        '
        Me.ColumnArgument.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColumnArgument.DataPropertyName = "Name"
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Silver
        Me.ColumnArgument.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColumnArgument.HeaderText = "[Argument]"
        Me.ColumnArgument.Name = "ColumnArgument"
        '
        'ColumnSymbol
        '
        Me.ColumnSymbol.DataPropertyName = "Symbol"
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Silver
        Me.ColumnSymbol.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColumnSymbol.HeaderText = "[Symbol]"
        Me.ColumnSymbol.Name = "ColumnSymbol"
        Me.ColumnSymbol.Width = 64
        '
        'ColumnUnit
        '
        Me.ColumnUnit.DataPropertyName = "DisplayUnit"
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Silver
        Me.ColumnUnit.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColumnUnit.HeaderText = "[Unit]"
        Me.ColumnUnit.Name = "ColumnUnit"
        Me.ColumnUnit.Width = 64
        '
        'ColumnValue
        '
        Me.ColumnValue.DataPropertyName = "FormatedValue"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Silver
        Me.ColumnValue.DefaultCellStyle = DataGridViewCellStyle7
        Me.ColumnValue.HeaderText = "[Value]"
        Me.ColumnValue.Name = "ColumnValue"
        Me.ColumnValue.Width = 64
        '
        'ColumnCheck
        '
        Me.ColumnCheck.HeaderText = "[Check]"
        Me.ColumnCheck.Name = "ColumnCheck"
        Me.ColumnCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColumnCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColumnCheck.Width = 64
        '
        'FrmPrintExtended
        '
        Me.AcceptButton = Me.CmdNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.CmdCancel
        Me.ClientSize = New System.Drawing.Size(680, 605)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(640, 480)
        Me.Name = "FrmPrintExtended"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Extended"
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.DataGridView1ExtPrint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
