<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Integration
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Integration))
        Me.btnStartSearch = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonUpdatesAdd = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonUpdatesRemove = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonUpdatesClear = New System.Windows.Forms.ToolStripButton()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnUpdates = New System.Windows.Forms.Button()
        Me.btnDrivers = New System.Windows.Forms.Button()
        Me.btnIE = New System.Windows.Forms.Button()
        Me.btnFinish = New System.Windows.Forms.Button()
        Me.PanelWelcome = New System.Windows.Forms.Panel()
        Me.lblStartText = New System.Windows.Forms.Label()
        Me.lblBanner = New System.Windows.Forms.Label()
        Me.PanelUpdates = New System.Windows.Forms.Panel()
        Me.DataGridViewUpdates = New System.Windows.Forms.DataGridView()
        Me.colUpdatesNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUpdatesName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PanelDrivers = New System.Windows.Forms.Panel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonDriversAdd = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonDriversRemove = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonDriversClear = New System.Windows.Forms.ToolStripButton()
        Me.DataGridViewDrivers = New System.Windows.Forms.DataGridView()
        Me.colDriversNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDriversName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PanelIE = New System.Windows.Forms.Panel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonIEAdd = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonIEAddPatch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonIEAddLP = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonIERemove = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonIEClear = New System.Windows.Forms.ToolStripButton()
        Me.DataGridViewIE = New System.Windows.Forms.DataGridView()
        Me.colIENo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIEName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIETyp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PanelFinish = New System.Windows.Forms.Panel()
        Me.tbxFinishSourcePath = New System.Windows.Forms.TextBox()
        Me.tbxFinishDVDLabel = New System.Windows.Forms.TextBox()
        Me.lblFinishDVDLabel = New System.Windows.Forms.Label()
        Me.btnFinishIntegrate = New System.Windows.Forms.Button()
        Me.lblFinishUpdates = New System.Windows.Forms.Label()
        Me.btnFinishTemp = New System.Windows.Forms.Button()
        Me.lblFinishDrivers = New System.Windows.Forms.Label()
        Me.lblFinishTotalCount = New System.Windows.Forms.Label()
        Me.lblFinishDriversCount = New System.Windows.Forms.Label()
        Me.lblFinishSourcePath = New System.Windows.Forms.Label()
        Me.cbxFinishWIM = New System.Windows.Forms.ComboBox()
        Me.lblFinishIEName = New System.Windows.Forms.Label()
        Me.lblFinishIECountValue = New System.Windows.Forms.Label()
        Me.lblFinishTotal = New System.Windows.Forms.Label()
        Me.lblFinishIENameValue = New System.Windows.Forms.Label()
        Me.lblFinishTemp = New System.Windows.Forms.Label()
        Me.lblFinishWim = New System.Windows.Forms.Label()
        Me.lblFinishIE = New System.Windows.Forms.Label()
        Me.lblFinishUpdatesCount = New System.Windows.Forms.Label()
        Me.tbxFinishTemp = New System.Windows.Forms.TextBox()
        Me.PanelNavigator = New System.Windows.Forms.Panel()
        Me.PanelBanner = New System.Windows.Forms.Panel()
        Me.ToolStrip1.SuspendLayout()
        Me.PanelWelcome.SuspendLayout()
        Me.PanelUpdates.SuspendLayout()
        CType(Me.DataGridViewUpdates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDrivers.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.DataGridViewDrivers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelIE.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.DataGridViewIE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelFinish.SuspendLayout()
        Me.PanelNavigator.SuspendLayout()
        Me.PanelBanner.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnStartSearch
        '
        Me.btnStartSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartSearch.Location = New System.Drawing.Point(206, 231)
        Me.btnStartSearch.Name = "btnStartSearch"
        Me.btnStartSearch.Size = New System.Drawing.Size(192, 30)
        Me.btnStartSearch.TabIndex = 1
        Me.btnStartSearch.Text = "Search"
        Me.btnStartSearch.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonUpdatesAdd, Me.ToolStripSeparator2, Me.ToolStripButtonUpdatesRemove, Me.ToolStripSeparator6, Me.ToolStripButtonUpdatesClear})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.ShowItemToolTips = False
        Me.ToolStrip1.Size = New System.Drawing.Size(138, 23)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonUpdatesAdd
        '
        Me.ToolStripButtonUpdatesAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonUpdatesAdd.Image = CType(resources.GetObject("ToolStripButtonUpdatesAdd.Image"), System.Drawing.Image)
        Me.ToolStripButtonUpdatesAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonUpdatesAdd.Name = "ToolStripButtonUpdatesAdd"
        Me.ToolStripButtonUpdatesAdd.Size = New System.Drawing.Size(33, 19)
        Me.ToolStripButtonUpdatesAdd.Text = "Add"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButtonUpdatesRemove
        '
        Me.ToolStripButtonUpdatesRemove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonUpdatesRemove.Image = CType(resources.GetObject("ToolStripButtonUpdatesRemove.Image"), System.Drawing.Image)
        Me.ToolStripButtonUpdatesRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonUpdatesRemove.Name = "ToolStripButtonUpdatesRemove"
        Me.ToolStripButtonUpdatesRemove.Size = New System.Drawing.Size(54, 19)
        Me.ToolStripButtonUpdatesRemove.Text = "Remove"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButtonUpdatesClear
        '
        Me.ToolStripButtonUpdatesClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonUpdatesClear.Image = CType(resources.GetObject("ToolStripButtonUpdatesClear.Image"), System.Drawing.Image)
        Me.ToolStripButtonUpdatesClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonUpdatesClear.Name = "ToolStripButtonUpdatesClear"
        Me.ToolStripButtonUpdatesClear.Size = New System.Drawing.Size(38, 19)
        Me.ToolStripButtonUpdatesClear.Text = "Clear"
        '
        'btnStart
        '
        Me.btnStart.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnStart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStart.Location = New System.Drawing.Point(20, 70)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(140, 30)
        Me.btnStart.TabIndex = 9
        Me.btnStart.Text = "Start"
        Me.btnStart.UseVisualStyleBackColor = False
        '
        'btnUpdates
        '
        Me.btnUpdates.Enabled = False
        Me.btnUpdates.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpdates.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdates.Location = New System.Drawing.Point(20, 120)
        Me.btnUpdates.Name = "btnUpdates"
        Me.btnUpdates.Size = New System.Drawing.Size(140, 30)
        Me.btnUpdates.TabIndex = 10
        Me.btnUpdates.Text = "Updates"
        Me.btnUpdates.UseVisualStyleBackColor = True
        '
        'btnDrivers
        '
        Me.btnDrivers.Enabled = False
        Me.btnDrivers.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDrivers.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDrivers.Location = New System.Drawing.Point(20, 170)
        Me.btnDrivers.Name = "btnDrivers"
        Me.btnDrivers.Size = New System.Drawing.Size(140, 30)
        Me.btnDrivers.TabIndex = 11
        Me.btnDrivers.Text = "Drivers"
        Me.btnDrivers.UseVisualStyleBackColor = True
        '
        'btnIE
        '
        Me.btnIE.Enabled = False
        Me.btnIE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIE.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIE.Location = New System.Drawing.Point(20, 220)
        Me.btnIE.Name = "btnIE"
        Me.btnIE.Size = New System.Drawing.Size(140, 30)
        Me.btnIE.TabIndex = 12
        Me.btnIE.Text = "Internet Explorer"
        Me.btnIE.UseVisualStyleBackColor = True
        '
        'btnFinish
        '
        Me.btnFinish.Enabled = False
        Me.btnFinish.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFinish.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFinish.Location = New System.Drawing.Point(20, 270)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.Size = New System.Drawing.Size(140, 30)
        Me.btnFinish.TabIndex = 13
        Me.btnFinish.Text = "Finish"
        Me.btnFinish.UseVisualStyleBackColor = True
        '
        'PanelWelcome
        '
        Me.PanelWelcome.Controls.Add(Me.lblStartText)
        Me.PanelWelcome.Controls.Add(Me.btnStartSearch)
        Me.PanelWelcome.Location = New System.Drawing.Point(198, 86)
        Me.PanelWelcome.Name = "PanelWelcome"
        Me.PanelWelcome.Size = New System.Drawing.Size(100, 100)
        Me.PanelWelcome.TabIndex = 14
        Me.PanelWelcome.Visible = False
        '
        'lblStartText
        '
        Me.lblStartText.AutoSize = True
        Me.lblStartText.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartText.Location = New System.Drawing.Point(155, 176)
        Me.lblStartText.Name = "lblStartText"
        Me.lblStartText.Size = New System.Drawing.Size(294, 20)
        Me.lblStartText.TabIndex = 1
        Me.lblStartText.Text = "Please select Windows installation folder"
        '
        'lblBanner
        '
        Me.lblBanner.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBanner.Location = New System.Drawing.Point(12, 15)
        Me.lblBanner.Name = "lblBanner"
        Me.lblBanner.Size = New System.Drawing.Size(580, 40)
        Me.lblBanner.TabIndex = 0
        Me.lblBanner.Text = "Welcome to Integration Menu"
        Me.lblBanner.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelUpdates
        '
        Me.PanelUpdates.Controls.Add(Me.ToolStrip1)
        Me.PanelUpdates.Controls.Add(Me.DataGridViewUpdates)
        Me.PanelUpdates.Location = New System.Drawing.Point(198, 192)
        Me.PanelUpdates.Name = "PanelUpdates"
        Me.PanelUpdates.Size = New System.Drawing.Size(100, 100)
        Me.PanelUpdates.TabIndex = 15
        Me.PanelUpdates.Visible = False
        '
        'DataGridViewUpdates
        '
        Me.DataGridViewUpdates.AllowUserToAddRows = False
        Me.DataGridViewUpdates.AllowUserToDeleteRows = False
        Me.DataGridViewUpdates.AllowUserToResizeColumns = False
        Me.DataGridViewUpdates.AllowUserToResizeRows = False
        Me.DataGridViewUpdates.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DataGridViewUpdates.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridViewUpdates.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridViewUpdates.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colUpdatesNo, Me.colUpdatesName})
        Me.DataGridViewUpdates.Location = New System.Drawing.Point(0, 37)
        Me.DataGridViewUpdates.MultiSelect = False
        Me.DataGridViewUpdates.Name = "DataGridViewUpdates"
        Me.DataGridViewUpdates.RowHeadersVisible = False
        Me.DataGridViewUpdates.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewUpdates.ShowEditingIcon = False
        Me.DataGridViewUpdates.Size = New System.Drawing.Size(592, 443)
        Me.DataGridViewUpdates.TabIndex = 0
        '
        'colUpdatesNo
        '
        Me.colUpdatesNo.HeaderText = "No"
        Me.colUpdatesNo.Name = "colUpdatesNo"
        Me.colUpdatesNo.Width = 40
        '
        'colUpdatesName
        '
        Me.colUpdatesName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colUpdatesName.HeaderText = "Name"
        Me.colUpdatesName.Name = "colUpdatesName"
        '
        'PanelDrivers
        '
        Me.PanelDrivers.Controls.Add(Me.ToolStrip2)
        Me.PanelDrivers.Controls.Add(Me.DataGridViewDrivers)
        Me.PanelDrivers.Location = New System.Drawing.Point(304, 192)
        Me.PanelDrivers.Name = "PanelDrivers"
        Me.PanelDrivers.Size = New System.Drawing.Size(100, 100)
        Me.PanelDrivers.TabIndex = 16
        Me.PanelDrivers.Visible = False
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonDriversAdd, Me.ToolStripSeparator1, Me.ToolStripButtonDriversRemove, Me.ToolStripSeparator7, Me.ToolStripButtonDriversClear})
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip2.ShowItemToolTips = False
        Me.ToolStrip2.Size = New System.Drawing.Size(138, 23)
        Me.ToolStrip2.TabIndex = 3
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButtonDriversAdd
        '
        Me.ToolStripButtonDriversAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonDriversAdd.Image = CType(resources.GetObject("ToolStripButtonDriversAdd.Image"), System.Drawing.Image)
        Me.ToolStripButtonDriversAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonDriversAdd.Name = "ToolStripButtonDriversAdd"
        Me.ToolStripButtonDriversAdd.Size = New System.Drawing.Size(33, 19)
        Me.ToolStripButtonDriversAdd.Text = "Add"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButtonDriversRemove
        '
        Me.ToolStripButtonDriversRemove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonDriversRemove.Image = CType(resources.GetObject("ToolStripButtonDriversRemove.Image"), System.Drawing.Image)
        Me.ToolStripButtonDriversRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonDriversRemove.Name = "ToolStripButtonDriversRemove"
        Me.ToolStripButtonDriversRemove.Size = New System.Drawing.Size(54, 19)
        Me.ToolStripButtonDriversRemove.Text = "Remove"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButtonDriversClear
        '
        Me.ToolStripButtonDriversClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonDriversClear.Image = CType(resources.GetObject("ToolStripButtonDriversClear.Image"), System.Drawing.Image)
        Me.ToolStripButtonDriversClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonDriversClear.Name = "ToolStripButtonDriversClear"
        Me.ToolStripButtonDriversClear.Size = New System.Drawing.Size(38, 19)
        Me.ToolStripButtonDriversClear.Text = "Clear"
        '
        'DataGridViewDrivers
        '
        Me.DataGridViewDrivers.AllowUserToAddRows = False
        Me.DataGridViewDrivers.AllowUserToDeleteRows = False
        Me.DataGridViewDrivers.AllowUserToResizeColumns = False
        Me.DataGridViewDrivers.AllowUserToResizeRows = False
        Me.DataGridViewDrivers.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DataGridViewDrivers.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridViewDrivers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridViewDrivers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDriversNo, Me.colDriversName})
        Me.DataGridViewDrivers.Location = New System.Drawing.Point(0, 37)
        Me.DataGridViewDrivers.MultiSelect = False
        Me.DataGridViewDrivers.Name = "DataGridViewDrivers"
        Me.DataGridViewDrivers.RowHeadersVisible = False
        Me.DataGridViewDrivers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewDrivers.ShowEditingIcon = False
        Me.DataGridViewDrivers.Size = New System.Drawing.Size(592, 443)
        Me.DataGridViewDrivers.TabIndex = 1
        '
        'colDriversNo
        '
        Me.colDriversNo.HeaderText = "No"
        Me.colDriversNo.Name = "colDriversNo"
        Me.colDriversNo.Width = 40
        '
        'colDriversName
        '
        Me.colDriversName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDriversName.HeaderText = "Name"
        Me.colDriversName.Name = "colDriversName"
        '
        'PanelIE
        '
        Me.PanelIE.Controls.Add(Me.ToolStrip3)
        Me.PanelIE.Controls.Add(Me.DataGridViewIE)
        Me.PanelIE.Location = New System.Drawing.Point(198, 298)
        Me.PanelIE.Name = "PanelIE"
        Me.PanelIE.Size = New System.Drawing.Size(100, 100)
        Me.PanelIE.TabIndex = 17
        Me.PanelIE.Visible = False
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonIEAdd, Me.ToolStripSeparator3, Me.ToolStripButtonIEAddPatch, Me.ToolStripSeparator5, Me.ToolStripButtonIEAddLP, Me.ToolStripSeparator4, Me.ToolStripButtonIERemove, Me.ToolStripSeparator8, Me.ToolStripButtonIEClear})
        Me.ToolStrip3.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip3.ShowItemToolTips = False
        Me.ToolStrip3.Size = New System.Drawing.Size(356, 23)
        Me.ToolStrip3.TabIndex = 3
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripButtonIEAdd
        '
        Me.ToolStripButtonIEAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonIEAdd.Image = CType(resources.GetObject("ToolStripButtonIEAdd.Image"), System.Drawing.Image)
        Me.ToolStripButtonIEAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonIEAdd.Name = "ToolStripButtonIEAdd"
        Me.ToolStripButtonIEAdd.Size = New System.Drawing.Size(45, 19)
        Me.ToolStripButtonIEAdd.Text = "Add IE"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButtonIEAddPatch
        '
        Me.ToolStripButtonIEAddPatch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonIEAddPatch.Image = CType(resources.GetObject("ToolStripButtonIEAddPatch.Image"), System.Drawing.Image)
        Me.ToolStripButtonIEAddPatch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonIEAddPatch.Name = "ToolStripButtonIEAddPatch"
        Me.ToolStripButtonIEAddPatch.Size = New System.Drawing.Size(78, 19)
        Me.ToolStripButtonIEAddPatch.Text = "Add IE Patch"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButtonIEAddLP
        '
        Me.ToolStripButtonIEAddLP.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonIEAddLP.Image = CType(resources.GetObject("ToolStripButtonIEAddLP.Image"), System.Drawing.Image)
        Me.ToolStripButtonIEAddLP.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonIEAddLP.Name = "ToolStripButtonIEAddLP"
        Me.ToolStripButtonIEAddLP.Size = New System.Drawing.Size(116, 19)
        Me.ToolStripButtonIEAddLP.Text = "Add Language Pack"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButtonIERemove
        '
        Me.ToolStripButtonIERemove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonIERemove.Image = CType(resources.GetObject("ToolStripButtonIERemove.Image"), System.Drawing.Image)
        Me.ToolStripButtonIERemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonIERemove.Name = "ToolStripButtonIERemove"
        Me.ToolStripButtonIERemove.Size = New System.Drawing.Size(54, 19)
        Me.ToolStripButtonIERemove.Text = "Remove"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButtonIEClear
        '
        Me.ToolStripButtonIEClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonIEClear.Image = CType(resources.GetObject("ToolStripButtonIEClear.Image"), System.Drawing.Image)
        Me.ToolStripButtonIEClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonIEClear.Name = "ToolStripButtonIEClear"
        Me.ToolStripButtonIEClear.Size = New System.Drawing.Size(38, 19)
        Me.ToolStripButtonIEClear.Text = "Clear"
        '
        'DataGridViewIE
        '
        Me.DataGridViewIE.AllowUserToAddRows = False
        Me.DataGridViewIE.AllowUserToDeleteRows = False
        Me.DataGridViewIE.AllowUserToResizeColumns = False
        Me.DataGridViewIE.AllowUserToResizeRows = False
        Me.DataGridViewIE.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DataGridViewIE.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.DataGridViewIE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridViewIE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colIENo, Me.colIEName, Me.colIETyp})
        Me.DataGridViewIE.Location = New System.Drawing.Point(0, 37)
        Me.DataGridViewIE.MultiSelect = False
        Me.DataGridViewIE.Name = "DataGridViewIE"
        Me.DataGridViewIE.RowHeadersVisible = False
        Me.DataGridViewIE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewIE.ShowEditingIcon = False
        Me.DataGridViewIE.Size = New System.Drawing.Size(592, 443)
        Me.DataGridViewIE.TabIndex = 1
        '
        'colIENo
        '
        Me.colIENo.HeaderText = "No"
        Me.colIENo.Name = "colIENo"
        Me.colIENo.Width = 40
        '
        'colIEName
        '
        Me.colIEName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colIEName.HeaderText = "Name"
        Me.colIEName.Name = "colIEName"
        '
        'colIETyp
        '
        Me.colIETyp.HeaderText = "Typ"
        Me.colIETyp.Name = "colIETyp"
        Me.colIETyp.Visible = False
        '
        'PanelFinish
        '
        Me.PanelFinish.Controls.Add(Me.tbxFinishSourcePath)
        Me.PanelFinish.Controls.Add(Me.tbxFinishDVDLabel)
        Me.PanelFinish.Controls.Add(Me.lblFinishDVDLabel)
        Me.PanelFinish.Controls.Add(Me.btnFinishIntegrate)
        Me.PanelFinish.Controls.Add(Me.lblFinishUpdates)
        Me.PanelFinish.Controls.Add(Me.btnFinishTemp)
        Me.PanelFinish.Controls.Add(Me.lblFinishDrivers)
        Me.PanelFinish.Controls.Add(Me.lblFinishTotalCount)
        Me.PanelFinish.Controls.Add(Me.lblFinishDriversCount)
        Me.PanelFinish.Controls.Add(Me.lblFinishSourcePath)
        Me.PanelFinish.Controls.Add(Me.cbxFinishWIM)
        Me.PanelFinish.Controls.Add(Me.lblFinishIEName)
        Me.PanelFinish.Controls.Add(Me.lblFinishIECountValue)
        Me.PanelFinish.Controls.Add(Me.lblFinishTotal)
        Me.PanelFinish.Controls.Add(Me.lblFinishIENameValue)
        Me.PanelFinish.Controls.Add(Me.lblFinishTemp)
        Me.PanelFinish.Controls.Add(Me.lblFinishWim)
        Me.PanelFinish.Controls.Add(Me.lblFinishIE)
        Me.PanelFinish.Controls.Add(Me.lblFinishUpdatesCount)
        Me.PanelFinish.Controls.Add(Me.tbxFinishTemp)
        Me.PanelFinish.Location = New System.Drawing.Point(304, 86)
        Me.PanelFinish.Name = "PanelFinish"
        Me.PanelFinish.Size = New System.Drawing.Size(100, 100)
        Me.PanelFinish.TabIndex = 15
        Me.PanelFinish.Visible = False
        '
        'tbxFinishSourcePath
        '
        Me.tbxFinishSourcePath.Enabled = False
        Me.tbxFinishSourcePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxFinishSourcePath.Location = New System.Drawing.Point(183, 217)
        Me.tbxFinishSourcePath.Name = "tbxFinishSourcePath"
        Me.tbxFinishSourcePath.Size = New System.Drawing.Size(348, 26)
        Me.tbxFinishSourcePath.TabIndex = 23
        '
        'tbxFinishDVDLabel
        '
        Me.tbxFinishDVDLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxFinishDVDLabel.Location = New System.Drawing.Point(183, 297)
        Me.tbxFinishDVDLabel.Name = "tbxFinishDVDLabel"
        Me.tbxFinishDVDLabel.Size = New System.Drawing.Size(348, 26)
        Me.tbxFinishDVDLabel.TabIndex = 22
        '
        'lblFinishDVDLabel
        '
        Me.lblFinishDVDLabel.AutoSize = True
        Me.lblFinishDVDLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinishDVDLabel.Location = New System.Drawing.Point(14, 300)
        Me.lblFinishDVDLabel.Name = "lblFinishDVDLabel"
        Me.lblFinishDVDLabel.Size = New System.Drawing.Size(91, 20)
        Me.lblFinishDVDLabel.TabIndex = 21
        Me.lblFinishDVDLabel.Text = "DVD Label:"
        '
        'btnFinishIntegrate
        '
        Me.btnFinishIntegrate.Location = New System.Drawing.Point(183, 404)
        Me.btnFinishIntegrate.Name = "btnFinishIntegrate"
        Me.btnFinishIntegrate.Size = New System.Drawing.Size(238, 30)
        Me.btnFinishIntegrate.TabIndex = 1
        Me.btnFinishIntegrate.Text = "Integrate"
        Me.btnFinishIntegrate.UseVisualStyleBackColor = True
        '
        'lblFinishUpdates
        '
        Me.lblFinishUpdates.AutoSize = True
        Me.lblFinishUpdates.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinishUpdates.Location = New System.Drawing.Point(14, 0)
        Me.lblFinishUpdates.Name = "lblFinishUpdates"
        Me.lblFinishUpdates.Size = New System.Drawing.Size(74, 20)
        Me.lblFinishUpdates.TabIndex = 1
        Me.lblFinishUpdates.Text = "Updates:"
        '
        'btnFinishTemp
        '
        Me.btnFinishTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFinishTemp.Location = New System.Drawing.Point(537, 257)
        Me.btnFinishTemp.Name = "btnFinishTemp"
        Me.btnFinishTemp.Size = New System.Drawing.Size(49, 26)
        Me.btnFinishTemp.TabIndex = 20
        Me.btnFinishTemp.Text = "..."
        Me.btnFinishTemp.UseVisualStyleBackColor = True
        '
        'lblFinishDrivers
        '
        Me.lblFinishDrivers.AutoSize = True
        Me.lblFinishDrivers.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinishDrivers.Location = New System.Drawing.Point(14, 40)
        Me.lblFinishDrivers.Name = "lblFinishDrivers"
        Me.lblFinishDrivers.Size = New System.Drawing.Size(62, 20)
        Me.lblFinishDrivers.TabIndex = 9
        Me.lblFinishDrivers.Text = "Drivers:"
        '
        'lblFinishTotalCount
        '
        Me.lblFinishTotalCount.AutoSize = True
        Me.lblFinishTotalCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinishTotalCount.Location = New System.Drawing.Point(179, 120)
        Me.lblFinishTotalCount.Name = "lblFinishTotalCount"
        Me.lblFinishTotalCount.Size = New System.Drawing.Size(18, 20)
        Me.lblFinishTotalCount.TabIndex = 15
        Me.lblFinishTotalCount.Text = "0"
        '
        'lblFinishDriversCount
        '
        Me.lblFinishDriversCount.AutoSize = True
        Me.lblFinishDriversCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinishDriversCount.Location = New System.Drawing.Point(179, 40)
        Me.lblFinishDriversCount.Name = "lblFinishDriversCount"
        Me.lblFinishDriversCount.Size = New System.Drawing.Size(18, 20)
        Me.lblFinishDriversCount.TabIndex = 10
        Me.lblFinishDriversCount.Text = "0"
        '
        'lblFinishSourcePath
        '
        Me.lblFinishSourcePath.AutoSize = True
        Me.lblFinishSourcePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinishSourcePath.Location = New System.Drawing.Point(14, 220)
        Me.lblFinishSourcePath.Name = "lblFinishSourcePath"
        Me.lblFinishSourcePath.Size = New System.Drawing.Size(101, 20)
        Me.lblFinishSourcePath.TabIndex = 15
        Me.lblFinishSourcePath.Text = "Source Path:"
        '
        'cbxFinishWIM
        '
        Me.cbxFinishWIM.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxFinishWIM.FormattingEnabled = True
        Me.cbxFinishWIM.ItemHeight = 18
        Me.cbxFinishWIM.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.cbxFinishWIM.Location = New System.Drawing.Point(183, 343)
        Me.cbxFinishWIM.MaxDropDownItems = 1
        Me.cbxFinishWIM.Name = "cbxFinishWIM"
        Me.cbxFinishWIM.Size = New System.Drawing.Size(75, 26)
        Me.cbxFinishWIM.TabIndex = 19
        Me.cbxFinishWIM.Text = "1"
        '
        'lblFinishIEName
        '
        Me.lblFinishIEName.AutoSize = True
        Me.lblFinishIEName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinishIEName.Location = New System.Drawing.Point(14, 180)
        Me.lblFinishIEName.Name = "lblFinishIEName"
        Me.lblFinishIEName.Size = New System.Drawing.Size(75, 20)
        Me.lblFinishIEName.TabIndex = 14
        Me.lblFinishIEName.Text = "IE Name:"
        '
        'lblFinishIECountValue
        '
        Me.lblFinishIECountValue.AutoSize = True
        Me.lblFinishIECountValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinishIECountValue.Location = New System.Drawing.Point(179, 78)
        Me.lblFinishIECountValue.Name = "lblFinishIECountValue"
        Me.lblFinishIECountValue.Size = New System.Drawing.Size(18, 20)
        Me.lblFinishIECountValue.TabIndex = 13
        Me.lblFinishIECountValue.Text = "0"
        '
        'lblFinishTotal
        '
        Me.lblFinishTotal.AutoSize = True
        Me.lblFinishTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinishTotal.Location = New System.Drawing.Point(14, 120)
        Me.lblFinishTotal.Name = "lblFinishTotal"
        Me.lblFinishTotal.Size = New System.Drawing.Size(48, 20)
        Me.lblFinishTotal.TabIndex = 14
        Me.lblFinishTotal.Text = "Total:"
        '
        'lblFinishIENameValue
        '
        Me.lblFinishIENameValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinishIENameValue.Location = New System.Drawing.Point(179, 180)
        Me.lblFinishIENameValue.Name = "lblFinishIENameValue"
        Me.lblFinishIENameValue.Size = New System.Drawing.Size(407, 20)
        Me.lblFinishIENameValue.TabIndex = 12
        Me.lblFinishIENameValue.Text = "Nothing"
        '
        'lblFinishTemp
        '
        Me.lblFinishTemp.AutoSize = True
        Me.lblFinishTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinishTemp.Location = New System.Drawing.Point(14, 260)
        Me.lblFinishTemp.Name = "lblFinishTemp"
        Me.lblFinishTemp.Size = New System.Drawing.Size(53, 20)
        Me.lblFinishTemp.TabIndex = 16
        Me.lblFinishTemp.Text = "Temp:"
        '
        'lblFinishWim
        '
        Me.lblFinishWim.AutoSize = True
        Me.lblFinishWim.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinishWim.Location = New System.Drawing.Point(14, 340)
        Me.lblFinishWim.Name = "lblFinishWim"
        Me.lblFinishWim.Size = New System.Drawing.Size(46, 20)
        Me.lblFinishWim.TabIndex = 18
        Me.lblFinishWim.Text = "WIM:"
        '
        'lblFinishIE
        '
        Me.lblFinishIE.AutoSize = True
        Me.lblFinishIE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinishIE.Location = New System.Drawing.Point(14, 80)
        Me.lblFinishIE.Name = "lblFinishIE"
        Me.lblFinishIE.Size = New System.Drawing.Size(131, 20)
        Me.lblFinishIE.TabIndex = 11
        Me.lblFinishIE.Text = "Internet Explorer:"
        '
        'lblFinishUpdatesCount
        '
        Me.lblFinishUpdatesCount.AutoSize = True
        Me.lblFinishUpdatesCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinishUpdatesCount.Location = New System.Drawing.Point(179, 0)
        Me.lblFinishUpdatesCount.Name = "lblFinishUpdatesCount"
        Me.lblFinishUpdatesCount.Size = New System.Drawing.Size(18, 20)
        Me.lblFinishUpdatesCount.TabIndex = 8
        Me.lblFinishUpdatesCount.Text = "0"
        '
        'tbxFinishTemp
        '
        Me.tbxFinishTemp.Enabled = False
        Me.tbxFinishTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbxFinishTemp.Location = New System.Drawing.Point(183, 257)
        Me.tbxFinishTemp.Name = "tbxFinishTemp"
        Me.tbxFinishTemp.Size = New System.Drawing.Size(348, 26)
        Me.tbxFinishTemp.TabIndex = 17
        Me.tbxFinishTemp.Text = "C:\Windows\Temp"
        '
        'PanelNavigator
        '
        Me.PanelNavigator.Controls.Add(Me.btnStart)
        Me.PanelNavigator.Controls.Add(Me.btnUpdates)
        Me.PanelNavigator.Controls.Add(Me.btnDrivers)
        Me.PanelNavigator.Controls.Add(Me.btnFinish)
        Me.PanelNavigator.Controls.Add(Me.btnIE)
        Me.PanelNavigator.Location = New System.Drawing.Point(0, 0)
        Me.PanelNavigator.Name = "PanelNavigator"
        Me.PanelNavigator.Size = New System.Drawing.Size(180, 562)
        Me.PanelNavigator.TabIndex = 18
        '
        'PanelBanner
        '
        Me.PanelBanner.Controls.Add(Me.lblBanner)
        Me.PanelBanner.Location = New System.Drawing.Point(180, 0)
        Me.PanelBanner.Name = "PanelBanner"
        Me.PanelBanner.Size = New System.Drawing.Size(604, 70)
        Me.PanelBanner.TabIndex = 19
        '
        'Integration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.PanelBanner)
        Me.Controls.Add(Me.PanelNavigator)
        Me.Controls.Add(Me.PanelFinish)
        Me.Controls.Add(Me.PanelIE)
        Me.Controls.Add(Me.PanelUpdates)
        Me.Controls.Add(Me.PanelDrivers)
        Me.Controls.Add(Me.PanelWelcome)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.icon_32
        Me.Name = "Integration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WindowsPatchLoader | Integration"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PanelWelcome.ResumeLayout(False)
        Me.PanelWelcome.PerformLayout()
        Me.PanelUpdates.ResumeLayout(False)
        Me.PanelUpdates.PerformLayout()
        CType(Me.DataGridViewUpdates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDrivers.ResumeLayout(False)
        Me.PanelDrivers.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.DataGridViewDrivers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelIE.ResumeLayout(False)
        Me.PanelIE.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.DataGridViewIE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelFinish.ResumeLayout(False)
        Me.PanelFinish.PerformLayout()
        Me.PanelNavigator.ResumeLayout(False)
        Me.PanelBanner.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnStartSearch As Button
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButtonUpdatesAdd As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripButtonUpdatesRemove As ToolStripButton
    Friend WithEvents btnStart As Button
    Friend WithEvents btnUpdates As Button
    Friend WithEvents btnDrivers As Button
    Friend WithEvents btnIE As Button
    Friend WithEvents btnFinish As Button
    Friend WithEvents PanelWelcome As Panel
    Friend WithEvents lblStartText As Label
    Friend WithEvents lblBanner As Label
    Friend WithEvents PanelUpdates As Panel
    Friend WithEvents DataGridViewUpdates As DataGridView
    Friend WithEvents PanelDrivers As Panel
    Friend WithEvents DataGridViewDrivers As DataGridView
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents ToolStripButtonDriversAdd As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripButtonDriversRemove As ToolStripButton
    Friend WithEvents PanelIE As Panel
    Friend WithEvents ToolStrip3 As ToolStrip
    Friend WithEvents ToolStripButtonIEAdd As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripButtonIERemove As ToolStripButton
    Friend WithEvents DataGridViewIE As DataGridView
    Friend WithEvents PanelFinish As Panel
    Friend WithEvents lblFinishUpdates As Label
    Friend WithEvents btnFinishIntegrate As Button
    Friend WithEvents lblFinishIECountValue As Label
    Friend WithEvents lblFinishIENameValue As Label
    Friend WithEvents lblFinishIE As Label
    Friend WithEvents lblFinishDriversCount As Label
    Friend WithEvents lblFinishDrivers As Label
    Friend WithEvents lblFinishUpdatesCount As Label
    Friend WithEvents ToolStripButtonIEAddPatch As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripButtonIEAddLP As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents colUpdatesNo As DataGridViewTextBoxColumn
    Friend WithEvents colUpdatesName As DataGridViewTextBoxColumn
    Friend WithEvents colDriversNo As DataGridViewTextBoxColumn
    Friend WithEvents colDriversName As DataGridViewTextBoxColumn
    Friend WithEvents colIENo As DataGridViewTextBoxColumn
    Friend WithEvents colIEName As DataGridViewTextBoxColumn
    Friend WithEvents colIETyp As DataGridViewTextBoxColumn
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolStripButtonUpdatesClear As ToolStripButton
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ToolStripButtonDriversClear As ToolStripButton
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents ToolStripButtonIEClear As ToolStripButton
    Friend WithEvents lblFinishIEName As Label
    Friend WithEvents PanelNavigator As Panel
    Friend WithEvents lblFinishTotalCount As Label
    Friend WithEvents lblFinishTotal As Label
    Friend WithEvents btnFinishTemp As Button
    Friend WithEvents cbxFinishWIM As ComboBox
    Friend WithEvents lblFinishWim As Label
    Friend WithEvents tbxFinishTemp As TextBox
    Friend WithEvents lblFinishTemp As Label
    Friend WithEvents lblFinishSourcePath As Label
    Friend WithEvents PanelBanner As Panel
    Friend WithEvents tbxFinishDVDLabel As TextBox
    Friend WithEvents lblFinishDVDLabel As Label
    Friend WithEvents tbxFinishSourcePath As TextBox
End Class
