Imports System.Globalization

''' <summary>
''' Reports: the report window, opened from the main window, prepares each report's table from the
''' rows of 1-15 March 2025 (read month first, 01/03 would start the range on 3 January) and hands the report to
''' the viewer.
''' A run empties the report tables again once the viewer has drawn, so the viewer notes them as it draws.
''' </summary>
Public Class ReportTests
    ''' <summary>
    ''' Dates are in the sortable text form the OleDb stub stores: 10 March lies inside the 1-15
    ''' March range, 20 March after it, and 10 February before it.
    ''' </summary>
    Private Const InRange As String = "2025-03-10 00:00:00"
    Private Const OutOfRange As String = "2025-03-20 00:00:00"
    Private Const BeforeRange As String = "2025-02-10 00:00:00"
    ''' <summary>
    ''' The report table's rows as last drawn; each paint of the viewer replaces them.
    ''' </summary>
    Private Seen As DataTable

    Private Function OpenReports(Optional ByVal rpt As String = "rptLOG") As frmReport
        SignIn()
        Global.TelteNia.My.MyProject.Forms.frmMotherboard.cmdReport.PerformClick()
        Dim f As frmReport = Global.TelteNia.My.MyProject.Forms.frmReport
        ' Seen is taken on Paint because a run empties the report table after the viewer draws;
        ' setting ReportSource invalidates the stub viewer, so every run is followed by a paint.
        AddHandler f.CryRptView.Paint, Sub() Seen = Query("SELECT * FROM " & rpt)
        Return f
    End Function

    ''' <summary>Picks the report (it runs at once, for today), sets the range and runs it again.</summary>
    Private Shared Sub Run(ByVal f As frmReport, ByVal combo As String, ByVal item As String)
        ' Finds the combo by name among the form's direct children; selecting an item runs the
        ' report at once, then the range is set and Print runs it again.
        DirectCast(f.Controls(combo), ComboBox).SelectedItem = item
        f.dateFrom.Value = #3/1/2025#
        ' Ending at 11:59:59 PM takes in rows dated 15 March at midnight, such as PB2.
        f.dateTo.Value = #3/15/2025 11:59:59 PM#
        f.cmdPrint.PerformClick()
    End Sub

    Private Shared Function Sale(ByVal table As String, ByVal id As String, ByVal net As Double, ByVal day As String) As String
        ' Invariant culture writes 650.5 with a dot, where a comma culture would give 650,5, which
        ' is an extra value in the list; net fills both {2} places, and callers replace 'admin' to
        ' change the user.
        Return String.Format(CultureInfo.InvariantCulture, "INSERT INTO {0} VALUES ('{1}', {2}, 10, 1, '', '{3}', 'admin', 0, 0, {2}, 'A4 Single Side', '', '', '10:15');", table, id, net, day)
    End Function

    Private Shared Sub AddBlackAndWhite()
        ' PB1 at 600 and PB2 at 650.5 fall in the range, 1250.5 together; PB3 on 20 March does
        ' not.
        Exec(Sale("tbPRINTBW", "PB1", 600, InRange) & Sale("tbPRINTBW", "PB2", 650.5, "2025-03-15 00:00:00") & Sale("tbPRINTBW", "PB3", 4, OutOfRange))
    End Sub

    ''' <summary>One row dated day, by user, in every table a report reads; every service's net is 150.</summary>
    Private Shared Sub AddRows(ByVal day As String, Optional ByVal user As String = "admin")
        ' sql becomes part of the format string below, so each '{0}', including those in the
        ' financial inserts, takes day, and the final Replace moves every 'admin' to user.
        Dim sql As String = ""
        For Each t As String In {"tbPRINTBW", "tbPRINTC", "tbSCAN", "tbTYPESETTING", "tbBINDING", "tbLAMINATE", "tbPHOTOCOPY"}
            ' Seven service tables at net 150; with tbCYBER at 150 they make the eight services
            ' the profit and loss test counts.
            sql &= Sale(t, "S1", 150, day)
        Next
        For Each t As String In {"tbCapital", "tbLoan", "tbCash", "tbFixedAsset", "tbCurrentAsset", "tbOtherExpense", "tbOpeningStock", "tbCarriageInward"}
            ' Each financial table gets one amount of 100; {0} is not filled here but by the
            ' String.Format below.
            sql &= "INSERT INTO " & t & " VALUES (NULL, 'Note', '{0}', 100, 'admin', 'Entry');"
        Next
        Exec(String.Format(sql & "INSERT INTO tbCYBER VALUES ('CY1', 150, '{0}', 'admin', 0, 0, 150, 'Manual');" &
            "INSERT INTO tbMISCELLANEOUS VALUES ('MC1', 20, 1, '{0}', 'admin', 1, 0, 0, 20, '', 'Envelopes', '', '', '10:15');" &
            "INSERT INTO tbEXPENSE VALUES ('DB1', 30, 1, '{0}', 'admin', 1, '', 'Paper', '10:15');" &
            "INSERT INTO tbMyShop VALUES ('MS1', 40, 1, 1, '', '{0}', 'admin', 0, 0, 40, 'No', 'Stationery', '', '', '10:15');" &
            "INSERT INTO tbMyShop VALUES ('MS2', 50, 1, 2, '', '{0}', 'admin', 0, 0, 50, 'Yes', 'Ink', '', '', '10:15');" &
            "INSERT INTO tbStock VALUES ('ST1', 10, 8, 2, 1.5, 5, '{0}', 'Paper', 'admin');" &
            "INSERT INTO tbStock VALUES ('ST2', 10, 1, 9, 1.5, 5, '{0}', 'Pens', 'admin');" &
            "INSERT INTO tbStockType VALUES ('Card', '', 0, '{0}', 'admin', 'No');" &
            "INSERT INTO tbPurchases VALUES (NULL, 'ST1', '{0}', 10, 15, 1, 16, 'admin');", day).Replace("'admin'", "'" & user & "'"))
    End Sub

    Private Shared Function Office(ByVal column As String) As Object
        ' Row 100 of tbOFFICE holds the last run's record count and range start.
        Return Query("SELECT " & column & " FROM tbOFFICE WHERE f_id = 100").Rows(0)(0)
    End Function

    Private Shared Function Logged(ByVal activity As String) As Boolean
        ' True when any tbLOG row has exactly this activity text.
        Return Query("SELECT * FROM tbLOG WHERE factivity = '" & activity & "'").Rows.Count > 0
    End Function

    <Fact>
    Public Sub BlackAndWhiteReportListsTheUsersSalesInRange()
        Dim f As frmReport = OpenReports("rptPrintBW")
        AddBlackAndWhite()
        ' PB4 by clerk and PB5 by subadmin are in range and PB6 is before it, so limiting to admin
        ' must leave only PB1 and PB2.
        Exec(Sale("tbPRINTBW", "PB4", 7, InRange).Replace("'admin'", "'clerk'") & Sale("tbPRINTBW", "PB5", 8, InRange).Replace("'admin'", "'subadmin'") & Sale("tbPRINTBW", "PB6", 9, BeforeRange))
        f.chkLimiteByUser.Checked = True
        f.cmbUserID.Text = "admin"
        Run(f, "cmbSelectReport", "Black and White Printing")
        Assert.Empty(Captions)
        Assert.Equal({"PB1", "PB2"}, Seen.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("fid"))))
        Assert.Equal(2, CInt(Office("f_norecords")))
        Assert.Equal(#3/1/2025#, CDate(Office("frpt_fromdate")))
        Assert.True(Logged("Black and White Printing Report ran"))
        ' The stub viewer keeps the path given as ReportSource, and the report file is named after
        ' the report.
        Assert.EndsWith("\Black and White Printing.rpt", CStr(f.CryRptView.ReportSource))
    End Sub

    <Fact>
    Public Sub SummaryCarriesTheBlackAndWhiteTotalOfTheRange()
        Dim f As frmReport = OpenReports("rptsummary")
        AddBlackAndWhite()
        Run(f, "cmbSelectReport", "Summary")
        Assert.Empty(Captions)
        ' 600 + 650.5 = 1250.5, with PB3's 4 on 20 March left out.
        Assert.Equal(1250.5, CDbl(Seen.Rows(0)("fprtbw")))
    End Sub

    <Fact>
    Public Sub TradingProfitAndLossServicesAreEveryServicesNetInRange()
        Dim f As frmReport = OpenReports("rptTradingProfitLossAccount")
        AddRows(InRange)
        AddRows(OutOfRange)
        AddRows(InRange, "subadmin")
        ' Only cmbUserID is set and chkLimiteByUser is not touched, yet the total below counts one
        ' set of rows.
        f.cmbUserID.Text = "admin"
        Run(f, "cmbFinancials", "Trading Profit and Loss Account")
        Assert.Empty(Captions)
        ' Eight services at 150 each, the seven Sale tables plus tbCYBER; the 20 March rows and
        ' subadmin's in-range rows would each add another 1200.
        Assert.Equal(8 * 150, CDbl(Seen.Rows(0)("f_services")))
        Assert.True(Logged("Trading Profit and Loss Account Report ran"))
    End Sub

    <Fact>
    Public Sub TradingProfitAndLossCountsAFirstDayPurchaseOnceAndNoOpeningStockAfterTheRange()
        Dim f As frmReport = OpenReports("rptTradingProfitLossAccount")
        ' A purchase of 15 at midnight on 1 March, exactly the range start, and an opening stock
        ' of 100 dated after the range.
        Exec("INSERT INTO tbPurchases VALUES (NULL, 'ST1', '2025-03-01 00:00:00', 10, 15, 1, 16, 'admin');" &
             "INSERT INTO tbOpeningStock VALUES (NULL, 'Note', '" & OutOfRange & "', 100, 'admin', 'Entry')")
        Run(f, "cmbFinancials", "Trading Profit and Loss Account")
        Dim r As DataRow = Seen.Rows(0)
        ' Opening stock is 0 because its only row is after the range, purchases are 15 and not 30,
        ' so the boundary row counts once, and closing stock is 15.
        Assert.Equal({0.0, 15.0, 15.0}, {CDbl(r("f_openingstock")), CDbl(r("f_purchases")), CDbl(r("f_closingstock"))})
    End Sub

    <Fact>
    Public Sub LogReportKeepsDateAndTimeInTheirOwnColumns()
        Dim f As frmReport = OpenReports("rptLOG")
        ' One log row in the range and one on 20 March, each with its time in ftime, apart from
        ' fdate.
        Exec("INSERT INTO tbLOG(fuserid, factivity, famtinvolved, ftime, fdate) VALUES ('admin', 'In', 5, '10:15', '" & InRange & "');" &
             "INSERT INTO tbLOG(fuserid, factivity, famtinvolved, ftime, fdate) VALUES ('admin', 'Out', 5, '11:00', '" & OutOfRange & "')")
        Run(f, "cmbSelectReport", "Log")
        Assert.Equal("In", CStr(Seen.Rows.Cast(Of DataRow).Single()("factivity")))
        Assert.Equal(#3/10/2025#, CDate(Seen.Rows(0)("fdate")))
        ' ftime comes back as a date value whose time of day is 10:15.
        Assert.Equal(New TimeSpan(10, 15, 0), CDate(Seen.Rows(0)("ftime")).TimeOfDay)
    End Sub

    ''' <summary>Stock, re-order and stock groups share rptStockType: group in fst, user in fuserid.</summary>
    <Theory>
    <InlineData("cmbSelectReport", "Stock", 2)>
    <InlineData("cmbSelectReport", "Re-order Stock", 1)>
    <InlineData("cmbStockType", "Paper", 1)>
    Public Sub StockReportsPutGroupAndUserInTheirColumns(ByVal combo As String, ByVal item As String, ByVal rows As Integer)
        ' AddRows gives ST1 in group Paper and ST2 in group Pens, both by admin; Stock lists both,
        ' while re-order and the Paper group list one each, with ST1's Paper in row 0 every time.
        Dim f As frmReport = OpenReports("rptStockType")
        AddRows(InRange)
        Run(f, combo, item)
        Assert.Equal(rows, Seen.Rows.Count)
        ' The record count in tbOFFICE must match the rows drawn.
        Assert.Equal(rows, CInt(Office("f_norecords")))
        Assert.Equal({"Paper", "admin"}, {CStr(Seen.Rows(0)("fst")), CStr(Seen.Rows(0)("fuserid"))})
    End Sub

    <Theory>
    <InlineData("cmbSelectReport", "Cyber", "rptCyberSale", 1, "Cyber Report ran")>
    <InlineData("cmbSelectReport", "Color Printing", "rptPrintC", 1, "Color Printing Report ran")>
    <InlineData("cmbSelectReport", "Scanning", "rptScan", 1, "Scanning Report ran")>
    <InlineData("cmbSelectReport", "Typesetting", "rptTypesetting", 1, "Typesetting Report ran")>
    <InlineData("cmbSelectReport", "Binding", "rptBinding", 1, "Binding Report ran")>
    <InlineData("cmbSelectReport", "Laminating", "rptLaminate", 1, "Laminating Report ran")>
    <InlineData("cmbSelectReport", "Photocopy", "rptPhotoCopy", 1, "Photocopy Report ran")>
    <InlineData("cmbSelectReport", "Miscellaneous", "rptMisc", 1, "Miscellaneous Report ran")>
    <InlineData("cmbSelectReport", "Expense", "rptExpense", 1, "Expense Report ran")>
    <InlineData("cmbSelectReport", "My Shop", "rptMyShop", 2, "My Shop Report ran")>
    <InlineData("cmbSelectReport", "My Shop with Receipts", "rptMyShop", 1, "My Shop with Receipts Report ran")>
    <InlineData("cmbSelectReport", "My Shop with Invoices", "rptMyShop", 1, "My Shop with Invoices Report ran")>
    <InlineData("cmbSelectReport", "Stock Type", "rptStock_Type", 1, "Stock Type Report ran")>
    <InlineData("cmbSelectReport", "Stock Purchases", "rptPurchases", 1, "Stock Purchases Report ran")>
    <InlineData("cmbFinancials", "Capital", "rptCapital", 1, "Capital Report ran")>
    <InlineData("cmbFinancials", "Loan", "rptCapital", 1, "Loan Report ran")>
    <InlineData("cmbFinancials", "Cash", "rptCapital", 1, "Cash Report ran")>
    <InlineData("cmbFinancials", "Fixed Asset", "rptCapital", 1, "Fixed Asset Report ran")>
    <InlineData("cmbFinancials", "Current Asset", "rptCapital", 1, "Current Asset Report ran")>
    <InlineData("cmbFinancials", "Other Expense", "rptCapital", 1, "Other Expense Report ran")>
    <InlineData("cmbFinancials", "Opening Stock", "rptCapital", 1, "Opening Stock Report ran")>
    <InlineData("cmbFinancials", "Carriage Inward", "rptCapital", 1, "Carriage Inward Report ran")>
    <InlineData("cmbFinancials", "Balance Sheet Statement", "rptBalanceSheet", 1, "Balance Sheet Statement Report ran")>
    <InlineData("cmbFinancials", "    ˪  Account Details (TPL)", "rptPnLDetails", 1, Nothing)>
    <InlineData("cmbFinancials", "    ˪  Account Details (BS)", "rptPnLDetails", 1, Nothing)>
    <InlineData("cmbMiscellaneousType", "Envelopes", "rptMISCEXPE", 1, "Miscellaneous type Envelopes Report ran")>
    <InlineData("cmbExpenseType", "Paper", "rptMISCEXPE", 1, "Expense type Paper Report ran")>
    <InlineData("cmbMyShopType", "Stationery", "rptMISCEXPE", 1, "My Shop type Stationery Report ran")>
    Public Sub EveryReportFillsItsTableFromTheRange(ByVal combo As String, ByVal item As String, ByVal rpt As String, ByVal rows As Integer, ByVal activity As String)
        ' Rows in and after the range, all by admin, so only the in-range set may reach the report
        ' table.
        Dim f As frmReport = OpenReports(rpt)
        AddRows(InRange)
        AddRows(OutOfRange)
        Run(f, combo, item)
        Assert.Empty(Captions)
        ' My Shop shows both in-range shop rows, MS1 and MS2, and the receipts and invoices
        ' variants show one each.
        Assert.Equal(rows, Seen.Rows.Count)
        ' .Date drops any time part stored with the range start.
        Assert.Equal(#3/1/2025#, CDate(Office("frpt_fromdate")).Date)
        ' The two Account Details items pass Nothing, which skips the log check.
        Assert.True(activity Is Nothing OrElse Logged(activity))
        Assert.EndsWith(".rpt", CStr(f.CryRptView.ReportSource))
    End Sub

    <Fact>
    Public Sub EveryReportWithNoSalesOfTheUserInRangeFillsNothingAndSaysNothing()
        ' Admin's rows lie only outside the range, and inside it only subadmin has rows, so no
        ' report run for admin has anything to fill.
        Dim f As frmReport = OpenReports()
        AddRows(OutOfRange)
        AddRows(BeforeRange)
        AddRows(InRange, "subadmin")
        f.cmbUserID.Text = "admin"
        f.dateFrom.Value = #3/1/2025#
        f.dateTo.Value = #3/15/2025 11:59:59 PM#
        For Each combo As ComboBox In {f.cmbSelectReport, f.cmbFinancials, f.cmbMiscellaneousType, f.cmbExpenseType, f.cmbMyShopType, f.cmbStockType}
            ' Loops over a copy of each combo's items; each selection runs that report, after
            ' which the record count must be 0.
            For Each item As Object In combo.Items.Cast(Of Object).ToList()
                combo.SelectedItem = item
                Assert.Equal(0, CInt(Office("f_norecords")))
            Next
        Next
        Assert.Empty(Captions)
    End Sub

    <Fact>
    Public Sub ReportIsRefusedWithoutTheReportRight()
        Dim f As frmReport = OpenReports()
        ' f_report holds the report right, and No refuses it.
        f_report = "No"
        Run(f, "cmbSelectReport", "Cyber")
        ' There are two captions because Run runs the report twice, once on selecting the item and
        ' once on Print, and each run is refused.
        Assert.Equal({"Run reports", "Run reports"}, Captions)
        ' Refused runs set no report source and log nothing.
        Assert.Null(f.CryRptView.ReportSource)
        Assert.False(Logged("Cyber Report ran"))
    End Sub

    <Fact>
    Public Sub CloseAsksFirstAndNoKeepsTheWindowOpen()
        Dim f As frmReport = OpenReports()
        ' The close question is answered No, which gives one Close caption and leaves the window
        ' up.
        OnModal = Sub(d) d.DialogResult = DialogResult.No
        f.cmdClose.PerformClick()
        Assert.Equal({"Close"}, Captions)
        Assert.True(f.Visible)
        ' Answering Yes closes and disposes the form.
        OnModal = Sub(d) d.DialogResult = DialogResult.Yes
        f.cmdClose.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub GoWidensTheViewerAndBack()
        Dim f As frmReport = OpenReports()
        f.cmdGo.PerformClick()
        ' Go toggles the viewer's width between 965 and 760.
        Assert.Equal(965, f.CryRptView.Width)
        f.cmdGo.PerformClick()
        Assert.Equal(760, f.CryRptView.Width)
    End Sub
End Class
