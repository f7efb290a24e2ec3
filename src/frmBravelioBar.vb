''' <summary>
''' Small bar window shown after sign-in. Its button hides the main window when shown and shows
''' it when hidden; closing the bar ends the program.
''' </summary>
Public Class frmBravelioBar

    Public Sub cmdDMB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDMB.Click
        If frmMotherboard.Visible Then
            frmMotherboard.Hide()
        Else
            frmMotherboard.Show()
        End If
    End Sub

    Private Sub frmBravelioBar_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmLoading.Close()
    End Sub
End Class
