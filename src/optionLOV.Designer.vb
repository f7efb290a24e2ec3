<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class optionLOV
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(optionLOV))
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.cmdFind = New System.Windows.Forms.Button()
        Me.cmdSelect = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblAccountType = New System.Windows.Forms.Label()
        Me.dgviewer = New System.Windows.Forms.DataGrid()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.v11DataSet = New System.Data.DataSet()
        Me.v11Connection = New System.Data.OleDb.OleDbConnection()
        Me.v11Command = New System.Data.OleDb.OleDbCommand()
        Me.v11DataAdapter = New System.Data.OleDb.OleDbDataAdapter()
        CType(Me.dgviewer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.v11DataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtSearch
        '
        Me.txtSearch.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtSearch.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.RecentlyUsedList
        Me.txtSearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.ForeColor = System.Drawing.Color.Maroon
        Me.txtSearch.Location = New System.Drawing.Point(12, 12)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(229, 21)
        Me.txtSearch.TabIndex = 0
        Me.txtSearch.Text = "<Type the Item here to find>"
        '
        'cmdFind
        '
        Me.cmdFind.BackColor = System.Drawing.Color.Transparent
        Me.cmdFind.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFind.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFind.ForeColor = System.Drawing.SystemColors.Control
        Me.cmdFind.Location = New System.Drawing.Point(247, 12)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(54, 21)
        Me.cmdFind.TabIndex = 1
        Me.cmdFind.Text = "&Find"
        Me.cmdFind.UseVisualStyleBackColor = False
        '
        'cmdSelect
        '
        Me.cmdSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSelect.BackColor = System.Drawing.Color.Transparent
        Me.cmdSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSelect.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelect.ForeColor = System.Drawing.Color.GreenYellow
        Me.cmdSelect.Location = New System.Drawing.Point(385, 512)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.Size = New System.Drawing.Size(62, 23)
        Me.cmdSelect.TabIndex = 2
        Me.cmdSelect.Text = "&Select"
        Me.cmdSelect.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.BackColor = System.Drawing.Color.Transparent
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Location = New System.Drawing.Point(451, 512)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(62, 23)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'lblAccountType
        '
        Me.lblAccountType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAccountType.BackColor = System.Drawing.Color.Transparent
        Me.lblAccountType.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccountType.ForeColor = System.Drawing.Color.White
        Me.lblAccountType.Location = New System.Drawing.Point(9, 522)
        Me.lblAccountType.Name = "lblAccountType"
        Me.lblAccountType.Size = New System.Drawing.Size(242, 13)
        Me.lblAccountType.TabIndex = 5
        Me.lblAccountType.Text = "Acount Type"
        Me.lblAccountType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgviewer
        '
        Me.dgviewer.AlternatingBackColor = System.Drawing.Color.GhostWhite
        Me.dgviewer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgviewer.BackColor = System.Drawing.Color.GhostWhite
        Me.dgviewer.BackgroundColor = System.Drawing.Color.Lavender
        Me.dgviewer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgviewer.CaptionBackColor = System.Drawing.Color.RoyalBlue
        Me.dgviewer.CaptionForeColor = System.Drawing.Color.White
        Me.dgviewer.DataMember = ""
        Me.dgviewer.FlatMode = True
        Me.dgviewer.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.dgviewer.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgviewer.GridLineColor = System.Drawing.Color.RoyalBlue
        Me.dgviewer.HeaderBackColor = System.Drawing.Color.MidnightBlue
        Me.dgviewer.HeaderFont = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.dgviewer.HeaderForeColor = System.Drawing.Color.Lavender
        Me.dgviewer.LinkColor = System.Drawing.Color.Teal
        Me.dgviewer.Location = New System.Drawing.Point(12, 38)
        Me.dgviewer.Name = "dgviewer"
        Me.dgviewer.ParentRowsBackColor = System.Drawing.Color.Lavender
        Me.dgviewer.ParentRowsForeColor = System.Drawing.Color.MidnightBlue
        Me.dgviewer.PreferredColumnWidth = 350
        Me.dgviewer.ReadOnly = True
        Me.dgviewer.RowHeaderWidth = 15
        Me.dgviewer.SelectionBackColor = System.Drawing.Color.Teal
        Me.dgviewer.SelectionForeColor = System.Drawing.Color.PaleGreen
        Me.dgviewer.Size = New System.Drawing.Size(501, 445)
        Me.dgviewer.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Agency FB", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label1.Location = New System.Drawing.Point(162, 486)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(201, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Press Alt+S keys combination to select"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'v11DataSet
        '
        Me.v11DataSet.DataSetName = "NewDataSet"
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
        'optionLOV
        '
        Me.AcceptButton = Me.cmdSelect
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(523, 547)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgviewer)
        Me.Controls.Add(Me.lblAccountType)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSelect)
        Me.Controls.Add(Me.cmdFind)
        Me.Controls.Add(Me.txtSearch)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "optionLOV"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.dgviewer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.v11DataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents cmdFind As System.Windows.Forms.Button
    Friend WithEvents cmdSelect As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents lblAccountType As System.Windows.Forms.Label
    Friend WithEvents dgviewer As System.Windows.Forms.DataGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents v11DataSet As System.Data.DataSet
    Friend WithEvents v11Connection As System.Data.OleDb.OleDbConnection
    Friend WithEvents v11Command As System.Data.OleDb.OleDbCommand
    Friend WithEvents v11DataAdapter As System.Data.OleDb.OleDbDataAdapter
End Class
