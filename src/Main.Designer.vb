<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.WindowsUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainDataGridView = New System.Windows.Forms.DataGridView()
        Me.ColChecked = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUpdateType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colKBArticle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSizeStr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSizeLng = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFilename = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUrl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUpdateID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSuperseded = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CheckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcludeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KBSupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripMenu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.AllUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CabinetFilescabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExecutableFilesexeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.DownloadedUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BrokenUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.SearchToolStripTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportUpdateListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportUpdateListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.DownloadLinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupersededToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemIntegration = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsCategorizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsCleanUpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsNVidiaDriverToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsMSUCABToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsEXECABToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsCABMSPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSearchUpdates = New System.Windows.Forms.ToolStripDropDownButton()
        Me.InstalledUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupersededUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MicrosoftUpdateCatalogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Windows81ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Windows81X86ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Windows81X64ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Superseded81ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Windows8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Windows8X86ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Windows8X64ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Win8SupersededToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Windows7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Windows7X86ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Windows7X64ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Win7SupersededToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsVistaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsVistaX86allToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsVistaX64allToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WinVistaSupersededToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsXPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.IEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IE32BitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IE64BitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDownload = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripBrowse = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLocation = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripProgressBar2 = New System.Windows.Forms.ToolStripProgressBar()
        CType(Me.MainDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'WindowsUpdateToolStripMenuItem
        '
        Me.WindowsUpdateToolStripMenuItem.Name = "WindowsUpdateToolStripMenuItem"
        Me.WindowsUpdateToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.WindowsUpdateToolStripMenuItem.Text = "Windows Update"
        '
        'MainDataGridView
        '
        Me.MainDataGridView.AllowUserToAddRows = False
        Me.MainDataGridView.AllowUserToDeleteRows = False
        Me.MainDataGridView.AllowUserToResizeColumns = False
        Me.MainDataGridView.AllowUserToResizeRows = False
        Me.MainDataGridView.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.MainDataGridView.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MainDataGridView.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.MainDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.MainDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColChecked, Me.ColNo, Me.ColDate, Me.ColUpdateType, Me.colKBArticle, Me.ColSizeStr, Me.ColSizeLng, Me.ColFilename, Me.ColUrl, Me.ColCategory, Me.ColText, Me.colUpdateID, Me.colSuperseded})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MainDataGridView.DefaultCellStyle = DataGridViewCellStyle1
        Me.MainDataGridView.Location = New System.Drawing.Point(12, 28)
        Me.MainDataGridView.MultiSelect = False
        Me.MainDataGridView.Name = "MainDataGridView"
        Me.MainDataGridView.RowHeadersVisible = False
        Me.MainDataGridView.RowTemplate.ReadOnly = True
        Me.MainDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.MainDataGridView.ShowEditingIcon = False
        Me.MainDataGridView.Size = New System.Drawing.Size(760, 465)
        Me.MainDataGridView.TabIndex = 12
        '
        'ColChecked
        '
        Me.ColChecked.HeaderText = ""
        Me.ColChecked.Name = "ColChecked"
        Me.ColChecked.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColChecked.Width = 30
        '
        'ColNo
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Format = "000"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.ColNo.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColNo.HeaderText = "No"
        Me.ColNo.Name = "ColNo"
        Me.ColNo.Width = 40
        '
        'ColDate
        '
        Me.ColDate.HeaderText = "Date"
        Me.ColDate.Name = "ColDate"
        Me.ColDate.Width = 75
        '
        'ColUpdateType
        '
        Me.ColUpdateType.HeaderText = "Update Type"
        Me.ColUpdateType.Name = "ColUpdateType"
        '
        'colKBArticle
        '
        Me.colKBArticle.HeaderText = "KB Article"
        Me.colKBArticle.Name = "colKBArticle"
        Me.colKBArticle.Width = 80
        '
        'ColSizeStr
        '
        Me.ColSizeStr.HeaderText = "Size"
        Me.ColSizeStr.Name = "ColSizeStr"
        Me.ColSizeStr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColSizeStr.Width = 70
        '
        'ColSizeLng
        '
        Me.ColSizeLng.HeaderText = "SizeLng"
        Me.ColSizeLng.Name = "ColSizeLng"
        Me.ColSizeLng.Visible = False
        '
        'ColFilename
        '
        Me.ColFilename.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColFilename.HeaderText = "Updates"
        Me.ColFilename.Name = "ColFilename"
        '
        'ColUrl
        '
        Me.ColUrl.HeaderText = "Url"
        Me.ColUrl.Name = "ColUrl"
        Me.ColUrl.Visible = False
        '
        'ColCategory
        '
        Me.ColCategory.HeaderText = "Category"
        Me.ColCategory.Name = "ColCategory"
        Me.ColCategory.Visible = False
        '
        'ColText
        '
        Me.ColText.HeaderText = "Text"
        Me.ColText.Name = "ColText"
        Me.ColText.Visible = False
        '
        'colUpdateID
        '
        Me.colUpdateID.HeaderText = "UpdateID"
        Me.colUpdateID.Name = "colUpdateID"
        Me.colUpdateID.Visible = False
        '
        'colSuperseded
        '
        Me.colSuperseded.HeaderText = "Superseded"
        Me.colSuperseded.Name = "colSuperseded"
        Me.colSuperseded.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckToolStripMenuItem, Me.CheckAllToolStripMenuItem, Me.ExcludeToolStripMenuItem, Me.KBSupportToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(134, 92)
        '
        'CheckToolStripMenuItem
        '
        Me.CheckToolStripMenuItem.Name = "CheckToolStripMenuItem"
        Me.CheckToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.CheckToolStripMenuItem.Text = "Check"
        '
        'CheckAllToolStripMenuItem
        '
        Me.CheckAllToolStripMenuItem.CheckOnClick = True
        Me.CheckAllToolStripMenuItem.Name = "CheckAllToolStripMenuItem"
        Me.CheckAllToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.CheckAllToolStripMenuItem.Text = "Check all"
        '
        'ExcludeToolStripMenuItem
        '
        Me.ExcludeToolStripMenuItem.Name = "ExcludeToolStripMenuItem"
        Me.ExcludeToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.ExcludeToolStripMenuItem.Text = "Exclude"
        '
        'KBSupportToolStripMenuItem
        '
        Me.KBSupportToolStripMenuItem.Name = "KBSupportToolStripMenuItem"
        Me.KBSupportToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.KBSupportToolStripMenuItem.Text = "KB Support"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenu, Me.ToolStripSeparator5, Me.ToolStripSearchUpdates, Me.ToolStripSeparator6, Me.ToolStripDownload, Me.ToolStripSeparator9, Me.ToolStripCancel, Me.ToolStripSeparator8, Me.ToolStripBrowse, Me.ToolStripSeparator7, Me.ToolStripLocation})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(784, 25)
        Me.ToolStrip1.TabIndex = 17
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripMenu
        '
        Me.ToolStripMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllUpdatesToolStripMenuItem, Me.CategoryToolStripMenuItem, Me.FilterToolStripMenuItem, Me.ToolStripSeparator1, Me.ImportToolStripMenuItem, Me.ExportToolStripMenuItem, Me.ToolStripSeparator11, Me.ToolStripMenuItemIntegration, Me.ToolStripSeparator16, Me.ToolsToolStripMenuItem, Me.ToolStripSeparator17, Me.AboutToolStripMenuItem})
        Me.ToolStripMenu.Image = CType(resources.GetObject("ToolStripMenu.Image"), System.Drawing.Image)
        Me.ToolStripMenu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMenu.Margin = New System.Windows.Forms.Padding(12, 4, 0, 2)
        Me.ToolStripMenu.Name = "ToolStripMenu"
        Me.ToolStripMenu.Size = New System.Drawing.Size(54, 19)
        Me.ToolStripMenu.Text = "&MENU"
        '
        'AllUpdatesToolStripMenuItem
        '
        Me.AllUpdatesToolStripMenuItem.Name = "AllUpdatesToolStripMenuItem"
        Me.AllUpdatesToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AllUpdatesToolStripMenuItem.Text = "All Updates"
        '
        'CategoryToolStripMenuItem
        '
        Me.CategoryToolStripMenuItem.Name = "CategoryToolStripMenuItem"
        Me.CategoryToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CategoryToolStripMenuItem.Text = "Category"
        '
        'FilterToolStripMenuItem
        '
        Me.FilterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CabinetFilescabToolStripMenuItem, Me.ExecutableFilesexeToolStripMenuItem, Me.ToolStripSeparator13, Me.DownloadedUpdatesToolStripMenuItem, Me.BrokenUpdatesToolStripMenuItem, Me.ToolStripSeparator12, Me.SearchToolStripTextBox})
        Me.FilterToolStripMenuItem.Name = "FilterToolStripMenuItem"
        Me.FilterToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.FilterToolStripMenuItem.Text = "Filter"
        '
        'CabinetFilescabToolStripMenuItem
        '
        Me.CabinetFilescabToolStripMenuItem.Name = "CabinetFilescabToolStripMenuItem"
        Me.CabinetFilescabToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.CabinetFilescabToolStripMenuItem.Text = "Cabinet files (*.cab)"
        '
        'ExecutableFilesexeToolStripMenuItem
        '
        Me.ExecutableFilesexeToolStripMenuItem.Name = "ExecutableFilesexeToolStripMenuItem"
        Me.ExecutableFilesexeToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ExecutableFilesexeToolStripMenuItem.Text = "Executable files (*.exe)"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(187, 6)
        '
        'DownloadedUpdatesToolStripMenuItem
        '
        Me.DownloadedUpdatesToolStripMenuItem.Name = "DownloadedUpdatesToolStripMenuItem"
        Me.DownloadedUpdatesToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.DownloadedUpdatesToolStripMenuItem.Text = "Downloaded Updates"
        '
        'BrokenUpdatesToolStripMenuItem
        '
        Me.BrokenUpdatesToolStripMenuItem.Name = "BrokenUpdatesToolStripMenuItem"
        Me.BrokenUpdatesToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.BrokenUpdatesToolStripMenuItem.Text = "Broken Updates"
        Me.BrokenUpdatesToolStripMenuItem.ToolTipText = "Incomplete downloads or wrong filesize"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(187, 6)
        '
        'SearchToolStripTextBox
        '
        Me.SearchToolStripTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.SearchToolStripTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.SearchToolStripTextBox.BackColor = System.Drawing.SystemColors.ControlLight
        Me.SearchToolStripTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SearchToolStripTextBox.Name = "SearchToolStripTextBox"
        Me.SearchToolStripTextBox.Size = New System.Drawing.Size(100, 23)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(149, 6)
        '
        'ImportToolStripMenuItem
        '
        Me.ImportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportUpdateListToolStripMenuItem})
        Me.ImportToolStripMenuItem.Name = "ImportToolStripMenuItem"
        Me.ImportToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ImportToolStripMenuItem.Text = "Import"
        '
        'ImportUpdateListToolStripMenuItem
        '
        Me.ImportUpdateListToolStripMenuItem.Name = "ImportUpdateListToolStripMenuItem"
        Me.ImportUpdateListToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ImportUpdateListToolStripMenuItem.Text = "Update List"
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportUpdateListToolStripMenuItem, Me.ToolStripSeparator4, Me.DownloadLinksToolStripMenuItem, Me.SupersededToolStripMenuItem})
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExportToolStripMenuItem.Text = "Export"
        '
        'ExportUpdateListToolStripMenuItem
        '
        Me.ExportUpdateListToolStripMenuItem.Name = "ExportUpdateListToolStripMenuItem"
        Me.ExportUpdateListToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.ExportUpdateListToolStripMenuItem.Text = "Update List"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(155, 6)
        '
        'DownloadLinksToolStripMenuItem
        '
        Me.DownloadLinksToolStripMenuItem.Name = "DownloadLinksToolStripMenuItem"
        Me.DownloadLinksToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.DownloadLinksToolStripMenuItem.Text = "Download Links"
        '
        'SupersededToolStripMenuItem
        '
        Me.SupersededToolStripMenuItem.Name = "SupersededToolStripMenuItem"
        Me.SupersededToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.SupersededToolStripMenuItem.Text = "Superseded"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(149, 6)
        '
        'ToolStripMenuItemIntegration
        '
        Me.ToolStripMenuItemIntegration.Name = "ToolStripMenuItemIntegration"
        Me.ToolStripMenuItemIntegration.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItemIntegration.Text = "Integration"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(149, 6)
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolsCategorizeToolStripMenuItem, Me.ToolsCleanUpToolStripMenuItem, Me.ToolStripSeparator10, Me.ToolsNVidiaDriverToolStripMenuItem, Me.ToolStripSeparator19, Me.ToolsMSUCABToolStripMenuItem, Me.ToolsEXECABToolStripMenuItem, Me.ToolsCABMSPToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'ToolsCategorizeToolStripMenuItem
        '
        Me.ToolsCategorizeToolStripMenuItem.Name = "ToolsCategorizeToolStripMenuItem"
        Me.ToolsCategorizeToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.ToolsCategorizeToolStripMenuItem.Text = "Categorize"
        '
        'ToolsCleanUpToolStripMenuItem
        '
        Me.ToolsCleanUpToolStripMenuItem.Name = "ToolsCleanUpToolStripMenuItem"
        Me.ToolsCleanUpToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.ToolsCleanUpToolStripMenuItem.Text = "Clean Up"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(139, 6)
        '
        'ToolsNVidiaDriverToolStripMenuItem
        '
        Me.ToolsNVidiaDriverToolStripMenuItem.Name = "ToolsNVidiaDriverToolStripMenuItem"
        Me.ToolsNVidiaDriverToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.ToolsNVidiaDriverToolStripMenuItem.Text = "Nvidia Driver"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(139, 6)
        '
        'ToolsMSUCABToolStripMenuItem
        '
        Me.ToolsMSUCABToolStripMenuItem.Name = "ToolsMSUCABToolStripMenuItem"
        Me.ToolsMSUCABToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.ToolsMSUCABToolStripMenuItem.Text = "MSU -> CAB"
        '
        'ToolsEXECABToolStripMenuItem
        '
        Me.ToolsEXECABToolStripMenuItem.Name = "ToolsEXECABToolStripMenuItem"
        Me.ToolsEXECABToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.ToolsEXECABToolStripMenuItem.Text = "EXE -> CAB"
        '
        'ToolsCABMSPToolStripMenuItem
        '
        Me.ToolsCABMSPToolStripMenuItem.Name = "ToolsCABMSPToolStripMenuItem"
        Me.ToolsCABMSPToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.ToolsCABMSPToolStripMenuItem.Text = "CAB -> MSP"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(149, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Margin = New System.Windows.Forms.Padding(5, 2, 5, 0)
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripSearchUpdates
        '
        Me.ToolStripSearchUpdates.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripSearchUpdates.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WindowsUpdateToolStripMenuItem, Me.InstalledUpdatesToolStripMenuItem, Me.SupersededUpdatesToolStripMenuItem, Me.ToolStripSeparator3, Me.MicrosoftUpdateCatalogToolStripMenuItem})
        Me.ToolStripSearchUpdates.Image = CType(resources.GetObject("ToolStripSearchUpdates.Image"), System.Drawing.Image)
        Me.ToolStripSearchUpdates.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSearchUpdates.Margin = New System.Windows.Forms.Padding(0, 4, 4, 0)
        Me.ToolStripSearchUpdates.Name = "ToolStripSearchUpdates"
        Me.ToolStripSearchUpdates.Size = New System.Drawing.Size(101, 19)
        Me.ToolStripSearchUpdates.Text = "&Search Updates"
        '
        'InstalledUpdatesToolStripMenuItem
        '
        Me.InstalledUpdatesToolStripMenuItem.Name = "InstalledUpdatesToolStripMenuItem"
        Me.InstalledUpdatesToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.InstalledUpdatesToolStripMenuItem.Text = "Installed Updates"
        '
        'SupersededUpdatesToolStripMenuItem
        '
        Me.SupersededUpdatesToolStripMenuItem.Name = "SupersededUpdatesToolStripMenuItem"
        Me.SupersededUpdatesToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.SupersededUpdatesToolStripMenuItem.Text = "Superseded Updates"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(207, 6)
        '
        'MicrosoftUpdateCatalogToolStripMenuItem
        '
        Me.MicrosoftUpdateCatalogToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Windows81ToolStripMenuItem, Me.Windows8ToolStripMenuItem, Me.Windows7ToolStripMenuItem, Me.WindowsVistaToolStripMenuItem, Me.WindowsXPToolStripMenuItem, Me.ToolStripSeparator2, Me.IEToolStripMenuItem})
        Me.MicrosoftUpdateCatalogToolStripMenuItem.Name = "MicrosoftUpdateCatalogToolStripMenuItem"
        Me.MicrosoftUpdateCatalogToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.MicrosoftUpdateCatalogToolStripMenuItem.Text = "Microsoft Update Catalog"
        '
        'Windows81ToolStripMenuItem
        '
        Me.Windows81ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Windows81X86ToolStripMenuItem, Me.Windows81X64ToolStripMenuItem, Me.Superseded81ToolStripMenuItem})
        Me.Windows81ToolStripMenuItem.Name = "Windows81ToolStripMenuItem"
        Me.Windows81ToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.Windows81ToolStripMenuItem.Text = "Windows 8.1"
        '
        'Windows81X86ToolStripMenuItem
        '
        Me.Windows81X86ToolStripMenuItem.Name = "Windows81X86ToolStripMenuItem"
        Me.Windows81X86ToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.Windows81X86ToolStripMenuItem.Text = "Windows 8.1 x86"
        '
        'Windows81X64ToolStripMenuItem
        '
        Me.Windows81X64ToolStripMenuItem.Name = "Windows81X64ToolStripMenuItem"
        Me.Windows81X64ToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.Windows81X64ToolStripMenuItem.Text = "Windows 8.1 x64"
        '
        'Superseded81ToolStripMenuItem
        '
        Me.Superseded81ToolStripMenuItem.Name = "Superseded81ToolStripMenuItem"
        Me.Superseded81ToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.Superseded81ToolStripMenuItem.Text = "Superseded"
        '
        'Windows8ToolStripMenuItem
        '
        Me.Windows8ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Windows8X86ToolStripMenuItem, Me.Windows8X64ToolStripMenuItem, Me.Win8SupersededToolStripMenuItem})
        Me.Windows8ToolStripMenuItem.Name = "Windows8ToolStripMenuItem"
        Me.Windows8ToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.Windows8ToolStripMenuItem.Text = "Windows 8"
        '
        'Windows8X86ToolStripMenuItem
        '
        Me.Windows8X86ToolStripMenuItem.Name = "Windows8X86ToolStripMenuItem"
        Me.Windows8X86ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.Windows8X86ToolStripMenuItem.Text = "Windows 8 x86"
        '
        'Windows8X64ToolStripMenuItem
        '
        Me.Windows8X64ToolStripMenuItem.Name = "Windows8X64ToolStripMenuItem"
        Me.Windows8X64ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.Windows8X64ToolStripMenuItem.Text = "Windows 8 x64"
        '
        'Win8SupersededToolStripMenuItem
        '
        Me.Win8SupersededToolStripMenuItem.Name = "Win8SupersededToolStripMenuItem"
        Me.Win8SupersededToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.Win8SupersededToolStripMenuItem.Text = "Superseded"
        '
        'Windows7ToolStripMenuItem
        '
        Me.Windows7ToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Windows7ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Windows7X86ToolStripMenuItem, Me.Windows7X64ToolStripMenuItem, Me.Win7SupersededToolStripMenuItem})
        Me.Windows7ToolStripMenuItem.Name = "Windows7ToolStripMenuItem"
        Me.Windows7ToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.Windows7ToolStripMenuItem.Text = "Windows 7"
        '
        'Windows7X86ToolStripMenuItem
        '
        Me.Windows7X86ToolStripMenuItem.Name = "Windows7X86ToolStripMenuItem"
        Me.Windows7X86ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.Windows7X86ToolStripMenuItem.Text = "Windows 7 x86"
        '
        'Windows7X64ToolStripMenuItem
        '
        Me.Windows7X64ToolStripMenuItem.Name = "Windows7X64ToolStripMenuItem"
        Me.Windows7X64ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.Windows7X64ToolStripMenuItem.Text = "Windows 7 x64"
        '
        'Win7SupersededToolStripMenuItem
        '
        Me.Win7SupersededToolStripMenuItem.Name = "Win7SupersededToolStripMenuItem"
        Me.Win7SupersededToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.Win7SupersededToolStripMenuItem.Text = "Superseded"
        '
        'WindowsVistaToolStripMenuItem
        '
        Me.WindowsVistaToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.WindowsVistaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WindowsVistaX86allToolStripMenuItem, Me.WindowsVistaX64allToolStripMenuItem, Me.WinVistaSupersededToolStripMenuItem})
        Me.WindowsVistaToolStripMenuItem.Name = "WindowsVistaToolStripMenuItem"
        Me.WindowsVistaToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.WindowsVistaToolStripMenuItem.Text = "Windows Vista"
        '
        'WindowsVistaX86allToolStripMenuItem
        '
        Me.WindowsVistaX86allToolStripMenuItem.Name = "WindowsVistaX86allToolStripMenuItem"
        Me.WindowsVistaX86allToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.WindowsVistaX86allToolStripMenuItem.Text = "Windows Vista x86"
        '
        'WindowsVistaX64allToolStripMenuItem
        '
        Me.WindowsVistaX64allToolStripMenuItem.Name = "WindowsVistaX64allToolStripMenuItem"
        Me.WindowsVistaX64allToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.WindowsVistaX64allToolStripMenuItem.Text = "Windows Vista x64"
        '
        'WinVistaSupersededToolStripMenuItem
        '
        Me.WinVistaSupersededToolStripMenuItem.Name = "WinVistaSupersededToolStripMenuItem"
        Me.WinVistaSupersededToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.WinVistaSupersededToolStripMenuItem.Text = "Superseded"
        '
        'WindowsXPToolStripMenuItem
        '
        Me.WindowsXPToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.WindowsXPToolStripMenuItem.Name = "WindowsXPToolStripMenuItem"
        Me.WindowsXPToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.WindowsXPToolStripMenuItem.Text = "Windows XP"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(157, 6)
        '
        'IEToolStripMenuItem
        '
        Me.IEToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IE32BitToolStripMenuItem, Me.IE64BitToolStripMenuItem})
        Me.IEToolStripMenuItem.Name = "IEToolStripMenuItem"
        Me.IEToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.IEToolStripMenuItem.Text = "Internet Explorer"
        '
        'IE32BitToolStripMenuItem
        '
        Me.IE32BitToolStripMenuItem.Name = "IE32BitToolStripMenuItem"
        Me.IE32BitToolStripMenuItem.Size = New System.Drawing.Size(105, 22)
        Me.IE32BitToolStripMenuItem.Text = "32-bit"
        '
        'IE64BitToolStripMenuItem
        '
        Me.IE64BitToolStripMenuItem.Name = "IE64BitToolStripMenuItem"
        Me.IE64BitToolStripMenuItem.Size = New System.Drawing.Size(105, 22)
        Me.IE64BitToolStripMenuItem.Text = "64-bit"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Margin = New System.Windows.Forms.Padding(3, 2, 5, 0)
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripDownload
        '
        Me.ToolStripDownload.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDownload.Enabled = False
        Me.ToolStripDownload.Image = CType(resources.GetObject("ToolStripDownload.Image"), System.Drawing.Image)
        Me.ToolStripDownload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDownload.Margin = New System.Windows.Forms.Padding(0, 4, 0, 2)
        Me.ToolStripDownload.Name = "ToolStripDownload"
        Me.ToolStripDownload.Size = New System.Drawing.Size(65, 19)
        Me.ToolStripDownload.Text = "&Download"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Margin = New System.Windows.Forms.Padding(5, 2, 5, 0)
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripCancel
        '
        Me.ToolStripCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripCancel.Enabled = False
        Me.ToolStripCancel.Image = CType(resources.GetObject("ToolStripCancel.Image"), System.Drawing.Image)
        Me.ToolStripCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripCancel.Margin = New System.Windows.Forms.Padding(0, 4, 0, 2)
        Me.ToolStripCancel.Name = "ToolStripCancel"
        Me.ToolStripCancel.Size = New System.Drawing.Size(47, 19)
        Me.ToolStripCancel.Text = "&Cancel"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Margin = New System.Windows.Forms.Padding(3, 2, 5, 0)
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripBrowse
        '
        Me.ToolStripBrowse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripBrowse.Image = CType(resources.GetObject("ToolStripBrowse.Image"), System.Drawing.Image)
        Me.ToolStripBrowse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBrowse.Margin = New System.Windows.Forms.Padding(0, 4, 0, 2)
        Me.ToolStripBrowse.Name = "ToolStripBrowse"
        Me.ToolStripBrowse.Size = New System.Drawing.Size(49, 19)
        Me.ToolStripBrowse.Text = "&Browse"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Margin = New System.Windows.Forms.Padding(5, 2, 5, 0)
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripLocation
        '
        Me.ToolStripLocation.AutoSize = False
        Me.ToolStripLocation.BackColor = System.Drawing.Color.LightGray
        Me.ToolStripLocation.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLocation.Margin = New System.Windows.Forms.Padding(1, 5, 1, 0)
        Me.ToolStripLocation.Name = "ToolStripLocation"
        Me.ToolStripLocation.ReadOnly = True
        Me.ToolStripLocation.Size = New System.Drawing.Size(360, 16)
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripLabel2, Me.ToolStripSeparator14, Me.ToolStripLabel3, Me.ToolStripProgressBar1, Me.ToolStripSeparator15, Me.ToolStripLabel4, Me.ToolStripProgressBar2})
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 505)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip2.ShowItemToolTips = False
        Me.ToolStrip2.Size = New System.Drawing.Size(784, 25)
        Me.ToolStrip2.TabIndex = 18
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.AutoSize = False
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(42, 22)
        Me.ToolStripLabel1.Text = "Status:"
        Me.ToolStripLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.AutoSize = False
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(448, 22)
        Me.ToolStripLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator14.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.AutoSize = False
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(50, 22)
        Me.ToolStripLabel3.Text = "Current:"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.AutoSize = False
        Me.ToolStripProgressBar1.Margin = New System.Windows.Forms.Padding(1, 3, 1, 1)
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(70, 18)
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator15.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.AutoSize = False
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(47, 22)
        Me.ToolStripLabel4.Text = "Overall:"
        '
        'ToolStripProgressBar2
        '
        Me.ToolStripProgressBar2.AutoSize = False
        Me.ToolStripProgressBar2.Margin = New System.Windows.Forms.Padding(1, 3, 1, 1)
        Me.ToolStripProgressBar2.Name = "ToolStripProgressBar2"
        Me.ToolStripProgressBar2.Size = New System.Drawing.Size(70, 18)
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 530)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MainDataGridView)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = Global.WindowsPatchLoader.My.Resources.Resources.icon_32
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WindowsPatchLoader"
        CType(Me.MainDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WindowsUpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents InternetExplorerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcludeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSearchUpdates As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenu As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLocation As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripBrowse As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDownload As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents CategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KBSupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AllUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadLinksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InstalledUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SupersededUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents DownloadedUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BrokenUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CabinetFilescabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExecutableFilesexeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SupersededToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripProgressBar2 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MicrosoftUpdateCatalogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsXPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Windows81ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Windows81X86ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Windows81X64ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Windows8ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Windows8X86ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Windows8X64ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Windows7ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Windows7X86ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Windows7X64ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsVistaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsVistaX86allToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsVistaX64allToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents IEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents IE32BitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IE64BitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Superseded81ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Win8SupersededToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Win7SupersededToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WinVistaSupersededToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsCategorizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsCleanUpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsNVidiaDriverToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMSUCABToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsEXECABToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemIntegration As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportUpdateListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportUpdateListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ColChecked As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUpdateType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colKBArticle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSizeStr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSizeLng As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFilename As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUrl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCategory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUpdateID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSuperseded As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolsCABMSPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
End Class
