<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCarriageInward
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCarriageInward))
        Me.txtCI = New System.Windows.Forms.TextBox
        Me.cmdPost = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.tooltipSettings = New System.Windows.Forms.ToolTip(Me.components)
        Me.dateStockTransaction = New System.Windows.Forms.DateTimePicker
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtCI
        '
        Me.txtCI.BackColor = System.Drawing.SystemColors.Menu
        Me.txtCI.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCI.Font = New System.Drawing.Font("OCR-A BT", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCI.ForeColor = System.Drawing.Color.Maroon
        Me.txtCI.Location = New System.Drawing.Point(122, 44)
        Me.txtCI.Name = "txtCI"
        Me.txtCI.Size = New System.Drawing.Size(157, 18)
        Me.txtCI.TabIndex = 1
        Me.txtCI.Text = "0.00"
        Me.txtCI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tooltipSettings.SetToolTip(Me.txtCI, "Enter Carriage Inward  Amount")
        '
        'cmdPost
        '
        Me.cmdPost.BackColor = System.Drawing.Color.DimGray
        Me.cmdPost.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPost.ForeColor = System.Drawing.Color.Silver
        Me.cmdPost.Image = CType(resources.GetObject("cmdPost.Image"), System.Drawing.Image)
        Me.cmdPost.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdPost.Location = New System.Drawing.Point(284, 116)
        Me.cmdPost.Name = "cmdPost"
        Me.cmdPost.Size = New System.Drawing.Size(42, 40)
        Me.cmdPost.TabIndex = 4
        Me.cmdPost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tooltipSettings.SetToolTip(Me.cmdPost, "Post to Purchases Table")
        Me.cmdPost.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.DimGray
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.Silver
        Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
        Me.cmdClose.Location = New System.Drawing.Point(237, 116)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(42, 40)
        Me.cmdClose.TabIndex = 5
        Me.tooltipSettings.SetToolTip(Me.cmdClose, "Cancel Transaction")
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(352, 168)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'dateStockTransaction
        '
        Me.dateStockTransaction.CalendarFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateStockTransaction.CustomFormat = "dd-MMM-yy"
        Me.dateStockTransaction.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dateStockTransaction.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dateStockTransaction.Location = New System.Drawing.Point(122, 72)
        Me.dateStockTransaction.Name = "dateStockTransaction"
        Me.dateStockTransaction.Size = New System.Drawing.Size(157, 21)
        Me.dateStockTransaction.TabIndex = 6
        '
        'frmCarriageInward
        '
        Me.AcceptButton = Me.cmdPost
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(352, 168)
        Me.ControlBox = False
        Me.Controls.Add(Me.dateStockTransaction)
        Me.Controls.Add(Me.cmdPost)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.txtCI)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCarriageInward"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtCI As System.Windows.Forms.TextBox
    Friend WithEvents cmdPost As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents tooltipSettings As System.Windows.Forms.ToolTip
    Friend WithEvents dateStockTransaction As System.Windows.Forms.DateTimePicker
End Class
