''' <summary>The dialogs whose callers are outside src, driven as examples/Dialogs does: globals in, dialog shown, globals out.</summary>
Public Class DialogTests

    <Fact>
    Public Sub TypeLovListsBlackAndWhiteTypesSearchNarrowsSelectHandsBackIdCloseZero()
        FreshDatabase()
        WatchModals()
        ' These are the globals the dialog reads when it opens; the table it fills is read below
        ' as tbPRINTBWTYPE.
        accountTypeSettings = 2
        account_type = "BW Printing"
        Dim all, found As DataTable
        OnModal = Sub(f)
                      ' Cleared first so the handler acts once; the second ShowDialog below is
                      ' given its own handler.
                      OnModal = Nothing
                      Dim t As typeLOV = f
                      t.txtSearch.Text = ""
                      t.cmdFind.PerformClick()
                      ' Copy keeps this result before the next search works on the same table.
                      all = t.v11DataSet.Tables("tbPRINTBWTYPE").Copy()
                      t.txtSearch.Text = "double"
                      t.cmdFind.PerformClick()
                      found = t.v11DataSet.Tables("tbPRINTBWTYPE").Copy()
                      ' Select is pressed after the search for double, so the one row found is the
                      ' one handed back, ID 2.
                      t.cmdSelect.PerformClick()
                  End Sub
        Call New typeLOV().ShowDialog()
        ' Empty search text lists all three black-and-white types, and double narrows them to one.
        Assert.Equal(3, all.Rows.Count)
        Assert.Equal(0.15, CDbl(all.Select("[Type Name] = 'A4 Double Side'")(0)("Price Per Item")))
        Assert.Equal(1, found.Rows.Count)
        Assert.Equal(2, typeLov_ID)

        OnModal = Sub(f)
                      OnModal = Nothing
                      CType(f, typeLOV).cmdClose.PerformClick()
                  End Sub
        Call New typeLOV().ShowDialog()
        ' Closing without a select sets typeLov_ID to 0, even though the earlier select left it at
        ' 2.
        Assert.Equal(0, typeLov_ID)
    End Sub

    <Fact>
    Public Sub NotesModeListsTheDistinctNotesOfTheChosenService()
        FreshDatabase()
        ' Two black-and-white rows share the note Urgent and the colour table has a note of its
        ' own, so a distinct black-and-white list is exactly Church bulletin, then Urgent.
        Exec("INSERT INTO tbPRINTBW (fid, fnote) VALUES ('PB1', 'Urgent'), ('PB2', 'Urgent'), ('PB3', 'Church bulletin'); " &
             "INSERT INTO tbPRINTC (fid, fnote) VALUES ('PC1', 'Colour only')")
        WatchModals()
        rd_selected = 2
        lov_id = 2
        ' pdtName starts empty so the Enter check below can tell whether anything was picked.
        pdtName = ""
        Dim notes As New List(Of String)
        Dim afterEnter As String = Nothing
        Dim shownRows As Integer
        OnModal = Sub(f)
                      OnModal = Nothing
                      Dim s As single_lov = f
                      s.txtSearch.Text = ""
                      s.cmdFind.PerformClick()
                      ' Keys.Return goes through the box's message preprocessing; pdtName still
                      ' empty afterwards shows that Enter does not select.
                      s.txtSearch.PreProcessControlMessage(Message.Create(s.txtSearch.Handle, &H100, New IntPtr(Keys.Return), IntPtr.Zero))
                      afterEnter = pdtName
                      s.cmdFind.PerformClick()
                      shownRows = s.dgviewer.VisibleRowCount
                      For Each r As DataRow In s.v11DataSet.Tables("tbPRINTBW").Rows
                          notes.Add(r(0))
                      Next
                      ' Row 1 of the sorted list is Urgent, which is then handed back in pdtName.
                      s.dgviewer.CurrentRowIndex = 1
                      s.cmdSelect.PerformClick()
                  End Sub
        Call New single_lov().ShowDialog()
        Assert.Equal({"Church bulletin", "Urgent"}, notes)
        Assert.Equal("", afterEnter)
        Assert.Equal(2, shownRows)
        Assert.Equal("Urgent", pdtName)
    End Sub

    <Fact>
    Public Sub CarriageInwardBlankBecomesZeroPostHandsBackAmountAndDateCloseNoPost()
        FreshDatabase()
        WatchModals()
        Dim blank As String
        OnModal = Sub(f)
                      OnModal = Nothing
                      Dim c As frmCarriageInward = f
                      ' Emptying the box makes the dialog put 0.00 back, read here before the
                      ' amount is typed.
                      c.txtCI.Text = ""
                      blank = c.txtCI.Text
                      c.txtCI.Text = "25.50"
                      c.cmdPost.PerformClick()
                  End Sub
        Call New frmCarriageInward().ShowDialog()
        Assert.Equal("0.00", blank)
        Assert.True(postTransaction)
        Assert.Equal(25.5, postTransactionAmount)
        ' The posting date comes back as text, today in dd-MMM-yy.
        Assert.Equal(Format(Today, "dd-MMM-yy"), postTransactionDate)

        OnModal = Sub(f)
                      OnModal = Nothing
                      CType(f, frmCarriageInward).cmdClose.PerformClick()
                  End Sub
        Call New frmCarriageInward().ShowDialog()
        ' Close leaves postTransaction False, although the previous post set it True.
        Assert.False(postTransaction)
    End Sub
End Class
