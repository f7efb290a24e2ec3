' Handles the report form's Print button. After a permission check, it picks a report family by
' which radio button is checked and loads a Crystal Reports file into the CryRptView viewer. The
' Financials and Select Report families hand the work to helper routines: Display_Rpt,
' DISPLAY_REPORT, and the FETCH_, PREPARE_ and get_ routines. The Miscellaneous, Expense, My Shop
' and Stock groups families do the work inline: look up a type id, query the source table by user
' and date range, copy the rows into arrays, insert them into a report table, write the row count
' and range into tbOFFICE, optionally log the run, then point the viewer at the .rpt file. The
' inline branches share the form's v11DataSet, v11DataAdapter and v11Connection, so each step
' resets or clears them before reuse and opens the connection only around a single command.
' ClearReportTables runs both before and after the branches, and any exception inside the Try ends
' in one message box.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmReport
    Inherits System.Windows.Forms.Form

#Region "Create Reports"
    ''' <summary>
    ''' Runs the whole report pipeline for one click. Inside each branch the order of steps matters:
    ''' the .rpt file is set on the viewer only after the rows it shows have been written, and every
    ''' inline query reuses one shared adapter whose parameter list must be cleared between
    ''' commands.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' Called before the Try and before the permission check, so it runs on every click, even
        ' for a user who is then refused; an exception raised here is not caught by the handler
        ' below.
        ClearReportTables()
        ' Everything from here is under one handler: a failure in a query, a conversion or an
        ' insert jumps to the Catch, and rows already inserted into report tables by then stay
        ' where they are.
        Try
            'initialize them
            initializeParameters()
            ' Running total used by the inline branches. As a local Double it starts at 0 on each
            ' click; the loops add each row's amount and store the value so far per row. Each
            ' logging step sets it back to 0 just before writing it as the logged amount, so the
            ' log records 0.
            Dim fsuedoamt As Double
            ' Only the exact text "Yes" passes; any other value of f_report, including an empty
            ' one, shows the refusal and leaves before any report is built, though
            ' initializeParameters has already run.
            If f_report = "Yes" Then
            Else
                MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Run reports")
                Exit Sub
            End If
            ' Financial reports: each known choice either sets table names for Display_Rpt or runs
            ' a PREPARE_ or get_ routine and then loads a fixed .rpt file; unmatched text clears
            ' the viewer and asks the user to choose.
            If rdFinancials.Checked = True Then
                ' The combo text must match these literals exactly, spaces included; the two
                ' detail entries begin with four spaces and a ˪ mark, so trimmed text would fall
                ' through to the Else arm.
                If cmbFinancials.Text = "Capital" Then
                    ' my_table and my_rpt_table are shared fields, and Display_Rpt is called
                    ' without arguments, so these names reach it only through the fields and must
                    ' be set before the call.
                    my_table = "tbCapital" : my_rpt_table = "rptCapital"
                    my_rpt_table = "rptCapital"
                    Display_Rpt()
                ElseIf cmbFinancials.Text = "Trading Profit and Loss Account" Then

                    ' Builds the data the profit and loss report reads; it has to finish before
                    ' the viewer is pointed at the file and refreshed, so the report shows the
                    ' prepared data.
                    PREPARE_PROFIT_AND_LOSS_ACCOUNT()

                    ' The report is given as a full file path; Refresh reloads it and Zoom(90)
                    ' sets the view to 90 percent, the same three steps used for every fixed
                    ' report in this method.
                    Me.CryRptView.ReportSource = "C:\Bravelio Money Bag\v6\Report\_rpt\_ProfitLoss.rpt"
                    CryRptView.Refresh()
                    CryRptView.Zoom(90) 'percent

                ElseIf cmbFinancials.Text = "Balance Sheet Statement" Then
                    'initialize the table before
                    PREPARE_BALANCE_SHEET_STATEMENT()
                    ' Same pattern as profit and loss: PREPARE_BALANCE_SHEET_STATEMENT fills its
                    ' data first, then the fixed balance sheet file is loaded.
                    Me.CryRptView.ReportSource = "C:\Bravelio Money Bag\v6\Report\_rpt\_BalanceSheet.rpt"
                    CryRptView.Refresh()
                    CryRptView.Zoom(90) 'percent
                ElseIf cmbFinancials.Text = "    ˪  Account Details (TPL)" Then
                    'TPL ACCOUNT DETAILS
                    get_TPL_Details()
                    ' get_TPL_Details runs first so the detail report finds its data when it is
                    ' loaded and refreshed.
                    Me.CryRptView.ReportSource = "C:\Bravelio Money Bag\v6\Report\_rpt\_Account_PnL_Details.rpt"
                    CryRptView.Refresh()
                    CryRptView.Zoom(90) 'percent
                ElseIf cmbFinancials.Text = "    ˪  Account Details (BS)" Then
                    'BS ACCOUNT DETAILS
                    get_BS_Details()
                    ' The balance sheet detail counterpart: get_BS_Details runs first, then its
                    ' .rpt file is loaded.
                    Me.CryRptView.ReportSource = "C:\Bravelio Money Bag\v6\Report\_rpt\_Account_BS_Details.rpt"
                    CryRptView.Refresh()
                    CryRptView.Zoom(90) 'percent
                ElseIf cmbFinancials.Text = "Loan" Then
                    my_table = "tbLoan" : my_rpt_table = "rptLoan"
                    my_rpt_table = "rptCapital"
                    Display_Rpt()
                ElseIf cmbFinancials.Text = "Cash" Then
                    my_table = "tbCash" : my_rpt_table = "rptCash"
                    my_rpt_table = "rptCapital"
                    Display_Rpt()
                ElseIf cmbFinancials.Text = "Fixed Asset" Then
                    my_table = "tbFixedAsset" : my_rpt_table = "rptFixedAsset"
                    my_rpt_table = "rptCapital"
                    Display_Rpt()
                ElseIf cmbFinancials.Text = "Current Asset" Then
                    my_table = "tbCurrentAsset" : my_rpt_table = "tbCurrentAsset"
                    my_rpt_table = "rptCapital"
                    Display_Rpt()
                ElseIf cmbFinancials.Text = "Other Expense" Then
                    my_table = "tbOtherExpense" : my_rpt_table = "rptOtherExpense"
                    my_rpt_table = "rptCapital"
                    Display_Rpt()
                ElseIf cmbFinancials.Text = "Opening Stock" Then
                    my_table = "tbOpeningStock" : my_rpt_table = "rptOpeningStock"
                    my_rpt_table = "rptCapital"
                    Display_Rpt()
                ElseIf cmbFinancials.Text = "Carriage Inward" Then
                    my_table = "tbCarriageInward" : my_rpt_table = "rptCarriageInward"
                    my_rpt_table = "rptCapital"
                    Display_Rpt()
                Else
                    ' Unmatched text: the viewer is cleared and the label prompts for a choice;
                    ' this family writes no log entry in any case.
                    Me.CryRptView.ReportSource = Nothing
                    Me.CryRptView.Refresh()
                    txtReportTextSelected.Text = "Select Report to run..."
                End If
            ElseIf radioSelectReport.Checked = True Then
                ' Named lists: most names only call DISPLAY_REPORT, names that need data first run
                ' a FETCH_ routine before it, and a few load a fixed .rpt path directly.
                ' DISPLAY_REPORT gets no argument here, so whatever picks the report comes from
                ' state it reads, not from this call.
                If cmbSelectReport.Text = "Black and White Printing Types" Then
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Color Printing Types" Then
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Scanning Types" Then
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Typesetting Types" Then
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Binding Types" Then
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Laminating Types" Then
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Photocopy Types" Then
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Miscellaneous Types" Then
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Expense Types" Then
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Users" Then
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "User Groups" Then
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Auto Settings" Then
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Stock" Then
                    ' The FETCH_ call comes before DISPLAY_REPORT so the data is in place when the
                    ' report is shown; the same order holds for every fetch below.
                    FETCH_STOCK()
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Stock Type" Then
                    FETCH_STOCKTYPE()
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "My Shop Types" Then
                    ' The path is built from the combo text, so "My Shop Types" loads "My Shop
                    ' Types RPT.rpt" from the _rpt folder; renaming the list entry would also
                    ' require renaming the file.
                    Me.CryRptView.ReportSource = "C:\Bravelio Money Bag\v6\Report\_rpt\" & cmbSelectReport.Text & " RPT.rpt"
                    CryRptView.Refresh()
                    CryRptView.Zoom(90) 'percent
                ElseIf cmbSelectReport.Text = "My Shop" Then
                    ' The three My Shop entries share one fetch routine, so any difference among
                    ' them comes from DISPLAY_REPORT and the selected text.
                    FETCH_MYSHOP_SALES()
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "My Shop with Receipts" Then
                    FETCH_MYSHOP_SALES()
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "My Shop with Invoices" Then
                    FETCH_MYSHOP_SALES()
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Cyber" Then
                    FETCH_CYBER_SALES()
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Black and White Printing" Then
                    FETCH_BW_PRINTING_SALES()
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Color Printing" Then
                    FETCH_C_PRINTING_SALES()
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Scanning" Then
                    FETCH_SCANNING_SALES()
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Typesetting" Then
                    FETCH_TS_SALES()
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Binding" Then
                    FETCH_BINDING_SALES()
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Laminating" Then
                    FETCH_LAM_SALES()
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Photocopy" Then
                    FETCH_PC_SALES()
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Miscellaneous" Then
                    FETCH_MISC_SALES()
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Expense" Then
                    FETCH_EXPENSE_SALES()
                    DISPLAY_REPORT()
                    'DISCOUNTS
                ElseIf cmbSelectReport.Text = "Discounts" Then
                    ' Discounts, Taxes and Price Change Details run no fetch here; DISPLAY_REPORT
                    ' alone produces them.
                    DISPLAY_REPORT()
                    'TAXES
                ElseIf cmbSelectReport.Text = "Taxes" Then
                    DISPLAY_REPORT()
                    'DISPLAY PRICE CHANGE DETAILS
                ElseIf cmbSelectReport.Text = "Price Change Details" Then
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Stock Purchases" Then
                    FETCH_STOCK_PURCHASES()
                    ' The file name is "_" plus the combo text, e.g. "Stock Purchases" gives
                    ' "_Stock Purchases.rpt", and DISPLAY_REPORT is not used.
                    Me.CryRptView.ReportSource = "C:\Bravelio Money Bag\v6\Report\_rpt\_" & cmbSelectReport.Text & ".rpt"
                    CryRptView.Refresh()
                    CryRptView.Zoom(90) 'percent
                ElseIf cmbSelectReport.Text = "Re-order Stock" Then
                    FETCH_STOCK_RE_ORDER()
                    ' Same naming rule: "Re-order Stock" loads "_Re-order Stock.rpt" after
                    ' FETCH_STOCK_RE_ORDER has run.
                    Me.CryRptView.ReportSource = "C:\Bravelio Money Bag\v6\Report\_rpt\_" & cmbSelectReport.Text & ".rpt"
                    CryRptView.Refresh()
                    CryRptView.Zoom(90) 'percent
                ElseIf cmbSelectReport.Text = "Summary" Then
                    FETCH_SUMMARY()
                    DISPLAY_REPORT()
                ElseIf cmbSelectReport.Text = "Log" Then
                    FETCH_LOG()
                    DISPLAY_REPORT()
                Else
                    ' For an unmatched name, clearing ReportSource is also what makes the check
                    ' below skip logging.
                    Me.CryRptView.ReportSource = Nothing
                    Me.CryRptView.Refresh()
                    txtReportTextSelected.Text = "Select Report to run..."
                End If
                'check to make sure there is report to run
                If Me.CryRptView.ReportSource = Nothing Then
                Else
                    'ACTIVITY LOGGING
                    If floggingstatus = "Yes" Then
                        ' Reached only when the viewer has a source and the logging status is
                        ' exactly "Yes"; the activity text is the report name plus " Report ran",
                        ' e.g. "Stock Report ran".
                        Dim factivity As String = cmbSelectReport.Text & " Report ran"
                        fsuedoamt = 0
                        ' OleDb binds "?" placeholders by position, not by name, so the five
                        ' AddWithValue calls must stay in the column order: user id, activity,
                        ' amount, time, date.
                        With v11DataAdapter.InsertCommand
                            .CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES(?, ?, ?, ?, ?)"
                            .Parameters.Clear()
                            ' If(fappuserid, "") substitutes an empty string when fappuserid is
                            ' Nothing, so the insert always gets a value for the first column.
                            .Parameters.AddWithValue("?", If(fappuserid, ""))
                            .Parameters.AddWithValue("?", factivity)
                            .Parameters.AddWithValue("?", CStr(fsuedoamt))
                            ' Time and date are stored as text formatted by the current culture:
                            ' the short time string and the date part of Now.
                            .Parameters.AddWithValue("?", Now.ToShortTimeString)
                            .Parameters.AddWithValue("?", CStr(Now.Date))
                            ' The connection is opened only for this one command and closed right
                            ' after; if ExecuteNonQuery throws, the Close is skipped and the Catch
                            ' closes it instead.
                            v11Connection.Open()
                            .ExecuteNonQuery()
                            v11Connection.Close()
                            ' Clearing afterwards leaves the shared InsertCommand without stale
                            ' parameters for its next use.
                            .Parameters.Clear()
                        End With
                    End If
                End If
            ElseIf radioMiscellaneous.Checked = True Then
                ' Miscellaneous sales. Reset empties the shared data set, including its tables, so
                ' that Tables(0) after Fill holds this query's result rather than one left by an
                ' earlier query.
                v11DataSet.Reset()
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbMISCELLANEOUSTYPE WHERE fmisc= ?"
                v11DataAdapter.SelectCommand.Parameters.Clear()
                ' The type name goes in as a parameter; the first column of the matching row, read
                ' below as Item(0), is taken as the type id.
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", cmbMiscellaneousType.Text)
                v11DataAdapter.Fill(v11DataSet)
                ' Clearing after Fill keeps this value from being bound to the next command that
                ' reuses SelectCommand.
                v11DataAdapter.SelectCommand.Parameters.Clear()
                Dim dtmisc As DataTable
                dtmisc = v11DataSet.Tables(0)
                ' Exactly one matching row gives the id. With "All" the id is not needed and is
                ' left as it was; with no match, or more than one, the viewer is cleared and the
                ' method returns before any query or insert. Because the count is tested first, a
                ' type actually named "All" would also set the id, but the "All" query below does
                ' not use it.
                If dtmisc.Rows.Count = 1 Then
                    misctypeid = Convert.ToInt32(dtmisc.Rows(0).Item(0))
                ElseIf cmbMiscellaneousType.Text = "All" Then
                    'do nothing
                Else
                    Me.CryRptView.ReportSource = Nothing
                    Me.CryRptView.Refresh()
                    txtReportTextSelected.Text = "Select Report to run..."
                    ' Leaving here skips the ClearReportTables call after the branches; only the
                    ' one at the start of the click has run.
                    Exit Sub
                End If
                'OPEN NEW ONE
                v11DataSet.Reset()
                If cmbMiscellaneousType.Text = "All" Then
                    ' The dates are written into the SQL as #...# literals. Jet and ACE read such
                    ' literals month first, so JET_DATE writes them in that order for the range to
                    ' match.
                    v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbMISCELLANEOUS WHERE fuserid LIKE ? and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "# ORDER BY fdate, ftime ASC"
                Else
                    ' The type id is joined into the SQL text rather than bound, so the user
                    ' pattern stays the only placeholder. Since misctypeid was set from
                    ' Convert.ToInt32, it appears as plain digits, e.g. "fmiscitemid = 7". Both
                    ' variants order by fdate then ftime, so the running total below accumulates
                    ' in time order.
                    v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbMISCELLANEOUS WHERE fuserid LIKE ? and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "# and fmiscitemid = " & misctypeid & " ORDER BY fdate, ftime ASC"
                End If
                v11DataAdapter.SelectCommand.Parameters.Clear()
                ' The chosen fuserid alone is matched, so "3" does not match 13 or 23, and an empty
                ' choice matches every user.
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
                ' Fill loads into the just-reset data set, so Tables(0) holds only the sales in
                ' the chosen range.
                v11DataAdapter.Fill(v11DataSet)
                v11DataAdapter.SelectCommand.Parameters.Clear()
                Dim dtMiscSales As DataTable
                ' The rows are copied into arrays first and inserted afterwards, so all reading
                ' from the data set is finished before the adapter's InsertCommand is reused.
                dtMiscSales = v11DataSet.Tables(0)
                '****************************************************************************************************************************************************
                'Fetch these
                Dim rowcount, i As Integer
                ' For an empty result rowcount is 0. The arrays below then get upper bound -1,
                ' which VB treats as zero-length, and both loops run no times; the report gets no
                ' rows and tbOFFICE records 0.
                rowcount = dtMiscSales.Rows.Count 'get total number of the table
                'DECLARE
                Dim fid(rowcount - 1) As String
                Dim famt(rowcount - 1) As Double
                Dim fitemid(rowcount - 1) As Long
                Dim fdate(rowcount - 1) As Date
                Dim ftime(rowcount - 1) As String
                Dim fuserid(rowcount - 1) As Long
                Dim fdiscount(rowcount - 1) As Double
                Dim ftax(rowcount - 1) As Double
                Dim fnettotal(rowcount - 1) As Double
                Dim f_net(rowcount - 1) As Double
                Dim ftypename(rowcount - 1) As String
                Dim fn(rowcount - 1) As Date  'final net cash day
                ' Columns are read by position from SELECT *, so their order in tbMISCELLANEOUS
                ' decides what lands in each array: index 13 feeds fn, index 10 the type name, and
                ' 9, 11 and 12 are not read. A DBNull in a numeric or date column makes the
                ' Convert call throw, and the Catch ends the run.
                For i = 0 To rowcount - 1
                    fid(i) = Convert.ToString(dtMiscSales.Rows(i)(0))
                    famt(i) = Convert.ToDouble(dtMiscSales.Rows(i)(1))
                    fitemid(i) = Convert.ToInt64(dtMiscSales.Rows(i)(2))
                    fdate(i) = Convert.ToDateTime(dtMiscSales.Rows(i)(3))
                    ftime(i) = Convert.ToString(dtMiscSales.Rows(i)(4))
                    fuserid(i) = Convert.ToInt64(dtMiscSales.Rows(i)(5))
                    fdiscount(i) = Convert.ToDouble(dtMiscSales.Rows(i)(6))
                    ftax(i) = Convert.ToDouble(dtMiscSales.Rows(i)(7))
                    fnettotal(i) = Convert.ToDouble(dtMiscSales.Rows(i)(8))
                    fn(i) = Convert.ToDateTime(dtMiscSales.Rows(i)(13))
                    ' Running net total: with net totals 10, 25 and 5 on three rows, f_net becomes
                    ' 10, 35 and 40, so each report row carries the total so far.
                    fsuedoamt = fsuedoamt + fnettotal(i)
                    f_net(i) = fsuedoamt
                    'This is a special one
                    ftypename(i) = Convert.ToString(dtMiscSales.Rows(i)(10))
                Next
                '*****************************************
                'Insert into table
                For i = 0 To rowcount - 1
                    ' One insert per row, each opening and closing the connection; if row k fails,
                    ' rows before k are already in rptMISCEXPE.
                    With v11DataAdapter.InsertCommand
                        ' Twelve columns and twelve placeholders. OleDb matches them to the
                        ' AddWithValue calls by position only, so each column receives whatever is
                        ' added in its position, regardless of the variable name.
                        .CommandText = "INSERT INTO rptMISCEXPE(fid,famt,fitemid,fdate,ftime,fuserid,fdiscount,ftax,fnettotal,fexpenseitemno,ftypename,f_net)" & _
                            "VALUES(?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("?", fid(i))
                        ' Numbers and dates are passed as strings from CStr, which formats them
                        ' with the current culture.
                        .Parameters.AddWithValue("?", CStr(famt(i)))
                        .Parameters.AddWithValue("?", CStr(fitemid(i)))
                        .Parameters.AddWithValue("?", CStr(fdate(i)))
                        .Parameters.AddWithValue("?", CStr(fn(i)))
                        .Parameters.AddWithValue("?", ftime(i))
                        .Parameters.AddWithValue("?", CStr(fdiscount(i)))
                        .Parameters.AddWithValue("?", CStr(ftax(i)))
                        .Parameters.AddWithValue("?", CStr(fnettotal(i)))
                        .Parameters.AddWithValue("?", CStr(fuserid(i)))
                        .Parameters.AddWithValue("?", ftypename(i))
                        .Parameters.AddWithValue("?", CStr(f_net(i)))
                        v11Connection.Open()
                        .ExecuteNonQuery()
                        v11Connection.Close()
                        .Parameters.Clear()
                    End With
                Next
                'update noofrecords in table
                With v11DataAdapter.UpdateCommand
                    ' Stores the row count and the range in the tbOFFICE row with f_id 100. The
                    ' values are quoted text joined into the SQL, and the dates come from the
                    ' pickers' Text, so they follow the picker's display format rather than the
                    ' month-first form JET_DATE gives the query.
                    .CommandText = "UPDATE tbOFFICE SET f_norecords='" & rowcount & "', frpt_fromdate='" & dateFrom.Text & "', frpt_todate='" & dateTo.Text & "' WHERE f_id= 100"
                    v11Connection.Open()
                    .ExecuteNonQuery()
                    ' The update has its own open and close, like each insert.
                    v11Connection.Close()
                End With
                'ACTIVITY LOGGING
                If floggingstatus = "Yes" Then
                    ' The activity text names the selected type, e.g. "Miscellaneous type All
                    ' Report ran". fsuedoamt holds the grand total at this point but is set to 0
                    ' just before it is logged.
                    Dim factivity As String = "Miscellaneous type " & cmbMiscellaneousType.Text & " Report ran"
                    fsuedoamt = 0
                    With v11DataAdapter.InsertCommand
                        .CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES(?, ?, ?, ?, ?)"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("?", If(fappuserid, ""))
                        .Parameters.AddWithValue("?", factivity)
                        .Parameters.AddWithValue("?", CStr(fsuedoamt))
                        .Parameters.AddWithValue("?", Now.ToShortTimeString)
                        .Parameters.AddWithValue("?", CStr(Now.Date))
                        v11Connection.Open()
                        .ExecuteNonQuery()
                        v11Connection.Close()
                        .Parameters.Clear()
                    End With
                End If
                'REPORT VIEWER
                Me.CryRptView.ReportSource = "C:\Bravelio Money Bag\v6\Report\_rpt\Miscellaneous Type Sales.rpt"
                ' Refresh comes after the inserts and the tbOFFICE update, so the report is built
                ' from the data written above.
                CryRptView.Refresh()
                CryRptView.Zoom(90) 'percent
            ElseIf radioExpense.Checked = True Then
                ' Expense sales follow the same steps as the miscellaneous branch: tbEXPENSETYPE
                ' supplies the id, tbEXPENSE is the source, and fexpensetypeid is the filter
                ' column.
                v11DataSet.Reset()
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbEXPENSETYPE WHERE fexpense= ?"
                v11DataAdapter.SelectCommand.Parameters.Clear()
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", cmbExpenseType.Text)
                v11DataAdapter.Fill(v11DataSet)
                v11DataAdapter.SelectCommand.Parameters.Clear()
                Dim dtexpense As DataTable
                dtexpense = v11DataSet.Tables(0)
                ' Same rule as for the miscellaneous type: one row sets expensetypeid, "All"
                ' ignores the lookup, and anything else clears the viewer and returns without
                ' running the ClearReportTables call after the branches.
                If dtexpense.Rows.Count = 1 Then
                    expensetypeid = Convert.ToInt32(dtexpense.Rows(0).Item(0))
                ElseIf cmbExpenseType.Text = "All" Then
                    'do nothing
                Else
                    Me.CryRptView.ReportSource = Nothing
                    Me.CryRptView.Refresh()
                    txtReportTextSelected.Text = "Select Report to run..."
                    Exit Sub
                End If
                'OPEN NEW ONE
                v11DataSet.Reset()
                If cmbExpenseType.Text = "All" Then
                    ' The user pattern is again the only bound parameter, and rows are ordered by
                    ' fdate then ftime, which fixes the order of the running total.
                    v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbEXPENSE WHERE fuserid LIKE ? and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "# ORDER BY fdate,ftime ASC"
                Else
                    v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbEXPENSE WHERE fuserid LIKE ? and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "# and fexpensetypeid = " & expensetypeid & " ORDER BY fdate,ftime ASC"
                End If
                v11DataAdapter.SelectCommand.Parameters.Clear()
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
                v11DataAdapter.Fill(v11DataSet)
                v11DataAdapter.SelectCommand.Parameters.Clear()
                Dim dtexpensesales As DataTable
                dtexpensesales = v11DataSet.Tables(0)
                '****************************************************************************************************************************************************
                'Fetch these
                Dim rowcount, i As Integer
                ' Zero rows give zero-length arrays, so nothing is inserted and 0 is stored in
                ' tbOFFICE.
                rowcount = dtexpensesales.Rows.Count 'get total number of the table
                'DECLARE
                Dim eid(rowcount - 1) As String
                Dim eamt(rowcount - 1) As Double
                Dim eitemid(rowcount - 1) As Int16
                Dim edate(rowcount - 1) As Date
                Dim etime(rowcount - 1) As String
                Dim euserid(rowcount - 1) As Int16
                Dim enetexpense(rowcount - 1) As Double
                Dim enumberitemno(rowcount - 1) As String
                Dim fn(rowcount - 1) As Date  'final net cash day
                ' Columns are read by position from tbEXPENSE: 0 to 5 in order, then 8 into fn and
                ' 7 into enumberitemno; column 6 is not read.
                For i = 0 To rowcount - 1
                    eid(i) = Convert.ToString(dtexpensesales.Rows(i)(0))
                    eamt(i) = Convert.ToDouble(dtexpensesales.Rows(i)(1))
                    ' The item and user ids go through Convert.ToInt16, so a stored value above
                    ' 32767 raises an OverflowException that ends in the Catch.
                    eitemid(i) = Convert.ToInt16(dtexpensesales.Rows(i)(2))
                    edate(i) = Convert.ToDateTime(dtexpensesales.Rows(i)(3))
                    etime(i) = Convert.ToString(dtexpensesales.Rows(i)(4))
                    euserid(i) = Convert.ToInt16(dtexpensesales.Rows(i)(5))
                    fn(i) = Convert.ToDateTime(dtexpensesales.Rows(i)(8))
                    ' Here the running total adds the gross amount eamt, e.g. amounts 50 and 20
                    ' give enetexpense 50, then 70.
                    fsuedoamt = fsuedoamt + eamt(i)
                    enetexpense(i) = fsuedoamt
                    enumberitemno(i) = Convert.ToString(dtexpensesales.Rows(i)(7))
                Next
                '*****************************************
                'Insert into table
                For i = 0 To rowcount - 1
                    With v11DataAdapter.InsertCommand
                        ' Nine columns and nine placeholders. The discount, tax and net total
                        ' columns are not named, so those columns of the report row get nothing
                        ' from this insert.
                        .CommandText = "INSERT INTO rptMISCEXPE(fid,famt,fitemid,fdate,ftime,fuserid,fexpenseitemno,ftypename,f_net)" & _
                            "VALUES(?, ?, ?, ?, ?, ?, ?, ?, ?)"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("?", eid(i))
                        .Parameters.AddWithValue("?", CStr(eamt(i)))
                        .Parameters.AddWithValue("?", CStr(eitemid(i)))
                        .Parameters.AddWithValue("?", CStr(edate(i)))
                        .Parameters.AddWithValue("?", CStr(fn(i)))
                        .Parameters.AddWithValue("?", etime(i))
                        .Parameters.AddWithValue("?", CStr(euserid(i)))
                        .Parameters.AddWithValue("?", enumberitemno(i))
                        .Parameters.AddWithValue("?", CStr(enetexpense(i)))
                        v11Connection.Open()
                        .ExecuteNonQuery()
                        v11Connection.Close()
                        .Parameters.Clear()
                    End With
                Next
                'update noofrecords in table
                With v11DataAdapter.UpdateCommand
                    ' Same tbOFFICE update as the other branches, carrying this branch's row count
                    ' and the picker texts.
                    .CommandText = "UPDATE tbOFFICE SET f_norecords='" & rowcount & "', frpt_fromdate='" & dateFrom.Text & "', frpt_todate='" & dateTo.Text & "' WHERE f_id= 100"
                    v11Connection.Open()
                    .ExecuteNonQuery()
                    v11Connection.Close()
                End With
                'ACTIVITY LOGGING
                If floggingstatus = "Yes" Then
                    ' The activity text names the expense type, e.g. "Expense type All Report
                    ' ran"; the logged amount is 0, as elsewhere.
                    Dim factivity As String = "Expense type " & cmbExpenseType.Text & " Report ran"
                    fsuedoamt = 0
                    With v11DataAdapter.InsertCommand
                        .CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES(?, ?, ?, ?, ?)"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("?", If(fappuserid, ""))
                        .Parameters.AddWithValue("?", factivity)
                        .Parameters.AddWithValue("?", CStr(fsuedoamt))
                        .Parameters.AddWithValue("?", Now.ToShortTimeString)
                        .Parameters.AddWithValue("?", CStr(Now.Date))
                        v11Connection.Open()
                        .ExecuteNonQuery()
                        v11Connection.Close()
                        .Parameters.Clear()
                    End With
                End If
                'REPORT VIEWER
                Me.CryRptView.ReportSource = "C:\Bravelio Money Bag\v6\Report\_rpt\Expense Type Sales.rpt"
                CryRptView.Refresh()
                CryRptView.Zoom(90) 'percent
            ElseIf radioMyShop.Checked = True Then
                ' My Shop sales: the type id comes from tbMyShopType by ftypename and filters
                ' tbMyShop on ftypeid; rows go into the same rptMISCEXPE table as the
                ' miscellaneous and expense reports.
                v11DataSet.Reset()
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbMyShopType WHERE ftypename= ?"
                v11DataAdapter.SelectCommand.Parameters.Clear()
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", cmbMyShopType.Text)
                v11DataAdapter.Fill(v11DataSet)
                v11DataAdapter.SelectCommand.Parameters.Clear()
                Dim dtmyshop As DataTable
                dtmyshop = v11DataSet.Tables(0)
                ' One matching row sets myshoptypeid, "All" ignores the lookup, and any other
                ' count clears the viewer and returns.
                If dtmyshop.Rows.Count = 1 Then
                    myshoptypeid = Convert.ToInt32(dtmyshop.Rows(0).Item(0))
                ElseIf cmbMyShopType.Text = "All" Then
                    'do nothing
                Else
                    Me.CryRptView.ReportSource = Nothing
                    Me.CryRptView.Refresh()
                    txtReportTextSelected.Text = "Select Report to run..."
                    Exit Sub
                End If
                'OPEN NEW ONE
                v11DataSet.Reset()
                If cmbMyShopType.Text = "All" Then
                    v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbMyShop WHERE fuserid LIKE ? and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "# ORDER BY fdate,ftime ASC"
                Else
                    ' myshoptypeid was set from Convert.ToInt32, so it joins into the SQL as
                    ' digits, next to the bound user pattern.
                    v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbMyShop WHERE fuserid LIKE ? and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "# and ftypeid = " & myshoptypeid & " ORDER BY fdate,ftime ASC"
                End If
                v11DataAdapter.SelectCommand.Parameters.Clear()
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
                v11DataAdapter.Fill(v11DataSet)
                v11DataAdapter.SelectCommand.Parameters.Clear()
                Dim dtmyshopsales As DataTable
                dtmyshopsales = v11DataSet.Tables(0)
                '****************************************************************************************************************************************************
                'Fetch these
                Dim rowcount, i As Integer
                rowcount = dtmyshopsales.Rows.Count 'get total number of the table
                'DECLARE
                Dim fid(rowcount - 1) As String
                Dim famt(rowcount - 1) As Double
                Dim ftypeid(rowcount - 1) As Int16
                Dim fitemid(rowcount - 1) As Int16
                Dim fdate(rowcount - 1) As Date
                Dim ftime(rowcount - 1) As String
                Dim fdiscount(rowcount - 1) As Double
                Dim ftax(rowcount - 1) As Double
                Dim fnettotal(rowcount - 1) As Double
                Dim fnumberitemno(rowcount - 1) As String
                Dim f_net(rowcount - 1) As Double
                Dim fn(rowcount - 1) As Date  'final net cash day
                ' Positions differ from the miscellaneous table: fdate is column 5, fn comes from
                ' 14, the item number from 11, and columns 4, 10, 12 and 13 are not read.
                For i = 0 To rowcount - 1
                    fid(i) = Convert.ToString(dtmyshopsales.Rows(i)(0))
                    famt(i) = Convert.ToDouble(dtmyshopsales.Rows(i)(1))
                    ' Both ids go through Convert.ToInt16, so a value above 32767 throws an
                    ' overflow and the run ends in the Catch.
                    fitemid(i) = Convert.ToInt16(dtmyshopsales.Rows(i)(2))
                    ftypeid(i) = Convert.ToInt16(dtmyshopsales.Rows(i)(3))
                    fdate(i) = Convert.ToDateTime(dtmyshopsales.Rows(i)(5))
                    ftime(i) = Convert.ToString(dtmyshopsales.Rows(i)(6))
                    fdiscount(i) = Convert.ToDouble(dtmyshopsales.Rows(i)(7))
                    ftax(i) = Convert.ToDouble(dtmyshopsales.Rows(i)(8))
                    fnettotal(i) = Convert.ToDouble(dtmyshopsales.Rows(i)(9))
                    fn(i) = Convert.ToDateTime(dtmyshopsales.Rows(i)(14))
                    ' Running total of net totals, as in the miscellaneous branch: 12 then 8 gives
                    ' f_net 12, then 20.
                    fsuedoamt = fsuedoamt + fnettotal(i)
                    f_net(i) = fsuedoamt
                    fnumberitemno(i) = Convert.ToString(dtmyshopsales.Rows(i)(11))
                Next
                '*****************************************
                'Insert into table
                For i = 0 To rowcount - 1
                    With v11DataAdapter.InsertCommand
                        ' Twelve placeholders bound by position; the calls below give the type id
                        ' third and the item id tenth, so what each column receives follows the
                        ' call order.
                        .CommandText = "INSERT INTO rptMISCEXPE(fid,famt,fitemid,fdate,ftime,fuserid,fdiscount,ftax,fnettotal,fexpenseitemno,ftypename,f_net)" & _
                            "VALUES(?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("?", fid(i))
                        .Parameters.AddWithValue("?", CStr(famt(i)))
                        .Parameters.AddWithValue("?", CStr(ftypeid(i)))
                        .Parameters.AddWithValue("?", CStr(fdate(i)))
                        .Parameters.AddWithValue("?", CStr(fn(i)))
                        .Parameters.AddWithValue("?", ftime(i))
                        .Parameters.AddWithValue("?", CStr(fdiscount(i)))
                        .Parameters.AddWithValue("?", CStr(ftax(i)))
                        .Parameters.AddWithValue("?", CStr(fnettotal(i)))
                        .Parameters.AddWithValue("?", CStr(fitemid(i)))
                        .Parameters.AddWithValue("?", fnumberitemno(i))
                        .Parameters.AddWithValue("?", CStr(f_net(i)))
                        v11Connection.Open()
                        .ExecuteNonQuery()
                        v11Connection.Close()
                        .Parameters.Clear()
                    End With
                Next
                'update noofrecords in table
                With v11DataAdapter.UpdateCommand
                    .CommandText = "UPDATE tbOFFICE SET f_norecords='" & rowcount & "', frpt_fromdate='" & dateFrom.Text & "', frpt_todate='" & dateTo.Text & "' WHERE f_id= 100"
                    v11Connection.Open()
                    .ExecuteNonQuery()
                    v11Connection.Close()
                End With
                'ACTIVITY LOGGING
                If floggingstatus = "Yes" Then
                    ' The activity text names the shop type, e.g. "My Shop type All Report ran".
                    Dim factivity As String = "My Shop type " & cmbMyShopType.Text & " Report ran"
                    fsuedoamt = 0
                    With v11DataAdapter.InsertCommand
                        .CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES(?, ?, ?, ?, ?)"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("?", If(fappuserid, ""))
                        .Parameters.AddWithValue("?", factivity)
                        .Parameters.AddWithValue("?", CStr(fsuedoamt))
                        .Parameters.AddWithValue("?", Now.ToShortTimeString)
                        .Parameters.AddWithValue("?", CStr(Now.Date))
                        v11Connection.Open()
                        .ExecuteNonQuery()
                        v11Connection.Close()
                        .Parameters.Clear()
                    End With
                End If
                'DISPLAY THE REPORT
                Me.CryRptView.ReportSource = "C:\Bravelio Money Bag\v6\Report\_rpt\My Shop Type Details.rpt"
                CryRptView.Refresh()
                CryRptView.Zoom(90) 'percent
            ElseIf radioStockType.Checked = True Then
                ' Stock groups: there is no id lookup; the type name itself filters fst through a
                ' second parameter, and ordering by fst then fdate keeps each stock type's rows
                ' together.
                v11DataSet.Reset()
                If cmbStockType.Text = "All" Then
                    v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbStock WHERE fuserid LIKE ? and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "# ORDER BY fst ASC, fdate"
                Else
                    ' Two placeholders here: the user pattern first, then fst, matching the order
                    ' in which they appear in the text.
                    v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbStock WHERE fuserid LIKE ? and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "# and fst = ? ORDER BY fst ASC, fdate"
                End If
                v11DataAdapter.SelectCommand.Parameters.Clear()
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
                ' The second parameter is added only when the query text has a second "?", so
                ' parameters and placeholders stay equal in number.
                If cmbStockType.Text <> "All" Then
                    v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", cmbStockType.Text)
                End If
                v11DataAdapter.Fill(v11DataSet)
                v11DataAdapter.SelectCommand.Parameters.Clear()
                Dim dtstocktype As DataTable
                dtstocktype = v11DataSet.Tables(0)
                '****************************************************************************************************************************************************
                'Fetch these
                Dim rowcount, i As Integer
                ' An empty result gives zero-length arrays, no inserts, and 0 in tbOFFICE.
                rowcount = dtstocktype.Rows.Count 'get total number of the table
                'DECLARE
                Dim fstockid(rowcount - 1) As String
                Dim ftotalstock(rowcount - 1) As Long
                Dim fstocksold(rowcount - 1) As Long
                Dim fstockremaining(rowcount - 1) As Long
                Dim fstockamt(rowcount - 1) As Double
                Dim freorderstock(rowcount - 1) As Long
                Dim fdate(rowcount - 1) As Date
                Dim fst(rowcount - 1) As String
                Dim fuserid(rowcount - 1) As String
                ' Columns 0 to 8 of tbStock are read in order; counts go through Convert.ToInt64
                ' and fuserid stays text. No running total is kept here, so fsuedoamt stays 0.
                For i = 0 To rowcount - 1
                    fstockid(i) = Convert.ToString(dtstocktype.Rows(i)(0))
                    ftotalstock(i) = Convert.ToInt64(dtstocktype.Rows(i)(1))
                    fstocksold(i) = Convert.ToInt64(dtstocktype.Rows(i)(2))
                    fstockremaining(i) = Convert.ToInt64(dtstocktype.Rows(i)(3))
                    fstockamt(i) = Convert.ToDouble(dtstocktype.Rows(i)(4))
                    freorderstock(i) = Convert.ToInt64(dtstocktype.Rows(i)(5))
                    fdate(i) = Convert.ToDateTime(dtstocktype.Rows(i)(6))
                    fst(i) = Convert.ToString(dtstocktype.Rows(i)(7))
                    fuserid(i) = Convert.ToString(dtstocktype.Rows(i)(8))
                Next
                '*****************************************
                'Insert into table then display 
                For i = 0 To rowcount - 1
                    With v11DataAdapter.InsertCommand
                        ' Nine placeholders; fuserid is bound before fst, matching their order in
                        ' the column list.
                        .CommandText = "INSERT INTO rptStockType(fstockid,ftotalstock,fstocksold,fstockremaining,fstockamt,freorderlevel,fdate,fuserid,fst)" & _
                            "VALUES(?, ?, ?, ?, ?, ?, ?, ?, ?)"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("?", fstockid(i))
                        .Parameters.AddWithValue("?", CStr(ftotalstock(i)))
                        .Parameters.AddWithValue("?", CStr(fstocksold(i)))
                        .Parameters.AddWithValue("?", CStr(fstockremaining(i)))
                        .Parameters.AddWithValue("?", CStr(fstockamt(i)))
                        .Parameters.AddWithValue("?", CStr(freorderstock(i)))
                        .Parameters.AddWithValue("?", CStr(fdate(i)))
                        .Parameters.AddWithValue("?", fuserid(i))
                        .Parameters.AddWithValue("?", fst(i))
                        v11Connection.Open()
                        .ExecuteNonQuery()
                        v11Connection.Close()
                        .Parameters.Clear()
                    End With
                Next
                'update noofrecords in table
                With v11DataAdapter.UpdateCommand
                    ' Records this branch's row count and the picker texts in the same tbOFFICE
                    ' row as the other branches.
                    .CommandText = "UPDATE tbOFFICE SET f_norecords='" & rowcount & "', frpt_fromdate='" & dateFrom.Text & "', frpt_todate='" & dateTo.Text & "' WHERE f_id= 100"
                    v11Connection.Open()
                    .ExecuteNonQuery()
                    v11Connection.Close()
                End With
                'ACTIVITY LOGGING
                If floggingstatus = "Yes" Then
                    ' The activity text names the stock type, e.g. "Stock groups All Report ran".
                    Dim factivity As String = "Stock groups " & cmbStockType.Text & " Report ran"
                    fsuedoamt = 0
                    With v11DataAdapter.InsertCommand
                        .CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES(?, ?, ?, ?, ?)"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("?", If(fappuserid, ""))
                        .Parameters.AddWithValue("?", factivity)
                        .Parameters.AddWithValue("?", CStr(fsuedoamt))
                        .Parameters.AddWithValue("?", Now.ToShortTimeString)
                        .Parameters.AddWithValue("?", CStr(Now.Date))
                        v11Connection.Open()
                        .ExecuteNonQuery()
                        v11Connection.Close()
                        .Parameters.Clear()
                    End With
                End If
                'DISPLAY THE REPORT
                Me.CryRptView.ReportSource = "C:\Bravelio Money Bag\v6\Report\_rpt\Stock Groups.rpt"
                ' Refresh after the rptStockType rows and the tbOFFICE update are written.
                CryRptView.Refresh()
                CryRptView.Zoom(90) 'percent
            End If
            '##################################################################################################################################################
            ClearReportTables()
        Catch ex As Exception
            ' A failure between an Open and its Close leaves the shared connection open; closing
            ' it here keeps the next Open on this connection from failing because it is already
            ' open.
            If v11Connection.State = ConnectionState.Open Then
                v11Connection.Close()
            End If
            ' Shows only the exception message; on this path the ClearReportTables call after the
            ' branches is skipped.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

#End Region

End Class
