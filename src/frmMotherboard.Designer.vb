Partial Class frmMotherboard
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMotherboard))
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.tooltipMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtNoItems = New System.Windows.Forms.TextBox
        Me.txtDiscount = New System.Windows.Forms.TextBox
        Me.txtTax = New System.Windows.Forms.TextBox
        Me.txtCostPI = New System.Windows.Forms.TextBox
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdTaxes = New System.Windows.Forms.Button
        Me.cmdDiscounts = New System.Windows.Forms.Button
        Me.cmdStockPriceChange = New System.Windows.Forms.Button
        Me.cmdProducts = New System.Windows.Forms.Button
        Me.cmdStock = New System.Windows.Forms.Button
        Me.cmdStockGroup = New System.Windows.Forms.Button
        Me.cmdme = New System.Windows.Forms.Button
        Me.cmdLov = New System.Windows.Forms.Button
        Me.cmdPOS = New System.Windows.Forms.Button
        Me.cmdi = New System.Windows.Forms.Button
        Me.cmdTax = New System.Windows.Forms.Button
        Me.cmdDiscount = New System.Windows.Forms.Button
        Me.cmdMyShop = New System.Windows.Forms.Button
        Me.cmdLicenseInfo = New System.Windows.Forms.Button
        Me.cmdQuery = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdUserGroup = New System.Windows.Forms.Button
        Me.cmdAuto = New System.Windows.Forms.Button
        Me.cmdAbout = New System.Windows.Forms.Button
        Me.cmdReport = New System.Windows.Forms.Button
        Me.cmdUpdate = New System.Windows.Forms.Button
        Me.cmdAddNew = New System.Windows.Forms.Button
        Me.cmdManageUsers = New System.Windows.Forms.Button
        Me.cmdLogin = New System.Windows.Forms.Button
        Me.cmdSettings = New System.Windows.Forms.Button
        Me.cmdSendManualReport = New System.Windows.Forms.Button
        Me.cmdChangeTheme = New System.Windows.Forms.Button
        Me.cmdExpense = New System.Windows.Forms.Button
        Me.cmdActivateSoftware = New System.Windows.Forms.Button
        Me.cmdDatabase = New System.Windows.Forms.Button
        Me.cmdMiscellaneous = New System.Windows.Forms.Button
        Me.cmdPhotocopy = New System.Windows.Forms.Button
        Me.cmdLaminating = New System.Windows.Forms.Button
        Me.cmdBinding = New System.Windows.Forms.Button
        Me.cmdTypesetting = New System.Windows.Forms.Button
        Me.cmdScanning = New System.Windows.Forms.Button
        Me.cmdPrintC = New System.Windows.Forms.Button
        Me.cmdPrintBW = New System.Windows.Forms.Button
        Me.cmdCyber = New System.Windows.Forms.Button
        Me.picHelpA = New System.Windows.Forms.PictureBox
        Me.txtNetTotal = New System.Windows.Forms.TextBox
        Me.txttname = New System.Windows.Forms.TextBox
        Me.txtdname = New System.Windows.Forms.TextBox
        Me.cmenuDiscount = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmenuTax = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.notifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.cmenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.aboutMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.MyShopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.PreferencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GeneralSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.AutoSettingsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DiscountsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TaxesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.StockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StockGroupToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TakeStockToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ChangeStockPricesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.ManageDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.ReportsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.GeneralReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SendSalesSummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ManageUsersToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.UserGroupsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.UsersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.loginMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.exitMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.v11DataSet = New System.Data.DataSet
        Me.v11Connection = New System.Data.OleDb.OleDbConnection
        Me.v11Command = New System.Data.OleDb.OleDbCommand
        Me.v11DataAdapter = New System.Data.OleDb.OleDbDataAdapter
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.txtCyberID = New System.Windows.Forms.TextBox
        Me.txtCyberAmount = New System.Windows.Forms.TextBox
        Me.dateCyber = New System.Windows.Forms.DateTimePicker
        Me.txtCyberUI = New System.Windows.Forms.TextBox
        Me.txtPrintBWUI = New System.Windows.Forms.TextBox
        Me.datePrintBW = New System.Windows.Forms.DateTimePicker
        Me.txtPrintBWAmount = New System.Windows.Forms.TextBox
        Me.txtPrintBWID = New System.Windows.Forms.TextBox
        Me.txtPrintBWNote = New System.Windows.Forms.TextBox
        Me.txtPrintBWpages = New System.Windows.Forms.TextBox
        Me.cmbPrintBWType = New System.Windows.Forms.ComboBox
        Me.txtPrintBWcostperpage = New System.Windows.Forms.TextBox
        Me.NotifyCyberSales = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ccpDataSet = New System.Data.DataSet
        Me.ccpConnection = New System.Data.OleDb.OleDbConnection
        Me.ccpCommand = New System.Data.OleDb.OleDbCommand
        Me.ccpDataAdapter = New System.Data.OleDb.OleDbDataAdapter
        Me.txtPrintCcostperpage = New System.Windows.Forms.TextBox
        Me.cmbPrintCType = New System.Windows.Forms.ComboBox
        Me.txtPrintCpages = New System.Windows.Forms.TextBox
        Me.txtPrintCNote = New System.Windows.Forms.TextBox
        Me.txtPrintCUI = New System.Windows.Forms.TextBox
        Me.datePrintC = New System.Windows.Forms.DateTimePicker
        Me.txtPrintCID = New System.Windows.Forms.TextBox
        Me.txtPrintCAmount = New System.Windows.Forms.TextBox
        Me.txtScanCostPerItem = New System.Windows.Forms.TextBox
        Me.cmbScanType = New System.Windows.Forms.ComboBox
        Me.txtScanItems = New System.Windows.Forms.TextBox
        Me.txtScanNote = New System.Windows.Forms.TextBox
        Me.txtScanUI = New System.Windows.Forms.TextBox
        Me.dateScan = New System.Windows.Forms.DateTimePicker
        Me.txtScanID = New System.Windows.Forms.TextBox
        Me.txtScanAmount = New System.Windows.Forms.TextBox
        Me.dateTS = New System.Windows.Forms.DateTimePicker
        Me.txtTSCostPerPage = New System.Windows.Forms.TextBox
        Me.cmbTSType = New System.Windows.Forms.ComboBox
        Me.txtTSPages = New System.Windows.Forms.TextBox
        Me.txtTSNote = New System.Windows.Forms.TextBox
        Me.txtTSUI = New System.Windows.Forms.TextBox
        Me.txtTSID = New System.Windows.Forms.TextBox
        Me.txtTSAmount = New System.Windows.Forms.TextBox
        Me.dateB = New System.Windows.Forms.DateTimePicker
        Me.txtBCostPerItem = New System.Windows.Forms.TextBox
        Me.cmbBType = New System.Windows.Forms.ComboBox
        Me.txtBItems = New System.Windows.Forms.TextBox
        Me.txtBNote = New System.Windows.Forms.TextBox
        Me.txtBUI = New System.Windows.Forms.TextBox
        Me.txtBID = New System.Windows.Forms.TextBox
        Me.txtBAmount = New System.Windows.Forms.TextBox
        Me.dateL = New System.Windows.Forms.DateTimePicker
        Me.txtLUI = New System.Windows.Forms.TextBox
        Me.txtLCostPerItem = New System.Windows.Forms.TextBox
        Me.cmbLType = New System.Windows.Forms.ComboBox
        Me.txtLItems = New System.Windows.Forms.TextBox
        Me.txtLNote = New System.Windows.Forms.TextBox
        Me.txtLID = New System.Windows.Forms.TextBox
        Me.txtLAmount = New System.Windows.Forms.TextBox
        Me.txtPUI = New System.Windows.Forms.TextBox
        Me.dateP = New System.Windows.Forms.DateTimePicker
        Me.txtPCostPerPage = New System.Windows.Forms.TextBox
        Me.cmbPType = New System.Windows.Forms.ComboBox
        Me.txtPPages = New System.Windows.Forms.TextBox
        Me.txtPNote = New System.Windows.Forms.TextBox
        Me.txtPID = New System.Windows.Forms.TextBox
        Me.txtPAmount = New System.Windows.Forms.TextBox
        Me.txtMUI = New System.Windows.Forms.TextBox
        Me.dateM = New System.Windows.Forms.DateTimePicker
        Me.cmbMType = New System.Windows.Forms.ComboBox
        Me.txtMID = New System.Windows.Forms.TextBox
        Me.txtMAmount = New System.Windows.Forms.TextBox
        Me.dateE = New System.Windows.Forms.DateTimePicker
        Me.txtEUI = New System.Windows.Forms.TextBox
        Me.cmbEType = New System.Windows.Forms.ComboBox
        Me.txtEID = New System.Windows.Forms.TextBox
        Me.txtEAmount = New System.Windows.Forms.TextBox
        Me.dateFrom = New System.Windows.Forms.DateTimePicker
        Me.sfDataSet = New System.Data.DataSet
        Me.sfConnection = New System.Data.OleDb.OleDbConnection
        Me.sfCommand = New System.Data.OleDb.OleDbCommand
        Me.sfDataAdapter = New System.Data.OleDb.OleDbDataAdapter
        Me.cfDataSet = New System.Data.DataSet
        Me.cfConnection = New System.Data.OleDb.OleDbConnection
        Me.cfCommand = New System.Data.OleDb.OleDbCommand
        Me.cfDataAdapter = New System.Data.OleDb.OleDbDataAdapter
        Me.timerLogin = New System.Windows.Forms.Timer(Me.components)
        Me.timerReorder = New System.Windows.Forms.Timer(Me.components)
        Me.pblevel = New System.Windows.Forms.ProgressBar
        Me.lblprogresslevel = New System.Windows.Forms.Label
        Me.lblsr = New System.Windows.Forms.Label
        Me.timerStock = New System.Windows.Forms.Timer(Me.components)
        Me.pblevel1 = New System.Windows.Forms.ProgressBar
        Me.chkE = New System.Windows.Forms.CheckBox
        Me.chkM = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.picTransaction = New System.Windows.Forms.PictureBox
        Me.picTheme = New System.Windows.Forms.PictureBox
        Me.txtENote = New System.Windows.Forms.TextBox
        Me.txtMNote = New System.Windows.Forms.TextBox
        Me.txtCNote = New System.Windows.Forms.TextBox
        Me.timerReorderNotice = New System.Windows.Forms.Timer(Me.components)
        Me.dateTime = New System.Windows.Forms.DateTimePicker
        CType(Me.picHelpA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmenuDiscount.SuspendLayout()
        Me.cmenuTax.SuspendLayout()
        Me.cmenuStrip.SuspendLayout()
        CType(Me.v11DataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccpDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sfDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cfDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTransaction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTheme, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSearch.ForeColor = System.Drawing.Color.Maroon
        Me.txtSearch.Location = New System.Drawing.Point(753, 49)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(94, 13)
        Me.txtSearch.TabIndex = 30
        Me.tooltipMain.SetToolTip(Me.txtSearch, "Type what you want to search and press the Enter key")
        '
        'txtNoItems
        '
        Me.txtNoItems.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtNoItems.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoItems.Location = New System.Drawing.Point(186, 379)
        Me.txtNoItems.Name = "txtNoItems"
        Me.txtNoItems.Size = New System.Drawing.Size(46, 21)
        Me.txtNoItems.TabIndex = 113
        Me.txtNoItems.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tooltipMain.SetToolTip(Me.txtNoItems, "Number of Miscellaneous or Expense items")
        '
        'txtDiscount
        '
        Me.txtDiscount.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtDiscount.Font = New System.Drawing.Font("MS Reference Sans Serif", 11.25!)
        Me.txtDiscount.Location = New System.Drawing.Point(443, 416)
        Me.txtDiscount.Name = "txtDiscount"
        Me.txtDiscount.ReadOnly = True
        Me.txtDiscount.Size = New System.Drawing.Size(56, 26)
        Me.txtDiscount.TabIndex = 116
        Me.txtDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tooltipMain.SetToolTip(Me.txtDiscount, "Discount applied")
        '
        'txtTax
        '
        Me.txtTax.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtTax.Font = New System.Drawing.Font("MS Reference Sans Serif", 11.25!)
        Me.txtTax.Location = New System.Drawing.Point(619, 416)
        Me.txtTax.Name = "txtTax"
        Me.txtTax.ReadOnly = True
        Me.txtTax.Size = New System.Drawing.Size(56, 26)
        Me.txtTax.TabIndex = 117
        Me.txtTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tooltipMain.SetToolTip(Me.txtTax, "Tax applied")
        '
        'txtCostPI
        '
        Me.txtCostPI.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtCostPI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCostPI.Location = New System.Drawing.Point(118, 379)
        Me.txtCostPI.Name = "txtCostPI"
        Me.txtCostPI.ReadOnly = True
        Me.txtCostPI.Size = New System.Drawing.Size(60, 21)
        Me.txtCostPI.TabIndex = 118
        Me.txtCostPI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tooltipMain.SetToolTip(Me.txtCostPI, "Cost per Miscellaneous or Expense item")
        '
        'cmdExit
        '
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.Location = New System.Drawing.Point(820, 475)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(57, 57)
        Me.cmdExit.TabIndex = 9
        Me.tooltipMain.SetToolTip(Me.cmdExit, "Exit")
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'cmdTaxes
        '
        Me.cmdTaxes.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdTaxes.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdTaxes.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTaxes.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.cmdTaxes.Image = CType(resources.GetObject("cmdTaxes.Image"), System.Drawing.Image)
        Me.cmdTaxes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdTaxes.Location = New System.Drawing.Point(175, 236)
        Me.cmdTaxes.Name = "cmdTaxes"
        Me.cmdTaxes.Size = New System.Drawing.Size(94, 23)
        Me.cmdTaxes.TabIndex = 134
        Me.cmdTaxes.Text = "&Tax"
        Me.cmdTaxes.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.cmdTaxes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tooltipMain.SetToolTip(Me.cmdTaxes, "Manage Taxes")
        Me.cmdTaxes.UseVisualStyleBackColor = False
        '
        'cmdDiscounts
        '
        Me.cmdDiscounts.BackColor = System.Drawing.Color.LightGray
        Me.cmdDiscounts.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdDiscounts.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDiscounts.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.cmdDiscounts.Image = CType(resources.GetObject("cmdDiscounts.Image"), System.Drawing.Image)
        Me.cmdDiscounts.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdDiscounts.Location = New System.Drawing.Point(82, 236)
        Me.cmdDiscounts.Name = "cmdDiscounts"
        Me.cmdDiscounts.Size = New System.Drawing.Size(94, 23)
        Me.cmdDiscounts.TabIndex = 133
        Me.cmdDiscounts.Text = "&Discount"
        Me.cmdDiscounts.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tooltipMain.SetToolTip(Me.cmdDiscounts, "Manage Discounts")
        Me.cmdDiscounts.UseVisualStyleBackColor = False
        '
        'cmdStockPriceChange
        '
        Me.cmdStockPriceChange.BackColor = System.Drawing.Color.Wheat
        Me.cmdStockPriceChange.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdStockPriceChange.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStockPriceChange.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.cmdStockPriceChange.Image = CType(resources.GetObject("cmdStockPriceChange.Image"), System.Drawing.Image)
        Me.cmdStockPriceChange.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdStockPriceChange.Location = New System.Drawing.Point(82, 213)
        Me.cmdStockPriceChange.Name = "cmdStockPriceChange"
        Me.cmdStockPriceChange.Size = New System.Drawing.Size(187, 23)
        Me.cmdStockPriceChange.TabIndex = 132
        Me.cmdStockPriceChange.Text = "&Stock Price Change"
        Me.cmdStockPriceChange.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tooltipMain.SetToolTip(Me.cmdStockPriceChange, "Change Stock Prices")
        Me.cmdStockPriceChange.UseVisualStyleBackColor = False
        '
        'cmdProducts
        '
        Me.cmdProducts.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdProducts.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdProducts.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProducts.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.cmdProducts.Image = CType(resources.GetObject("cmdProducts.Image"), System.Drawing.Image)
        Me.cmdProducts.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdProducts.Location = New System.Drawing.Point(175, 190)
        Me.cmdProducts.Name = "cmdProducts"
        Me.cmdProducts.Size = New System.Drawing.Size(94, 23)
        Me.cmdProducts.TabIndex = 131
        Me.cmdProducts.Text = "P&roducts"
        Me.cmdProducts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdProducts.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tooltipMain.SetToolTip(Me.cmdProducts, "Define Products and Price Per Unit")
        Me.cmdProducts.UseVisualStyleBackColor = False
        '
        'cmdStock
        '
        Me.cmdStock.BackColor = System.Drawing.Color.LightGray
        Me.cmdStock.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdStock.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStock.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.cmdStock.Image = CType(resources.GetObject("cmdStock.Image"), System.Drawing.Image)
        Me.cmdStock.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdStock.Location = New System.Drawing.Point(82, 190)
        Me.cmdStock.Name = "cmdStock"
        Me.cmdStock.Size = New System.Drawing.Size(94, 23)
        Me.cmdStock.TabIndex = 130
        Me.cmdStock.Text = "Sto&ck"
        Me.cmdStock.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tooltipMain.SetToolTip(Me.cmdStock, "Define Number of Stock")
        Me.cmdStock.UseVisualStyleBackColor = False
        '
        'cmdStockGroup
        '
        Me.cmdStockGroup.BackColor = System.Drawing.Color.Wheat
        Me.cmdStockGroup.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdStockGroup.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStockGroup.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.cmdStockGroup.Image = CType(resources.GetObject("cmdStockGroup.Image"), System.Drawing.Image)
        Me.cmdStockGroup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdStockGroup.Location = New System.Drawing.Point(82, 167)
        Me.cmdStockGroup.Name = "cmdStockGroup"
        Me.cmdStockGroup.Size = New System.Drawing.Size(187, 23)
        Me.cmdStockGroup.TabIndex = 129
        Me.cmdStockGroup.Text = "Stock &Group"
        Me.cmdStockGroup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tooltipMain.SetToolTip(Me.cmdStockGroup, "Define Stock Groups")
        Me.cmdStockGroup.UseVisualStyleBackColor = False
        '
        'cmdme
        '
        Me.cmdme.Image = CType(resources.GetObject("cmdme.Image"), System.Drawing.Image)
        Me.cmdme.Location = New System.Drawing.Point(697, 350)
        Me.cmdme.Name = "cmdme"
        Me.cmdme.Size = New System.Drawing.Size(24, 25)
        Me.cmdme.TabIndex = 122
        Me.tooltipMain.SetToolTip(Me.cmdme, "Search for expense or miscellaneous type")
        Me.cmdme.UseVisualStyleBackColor = True
        '
        'cmdLov
        '
        Me.cmdLov.Image = CType(resources.GetObject("cmdLov.Image"), System.Drawing.Image)
        Me.cmdLov.Location = New System.Drawing.Point(698, 189)
        Me.cmdLov.Name = "cmdLov"
        Me.cmdLov.Size = New System.Drawing.Size(22, 23)
        Me.cmdLov.TabIndex = 121
        Me.tooltipMain.SetToolTip(Me.cmdLov, "Search for an item")
        Me.cmdLov.UseVisualStyleBackColor = True
        '
        'cmdPOS
        '
        Me.cmdPOS.BackColor = System.Drawing.Color.OldLace
        Me.cmdPOS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdPOS.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPOS.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.cmdPOS.Image = CType(resources.GetObject("cmdPOS.Image"), System.Drawing.Image)
        Me.cmdPOS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPOS.Location = New System.Drawing.Point(82, 144)
        Me.cmdPOS.Name = "cmdPOS"
        Me.cmdPOS.Size = New System.Drawing.Size(187, 23)
        Me.cmdPOS.TabIndex = 127
        Me.cmdPOS.Text = "&Point of Sales (POS)"
        Me.cmdPOS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tooltipMain.SetToolTip(Me.cmdPOS, "My Shop")
        Me.cmdPOS.UseVisualStyleBackColor = False
        '
        'cmdi
        '
        Me.cmdi.Image = CType(resources.GetObject("cmdi.Image"), System.Drawing.Image)
        Me.cmdi.Location = New System.Drawing.Point(242, 376)
        Me.cmdi.Name = "cmdi"
        Me.cmdi.Size = New System.Drawing.Size(26, 27)
        Me.cmdi.TabIndex = 115
        Me.tooltipMain.SetToolTip(Me.cmdi, "About")
        Me.cmdi.UseVisualStyleBackColor = True
        '
        'cmdTax
        '
        Me.cmdTax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdTax.Image = CType(resources.GetObject("cmdTax.Image"), System.Drawing.Image)
        Me.cmdTax.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdTax.Location = New System.Drawing.Point(500, 416)
        Me.cmdTax.Name = "cmdTax"
        Me.cmdTax.Size = New System.Drawing.Size(33, 26)
        Me.cmdTax.TabIndex = 107
        Me.tooltipMain.SetToolTip(Me.cmdTax, "Click to apply Tax")
        Me.cmdTax.UseVisualStyleBackColor = True
        '
        'cmdDiscount
        '
        Me.cmdDiscount.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdDiscount.Image = CType(resources.GetObject("cmdDiscount.Image"), System.Drawing.Image)
        Me.cmdDiscount.Location = New System.Drawing.Point(324, 416)
        Me.cmdDiscount.Name = "cmdDiscount"
        Me.cmdDiscount.Size = New System.Drawing.Size(33, 26)
        Me.cmdDiscount.TabIndex = 106
        Me.tooltipMain.SetToolTip(Me.cmdDiscount, "Click to apply Discount...")
        Me.cmdDiscount.UseVisualStyleBackColor = True
        '
        'cmdMyShop
        '
        Me.cmdMyShop.Image = CType(resources.GetObject("cmdMyShop.Image"), System.Drawing.Image)
        Me.cmdMyShop.Location = New System.Drawing.Point(696, 475)
        Me.cmdMyShop.Name = "cmdMyShop"
        Me.cmdMyShop.Size = New System.Drawing.Size(57, 57)
        Me.cmdMyShop.TabIndex = 7
        Me.tooltipMain.SetToolTip(Me.cmdMyShop, "Go to my shop")
        Me.cmdMyShop.UseVisualStyleBackColor = True
        '
        'cmdLicenseInfo
        '
        Me.cmdLicenseInfo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLicenseInfo.Image = CType(resources.GetObject("cmdLicenseInfo.Image"), System.Drawing.Image)
        Me.cmdLicenseInfo.Location = New System.Drawing.Point(300, 475)
        Me.cmdLicenseInfo.Name = "cmdLicenseInfo"
        Me.cmdLicenseInfo.Size = New System.Drawing.Size(57, 57)
        Me.cmdLicenseInfo.TabIndex = 1
        Me.tooltipMain.SetToolTip(Me.cmdLicenseInfo, "License status")
        Me.cmdLicenseInfo.UseVisualStyleBackColor = False
        '
        'cmdQuery
        '
        Me.cmdQuery.Image = CType(resources.GetObject("cmdQuery.Image"), System.Drawing.Image)
        Me.cmdQuery.Location = New System.Drawing.Point(757, 265)
        Me.cmdQuery.Name = "cmdQuery"
        Me.cmdQuery.Size = New System.Drawing.Size(48, 46)
        Me.cmdQuery.TabIndex = 28
        Me.tooltipMain.SetToolTip(Me.cmdQuery, "Search for Transactions")
        Me.cmdQuery.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = CType(resources.GetObject("cmdDelete.Image"), System.Drawing.Image)
        Me.cmdDelete.Location = New System.Drawing.Point(757, 354)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(48, 46)
        Me.cmdDelete.TabIndex = 29
        Me.tooltipMain.SetToolTip(Me.cmdDelete, "Delete Transaction")
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdUserGroup
        '
        Me.cmdUserGroup.Image = CType(resources.GetObject("cmdUserGroup.Image"), System.Drawing.Image)
        Me.cmdUserGroup.Location = New System.Drawing.Point(103, 475)
        Me.cmdUserGroup.Name = "cmdUserGroup"
        Me.cmdUserGroup.Size = New System.Drawing.Size(57, 57)
        Me.cmdUserGroup.TabIndex = 11
        Me.tooltipMain.SetToolTip(Me.cmdUserGroup, "Manage User Group Privileges")
        Me.cmdUserGroup.UseVisualStyleBackColor = True
        '
        'cmdAuto
        '
        Me.cmdAuto.Image = CType(resources.GetObject("cmdAuto.Image"), System.Drawing.Image)
        Me.cmdAuto.Location = New System.Drawing.Point(448, 475)
        Me.cmdAuto.Name = "cmdAuto"
        Me.cmdAuto.Size = New System.Drawing.Size(57, 57)
        Me.cmdAuto.TabIndex = 4
        Me.tooltipMain.SetToolTip(Me.cmdAuto, "Manage Automatic Settings")
        Me.cmdAuto.UseVisualStyleBackColor = True
        '
        'cmdAbout
        '
        Me.cmdAbout.Image = CType(resources.GetObject("cmdAbout.Image"), System.Drawing.Image)
        Me.cmdAbout.Location = New System.Drawing.Point(82, 376)
        Me.cmdAbout.Name = "cmdAbout"
        Me.cmdAbout.Size = New System.Drawing.Size(26, 27)
        Me.cmdAbout.TabIndex = 13
        Me.tooltipMain.SetToolTip(Me.cmdAbout, "About")
        Me.cmdAbout.UseVisualStyleBackColor = True
        '
        'cmdReport
        '
        Me.cmdReport.Image = CType(resources.GetObject("cmdReport.Image"), System.Drawing.Image)
        Me.cmdReport.Location = New System.Drawing.Point(753, 475)
        Me.cmdReport.Name = "cmdReport"
        Me.cmdReport.Size = New System.Drawing.Size(57, 57)
        Me.cmdReport.TabIndex = 8
        Me.tooltipMain.SetToolTip(Me.cmdReport, "Run Report Services")
        Me.cmdReport.UseVisualStyleBackColor = True
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Image = CType(resources.GetObject("cmdUpdate.Image"), System.Drawing.Image)
        Me.cmdUpdate.Location = New System.Drawing.Point(757, 205)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(48, 46)
        Me.cmdUpdate.TabIndex = 27
        Me.tooltipMain.SetToolTip(Me.cmdUpdate, "Update Existing Transaction")
        Me.cmdUpdate.UseVisualStyleBackColor = True
        '
        'cmdAddNew
        '
        Me.cmdAddNew.Image = CType(resources.GetObject("cmdAddNew.Image"), System.Drawing.Image)
        Me.cmdAddNew.Location = New System.Drawing.Point(757, 145)
        Me.cmdAddNew.Name = "cmdAddNew"
        Me.cmdAddNew.Size = New System.Drawing.Size(48, 46)
        Me.cmdAddNew.TabIndex = 26
        Me.tooltipMain.SetToolTip(Me.cmdAddNew, "Add New Transaction")
        Me.cmdAddNew.UseVisualStyleBackColor = True
        '
        'cmdManageUsers
        '
        Me.cmdManageUsers.Image = CType(resources.GetObject("cmdManageUsers.Image"), System.Drawing.Image)
        Me.cmdManageUsers.Location = New System.Drawing.Point(160, 475)
        Me.cmdManageUsers.Name = "cmdManageUsers"
        Me.cmdManageUsers.Size = New System.Drawing.Size(57, 57)
        Me.cmdManageUsers.TabIndex = 12
        Me.tooltipMain.SetToolTip(Me.cmdManageUsers, "Manage Users")
        Me.cmdManageUsers.UseVisualStyleBackColor = True
        '
        'cmdLogin
        '
        Me.cmdLogin.Image = CType(resources.GetObject("cmdLogin.Image"), System.Drawing.Image)
        Me.cmdLogin.Location = New System.Drawing.Point(217, 475)
        Me.cmdLogin.Name = "cmdLogin"
        Me.cmdLogin.Size = New System.Drawing.Size(57, 57)
        Me.cmdLogin.TabIndex = 0
        Me.tooltipMain.SetToolTip(Me.cmdLogin, "Login")
        Me.cmdLogin.UseVisualStyleBackColor = True
        '
        'cmdSettings
        '
        Me.cmdSettings.Image = CType(resources.GetObject("cmdSettings.Image"), System.Drawing.Image)
        Me.cmdSettings.Location = New System.Drawing.Point(505, 475)
        Me.cmdSettings.Name = "cmdSettings"
        Me.cmdSettings.Size = New System.Drawing.Size(57, 57)
        Me.cmdSettings.TabIndex = 5
        Me.tooltipMain.SetToolTip(Me.cmdSettings, "Manage Shop")
        Me.cmdSettings.UseVisualStyleBackColor = True
        '
        'cmdSendManualReport
        '
        Me.cmdSendManualReport.Image = CType(resources.GetObject("cmdSendManualReport.Image"), System.Drawing.Image)
        Me.cmdSendManualReport.Location = New System.Drawing.Point(619, 475)
        Me.cmdSendManualReport.Name = "cmdSendManualReport"
        Me.cmdSendManualReport.Size = New System.Drawing.Size(57, 57)
        Me.cmdSendManualReport.TabIndex = 2
        Me.tooltipMain.SetToolTip(Me.cmdSendManualReport, "Send manual report")
        Me.cmdSendManualReport.UseVisualStyleBackColor = True
        '
        'cmdChangeTheme
        '
        Me.cmdChangeTheme.Image = CType(resources.GetObject("cmdChangeTheme.Image"), System.Drawing.Image)
        Me.cmdChangeTheme.Location = New System.Drawing.Point(31, 475)
        Me.cmdChangeTheme.Name = "cmdChangeTheme"
        Me.cmdChangeTheme.Size = New System.Drawing.Size(57, 57)
        Me.cmdChangeTheme.TabIndex = 10
        Me.tooltipMain.SetToolTip(Me.cmdChangeTheme, "Change Theme")
        Me.cmdChangeTheme.UseVisualStyleBackColor = True
        '
        'cmdExpense
        '
        Me.cmdExpense.BackColor = System.Drawing.Color.OldLace
        Me.cmdExpense.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdExpense.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExpense.ForeColor = System.Drawing.Color.Maroon
        Me.cmdExpense.Image = CType(resources.GetObject("cmdExpense.Image"), System.Drawing.Image)
        Me.cmdExpense.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExpense.Location = New System.Drawing.Point(82, 351)
        Me.cmdExpense.Name = "cmdExpense"
        Me.cmdExpense.Size = New System.Drawing.Size(187, 23)
        Me.cmdExpense.TabIndex = 23
        Me.cmdExpense.Text = "&Expense"
        Me.cmdExpense.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tooltipMain.SetToolTip(Me.cmdExpense, "Record Expenses")
        Me.cmdExpense.UseVisualStyleBackColor = False
        '
        'cmdActivateSoftware
        '
        Me.cmdActivateSoftware.Image = CType(resources.GetObject("cmdActivateSoftware.Image"), System.Drawing.Image)
        Me.cmdActivateSoftware.Location = New System.Drawing.Point(357, 475)
        Me.cmdActivateSoftware.Name = "cmdActivateSoftware"
        Me.cmdActivateSoftware.Size = New System.Drawing.Size(57, 57)
        Me.cmdActivateSoftware.TabIndex = 3
        Me.tooltipMain.SetToolTip(Me.cmdActivateSoftware, "Activate Software")
        Me.cmdActivateSoftware.UseVisualStyleBackColor = True
        '
        'cmdDatabase
        '
        Me.cmdDatabase.Image = CType(resources.GetObject("cmdDatabase.Image"), System.Drawing.Image)
        Me.cmdDatabase.Location = New System.Drawing.Point(562, 475)
        Me.cmdDatabase.Name = "cmdDatabase"
        Me.cmdDatabase.Size = New System.Drawing.Size(57, 57)
        Me.cmdDatabase.TabIndex = 6
        Me.tooltipMain.SetToolTip(Me.cmdDatabase, "Manage Database")
        Me.cmdDatabase.UseVisualStyleBackColor = True
        '
        'cmdMiscellaneous
        '
        Me.cmdMiscellaneous.BackColor = System.Drawing.Color.OldLace
        Me.cmdMiscellaneous.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdMiscellaneous.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMiscellaneous.ForeColor = System.Drawing.Color.Maroon
        Me.cmdMiscellaneous.Image = CType(resources.GetObject("cmdMiscellaneous.Image"), System.Drawing.Image)
        Me.cmdMiscellaneous.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdMiscellaneous.Location = New System.Drawing.Point(82, 328)
        Me.cmdMiscellaneous.Name = "cmdMiscellaneous"
        Me.cmdMiscellaneous.Size = New System.Drawing.Size(187, 23)
        Me.cmdMiscellaneous.TabIndex = 22
        Me.cmdMiscellaneous.Text = "&Miscellaneous"
        Me.cmdMiscellaneous.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tooltipMain.SetToolTip(Me.cmdMiscellaneous, "Record Miscellaneous Accounts")
        Me.cmdMiscellaneous.UseVisualStyleBackColor = False
        '
        'cmdPhotocopy
        '
        Me.cmdPhotocopy.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdPhotocopy.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPhotocopy.ForeColor = System.Drawing.Color.Maroon
        Me.cmdPhotocopy.Image = CType(resources.GetObject("cmdPhotocopy.Image"), System.Drawing.Image)
        Me.cmdPhotocopy.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPhotocopy.Location = New System.Drawing.Point(82, 305)
        Me.cmdPhotocopy.Name = "cmdPhotocopy"
        Me.cmdPhotocopy.Size = New System.Drawing.Size(187, 23)
        Me.cmdPhotocopy.TabIndex = 21
        Me.cmdPhotocopy.Text = "&Photocopy"
        Me.cmdPhotocopy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tooltipMain.SetToolTip(Me.cmdPhotocopy, "Record Photocopy businesses")
        Me.cmdPhotocopy.UseVisualStyleBackColor = True
        '
        'cmdLaminating
        '
        Me.cmdLaminating.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdLaminating.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLaminating.ForeColor = System.Drawing.Color.Maroon
        Me.cmdLaminating.Image = CType(resources.GetObject("cmdLaminating.Image"), System.Drawing.Image)
        Me.cmdLaminating.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdLaminating.Location = New System.Drawing.Point(82, 282)
        Me.cmdLaminating.Name = "cmdLaminating"
        Me.cmdLaminating.Size = New System.Drawing.Size(187, 23)
        Me.cmdLaminating.TabIndex = 20
        Me.cmdLaminating.Text = "&Laminating"
        Me.cmdLaminating.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tooltipMain.SetToolTip(Me.cmdLaminating, "Record Laminating Entry")
        Me.cmdLaminating.UseVisualStyleBackColor = True
        '
        'cmdBinding
        '
        Me.cmdBinding.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdBinding.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBinding.ForeColor = System.Drawing.Color.Maroon
        Me.cmdBinding.Image = CType(resources.GetObject("cmdBinding.Image"), System.Drawing.Image)
        Me.cmdBinding.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBinding.Location = New System.Drawing.Point(82, 259)
        Me.cmdBinding.Name = "cmdBinding"
        Me.cmdBinding.Size = New System.Drawing.Size(187, 23)
        Me.cmdBinding.TabIndex = 19
        Me.cmdBinding.Text = "Bin&ding"
        Me.cmdBinding.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tooltipMain.SetToolTip(Me.cmdBinding, "Record Binding entry")
        Me.cmdBinding.UseVisualStyleBackColor = True
        '
        'cmdTypesetting
        '
        Me.cmdTypesetting.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdTypesetting.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTypesetting.ForeColor = System.Drawing.Color.Maroon
        Me.cmdTypesetting.Image = CType(resources.GetObject("cmdTypesetting.Image"), System.Drawing.Image)
        Me.cmdTypesetting.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdTypesetting.Location = New System.Drawing.Point(82, 236)
        Me.cmdTypesetting.Name = "cmdTypesetting"
        Me.cmdTypesetting.Size = New System.Drawing.Size(187, 23)
        Me.cmdTypesetting.TabIndex = 18
        Me.cmdTypesetting.Text = "&Typesetting"
        Me.cmdTypesetting.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tooltipMain.SetToolTip(Me.cmdTypesetting, "Record Typesetting entry")
        Me.cmdTypesetting.UseVisualStyleBackColor = True
        '
        'cmdScanning
        '
        Me.cmdScanning.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdScanning.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdScanning.ForeColor = System.Drawing.Color.Maroon
        Me.cmdScanning.Image = CType(resources.GetObject("cmdScanning.Image"), System.Drawing.Image)
        Me.cmdScanning.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdScanning.Location = New System.Drawing.Point(82, 213)
        Me.cmdScanning.Name = "cmdScanning"
        Me.cmdScanning.Size = New System.Drawing.Size(187, 23)
        Me.cmdScanning.TabIndex = 17
        Me.cmdScanning.Text = "&Scanning"
        Me.cmdScanning.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tooltipMain.SetToolTip(Me.cmdScanning, "Record Scanning deals")
        Me.cmdScanning.UseVisualStyleBackColor = True
        '
        'cmdPrintC
        '
        Me.cmdPrintC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdPrintC.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintC.ForeColor = System.Drawing.Color.Maroon
        Me.cmdPrintC.Image = CType(resources.GetObject("cmdPrintC.Image"), System.Drawing.Image)
        Me.cmdPrintC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPrintC.Location = New System.Drawing.Point(82, 190)
        Me.cmdPrintC.Name = "cmdPrintC"
        Me.cmdPrintC.Size = New System.Drawing.Size(187, 23)
        Me.cmdPrintC.TabIndex = 16
        Me.cmdPrintC.Text = "&Coloured Printing"
        Me.cmdPrintC.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tooltipMain.SetToolTip(Me.cmdPrintC, "Record Colored Printing businesses")
        Me.cmdPrintC.UseVisualStyleBackColor = True
        '
        'cmdPrintBW
        '
        Me.cmdPrintBW.BackColor = System.Drawing.Color.White
        Me.cmdPrintBW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdPrintBW.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintBW.ForeColor = System.Drawing.Color.Maroon
        Me.cmdPrintBW.Image = CType(resources.GetObject("cmdPrintBW.Image"), System.Drawing.Image)
        Me.cmdPrintBW.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPrintBW.Location = New System.Drawing.Point(82, 167)
        Me.cmdPrintBW.Name = "cmdPrintBW"
        Me.cmdPrintBW.Size = New System.Drawing.Size(187, 23)
        Me.cmdPrintBW.TabIndex = 15
        Me.cmdPrintBW.Text = "&Black and White Printing"
        Me.cmdPrintBW.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tooltipMain.SetToolTip(Me.cmdPrintBW, "Record Black and White Printing businesses")
        Me.cmdPrintBW.UseVisualStyleBackColor = False
        '
        'cmdCyber
        '
        Me.cmdCyber.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCyber.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCyber.ForeColor = System.Drawing.Color.Maroon
        Me.cmdCyber.Image = CType(resources.GetObject("cmdCyber.Image"), System.Drawing.Image)
        Me.cmdCyber.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCyber.Location = New System.Drawing.Point(82, 144)
        Me.cmdCyber.Name = "cmdCyber"
        Me.cmdCyber.Size = New System.Drawing.Size(187, 23)
        Me.cmdCyber.TabIndex = 14
        Me.cmdCyber.Text = "C&yber"
        Me.cmdCyber.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.tooltipMain.SetToolTip(Me.cmdCyber, "Record Internet Browsing Trasactions." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Hint: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Clicking the Cyber Account also synchronizes th" & _
                "e " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Cyber Sales if the user is having auto priviledges.")
        Me.cmdCyber.UseVisualStyleBackColor = True
        '
        'picHelpA
        '
        Me.picHelpA.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.picHelpA.Image = CType(resources.GetObject("picHelpA.Image"), System.Drawing.Image)
        Me.picHelpA.Location = New System.Drawing.Point(831, 82)
        Me.picHelpA.Name = "picHelpA"
        Me.picHelpA.Size = New System.Drawing.Size(31, 29)
        Me.picHelpA.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picHelpA.TabIndex = 141
        Me.picHelpA.TabStop = False
        Me.tooltipMain.SetToolTip(Me.picHelpA, "Open Help in PDF")
        '
        'txtNetTotal
        '
        Me.txtNetTotal.BackColor = System.Drawing.Color.MistyRose
        Me.txtNetTotal.Font = New System.Drawing.Font("MS Reference Sans Serif", 11.25!)
        Me.txtNetTotal.Location = New System.Drawing.Point(742, 416)
        Me.txtNetTotal.Name = "txtNetTotal"
        Me.txtNetTotal.ReadOnly = True
        Me.txtNetTotal.Size = New System.Drawing.Size(84, 26)
        Me.txtNetTotal.TabIndex = 119
        Me.txtNetTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tooltipMain.SetToolTip(Me.txtNetTotal, "Net amount")
        '
        'txttname
        '
        Me.txttname.BackColor = System.Drawing.Color.PeachPuff
        Me.txttname.Font = New System.Drawing.Font("MS Reference Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttname.ForeColor = System.Drawing.Color.Maroon
        Me.txttname.Location = New System.Drawing.Point(533, 416)
        Me.txttname.Name = "txttname"
        Me.txttname.ReadOnly = True
        Me.txttname.Size = New System.Drawing.Size(86, 26)
        Me.txttname.TabIndex = 140
        Me.txttname.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tooltipMain.SetToolTip(Me.txttname, "Tax name")
        '
        'txtdname
        '
        Me.txtdname.BackColor = System.Drawing.Color.PeachPuff
        Me.txtdname.Font = New System.Drawing.Font("MS Reference Sans Serif", 11.25!)
        Me.txtdname.ForeColor = System.Drawing.Color.Maroon
        Me.txtdname.Location = New System.Drawing.Point(357, 416)
        Me.txtdname.Name = "txtdname"
        Me.txtdname.ReadOnly = True
        Me.txtdname.Size = New System.Drawing.Size(86, 26)
        Me.txtdname.TabIndex = 139
        Me.txtdname.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tooltipMain.SetToolTip(Me.txtdname, "Discount name")
        '
        'cmenuDiscount
        '
        Me.cmenuDiscount.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmenuDiscount.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem9})
        Me.cmenuDiscount.Name = "cmenuStrip"
        Me.cmenuDiscount.Size = New System.Drawing.Size(150, 26)
        Me.cmenuDiscount.Text = "context menu strip"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(149, 22)
        Me.ToolStripMenuItem9.Text = "Apply discount"
        '
        'cmenuTax
        '
        Me.cmenuTax.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmenuTax.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem8})
        Me.cmenuTax.Name = "cmenuStrip"
        Me.cmenuTax.Size = New System.Drawing.Size(124, 26)
        Me.cmenuTax.Text = "context menu strip"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(123, 22)
        Me.ToolStripMenuItem8.Text = "Apply tax"
        '
        'notifyIcon
        '
        Me.notifyIcon.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.notifyIcon.BalloonTipText = "Bravelio Money Bag 6 is running in the background." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please make sure your system's date and time is c" & _
            "orrect. Daylight Saving Time option must be checked out if not applicable."
        Me.notifyIcon.BalloonTipTitle = "Bravelio Money Bag 6"
        Me.notifyIcon.ContextMenuStrip = Me.cmenuStrip
        Me.notifyIcon.Icon = CType(resources.GetObject("notifyIcon.Icon"), System.Drawing.Icon)
        Me.notifyIcon.Text = "Bravelio Money Bag 6"
        '
        'cmenuStrip
        '
        Me.cmenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.aboutMenu, Me.ToolStripMenuItem1, Me.MyShopToolStripMenuItem, Me.ToolStripMenuItem11, Me.PreferencesToolStripMenuItem, Me.StockToolStripMenuItem, Me.ToolStripMenuItem3, Me.ManageDatabaseToolStripMenuItem, Me.ToolStripMenuItem5, Me.ReportsToolStripMenuItem1, Me.ManageUsersToolStripMenuItem1, Me.ToolStripMenuItem4, Me.loginMenu, Me.ToolStripMenuItem7, Me.exitMenu})
        Me.cmenuStrip.Name = "cmenuStrip"
        Me.cmenuStrip.Size = New System.Drawing.Size(169, 238)
        Me.cmenuStrip.Text = "context menu strip"
        '
        'aboutMenu
        '
        Me.aboutMenu.Name = "aboutMenu"
        Me.aboutMenu.Size = New System.Drawing.Size(168, 22)
        Me.aboutMenu.Text = "&About"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(165, 6)
        '
        'MyShopToolStripMenuItem
        '
        Me.MyShopToolStripMenuItem.Name = "MyShopToolStripMenuItem"
        Me.MyShopToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.MyShopToolStripMenuItem.Text = "My S&hop"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(165, 6)
        '
        'PreferencesToolStripMenuItem
        '
        Me.PreferencesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneralSettingsToolStripMenuItem, Me.ToolStripMenuItem2, Me.AutoSettingsToolStripMenuItem1, Me.DiscountsToolStripMenuItem1, Me.TaxesToolStripMenuItem1})
        Me.PreferencesToolStripMenuItem.Name = "PreferencesToolStripMenuItem"
        Me.PreferencesToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.PreferencesToolStripMenuItem.Text = "Preferences"
        '
        'GeneralSettingsToolStripMenuItem
        '
        Me.GeneralSettingsToolStripMenuItem.Name = "GeneralSettingsToolStripMenuItem"
        Me.GeneralSettingsToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.GeneralSettingsToolStripMenuItem.Text = "General Settings"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(156, 6)
        '
        'AutoSettingsToolStripMenuItem1
        '
        Me.AutoSettingsToolStripMenuItem1.Name = "AutoSettingsToolStripMenuItem1"
        Me.AutoSettingsToolStripMenuItem1.Size = New System.Drawing.Size(159, 22)
        Me.AutoSettingsToolStripMenuItem1.Text = "Auto Settings"
        '
        'DiscountsToolStripMenuItem1
        '
        Me.DiscountsToolStripMenuItem1.Name = "DiscountsToolStripMenuItem1"
        Me.DiscountsToolStripMenuItem1.Size = New System.Drawing.Size(159, 22)
        Me.DiscountsToolStripMenuItem1.Text = "Discounts"
        '
        'TaxesToolStripMenuItem1
        '
        Me.TaxesToolStripMenuItem1.Name = "TaxesToolStripMenuItem1"
        Me.TaxesToolStripMenuItem1.Size = New System.Drawing.Size(159, 22)
        Me.TaxesToolStripMenuItem1.Text = "Taxes"
        '
        'StockToolStripMenuItem
        '
        Me.StockToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StockGroupToolStripMenuItem1, Me.TakeStockToolStripMenuItem1, Me.PrToolStripMenuItem, Me.ToolStripSeparator1, Me.ChangeStockPricesToolStripMenuItem})
        Me.StockToolStripMenuItem.Name = "StockToolStripMenuItem"
        Me.StockToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.StockToolStripMenuItem.Text = "Stock"
        '
        'StockGroupToolStripMenuItem1
        '
        Me.StockGroupToolStripMenuItem1.Name = "StockGroupToolStripMenuItem1"
        Me.StockGroupToolStripMenuItem1.Size = New System.Drawing.Size(181, 22)
        Me.StockGroupToolStripMenuItem1.Text = "Stock Groups"
        '
        'TakeStockToolStripMenuItem1
        '
        Me.TakeStockToolStripMenuItem1.Name = "TakeStockToolStripMenuItem1"
        Me.TakeStockToolStripMenuItem1.Size = New System.Drawing.Size(181, 22)
        Me.TakeStockToolStripMenuItem1.Text = "Take Stock"
        '
        'PrToolStripMenuItem
        '
        Me.PrToolStripMenuItem.Name = "PrToolStripMenuItem"
        Me.PrToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.PrToolStripMenuItem.Text = "Products"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(178, 6)
        '
        'ChangeStockPricesToolStripMenuItem
        '
        Me.ChangeStockPricesToolStripMenuItem.Name = "ChangeStockPricesToolStripMenuItem"
        Me.ChangeStockPricesToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.ChangeStockPricesToolStripMenuItem.Text = "Change Stock Prices"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(165, 6)
        '
        'ManageDatabaseToolStripMenuItem
        '
        Me.ManageDatabaseToolStripMenuItem.Name = "ManageDatabaseToolStripMenuItem"
        Me.ManageDatabaseToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.ManageDatabaseToolStripMenuItem.Text = "Manage &Database"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(165, 6)
        '
        'ReportsToolStripMenuItem1
        '
        Me.ReportsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneralReportsToolStripMenuItem, Me.SendSalesSummaryToolStripMenuItem})
        Me.ReportsToolStripMenuItem1.Name = "ReportsToolStripMenuItem1"
        Me.ReportsToolStripMenuItem1.Size = New System.Drawing.Size(168, 22)
        Me.ReportsToolStripMenuItem1.Text = "Reports"
        '
        'GeneralReportsToolStripMenuItem
        '
        Me.GeneralReportsToolStripMenuItem.Name = "GeneralReportsToolStripMenuItem"
        Me.GeneralReportsToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.GeneralReportsToolStripMenuItem.Text = "General Reports"
        '
        'SendSalesSummaryToolStripMenuItem
        '
        Me.SendSalesSummaryToolStripMenuItem.Name = "SendSalesSummaryToolStripMenuItem"
        Me.SendSalesSummaryToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SendSalesSummaryToolStripMenuItem.Text = "Send Sales Report"
        '
        'ManageUsersToolStripMenuItem1
        '
        Me.ManageUsersToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UserGroupsToolStripMenuItem1, Me.UsersToolStripMenuItem})
        Me.ManageUsersToolStripMenuItem1.Name = "ManageUsersToolStripMenuItem1"
        Me.ManageUsersToolStripMenuItem1.Size = New System.Drawing.Size(168, 22)
        Me.ManageUsersToolStripMenuItem1.Text = "Manage Users"
        '
        'UserGroupsToolStripMenuItem1
        '
        Me.UserGroupsToolStripMenuItem1.Name = "UserGroupsToolStripMenuItem1"
        Me.UserGroupsToolStripMenuItem1.Size = New System.Drawing.Size(138, 22)
        Me.UserGroupsToolStripMenuItem1.Text = "User Groups"
        '
        'UsersToolStripMenuItem
        '
        Me.UsersToolStripMenuItem.Name = "UsersToolStripMenuItem"
        Me.UsersToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.UsersToolStripMenuItem.Text = "Users"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(165, 6)
        '
        'loginMenu
        '
        Me.loginMenu.Name = "loginMenu"
        Me.loginMenu.Size = New System.Drawing.Size(168, 22)
        Me.loginMenu.Text = "Login"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(165, 6)
        '
        'exitMenu
        '
        Me.exitMenu.Name = "exitMenu"
        Me.exitMenu.Size = New System.Drawing.Size(168, 22)
        Me.exitMenu.Text = "E&xit"
        '
        'v11DataSet
        '
        Me.v11DataSet.DataSetName = "NewDataSet"
        '
        'v11Connection
        '
        '
        'v11Command
        '
        Me.v11Command.Connection = Me.v11Connection
        '
        'v11DataAdapter
        '
        Me.v11DataAdapter.DeleteCommand = Me.v11Command
        Me.v11DataAdapter.InsertCommand = Me.v11Command
        Me.v11DataAdapter.SelectCommand = Me.v11Command
        Me.v11DataAdapter.UpdateCommand = Me.v11Command
        '
        'txtCyberID
        '
        Me.txtCyberID.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtCyberID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCyberID.Location = New System.Drawing.Point(452, 210)
        Me.txtCyberID.Name = "txtCyberID"
        Me.txtCyberID.Size = New System.Drawing.Size(160, 21)
        Me.txtCyberID.TabIndex = 0
        Me.txtCyberID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCyberID.Visible = False
        '
        'txtCyberAmount
        '
        Me.txtCyberAmount.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtCyberAmount.Location = New System.Drawing.Point(452, 242)
        Me.txtCyberAmount.Name = "txtCyberAmount"
        Me.txtCyberAmount.Size = New System.Drawing.Size(103, 21)
        Me.txtCyberAmount.TabIndex = 1
        Me.txtCyberAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCyberAmount.Visible = False
        '
        'dateCyber
        '
        Me.dateCyber.CustomFormat = "dd-MMM-yy"
        Me.dateCyber.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateCyber.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateCyber.Location = New System.Drawing.Point(452, 274)
        Me.dateCyber.Name = "dateCyber"
        Me.dateCyber.Size = New System.Drawing.Size(214, 21)
        Me.dateCyber.TabIndex = 2
        Me.dateCyber.Visible = False
        '
        'txtCyberUI
        '
        Me.txtCyberUI.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtCyberUI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtCyberUI.Location = New System.Drawing.Point(452, 306)
        Me.txtCyberUI.Name = "txtCyberUI"
        Me.txtCyberUI.ReadOnly = True
        Me.txtCyberUI.Size = New System.Drawing.Size(214, 21)
        Me.txtCyberUI.TabIndex = 3
        Me.txtCyberUI.Visible = False
        '
        'txtPrintBWUI
        '
        Me.txtPrintBWUI.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtPrintBWUI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtPrintBWUI.Location = New System.Drawing.Point(452, 346)
        Me.txtPrintBWUI.Name = "txtPrintBWUI"
        Me.txtPrintBWUI.ReadOnly = True
        Me.txtPrintBWUI.Size = New System.Drawing.Size(214, 21)
        Me.txtPrintBWUI.TabIndex = 6
        Me.txtPrintBWUI.Visible = False
        '
        'datePrintBW
        '
        Me.datePrintBW.CustomFormat = "dd-MMM-yy"
        Me.datePrintBW.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datePrintBW.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.datePrintBW.Location = New System.Drawing.Point(452, 320)
        Me.datePrintBW.Name = "datePrintBW"
        Me.datePrintBW.Size = New System.Drawing.Size(214, 21)
        Me.datePrintBW.TabIndex = 5
        Me.datePrintBW.Visible = False
        '
        'txtPrintBWAmount
        '
        Me.txtPrintBWAmount.BackColor = System.Drawing.Color.MistyRose
        Me.txtPrintBWAmount.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtPrintBWAmount.Location = New System.Drawing.Point(452, 270)
        Me.txtPrintBWAmount.Name = "txtPrintBWAmount"
        Me.txtPrintBWAmount.ReadOnly = True
        Me.txtPrintBWAmount.Size = New System.Drawing.Size(103, 21)
        Me.txtPrintBWAmount.TabIndex = 3
        Me.txtPrintBWAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPrintBWAmount.Visible = False
        '
        'txtPrintBWID
        '
        Me.txtPrintBWID.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtPrintBWID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrintBWID.Location = New System.Drawing.Point(452, 194)
        Me.txtPrintBWID.Name = "txtPrintBWID"
        Me.txtPrintBWID.Size = New System.Drawing.Size(160, 21)
        Me.txtPrintBWID.TabIndex = 0
        Me.txtPrintBWID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPrintBWID.Visible = False
        '
        'txtPrintBWNote
        '
        Me.txtPrintBWNote.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtPrintBWNote.Location = New System.Drawing.Point(452, 295)
        Me.txtPrintBWNote.Name = "txtPrintBWNote"
        Me.txtPrintBWNote.Size = New System.Drawing.Size(214, 21)
        Me.txtPrintBWNote.TabIndex = 4
        Me.txtPrintBWNote.Visible = False
        '
        'txtPrintBWpages
        '
        Me.txtPrintBWpages.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrintBWpages.Location = New System.Drawing.Point(452, 243)
        Me.txtPrintBWpages.Name = "txtPrintBWpages"
        Me.txtPrintBWpages.Size = New System.Drawing.Size(103, 21)
        Me.txtPrintBWpages.TabIndex = 2
        Me.txtPrintBWpages.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPrintBWpages.Visible = False
        '
        'cmbPrintBWType
        '
        Me.cmbPrintBWType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrintBWType.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmbPrintBWType.FormattingEnabled = True
        Me.cmbPrintBWType.Location = New System.Drawing.Point(452, 219)
        Me.cmbPrintBWType.Name = "cmbPrintBWType"
        Me.cmbPrintBWType.Size = New System.Drawing.Size(180, 21)
        Me.cmbPrintBWType.TabIndex = 1
        Me.cmbPrintBWType.Visible = False
        '
        'txtPrintBWcostperpage
        '
        Me.txtPrintBWcostperpage.BackColor = System.Drawing.Color.MistyRose
        Me.txtPrintBWcostperpage.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrintBWcostperpage.Location = New System.Drawing.Point(633, 219)
        Me.txtPrintBWcostperpage.Name = "txtPrintBWcostperpage"
        Me.txtPrintBWcostperpage.ReadOnly = True
        Me.txtPrintBWcostperpage.Size = New System.Drawing.Size(33, 21)
        Me.txtPrintBWcostperpage.TabIndex = 37
        Me.txtPrintBWcostperpage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPrintBWcostperpage.Visible = False
        '
        'NotifyCyberSales
        '
        Me.NotifyCyberSales.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyCyberSales.BalloonTipText = "Bravelio Money Bag 6 is synchronizing the Cyber Sales. "
        Me.NotifyCyberSales.BalloonTipTitle = "Synchronizing"
        Me.NotifyCyberSales.Icon = CType(resources.GetObject("NotifyCyberSales.Icon"), System.Drawing.Icon)
        Me.NotifyCyberSales.Text = "Synchronizing Cyber Sales"
        '
        'ccpDataSet
        '
        Me.ccpDataSet.DataSetName = "NewDataSet"
        '
        'ccpConnection
        '
        '
        'ccpCommand
        '
        Me.ccpCommand.Connection = Me.ccpConnection
        '
        'ccpDataAdapter
        '
        Me.ccpDataAdapter.DeleteCommand = Me.ccpCommand
        Me.ccpDataAdapter.InsertCommand = Me.ccpCommand
        Me.ccpDataAdapter.SelectCommand = Me.ccpCommand
        Me.ccpDataAdapter.UpdateCommand = Me.ccpCommand
        '
        'txtPrintCcostperpage
        '
        Me.txtPrintCcostperpage.BackColor = System.Drawing.Color.MistyRose
        Me.txtPrintCcostperpage.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrintCcostperpage.Location = New System.Drawing.Point(633, 219)
        Me.txtPrintCcostperpage.Name = "txtPrintCcostperpage"
        Me.txtPrintCcostperpage.ReadOnly = True
        Me.txtPrintCcostperpage.Size = New System.Drawing.Size(33, 21)
        Me.txtPrintCcostperpage.TabIndex = 47
        Me.txtPrintCcostperpage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPrintCcostperpage.Visible = False
        '
        'cmbPrintCType
        '
        Me.cmbPrintCType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrintCType.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmbPrintCType.FormattingEnabled = True
        Me.cmbPrintCType.Location = New System.Drawing.Point(452, 219)
        Me.cmbPrintCType.Name = "cmbPrintCType"
        Me.cmbPrintCType.Size = New System.Drawing.Size(177, 21)
        Me.cmbPrintCType.TabIndex = 41
        Me.cmbPrintCType.Visible = False
        '
        'txtPrintCpages
        '
        Me.txtPrintCpages.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrintCpages.Location = New System.Drawing.Point(452, 243)
        Me.txtPrintCpages.Name = "txtPrintCpages"
        Me.txtPrintCpages.Size = New System.Drawing.Size(103, 21)
        Me.txtPrintCpages.TabIndex = 42
        Me.txtPrintCpages.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPrintCpages.Visible = False
        '
        'txtPrintCNote
        '
        Me.txtPrintCNote.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtPrintCNote.Location = New System.Drawing.Point(452, 296)
        Me.txtPrintCNote.Name = "txtPrintCNote"
        Me.txtPrintCNote.Size = New System.Drawing.Size(214, 21)
        Me.txtPrintCNote.TabIndex = 44
        Me.txtPrintCNote.Visible = False
        '
        'txtPrintCUI
        '
        Me.txtPrintCUI.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtPrintCUI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtPrintCUI.Location = New System.Drawing.Point(452, 347)
        Me.txtPrintCUI.Name = "txtPrintCUI"
        Me.txtPrintCUI.ReadOnly = True
        Me.txtPrintCUI.Size = New System.Drawing.Size(214, 21)
        Me.txtPrintCUI.TabIndex = 46
        Me.txtPrintCUI.Visible = False
        '
        'datePrintC
        '
        Me.datePrintC.CustomFormat = "dd-MMM-yy"
        Me.datePrintC.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datePrintC.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.datePrintC.Location = New System.Drawing.Point(452, 321)
        Me.datePrintC.Name = "datePrintC"
        Me.datePrintC.Size = New System.Drawing.Size(197, 21)
        Me.datePrintC.TabIndex = 45
        Me.datePrintC.Visible = False
        '
        'txtPrintCID
        '
        Me.txtPrintCID.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtPrintCID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrintCID.Location = New System.Drawing.Point(452, 194)
        Me.txtPrintCID.Name = "txtPrintCID"
        Me.txtPrintCID.Size = New System.Drawing.Size(160, 21)
        Me.txtPrintCID.TabIndex = 40
        Me.txtPrintCID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPrintCID.Visible = False
        '
        'txtPrintCAmount
        '
        Me.txtPrintCAmount.BackColor = System.Drawing.Color.MistyRose
        Me.txtPrintCAmount.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtPrintCAmount.Location = New System.Drawing.Point(452, 270)
        Me.txtPrintCAmount.Name = "txtPrintCAmount"
        Me.txtPrintCAmount.ReadOnly = True
        Me.txtPrintCAmount.Size = New System.Drawing.Size(103, 21)
        Me.txtPrintCAmount.TabIndex = 43
        Me.txtPrintCAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPrintCAmount.Visible = False
        '
        'txtScanCostPerItem
        '
        Me.txtScanCostPerItem.BackColor = System.Drawing.Color.MistyRose
        Me.txtScanCostPerItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtScanCostPerItem.Location = New System.Drawing.Point(633, 220)
        Me.txtScanCostPerItem.Name = "txtScanCostPerItem"
        Me.txtScanCostPerItem.ReadOnly = True
        Me.txtScanCostPerItem.Size = New System.Drawing.Size(33, 21)
        Me.txtScanCostPerItem.TabIndex = 55
        Me.txtScanCostPerItem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtScanCostPerItem.Visible = False
        '
        'cmbScanType
        '
        Me.cmbScanType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScanType.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmbScanType.FormattingEnabled = True
        Me.cmbScanType.Location = New System.Drawing.Point(452, 220)
        Me.cmbScanType.Name = "cmbScanType"
        Me.cmbScanType.Size = New System.Drawing.Size(177, 21)
        Me.cmbScanType.TabIndex = 49
        Me.cmbScanType.Visible = False
        '
        'txtScanItems
        '
        Me.txtScanItems.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtScanItems.Location = New System.Drawing.Point(452, 244)
        Me.txtScanItems.Name = "txtScanItems"
        Me.txtScanItems.Size = New System.Drawing.Size(103, 21)
        Me.txtScanItems.TabIndex = 50
        Me.txtScanItems.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtScanItems.Visible = False
        '
        'txtScanNote
        '
        Me.txtScanNote.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtScanNote.Location = New System.Drawing.Point(452, 297)
        Me.txtScanNote.Name = "txtScanNote"
        Me.txtScanNote.Size = New System.Drawing.Size(214, 21)
        Me.txtScanNote.TabIndex = 52
        Me.txtScanNote.Visible = False
        '
        'txtScanUI
        '
        Me.txtScanUI.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtScanUI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtScanUI.Location = New System.Drawing.Point(452, 348)
        Me.txtScanUI.Name = "txtScanUI"
        Me.txtScanUI.ReadOnly = True
        Me.txtScanUI.Size = New System.Drawing.Size(214, 21)
        Me.txtScanUI.TabIndex = 54
        Me.txtScanUI.Visible = False
        '
        'dateScan
        '
        Me.dateScan.CustomFormat = "dd-MMM-yy"
        Me.dateScan.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateScan.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateScan.Location = New System.Drawing.Point(452, 322)
        Me.dateScan.Name = "dateScan"
        Me.dateScan.Size = New System.Drawing.Size(214, 21)
        Me.dateScan.TabIndex = 53
        Me.dateScan.Visible = False
        '
        'txtScanID
        '
        Me.txtScanID.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtScanID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtScanID.Location = New System.Drawing.Point(452, 195)
        Me.txtScanID.Name = "txtScanID"
        Me.txtScanID.Size = New System.Drawing.Size(160, 21)
        Me.txtScanID.TabIndex = 48
        Me.txtScanID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtScanID.Visible = False
        '
        'txtScanAmount
        '
        Me.txtScanAmount.BackColor = System.Drawing.Color.MistyRose
        Me.txtScanAmount.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtScanAmount.Location = New System.Drawing.Point(452, 271)
        Me.txtScanAmount.Name = "txtScanAmount"
        Me.txtScanAmount.ReadOnly = True
        Me.txtScanAmount.Size = New System.Drawing.Size(103, 21)
        Me.txtScanAmount.TabIndex = 51
        Me.txtScanAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtScanAmount.Visible = False
        '
        'dateTS
        '
        Me.dateTS.CustomFormat = "dd-MMM-yy"
        Me.dateTS.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateTS.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateTS.Location = New System.Drawing.Point(472, 322)
        Me.dateTS.Name = "dateTS"
        Me.dateTS.Size = New System.Drawing.Size(194, 21)
        Me.dateTS.TabIndex = 61
        Me.dateTS.Visible = False
        '
        'txtTSCostPerPage
        '
        Me.txtTSCostPerPage.BackColor = System.Drawing.Color.MistyRose
        Me.txtTSCostPerPage.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSCostPerPage.Location = New System.Drawing.Point(653, 220)
        Me.txtTSCostPerPage.Name = "txtTSCostPerPage"
        Me.txtTSCostPerPage.ReadOnly = True
        Me.txtTSCostPerPage.Size = New System.Drawing.Size(33, 21)
        Me.txtTSCostPerPage.TabIndex = 63
        Me.txtTSCostPerPage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTSCostPerPage.Visible = False
        '
        'cmbTSType
        '
        Me.cmbTSType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTSType.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmbTSType.FormattingEnabled = True
        Me.cmbTSType.Location = New System.Drawing.Point(472, 220)
        Me.cmbTSType.Name = "cmbTSType"
        Me.cmbTSType.Size = New System.Drawing.Size(177, 21)
        Me.cmbTSType.TabIndex = 57
        Me.cmbTSType.Visible = False
        '
        'txtTSPages
        '
        Me.txtTSPages.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSPages.Location = New System.Drawing.Point(472, 244)
        Me.txtTSPages.Name = "txtTSPages"
        Me.txtTSPages.Size = New System.Drawing.Size(103, 21)
        Me.txtTSPages.TabIndex = 58
        Me.txtTSPages.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTSPages.Visible = False
        '
        'txtTSNote
        '
        Me.txtTSNote.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtTSNote.Location = New System.Drawing.Point(472, 297)
        Me.txtTSNote.Name = "txtTSNote"
        Me.txtTSNote.Size = New System.Drawing.Size(214, 21)
        Me.txtTSNote.TabIndex = 60
        Me.txtTSNote.Visible = False
        '
        'txtTSUI
        '
        Me.txtTSUI.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtTSUI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtTSUI.Location = New System.Drawing.Point(472, 348)
        Me.txtTSUI.Name = "txtTSUI"
        Me.txtTSUI.ReadOnly = True
        Me.txtTSUI.Size = New System.Drawing.Size(214, 21)
        Me.txtTSUI.TabIndex = 62
        Me.txtTSUI.Visible = False
        '
        'txtTSID
        '
        Me.txtTSID.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtTSID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTSID.Location = New System.Drawing.Point(472, 195)
        Me.txtTSID.Name = "txtTSID"
        Me.txtTSID.Size = New System.Drawing.Size(160, 21)
        Me.txtTSID.TabIndex = 56
        Me.txtTSID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTSID.Visible = False
        '
        'txtTSAmount
        '
        Me.txtTSAmount.BackColor = System.Drawing.Color.MistyRose
        Me.txtTSAmount.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtTSAmount.Location = New System.Drawing.Point(472, 271)
        Me.txtTSAmount.Name = "txtTSAmount"
        Me.txtTSAmount.ReadOnly = True
        Me.txtTSAmount.Size = New System.Drawing.Size(103, 21)
        Me.txtTSAmount.TabIndex = 59
        Me.txtTSAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTSAmount.Visible = False
        '
        'dateB
        '
        Me.dateB.CustomFormat = "dd-MMM-yy"
        Me.dateB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateB.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateB.Location = New System.Drawing.Point(452, 322)
        Me.dateB.Name = "dateB"
        Me.dateB.Size = New System.Drawing.Size(214, 21)
        Me.dateB.TabIndex = 69
        Me.dateB.Visible = False
        '
        'txtBCostPerItem
        '
        Me.txtBCostPerItem.BackColor = System.Drawing.Color.MistyRose
        Me.txtBCostPerItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBCostPerItem.Location = New System.Drawing.Point(633, 220)
        Me.txtBCostPerItem.Name = "txtBCostPerItem"
        Me.txtBCostPerItem.ReadOnly = True
        Me.txtBCostPerItem.Size = New System.Drawing.Size(33, 21)
        Me.txtBCostPerItem.TabIndex = 71
        Me.txtBCostPerItem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBCostPerItem.Visible = False
        '
        'cmbBType
        '
        Me.cmbBType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBType.FormattingEnabled = True
        Me.cmbBType.Location = New System.Drawing.Point(452, 220)
        Me.cmbBType.Name = "cmbBType"
        Me.cmbBType.Size = New System.Drawing.Size(177, 21)
        Me.cmbBType.TabIndex = 65
        Me.cmbBType.Visible = False
        '
        'txtBItems
        '
        Me.txtBItems.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBItems.Location = New System.Drawing.Point(452, 244)
        Me.txtBItems.Name = "txtBItems"
        Me.txtBItems.Size = New System.Drawing.Size(103, 21)
        Me.txtBItems.TabIndex = 66
        Me.txtBItems.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBItems.Visible = False
        '
        'txtBNote
        '
        Me.txtBNote.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtBNote.Location = New System.Drawing.Point(452, 297)
        Me.txtBNote.Name = "txtBNote"
        Me.txtBNote.Size = New System.Drawing.Size(214, 21)
        Me.txtBNote.TabIndex = 68
        Me.txtBNote.Visible = False
        '
        'txtBUI
        '
        Me.txtBUI.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtBUI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtBUI.Location = New System.Drawing.Point(452, 348)
        Me.txtBUI.Name = "txtBUI"
        Me.txtBUI.ReadOnly = True
        Me.txtBUI.Size = New System.Drawing.Size(214, 21)
        Me.txtBUI.TabIndex = 70
        Me.txtBUI.Visible = False
        '
        'txtBID
        '
        Me.txtBID.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtBID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBID.Location = New System.Drawing.Point(452, 195)
        Me.txtBID.Name = "txtBID"
        Me.txtBID.Size = New System.Drawing.Size(160, 21)
        Me.txtBID.TabIndex = 64
        Me.txtBID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBID.Visible = False
        '
        'txtBAmount
        '
        Me.txtBAmount.BackColor = System.Drawing.Color.MistyRose
        Me.txtBAmount.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtBAmount.Location = New System.Drawing.Point(452, 271)
        Me.txtBAmount.Name = "txtBAmount"
        Me.txtBAmount.ReadOnly = True
        Me.txtBAmount.Size = New System.Drawing.Size(103, 21)
        Me.txtBAmount.TabIndex = 67
        Me.txtBAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtBAmount.Visible = False
        '
        'dateL
        '
        Me.dateL.CustomFormat = "dd-MMM-yy"
        Me.dateL.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateL.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateL.Location = New System.Drawing.Point(472, 322)
        Me.dateL.Name = "dateL"
        Me.dateL.Size = New System.Drawing.Size(204, 21)
        Me.dateL.TabIndex = 72
        Me.dateL.Visible = False
        '
        'txtLUI
        '
        Me.txtLUI.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtLUI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtLUI.Location = New System.Drawing.Point(472, 348)
        Me.txtLUI.Name = "txtLUI"
        Me.txtLUI.ReadOnly = True
        Me.txtLUI.Size = New System.Drawing.Size(214, 21)
        Me.txtLUI.TabIndex = 78
        Me.txtLUI.Visible = False
        '
        'txtLCostPerItem
        '
        Me.txtLCostPerItem.BackColor = System.Drawing.Color.MistyRose
        Me.txtLCostPerItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLCostPerItem.Location = New System.Drawing.Point(653, 220)
        Me.txtLCostPerItem.Name = "txtLCostPerItem"
        Me.txtLCostPerItem.ReadOnly = True
        Me.txtLCostPerItem.Size = New System.Drawing.Size(33, 21)
        Me.txtLCostPerItem.TabIndex = 79
        Me.txtLCostPerItem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLCostPerItem.Visible = False
        '
        'cmbLType
        '
        Me.cmbLType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLType.FormattingEnabled = True
        Me.cmbLType.Location = New System.Drawing.Point(472, 220)
        Me.cmbLType.Name = "cmbLType"
        Me.cmbLType.Size = New System.Drawing.Size(177, 21)
        Me.cmbLType.TabIndex = 74
        Me.cmbLType.Visible = False
        '
        'txtLItems
        '
        Me.txtLItems.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLItems.Location = New System.Drawing.Point(472, 244)
        Me.txtLItems.Name = "txtLItems"
        Me.txtLItems.Size = New System.Drawing.Size(103, 21)
        Me.txtLItems.TabIndex = 75
        Me.txtLItems.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLItems.Visible = False
        '
        'txtLNote
        '
        Me.txtLNote.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtLNote.Location = New System.Drawing.Point(472, 297)
        Me.txtLNote.Name = "txtLNote"
        Me.txtLNote.Size = New System.Drawing.Size(214, 21)
        Me.txtLNote.TabIndex = 77
        Me.txtLNote.Visible = False
        '
        'txtLID
        '
        Me.txtLID.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtLID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLID.Location = New System.Drawing.Point(472, 195)
        Me.txtLID.Name = "txtLID"
        Me.txtLID.Size = New System.Drawing.Size(160, 21)
        Me.txtLID.TabIndex = 73
        Me.txtLID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLID.Visible = False
        '
        'txtLAmount
        '
        Me.txtLAmount.BackColor = System.Drawing.Color.MistyRose
        Me.txtLAmount.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtLAmount.Location = New System.Drawing.Point(472, 271)
        Me.txtLAmount.Name = "txtLAmount"
        Me.txtLAmount.ReadOnly = True
        Me.txtLAmount.Size = New System.Drawing.Size(103, 21)
        Me.txtLAmount.TabIndex = 76
        Me.txtLAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtLAmount.Visible = False
        '
        'txtPUI
        '
        Me.txtPUI.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtPUI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtPUI.Location = New System.Drawing.Point(472, 347)
        Me.txtPUI.Name = "txtPUI"
        Me.txtPUI.ReadOnly = True
        Me.txtPUI.Size = New System.Drawing.Size(214, 21)
        Me.txtPUI.TabIndex = 86
        Me.txtPUI.Visible = False
        '
        'dateP
        '
        Me.dateP.CustomFormat = "dd-MMM-yy"
        Me.dateP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateP.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateP.Location = New System.Drawing.Point(472, 321)
        Me.dateP.Name = "dateP"
        Me.dateP.Size = New System.Drawing.Size(214, 21)
        Me.dateP.TabIndex = 80
        Me.dateP.Visible = False
        '
        'txtPCostPerPage
        '
        Me.txtPCostPerPage.BackColor = System.Drawing.Color.MistyRose
        Me.txtPCostPerPage.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPCostPerPage.Location = New System.Drawing.Point(653, 219)
        Me.txtPCostPerPage.Name = "txtPCostPerPage"
        Me.txtPCostPerPage.ReadOnly = True
        Me.txtPCostPerPage.Size = New System.Drawing.Size(33, 21)
        Me.txtPCostPerPage.TabIndex = 87
        Me.txtPCostPerPage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPCostPerPage.Visible = False
        '
        'cmbPType
        '
        Me.cmbPType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPType.FormattingEnabled = True
        Me.cmbPType.Location = New System.Drawing.Point(472, 219)
        Me.cmbPType.Name = "cmbPType"
        Me.cmbPType.Size = New System.Drawing.Size(177, 21)
        Me.cmbPType.TabIndex = 82
        Me.cmbPType.Visible = False
        '
        'txtPPages
        '
        Me.txtPPages.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPPages.Location = New System.Drawing.Point(472, 243)
        Me.txtPPages.Name = "txtPPages"
        Me.txtPPages.Size = New System.Drawing.Size(103, 21)
        Me.txtPPages.TabIndex = 83
        Me.txtPPages.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPPages.Visible = False
        '
        'txtPNote
        '
        Me.txtPNote.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtPNote.Location = New System.Drawing.Point(472, 296)
        Me.txtPNote.Name = "txtPNote"
        Me.txtPNote.Size = New System.Drawing.Size(214, 21)
        Me.txtPNote.TabIndex = 85
        Me.txtPNote.Visible = False
        '
        'txtPID
        '
        Me.txtPID.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtPID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPID.Location = New System.Drawing.Point(471, 194)
        Me.txtPID.Name = "txtPID"
        Me.txtPID.Size = New System.Drawing.Size(160, 21)
        Me.txtPID.TabIndex = 81
        Me.txtPID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPID.Visible = False
        '
        'txtPAmount
        '
        Me.txtPAmount.BackColor = System.Drawing.Color.MistyRose
        Me.txtPAmount.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtPAmount.Location = New System.Drawing.Point(472, 270)
        Me.txtPAmount.Name = "txtPAmount"
        Me.txtPAmount.ReadOnly = True
        Me.txtPAmount.Size = New System.Drawing.Size(103, 21)
        Me.txtPAmount.TabIndex = 84
        Me.txtPAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPAmount.Visible = False
        '
        'txtMUI
        '
        Me.txtMUI.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtMUI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtMUI.Location = New System.Drawing.Point(437, 317)
        Me.txtMUI.Name = "txtMUI"
        Me.txtMUI.ReadOnly = True
        Me.txtMUI.Size = New System.Drawing.Size(214, 21)
        Me.txtMUI.TabIndex = 94
        Me.txtMUI.Visible = False
        '
        'dateM
        '
        Me.dateM.CustomFormat = "dd-MMM-yy"
        Me.dateM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateM.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateM.Location = New System.Drawing.Point(437, 288)
        Me.dateM.Name = "dateM"
        Me.dateM.Size = New System.Drawing.Size(195, 21)
        Me.dateM.TabIndex = 88
        Me.dateM.Visible = False
        '
        'cmbMType
        '
        Me.cmbMType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMType.FormattingEnabled = True
        Me.cmbMType.Location = New System.Drawing.Point(437, 230)
        Me.cmbMType.Name = "cmbMType"
        Me.cmbMType.Size = New System.Drawing.Size(214, 21)
        Me.cmbMType.TabIndex = 90
        Me.cmbMType.Visible = False
        '
        'txtMID
        '
        Me.txtMID.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtMID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMID.Location = New System.Drawing.Point(437, 201)
        Me.txtMID.Name = "txtMID"
        Me.txtMID.Size = New System.Drawing.Size(160, 21)
        Me.txtMID.TabIndex = 89
        Me.txtMID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMID.Visible = False
        '
        'txtMAmount
        '
        Me.txtMAmount.BackColor = System.Drawing.Color.MistyRose
        Me.txtMAmount.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtMAmount.Location = New System.Drawing.Point(437, 259)
        Me.txtMAmount.Name = "txtMAmount"
        Me.txtMAmount.Size = New System.Drawing.Size(103, 21)
        Me.txtMAmount.TabIndex = 92
        Me.txtMAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMAmount.Visible = False
        '
        'dateE
        '
        Me.dateE.CustomFormat = "dd-MMM-yy"
        Me.dateE.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateE.Location = New System.Drawing.Point(453, 288)
        Me.dateE.Name = "dateE"
        Me.dateE.Size = New System.Drawing.Size(196, 21)
        Me.dateE.TabIndex = 95
        Me.dateE.Visible = False
        '
        'txtEUI
        '
        Me.txtEUI.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtEUI.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtEUI.Location = New System.Drawing.Point(453, 317)
        Me.txtEUI.Name = "txtEUI"
        Me.txtEUI.ReadOnly = True
        Me.txtEUI.Size = New System.Drawing.Size(214, 21)
        Me.txtEUI.TabIndex = 99
        Me.txtEUI.Visible = False
        '
        'cmbEType
        '
        Me.cmbEType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEType.FormattingEnabled = True
        Me.cmbEType.Location = New System.Drawing.Point(453, 230)
        Me.cmbEType.Name = "cmbEType"
        Me.cmbEType.Size = New System.Drawing.Size(213, 21)
        Me.cmbEType.TabIndex = 97
        Me.cmbEType.Visible = False
        '
        'txtEID
        '
        Me.txtEID.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtEID.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEID.Location = New System.Drawing.Point(453, 201)
        Me.txtEID.Name = "txtEID"
        Me.txtEID.Size = New System.Drawing.Size(160, 21)
        Me.txtEID.TabIndex = 96
        Me.txtEID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtEID.Visible = False
        '
        'txtEAmount
        '
        Me.txtEAmount.BackColor = System.Drawing.Color.MistyRose
        Me.txtEAmount.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtEAmount.Location = New System.Drawing.Point(453, 259)
        Me.txtEAmount.Name = "txtEAmount"
        Me.txtEAmount.Size = New System.Drawing.Size(103, 21)
        Me.txtEAmount.TabIndex = 98
        Me.txtEAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtEAmount.Visible = False
        '
        'dateFrom
        '
        Me.dateFrom.CustomFormat = "dd-MMM-yy"
        Me.dateFrom.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateFrom.Location = New System.Drawing.Point(456, 379)
        Me.dateFrom.Name = "dateFrom"
        Me.dateFrom.Size = New System.Drawing.Size(175, 18)
        Me.dateFrom.TabIndex = 100
        Me.dateFrom.Visible = False
        '
        'sfDataSet
        '
        Me.sfDataSet.DataSetName = "NewDataSet"
        '
        'sfConnection
        '
        '
        'sfCommand
        '
        Me.sfCommand.Connection = Me.sfConnection
        '
        'sfDataAdapter
        '
        Me.sfDataAdapter.DeleteCommand = Me.sfCommand
        Me.sfDataAdapter.InsertCommand = Me.sfCommand
        Me.sfDataAdapter.SelectCommand = Me.sfCommand
        Me.sfDataAdapter.UpdateCommand = Me.sfCommand
        '
        'cfDataSet
        '
        Me.cfDataSet.DataSetName = "NewDataSet"
        '
        'cfConnection
        '
        '
        'cfCommand
        '
        Me.cfCommand.Connection = Me.cfConnection
        '
        'cfDataAdapter
        '
        Me.cfDataAdapter.DeleteCommand = Me.cfCommand
        Me.cfDataAdapter.InsertCommand = Me.cfCommand
        Me.cfDataAdapter.SelectCommand = Me.cfCommand
        Me.cfDataAdapter.UpdateCommand = Me.cfCommand
        '
        'timerLogin
        '
        Me.timerLogin.Interval = 180000
        '
        'timerReorder
        '
        Me.timerReorder.Interval = 20000
        '
        'pblevel
        '
        Me.pblevel.Location = New System.Drawing.Point(39, 438)
        Me.pblevel.MarqueeAnimationSpeed = 1
        Me.pblevel.Name = "pblevel"
        Me.pblevel.Size = New System.Drawing.Size(244, 6)
        Me.pblevel.Step = 1
        Me.pblevel.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pblevel.TabIndex = 103
        '
        'lblprogresslevel
        '
        Me.lblprogresslevel.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.lblprogresslevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprogresslevel.ForeColor = System.Drawing.Color.Maroon
        Me.lblprogresslevel.Location = New System.Drawing.Point(41, 449)
        Me.lblprogresslevel.Name = "lblprogresslevel"
        Me.lblprogresslevel.Size = New System.Drawing.Size(241, 13)
        Me.lblprogresslevel.TabIndex = 104
        Me.lblprogresslevel.Text = "Label1"
        Me.lblprogresslevel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblprogresslevel.Visible = False
        '
        'lblsr
        '
        Me.lblsr.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.lblsr.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsr.ForeColor = System.Drawing.Color.Maroon
        Me.lblsr.Location = New System.Drawing.Point(40, 449)
        Me.lblsr.Name = "lblsr"
        Me.lblsr.Size = New System.Drawing.Size(242, 13)
        Me.lblsr.TabIndex = 105
        Me.lblsr.Text = "Stock Status"
        Me.lblsr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'timerStock
        '
        Me.timerStock.Enabled = True
        Me.timerStock.Interval = 180000
        '
        'pblevel1
        '
        Me.pblevel1.Location = New System.Drawing.Point(324, 451)
        Me.pblevel1.MarqueeAnimationSpeed = 1
        Me.pblevel1.Name = "pblevel1"
        Me.pblevel1.Size = New System.Drawing.Size(501, 6)
        Me.pblevel1.Step = 1
        Me.pblevel1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pblevel1.TabIndex = 108
        '
        'chkE
        '
        Me.chkE.AutoSize = True
        Me.chkE.BackColor = System.Drawing.Color.OldLace
        Me.chkE.Enabled = False
        Me.chkE.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkE.ForeColor = System.Drawing.Color.Brown
        Me.chkE.Location = New System.Drawing.Point(194, 355)
        Me.chkE.Name = "chkE"
        Me.chkE.Size = New System.Drawing.Size(73, 16)
        Me.chkE.TabIndex = 111
        Me.chkE.Text = "Per item?"
        Me.chkE.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkE.UseVisualStyleBackColor = False
        '
        'chkM
        '
        Me.chkM.AutoSize = True
        Me.chkM.BackColor = System.Drawing.Color.OldLace
        Me.chkM.Enabled = False
        Me.chkM.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkM.ForeColor = System.Drawing.Color.Brown
        Me.chkM.Location = New System.Drawing.Point(194, 332)
        Me.chkM.Name = "chkM"
        Me.chkM.Size = New System.Drawing.Size(73, 16)
        Me.chkM.TabIndex = 114
        Me.chkM.Text = "Per item?"
        Me.chkM.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkM.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.DarkMagenta
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(698, 416)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(44, 26)
        Me.Button1.TabIndex = 120
        Me.Button1.UseVisualStyleBackColor = True
        '
        'picTransaction
        '
        Me.picTransaction.Image = CType(resources.GetObject("picTransaction.Image"), System.Drawing.Image)
        Me.picTransaction.Location = New System.Drawing.Point(336, 145)
        Me.picTransaction.Name = "picTransaction"
        Me.picTransaction.Size = New System.Drawing.Size(406, 255)
        Me.picTransaction.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTransaction.TabIndex = 15
        Me.picTransaction.TabStop = False
        '
        'picTheme
        '
        Me.picTheme.Image = My.Resources.Resources.board_a
        Me.picTheme.Location = New System.Drawing.Point(3, 3)
        Me.picTheme.Name = "picTheme"
        Me.picTheme.Size = New System.Drawing.Size(900, 546)
        Me.picTheme.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTheme.TabIndex = 0
        Me.picTheme.TabStop = False
        '
        'txtENote
        '
        Me.txtENote.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtENote.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtENote.Location = New System.Drawing.Point(453, 346)
        Me.txtENote.Name = "txtENote"
        Me.txtENote.Size = New System.Drawing.Size(213, 21)
        Me.txtENote.TabIndex = 136
        Me.txtENote.Text = "Normal"
        Me.txtENote.Visible = False
        '
        'txtMNote
        '
        Me.txtMNote.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtMNote.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtMNote.Location = New System.Drawing.Point(437, 346)
        Me.txtMNote.Name = "txtMNote"
        Me.txtMNote.Size = New System.Drawing.Size(214, 21)
        Me.txtMNote.TabIndex = 137
        Me.txtMNote.Text = "Normal"
        Me.txtMNote.Visible = False
        '
        'txtCNote
        '
        Me.txtCNote.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtCNote.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtCNote.Location = New System.Drawing.Point(452, 337)
        Me.txtCNote.Name = "txtCNote"
        Me.txtCNote.Size = New System.Drawing.Size(215, 21)
        Me.txtCNote.TabIndex = 138
        Me.txtCNote.Text = "Normal"
        Me.txtCNote.Visible = False
        '
        'timerReorderNotice
        '
        Me.timerReorderNotice.Enabled = True
        Me.timerReorderNotice.Interval = 25000
        '
        'dateTime
        '
        Me.dateTime.CustomFormat = "HH:mm"
        Me.dateTime.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateTime.Location = New System.Drawing.Point(666, 377)
        Me.dateTime.Name = "dateTime"
        Me.dateTime.Size = New System.Drawing.Size(55, 18)
        Me.dateTime.TabIndex = 142
        Me.dateTime.Value = New Date(2012, 1, 18, 0, 0, 0, 0)
        '
        'frmMotherboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.cmdExit
        Me.ClientSize = New System.Drawing.Size(906, 552)
        Me.Controls.Add(Me.picHelpA)
        Me.Controls.Add(Me.txttname)
        Me.Controls.Add(Me.txtdname)
        Me.Controls.Add(Me.txtCNote)
        Me.Controls.Add(Me.txtMNote)
        Me.Controls.Add(Me.txtENote)
        Me.Controls.Add(Me.cmdTaxes)
        Me.Controls.Add(Me.cmdDiscounts)
        Me.Controls.Add(Me.cmdStockPriceChange)
        Me.Controls.Add(Me.cmdProducts)
        Me.Controls.Add(Me.cmdStock)
        Me.Controls.Add(Me.cmdStockGroup)
        Me.Controls.Add(Me.cmdme)
        Me.Controls.Add(Me.cmdLov)
        Me.Controls.Add(Me.txtNetTotal)
        Me.Controls.Add(Me.dateTime)
        Me.Controls.Add(Me.txtCostPI)
        Me.Controls.Add(Me.txtTax)
        Me.Controls.Add(Me.cmdPOS)
        Me.Controls.Add(Me.txtDiscount)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdi)
        Me.Controls.Add(Me.chkM)
        Me.Controls.Add(Me.txtNoItems)
        Me.Controls.Add(Me.chkE)
        Me.Controls.Add(Me.pblevel1)
        Me.Controls.Add(Me.pblevel)
        Me.Controls.Add(Me.cmdTax)
        Me.Controls.Add(Me.lblsr)
        Me.Controls.Add(Me.cmdDiscount)
        Me.Controls.Add(Me.lblprogresslevel)
        Me.Controls.Add(Me.dateE)
        Me.Controls.Add(Me.dateM)
        Me.Controls.Add(Me.txtEUI)
        Me.Controls.Add(Me.dateFrom)
        Me.Controls.Add(Me.cmdMyShop)
        Me.Controls.Add(Me.cmdLicenseInfo)
        Me.Controls.Add(Me.cmbEType)
        Me.Controls.Add(Me.txtEID)
        Me.Controls.Add(Me.txtMUI)
        Me.Controls.Add(Me.txtPUI)
        Me.Controls.Add(Me.cmbMType)
        Me.Controls.Add(Me.txtEAmount)
        Me.Controls.Add(Me.txtMID)
        Me.Controls.Add(Me.txtMAmount)
        Me.Controls.Add(Me.txtLUI)
        Me.Controls.Add(Me.dateP)
        Me.Controls.Add(Me.txtPCostPerPage)
        Me.Controls.Add(Me.cmbPType)
        Me.Controls.Add(Me.txtPPages)
        Me.Controls.Add(Me.txtPNote)
        Me.Controls.Add(Me.txtPID)
        Me.Controls.Add(Me.txtPAmount)
        Me.Controls.Add(Me.dateL)
        Me.Controls.Add(Me.dateTS)
        Me.Controls.Add(Me.txtLCostPerItem)
        Me.Controls.Add(Me.cmbLType)
        Me.Controls.Add(Me.txtLItems)
        Me.Controls.Add(Me.txtLNote)
        Me.Controls.Add(Me.txtLID)
        Me.Controls.Add(Me.txtLAmount)
        Me.Controls.Add(Me.dateScan)
        Me.Controls.Add(Me.txtBUI)
        Me.Controls.Add(Me.txtTSCostPerPage)
        Me.Controls.Add(Me.dateB)
        Me.Controls.Add(Me.txtBCostPerItem)
        Me.Controls.Add(Me.cmbBType)
        Me.Controls.Add(Me.txtBItems)
        Me.Controls.Add(Me.txtBNote)
        Me.Controls.Add(Me.cmbTSType)
        Me.Controls.Add(Me.txtBID)
        Me.Controls.Add(Me.txtBAmount)
        Me.Controls.Add(Me.txtTSPages)
        Me.Controls.Add(Me.txtTSNote)
        Me.Controls.Add(Me.txtTSUI)
        Me.Controls.Add(Me.txtTSID)
        Me.Controls.Add(Me.txtTSAmount)
        Me.Controls.Add(Me.cmbScanType)
        Me.Controls.Add(Me.txtScanCostPerItem)
        Me.Controls.Add(Me.txtScanItems)
        Me.Controls.Add(Me.txtScanNote)
        Me.Controls.Add(Me.txtScanUI)
        Me.Controls.Add(Me.txtPrintCcostperpage)
        Me.Controls.Add(Me.txtScanID)
        Me.Controls.Add(Me.txtScanAmount)
        Me.Controls.Add(Me.cmbPrintCType)
        Me.Controls.Add(Me.txtPrintCpages)
        Me.Controls.Add(Me.txtPrintCNote)
        Me.Controls.Add(Me.txtPrintCUI)
        Me.Controls.Add(Me.datePrintC)
        Me.Controls.Add(Me.txtPrintCID)
        Me.Controls.Add(Me.txtPrintCAmount)
        Me.Controls.Add(Me.txtPrintBWcostperpage)
        Me.Controls.Add(Me.cmbPrintBWType)
        Me.Controls.Add(Me.txtPrintBWpages)
        Me.Controls.Add(Me.txtPrintBWNote)
        Me.Controls.Add(Me.txtPrintBWUI)
        Me.Controls.Add(Me.datePrintBW)
        Me.Controls.Add(Me.txtPrintBWID)
        Me.Controls.Add(Me.txtPrintBWAmount)
        Me.Controls.Add(Me.txtCyberUI)
        Me.Controls.Add(Me.dateCyber)
        Me.Controls.Add(Me.txtCyberAmount)
        Me.Controls.Add(Me.txtCyberID)
        Me.Controls.Add(Me.cmdQuery)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdUserGroup)
        Me.Controls.Add(Me.cmdAuto)
        Me.Controls.Add(Me.cmdAbout)
        Me.Controls.Add(Me.cmdReport)
        Me.Controls.Add(Me.cmdUpdate)
        Me.Controls.Add(Me.cmdAddNew)
        Me.Controls.Add(Me.cmdManageUsers)
        Me.Controls.Add(Me.cmdLogin)
        Me.Controls.Add(Me.cmdSettings)
        Me.Controls.Add(Me.cmdChangeTheme)
        Me.Controls.Add(Me.cmdExpense)
        Me.Controls.Add(Me.picTransaction)
        Me.Controls.Add(Me.cmdSendManualReport)
        Me.Controls.Add(Me.cmdDatabase)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdMiscellaneous)
        Me.Controls.Add(Me.cmdActivateSoftware)
        Me.Controls.Add(Me.cmdPhotocopy)
        Me.Controls.Add(Me.cmdLaminating)
        Me.Controls.Add(Me.cmdBinding)
        Me.Controls.Add(Me.cmdTypesetting)
        Me.Controls.Add(Me.cmdScanning)
        Me.Controls.Add(Me.cmdPrintC)
        Me.Controls.Add(Me.cmdPrintBW)
        Me.Controls.Add(Me.cmdCyber)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.picTheme)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMotherboard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "v6"
        CType(Me.picHelpA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmenuDiscount.ResumeLayout(False)
        Me.cmenuTax.ResumeLayout(False)
        Me.cmenuStrip.ResumeLayout(False)
        CType(Me.v11DataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccpDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sfDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cfDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTransaction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTheme, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
