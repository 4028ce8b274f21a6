Partial Class FrmGasCalc
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Private WithEvents MISaveAs As System.Windows.Forms.MenuItem
    Private WithEvents MINewDatabase As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem_Excel As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem_Excel_EnableAddIn As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem_Excel_DisableAddIn As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem_Excel_Example01 As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem_Excel_Example02 As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem_Excel_Example03 As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem_Excel_Example04 As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem_Excel_Example05 As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem_Excel_Example06 As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem_Excel_Example07 As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem_Excel_Example08 As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem_Excel_Example09 As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem_Excel_Example10 As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem_Excel_Example11 As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem_Excel_Example12 As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem_Excel_Example13 As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem_Excel_Example14 As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem_Excel_Example15 As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem_Excel_Example16 As System.Windows.Forms.MenuItem
    Private WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Private WithEvents LblGanNum As System.Windows.Forms.Label
    Private WithEvents SplitterPnlDetailsMitte As System.Windows.Forms.Splitter
    Private WithEvents PanelDetails As System.Windows.Forms.Panel
    Private WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Private WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Private WithEvents Status1 As System.Windows.Forms.StatusBarPanel
    Private WithEvents Status2 As System.Windows.Forms.StatusBarPanel
    Private WithEvents PnlMenuLinks As System.Windows.Forms.Panel
    Private WithEvents LblInfoMenuLinks As System.Windows.Forms.Label
    Private WithEvents SplittLinks As System.Windows.Forms.Splitter
    Private WithEvents PnlGasIndex As System.Windows.Forms.Panel
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents SplitterMitte As System.Windows.Forms.Splitter
    Private WithEvents TreeView1 As System.Windows.Forms.TreeView
    Private WithEvents ImageList1 As System.Windows.Forms.ImageList
    Private WithEvents MIGasanalusisOben1 As System.Windows.Forms.MenuItem
    Private WithEvents MINewAnalysis As System.Windows.Forms.MenuItem
    Private WithEvents MIEdit As System.Windows.Forms.MenuItem
    Private WithEvents MIUnits_MPa_K As System.Windows.Forms.MenuItem
    Private WithEvents MIUnits_bar_C As System.Windows.Forms.MenuItem
    Private WithEvents MICopy As System.Windows.Forms.MenuItem
    Private WithEvents MIDelete As System.Windows.Forms.MenuItem
    Private WithEvents MITrennen1 As System.Windows.Forms.MenuItem
    Private WithEvents MIOpen As System.Windows.Forms.MenuItem
    Private WithEvents MIReportOben3 As System.Windows.Forms.MenuItem
    Private WithEvents MIPrint As System.Windows.Forms.MenuItem
    Private WithEvents MIHelpOben6 As System.Windows.Forms.MenuItem
    Private WithEvents MIHelpF1 As System.Windows.Forms.MenuItem
    Private WithEvents MIInfo As System.Windows.Forms.MenuItem
    Private WithEvents MILicense As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Private WithEvents MISave As System.Windows.Forms.MenuItem
    Private WithEvents MILanguage As System.Windows.Forms.MenuItem
    Private WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Private WithEvents MenuItemLiterature As System.Windows.Forms.MenuItem
    Private WithEvents MenuItemFunc As System.Windows.Forms.MenuItem
    Private WithEvents MenuItemAppArea As System.Windows.Forms.MenuItem
    Private WithEvents MenuItemAllocation As System.Windows.Forms.MenuItem
    Private WithEvents MenuItemUserManual As System.Windows.Forms.MenuItem
    Private WithEvents MIUnits As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim MenuItemExcelSeparator As System.Windows.Forms.MenuItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGasCalc))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MIGasanalusisOben1 = New System.Windows.Forms.MenuItem()
        Me.MINewAnalysis = New System.Windows.Forms.MenuItem()
        Me.MIEdit = New System.Windows.Forms.MenuItem()
        Me.MICopy = New System.Windows.Forms.MenuItem()
        Me.MIDelete = New System.Windows.Forms.MenuItem()
        Me.MITrennen1 = New System.Windows.Forms.MenuItem()
        Me.MINewDatabase = New System.Windows.Forms.MenuItem()
        Me.MIOpen = New System.Windows.Forms.MenuItem()
        Me.MISave = New System.Windows.Forms.MenuItem()
        Me.MISaveAs = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MIReportOben3 = New System.Windows.Forms.MenuItem()
        Me.MIPrint = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Excel = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Excel_EnableAddIn = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Excel_DisableAddIn = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Excel_Example01 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Excel_Example02 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Excel_Example03 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Excel_Example04 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Excel_Example05 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Excel_Example06 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Excel_Example07 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Excel_Example08 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Excel_Example09 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Excel_Example10 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Excel_Example11 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Excel_Example12 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Excel_Example13 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Excel_Example14 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Excel_Example15 = New System.Windows.Forms.MenuItem()
        Me.MenuItem_Excel_Example16 = New System.Windows.Forms.MenuItem()
        Me.MIHelpOben6 = New System.Windows.Forms.MenuItem()
        Me.MIHelpF1 = New System.Windows.Forms.MenuItem()
        Me.MenuItemUserManual = New System.Windows.Forms.MenuItem()
        Me.MenuItemFunc = New System.Windows.Forms.MenuItem()
        Me.MenuItemAppArea = New System.Windows.Forms.MenuItem()
        Me.MenuItemAllocation = New System.Windows.Forms.MenuItem()
        Me.MenuItemLiterature = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MIInfo = New System.Windows.Forms.MenuItem()
        Me.MILicense = New System.Windows.Forms.MenuItem()
        Me.MILanguage = New System.Windows.Forms.MenuItem()
        Me.MIUnits = New System.Windows.Forms.MenuItem()
        Me.MIUnits_MPa_K = New System.Windows.Forms.MenuItem()
        Me.MIUnits_bar_C = New System.Windows.Forms.MenuItem()
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.Status1 = New System.Windows.Forms.StatusBarPanel()
        Me.Status2 = New System.Windows.Forms.StatusBarPanel()
        Me.PnlMenuLinks = New System.Windows.Forms.Panel()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.LblInfoMenuLinks = New System.Windows.Forms.Label()
        Me.SplittLinks = New System.Windows.Forms.Splitter()
        Me.PnlGasIndex = New System.Windows.Forms.Panel()
        Me.LblGanNum = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SplitterMitte = New System.Windows.Forms.Splitter()
        Me.SplitterPnlDetailsMitte = New System.Windows.Forms.Splitter()
        Me.PanelDetails = New System.Windows.Forms.Panel()
        MenuItemExcelSeparator = New System.Windows.Forms.MenuItem()
        CType(Me.Status1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Status2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlMenuLinks.SuspendLayout()
        Me.PnlGasIndex.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuItemExcelSeparator
        '
        MenuItemExcelSeparator.Index = 2
        MenuItemExcelSeparator.Text = "-"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MIGasanalusisOben1, Me.MIReportOben3, Me.MenuItem_Excel, Me.MIHelpOben6, Me.MILanguage, Me.MIUnits})
        '
        'MIGasanalusisOben1
        '
        Me.MIGasanalusisOben1.Index = 0
        Me.MIGasanalusisOben1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MINewAnalysis, Me.MIEdit, Me.MICopy, Me.MIDelete, Me.MITrennen1, Me.MINewDatabase, Me.MIOpen, Me.MISave, Me.MISaveAs, Me.MenuItem1, Me.MenuItem2})
        Me.MIGasanalusisOben1.Text = "&Gasanalysis"
        '
        'MINewAnalysis
        '
        Me.MINewAnalysis.Index = 0
        Me.MINewAnalysis.Text = "New analysis..."
        '
        'MIEdit
        '
        Me.MIEdit.Index = 1
        Me.MIEdit.Text = "Edit"
        '
        'MICopy
        '
        Me.MICopy.Index = 2
        Me.MICopy.Text = "Copy"
        '
        'MIDelete
        '
        Me.MIDelete.Index = 3
        Me.MIDelete.Text = "Delete"
        '
        'MITrennen1
        '
        Me.MITrennen1.Index = 4
        Me.MITrennen1.Text = "-"
        '
        'MINewDatabase
        '
        Me.MINewDatabase.Index = 5
        Me.MINewDatabase.Text = "New Database"
        '
        'MIOpen
        '
        Me.MIOpen.Index = 6
        Me.MIOpen.Text = "Open..."
        '
        'MISave
        '
        Me.MISave.Index = 7
        Me.MISave.Text = "Save..."
        '
        'MISaveAs
        '
        Me.MISaveAs.Index = 8
        Me.MISaveAs.Text = "Save as ..."
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 9
        Me.MenuItem1.Text = "-"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 10
        Me.MenuItem2.Text = "Exit"
        '
        'MIReportOben3
        '
        Me.MIReportOben3.Index = 1
        Me.MIReportOben3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MIPrint})
        Me.MIReportOben3.Text = "&Report"
        '
        'MIPrint
        '
        Me.MIPrint.Index = 0
        Me.MIPrint.Text = "Print..."
        '
        'MenuItem_Excel
        '
        Me.MenuItem_Excel.Index = 2
        Me.MenuItem_Excel.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_Excel_EnableAddIn, Me.MenuItem_Excel_DisableAddIn, MenuItemExcelSeparator, Me.MenuItem_Excel_Example01, Me.MenuItem_Excel_Example02, Me.MenuItem_Excel_Example03, Me.MenuItem_Excel_Example04, Me.MenuItem_Excel_Example05, Me.MenuItem_Excel_Example06, Me.MenuItem_Excel_Example07, Me.MenuItem_Excel_Example08, Me.MenuItem_Excel_Example09, Me.MenuItem_Excel_Example10, Me.MenuItem_Excel_Example11, Me.MenuItem_Excel_Example12, Me.MenuItem_Excel_Example13, Me.MenuItem_Excel_Example14, Me.MenuItem_Excel_Example15, Me.MenuItem_Excel_Example16})
        Me.MenuItem_Excel.Text = "&Excel"
        '
        'MenuItem_Excel_EnableAddIn
        '
        Me.MenuItem_Excel_EnableAddIn.Index = 0
        Me.MenuItem_Excel_EnableAddIn.Text = "Enable Add In"
        '
        'MenuItem_Excel_DisableAddIn
        '
        Me.MenuItem_Excel_DisableAddIn.Index = 1
        Me.MenuItem_Excel_DisableAddIn.Text = "Disable Add In"
        '
        'MenuItem_Excel_Example01
        '
        Me.MenuItem_Excel_Example01.Index = 3
        Me.MenuItem_Excel_Example01.Text = "01 - Gas properties"
        '
        'MenuItem_Excel_Example02
        '
        Me.MenuItem_Excel_Example02.Index = 4
        Me.MenuItem_Excel_Example02.Text = "02 - Combustion"
        '
        'MenuItem_Excel_Example03
        '
        Me.MenuItem_Excel_Example03.Index = 5
        Me.MenuItem_Excel_Example03.Text = "03 - CO2 emission"
        '
        'MenuItem_Excel_Example04
        '
        Me.MenuItem_Excel_Example04.Index = 6
        Me.MenuItem_Excel_Example04.Text = "04 - Methane number"
        '
        'MenuItem_Excel_Example05
        '
        Me.MenuItem_Excel_Example05.Index = 7
        Me.MenuItem_Excel_Example05.Text = "05 - SGERG"
        '
        'MenuItem_Excel_Example06
        '
        Me.MenuItem_Excel_Example06.Index = 8
        Me.MenuItem_Excel_Example06.Text = "06 - AGA8"
        '
        'MenuItem_Excel_Example07
        '
        Me.MenuItem_Excel_Example07.Index = 9
        Me.MenuItem_Excel_Example07.Text = "07 - GERG2008"
        '
        'MenuItem_Excel_Example08
        '
        Me.MenuItem_Excel_Example08.Index = 10
        Me.MenuItem_Excel_Example08.Text = "08 - GWater"
        '
        'MenuItem_Excel_Example09
        '
        Me.MenuItem_Excel_Example09.Index = 11
        Me.MenuItem_Excel_Example09.Text = "09 - Transport"
        '
        'MenuItem_Excel_Example10
        '
        Me.MenuItem_Excel_Example10.Index = 12
        Me.MenuItem_Excel_Example10.Text = "10 - Compress"
        '
        'MenuItem_Excel_Example11
        '
        Me.MenuItem_Excel_Example11.Index = 13
        Me.MenuItem_Excel_Example11.Text = "11 - Orifice"
        '
        'MenuItem_Excel_Example12
        '
        Me.MenuItem_Excel_Example12.Index = 14
        Me.MenuItem_Excel_Example12.Text = "12 - Heater"
        '
        'MenuItem_Excel_Example13
        '
        Me.MenuItem_Excel_Example13.Index = 15
        Me.MenuItem_Excel_Example13.Text = "13 - Biogas spec."
        '
        'MenuItem_Excel_Example14
        '
        Me.MenuItem_Excel_Example14.Index = 16
        Me.MenuItem_Excel_Example14.Text = "14 - Mixing of 2 gases"
        '
        'MenuItem_Excel_Example15
        '
        Me.MenuItem_Excel_Example15.Index = 17
        Me.MenuItem_Excel_Example15.Text = "15 - LNG transportation"
        '
        'MenuItem_Excel_Example16
        '
        Me.MenuItem_Excel_Example16.Index = 18
        Me.MenuItem_Excel_Example16.Text = "16 - Pressure loss"
        '
        'MIHelpOben6
        '
        Me.MIHelpOben6.Index = 3
        Me.MIHelpOben6.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MIHelpF1, Me.MenuItemLiterature, Me.MenuItem7, Me.MIInfo, Me.MILicense})
        Me.MIHelpOben6.Text = "&Help"
        '
        'MIHelpF1
        '
        Me.MIHelpF1.Index = 0
        Me.MIHelpF1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemUserManual, Me.MenuItemFunc, Me.MenuItemAppArea, Me.MenuItemAllocation})
        Me.MIHelpF1.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.MIHelpF1.Text = "Help"
        '
        'MenuItemUserManual
        '
        Me.MenuItemUserManual.Index = 0
        Me.MenuItemUserManual.Text = "UserManual"
        '
        'MenuItemFunc
        '
        Me.MenuItemFunc.Index = 1
        Me.MenuItemFunc.Text = "Function"
        '
        'MenuItemAppArea
        '
        Me.MenuItemAppArea.Index = 2
        Me.MenuItemAppArea.Text = "AppArea"
        '
        'MenuItemAllocation
        '
        Me.MenuItemAllocation.Index = 3
        Me.MenuItemAllocation.Text = "Allocation"
        '
        'MenuItemLiterature
        '
        Me.MenuItemLiterature.Index = 1
        Me.MenuItemLiterature.Text = "Literature"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 2
        Me.MenuItem7.Text = "-"
        '
        'MIInfo
        '
        Me.MIInfo.Index = 3
        Me.MIInfo.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.MIInfo.Text = "Info"
        '
        'MILicense
        '
        Me.MILicense.Index = 4
        Me.MILicense.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.MILicense.Text = "License"
        '
        'MILanguage
        '
        Me.MILanguage.Index = 4
        Me.MILanguage.Text = "&Language"
        '
        'MIUnits
        '
        Me.MIUnits.Index = 5
        Me.MIUnits.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MIUnits_MPa_K, Me.MIUnits_bar_C})
        Me.MIUnits.Shortcut = System.Windows.Forms.Shortcut.CtrlU
        Me.MIUnits.Text = "&Units"
        '
        'MIUnits_MPa_K
        '
        Me.MIUnits_MPa_K.Checked = True
        Me.MIUnits_MPa_K.Index = 0
        Me.MIUnits_MPa_K.Text = "MPa / K"
        '
        'MIUnits_bar_C
        '
        Me.MIUnits_bar_C.Index = 1
        Me.MIUnits_bar_C.Text = "bar / °C"
        '
        'StatusBar1
        '
        Me.StatusBar1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.StatusBar1.Location = New System.Drawing.Point(0, 693)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.Status1, Me.Status2})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(1014, 16)
        Me.StatusBar1.TabIndex = 44
        Me.StatusBar1.Text = "StatusBar1"
        '
        'Status1
        '
        Me.Status1.Name = "Status1"
        Me.Status1.Text = "Status1"
        Me.Status1.ToolTipText = "Status1"
        Me.Status1.Width = 150
        '
        'Status2
        '
        Me.Status2.Name = "Status2"
        Me.Status2.ToolTipText = "Status2"
        Me.Status2.Width = 200
        '
        'PnlMenuLinks
        '
        Me.PnlMenuLinks.BackColor = System.Drawing.SystemColors.Window
        Me.PnlMenuLinks.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlMenuLinks.Controls.Add(Me.TreeView1)
        Me.PnlMenuLinks.Controls.Add(Me.LblInfoMenuLinks)
        Me.PnlMenuLinks.Dock = System.Windows.Forms.DockStyle.Left
        Me.PnlMenuLinks.Location = New System.Drawing.Point(0, 0)
        Me.PnlMenuLinks.Name = "PnlMenuLinks"
        Me.PnlMenuLinks.Size = New System.Drawing.Size(184, 693)
        Me.PnlMenuLinks.TabIndex = 45
        '
        'TreeView1
        '
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.HideSelection = False
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Indent = 19
        Me.TreeView1.ItemHeight = 16
        Me.TreeView1.Location = New System.Drawing.Point(0, 16)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(180, 673)
        Me.TreeView1.TabIndex = 1
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "")
        Me.ImageList1.Images.SetKeyName(10, "")
        Me.ImageList1.Images.SetKeyName(11, "")
        Me.ImageList1.Images.SetKeyName(12, "")
        Me.ImageList1.Images.SetKeyName(13, "")
        '
        'LblInfoMenuLinks
        '
        Me.LblInfoMenuLinks.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.LblInfoMenuLinks.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblInfoMenuLinks.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblInfoMenuLinks.Location = New System.Drawing.Point(0, 0)
        Me.LblInfoMenuLinks.Name = "LblInfoMenuLinks"
        Me.LblInfoMenuLinks.Size = New System.Drawing.Size(180, 16)
        Me.LblInfoMenuLinks.TabIndex = 0
        Me.LblInfoMenuLinks.Text = "Menu Explorer"
        '
        'SplittLinks
        '
        Me.SplittLinks.BackColor = System.Drawing.SystemColors.Desktop
        Me.SplittLinks.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SplittLinks.Location = New System.Drawing.Point(184, 0)
        Me.SplittLinks.MinExtra = 160
        Me.SplittLinks.Name = "SplittLinks"
        Me.SplittLinks.Size = New System.Drawing.Size(3, 693)
        Me.SplittLinks.TabIndex = 46
        Me.SplittLinks.TabStop = False
        '
        'PnlGasIndex
        '
        Me.PnlGasIndex.AutoScroll = True
        Me.PnlGasIndex.BackColor = System.Drawing.Color.White
        Me.PnlGasIndex.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlGasIndex.Controls.Add(Me.LblGanNum)
        Me.PnlGasIndex.Controls.Add(Me.DataGridView1)
        Me.PnlGasIndex.Controls.Add(Me.Label9)
        Me.PnlGasIndex.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlGasIndex.Location = New System.Drawing.Point(187, 0)
        Me.PnlGasIndex.Name = "PnlGasIndex"
        Me.PnlGasIndex.Size = New System.Drawing.Size(827, 208)
        Me.PnlGasIndex.TabIndex = 47
        '
        'LblGanNum
        '
        Me.LblGanNum.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblGanNum.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.LblGanNum.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblGanNum.Location = New System.Drawing.Point(177, 0)
        Me.LblGanNum.Name = "LblGanNum"
        Me.LblGanNum.Size = New System.Drawing.Size(648, 16)
        Me.LblGanNum.TabIndex = 2
        Me.LblGanNum.Text = "GanNummer"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(0, 16)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 20
        Me.DataGridView1.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(823, 188)
        Me.DataGridView1.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(179, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Gas composition Index"
        '
        'SplitterMitte
        '
        Me.SplitterMitte.BackColor = System.Drawing.SystemColors.Desktop
        Me.SplitterMitte.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitterMitte.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SplitterMitte.Location = New System.Drawing.Point(187, 208)
        Me.SplitterMitte.Name = "SplitterMitte"
        Me.SplitterMitte.Size = New System.Drawing.Size(827, 3)
        Me.SplitterMitte.TabIndex = 48
        Me.SplitterMitte.TabStop = False
        '
        'SplitterPnlDetailsMitte
        '
        Me.SplitterPnlDetailsMitte.BackColor = System.Drawing.SystemColors.Desktop
        Me.SplitterPnlDetailsMitte.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SplitterPnlDetailsMitte.Location = New System.Drawing.Point(0, 0)
        Me.SplitterPnlDetailsMitte.Name = "SplitterPnlDetailsMitte"
        Me.SplitterPnlDetailsMitte.Size = New System.Drawing.Size(3, 480)
        Me.SplitterPnlDetailsMitte.TabIndex = 18
        Me.SplitterPnlDetailsMitte.TabStop = False
        '
        'PanelDetails
        '
        Me.PanelDetails.AutoScroll = True
        Me.PanelDetails.BackColor = System.Drawing.SystemColors.Window
        Me.PanelDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelDetails.Controls.Add(Me.SplitterPnlDetailsMitte)
        Me.PanelDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDetails.Location = New System.Drawing.Point(187, 211)
        Me.PanelDetails.Name = "PanelDetails"
        Me.PanelDetails.Size = New System.Drawing.Size(827, 482)
        Me.PanelDetails.TabIndex = 49
        '
        'FrmGasCalc
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1014, 709)
        Me.Controls.Add(Me.PanelDetails)
        Me.Controls.Add(Me.SplitterMitte)
        Me.Controls.Add(Me.PnlGasIndex)
        Me.Controls.Add(Me.SplittLinks)
        Me.Controls.Add(Me.PnlMenuLinks)
        Me.Controls.Add(Me.StatusBar1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(1022, 736)
        Me.Name = "FrmGasCalc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.Status1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Status2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlMenuLinks.ResumeLayout(False)
        Me.PnlGasIndex.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDetails.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
