Partial Class FrmLicenseInfo
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblVersion As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents btnGenerateRequest As Button
    Friend WithEvents gbLicenseState As GroupBox
    Friend WithEvents gbModules As GroupBox
    Friend WithEvents labLicenseState As Label
    Friend WithEvents dgvModules As DataGridView
    Friend WithEvents colName As DataGridViewTextBoxColumn
    Friend WithEvents colStatus As DataGridViewTextBoxColumn
    Friend WithEvents colExpireDate As DataGridViewTextBoxColumn
    Friend WithEvents btnSetKey As Button
    Private components As System.ComponentModel.IContainer
    Friend WithEvents btnClose As Button
    Friend WithEvents labInfo As LinkLabel

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form Designer benötigt.
    'Kann mit dem Windows Form Designer geändert werden.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(FrmLicenseInfo))
        Me.labInfo = New System.Windows.Forms.LinkLabel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.gbLicenseState = New System.Windows.Forms.GroupBox()
        Me.labLicenseState = New System.Windows.Forms.Label()
        Me.gbModules = New System.Windows.Forms.GroupBox()
        Me.dgvModules = New System.Windows.Forms.DataGridView()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colExpireDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnGenerateRequest = New System.Windows.Forms.Button()
        Me.btnSetKey = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbLicenseState.SuspendLayout()
        Me.gbModules.SuspendLayout()
        CType(Me.dgvModules, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labInfo
        '
        Me.labInfo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.labInfo.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.labInfo, 4)
        Me.labInfo.Location = New System.Drawing.Point(3, 466)
        Me.labInfo.Margin = New System.Windows.Forms.Padding(3)
        Me.labInfo.Name = "labInfo"
        Me.labInfo.Size = New System.Drawing.Size(25, 13)
        Me.labInfo.TabIndex = 12
        Me.labInfo.TabStop = True
        Me.labInfo.Text = "Info"
        '
        'btnClose
        '
        Me.btnClose.AutoSize = True
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.Location = New System.Drawing.Point(529, 485)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(77, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close"
        '
        'lblVersion
        '
        Me.lblVersion.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(3, 490)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(130, 13)
        Me.lblVersion.TabIndex = 17
        Me.lblVersion.Text = "Version {0}.{1}.{2} ({4} bit)"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.lblVersion, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.labInfo, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.gbLicenseState, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gbModules, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnClose, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btnGenerateRequest, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSetKey, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(609, 511)
        Me.TableLayoutPanel1.TabIndex = 18
        '
        'gbLicenseState
        '
        Me.gbLicenseState.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.gbLicenseState, 4)
        Me.gbLicenseState.Controls.Add(Me.labLicenseState)
        Me.gbLicenseState.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbLicenseState.Location = New System.Drawing.Point(3, 3)
        Me.gbLicenseState.Name = "gbLicenseState"
        Me.gbLicenseState.Size = New System.Drawing.Size(603, 54)
        Me.gbLicenseState.TabIndex = 19
        Me.gbLicenseState.TabStop = False
        Me.gbLicenseState.Text = "License state"
        '
        'labLicenseState
        '
        Me.labLicenseState.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.labLicenseState.AutoSize = True
        Me.labLicenseState.Location = New System.Drawing.Point(6, 26)
        Me.labLicenseState.Name = "labLicenseState"
        Me.labLicenseState.Size = New System.Drawing.Size(83, 13)
        Me.labLicenseState.TabIndex = 0
        Me.labLicenseState.Text = "labLicenseState"
        '
        'gbModules
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.gbModules, 4)
        Me.gbModules.Controls.Add(Me.dgvModules)
        Me.gbModules.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbModules.Location = New System.Drawing.Point(3, 63)
        Me.gbModules.Name = "gbModules"
        Me.gbModules.Size = New System.Drawing.Size(603, 397)
        Me.gbModules.TabIndex = 20
        Me.gbModules.TabStop = False
        Me.gbModules.Text = "Modules"
        '
        'dgvModules
        '
        Me.dgvModules.AllowUserToAddRows = False
        Me.dgvModules.AllowUserToDeleteRows = False
        Me.dgvModules.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvModules.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName, Me.colStatus, Me.colExpireDate})
        Me.dgvModules.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvModules.Location = New System.Drawing.Point(3, 16)
        Me.dgvModules.MultiSelect = False
        Me.dgvModules.Name = "dgvModules"
        Me.dgvModules.ReadOnly = True
        Me.dgvModules.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvModules.Size = New System.Drawing.Size(597, 378)
        Me.dgvModules.TabIndex = 0
        '
        'colName
        '
        Me.colName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colName.HeaderText = "Name"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        '
        'colStatus
        '
        Me.colStatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colStatus.HeaderText = "Status"
        Me.colStatus.Name = "colStatus"
        Me.colStatus.ReadOnly = True
        Me.colStatus.Width = 62
        '
        'colExpireDate
        '
        Me.colExpireDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colExpireDate.HeaderText = "Expire date"
        Me.colExpireDate.Name = "colExpireDate"
        Me.colExpireDate.ReadOnly = True
        Me.colExpireDate.Width = 85
        '
        'btnGenerateRequest
        '
        Me.btnGenerateRequest.AutoSize = True
        Me.btnGenerateRequest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnGenerateRequest.Location = New System.Drawing.Point(424, 485)
        Me.btnGenerateRequest.Name = "btnGenerateRequest"
        Me.btnGenerateRequest.Size = New System.Drawing.Size(99, 23)
        Me.btnGenerateRequest.TabIndex = 18
        Me.btnGenerateRequest.Text = "Generate request"
        Me.btnGenerateRequest.UseVisualStyleBackColor = True
        '
        'btnSetKey
        '
        Me.btnSetKey.AutoSize = True
        Me.btnSetKey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSetKey.Location = New System.Drawing.Point(343, 485)
        Me.btnSetKey.Name = "btnSetKey"
        Me.btnSetKey.Size = New System.Drawing.Size(75, 23)
        Me.btnSetKey.TabIndex = 21
        Me.btnSetKey.Text = "Set Key"
        Me.btnSetKey.UseVisualStyleBackColor = True
        '
        'FrmLicenseInfo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(609, 511)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(0, 436)
        Me.Name = "FrmLicenseInfo"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "License ©"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.gbLicenseState.ResumeLayout(False)
        Me.gbLicenseState.PerformLayout()
        Me.gbModules.ResumeLayout(False)
        CType(Me.dgvModules, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
