<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSendManuelSales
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSendManuelSales))
        Me.picAbout = New System.Windows.Forms.PictureBox()
        Me.dateTo = New System.Windows.Forms.DateTimePicker()
        Me.dateFrom = New System.Windows.Forms.DateTimePicker()
        Me.v11DataSet = New System.Data.DataSet()
        Me.v11Connection = New System.Data.OleDb.OleDbConnection()
        Me.v11Command = New System.Data.OleDb.OleDbCommand()
        Me.v11DataAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.txtReportRemarks = New System.Windows.Forms.TextBox()
        Me.tooltipSettings = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnSend = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ccpDataAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.ccpCommand = New System.Data.OleDb.OleDbCommand()
        Me.ccpConnection = New System.Data.OleDb.OleDbConnection()
        Me.ccpDataSet = New System.Data.DataSet()
        CType(Me.picAbout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.v11DataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccpDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picAbout
        '
        Me.picAbout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picAbout.Image = CType(resources.GetObject("picAbout.Image"), System.Drawing.Image)
        Me.picAbout.Location = New System.Drawing.Point(0, 0)
        Me.picAbout.Name = "picAbout"
        Me.picAbout.Size = New System.Drawing.Size(310, 397)
        Me.picAbout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAbout.TabIndex = 0
        Me.picAbout.TabStop = False
        '
        'dateTo
        '
        Me.dateTo.CustomFormat = "dd-MMM-yy"
        Me.dateTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateTo.Location = New System.Drawing.Point(96, 109)
        Me.dateTo.Name = "dateTo"
        Me.dateTo.Size = New System.Drawing.Size(149, 21)
        Me.dateTo.TabIndex = 106
        '
        'dateFrom
        '
        Me.dateFrom.CustomFormat = "dd-MMM-yy"
        Me.dateFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateFrom.Location = New System.Drawing.Point(96, 78)
        Me.dateFrom.Name = "dateFrom"
        Me.dateFrom.Size = New System.Drawing.Size(149, 21)
        Me.dateFrom.TabIndex = 105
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
        'txtReportRemarks
        '
        Me.txtReportRemarks.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtReportRemarks.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportRemarks.ForeColor = System.Drawing.Color.Black
        Me.txtReportRemarks.Location = New System.Drawing.Point(95, 168)
        Me.txtReportRemarks.MaxLength = 100
        Me.txtReportRemarks.Multiline = True
        Me.txtReportRemarks.Name = "txtReportRemarks"
        Me.txtReportRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReportRemarks.Size = New System.Drawing.Size(149, 66)
        Me.txtReportRemarks.TabIndex = 109
        Me.txtReportRemarks.Text = "Promising sales today"
        Me.tooltipSettings.SetToolTip(Me.txtReportRemarks, "100 characters allowed")
        '
        'btnSend
        '
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSend.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSend.Image = CType(resources.GetObject("btnSend.Image"), System.Drawing.Image)
        Me.btnSend.Location = New System.Drawing.Point(196, 341)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(42, 28)
        Me.btnSend.TabIndex = 111
        Me.tooltipSettings.SetToolTip(Me.btnSend, "Send Sales")
        Me.btnSend.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.LightGray
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(248, 341)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(42, 28)
        Me.btnClose.TabIndex = 112
        Me.tooltipSettings.SetToolTip(Me.btnClose, "Close")
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'ccpDataAdapter
        '
        Me.ccpDataAdapter.DeleteCommand = Me.ccpCommand
        Me.ccpDataAdapter.InsertCommand = Me.ccpCommand
        Me.ccpDataAdapter.SelectCommand = Me.ccpCommand
        Me.ccpDataAdapter.UpdateCommand = Me.ccpCommand
        '
        'ccpCommand
        '
        Me.ccpCommand.Connection = Me.ccpConnection
        '
        'ccpDataSet
        '
        Me.ccpDataSet.DataSetName = "NewDataSet"
        '
        'frmSendManuelSales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(310, 397)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtReportRemarks)
        Me.Controls.Add(Me.dateTo)
        Me.Controls.Add(Me.dateFrom)
        Me.Controls.Add(Me.picAbout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSendManuelSales"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TransparencyKey = System.Drawing.Color.Orange
        CType(Me.picAbout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.v11DataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccpDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picAbout As System.Windows.Forms.PictureBox
    Friend WithEvents dateTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents v11DataSet As System.Data.DataSet
    Friend WithEvents v11Connection As System.Data.OleDb.OleDbConnection
    Friend WithEvents v11Command As System.Data.OleDb.OleDbCommand
    Friend WithEvents v11DataAdapter As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents txtReportRemarks As System.Windows.Forms.TextBox
    Friend WithEvents tooltipSettings As System.Windows.Forms.ToolTip
    Friend WithEvents ccpDataAdapter As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents ccpCommand As System.Data.OleDb.OleDbCommand
    Friend WithEvents ccpConnection As System.Data.OleDb.OleDbConnection
    Friend WithEvents ccpDataSet As System.Data.DataSet
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
