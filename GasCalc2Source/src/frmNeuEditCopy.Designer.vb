<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNeuEditCopy
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmNeuEditCopy))
        Me.PnlHaupt = New System.Windows.Forms.Panel()
        Me.DataGridView2Footer = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView1New = New System.Windows.Forms.DataGridView()
        Me.Col1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PnlDeteils = New System.Windows.Forms.Panel()
        Me.TxtTimeSampling = New System.Windows.Forms.DateTimePicker()
        Me.TxtBAnalysedBy = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtBAnalsisID = New System.Windows.Forms.TextBox()
        Me.TxtBSamplingPoint = New System.Windows.Forms.TextBox()
        Me.TxtBGasName = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LblDeteils = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PnlUnten = New System.Windows.Forms.Panel()
        Me.CmdBack = New System.Windows.Forms.Button()
        Me.CmdCancel = New System.Windows.Forms.Button()
        Me.CmdNext = New System.Windows.Forms.Button()
        Me.PnlHaupt.SuspendLayout()
        CType(Me.DataGridView2Footer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1New, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlDeteils.SuspendLayout()
        Me.PnlUnten.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlHaupt
        '
        Me.PnlHaupt.BackColor = System.Drawing.SystemColors.Window
        Me.PnlHaupt.Controls.Add(Me.DataGridView2Footer)
        Me.PnlHaupt.Controls.Add(Me.DataGridView1New)
        Me.PnlHaupt.Controls.Add(Me.Label8)
        Me.PnlHaupt.Controls.Add(Me.PnlDeteils)
        Me.PnlHaupt.Controls.Add(Me.PnlUnten)
        Me.PnlHaupt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlHaupt.Location = New System.Drawing.Point(0, 0)
        Me.PnlHaupt.Name = "PnlHaupt"
        Me.PnlHaupt.Size = New System.Drawing.Size(720, 558)
        Me.PnlHaupt.TabIndex = 40
        '
        'DataGridView2Footer
        '
        Me.DataGridView2Footer.AllowUserToAddRows = False
        Me.DataGridView2Footer.AllowUserToDeleteRows = False
        Me.DataGridView2Footer.AllowUserToResizeColumns = False
        Me.DataGridView2Footer.AllowUserToResizeRows = False
        Me.DataGridView2Footer.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.DataGridView2Footer.ColumnHeadersHeight = 20
        Me.DataGridView2Footer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView2Footer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.DataGridView2Footer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DataGridView2Footer.Location = New System.Drawing.Point(233, 483)
        Me.DataGridView2Footer.Name = "DataGridView2Footer"
        Me.DataGridView2Footer.ReadOnly = True
        Me.DataGridView2Footer.RowHeadersVisible = False
        Me.DataGridView2Footer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2Footer.Size = New System.Drawing.Size(487, 23)
        Me.DataGridView2Footer.TabIndex = 39
        '
        'Column1
        '
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 40
        '
        'Column2
        '
        Me.Column2.HeaderText = ""
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 120
        '
        'Column3
        '
        Me.Column3.HeaderText = ""
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column4.HeaderText = ""
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'DataGridView1New
        '
        Me.DataGridView1New.AllowUserToAddRows = False
        Me.DataGridView1New.AllowUserToDeleteRows = False
        Me.DataGridView1New.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1New.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DataGridView1New.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1New.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col1, Me.Col2, Me.Col3, Me.Col4})
        Me.DataGridView1New.Location = New System.Drawing.Point(233, 18)
        Me.DataGridView1New.Name = "DataGridView1New"
        Me.DataGridView1New.RowHeadersVisible = False
        Me.DataGridView1New.RowTemplate.Height = 20
        Me.DataGridView1New.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1New.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView1New.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1New.Size = New System.Drawing.Size(487, 467)
        Me.DataGridView1New.TabIndex = 38
        '
        'Col1
        '
        Me.Col1.HeaderText = "Col1"
        Me.Col1.Name = "Col1"
        Me.Col1.ReadOnly = True
        Me.Col1.Width = 40
        '
        'Col2
        '
        Me.Col2.HeaderText = "Col2"
        Me.Col2.Name = "Col2"
        Me.Col2.ReadOnly = True
        Me.Col2.Width = 220
        '
        'Col3
        '
        Me.Col3.HeaderText = "Col3"
        Me.Col3.Name = "Col3"
        Me.Col3.ReadOnly = True
        Me.Col3.Width = 80
        '
        'Col4
        '
        Me.Col4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle1.Format = "0.####"
        DataGridViewCellStyle1.NullValue = "0"
        Me.Col4.DefaultCellStyle = DataGridViewCellStyle1
        Me.Col4.HeaderText = "Col4"
        Me.Col4.Name = "Col4"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Location = New System.Drawing.Point(233, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(487, 16)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "Gas input"
        '
        'PnlDeteils
        '
        Me.PnlDeteils.AutoScroll = True
        Me.PnlDeteils.AutoScrollMinSize = New System.Drawing.Size(200, 500)
        Me.PnlDeteils.BackColor = System.Drawing.Color.White
        Me.PnlDeteils.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlDeteils.Controls.Add(Me.TxtTimeSampling)
        Me.PnlDeteils.Controls.Add(Me.TxtBAnalysedBy)
        Me.PnlDeteils.Controls.Add(Me.Label7)
        Me.PnlDeteils.Controls.Add(Me.TxtBAnalsisID)
        Me.PnlDeteils.Controls.Add(Me.TxtBSamplingPoint)
        Me.PnlDeteils.Controls.Add(Me.TxtBGasName)
        Me.PnlDeteils.Controls.Add(Me.Label6)
        Me.PnlDeteils.Controls.Add(Me.LblDeteils)
        Me.PnlDeteils.Controls.Add(Me.Label3)
        Me.PnlDeteils.Controls.Add(Me.Label4)
        Me.PnlDeteils.Controls.Add(Me.Label2)
        Me.PnlDeteils.Dock = System.Windows.Forms.DockStyle.Left
        Me.PnlDeteils.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PnlDeteils.Location = New System.Drawing.Point(0, 0)
        Me.PnlDeteils.Name = "PnlDeteils"
        Me.PnlDeteils.Size = New System.Drawing.Size(233, 506)
        Me.PnlDeteils.TabIndex = 17
        '
        'TxtTimeSampling
        '
        Me.TxtTimeSampling.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TxtTimeSampling.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.TxtTimeSampling.Location = New System.Drawing.Point(104, 208)
        Me.TxtTimeSampling.Name = "TxtTimeSampling"
        Me.TxtTimeSampling.Size = New System.Drawing.Size(93, 20)
        Me.TxtTimeSampling.TabIndex = 16
        Me.TxtTimeSampling.Value = New Date(2009, 3, 30, 10, 28, 39, 550)
        '
        'TxtBAnalysedBy
        '
        Me.TxtBAnalysedBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TxtBAnalysedBy.Location = New System.Drawing.Point(0, 255)
        Me.TxtBAnalysedBy.Multiline = True
        Me.TxtBAnalysedBy.Name = "TxtBAnalysedBy"
        Me.TxtBAnalysedBy.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtBAnalysedBy.Size = New System.Drawing.Size(197, 80)
        Me.TxtBAnalysedBy.TabIndex = 18
        Me.TxtBAnalysedBy.Text = "------"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Label7.Location = New System.Drawing.Point(0, 239)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(184, 16)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Analysed by:"
        '
        'TxtBAnalsisID
        '
        Me.TxtBAnalsisID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtBAnalsisID.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TxtBAnalsisID.Location = New System.Drawing.Point(103, 24)
        Me.TxtBAnalsisID.Name = "TxtBAnalsisID"
        Me.TxtBAnalsisID.Size = New System.Drawing.Size(94, 20)
        Me.TxtBAnalsisID.TabIndex = 17
        Me.TxtBAnalsisID.Text = "00-000"
        '
        'TxtBSamplingPoint
        '
        Me.TxtBSamplingPoint.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtBSamplingPoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TxtBSamplingPoint.HideSelection = False
        Me.TxtBSamplingPoint.Location = New System.Drawing.Point(0, 144)
        Me.TxtBSamplingPoint.Multiline = True
        Me.TxtBSamplingPoint.Name = "TxtBSamplingPoint"
        Me.TxtBSamplingPoint.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtBSamplingPoint.Size = New System.Drawing.Size(197, 48)
        Me.TxtBSamplingPoint.TabIndex = 15
        Me.TxtBSamplingPoint.Text = "-----"
        '
        'TxtBGasName
        '
        Me.TxtBGasName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtBGasName.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.TxtBGasName.ForeColor = System.Drawing.Color.Black
        Me.TxtBGasName.HideSelection = False
        Me.TxtBGasName.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBGasName.Location = New System.Drawing.Point(0, 64)
        Me.TxtBGasName.Multiline = True
        Me.TxtBGasName.Name = "TxtBGasName"
        Me.TxtBGasName.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtBGasName.Size = New System.Drawing.Size(197, 48)
        Me.TxtBGasName.TabIndex = 14
        Me.TxtBGasName.Text = "-----"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Label6.Location = New System.Drawing.Point(1, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 16)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Analysis ID :"
        '
        'LblDeteils
        '
        Me.LblDeteils.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblDeteils.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblDeteils.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.LblDeteils.Location = New System.Drawing.Point(0, 0)
        Me.LblDeteils.Name = "LblDeteils"
        Me.LblDeteils.Size = New System.Drawing.Size(229, 16)
        Me.LblDeteils.TabIndex = 5
        Me.LblDeteils.Text = "Details"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Label3.Location = New System.Drawing.Point(0, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(184, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Sampling point:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Label4.Location = New System.Drawing.Point(2, 208)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Sampling date:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.Label2.Location = New System.Drawing.Point(0, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(182, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Gas name:"
        '
        'PnlUnten
        '
        Me.PnlUnten.BackColor = System.Drawing.SystemColors.Window
        Me.PnlUnten.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlUnten.Controls.Add(Me.CmdBack)
        Me.PnlUnten.Controls.Add(Me.CmdCancel)
        Me.PnlUnten.Controls.Add(Me.CmdNext)
        Me.PnlUnten.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlUnten.Location = New System.Drawing.Point(0, 506)
        Me.PnlUnten.Name = "PnlUnten"
        Me.PnlUnten.Size = New System.Drawing.Size(720, 52)
        Me.PnlUnten.TabIndex = 14
        '
        'CmdBack
        '
        Me.CmdBack.BackColor = System.Drawing.SystemColors.Control
        Me.CmdBack.Location = New System.Drawing.Point(383, 10)
        Me.CmdBack.Name = "CmdBack"
        Me.CmdBack.Size = New System.Drawing.Size(92, 29)
        Me.CmdBack.TabIndex = 3
        Me.CmdBack.Text = "< &back"
        Me.CmdBack.UseVisualStyleBackColor = False
        Me.CmdBack.Visible = False
        '
        'CmdCancel
        '
        Me.CmdCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CmdCancel.Location = New System.Drawing.Point(620, 10)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Size = New System.Drawing.Size(92, 29)
        Me.CmdCancel.TabIndex = 1
        Me.CmdCancel.Text = "&cancel"
        Me.CmdCancel.UseVisualStyleBackColor = False
        '
        'CmdNext
        '
        Me.CmdNext.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CmdNext.BackColor = System.Drawing.SystemColors.Control
        Me.CmdNext.Enabled = False
        Me.CmdNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.CmdNext.Location = New System.Drawing.Point(502, 10)
        Me.CmdNext.Name = "CmdNext"
        Me.CmdNext.Size = New System.Drawing.Size(92, 29)
        Me.CmdNext.TabIndex = 2
        Me.CmdNext.Text = "&next >"
        Me.CmdNext.UseVisualStyleBackColor = False
        '
        'FrmNeuEditCopy
        '
        Me.AcceptButton = Me.CmdNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.CmdCancel
        Me.ClientSize = New System.Drawing.Size(720, 558)
        Me.Controls.Add(Me.PnlHaupt)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(740, 600)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(740, 600)
        Me.Name = "FrmNeuEditCopy"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FrmNeuEditCopy"
        Me.PnlHaupt.ResumeLayout(False)
        CType(Me.DataGridView2Footer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1New, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlDeteils.ResumeLayout(False)
        Me.PnlDeteils.PerformLayout()
        Me.PnlUnten.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Col1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridView2Footer As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView1New As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PnlHaupt As System.Windows.Forms.Panel
    Friend WithEvents PnlDeteils As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LblDeteils As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PnlUnten As System.Windows.Forms.Panel
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
    Friend WithEvents CmdNext As System.Windows.Forms.Button
    Friend WithEvents CmdBack As System.Windows.Forms.Button
    Friend WithEvents TxtBSamplingPoint As System.Windows.Forms.TextBox
    Friend WithEvents TxtBGasName As System.Windows.Forms.TextBox
    Friend WithEvents TxtBAnalsisID As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtBAnalysedBy As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtTimeSampling As System.Windows.Forms.DateTimePicker
End Class
