''' <summary>
''' Dialog that collects a carriage-inward amount and date. Post stores them in shared variables
''' with postTransaction set True, Close sets it False, and the caller reads them after the form
''' closes.
''' </summary>
Public Class frmCarriageInward

    Private Sub txtCI_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtCI.MouseClick

        ' Selecting the whole amount on click lets typing replace it instead of appending.
        txtCI.SelectAll()

    End Sub

    Private Sub txtCI_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCI.TextChanged

        ' This also ends the second TextChanged raised when the reset below assigns "0.00".
        If txtCI.Text = "0.00" Then Exit Sub
        ' Blank or non-numeric text resets; text that starts with a digit or a point ("0", ".5",
        ' "12abc") stays, so an amount under one can be typed.
        If Val(txtCI.Text) = 0 And Not txtCI.Text Like "[0-9.]*" Then
            txtCI.Text = ("0.00")
            txtCI.Focus()
            Exit Sub
        End If

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        postTransaction = False
        Me.Close()

    End Sub

    Private Sub cmdPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPost.Click

        postTransaction = True
        ' Val reads only the leading number, so "12abc" posts 12.
        postTransactionAmount = Val(txtCI.Text)
        postTransactionDate = dateStockTransaction.Text

        Me.Close()

    End Sub

    Private Sub frmCarriageInward_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The date defaults to today with the time stripped.
        dateStockTransaction.Value = Now.Date

    End Sub
End Class
