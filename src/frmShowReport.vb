''' <summary>
''' Shows the sales report that DAILY_SALES prepared in preparedRpt.
''' </summary>
Public Class frmShowReport
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtReport As New System.Windows.Forms.TextBox

    Public Sub New()
        txtReport.Multiline = True
        txtReport.ReadOnly = True
        txtReport.ScrollBars = System.Windows.Forms.ScrollBars.Both
        ' Monospaced and unwrapped, so space-aligned columns stay lined up.
        txtReport.WordWrap = False
        txtReport.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericMonospace, 9)
        txtReport.Dock = System.Windows.Forms.DockStyle.Fill
        ' preparedRpt is read only here, so it must be filled before the form is created.
        txtReport.Text = preparedRpt
        Controls.Add(txtReport)
        ClientSize = New System.Drawing.Size(560, 480)
        Text = "Sales Report"
    End Sub
End Class
