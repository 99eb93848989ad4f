Partial Class InteropUserControl
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Window Form Designer
    'It can be modified using the Window Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InteropUserControl))
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.SplitContainerMain = New System.Windows.Forms.SplitContainer
        Me.lblExit = New System.Windows.Forms.Label
        Me.picExit = New System.Windows.Forms.PictureBox
        Me.picLogoMn = New System.Windows.Forms.PictureBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.tvwMainMenu = New System.Windows.Forms.TreeView
        Me.PanSettings = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkCustomExportList = New System.Windows.Forms.CheckedListBox
        Me.lblSettings = New System.Windows.Forms.Label
        Me.cmdApplySettings = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkPreserveColPos = New System.Windows.Forms.CheckBox
        Me.chkPreserveColWidth = New System.Windows.Forms.CheckBox
        Me.chkShowCQPricing = New System.Windows.Forms.CheckBox
        Me.chkShowAICols = New System.Windows.Forms.CheckBox
        Me.panelSearch = New System.Windows.Forms.Panel
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.lblVehSelected = New System.Windows.Forms.Label
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.TabVehicle = New System.Windows.Forms.TabPage
        Me.GBoxVehQ = New System.Windows.Forms.GroupBox
        Me.lstVehQualifiers = New System.Windows.Forms.ListView
        Me.cmdResetVehicle = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblFuel = New System.Windows.Forms.Label
        Me.lblDrive = New System.Windows.Forms.Label
        Me.lblEng = New System.Windows.Forms.Label
        Me.lblSubMd = New System.Windows.Forms.Label
        Me.lblMd = New System.Windows.Forms.Label
        Me.lblMk = New System.Windows.Forms.Label
        Me.lblYr = New System.Windows.Forms.Label
        Me.lblSelectQualifier = New System.Windows.Forms.Label
        Me.TabCategory = New System.Windows.Forms.TabPage
        Me.SplitContainerCat = New System.Windows.Forms.SplitContainer
        Me.lblCatInfoSel = New System.Windows.Forms.Label
        Me.grbPanel1 = New System.Windows.Forms.GroupBox
        Me.lblPartsSearchNote = New System.Windows.Forms.Label
        Me.lblPartsSearchNoteInterch = New System.Windows.Forms.Label
        Me.tvwCat = New System.Windows.Forms.TreeView
        Me.grbPanel2 = New System.Windows.Forms.GroupBox
        Me.chkDetViewExpCond = New System.Windows.Forms.CheckBox
        Me.tvwPartsViewDet = New System.Windows.Forms.TreeView
        Me.ctnMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemAddPartsToRO = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemAddLabourToRO = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemAddPartsToOrder = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemInsertPartFromInventory = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemPriceAndAvailability = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuPartDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripViewSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.MenuShowHideDALLANORColumnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuShowHideLORDARELPricingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.grdPV = New System.Windows.Forms.DataGridView
        Me.TabLabour = New System.Windows.Forms.TabPage
        Me.SplitContainerLab = New System.Windows.Forms.SplitContainer
        Me.grbPanel1Lab = New System.Windows.Forms.GroupBox
        Me.tvwLab = New System.Windows.Forms.TreeView
        Me.lblLaborSel = New System.Windows.Forms.Label
        Me.grbPanel2Lab = New System.Windows.Forms.GroupBox
        Me.grdLab = New System.Windows.Forms.DataGridView
        Me.cmdExport = New System.Windows.Forms.Button
        Me.TabSpecs = New System.Windows.Forms.TabPage
        Me.grbPanel1Specs = New System.Windows.Forms.GroupBox
        Me.grdSpec = New System.Windows.Forms.DataGridView
        Me.tvwSpecs = New System.Windows.Forms.TreeView
        Me.lblSpecs = New System.Windows.Forms.Label
        Me.TabRepair = New System.Windows.Forms.TabPage
        Me.TabTSB = New System.Windows.Forms.TabPage
        Me.TabOrder = New System.Windows.Forms.TabPage
        Me.grbOrder = New System.Windows.Forms.GroupBox
        Me.grdOrder = New System.Windows.Forms.DataGridView
        Me.cmbStores = New System.Windows.Forms.ComboBox
        Me.lblStore = New System.Windows.Forms.Label
        Me.cmdDismissOrder = New System.Windows.Forms.Button
        Me.lblOrder = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtMemo = New System.Windows.Forms.TextBox
        Me.RadButtonStock = New System.Windows.Forms.RadioButton
        Me.RadButtonRegular = New System.Windows.Forms.RadioButton
        Me.txtPurchaseOrder = New System.Windows.Forms.TextBox
        Me.lblPurchaseOrder = New System.Windows.Forms.Label
        Me.cmdConfirmAndPlaceOnRo = New System.Windows.Forms.Button
        Me.cmdConfirm = New System.Windows.Forms.Button
        Me.cmdPlaceOrderItemsOnRO = New System.Windows.Forms.Button
        Me.txtOrderTotal = New System.Windows.Forms.TextBox
        Me.lblOrderTotal = New System.Windows.Forms.Label
        Me.TabOrderTest = New System.Windows.Forms.TabPage
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBoxMemo = New System.Windows.Forms.TextBox
        Me.RadioButtonStock = New System.Windows.Forms.RadioButton
        Me.RadioButtonRegular = New System.Windows.Forms.RadioButton
        Me.TextBoxPurchaseOrder = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ButtonOrder = New System.Windows.Forms.Button
        Me.LabelFeatures = New System.Windows.Forms.Label
        Me.LabelServingStores = New System.Windows.Forms.Label
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBoxPartNumber4 = New System.Windows.Forms.TextBox
        Me.TextBoxLineCode4 = New System.Windows.Forms.TextBox
        Me.TextBoxPartNumber3 = New System.Windows.Forms.TextBox
        Me.TextBoxLineCode3 = New System.Windows.Forms.TextBox
        Me.TextBoxPartNumber2 = New System.Windows.Forms.TextBox
        Me.TextBoxLineCode2 = New System.Windows.Forms.TextBox
        Me.TextBoxPartNumber1 = New System.Windows.Forms.TextBox
        Me.TextBoxLineCode1 = New System.Windows.Forms.TextBox
        Me.ButtonGetPriceAvailability = New System.Windows.Forms.Button
        Me.ButtonGetLegacyCF = New System.Windows.Forms.Button
        Me.ButtonGetServingStores = New System.Windows.Forms.Button
        Me.ButtonGetFeatures = New System.Windows.Forms.Button
        Me.TabVehicle1 = New System.Windows.Forms.TabPage
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.lblvMk = New System.Windows.Forms.Label
        Me.lblvMd = New System.Windows.Forms.Label
        Me.lblvSubMd = New System.Windows.Forms.Label
        Me.lblvY = New System.Windows.Forms.Label
        Me.lblVehQualifiers = New System.Windows.Forms.Label
        Me.tvwVehQual = New System.Windows.Forms.TreeView
        Me.cmbvMd = New System.Windows.Forms.ComboBox
        Me.cmbvSubMd = New System.Windows.Forms.ComboBox
        Me.cmbvMk = New System.Windows.Forms.ComboBox
        Me.cmbvY = New System.Windows.Forms.ComboBox
        Me.TabVehInfo = New System.Windows.Forms.TabPage
        Me.grbVehInfo = New System.Windows.Forms.GroupBox
        Me.grdVehInfo = New System.Windows.Forms.DataGridView
        Me.TimerROStatus = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkUsePartsDesc = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.SplitContainerMain.Panel1.SuspendLayout()
        Me.SplitContainerMain.Panel2.SuspendLayout()
        Me.SplitContainerMain.SuspendLayout()
        CType(Me.picExit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogoMn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanSettings.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.panelSearch.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMain.SuspendLayout()
        Me.TabVehicle.SuspendLayout()
        Me.GBoxVehQ.SuspendLayout()
        Me.TabCategory.SuspendLayout()
        Me.SplitContainerCat.Panel1.SuspendLayout()
        Me.SplitContainerCat.Panel2.SuspendLayout()
        Me.SplitContainerCat.SuspendLayout()
        Me.grbPanel1.SuspendLayout()
        Me.grbPanel2.SuspendLayout()
        Me.ctnMenu.SuspendLayout()
        CType(Me.grdPV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabLabour.SuspendLayout()
        Me.SplitContainerLab.Panel1.SuspendLayout()
        Me.SplitContainerLab.Panel2.SuspendLayout()
        Me.SplitContainerLab.SuspendLayout()
        Me.grbPanel1Lab.SuspendLayout()
        Me.grbPanel2Lab.SuspendLayout()
        CType(Me.grdLab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSpecs.SuspendLayout()
        Me.grbPanel1Specs.SuspendLayout()
        CType(Me.grdSpec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabOrder.SuspendLayout()
        Me.grbOrder.SuspendLayout()
        CType(Me.grdOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabOrderTest.SuspendLayout()
        Me.TabVehicle1.SuspendLayout()
        Me.TabVehInfo.SuspendLayout()
        Me.grbVehInfo.SuspendLayout()
        CType(Me.grdVehInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainerMain
        '
        Me.SplitContainerMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerMain.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerMain.Name = "SplitContainerMain"
        '
        'SplitContainerMain.Panel1
        '
        Me.SplitContainerMain.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitContainerMain.Panel1.Controls.Add(Me.lblExit)
        Me.SplitContainerMain.Panel1.Controls.Add(Me.picExit)
        Me.SplitContainerMain.Panel1.Controls.Add(Me.picLogoMn)
        Me.SplitContainerMain.Panel1.Controls.Add(Me.Label8)
        Me.SplitContainerMain.Panel1.Controls.Add(Me.PictureBox1)
        Me.SplitContainerMain.Panel1.Controls.Add(Me.tvwMainMenu)
        '
        'SplitContainerMain.Panel2
        '
        Me.SplitContainerMain.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainerMain.Panel2.Controls.Add(Me.PanSettings)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.panelSearch)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.lblVehSelected)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.tabMain)
        Me.SplitContainerMain.Size = New System.Drawing.Size(936, 681)
        Me.SplitContainerMain.SplitterDistance = 158
        Me.SplitContainerMain.TabIndex = 0
        '
        'lblExit
        '
        Me.lblExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblExit.AutoSize = True
        Me.lblExit.BackColor = System.Drawing.Color.White
        Me.lblExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExit.ForeColor = System.Drawing.Color.Gray
        Me.lblExit.Location = New System.Drawing.Point(17, 637)
        Me.lblExit.Name = "lblExit"
        Me.lblExit.Size = New System.Drawing.Size(32, 16)
        Me.lblExit.TabIndex = 13
        Me.lblExit.Text = "Exit"
        '
        'picExit
        '
        Me.picExit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picExit.BackColor = System.Drawing.Color.White
        Me.picExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picExit.Location = New System.Drawing.Point(9, 632)
        Me.picExit.Name = "picExit"
        Me.picExit.Size = New System.Drawing.Size(135, 26)
        Me.picExit.TabIndex = 12
        Me.picExit.TabStop = False
        '
        'picLogoMn
        '
        Me.picLogoMn.BackColor = System.Drawing.Color.White
        Me.picLogoMn.Image = CType(resources.GetObject("picLogoMn.Image"), System.Drawing.Image)
        Me.picLogoMn.Location = New System.Drawing.Point(26, 0)
        Me.picLogoMn.Name = "picLogoMn"
        Me.picLogoMn.Size = New System.Drawing.Size(96, 60)
        Me.picLogoMn.TabIndex = 10
        Me.picLogoMn.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(164, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(17, 69)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 16)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Products"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(164, Byte), Integer))
        Me.PictureBox1.Location = New System.Drawing.Point(0, 64)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(157, 26)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'tvwMainMenu
        '
        Me.tvwMainMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvwMainMenu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvwMainMenu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tvwMainMenu.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvwMainMenu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.tvwMainMenu.Location = New System.Drawing.Point(9, 96)
        Me.tvwMainMenu.Name = "tvwMainMenu"
        Me.tvwMainMenu.ShowLines = False
        Me.tvwMainMenu.ShowNodeToolTips = True
        Me.tvwMainMenu.ShowPlusMinus = False
        Me.tvwMainMenu.ShowRootLines = False
        Me.tvwMainMenu.Size = New System.Drawing.Size(135, 309)
        Me.tvwMainMenu.TabIndex = 0
        '
        'PanSettings
        '
        Me.PanSettings.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanSettings.Controls.Add(Me.GroupBox3)
        Me.PanSettings.Controls.Add(Me.GroupBox2)
        Me.PanSettings.Controls.Add(Me.lblSettings)
        Me.PanSettings.Controls.Add(Me.cmdApplySettings)
        Me.PanSettings.Controls.Add(Me.GroupBox1)
        Me.PanSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanSettings.Location = New System.Drawing.Point(0, 0)
        Me.PanSettings.Name = "PanSettings"
        Me.PanSettings.Size = New System.Drawing.Size(774, 681)
        Me.PanSettings.TabIndex = 13
        Me.PanSettings.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.chkCustomExportList)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(29, 312)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(716, 129)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Part Information Export To Repair Order"
        '
        'chkCustomExportList
        '
        Me.chkCustomExportList.BackColor = System.Drawing.Color.WhiteSmoke
        Me.chkCustomExportList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.chkCustomExportList.FormattingEnabled = True
        Me.chkCustomExportList.Items.AddRange(New Object() {"Type  Description", "Position (Front,Rear,Left,Right ...)", "Manufacturer", "Notes"})
        Me.chkCustomExportList.Location = New System.Drawing.Point(36, 33)
        Me.chkCustomExportList.Name = "chkCustomExportList"
        Me.chkCustomExportList.Size = New System.Drawing.Size(311, 90)
        Me.chkCustomExportList.TabIndex = 3
        '
        'lblSettings
        '
        Me.lblSettings.AutoSize = True
        Me.lblSettings.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSettings.Location = New System.Drawing.Point(24, 18)
        Me.lblSettings.Name = "lblSettings"
        Me.lblSettings.Size = New System.Drawing.Size(86, 22)
        Me.lblSettings.TabIndex = 2
        Me.lblSettings.Text = "Settings"
        '
        'cmdApplySettings
        '
        Me.cmdApplySettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdApplySettings.Location = New System.Drawing.Point(23, 635)
        Me.cmdApplySettings.Name = "cmdApplySettings"
        Me.cmdApplySettings.Size = New System.Drawing.Size(102, 23)
        Me.cmdApplySettings.TabIndex = 1
        Me.cmdApplySettings.Text = "Apply"
        Me.cmdApplySettings.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chkPreserveColPos)
        Me.GroupBox1.Controls.Add(Me.chkPreserveColWidth)
        Me.GroupBox1.Controls.Add(Me.chkShowCQPricing)
        Me.GroupBox1.Controls.Add(Me.chkShowAICols)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(27, 58)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(718, 105)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parts View"
        '
        'chkPreserveColPos
        '
        Me.chkPreserveColPos.AutoSize = True
        Me.chkPreserveColPos.Location = New System.Drawing.Point(339, 53)
        Me.chkPreserveColPos.Name = "chkPreserveColPos"
        Me.chkPreserveColPos.Size = New System.Drawing.Size(190, 20)
        Me.chkPreserveColPos.TabIndex = 3
        Me.chkPreserveColPos.Text = "Preserve Column Position"
        Me.chkPreserveColPos.UseVisualStyleBackColor = True
        '
        'chkPreserveColWidth
        '
        Me.chkPreserveColWidth.AutoSize = True
        Me.chkPreserveColWidth.Location = New System.Drawing.Point(339, 32)
        Me.chkPreserveColWidth.Name = "chkPreserveColWidth"
        Me.chkPreserveColWidth.Size = New System.Drawing.Size(176, 20)
        Me.chkPreserveColWidth.TabIndex = 2
        Me.chkPreserveColWidth.Text = "Preserve Column Width"
        Me.chkPreserveColWidth.UseVisualStyleBackColor = True
        '
        'chkShowCQPricing
        '
        Me.chkShowCQPricing.AutoSize = True
        Me.chkShowCQPricing.Location = New System.Drawing.Point(38, 53)
        Me.chkShowCQPricing.Name = "chkShowCQPricing"
        Me.chkShowCQPricing.Size = New System.Drawing.Size(188, 20)
        Me.chkShowCQPricing.TabIndex = 1
        Me.chkShowCQPricing.Text = "Show LORDAREL Pricing"
        Me.chkShowCQPricing.UseVisualStyleBackColor = True
        '
        'chkShowAICols
        '
        Me.chkShowAICols.AutoSize = True
        Me.chkShowAICols.Location = New System.Drawing.Point(38, 32)
        Me.chkShowAICols.Name = "chkShowAICols"
        Me.chkShowAICols.Size = New System.Drawing.Size(178, 20)
        Me.chkShowAICols.TabIndex = 0
        Me.chkShowAICols.Text = "Show DALLANOR Columns"
        Me.chkShowAICols.UseVisualStyleBackColor = True
        '
        'panelSearch
        '
        Me.panelSearch.BackColor = System.Drawing.Color.White
        Me.panelSearch.Controls.Add(Me.picLogo)
        Me.panelSearch.Controls.Add(Me.cmdSearch)
        Me.panelSearch.Controls.Add(Me.txtSearch)
        Me.panelSearch.Location = New System.Drawing.Point(10, 3)
        Me.panelSearch.Name = "panelSearch"
        Me.panelSearch.Size = New System.Drawing.Size(764, 49)
        Me.panelSearch.TabIndex = 8
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.White
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(309, 3)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(56, 34)
        Me.picLogo.TabIndex = 10
        Me.picLogo.TabStop = False
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(225, 15)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(78, 22)
        Me.cmdSearch.TabIndex = 6
        Me.cmdSearch.Text = "Search"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(4, 16)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(215, 20)
        Me.txtSearch.TabIndex = 5
        '
        'lblVehSelected
        '
        Me.lblVehSelected.AutoSize = True
        Me.lblVehSelected.Location = New System.Drawing.Point(653, 39)
        Me.lblVehSelected.Name = "lblVehSelected"
        Me.lblVehSelected.Size = New System.Drawing.Size(45, 13)
        Me.lblVehSelected.TabIndex = 1
        Me.lblVehSelected.Text = "Vehicle:"
        Me.lblVehSelected.Visible = False
        '
        'tabMain
        '
        Me.tabMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabMain.Controls.Add(Me.TabVehicle)
        Me.tabMain.Controls.Add(Me.TabCategory)
        Me.tabMain.Controls.Add(Me.TabLabour)
        Me.tabMain.Controls.Add(Me.TabSpecs)
        Me.tabMain.Controls.Add(Me.TabRepair)
        Me.tabMain.Controls.Add(Me.TabTSB)
        Me.tabMain.Controls.Add(Me.TabOrder)
        Me.tabMain.Controls.Add(Me.TabOrderTest)
        Me.tabMain.Controls.Add(Me.TabVehicle1)
        Me.tabMain.Controls.Add(Me.TabVehInfo)
        Me.tabMain.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabMain.Location = New System.Drawing.Point(10, 54)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.Padding = New System.Drawing.Point(20, 3)
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(761, 618)
        Me.tabMain.TabIndex = 0
        '
        'TabVehicle
        '
        Me.TabVehicle.BackColor = System.Drawing.Color.White
        Me.TabVehicle.Controls.Add(Me.GBoxVehQ)
        Me.TabVehicle.Controls.Add(Me.cmdResetVehicle)
        Me.TabVehicle.Controls.Add(Me.Label9)
        Me.TabVehicle.Controls.Add(Me.lblFuel)
        Me.TabVehicle.Controls.Add(Me.lblDrive)
        Me.TabVehicle.Controls.Add(Me.lblEng)
        Me.TabVehicle.Controls.Add(Me.lblSubMd)
        Me.TabVehicle.Controls.Add(Me.lblMd)
        Me.TabVehicle.Controls.Add(Me.lblMk)
        Me.TabVehicle.Controls.Add(Me.lblYr)
        Me.TabVehicle.Controls.Add(Me.lblSelectQualifier)
        Me.TabVehicle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabVehicle.Location = New System.Drawing.Point(4, 24)
        Me.TabVehicle.Name = "TabVehicle"
        Me.TabVehicle.Padding = New System.Windows.Forms.Padding(3)
        Me.TabVehicle.Size = New System.Drawing.Size(753, 590)
        Me.TabVehicle.TabIndex = 8
        Me.TabVehicle.Text = "Vehicle"
        Me.TabVehicle.UseVisualStyleBackColor = True
        '
        'GBoxVehQ
        '
        Me.GBoxVehQ.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GBoxVehQ.BackColor = System.Drawing.Color.White
        Me.GBoxVehQ.Controls.Add(Me.lstVehQualifiers)
        Me.GBoxVehQ.Location = New System.Drawing.Point(7, 107)
        Me.GBoxVehQ.Name = "GBoxVehQ"
        Me.GBoxVehQ.Size = New System.Drawing.Size(743, 429)
        Me.GBoxVehQ.TabIndex = 13
        Me.GBoxVehQ.TabStop = False
        '
        'lstVehQualifiers
        '
        Me.lstVehQualifiers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstVehQualifiers.BackColor = System.Drawing.Color.White
        Me.lstVehQualifiers.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstVehQualifiers.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lstVehQualifiers.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstVehQualifiers.ForeColor = System.Drawing.Color.Blue
        Me.lstVehQualifiers.LabelWrap = False
        Me.lstVehQualifiers.Location = New System.Drawing.Point(6, 19)
        Me.lstVehQualifiers.MultiSelect = False
        Me.lstVehQualifiers.Name = "lstVehQualifiers"
        Me.lstVehQualifiers.Size = New System.Drawing.Size(731, 404)
        Me.lstVehQualifiers.TabIndex = 2
        Me.lstVehQualifiers.UseCompatibleStateImageBehavior = False
        Me.lstVehQualifiers.View = System.Windows.Forms.View.List
        '
        'cmdResetVehicle
        '
        Me.cmdResetVehicle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdResetVehicle.Location = New System.Drawing.Point(7, 553)
        Me.cmdResetVehicle.Name = "cmdResetVehicle"
        Me.cmdResetVehicle.Size = New System.Drawing.Size(96, 27)
        Me.cmdResetVehicle.TabIndex = 12
        Me.cmdResetVehicle.Text = "Reset Vehicle"
        Me.cmdResetVehicle.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(4, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 16)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Select Vehicle"
        '
        'lblFuel
        '
        Me.lblFuel.AutoSize = True
        Me.lblFuel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFuel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFuel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFuel.Location = New System.Drawing.Point(122, 60)
        Me.lblFuel.Name = "lblFuel"
        Me.lblFuel.Size = New System.Drawing.Size(31, 15)
        Me.lblFuel.TabIndex = 10
        Me.lblFuel.Text = "Fule"
        Me.lblFuel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDrive
        '
        Me.lblDrive.AutoSize = True
        Me.lblDrive.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDrive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDrive.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDrive.Location = New System.Drawing.Point(63, 60)
        Me.lblDrive.Name = "lblDrive"
        Me.lblDrive.Size = New System.Drawing.Size(35, 15)
        Me.lblDrive.TabIndex = 9
        Me.lblDrive.Text = "Drive"
        Me.lblDrive.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEng
        '
        Me.lblEng.AutoSize = True
        Me.lblEng.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblEng.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEng.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblEng.Location = New System.Drawing.Point(6, 60)
        Me.lblEng.Name = "lblEng"
        Me.lblEng.Size = New System.Drawing.Size(31, 15)
        Me.lblEng.TabIndex = 8
        Me.lblEng.Text = "1.24"
        Me.lblEng.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSubMd
        '
        Me.lblSubMd.AutoSize = True
        Me.lblSubMd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSubMd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubMd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSubMd.Location = New System.Drawing.Point(167, 35)
        Me.lblSubMd.Name = "lblSubMd"
        Me.lblSubMd.Size = New System.Drawing.Size(22, 15)
        Me.lblSubMd.TabIndex = 7
        Me.lblSubMd.Text = "EL"
        Me.lblSubMd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMd
        '
        Me.lblMd.AutoSize = True
        Me.lblMd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMd.Location = New System.Drawing.Point(122, 35)
        Me.lblMd.Name = "lblMd"
        Me.lblMd.Size = New System.Drawing.Size(33, 15)
        Me.lblMd.TabIndex = 6
        Me.lblMd.Text = "Civic"
        Me.lblMd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMk
        '
        Me.lblMk.AutoSize = True
        Me.lblMk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMk.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMk.Location = New System.Drawing.Point(63, 35)
        Me.lblMk.Name = "lblMk"
        Me.lblMk.Size = New System.Drawing.Size(44, 15)
        Me.lblMk.TabIndex = 5
        Me.lblMk.Text = "Honda"
        Me.lblMk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblYr
        '
        Me.lblYr.AutoSize = True
        Me.lblYr.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblYr.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblYr.Location = New System.Drawing.Point(6, 35)
        Me.lblYr.Name = "lblYr"
        Me.lblYr.Size = New System.Drawing.Size(35, 15)
        Me.lblYr.TabIndex = 4
        Me.lblYr.Text = "1998"
        Me.lblYr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSelectQualifier
        '
        Me.lblSelectQualifier.AutoSize = True
        Me.lblSelectQualifier.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectQualifier.ForeColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.lblSelectQualifier.Location = New System.Drawing.Point(4, 88)
        Me.lblSelectQualifier.Name = "lblSelectQualifier"
        Me.lblSelectQualifier.Size = New System.Drawing.Size(107, 16)
        Me.lblSelectQualifier.TabIndex = 3
        Me.lblSelectQualifier.Text = "Select Qualifier"
        '
        'TabCategory
        '
        Me.TabCategory.BackColor = System.Drawing.Color.White
        Me.TabCategory.Controls.Add(Me.SplitContainerCat)
        Me.TabCategory.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabCategory.Location = New System.Drawing.Point(4, 24)
        Me.TabCategory.Name = "TabCategory"
        Me.TabCategory.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCategory.Size = New System.Drawing.Size(753, 590)
        Me.TabCategory.TabIndex = 2
        Me.TabCategory.Text = "Catalog"
        Me.TabCategory.UseVisualStyleBackColor = True
        '
        'SplitContainerCat
        '
        Me.SplitContainerCat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerCat.Location = New System.Drawing.Point(6, 6)
        Me.SplitContainerCat.Name = "SplitContainerCat"
        Me.SplitContainerCat.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerCat.Panel1
        '
        Me.SplitContainerCat.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitContainerCat.Panel1.Controls.Add(Me.lblCatInfoSel)
        Me.SplitContainerCat.Panel1.Controls.Add(Me.grbPanel1)
        '
        'SplitContainerCat.Panel2
        '
        Me.SplitContainerCat.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainerCat.Panel2.Controls.Add(Me.grbPanel2)
        Me.SplitContainerCat.Size = New System.Drawing.Size(741, 578)
        Me.SplitContainerCat.SplitterDistance = 189
        Me.SplitContainerCat.TabIndex = 2
        '
        'lblCatInfoSel
        '
        Me.lblCatInfoSel.AutoSize = True
        Me.lblCatInfoSel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCatInfoSel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.lblCatInfoSel.Location = New System.Drawing.Point(0, 7)
        Me.lblCatInfoSel.Name = "lblCatInfoSel"
        Me.lblCatInfoSel.Size = New System.Drawing.Size(65, 16)
        Me.lblCatInfoSel.TabIndex = 18
        Me.lblCatInfoSel.Text = "Category"
        '
        'grbPanel1
        '
        Me.grbPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbPanel1.BackColor = System.Drawing.Color.White
        Me.grbPanel1.Controls.Add(Me.lblPartsSearchNote)
        Me.grbPanel1.Controls.Add(Me.lblPartsSearchNoteInterch)
        Me.grbPanel1.Controls.Add(Me.tvwCat)
        Me.grbPanel1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbPanel1.Location = New System.Drawing.Point(0, 26)
        Me.grbPanel1.Name = "grbPanel1"
        Me.grbPanel1.Size = New System.Drawing.Size(741, 160)
        Me.grbPanel1.TabIndex = 13
        Me.grbPanel1.TabStop = False
        '
        'lblPartsSearchNote
        '
        Me.lblPartsSearchNote.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPartsSearchNote.AutoSize = True
        Me.lblPartsSearchNote.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartsSearchNote.Location = New System.Drawing.Point(6, 10)
        Me.lblPartsSearchNote.Name = "lblPartsSearchNote"
        Me.lblPartsSearchNote.Size = New System.Drawing.Size(599, 30)
        Me.lblPartsSearchNote.TabIndex = 19
        Me.lblPartsSearchNote.Text = "This function uses wild card technology to search your suppliers system for part " & _
            "numbers without line codes." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please review parts carefully before ordering as there ma" & _
            "y be several matches. "
        Me.lblPartsSearchNote.Visible = False
        '
        'lblPartsSearchNoteInterch
        '
        Me.lblPartsSearchNoteInterch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPartsSearchNoteInterch.AutoSize = True
        Me.lblPartsSearchNoteInterch.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartsSearchNoteInterch.Location = New System.Drawing.Point(6, 77)
        Me.lblPartsSearchNoteInterch.Name = "lblPartsSearchNoteInterch"
        Me.lblPartsSearchNoteInterch.Size = New System.Drawing.Size(644, 75)
        Me.lblPartsSearchNoteInterch.TabIndex = 18
        Me.lblPartsSearchNoteInterch.Text = resources.GetString("lblPartsSearchNoteInterch.Text")
        Me.lblPartsSearchNoteInterch.Visible = False
        '
        'tvwCat
        '
        Me.tvwCat.BackColor = System.Drawing.Color.White
        Me.tvwCat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvwCat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwCat.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvwCat.Location = New System.Drawing.Point(3, 17)
        Me.tvwCat.Name = "tvwCat"
        Me.tvwCat.Size = New System.Drawing.Size(735, 140)
        Me.tvwCat.TabIndex = 1
        '
        'grbPanel2
        '
        Me.grbPanel2.BackColor = System.Drawing.Color.White
        Me.grbPanel2.Controls.Add(Me.chkDetViewExpCond)
        Me.grbPanel2.Controls.Add(Me.tvwPartsViewDet)
        Me.grbPanel2.Controls.Add(Me.grdPV)
        Me.grbPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbPanel2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbPanel2.Location = New System.Drawing.Point(0, 0)
        Me.grbPanel2.Name = "grbPanel2"
        Me.grbPanel2.Size = New System.Drawing.Size(741, 385)
        Me.grbPanel2.TabIndex = 2
        Me.grbPanel2.TabStop = False
        '
        'chkDetViewExpCond
        '
        Me.chkDetViewExpCond.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkDetViewExpCond.AutoSize = True
        Me.chkDetViewExpCond.Checked = True
        Me.chkDetViewExpCond.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDetViewExpCond.Location = New System.Drawing.Point(9, 358)
        Me.chkDetViewExpCond.Name = "chkDetViewExpCond"
        Me.chkDetViewExpCond.Size = New System.Drawing.Size(180, 19)
        Me.chkDetViewExpCond.TabIndex = 4
        Me.chkDetViewExpCond.Text = "View results in detailed view"
        Me.chkDetViewExpCond.UseVisualStyleBackColor = True
        '
        'tvwPartsViewDet
        '
        Me.tvwPartsViewDet.BackColor = System.Drawing.Color.White
        Me.tvwPartsViewDet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvwPartsViewDet.CheckBoxes = True
        Me.tvwPartsViewDet.ContextMenuStrip = Me.ctnMenu
        Me.tvwPartsViewDet.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvwPartsViewDet.Location = New System.Drawing.Point(3, 17)
        Me.tvwPartsViewDet.Name = "tvwPartsViewDet"
        Me.tvwPartsViewDet.Size = New System.Drawing.Size(735, 335)
        Me.tvwPartsViewDet.TabIndex = 3
        '
        'ctnMenu
        '
        Me.ctnMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemAddPartsToRO, Me.MenuItemAddLabourToRO, Me.MenuItemAddPartsToOrder, Me.MenuItemInsertPartFromInventory, Me.MenuItemPriceAndAvailability, Me.MenuPartDetailsToolStripMenuItem, Me.ToolStripViewSeparator, Me.MenuShowHideDALLANORColumnsToolStripMenuItem, Me.MenuShowHideLORDARELPricingToolStripMenuItem})
        Me.ctnMenu.Name = "ctnMenu"
        Me.ctnMenu.Size = New System.Drawing.Size(242, 186)
        '
        'MenuItemAddPartsToRO
        '
        Me.MenuItemAddPartsToRO.Enabled = False
        Me.MenuItemAddPartsToRO.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuItemAddPartsToRO.Name = "MenuItemAddPartsToRO"
        Me.MenuItemAddPartsToRO.Size = New System.Drawing.Size(241, 22)
        Me.MenuItemAddPartsToRO.Text = "Place Selected Parts On RO"
        '
        'MenuItemAddLabourToRO
        '
        Me.MenuItemAddLabourToRO.Enabled = False
        Me.MenuItemAddLabourToRO.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuItemAddLabourToRO.Name = "MenuItemAddLabourToRO"
        Me.MenuItemAddLabourToRO.Size = New System.Drawing.Size(241, 22)
        Me.MenuItemAddLabourToRO.Text = "Place Selected Labour On RO"
        '
        'MenuItemAddPartsToOrder
        '
        Me.MenuItemAddPartsToOrder.Enabled = False
        Me.MenuItemAddPartsToOrder.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuItemAddPartsToOrder.Name = "MenuItemAddPartsToOrder"
        Me.MenuItemAddPartsToOrder.Size = New System.Drawing.Size(241, 22)
        Me.MenuItemAddPartsToOrder.Text = "Add Selected Parts To Order"
        '
        'MenuItemInsertPartFromInventory
        '
        Me.MenuItemInsertPartFromInventory.Enabled = False
        Me.MenuItemInsertPartFromInventory.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.MenuItemInsertPartFromInventory.Name = "MenuItemInsertPartFromInventory"
        Me.MenuItemInsertPartFromInventory.Size = New System.Drawing.Size(241, 22)
        Me.MenuItemInsertPartFromInventory.Text = "Insert Part From Inventory"
        '
        'MenuItemPriceAndAvailability
        '
        Me.MenuItemPriceAndAvailability.Enabled = False
        Me.MenuItemPriceAndAvailability.Name = "MenuItemPriceAndAvailability"
        Me.MenuItemPriceAndAvailability.Size = New System.Drawing.Size(241, 22)
        Me.MenuItemPriceAndAvailability.Text = "Get Price And Availability"
        '
        'MenuPartDetailsToolStripMenuItem
        '
        Me.MenuPartDetailsToolStripMenuItem.Enabled = False
        Me.MenuPartDetailsToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuPartDetailsToolStripMenuItem.Name = "MenuPartDetailsToolStripMenuItem"
        Me.MenuPartDetailsToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.MenuPartDetailsToolStripMenuItem.Text = "Part Details"
        '
        'ToolStripViewSeparator
        '
        Me.ToolStripViewSeparator.Name = "ToolStripViewSeparator"
        Me.ToolStripViewSeparator.Size = New System.Drawing.Size(238, 6)
        Me.ToolStripViewSeparator.Visible = False
        '
        'MenuShowHideDALLANORColumnsToolStripMenuItem
        '
        Me.MenuShowHideDALLANORColumnsToolStripMenuItem.Name = "MenuShowHideDALLANORColumnsToolStripMenuItem"
        Me.MenuShowHideDALLANORColumnsToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.MenuShowHideDALLANORColumnsToolStripMenuItem.Text = "Show / Hide DALLANOR Columns"
        Me.MenuShowHideDALLANORColumnsToolStripMenuItem.Visible = False
        '
        'MenuShowHideLORDARELPricingToolStripMenuItem
        '
        Me.MenuShowHideLORDARELPricingToolStripMenuItem.Name = "MenuShowHideLORDARELPricingToolStripMenuItem"
        Me.MenuShowHideLORDARELPricingToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.MenuShowHideLORDARELPricingToolStripMenuItem.Text = "Show / Hide LORDAREL Pricing"
        Me.MenuShowHideLORDARELPricingToolStripMenuItem.Visible = False
        '
        'grdPV
        '
        Me.grdPV.AllowUserToAddRows = False
        Me.grdPV.AllowUserToDeleteRows = False
        Me.grdPV.AllowUserToOrderColumns = True
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.grdPV.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle21
        Me.grdPV.BackgroundColor = System.Drawing.Color.White
        Me.grdPV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdPV.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.grdPV.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle22.Padding = New System.Windows.Forms.Padding(5)
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdPV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.grdPV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(228, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(228, Byte), Integer))
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdPV.DefaultCellStyle = DataGridViewCellStyle10
        Me.grdPV.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grdPV.Location = New System.Drawing.Point(3, 17)
        Me.grdPV.MultiSelect = False
        Me.grdPV.Name = "grdPV"
        Me.grdPV.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdPV.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdPV.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.grdPV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdPV.Size = New System.Drawing.Size(735, 335)
        Me.grdPV.TabIndex = 2
        '
        'TabLabour
        '
        Me.TabLabour.BackColor = System.Drawing.Color.White
        Me.TabLabour.Controls.Add(Me.SplitContainerLab)
        Me.TabLabour.Controls.Add(Me.cmdExport)
        Me.TabLabour.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabLabour.Location = New System.Drawing.Point(4, 24)
        Me.TabLabour.Name = "TabLabour"
        Me.TabLabour.Padding = New System.Windows.Forms.Padding(3)
        Me.TabLabour.Size = New System.Drawing.Size(753, 590)
        Me.TabLabour.TabIndex = 3
        Me.TabLabour.Text = "Labour"
        Me.TabLabour.UseVisualStyleBackColor = True
        '
        'SplitContainerLab
        '
        Me.SplitContainerLab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerLab.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainerLab.Name = "SplitContainerLab"
        Me.SplitContainerLab.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerLab.Panel1
        '
        Me.SplitContainerLab.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitContainerLab.Panel1.Controls.Add(Me.grbPanel1Lab)
        Me.SplitContainerLab.Panel1.Controls.Add(Me.lblLaborSel)
        '
        'SplitContainerLab.Panel2
        '
        Me.SplitContainerLab.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainerLab.Panel2.Controls.Add(Me.grbPanel2Lab)
        Me.SplitContainerLab.Size = New System.Drawing.Size(747, 584)
        Me.SplitContainerLab.SplitterDistance = 234
        Me.SplitContainerLab.TabIndex = 4
        '
        'grbPanel1Lab
        '
        Me.grbPanel1Lab.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbPanel1Lab.BackColor = System.Drawing.Color.White
        Me.grbPanel1Lab.Controls.Add(Me.tvwLab)
        Me.grbPanel1Lab.Location = New System.Drawing.Point(0, 26)
        Me.grbPanel1Lab.Name = "grbPanel1Lab"
        Me.grbPanel1Lab.Size = New System.Drawing.Size(744, 205)
        Me.grbPanel1Lab.TabIndex = 3
        Me.grbPanel1Lab.TabStop = False
        '
        'tvwLab
        '
        Me.tvwLab.BackColor = System.Drawing.Color.White
        Me.tvwLab.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvwLab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwLab.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvwLab.Location = New System.Drawing.Point(3, 16)
        Me.tvwLab.Name = "tvwLab"
        Me.tvwLab.Size = New System.Drawing.Size(738, 186)
        Me.tvwLab.TabIndex = 2
        '
        'lblLaborSel
        '
        Me.lblLaborSel.AutoSize = True
        Me.lblLaborSel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLaborSel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.lblLaborSel.Location = New System.Drawing.Point(3, 10)
        Me.lblLaborSel.Name = "lblLaborSel"
        Me.lblLaborSel.Size = New System.Drawing.Size(53, 16)
        Me.lblLaborSel.TabIndex = 2
        Me.lblLaborSel.Text = "Labour"
        '
        'grbPanel2Lab
        '
        Me.grbPanel2Lab.Controls.Add(Me.grdLab)
        Me.grbPanel2Lab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grbPanel2Lab.Location = New System.Drawing.Point(0, 0)
        Me.grbPanel2Lab.Name = "grbPanel2Lab"
        Me.grbPanel2Lab.Size = New System.Drawing.Size(747, 346)
        Me.grbPanel2Lab.TabIndex = 4
        Me.grbPanel2Lab.TabStop = False
        '
        'grdLab
        '
        Me.grdLab.AllowUserToAddRows = False
        Me.grdLab.AllowUserToDeleteRows = False
        Me.grdLab.AllowUserToOrderColumns = True
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdLab.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.grdLab.BackgroundColor = System.Drawing.Color.White
        Me.grdLab.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdLab.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.grdLab.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle14.Padding = New System.Windows.Forms.Padding(5)
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdLab.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.grdLab.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdLab.ContextMenuStrip = Me.ctnMenu
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle53.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle53.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle53.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle53.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(253, Byte), Integer))
        DataGridViewCellStyle53.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle53.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdLab.DefaultCellStyle = DataGridViewCellStyle53
        Me.grdLab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdLab.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grdLab.Location = New System.Drawing.Point(3, 16)
        Me.grdLab.Name = "grdLab"
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle54.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle54.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle54.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle54.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(253, Byte), Integer))
        DataGridViewCellStyle54.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle54.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdLab.RowHeadersDefaultCellStyle = DataGridViewCellStyle54
        Me.grdLab.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdLab.Size = New System.Drawing.Size(741, 327)
        Me.grdLab.TabIndex = 4
        '
        'cmdExport
        '
        Me.cmdExport.Location = New System.Drawing.Point(603, 545)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(113, 23)
        Me.cmdExport.TabIndex = 3
        Me.cmdExport.Text = "Export"
        Me.cmdExport.UseVisualStyleBackColor = True
        '
        'TabSpecs
        '
        Me.TabSpecs.Controls.Add(Me.grbPanel1Specs)
        Me.TabSpecs.Controls.Add(Me.lblSpecs)
        Me.TabSpecs.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabSpecs.Location = New System.Drawing.Point(4, 24)
        Me.TabSpecs.Name = "TabSpecs"
        Me.TabSpecs.Padding = New System.Windows.Forms.Padding(3)
        Me.TabSpecs.Size = New System.Drawing.Size(753, 590)
        Me.TabSpecs.TabIndex = 4
        Me.TabSpecs.Text = "Specifications"
        Me.TabSpecs.UseVisualStyleBackColor = True
        '
        'grbPanel1Specs
        '
        Me.grbPanel1Specs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbPanel1Specs.BackColor = System.Drawing.Color.White
        Me.grbPanel1Specs.Controls.Add(Me.grdSpec)
        Me.grbPanel1Specs.Controls.Add(Me.tvwSpecs)
        Me.grbPanel1Specs.Location = New System.Drawing.Point(0, 26)
        Me.grbPanel1Specs.Name = "grbPanel1Specs"
        Me.grbPanel1Specs.Size = New System.Drawing.Size(744, 554)
        Me.grbPanel1Specs.TabIndex = 5
        Me.grbPanel1Specs.TabStop = False
        '
        'grdSpec
        '
        Me.grdSpec.AllowUserToAddRows = False
        Me.grdSpec.AllowUserToDeleteRows = False
        Me.grdSpec.AllowUserToOrderColumns = True
        Me.grdSpec.BackgroundColor = System.Drawing.Color.White
        Me.grdSpec.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdSpec.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSpec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdSpec.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grdSpec.Location = New System.Drawing.Point(3, 16)
        Me.grdSpec.Name = "grdSpec"
        Me.grdSpec.Size = New System.Drawing.Size(738, 535)
        Me.grdSpec.TabIndex = 4
        '
        'tvwSpecs
        '
        Me.tvwSpecs.BackColor = System.Drawing.Color.White
        Me.tvwSpecs.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvwSpecs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwSpecs.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvwSpecs.Location = New System.Drawing.Point(3, 16)
        Me.tvwSpecs.Name = "tvwSpecs"
        Me.tvwSpecs.Size = New System.Drawing.Size(738, 535)
        Me.tvwSpecs.TabIndex = 2
        '
        'lblSpecs
        '
        Me.lblSpecs.AutoSize = True
        Me.lblSpecs.BackColor = System.Drawing.Color.White
        Me.lblSpecs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.lblSpecs.Location = New System.Drawing.Point(3, 10)
        Me.lblSpecs.Name = "lblSpecs"
        Me.lblSpecs.Size = New System.Drawing.Size(97, 16)
        Me.lblSpecs.TabIndex = 4
        Me.lblSpecs.Text = "Specifications"
        '
        'TabRepair
        '
        Me.TabRepair.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabRepair.Location = New System.Drawing.Point(4, 24)
        Me.TabRepair.Name = "TabRepair"
        Me.TabRepair.Size = New System.Drawing.Size(753, 590)
        Me.TabRepair.TabIndex = 5
        Me.TabRepair.Text = "Repair"
        Me.TabRepair.UseVisualStyleBackColor = True
        '
        'TabTSB
        '
        Me.TabTSB.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabTSB.Location = New System.Drawing.Point(4, 24)
        Me.TabTSB.Name = "TabTSB"
        Me.TabTSB.Size = New System.Drawing.Size(753, 590)
        Me.TabTSB.TabIndex = 6
        Me.TabTSB.Text = "TSB / Recall"
        Me.TabTSB.UseVisualStyleBackColor = True
        '
        'TabOrder
        '
        Me.TabOrder.BackColor = System.Drawing.Color.White
        Me.TabOrder.Controls.Add(Me.grbOrder)
        Me.TabOrder.Controls.Add(Me.cmbStores)
        Me.TabOrder.Controls.Add(Me.lblStore)
        Me.TabOrder.Controls.Add(Me.cmdDismissOrder)
        Me.TabOrder.Controls.Add(Me.lblOrder)
        Me.TabOrder.Controls.Add(Me.Label7)
        Me.TabOrder.Controls.Add(Me.txtMemo)
        Me.TabOrder.Controls.Add(Me.RadButtonStock)
        Me.TabOrder.Controls.Add(Me.RadButtonRegular)
        Me.TabOrder.Controls.Add(Me.txtPurchaseOrder)
        Me.TabOrder.Controls.Add(Me.lblPurchaseOrder)
        Me.TabOrder.Controls.Add(Me.cmdConfirmAndPlaceOnRo)
        Me.TabOrder.Controls.Add(Me.cmdConfirm)
        Me.TabOrder.Controls.Add(Me.cmdPlaceOrderItemsOnRO)
        Me.TabOrder.Controls.Add(Me.txtOrderTotal)
        Me.TabOrder.Controls.Add(Me.lblOrderTotal)
        Me.TabOrder.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabOrder.Location = New System.Drawing.Point(4, 24)
        Me.TabOrder.Name = "TabOrder"
        Me.TabOrder.Size = New System.Drawing.Size(753, 590)
        Me.TabOrder.TabIndex = 7
        Me.TabOrder.Text = "Order"
        Me.TabOrder.UseVisualStyleBackColor = True
        '
        'grbOrder
        '
        Me.grbOrder.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbOrder.BackColor = System.Drawing.Color.White
        Me.grbOrder.Controls.Add(Me.grdOrder)
        Me.grbOrder.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbOrder.Location = New System.Drawing.Point(10, 80)
        Me.grbOrder.Name = "grbOrder"
        Me.grbOrder.Size = New System.Drawing.Size(730, 404)
        Me.grbOrder.TabIndex = 111
        Me.grbOrder.TabStop = False
        '
        'grdOrder
        '
        Me.grdOrder.AllowUserToAddRows = False
        Me.grdOrder.AllowUserToDeleteRows = False
        Me.grdOrder.AllowUserToOrderColumns = True
        DataGridViewCellStyle46.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle46.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle46.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdOrder.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle46
        Me.grdOrder.BackgroundColor = System.Drawing.Color.White
        Me.grdOrder.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdOrder.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.grdOrder.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle47.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        DataGridViewCellStyle47.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle47.Padding = New System.Windows.Forms.Padding(5)
        DataGridViewCellStyle47.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle47.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle47.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdOrder.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle47
        Me.grdOrder.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdOrder.ContextMenuStrip = Me.ctnMenu
        Me.grdOrder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdOrder.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grdOrder.Location = New System.Drawing.Point(3, 17)
        Me.grdOrder.MultiSelect = False
        Me.grdOrder.Name = "grdOrder"
        Me.grdOrder.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle48.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle48.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(249, Byte), Integer))
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle48.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdOrder.RowHeadersDefaultCellStyle = DataGridViewCellStyle48
        DataGridViewCellStyle49.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle49.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdOrder.RowsDefaultCellStyle = DataGridViewCellStyle49
        Me.grdOrder.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdOrder.Size = New System.Drawing.Size(724, 384)
        Me.grdOrder.TabIndex = 5
        '
        'cmbStores
        '
        Me.cmbStores.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStores.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStores.FormattingEnabled = True
        Me.cmbStores.Location = New System.Drawing.Point(67, 9)
        Me.cmbStores.Name = "cmbStores"
        Me.cmbStores.Size = New System.Drawing.Size(101, 24)
        Me.cmbStores.TabIndex = 110
        '
        'lblStore
        '
        Me.lblStore.AutoSize = True
        Me.lblStore.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStore.ForeColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.lblStore.Location = New System.Drawing.Point(7, 18)
        Me.lblStore.Name = "lblStore"
        Me.lblStore.Size = New System.Drawing.Size(54, 16)
        Me.lblStore.TabIndex = 109
        Me.lblStore.Text = "Store #:"
        '
        'cmdDismissOrder
        '
        Me.cmdDismissOrder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdDismissOrder.Location = New System.Drawing.Point(10, 553)
        Me.cmdDismissOrder.Name = "cmdDismissOrder"
        Me.cmdDismissOrder.Size = New System.Drawing.Size(179, 26)
        Me.cmdDismissOrder.TabIndex = 108
        Me.cmdDismissOrder.Text = "Dismiss Order"
        Me.cmdDismissOrder.UseVisualStyleBackColor = True
        '
        'lblOrder
        '
        Me.lblOrder.AutoSize = True
        Me.lblOrder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.lblOrder.Location = New System.Drawing.Point(7, 44)
        Me.lblOrder.Name = "lblOrder"
        Me.lblOrder.Size = New System.Drawing.Size(44, 16)
        Me.lblOrder.TabIndex = 107
        Me.lblOrder.Text = "Order:"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(308, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 14)
        Me.Label7.TabIndex = 106
        Me.Label7.Text = "Memo :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.UseMnemonic = False
        '
        'txtMemo
        '
        Me.txtMemo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMemo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMemo.Location = New System.Drawing.Point(355, 40)
        Me.txtMemo.MaxLength = 30
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Size = New System.Drawing.Size(382, 20)
        Me.txtMemo.TabIndex = 104
        '
        'RadButtonStock
        '
        Me.RadButtonStock.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButtonStock.AutoSize = True
        Me.RadButtonStock.Enabled = False
        Me.RadButtonStock.Location = New System.Drawing.Point(424, 15)
        Me.RadButtonStock.Name = "RadButtonStock"
        Me.RadButtonStock.Size = New System.Drawing.Size(52, 18)
        Me.RadButtonStock.TabIndex = 102
        Me.RadButtonStock.Text = "Stock"
        Me.RadButtonStock.UseVisualStyleBackColor = True
        '
        'RadButtonRegular
        '
        Me.RadButtonRegular.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButtonRegular.AutoSize = True
        Me.RadButtonRegular.Checked = True
        Me.RadButtonRegular.Location = New System.Drawing.Point(355, 15)
        Me.RadButtonRegular.Name = "RadButtonRegular"
        Me.RadButtonRegular.Size = New System.Drawing.Size(62, 18)
        Me.RadButtonRegular.TabIndex = 101
        Me.RadButtonRegular.TabStop = True
        Me.RadButtonRegular.Text = "Regular"
        Me.RadButtonRegular.UseVisualStyleBackColor = True
        '
        'txtPurchaseOrder
        '
        Me.txtPurchaseOrder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPurchaseOrder.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPurchaseOrder.Location = New System.Drawing.Point(585, 14)
        Me.txtPurchaseOrder.MaxLength = 30
        Me.txtPurchaseOrder.Name = "txtPurchaseOrder"
        Me.txtPurchaseOrder.Size = New System.Drawing.Size(152, 20)
        Me.txtPurchaseOrder.TabIndex = 103
        '
        'lblPurchaseOrder
        '
        Me.lblPurchaseOrder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPurchaseOrder.AutoSize = True
        Me.lblPurchaseOrder.Location = New System.Drawing.Point(492, 17)
        Me.lblPurchaseOrder.Name = "lblPurchaseOrder"
        Me.lblPurchaseOrder.Size = New System.Drawing.Size(90, 14)
        Me.lblPurchaseOrder.TabIndex = 105
        Me.lblPurchaseOrder.Text = "Purchase Order :"
        Me.lblPurchaseOrder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPurchaseOrder.UseMnemonic = False
        '
        'cmdConfirmAndPlaceOnRo
        '
        Me.cmdConfirmAndPlaceOnRo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdConfirmAndPlaceOnRo.Location = New System.Drawing.Point(358, 553)
        Me.cmdConfirmAndPlaceOnRo.Name = "cmdConfirmAndPlaceOnRo"
        Me.cmdConfirmAndPlaceOnRo.Size = New System.Drawing.Size(224, 26)
        Me.cmdConfirmAndPlaceOnRo.TabIndex = 9
        Me.cmdConfirmAndPlaceOnRo.Text = "Confirm Order And Place Items On RO"
        Me.cmdConfirmAndPlaceOnRo.UseVisualStyleBackColor = True
        '
        'cmdConfirm
        '
        Me.cmdConfirm.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdConfirm.Location = New System.Drawing.Point(588, 553)
        Me.cmdConfirm.Name = "cmdConfirm"
        Me.cmdConfirm.Size = New System.Drawing.Size(152, 26)
        Me.cmdConfirm.TabIndex = 8
        Me.cmdConfirm.Text = "Confirm Order"
        Me.cmdConfirm.UseVisualStyleBackColor = True
        '
        'cmdPlaceOrderItemsOnRO
        '
        Me.cmdPlaceOrderItemsOnRO.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPlaceOrderItemsOnRO.Location = New System.Drawing.Point(7, 504)
        Me.cmdPlaceOrderItemsOnRO.Name = "cmdPlaceOrderItemsOnRO"
        Me.cmdPlaceOrderItemsOnRO.Size = New System.Drawing.Size(182, 26)
        Me.cmdPlaceOrderItemsOnRO.TabIndex = 7
        Me.cmdPlaceOrderItemsOnRO.Text = "Place Items On RO And Exit"
        Me.cmdPlaceOrderItemsOnRO.UseVisualStyleBackColor = True
        '
        'txtOrderTotal
        '
        Me.txtOrderTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrderTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrderTotal.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderTotal.Location = New System.Drawing.Point(588, 508)
        Me.txtOrderTotal.Name = "txtOrderTotal"
        Me.txtOrderTotal.ReadOnly = True
        Me.txtOrderTotal.Size = New System.Drawing.Size(152, 22)
        Me.txtOrderTotal.TabIndex = 6
        Me.txtOrderTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOrderTotal
        '
        Me.lblOrderTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOrderTotal.AutoSize = True
        Me.lblOrderTotal.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderTotal.Location = New System.Drawing.Point(498, 514)
        Me.lblOrderTotal.Name = "lblOrderTotal"
        Me.lblOrderTotal.Size = New System.Drawing.Size(83, 16)
        Me.lblOrderTotal.TabIndex = 5
        Me.lblOrderTotal.Text = "Order Total:"
        '
        'TabOrderTest
        '
        Me.TabOrderTest.Controls.Add(Me.Label6)
        Me.TabOrderTest.Controls.Add(Me.TextBoxMemo)
        Me.TabOrderTest.Controls.Add(Me.RadioButtonStock)
        Me.TabOrderTest.Controls.Add(Me.RadioButtonRegular)
        Me.TabOrderTest.Controls.Add(Me.TextBoxPurchaseOrder)
        Me.TabOrderTest.Controls.Add(Me.Label5)
        Me.TabOrderTest.Controls.Add(Me.ButtonOrder)
        Me.TabOrderTest.Controls.Add(Me.LabelFeatures)
        Me.TabOrderTest.Controls.Add(Me.LabelServingStores)
        Me.TabOrderTest.Controls.Add(Me.TreeView1)
        Me.TabOrderTest.Controls.Add(Me.Label4)
        Me.TabOrderTest.Controls.Add(Me.Label3)
        Me.TabOrderTest.Controls.Add(Me.Label2)
        Me.TabOrderTest.Controls.Add(Me.Label1)
        Me.TabOrderTest.Controls.Add(Me.TextBoxPartNumber4)
        Me.TabOrderTest.Controls.Add(Me.TextBoxLineCode4)
        Me.TabOrderTest.Controls.Add(Me.TextBoxPartNumber3)
        Me.TabOrderTest.Controls.Add(Me.TextBoxLineCode3)
        Me.TabOrderTest.Controls.Add(Me.TextBoxPartNumber2)
        Me.TabOrderTest.Controls.Add(Me.TextBoxLineCode2)
        Me.TabOrderTest.Controls.Add(Me.TextBoxPartNumber1)
        Me.TabOrderTest.Controls.Add(Me.TextBoxLineCode1)
        Me.TabOrderTest.Controls.Add(Me.ButtonGetPriceAvailability)
        Me.TabOrderTest.Controls.Add(Me.ButtonGetLegacyCF)
        Me.TabOrderTest.Controls.Add(Me.ButtonGetServingStores)
        Me.TabOrderTest.Controls.Add(Me.ButtonGetFeatures)
        Me.TabOrderTest.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabOrderTest.Location = New System.Drawing.Point(4, 24)
        Me.TabOrderTest.Name = "TabOrderTest"
        Me.TabOrderTest.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOrderTest.Size = New System.Drawing.Size(753, 590)
        Me.TabOrderTest.TabIndex = 0
        Me.TabOrderTest.Text = "Parts Order Test"
        Me.TabOrderTest.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(284, 162)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 14)
        Me.Label6.TabIndex = 100
        Me.Label6.Text = "Memo :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.UseMnemonic = False
        '
        'TextBoxMemo
        '
        Me.TextBoxMemo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxMemo.Location = New System.Drawing.Point(332, 159)
        Me.TextBoxMemo.MaxLength = 30
        Me.TextBoxMemo.Name = "TextBoxMemo"
        Me.TextBoxMemo.Size = New System.Drawing.Size(369, 20)
        Me.TextBoxMemo.TabIndex = 95
        '
        'RadioButtonStock
        '
        Me.RadioButtonStock.AutoSize = True
        Me.RadioButtonStock.Enabled = False
        Me.RadioButtonStock.Location = New System.Drawing.Point(400, 134)
        Me.RadioButtonStock.Name = "RadioButtonStock"
        Me.RadioButtonStock.Size = New System.Drawing.Size(52, 18)
        Me.RadioButtonStock.TabIndex = 92
        Me.RadioButtonStock.Text = "Stock"
        Me.RadioButtonStock.UseVisualStyleBackColor = True
        '
        'RadioButtonRegular
        '
        Me.RadioButtonRegular.AutoSize = True
        Me.RadioButtonRegular.Checked = True
        Me.RadioButtonRegular.Location = New System.Drawing.Point(332, 134)
        Me.RadioButtonRegular.Name = "RadioButtonRegular"
        Me.RadioButtonRegular.Size = New System.Drawing.Size(62, 18)
        Me.RadioButtonRegular.TabIndex = 89
        Me.RadioButtonRegular.TabStop = True
        Me.RadioButtonRegular.Text = "Regular"
        Me.RadioButtonRegular.UseVisualStyleBackColor = True
        '
        'TextBoxPurchaseOrder
        '
        Me.TextBoxPurchaseOrder.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxPurchaseOrder.Location = New System.Drawing.Point(562, 133)
        Me.TextBoxPurchaseOrder.MaxLength = 30
        Me.TextBoxPurchaseOrder.Name = "TextBoxPurchaseOrder"
        Me.TextBoxPurchaseOrder.Size = New System.Drawing.Size(139, 20)
        Me.TextBoxPurchaseOrder.TabIndex = 93
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(469, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 14)
        Me.Label5.TabIndex = 99
        Me.Label5.Text = "Purchase Order :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.UseMnemonic = False
        '
        'ButtonOrder
        '
        Me.ButtonOrder.Enabled = False
        Me.ButtonOrder.Location = New System.Drawing.Point(17, 131)
        Me.ButtonOrder.Name = "ButtonOrder"
        Me.ButtonOrder.Size = New System.Drawing.Size(121, 25)
        Me.ButtonOrder.TabIndex = 79
        Me.ButtonOrder.Text = "Order"
        Me.ButtonOrder.UseVisualStyleBackColor = True
        '
        'LabelFeatures
        '
        Me.LabelFeatures.AutoSize = True
        Me.LabelFeatures.Location = New System.Drawing.Point(144, 48)
        Me.LabelFeatures.Name = "LabelFeatures"
        Me.LabelFeatures.Size = New System.Drawing.Size(0, 14)
        Me.LabelFeatures.TabIndex = 98
        '
        'LabelServingStores
        '
        Me.LabelServingStores.AutoSize = True
        Me.LabelServingStores.Location = New System.Drawing.Point(144, 20)
        Me.LabelServingStores.Name = "LabelServingStores"
        Me.LabelServingStores.Size = New System.Drawing.Size(0, 14)
        Me.LabelServingStores.TabIndex = 96
        '
        'TreeView1
        '
        Me.TreeView1.Location = New System.Drawing.Point(17, 185)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(684, 324)
        Me.TreeView1.TabIndex = 97
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(484, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 14)
        Me.Label4.TabIndex = 94
        Me.Label4.Text = "Line / Part 3 :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.UseMnemonic = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(484, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 14)
        Me.Label3.TabIndex = 91
        Me.Label3.Text = "Line / Part 2 :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.UseMnemonic = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(484, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 14)
        Me.Label2.TabIndex = 90
        Me.Label2.Text = "Line / Part 1 :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.UseMnemonic = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(484, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 14)
        Me.Label1.TabIndex = 87
        Me.Label1.Text = "Line / Part 0 :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.UseMnemonic = False
        '
        'TextBoxPartNumber4
        '
        Me.TextBoxPartNumber4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxPartNumber4.Location = New System.Drawing.Point(603, 104)
        Me.TextBoxPartNumber4.MaxLength = 30
        Me.TextBoxPartNumber4.Name = "TextBoxPartNumber4"
        Me.TextBoxPartNumber4.Size = New System.Drawing.Size(98, 20)
        Me.TextBoxPartNumber4.TabIndex = 88
        Me.TextBoxPartNumber4.Text = "194"
        '
        'TextBoxLineCode4
        '
        Me.TextBoxLineCode4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxLineCode4.Location = New System.Drawing.Point(562, 104)
        Me.TextBoxLineCode4.MaxLength = 3
        Me.TextBoxLineCode4.Name = "TextBoxLineCode4"
        Me.TextBoxLineCode4.Size = New System.Drawing.Size(35, 20)
        Me.TextBoxLineCode4.TabIndex = 86
        Me.TextBoxLineCode4.Text = "CLB"
        '
        'TextBoxPartNumber3
        '
        Me.TextBoxPartNumber3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxPartNumber3.Location = New System.Drawing.Point(603, 75)
        Me.TextBoxPartNumber3.MaxLength = 30
        Me.TextBoxPartNumber3.Name = "TextBoxPartNumber3"
        Me.TextBoxPartNumber3.Size = New System.Drawing.Size(98, 20)
        Me.TextBoxPartNumber3.TabIndex = 85
        Me.TextBoxPartNumber3.Text = "AX78"
        '
        'TextBoxLineCode3
        '
        Me.TextBoxLineCode3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxLineCode3.Location = New System.Drawing.Point(562, 75)
        Me.TextBoxLineCode3.MaxLength = 3
        Me.TextBoxLineCode3.Name = "TextBoxLineCode3"
        Me.TextBoxLineCode3.Size = New System.Drawing.Size(35, 20)
        Me.TextBoxLineCode3.TabIndex = 84
        Me.TextBoxLineCode3.Text = "EC"
        '
        'TextBoxPartNumber2
        '
        Me.TextBoxPartNumber2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxPartNumber2.Location = New System.Drawing.Point(603, 46)
        Me.TextBoxPartNumber2.MaxLength = 30
        Me.TextBoxPartNumber2.Name = "TextBoxPartNumber2"
        Me.TextBoxPartNumber2.Size = New System.Drawing.Size(98, 20)
        Me.TextBoxPartNumber2.TabIndex = 83
        Me.TextBoxPartNumber2.Text = "CQ630"
        '
        'TextBoxLineCode2
        '
        Me.TextBoxLineCode2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxLineCode2.Location = New System.Drawing.Point(562, 46)
        Me.TextBoxLineCode2.MaxLength = 3
        Me.TextBoxLineCode2.Name = "TextBoxLineCode2"
        Me.TextBoxLineCode2.Size = New System.Drawing.Size(35, 20)
        Me.TextBoxLineCode2.TabIndex = 82
        Me.TextBoxLineCode2.Text = "CQO"
        '
        'TextBoxPartNumber1
        '
        Me.TextBoxPartNumber1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxPartNumber1.Location = New System.Drawing.Point(603, 17)
        Me.TextBoxPartNumber1.MaxLength = 30
        Me.TextBoxPartNumber1.Name = "TextBoxPartNumber1"
        Me.TextBoxPartNumber1.Size = New System.Drawing.Size(98, 20)
        Me.TextBoxPartNumber1.TabIndex = 81
        Me.TextBoxPartNumber1.Text = "85515"
        '
        'TextBoxLineCode1
        '
        Me.TextBoxLineCode1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBoxLineCode1.Location = New System.Drawing.Point(562, 17)
        Me.TextBoxLineCode1.MaxLength = 3
        Me.TextBoxLineCode1.Name = "TextBoxLineCode1"
        Me.TextBoxLineCode1.Size = New System.Drawing.Size(35, 20)
        Me.TextBoxLineCode1.TabIndex = 80
        Me.TextBoxLineCode1.Text = "CFI"
        '
        'ButtonGetPriceAvailability
        '
        Me.ButtonGetPriceAvailability.Enabled = False
        Me.ButtonGetPriceAvailability.Location = New System.Drawing.Point(17, 102)
        Me.ButtonGetPriceAvailability.Name = "ButtonGetPriceAvailability"
        Me.ButtonGetPriceAvailability.Size = New System.Drawing.Size(121, 25)
        Me.ButtonGetPriceAvailability.TabIndex = 78
        Me.ButtonGetPriceAvailability.Text = "GetPriceAvailability"
        Me.ButtonGetPriceAvailability.UseVisualStyleBackColor = True
        '
        'ButtonGetLegacyCF
        '
        Me.ButtonGetLegacyCF.Enabled = False
        Me.ButtonGetLegacyCF.Location = New System.Drawing.Point(17, 73)
        Me.ButtonGetLegacyCF.Name = "ButtonGetLegacyCF"
        Me.ButtonGetLegacyCF.Size = New System.Drawing.Size(121, 25)
        Me.ButtonGetLegacyCF.TabIndex = 77
        Me.ButtonGetLegacyCF.Text = "GetLegacyCF"
        Me.ButtonGetLegacyCF.UseVisualStyleBackColor = True
        '
        'ButtonGetServingStores
        '
        Me.ButtonGetServingStores.Location = New System.Drawing.Point(17, 15)
        Me.ButtonGetServingStores.Name = "ButtonGetServingStores"
        Me.ButtonGetServingStores.Size = New System.Drawing.Size(121, 25)
        Me.ButtonGetServingStores.TabIndex = 75
        Me.ButtonGetServingStores.Text = "GetServingStores"
        Me.ButtonGetServingStores.UseVisualStyleBackColor = True
        '
        'ButtonGetFeatures
        '
        Me.ButtonGetFeatures.Location = New System.Drawing.Point(17, 43)
        Me.ButtonGetFeatures.Name = "ButtonGetFeatures"
        Me.ButtonGetFeatures.Size = New System.Drawing.Size(121, 25)
        Me.ButtonGetFeatures.TabIndex = 76
        Me.ButtonGetFeatures.Text = "GetFeatures"
        Me.ButtonGetFeatures.UseVisualStyleBackColor = True
        '
        'TabVehicle1
        '
        Me.TabVehicle1.Controls.Add(Me.Button8)
        Me.TabVehicle1.Controls.Add(Me.Button6)
        Me.TabVehicle1.Controls.Add(Me.Button4)
        Me.TabVehicle1.Controls.Add(Me.Button5)
        Me.TabVehicle1.Controls.Add(Me.Button2)
        Me.TabVehicle1.Controls.Add(Me.Button3)
        Me.TabVehicle1.Controls.Add(Me.Button1)
        Me.TabVehicle1.Controls.Add(Me.lblvMk)
        Me.TabVehicle1.Controls.Add(Me.lblvMd)
        Me.TabVehicle1.Controls.Add(Me.lblvSubMd)
        Me.TabVehicle1.Controls.Add(Me.lblvY)
        Me.TabVehicle1.Controls.Add(Me.lblVehQualifiers)
        Me.TabVehicle1.Controls.Add(Me.tvwVehQual)
        Me.TabVehicle1.Controls.Add(Me.cmbvMd)
        Me.TabVehicle1.Controls.Add(Me.cmbvSubMd)
        Me.TabVehicle1.Controls.Add(Me.cmbvMk)
        Me.TabVehicle1.Controls.Add(Me.cmbvY)
        Me.TabVehicle1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabVehicle1.Location = New System.Drawing.Point(4, 24)
        Me.TabVehicle1.Name = "TabVehicle1"
        Me.TabVehicle1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabVehicle1.Size = New System.Drawing.Size(753, 590)
        Me.TabVehicle1.TabIndex = 1
        Me.TabVehicle1.Text = "VehicleOld"
        Me.TabVehicle1.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(34, 447)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(75, 25)
        Me.Button8.TabIndex = 14
        Me.Button8.Text = "Button8"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(108, 393)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(106, 19)
        Me.Button6.TabIndex = 13
        Me.Button6.Text = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(539, 434)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(149, 20)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "Init User Accounts"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(220, 390)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(163, 21)
        Me.Button5.TabIndex = 12
        Me.Button5.Text = "Qualifiers Master"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(27, 393)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(73, 19)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "MissingQual"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(569, 385)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(119, 26)
        Me.Button3.TabIndex = 11
        Me.Button3.Text = "Load Vehicle"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(399, 385)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(159, 27)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Load Vehicle Qualifiers"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblvMk
        '
        Me.lblvMk.AutoSize = True
        Me.lblvMk.Location = New System.Drawing.Point(112, 30)
        Me.lblvMk.Name = "lblvMk"
        Me.lblvMk.Size = New System.Drawing.Size(32, 14)
        Me.lblvMk.TabIndex = 9
        Me.lblvMk.Text = "Make"
        '
        'lblvMd
        '
        Me.lblvMd.AutoSize = True
        Me.lblvMd.Location = New System.Drawing.Point(324, 30)
        Me.lblvMd.Name = "lblvMd"
        Me.lblvMd.Size = New System.Drawing.Size(35, 14)
        Me.lblvMd.TabIndex = 8
        Me.lblvMd.Text = "Model"
        '
        'lblvSubMd
        '
        Me.lblvSubMd.AutoSize = True
        Me.lblvSubMd.Location = New System.Drawing.Point(519, 30)
        Me.lblvSubMd.Name = "lblvSubMd"
        Me.lblvSubMd.Size = New System.Drawing.Size(57, 14)
        Me.lblvSubMd.TabIndex = 7
        Me.lblvSubMd.Text = "Sub Model"
        '
        'lblvY
        '
        Me.lblvY.AutoSize = True
        Me.lblvY.Location = New System.Drawing.Point(24, 30)
        Me.lblvY.Name = "lblvY"
        Me.lblvY.Size = New System.Drawing.Size(30, 14)
        Me.lblvY.TabIndex = 6
        Me.lblvY.Text = "Year"
        '
        'lblVehQualifiers
        '
        Me.lblVehQualifiers.AutoSize = True
        Me.lblVehQualifiers.Location = New System.Drawing.Point(18, 90)
        Me.lblVehQualifiers.Name = "lblVehQualifiers"
        Me.lblVehQualifiers.Size = New System.Drawing.Size(103, 14)
        Me.lblVehQualifiers.TabIndex = 5
        Me.lblVehQualifiers.Text = "Additional Qualifiers"
        '
        'tvwVehQual
        '
        Me.tvwVehQual.Location = New System.Drawing.Point(20, 121)
        Me.tvwVehQual.Name = "tvwVehQual"
        Me.tvwVehQual.Size = New System.Drawing.Size(669, 258)
        Me.tvwVehQual.TabIndex = 4
        '
        'cmbvMd
        '
        Me.cmbvMd.FormattingEnabled = True
        Me.cmbvMd.Location = New System.Drawing.Point(327, 52)
        Me.cmbvMd.Name = "cmbvMd"
        Me.cmbvMd.Size = New System.Drawing.Size(189, 22)
        Me.cmbvMd.TabIndex = 3
        '
        'cmbvSubMd
        '
        Me.cmbvSubMd.FormattingEnabled = True
        Me.cmbvSubMd.Location = New System.Drawing.Point(522, 52)
        Me.cmbvSubMd.Name = "cmbvSubMd"
        Me.cmbvSubMd.Size = New System.Drawing.Size(167, 22)
        Me.cmbvSubMd.TabIndex = 2
        '
        'cmbvMk
        '
        Me.cmbvMk.FormattingEnabled = True
        Me.cmbvMk.Location = New System.Drawing.Point(115, 52)
        Me.cmbvMk.Name = "cmbvMk"
        Me.cmbvMk.Size = New System.Drawing.Size(206, 22)
        Me.cmbvMk.TabIndex = 1
        '
        'cmbvY
        '
        Me.cmbvY.FormattingEnabled = True
        Me.cmbvY.Location = New System.Drawing.Point(20, 52)
        Me.cmbvY.Name = "cmbvY"
        Me.cmbvY.Size = New System.Drawing.Size(89, 22)
        Me.cmbvY.TabIndex = 0
        '
        'TabVehInfo
        '
        Me.TabVehInfo.Controls.Add(Me.grbVehInfo)
        Me.TabVehInfo.Location = New System.Drawing.Point(4, 24)
        Me.TabVehInfo.Name = "TabVehInfo"
        Me.TabVehInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.TabVehInfo.Size = New System.Drawing.Size(753, 590)
        Me.TabVehInfo.TabIndex = 9
        Me.TabVehInfo.Text = "Vehicle Information"
        Me.TabVehInfo.UseVisualStyleBackColor = True
        '
        'grbVehInfo
        '
        Me.grbVehInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbVehInfo.BackColor = System.Drawing.Color.White
        Me.grbVehInfo.Controls.Add(Me.grdVehInfo)
        Me.grbVehInfo.Location = New System.Drawing.Point(4, 18)
        Me.grbVehInfo.Name = "grbVehInfo"
        Me.grbVehInfo.Size = New System.Drawing.Size(744, 554)
        Me.grbVehInfo.TabIndex = 6
        Me.grbVehInfo.TabStop = False
        '
        'grdVehInfo
        '
        Me.grdVehInfo.AllowUserToAddRows = False
        Me.grdVehInfo.AllowUserToDeleteRows = False
        Me.grdVehInfo.AllowUserToOrderColumns = True
        DataGridViewCellStyle55.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdVehInfo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle55
        Me.grdVehInfo.BackgroundColor = System.Drawing.Color.White
        Me.grdVehInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.grdVehInfo.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.grdVehInfo.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle56.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        DataGridViewCellStyle56.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle56.Padding = New System.Windows.Forms.Padding(5)
        DataGridViewCellStyle56.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle56.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle56.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdVehInfo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle56
        Me.grdVehInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdVehInfo.ContextMenuStrip = Me.ctnMenu
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle57.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle57.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle57.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle57.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(253, Byte), Integer))
        DataGridViewCellStyle57.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle57.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdVehInfo.DefaultCellStyle = DataGridViewCellStyle57
        Me.grdVehInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdVehInfo.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grdVehInfo.Location = New System.Drawing.Point(3, 17)
        Me.grdVehInfo.Name = "grdVehInfo"
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle58.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle58.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle58.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle58.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(253, Byte), Integer))
        DataGridViewCellStyle58.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle58.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdVehInfo.RowHeadersDefaultCellStyle = DataGridViewCellStyle58
        Me.grdVehInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdVehInfo.Size = New System.Drawing.Size(738, 534)
        Me.grdVehInfo.TabIndex = 6
        '
        'TimerROStatus
        '
        Me.TimerROStatus.Interval = 1200
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.chkUsePartsDesc)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(29, 185)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(716, 93)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        '
        'chkUsePartsDesc
        '
        Me.chkUsePartsDesc.AutoSize = True
        Me.chkUsePartsDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUsePartsDesc.Location = New System.Drawing.Point(36, 36)
        Me.chkUsePartsDesc.Name = "chkUsePartsDesc"
        Me.chkUsePartsDesc.Size = New System.Drawing.Size(157, 21)
        Me.chkUsePartsDesc.TabIndex = 12
        Me.chkUsePartsDesc.Text = "Use Part Description"
        Me.chkUsePartsDesc.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(33, 60)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(440, 14)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "(If not checked – part category description and position will be used as a part d" & _
            "escription)"
        '
        'InteropUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainerMain)
        Me.Name = "InteropUserControl"
        Me.Size = New System.Drawing.Size(936, 681)
        Me.SplitContainerMain.Panel1.ResumeLayout(False)
        Me.SplitContainerMain.Panel1.PerformLayout()
        Me.SplitContainerMain.Panel2.ResumeLayout(False)
        Me.SplitContainerMain.Panel2.PerformLayout()
        Me.SplitContainerMain.ResumeLayout(False)
        CType(Me.picExit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogoMn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanSettings.ResumeLayout(False)
        Me.PanSettings.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.panelSearch.ResumeLayout(False)
        Me.panelSearch.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMain.ResumeLayout(False)
        Me.TabVehicle.ResumeLayout(False)
        Me.TabVehicle.PerformLayout()
        Me.GBoxVehQ.ResumeLayout(False)
        Me.TabCategory.ResumeLayout(False)
        Me.SplitContainerCat.Panel1.ResumeLayout(False)
        Me.SplitContainerCat.Panel1.PerformLayout()
        Me.SplitContainerCat.Panel2.ResumeLayout(False)
        Me.SplitContainerCat.ResumeLayout(False)
        Me.grbPanel1.ResumeLayout(False)
        Me.grbPanel1.PerformLayout()
        Me.grbPanel2.ResumeLayout(False)
        Me.grbPanel2.PerformLayout()
        Me.ctnMenu.ResumeLayout(False)
        CType(Me.grdPV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabLabour.ResumeLayout(False)
        Me.SplitContainerLab.Panel1.ResumeLayout(False)
        Me.SplitContainerLab.Panel1.PerformLayout()
        Me.SplitContainerLab.Panel2.ResumeLayout(False)
        Me.SplitContainerLab.ResumeLayout(False)
        Me.grbPanel1Lab.ResumeLayout(False)
        Me.grbPanel2Lab.ResumeLayout(False)
        CType(Me.grdLab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSpecs.ResumeLayout(False)
        Me.TabSpecs.PerformLayout()
        Me.grbPanel1Specs.ResumeLayout(False)
        CType(Me.grdSpec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabOrder.ResumeLayout(False)
        Me.TabOrder.PerformLayout()
        Me.grbOrder.ResumeLayout(False)
        CType(Me.grdOrder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabOrderTest.ResumeLayout(False)
        Me.TabOrderTest.PerformLayout()
        Me.TabVehicle1.ResumeLayout(False)
        Me.TabVehicle1.PerformLayout()
        Me.TabVehInfo.ResumeLayout(False)
        Me.grbVehInfo.ResumeLayout(False)
        CType(Me.grdVehInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub


End Class
