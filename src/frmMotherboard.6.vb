Partial Public Class frmMotherboard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Query button handler; searches stored transactions and refreshes the shown results.
    ''' </summary>
    Private Sub cmdQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SearchTransact()

        SearchTransact()
    End Sub
End Class
