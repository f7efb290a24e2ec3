<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserGroup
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUserGroup))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.cmbGroupName = New System.Windows.Forms.ComboBox
        Me.cmbCyber = New System.Windows.Forms.ComboBox
        Me.cmbPrintBW = New System.Windows.Forms.ComboBox
        Me.cmbPrintC = New System.Windows.Forms.ComboBox
        Me.cmbScanning = New System.Windows.Forms.ComboBox
        Me.cmbTypesetting = New System.Windows.Forms.ComboBox
        Me.cmbBinding = New System.Windows.Forms.ComboBox
        Me.cmbLaminating = New System.Windows.Forms.ComboBox
        Me.cmbPhotocopy = New System.Windows.Forms.ComboBox
        Me.cmbMiscellaneous = New System.Windows.Forms.ComboBox
        Me.cmbExpense = New System.Windows.Forms.ComboBox
        Me.cmbExpenseSetting = New System.Windows.Forms.ComboBox
        Me.cmbMiscellaneousSetting = New System.Windows.Forms.ComboBox
        Me.cmbPhotocopySetting = New System.Windows.Forms.ComboBox
        Me.cmbLaminatingSetting = New System.Windows.Forms.ComboBox
        Me.cmbBindingSetting = New System.Windows.Forms.ComboBox
        Me.cmbTypesettingSetting = New System.Windows.Forms.ComboBox
        Me.cmbScanningSetting = New System.Windows.Forms.ComboBox
        Me.cmbPrintCSetting = New System.Windows.Forms.ComboBox
        Me.cmbPrintBWSetting = New System.Windows.Forms.ComboBox
        Me.cmbCyberSetting = New System.Windows.Forms.ComboBox
        Me.cmbAuto = New System.Windows.Forms.ComboBox
        Me.cmbReport = New System.Windows.Forms.ComboBox
        Me.cmbOffice = New System.Windows.Forms.ComboBox
        Me.cmbLog = New System.Windows.Forms.ComboBox
        Me.cmbCurrency = New System.Windows.Forms.ComboBox
        Me.cmbUser = New System.Windows.Forms.ComboBox
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdAppyPrivileges = New System.Windows.Forms.Button
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdCreateGroup = New System.Windows.Forms.Button
        Me.cmdQuery = New System.Windows.Forms.Button
        Me.toolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmbEasySelect = New System.Windows.Forms.ComboBox
        Me.v11DataAdapter = New System.Data.OleDb.OleDbDataAdapter
        Me.v11Command = New System.Data.OleDb.OleDbCommand
        Me.v11Connection = New System.Data.OleDb.OleDbConnection
        Me.v11DataSet = New System.Data.DataSet
        Me.lbMembers = New System.Windows.Forms.ListBox
        Me.cmbStock = New System.Windows.Forms.ComboBox
        Me.cmbMyShopType = New System.Windows.Forms.ComboBox
        Me.cmbMyShop = New System.Windows.Forms.ComboBox
        Me.cmbTax = New System.Windows.Forms.ComboBox
        Me.cmbDiscount = New System.Windows.Forms.ComboBox
        Me.cmbProfitLossBalanceSheet = New System.Windows.Forms.ComboBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.v11DataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(671, 417)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'cmbGroupName
        '
        Me.cmbGroupName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbGroupName.BackColor = System.Drawing.Color.Gainsboro
        Me.cmbGroupName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbGroupName.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGroupName.ForeColor = System.Drawing.Color.DarkRed
        Me.cmbGroupName.FormattingEnabled = True
        Me.cmbGroupName.Location = New System.Drawing.Point(35, 86)
        Me.cmbGroupName.Name = "cmbGroupName"
        Me.cmbGroupName.Size = New System.Drawing.Size(136, 19)
        Me.cmbGroupName.TabIndex = 32
        '
        'cmbCyber
        '
        Me.cmbCyber.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCyber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCyber.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCyber.ForeColor = System.Drawing.Color.Maroon
        Me.cmbCyber.FormattingEnabled = True
        Me.cmbCyber.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbCyber.Location = New System.Drawing.Point(274, 88)
        Me.cmbCyber.Name = "cmbCyber"
        Me.cmbCyber.Size = New System.Drawing.Size(58, 19)
        Me.cmbCyber.TabIndex = 0
        '
        'cmbPrintBW
        '
        Me.cmbPrintBW.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPrintBW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrintBW.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPrintBW.ForeColor = System.Drawing.Color.Maroon
        Me.cmbPrintBW.FormattingEnabled = True
        Me.cmbPrintBW.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbPrintBW.Location = New System.Drawing.Point(274, 115)
        Me.cmbPrintBW.Name = "cmbPrintBW"
        Me.cmbPrintBW.Size = New System.Drawing.Size(58, 19)
        Me.cmbPrintBW.TabIndex = 1
        '
        'cmbPrintC
        '
        Me.cmbPrintC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPrintC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrintC.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPrintC.ForeColor = System.Drawing.Color.Maroon
        Me.cmbPrintC.FormattingEnabled = True
        Me.cmbPrintC.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbPrintC.Location = New System.Drawing.Point(274, 143)
        Me.cmbPrintC.Name = "cmbPrintC"
        Me.cmbPrintC.Size = New System.Drawing.Size(58, 19)
        Me.cmbPrintC.TabIndex = 2
        '
        'cmbScanning
        '
        Me.cmbScanning.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbScanning.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScanning.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbScanning.ForeColor = System.Drawing.Color.Maroon
        Me.cmbScanning.FormattingEnabled = True
        Me.cmbScanning.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbScanning.Location = New System.Drawing.Point(274, 171)
        Me.cmbScanning.Name = "cmbScanning"
        Me.cmbScanning.Size = New System.Drawing.Size(58, 19)
        Me.cmbScanning.TabIndex = 3
        '
        'cmbTypesetting
        '
        Me.cmbTypesetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTypesetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTypesetting.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTypesetting.ForeColor = System.Drawing.Color.Maroon
        Me.cmbTypesetting.FormattingEnabled = True
        Me.cmbTypesetting.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbTypesetting.Location = New System.Drawing.Point(274, 200)
        Me.cmbTypesetting.Name = "cmbTypesetting"
        Me.cmbTypesetting.Size = New System.Drawing.Size(58, 19)
        Me.cmbTypesetting.TabIndex = 4
        '
        'cmbBinding
        '
        Me.cmbBinding.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbBinding.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBinding.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBinding.ForeColor = System.Drawing.Color.Maroon
        Me.cmbBinding.FormattingEnabled = True
        Me.cmbBinding.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbBinding.Location = New System.Drawing.Point(274, 228)
        Me.cmbBinding.Name = "cmbBinding"
        Me.cmbBinding.Size = New System.Drawing.Size(58, 19)
        Me.cmbBinding.TabIndex = 5
        '
        'cmbLaminating
        '
        Me.cmbLaminating.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbLaminating.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLaminating.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLaminating.ForeColor = System.Drawing.Color.Maroon
        Me.cmbLaminating.FormattingEnabled = True
        Me.cmbLaminating.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbLaminating.Location = New System.Drawing.Point(274, 256)
        Me.cmbLaminating.Name = "cmbLaminating"
        Me.cmbLaminating.Size = New System.Drawing.Size(58, 19)
        Me.cmbLaminating.TabIndex = 6
        '
        'cmbPhotocopy
        '
        Me.cmbPhotocopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPhotocopy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPhotocopy.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPhotocopy.ForeColor = System.Drawing.Color.Maroon
        Me.cmbPhotocopy.FormattingEnabled = True
        Me.cmbPhotocopy.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbPhotocopy.Location = New System.Drawing.Point(274, 282)
        Me.cmbPhotocopy.Name = "cmbPhotocopy"
        Me.cmbPhotocopy.Size = New System.Drawing.Size(58, 19)
        Me.cmbPhotocopy.TabIndex = 7
        '
        'cmbMiscellaneous
        '
        Me.cmbMiscellaneous.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMiscellaneous.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMiscellaneous.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMiscellaneous.ForeColor = System.Drawing.Color.Maroon
        Me.cmbMiscellaneous.FormattingEnabled = True
        Me.cmbMiscellaneous.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbMiscellaneous.Location = New System.Drawing.Point(274, 310)
        Me.cmbMiscellaneous.Name = "cmbMiscellaneous"
        Me.cmbMiscellaneous.Size = New System.Drawing.Size(58, 19)
        Me.cmbMiscellaneous.TabIndex = 8
        '
        'cmbExpense
        '
        Me.cmbExpense.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbExpense.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExpense.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbExpense.ForeColor = System.Drawing.Color.Maroon
        Me.cmbExpense.FormattingEnabled = True
        Me.cmbExpense.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbExpense.Location = New System.Drawing.Point(274, 338)
        Me.cmbExpense.Name = "cmbExpense"
        Me.cmbExpense.Size = New System.Drawing.Size(58, 19)
        Me.cmbExpense.TabIndex = 9
        '
        'cmbExpenseSetting
        '
        Me.cmbExpenseSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbExpenseSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExpenseSetting.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbExpenseSetting.ForeColor = System.Drawing.Color.Maroon
        Me.cmbExpenseSetting.FormattingEnabled = True
        Me.cmbExpenseSetting.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbExpenseSetting.Location = New System.Drawing.Point(428, 317)
        Me.cmbExpenseSetting.Name = "cmbExpenseSetting"
        Me.cmbExpenseSetting.Size = New System.Drawing.Size(58, 19)
        Me.cmbExpenseSetting.TabIndex = 19
        '
        'cmbMiscellaneousSetting
        '
        Me.cmbMiscellaneousSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMiscellaneousSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMiscellaneousSetting.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMiscellaneousSetting.ForeColor = System.Drawing.Color.Maroon
        Me.cmbMiscellaneousSetting.FormattingEnabled = True
        Me.cmbMiscellaneousSetting.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbMiscellaneousSetting.Location = New System.Drawing.Point(428, 290)
        Me.cmbMiscellaneousSetting.Name = "cmbMiscellaneousSetting"
        Me.cmbMiscellaneousSetting.Size = New System.Drawing.Size(58, 19)
        Me.cmbMiscellaneousSetting.TabIndex = 18
        '
        'cmbPhotocopySetting
        '
        Me.cmbPhotocopySetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPhotocopySetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPhotocopySetting.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPhotocopySetting.ForeColor = System.Drawing.Color.Maroon
        Me.cmbPhotocopySetting.FormattingEnabled = True
        Me.cmbPhotocopySetting.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbPhotocopySetting.Location = New System.Drawing.Point(428, 265)
        Me.cmbPhotocopySetting.Name = "cmbPhotocopySetting"
        Me.cmbPhotocopySetting.Size = New System.Drawing.Size(58, 19)
        Me.cmbPhotocopySetting.TabIndex = 17
        '
        'cmbLaminatingSetting
        '
        Me.cmbLaminatingSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbLaminatingSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLaminatingSetting.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLaminatingSetting.ForeColor = System.Drawing.Color.Maroon
        Me.cmbLaminatingSetting.FormattingEnabled = True
        Me.cmbLaminatingSetting.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbLaminatingSetting.Location = New System.Drawing.Point(428, 241)
        Me.cmbLaminatingSetting.Name = "cmbLaminatingSetting"
        Me.cmbLaminatingSetting.Size = New System.Drawing.Size(58, 19)
        Me.cmbLaminatingSetting.TabIndex = 16
        '
        'cmbBindingSetting
        '
        Me.cmbBindingSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbBindingSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBindingSetting.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBindingSetting.ForeColor = System.Drawing.Color.Maroon
        Me.cmbBindingSetting.FormattingEnabled = True
        Me.cmbBindingSetting.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbBindingSetting.Location = New System.Drawing.Point(428, 217)
        Me.cmbBindingSetting.Name = "cmbBindingSetting"
        Me.cmbBindingSetting.Size = New System.Drawing.Size(58, 19)
        Me.cmbBindingSetting.TabIndex = 15
        '
        'cmbTypesettingSetting
        '
        Me.cmbTypesettingSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTypesettingSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTypesettingSetting.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTypesettingSetting.ForeColor = System.Drawing.Color.Maroon
        Me.cmbTypesettingSetting.FormattingEnabled = True
        Me.cmbTypesettingSetting.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbTypesettingSetting.Location = New System.Drawing.Point(428, 191)
        Me.cmbTypesettingSetting.Name = "cmbTypesettingSetting"
        Me.cmbTypesettingSetting.Size = New System.Drawing.Size(58, 19)
        Me.cmbTypesettingSetting.TabIndex = 14
        '
        'cmbScanningSetting
        '
        Me.cmbScanningSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbScanningSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScanningSetting.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbScanningSetting.ForeColor = System.Drawing.Color.Maroon
        Me.cmbScanningSetting.FormattingEnabled = True
        Me.cmbScanningSetting.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbScanningSetting.Location = New System.Drawing.Point(428, 165)
        Me.cmbScanningSetting.Name = "cmbScanningSetting"
        Me.cmbScanningSetting.Size = New System.Drawing.Size(58, 19)
        Me.cmbScanningSetting.TabIndex = 13
        '
        'cmbPrintCSetting
        '
        Me.cmbPrintCSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPrintCSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrintCSetting.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPrintCSetting.ForeColor = System.Drawing.Color.Maroon
        Me.cmbPrintCSetting.FormattingEnabled = True
        Me.cmbPrintCSetting.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbPrintCSetting.Location = New System.Drawing.Point(428, 140)
        Me.cmbPrintCSetting.Name = "cmbPrintCSetting"
        Me.cmbPrintCSetting.Size = New System.Drawing.Size(58, 19)
        Me.cmbPrintCSetting.TabIndex = 12
        '
        'cmbPrintBWSetting
        '
        Me.cmbPrintBWSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPrintBWSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrintBWSetting.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPrintBWSetting.ForeColor = System.Drawing.Color.Maroon
        Me.cmbPrintBWSetting.FormattingEnabled = True
        Me.cmbPrintBWSetting.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbPrintBWSetting.Location = New System.Drawing.Point(428, 114)
        Me.cmbPrintBWSetting.Name = "cmbPrintBWSetting"
        Me.cmbPrintBWSetting.Size = New System.Drawing.Size(58, 19)
        Me.cmbPrintBWSetting.TabIndex = 11
        '
        'cmbCyberSetting
        '
        Me.cmbCyberSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCyberSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCyberSetting.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCyberSetting.ForeColor = System.Drawing.Color.Maroon
        Me.cmbCyberSetting.FormattingEnabled = True
        Me.cmbCyberSetting.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbCyberSetting.Location = New System.Drawing.Point(428, 89)
        Me.cmbCyberSetting.Name = "cmbCyberSetting"
        Me.cmbCyberSetting.Size = New System.Drawing.Size(58, 19)
        Me.cmbCyberSetting.TabIndex = 10
        '
        'cmbAuto
        '
        Me.cmbAuto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAuto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAuto.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAuto.ForeColor = System.Drawing.Color.Maroon
        Me.cmbAuto.FormattingEnabled = True
        Me.cmbAuto.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbAuto.Location = New System.Drawing.Point(577, 214)
        Me.cmbAuto.Name = "cmbAuto"
        Me.cmbAuto.Size = New System.Drawing.Size(58, 19)
        Me.cmbAuto.TabIndex = 26
        '
        'cmbReport
        '
        Me.cmbReport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReport.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReport.ForeColor = System.Drawing.Color.Maroon
        Me.cmbReport.FormattingEnabled = True
        Me.cmbReport.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbReport.Location = New System.Drawing.Point(577, 189)
        Me.cmbReport.Name = "cmbReport"
        Me.cmbReport.Size = New System.Drawing.Size(58, 19)
        Me.cmbReport.TabIndex = 25
        '
        'cmbOffice
        '
        Me.cmbOffice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbOffice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOffice.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOffice.ForeColor = System.Drawing.Color.Maroon
        Me.cmbOffice.FormattingEnabled = True
        Me.cmbOffice.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbOffice.Location = New System.Drawing.Point(577, 164)
        Me.cmbOffice.Name = "cmbOffice"
        Me.cmbOffice.Size = New System.Drawing.Size(58, 19)
        Me.cmbOffice.TabIndex = 24
        '
        'cmbLog
        '
        Me.cmbLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbLog.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLog.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLog.ForeColor = System.Drawing.Color.Maroon
        Me.cmbLog.FormattingEnabled = True
        Me.cmbLog.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbLog.Location = New System.Drawing.Point(577, 139)
        Me.cmbLog.Name = "cmbLog"
        Me.cmbLog.Size = New System.Drawing.Size(58, 19)
        Me.cmbLog.TabIndex = 23
        '
        'cmbCurrency
        '
        Me.cmbCurrency.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCurrency.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCurrency.ForeColor = System.Drawing.Color.Maroon
        Me.cmbCurrency.FormattingEnabled = True
        Me.cmbCurrency.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbCurrency.Location = New System.Drawing.Point(577, 114)
        Me.cmbCurrency.Name = "cmbCurrency"
        Me.cmbCurrency.Size = New System.Drawing.Size(58, 19)
        Me.cmbCurrency.TabIndex = 22
        '
        'cmbUser
        '
        Me.cmbUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbUser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUser.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUser.ForeColor = System.Drawing.Color.Maroon
        Me.cmbUser.FormattingEnabled = True
        Me.cmbUser.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbUser.Location = New System.Drawing.Point(577, 89)
        Me.cmbUser.Name = "cmbUser"
        Me.cmbUser.Size = New System.Drawing.Size(58, 19)
        Me.cmbUser.TabIndex = 21
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
        Me.cmdClose.Location = New System.Drawing.Point(618, 374)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(34, 32)
        Me.cmdClose.TabIndex = 39
        Me.toolTip.SetToolTip(Me.cmdClose, "Close")
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdAppyPrivileges
        '
        Me.cmdAppyPrivileges.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAppyPrivileges.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAppyPrivileges.Image = CType(resources.GetObject("cmdAppyPrivileges.Image"), System.Drawing.Image)
        Me.cmdAppyPrivileges.Location = New System.Drawing.Point(505, 374)
        Me.cmdAppyPrivileges.Name = "cmdAppyPrivileges"
        Me.cmdAppyPrivileges.Size = New System.Drawing.Size(34, 32)
        Me.cmdAppyPrivileges.TabIndex = 36
        Me.toolTip.SetToolTip(Me.cmdAppyPrivileges, "Apply Privileges to User Group")
        Me.cmdAppyPrivileges.UseVisualStyleBackColor = True
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.BackColor = System.Drawing.Color.Gainsboro
        Me.txtDescription.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription.ForeColor = System.Drawing.Color.DarkRed
        Me.txtDescription.Location = New System.Drawing.Point(35, 162)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescription.Size = New System.Drawing.Size(136, 48)
        Me.txtDescription.TabIndex = 33
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.Image = CType(resources.GetObject("cmdDelete.Image"), System.Drawing.Image)
        Me.cmdDelete.Location = New System.Drawing.Point(573, 374)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(34, 32)
        Me.cmdDelete.TabIndex = 38
        Me.toolTip.SetToolTip(Me.cmdDelete, "Delete User Group")
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdCreateGroup
        '
        Me.cmdCreateGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCreateGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCreateGroup.Image = CType(resources.GetObject("cmdCreateGroup.Image"), System.Drawing.Image)
        Me.cmdCreateGroup.Location = New System.Drawing.Point(471, 374)
        Me.cmdCreateGroup.Name = "cmdCreateGroup"
        Me.cmdCreateGroup.Size = New System.Drawing.Size(34, 32)
        Me.cmdCreateGroup.TabIndex = 35
        Me.toolTip.SetToolTip(Me.cmdCreateGroup, "Create User Group")
        Me.cmdCreateGroup.UseVisualStyleBackColor = True
        '
        'cmdQuery
        '
        Me.cmdQuery.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdQuery.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdQuery.Image = CType(resources.GetObject("cmdQuery.Image"), System.Drawing.Image)
        Me.cmdQuery.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.cmdQuery.Location = New System.Drawing.Point(539, 374)
        Me.cmdQuery.Name = "cmdQuery"
        Me.cmdQuery.Size = New System.Drawing.Size(34, 32)
        Me.cmdQuery.TabIndex = 37
        Me.toolTip.SetToolTip(Me.cmdQuery, "Find User Group")
        Me.cmdQuery.UseVisualStyleBackColor = True
        '
        'cmbEasySelect
        '
        Me.cmbEasySelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbEasySelect.BackColor = System.Drawing.Color.Gainsboro
        Me.cmbEasySelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEasySelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbEasySelect.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEasySelect.ForeColor = System.Drawing.Color.Maroon
        Me.cmbEasySelect.FormattingEnabled = True
        Me.cmbEasySelect.Items.AddRange(New Object() {"Deselect All", "Select All", "---------------------------------------------------------------------------------", "Select All Transactions", "Deselect All Transactions", "---------------------------------------------------------------------------------", "Select All Settings", "Deselect All Settings", "---------------------------------------------------------------------------------", "Select All POS", "Deselect All POS", "---------------------------------------------------------------------------------", "Select All Global", "Deselect All Global"})
        Me.cmbEasySelect.Location = New System.Drawing.Point(35, 123)
        Me.cmbEasySelect.Name = "cmbEasySelect"
        Me.cmbEasySelect.Size = New System.Drawing.Size(136, 19)
        Me.cmbEasySelect.TabIndex = 41
        Me.toolTip.SetToolTip(Me.cmbEasySelect, "Easy Select...")
        '
        'v11DataAdapter
        '
        Me.v11DataAdapter.DeleteCommand = Me.v11Command
        Me.v11DataAdapter.InsertCommand = Me.v11Command
        Me.v11DataAdapter.SelectCommand = Me.v11Command
        Me.v11DataAdapter.UpdateCommand = Me.v11Command
        '
        'v11Command
        '
        Me.v11Command.Connection = Me.v11Connection
        '
        'v11DataSet
        '
        Me.v11DataSet.DataSetName = "NewDataSet"
        '
        'lbMembers
        '
        Me.lbMembers.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbMembers.BackColor = System.Drawing.Color.Gainsboro
        Me.lbMembers.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMembers.ForeColor = System.Drawing.Color.Maroon
        Me.lbMembers.FormattingEnabled = True
        Me.lbMembers.HorizontalScrollbar = True
        Me.lbMembers.ItemHeight = 11
        Me.lbMembers.Location = New System.Drawing.Point(35, 229)
        Me.lbMembers.Name = "lbMembers"
        Me.lbMembers.Size = New System.Drawing.Size(136, 125)
        Me.lbMembers.TabIndex = 34
        '
        'cmbStock
        '
        Me.cmbStock.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbStock.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStock.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStock.ForeColor = System.Drawing.Color.Maroon
        Me.cmbStock.FormattingEnabled = True
        Me.cmbStock.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbStock.Location = New System.Drawing.Point(577, 289)
        Me.cmbStock.Name = "cmbStock"
        Me.cmbStock.Size = New System.Drawing.Size(58, 19)
        Me.cmbStock.TabIndex = 29
        '
        'cmbMyShopType
        '
        Me.cmbMyShopType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMyShopType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMyShopType.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMyShopType.ForeColor = System.Drawing.Color.Maroon
        Me.cmbMyShopType.FormattingEnabled = True
        Me.cmbMyShopType.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbMyShopType.Location = New System.Drawing.Point(577, 264)
        Me.cmbMyShopType.Name = "cmbMyShopType"
        Me.cmbMyShopType.Size = New System.Drawing.Size(58, 19)
        Me.cmbMyShopType.TabIndex = 28
        '
        'cmbMyShop
        '
        Me.cmbMyShop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMyShop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMyShop.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMyShop.ForeColor = System.Drawing.Color.Maroon
        Me.cmbMyShop.FormattingEnabled = True
        Me.cmbMyShop.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbMyShop.Location = New System.Drawing.Point(577, 239)
        Me.cmbMyShop.Name = "cmbMyShop"
        Me.cmbMyShop.Size = New System.Drawing.Size(58, 19)
        Me.cmbMyShop.TabIndex = 27
        '
        'cmbTax
        '
        Me.cmbTax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTax.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTax.ForeColor = System.Drawing.Color.Maroon
        Me.cmbTax.FormattingEnabled = True
        Me.cmbTax.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbTax.Location = New System.Drawing.Point(577, 339)
        Me.cmbTax.Name = "cmbTax"
        Me.cmbTax.Size = New System.Drawing.Size(58, 19)
        Me.cmbTax.TabIndex = 31
        '
        'cmbDiscount
        '
        Me.cmbDiscount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDiscount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDiscount.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDiscount.ForeColor = System.Drawing.Color.Maroon
        Me.cmbDiscount.FormattingEnabled = True
        Me.cmbDiscount.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbDiscount.Location = New System.Drawing.Point(577, 314)
        Me.cmbDiscount.Name = "cmbDiscount"
        Me.cmbDiscount.Size = New System.Drawing.Size(58, 19)
        Me.cmbDiscount.TabIndex = 30
        '
        'cmbProfitLossBalanceSheet
        '
        Me.cmbProfitLossBalanceSheet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbProfitLossBalanceSheet.BackColor = System.Drawing.SystemColors.Window
        Me.cmbProfitLossBalanceSheet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProfitLossBalanceSheet.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbProfitLossBalanceSheet.ForeColor = System.Drawing.Color.Maroon
        Me.cmbProfitLossBalanceSheet.FormattingEnabled = True
        Me.cmbProfitLossBalanceSheet.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cmbProfitLossBalanceSheet.Location = New System.Drawing.Point(428, 341)
        Me.cmbProfitLossBalanceSheet.Name = "cmbProfitLossBalanceSheet"
        Me.cmbProfitLossBalanceSheet.Size = New System.Drawing.Size(58, 19)
        Me.cmbProfitLossBalanceSheet.TabIndex = 20
        '
        'frmUserGroup
        '
        Me.AcceptButton = Me.cmdAppyPrivileges
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(671, 417)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmbEasySelect)
        Me.Controls.Add(Me.cmbProfitLossBalanceSheet)
        Me.Controls.Add(Me.cmbTax)
        Me.Controls.Add(Me.cmbDiscount)
        Me.Controls.Add(Me.cmbStock)
        Me.Controls.Add(Me.cmbMyShopType)
        Me.Controls.Add(Me.cmbMyShop)
        Me.Controls.Add(Me.lbMembers)
        Me.Controls.Add(Me.cmdQuery)
        Me.Controls.Add(Me.cmdCreateGroup)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.cmdAppyPrivileges)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmbAuto)
        Me.Controls.Add(Me.cmbReport)
        Me.Controls.Add(Me.cmbOffice)
        Me.Controls.Add(Me.cmbLog)
        Me.Controls.Add(Me.cmbCurrency)
        Me.Controls.Add(Me.cmbUser)
        Me.Controls.Add(Me.cmbExpenseSetting)
        Me.Controls.Add(Me.cmbMiscellaneousSetting)
        Me.Controls.Add(Me.cmbPhotocopySetting)
        Me.Controls.Add(Me.cmbLaminatingSetting)
        Me.Controls.Add(Me.cmbBindingSetting)
        Me.Controls.Add(Me.cmbTypesettingSetting)
        Me.Controls.Add(Me.cmbScanningSetting)
        Me.Controls.Add(Me.cmbPrintCSetting)
        Me.Controls.Add(Me.cmbPrintBWSetting)
        Me.Controls.Add(Me.cmbCyberSetting)
        Me.Controls.Add(Me.cmbExpense)
        Me.Controls.Add(Me.cmbMiscellaneous)
        Me.Controls.Add(Me.cmbPhotocopy)
        Me.Controls.Add(Me.cmbLaminating)
        Me.Controls.Add(Me.cmbBinding)
        Me.Controls.Add(Me.cmbTypesetting)
        Me.Controls.Add(Me.cmbScanning)
        Me.Controls.Add(Me.cmbPrintC)
        Me.Controls.Add(Me.cmbPrintBW)
        Me.Controls.Add(Me.cmbCyber)
        Me.Controls.Add(Me.cmbGroupName)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUserGroup"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.v11DataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmbGroupName As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCyber As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPrintBW As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPrintC As System.Windows.Forms.ComboBox
    Friend WithEvents cmbScanning As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTypesetting As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBinding As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLaminating As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPhotocopy As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMiscellaneous As System.Windows.Forms.ComboBox
    Friend WithEvents cmbExpense As System.Windows.Forms.ComboBox
    Friend WithEvents cmbExpenseSetting As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMiscellaneousSetting As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPhotocopySetting As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLaminatingSetting As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBindingSetting As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTypesettingSetting As System.Windows.Forms.ComboBox
    Friend WithEvents cmbScanningSetting As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPrintCSetting As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPrintBWSetting As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCyberSetting As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAuto As System.Windows.Forms.ComboBox
    Friend WithEvents cmbReport As System.Windows.Forms.ComboBox
    Friend WithEvents cmbOffice As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLog As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents cmbUser As System.Windows.Forms.ComboBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdAppyPrivileges As System.Windows.Forms.Button
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdCreateGroup As System.Windows.Forms.Button
    Friend WithEvents cmdQuery As System.Windows.Forms.Button
    Friend WithEvents toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents v11DataAdapter As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents v11Command As System.Data.OleDb.OleDbCommand
    Friend WithEvents v11Connection As System.Data.OleDb.OleDbConnection
    Friend WithEvents v11DataSet As System.Data.DataSet
    Friend WithEvents lbMembers As System.Windows.Forms.ListBox
    Friend WithEvents cmbStock As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMyShopType As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMyShop As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTax As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDiscount As System.Windows.Forms.ComboBox
    Friend WithEvents cmbProfitLossBalanceSheet As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEasySelect As System.Windows.Forms.ComboBox
End Class
