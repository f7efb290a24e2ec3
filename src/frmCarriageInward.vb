Public Class frmCarriageInward

    Private Sub txtCI_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtCI.MouseClick

        txtCI.SelectAll()

    End Sub

    Private Sub txtCI_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCI.TextChanged

        ' Setting Text to "0.00" below raises this event again, and this check ends that second
        ' pass.
        If txtCI.Text = "0.00" Then Exit Sub
        ' Val reads only leading digits, so blank, non-numeric or a lone "0" resets, while "12abc"
        ' stays.
        If Val(txtCI.Text) = 0 Then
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
        postTransactionAmount = Val(txtCI.Text)
        ' The date is passed as picker text in dd-MMM-yy form, not as a Date.
        postTransactionDate = dateStockTransaction.Text

        Me.Close()

    End Sub

    Private Sub frmCarriageInward_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        dateStockTransaction.Value = Now.Date

    End Sub
End Class
