''' <summary>User groups (frmUserGroup) and the manual sales report (frmSendManuelSales), opened from the main window.</summary>
Public Class UserGroupAndSendTests

    ''' <summary>
    ''' Signs in fresh and opens the user group window through the main window's button.
    ''' </summary>
    Private Function OpenUserGroups() As frmUserGroup
        SignIn()
        Global.TelteNia.My.MyProject.Forms.frmMotherboard.cmdUserGroup.PerformClick()
        Return Global.TelteNia.My.MyProject.Forms.frmUserGroup
    End Function

    <Fact>
    Public Sub CreateGroupThenApplyRightsToOwnGroupRefreshesTheSession()
        Dim f As frmUserGroup = OpenUserGroups()
        Assert.True(f.Visible)
        f.cmbGroupName.Text = "CLERKS"
        f.cmdCreateGroup.PerformClick()
        ' Creating a name that is not yet present adds exactly one rights row.
        Assert.Equal(1, Query("SELECT * FROM tbGROUPPRIV WHERE fuser_grp = 'CLERKS'").Rows.Count)

        f.cmbGroupName.Text = "ADMINISTRATOR"
        ' Query loads the group's current rights into the combo boxes before one of them is
        ' changed.
        f.cmdQuery.PerformClick()
        f.cmbCyber.Text = "No"
        f.cmdAppyPrivileges.PerformClick()
        ' The signed-in admin belongs to ADMINISTRATOR, so applying rights to that group also
        ' updates the running session's f_cyber, not only the table.
        Assert.Equal("No", f_cyber)
        Assert.Equal("No", Query("SELECT f_cyber FROM tbGROUPPRIV WHERE fuser_grp = 'ADMINISTRATOR'").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub DeleteAsksAndRemovesTheGroup()
        Dim f As frmUserGroup = OpenUserGroups()
        Exec("INSERT INTO tbGROUPPRIV(fuser_grp, fdesc) VALUES ('CLERKS', 'Clerks')")
        ' Setting DialogResult on a modal box closes it with that answer, here confirming the
        ' deletion.
        OnModal = Sub(m) m.DialogResult = DialogResult.Yes
        f.cmbGroupName.Text = "CLERKS"
        f.cmdDelete.PerformClick()
        Assert.Contains("Delete", Captions)
        Assert.Equal(0, Query("SELECT * FROM tbGROUPPRIV WHERE fuser_grp = 'CLERKS'").Rows.Count)
    End Sub

    <Fact>
    Public Sub WithoutTheUserRightNothingIsCreated()
        Dim f As frmUserGroup = OpenUserGroups()
        ' With the user right withdrawn in the session, creating a group only shows a refusal box.
        f_appuser = "No"
        f.cmbGroupName.Text = "CLERKS"
        f.cmdCreateGroup.PerformClick()
        Assert.Contains("Create user group", Captions)
        Assert.Equal(0, Query("SELECT * FROM tbGROUPPRIV WHERE fuser_grp = 'CLERKS'").Rows.Count)
    End Sub

    <Fact>
    Public Sub CloseAsksFirstAndNoKeepsTheWindowOpen()
        Dim f As frmUserGroup = OpenUserGroups()
        ' Answering No to the close question must leave the window open; answering Yes closes and
        ' disposes it.
        OnModal = Sub(m) m.DialogResult = DialogResult.No
        f.cmdClose.PerformClick()
        Assert.Contains("Close", Captions)
        Assert.True(f.Visible)
        OnModal = Sub(m) m.DialogResult = DialogResult.Yes
        f.cmdClose.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub SendShowsTheDaysSalesAndRefusesEmptyRemarks()
        SignIn()
        ' One black-and-white sale of 60 dated today gives the report a known figure to show.
        Exec("INSERT INTO tbPRINTBW(fid, fprintbw, fnoofpages, fprinttypeid, ftypename, fnote, fdiscount, ftax, fnettotal, fdate, ftime, fdname, ftname, fuserid) " &
             "VALUES ('PB1', 60, 12, 1, 'A4', '', 0, 0, 60, '" & Today.ToString("yyyy-MM-dd") & " 00:00:00', '10:00', '', '', 'admin')")
        Global.TelteNia.My.MyProject.Forms.frmMotherboard.cmdSendManualReport.PerformClick()
        Dim f As frmSendManuelSales = Global.TelteNia.My.MyProject.Forms.frmSendManuelSales
        ' Empty remarks are refused with a box, and no report window opens.
        f.txtReportRemarks.Text = ""
        f.btnSend.PerformClick()
        Assert.Contains("Sender's Remarks", Captions)
        Assert.Empty(Application.OpenForms.OfType(Of frmShowReport)())

        f.txtReportRemarks.Text = "All well"
        f.btnSend.PerformClick()
        Dim shown As frmShowReport = Application.OpenForms.OfType(Of frmShowReport)().Single()
        ' The shown text is exactly the report kept in preparedRpt, and it includes today's 60.
        Assert.Equal(preparedRpt, shown.txtReport.Text)
        Assert.Contains("60", shown.txtReport.Text)

        ' With no currency row left, preparing the report fails and an error box appears.
        Exec("DELETE FROM tbCURRENCY")
        f.btnSend.PerformClick()
        Assert.Contains("Error", Captions)
    End Sub

    <Fact>
    Public Sub EasySelectSetsEveryRight()
        Dim f As frmUserGroup = OpenUserGroups()
        ' Changing the easy-select choice sets the rights combos at once; two of them are checked
        ' for each choice.
        f.cmbEasySelect.Text = "Deselect All"
        Assert.Equal("No", f.cmbCyber.Text)
        Assert.Equal("No", f.cmbReport.Text)
        f.cmbEasySelect.Text = "Select All"
        Assert.Equal("Yes", f.cmbCyber.Text)
        Assert.Equal("Yes", f.cmbReport.Text)
    End Sub
End Class
