''' <summary>Start: sign-in, the main window's load, exit and the openers.</summary>
Public Class StartTests

    <Fact>
    Public Sub AdministratorSignsInAndMainWindowLoadsOfficeDetails()
        ' Signs in with the default admin account on a fresh database.
        Dim login As frmLoading = SignIn()
        Assert.False(login.Visible)
        ' A good sign-in hides the login window and shows the main one.
        Assert.True(Global.TelteNia.My.MyProject.Forms.frmMotherboard.Visible)
        Assert.Equal("admin", fappuserid)
        Assert.Equal("ADMINISTRATOR", fuser_grp)
        ' The administrator group's rights and the office details are loaded into session
        ' variables at sign-in.
        Assert.Equal("Yes", f_cyber)
        Assert.Equal("Yes", f_plbs)
        Assert.Equal("Yes", floggingstatus)
        Assert.Equal(f_name, BRAVELIO_MONEY_BAG_CLIENT)
        Assert.False(String.IsNullOrEmpty(f_name))
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefusedAndNothingOpens()
        ' Session variables outlive each test, so the id is cleared first to prove that the failed
        ' sign-in sets nothing.
        fappuserid = Nothing
        Dim login As frmLoading = SignIn("admin", "wrong")
        Assert.Contains("Login", Captions)
        Assert.True(login.Visible)
        Assert.Null(fappuserid)
        ' Only the login window stays open; the watcher has already closed the refusal box.
        Assert.Equal(1, Application.OpenForms.Count)
    End Sub

    <Fact>
    Public Sub OpenersOpenReportsUserGroupsAndManualSales()
        SignIn()
        Dim main As frmMotherboard = Global.TelteNia.My.MyProject.Forms.frmMotherboard
        ' All three windows open modeless: a modal one would block the click and be closed by the
        ' watcher, yet each is still visible afterwards.
        main.cmdReport.PerformClick()
        main.cmdUserGroup.PerformClick()
        main.cmdSendManualReport.PerformClick()
        Assert.True(Global.TelteNia.My.MyProject.Forms.frmReport.Visible)
        Assert.True(Global.TelteNia.My.MyProject.Forms.frmUserGroup.Visible)
        Assert.True(Global.TelteNia.My.MyProject.Forms.frmSendManuelSales.Visible)
    End Sub

    <Fact>
    Public Sub ExitHidesTheMainWindowAndTheBarBringsItBackAndClosingTheBarEnds()
        Dim login As frmLoading = SignIn()
        Dim main As frmMotherboard = Global.TelteNia.My.MyProject.Forms.frmMotherboard
        ' Exit only hides the main window.
        main.cmdExit.PerformClick()
        Assert.False(main.Visible)
        Global.TelteNia.My.MyProject.Forms.frmBravelioBar.cmdDMB.PerformClick()
        Assert.True(main.Visible)
        Global.TelteNia.My.MyProject.Forms.frmBravelioBar.Close()
        ' Closing the bar ends the session, as shown by the login window having been disposed.
        Assert.True(login.IsDisposed)
    End Sub
End Class
