''' <summary>
''' Asks whether to close the calling window. closefm is True on Yes and False on every other
''' way out, Esc included.
''' </summary>
Public Class CloseClientDialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The label, the two buttons and all layout are built in code in the constructor, with no
    ''' designer file behind them.
    ''' </summary>
    Friend WithEvents lblMessage As New System.Windows.Forms.Label
    Friend WithEvents cmdYes As New System.Windows.Forms.Button
    Friend WithEvents cmdNo As New System.Windows.Forms.Button

    Public Sub New()
        lblMessage.Text = "Are you sure you want to close this window?"
        lblMessage.SetBounds(15, 15, 270, 20)
        cmdYes.Text = "Yes"
        ' A button with a DialogResult closes a modal form when clicked and becomes the result
        ' ShowDialog returns, so no Click handlers are needed.
        cmdYes.DialogResult = System.Windows.Forms.DialogResult.Yes
        cmdYes.SetBounds(120, 50, 75, 25)
        cmdNo.Text = "No"
        cmdNo.DialogResult = System.Windows.Forms.DialogResult.No
        cmdNo.SetBounds(205, 50, 75, 25)
        Controls.AddRange(New System.Windows.Forms.Control() {lblMessage, cmdYes, cmdNo})
        ' Enter and Esc both act as No, so only clicking Yes, or pressing Space or Enter while Yes
        ' has focus, returns Yes.
        AcceptButton = cmdNo
        CancelButton = cmdNo
        ClientSize = New System.Drawing.Size(295, 90)
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Text = "Close"
    End Sub

    ''' <summary>
    ''' FormClosed runs on every way out, including the title-bar close box, so closefm is rewritten
    ''' on each showing.
    ''' </summary>
    Private Sub CloseClientDialog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        closefm = (DialogResult = System.Windows.Forms.DialogResult.Yes)
    End Sub
End Class
