<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBravelioBar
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdDMB = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cmdDMB
        '
        Me.cmdDMB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdDMB.Name = "cmdDMB"
        Me.cmdDMB.TabIndex = 0
        Me.cmdDMB.Text = "Show / Hide TelteNia"
        '
        'frmBravelioBar
        '
        Me.ClientSize = New System.Drawing.Size(220, 34)
        Me.Controls.Add(Me.cmdDMB)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmBravelioBar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Text = "TelteNia"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdDMB As System.Windows.Forms.Button
End Class
