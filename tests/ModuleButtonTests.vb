''' <summary>The main window's module buttons and menu items (stock look-ups, licence status, Manage Database).</summary>
Public Class ModuleButtonTests

    <Fact>
    Public Sub StockGroupSearchListsTheGroups()
        SignIn()
        Dim listed As New List(Of String)
        ' The handler stays set for the whole test: an optionLOV is searched for p and its groups
        ' are recorded, and then every modal, optionLOV or not, is closed.
        OnModal = Sub(m)
                      Dim lov As optionLOV = TryCast(m, optionLOV)
                      If lov IsNot Nothing Then
                          lov.txtSearch.Text = "p"
                          lov.cmdFind.PerformClick()
                          For Each r As DataRow In lov.v11DataSet.Tables("tbStockType").Rows
                              listed.Add(CStr(r(0)))
                          Next
                      End If
                      m.Close()
                  End Sub
        ' My Shop is pressed before Stock Group, and the stock group look-up leaves
        ' accountTypeSettings at 17.
        Global.TelteNia.My.MyProject.Forms.frmMotherboard.cmdMyShop.PerformClick()
        Global.TelteNia.My.MyProject.Forms.frmMotherboard.cmdStockGroup.PerformClick()
        Assert.Equal(17, accountTypeSettings)
        Assert.Equal({"Paper", "Pens"}, listed.ToArray())
    End Sub

    <Fact>
    Public Sub LicenceStatusIsShown()
        SignIn()
        Global.TelteNia.My.MyProject.Forms.frmMotherboard.cmdLicenseInfo.PerformClick()
        Assert.Contains("License Info", Captions)
    End Sub

    <Fact>
    Public Sub ManageDatabaseSavesACopyThatHoldsTheSameData()
        SignIn()
        Exec("INSERT INTO tbLOG(fuserid, factivity) VALUES ('admin', 'before the copy')")
        ' The copy is saved into the data folder of the test database, so Query can open it below
        ' by its file name alone.
        Dim target As String = IO.Path.Combine(CStr(AppDomain.CurrentDomain.GetData("DataDirectory")), "copy.db")
        ' Types the file name into the save dialog and presses Save.
        OnModal = Sub(m)
                      ' Gathers every nested control with a stack, since m.Controls lists only
                      ' direct children and the file-name box and Save button can sit inside
                      ' containers.
                      Dim all As New List(Of Control)
                      Dim st As New Stack(Of Control)(m.Controls.Cast(Of Control)())
                      While st.Count > 0
                          Dim c As Control = st.Pop()
                          all.Add(c)
                          For Each cc As Control In c.Controls : st.Push(cc) : Next
                      End While
                      ' The file-name box is the combo box that already holds a .db name; its text
                      ' is replaced with the full target path.
                      all.OfType(Of ComboBox)().First(Function(c) c.Text.EndsWith(".db")).Text = target
                      all.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                      ' Cleared after Save, so this handler drives no later modal.
                      OnModal = Nothing
                  End Sub
        Global.TelteNia.My.MyProject.Forms.frmMotherboard.ManageDatabaseToolStripMenuItem.PerformClick()
        Assert.Contains("Manage Database", Captions)
        ' The row logged before the copy must be present in copy.db's tbLOG.
        Assert.Equal("before the copy", Query("SELECT factivity FROM tbLOG", "copy.db").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub ButtonsAMouseReachesFollowMyShopAndPOS()
        SignIn()
        Dim m As frmMotherboard = Global.TelteNia.My.MyProject.Forms.frmMotherboard
        ' Returns the visible child at the button's centre, for example Left 10 and Width 101 give
        ' x = 10 + 50 = 60; getting the button itself back means nothing covers it.
        Dim reached = Function(b As Control) m.GetChildAtPoint(New Drawing.Point(b.Left + b.Width \ 2, b.Top + b.Height \ 2), GetChildAtPointSkip.Invisible)
        For Each b As Control In New Control() {m.cmdCyber, m.cmdPrintBW, m.cmdPrintC, m.cmdScanning, m.cmdTypesetting, m.cmdBinding, m.cmdLaminating, m.cmdPhotocopy, m.cmdMiscellaneous, m.cmdExpense}
            Assert.Same(b, reached(b))
        Next
        ' After My Shop, cmdPOS sits over cmdCyber's centre, and pressing POS brings cmdCyber back
        ' on top.
        m.cmdMyShop.PerformClick()
        Assert.Same(m.cmdPOS, reached(m.cmdCyber))
        m.cmdPOS.PerformClick()
        Assert.Same(m.cmdCyber, reached(m.cmdCyber))
    End Sub
End Class
