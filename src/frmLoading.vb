''' <summary>
''' The main form: signs a user in against tbAPPUSER, loads the group's rights from tbGROUPPRIV
''' and opens the main window. It stays hidden while the program runs.
''' </summary>
Public Class frmLoading

    ''' <summary>
    ''' Runs once when the form loads, before any sign-in query can use v11Connection.
    ''' </summary>
    Private Sub frmLoading_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection string comes from the application settings, so every query on this form
        ' runs against the database those settings name.
        v11Connection.ConnectionString = My.Settings._dbcon
    End Sub

    Private Sub cmdLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogin.Click
        ' Reset drops the previous result, so Tables(0) below is this query's result. The same
        ' dataset and adapter also serve GET_GROUP_PRIVILEGES.
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbAPPUSER WHERE fappuserid = ? AND fpassword = ?"
        ' The select command is reused, so old parameters are cleared first. The ? markers are
        ' filled in the order the values are added: user ID, then password.
        v11DataAdapter.SelectCommand.Parameters.Clear()
        ' Only the user ID is trimmed. Spaces typed around the password stay part of it.
        v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", Trim(txtUserID.Text))
        v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", txtPassword.Text)
        v11DataAdapter.Fill(v11DataSet)
        Dim tbUser As DataTable = v11DataSet.Tables(0)
        If tbUser.Rows.Count = 0 Then
            MsgBox("Invalid user ID or password. Please try again.", MsgBoxStyle.Exclamation, "Login")
            txtPassword.Clear()
            txtPassword.Focus()
            Exit Sub
        End If
        ' Only the first matching row is read. These globals identify the signed-in user to the
        ' rest of the program.
        fappuserid = tbUser.Rows(0).Item("fappuserid")
        fappusername = tbUser.Rows(0).Item("fappusername")
        fappusertype = tbUser.Rows(0).Item("fappusertype")
        fappuserstatus = tbUser.Rows(0).Item("fappuserstatus")
        fuser_grp = tbUser.Rows(0).Item("fuser_grp")
        ' This must follow the assignment of fuser_grp, since the privilege query filters on it.
        GET_GROUP_PRIVILEGES()

        ' The form is hidden, not closed, because closing it ends the program. frmBravelioBar
        ' closes it when the bar itself is closed.
        Me.Hide()
        frmBravelioBar.Show()
        frmMotherboard.Show()
    End Sub

    Private Sub GET_GROUP_PRIVILEGES()
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbGROUPPRIV WHERE fuser_grp = ?"
        v11DataAdapter.SelectCommand.Parameters.Clear()
        v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", fuser_grp)
        v11DataAdapter.Fill(v11DataSet)
        ' Reset and Tables(0) hold the tbGROUPPRIV result, the sign-in result is gone by this
        ' point.
        Dim tbPriv As DataTable = v11DataSet.Tables(0)
        ' When the group has no row, every privilege global keeps the value it already had.
        If tbPriv.Rows.Count = 0 Then Exit Sub
        ' Columns are read by position: 2 to 11 the services, 12 to 21 their settings, then the
        ' module rights.
        Dim r As DataRow = tbPriv.Rows(0)
        ' Columns 0 and 1 are skipped. Each value is copied straight from the row, so reordering
        ' the table's columns changes which right each global gets.
        f_cyber = r(2) : f_prtbw = r(3) : f_prtc = r(4) : f_scan = r(5) : f_ts = r(6)
        f_bind = r(7) : f_lam = r(8) : f_pc = r(9) : f_misc = r(10) : f_exp = r(11)
        ft_cyber = r(12) : ft_prtbw = r(13) : ft_prtc = r(14) : ft_scan = r(15) : ft_ts = r(16)
        ft_bind = r(17) : ft_lam = r(18) : ft_pc = r(19) : ft_misc = r(20) : ft_exp = r(21)
        f_appuser = r(22) : f_curr = r(23) : f_log = r(24) : f_offx = r(25) : f_report = r(26)
        f_auto = r(27) : f_myshop = r(28) : f_myshoptype = r(29) : f_stock = r(30)
        f_discount = r(31) : f_tax = r(32) : f_plbs = r(33)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closing this form is how the program ends, whether from Cancel here or from
        ' frmBravelioBar.
        Me.Close()
    End Sub
End Class
