Imports System.Linq

''' <summary>The main window's sales jobs: switch service, add, find and update a sale, cyber totals.</summary>
Public Class SalesTests

    ''' <summary>
    ''' Each call starts from a fresh database and a new sign-in, so no rows carry over between
    ''' tests. The main window is then taken from the My.Forms default instance that the sign-in
    ''' shows.
    ''' </summary>
    Private Shared Function Board() As frmMotherboard
        SignIn()
        Return Global.TelteNia.My.MyProject.Forms.frmMotherboard
    End Function

    ''' <summary>Every control of a modal window, nested ones included.</summary>
    Private Shared Function AllControls(ByVal f As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each c As Control In f.Controls
            all.Add(c)
            all.AddRange(AllControls(c))
        Next
        Return all
    End Function

    <Fact>
    Public Sub SwitchingAServiceShowsOnlyItsFieldsAndFillsItsTypes()
        Dim m As frmMotherboard = Board()
        ' The two arrays are index-aligned: the button at position i must reveal exactly the
        ' amount box at position i.
        Dim buttons() As Button = {m.cmdCyber, m.cmdPrintBW, m.cmdPrintC, m.cmdScanning, m.cmdTypesetting, m.cmdBinding, m.cmdLaminating, m.cmdPhotocopy, m.cmdMiscellaneous, m.cmdExpense}
        Dim amounts() As TextBox = {m.txtCyberAmount, m.txtPrintBWAmount, m.txtPrintCAmount, m.txtScanAmount, m.txtTSAmount, m.txtBAmount, m.txtLAmount, m.txtPAmount, m.txtMAmount, m.txtEAmount}
        For i As Integer = 0 To 9
            buttons(i).PerformClick()
            For j As Integer = 0 To 9
                ' i = j is True only on the diagonal, so after each click every other service's
                ' amount box has to be hidden.
                Assert.Equal(i = j, amounts(j).Visible)
            Next
        Next
        ' The expense button is clicked last, and the expense type list must then hold these two
        ' entries in this order.
        Assert.Equal({"Paper", "Electricity"}, m.cmbEType.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub BlackAndWhiteSaleSavesPagesTimesPriceWithItsTypeAndIsLogged()
        Dim m As frmMotherboard = Board()
        ' Fixing the price for type 2 at 5 makes the expected amount known: 12 pages × 5 = 60. It
        ' also shows that "A4 Double Side" is stored as type id 2.
        Exec("UPDATE tbPRINTBWTYPE SET fprintperpage = 5 WHERE fprinttypeid = 2")
        m.cmdPrintBW.PerformClick()
        m.cmbPrintBWType.SelectedItem = "A4 Double Side"
        m.txtPrintBWpages.Text = "12"
        Assert.Equal("60", m.txtPrintBWAmount.Text)
        m.cmdAddNew.PerformClick()
        Dim row As DataRow = Query("SELECT fid, fprintbw, fprinttypeid, fnettotal FROM tbPRINTBW").Rows.Cast(Of DataRow).Single()
        Dim made As Date
        ' The id is "PB" followed by the save time as ddMMyyyyHHmmss; the backslashes keep P and B
        ' literal. The parsed time must fall within the last minute.
        Assert.True(Date.TryParseExact(CStr(row("fid")), "\P\BddMMyyyyHHmmss", Nothing, Globalization.DateTimeStyles.None, made))
        Assert.InRange(made, Now.AddMinutes(-1), Now)
        Assert.Equal(60.0, row("fprintbw"))
        Assert.Equal(2L, row("fprinttypeid"))
        Assert.Equal(60.0, row("fnettotal"))
        ' Exactly one log row carries the new id, so the add is logged once.
        Assert.Equal(1, Query("SELECT * FROM tbLOG WHERE factivity = 'New BW printing sales added, ID: " & CStr(row("fid")) & "'").Rows.Count)
    End Sub

    <Fact>
    Public Sub AddNewRefusesAnEmptySaleALockedTypeAndAUserWithoutTheRight()
        Dim m As frmMotherboard = Board()
        m.cmdPrintBW.PerformClick()
        ' This first add has nothing entered and must save nothing.
        m.cmdAddNew.PerformClick()
        m.cmbPrintBWType.SelectedItem = "A3 Single Side"
        m.txtPrintBWpages.Text = "3"
        m.cmdAddNew.PerformClick()
        ' Captions gathers the titles of the modal boxes the watcher closed, so this proves the
        ' locked-type message box appeared.
        Assert.Contains("Printing Type Locked!", Captions)
        m.cmbPrintBWType.SelectedItem = "A4 Single Side"
        ' Clearing the black-and-white right in the session variable makes the next add show the
        ' permission box instead of saving.
        f_prtbw = "No"
        m.cmdAddNew.PerformClick()
        Assert.Contains("Add new black and white printing sales", Captions)
        ' None of the three attempts may leave a row.
        Assert.Equal(0, Query("SELECT * FROM tbPRINTBW").Rows.Count)
    End Sub

    <Fact>
    Public Sub ExpensePerItemIsSavedWithItsType()
        Dim m As frmMotherboard = Board()
        m.cmdExpense.PerformClick()
        m.cmbEType.SelectedItem = "Electricity"
        ' Checking chkE switches the amount to per-item cost: 3 items × 2.5 = 7.5.
        m.chkE.Checked = True
        m.txtNoItems.Text = "3"
        m.txtCostPI.Text = "2.5"
        Assert.Equal("7.5", m.txtEAmount.Text)
        m.cmdAddNew.PerformClick()
        Dim row As DataRow = Query("SELECT fid, fexpense, fexpensetypeid, fexpenseitemno FROM tbEXPENSE").Rows.Cast(Of DataRow).Single()
        Assert.StartsWith("DB", CStr(row("fid")))
        Assert.Equal(7.5, row("fexpense"))
        ' Electricity, the second list entry, is stored as type id 2.
        Assert.Equal(2L, row("fexpensetypeid"))
        Assert.Equal(3.0, row("fexpenseitemno"))
    End Sub

    <Fact>
    Public Sub AFoundSaleIsUpdatedInPlace()
        Dim m As frmMotherboard = Board()
        ' A positional insert into all 14 columns gives a scan sale of 2 items totalling 1.6.
        Exec("INSERT INTO tbSCAN VALUES ('SC1', 1.6, 2, 2, '', '" & Today.ToString("yyyy-MM-dd") & " 00:00:00', 'admin', 0, 0, 1.6, 'Photo Scan', '', '', '10:15')")
        m.txtSearch.Text = "SC9"
        m.cmdQuery.PerformClick()
        ' An unknown id brings up a box titled "Search" and loads nothing.
        Assert.Contains("Search", Captions)

        m.cmdMyShop.PerformClick()
        m.txtSearch.Text = "SC1"
        m.cmdQuery.PerformClick()
        ' Finding the sale switches the window to the scanning service and loads its item count.
        Assert.True(m.cmdScanning.Visible)
        Assert.True(m.txtScanAmount.Visible)
        Assert.Equal("2", m.txtScanItems.Text)
        m.txtScanItems.Text = "5"
        m.cmdUpdate.PerformClick()
        Dim rows As DataTable = Query("SELECT fnoofpages, fscan FROM tbSCAN WHERE fid = 'SC1'")
        ' There is still one row, so the update rewrites the found sale instead of adding another.
        Assert.Equal(1, Query("SELECT * FROM tbSCAN").Rows.Count)
        Assert.Equal(5.0, rows.Rows(0)("fnoofpages"))
        ' 4.0 is 5 items at 0.8, which is the stored 1.6 spread over the original 2 items.
        Assert.Equal(4.0, rows.Rows(0)("fscan"))
    End Sub

    <Fact>
    Public Sub ManualCyberTotalIsAddedThenUpdatedAndRefusedWhileAutomatic()
        Dim m As frmMotherboard = Board()
        m.cmdCyber.PerformClick()
        m.txtCyberAmount.Text = "40"
        m.cmdAddNew.PerformClick()
        m.txtCyberAmount.Text = "55"
        ' A second manual add on the same day overwrites the day's single cyber row instead of
        ' adding one. It is logged as an update of that id.
        m.cmdAddNew.PerformClick()
        Dim rows As DataTable = Query("SELECT fid, fnettotal FROM tbCYBER")
        Assert.Equal(1, rows.Rows.Count)
        Assert.Equal(55.0, rows.Rows(0)("fnettotal"))
        Assert.Equal(1, Query("SELECT * FROM tbLOG WHERE factivity LIKE '% cyber sales (manual) updated, ID: " & CStr(rows.Rows(0)("fid")) & "'").Rows.Count)

        ' The option column is set through whatever name the table's first column has, so its name
        ' is not written out here.
        Exec("UPDATE tbCYBEROPTION SET " & Query("SELECT * FROM tbCYBEROPTION").Columns(0).ColumnName & " = 'On'")
        m.txtCyberAmount.Text = "70"
        m.cmdAddNew.PerformClick()
        Assert.Contains("Cyber Sales", Captions)
        ' With the option on, the manual add is refused and the earlier 55 is left untouched.
        Assert.Equal(55.0, Query("SELECT fnettotal FROM tbCYBER").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub AutomaticCyberSalesBecomeTodaysCyberRow()
        Dim m As frmMotherboard = Board()
        Dim day As String = Today.ToString("yyyy-MM-dd")
        ' Two sales dated today and one dated 2020 go into the separate cyber café database.
        Execute(IO.Path.Combine(CStr(AppDomain.CurrentDomain.GetData("DataDirectory")), "CyberCafe.db"),
                "INSERT INTO SALES VALUES (10, 1, 0.5, 0, 0, '" & day & " 09:00:00');" &
                "INSERT INTO SALES VALUES (20, 0, 0, 0, 0, '" & day & " 11:30:00');" &
                "INSERT INTO SALES VALUES (99, 0, 0, 0, 0, '2020-01-01 09:00:00');")
        Exec("UPDATE tbCYBEROPTION SET " & Query("SELECT * FROM tbCYBEROPTION").Columns(0).ColumnName & " = 'On'")
        cyberOption = "On"
        m.cmdCyber.PerformClick()
        ' In automatic mode the amount box is locked, and the day's single row is built from
        ' today's café sales only; the 99 sale from 2020 is left out.
        Assert.False(m.txtCyberAmount.Enabled)
        Assert.Equal(29.5, Query("SELECT fnettotal FROM tbCYBER").Rows.Cast(Of DataRow).Single()(0))
    End Sub

    <Fact>
    Public Sub DiscountAndTaxChangeTheNetTotalForAGroupWithTheRight()
        Dim m As frmMotherboard = Board()
        Dim answers As New Queue(Of String)({"Loyal", "2", "VAT", "3"})
        ' Each modal dialog gets the next queued answer in its first text box and is confirmed
        ' through its AcceptButton. A dialog with no text box is simply closed.
        OnModal = Sub(f)
                      Dim box As TextBox = AllControls(f).OfType(Of TextBox)().FirstOrDefault()
                      If box Is Nothing Then f.Close() : Return
                      box.Text = answers.Dequeue()
                      f.AcceptButton.PerformClick()
                  End Sub
        m.cmdMiscellaneous.PerformClick()
        m.txtMAmount.Text = "20"
        ' Answers are used in the order the dialogs open, so the first menu item takes "Loyal" and
        ' 2, and the second takes "VAT" and 3.
        m.ToolStripMenuItem9.PerformClick()
        m.ToolStripMenuItem8.PerformClick()
        ' 21 = 20 − 2 + 3, so both are applied to the net total as flat amounts.
        Assert.Equal("21", m.txtNetTotal.Text)
        Assert.Equal("Loyal", m.txtdname.Text)

        ' Without the discount right, the button only shows a refusal box.
        f_discount = "No"
        m.cmdDiscount.PerformClick()
        Assert.Contains("Apply discount", Captions)
    End Sub

    ''' <summary>Answers a look-up dialog by listing everything and selecting the first row.</summary>
    Private Shared Sub PickFirst(ByVal f As Form)
        ' Both look-up window types are handled alike: an empty search with Find lists every row,
        ' and Select takes the first one.
        If TypeOf f Is single_lov Then
            Dim lov As single_lov = f
            lov.txtSearch.Text = ""
            lov.cmdFind.PerformClick()
            lov.cmdSelect.PerformClick()
        Else
            Dim lov As optionLOV = f
            lov.txtSearch.Text = ""
            lov.cmdFind.PerformClick()
            lov.cmdSelect.PerformClick()
        End If
    End Sub

    <Fact>
    Public Sub SearchForAnItemSelectsAPreviouslySoldType()
        Dim m As frmMotherboard = Board()
        ' A colour print sale named "A4 Colour Photo" at 1.5 gives the look-up one previously sold
        ' type to offer.
        Exec("INSERT INTO tbPRINTC VALUES ('PC1', 1.5, 1, 2, '', '2026-01-01 00:00:00', 'admin', 0, 0, 1.5, 'A4 Colour Photo', '', '', '10:15')")
        m.cmdPrintC.PerformClick()
        OnModal = AddressOf PickFirst
        m.cmdLov.PerformClick()
        Assert.Equal(1, rd_selected)
        ' Choosing that sale fills both the type and its cost per page from it.
        Assert.Equal("A4 Colour Photo", m.cmbPrintCType.Text)
        Assert.Equal("1.5", m.txtPrintCcostperpage.Text)
    End Sub

    <Fact>
    Public Sub SearchForAMiscellaneousTypeSelectsIt()
        Dim m As frmMotherboard = Board()
        m.cmdMiscellaneous.PerformClick()
        OnModal = AddressOf PickFirst
        m.cmdme.PerformClick()
        ' After the look-up, the test expects accountTypeSettings to be 9 and the first
        ' miscellaneous type, "CD Burning", with id 2.
        Assert.Equal(9, accountTypeSettings)
        Assert.Equal("CD Burning", m.cmbMType.Text)
        Assert.Equal(2, misctypeid)
    End Sub
End Class
