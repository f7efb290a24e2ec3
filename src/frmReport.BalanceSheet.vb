' Builds the text and totals behind the balance-sheet and profit-and-loss reports, reading
' Jet-style tables (dates between # delimiters) through the form's shared OleDb adapter,
' connection and dataset, and writing results into rpt staging tables. get_BS_Details calls six
' section builders in a fixed order; each one resets the shared dataset, runs a date-range and
' user-filtered SELECT and returns a formatted text block, and the joined blocks are stored as one
' row. The PREPARE_ routines insert one row of formatted totals, record the report date range in
' tbOFFICE and, when logging is on, add a tbLOG entry. Because the adapter's commands, parameters
' and dataset are reused, the section builders clear parameters and reset data around each query,
' and the connection is opened and closed around every ExecuteNonQuery.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmReport
    Inherits System.Windows.Forms.Form

    'global variables

    Private Sub get_BS_Details()
        Dim fixedasset_str As String = ""
        Dim currentasset_str As String = ""
        Dim cash_str As String = ""
        Dim loan_str As String = ""
        Dim otherexpense_str As String = ""
        Dim capital_str As String = ""
        Dim remark As String = ""

        ' Each section except the last gets two line breaks, so sections are separated by a blank
        ' line. An empty section still adds them: if there are no fixed assets in the range,
        ' fixedasset_str is just vbCrLf & vbCrLf, and the stored text starts with two empty lines.
        fixedasset_str = GetFixedAsset_Details() & vbCrLf & vbCrLf
        currentasset_str = GetCurrentAsset_Details() & vbCrLf & vbCrLf
        cash_str = GetCash_Details() & vbCrLf & vbCrLf
        loan_str = GetLoan_Details() & vbCrLf & vbCrLf
        otherexpense_str = GetOtherExpense_Details() & vbCrLf & vbCrLf
        ' Capital comes last and gets no trailing break, so the stored text ends on the capital
        ' total line.
        capital_str = GetCapital_Details()

        ' The order of concatenation is the order in which the sections appear in the report text.
        remark = fixedasset_str & currentasset_str & cash_str & loan_str & otherexpense_str & capital_str

        ' The whole text goes in as a parameter, so quotes in item names or descriptions need no
        ' escaping. OleDb binds ? placeholders by position, so the name given to AddWithValue is
        ' not used for matching.
        v11DataAdapter.InsertCommand.CommandText = "INSERT INTO rptPnLDetails(f_reportstring) VALUES (?)"
        v11DataAdapter.InsertCommand.Parameters.Clear()
        v11DataAdapter.InsertCommand.Parameters.AddWithValue("f_reportstring", remark)
        ' ExecuteNonQuery needs an open connection, unlike Fill, so the connection is opened just
        ' for this command and closed again.
        v11Connection.Open()
        v11DataAdapter.InsertCommand.ExecuteNonQuery()
        v11Connection.Close()
        v11DataAdapter.InsertCommand.Parameters.Clear()

        ' The dates are written with their default string conversion rather than the JET_DATE form
        ' used in the SELECTs. Only the row whose f_id is 100 changes; if no such row exists,
        ' nothing is written.
        v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbOFFICE SET frpt_fromdate='" & dateFrom.Value & "', frpt_todate='" & dateTo.Value & "' WHERE f_id= 100"
        v11Connection.Open()
        v11DataAdapter.UpdateCommand.ExecuteNonQuery()
        v11Connection.Close()
    End Sub


    ''' <summary>
    ''' Returns "" when no rows fall in the range. Otherwise it returns a heading, then a name line
    ''' and an amount line with description for each item, then the total. Example: rows (Desk,
    ''' 1500, office) and (PC, 2000, NULL) give a total of 3500, and the PC line shows
    ''' "(Description: )".
    ''' </summary>
    Private Function GetFixedAsset_Details() As String
        Dim fixedassetTable As DataTable
        Dim fixedassetNoOfRows As Integer
        Dim itemName As String
        Dim itemDesc As String
        Dim itemAmount As Double
        Dim totalAmount As Double
        Dim details_str As String = ""

        ' Reset drops the tables left by the previous section's query, so that Tables(0) below is
        ' this query's result.
        v11DataSet.Reset()
        ' Both ends of the date range are inclusive. The dates are placed in the SQL text through
        ' JET_DATE, and only the user ID is a parameter.
        v11DataAdapter.SelectCommand.CommandText = "SELECT f_NAME,f_AMOUNT,f_DESC FROM tbFixedAsset WHERE f_USERID LIKE ? and f_DATE >= #" & JET_DATE(dateFrom.Value) & "# and f_DATE <= #" & JET_DATE(dateTo.Value) & "#"
        ' Parameters left over from an earlier command would shift the positional binding, so the
        ' collection is emptied before the single user parameter is added.
        v11DataAdapter.SelectCommand.Parameters.Clear()
        ' The chosen user ID alone is matched. An empty combo box gives "%", which matches every
        ' user.
        v11DataAdapter.SelectCommand.Parameters.AddWithValue("f_USERID", USER_PATTERN(cmbUserID.Text))
        ' Fill opens and closes the connection itself when it is closed, so no explicit Open is
        ' needed here.
        v11DataAdapter.Fill(v11DataSet)
        ' Clearing afterwards leaves the shared SelectCommand free of parameters for whichever
        ' query reuses it next.
        v11DataAdapter.SelectCommand.Parameters.Clear()
        fixedassetTable = v11DataSet.Tables(0)
        fixedassetNoOfRows = fixedassetTable.Rows.Count

        If fixedassetNoOfRows > 0 Then
            details_str = "FIXED ASSET" & vbCrLf & vbCrLf
            For i As Integer = 0 To fixedassetNoOfRows - 1
                itemName = Convert.ToString(fixedassetTable.Rows(i).Item(0))
                itemAmount = Convert.ToDouble(fixedassetTable.Rows(i).Item(1))
                ' The running total starts at the Double default of 0 and sums the same column
                ' that is shown per item, so the printed total matches the listed amounts.
                totalAmount += Convert.ToDouble(fixedassetTable.Rows(i).Item(1))
                itemDesc = Convert.ToString(fixedassetTable.Rows(i).Item(2))
                ' FormatNumber with no digit count follows the regional number settings. The ten
                ' spaces separate the amount from its description on the same line.
                details_str = details_str & itemName & vbCrLf & FormatNumber(itemAmount) & "          (Description: " & itemDesc & ")" & vbCrLf
            Next
            details_str = details_str & vbCrLf & "Total Fixed Asset     " & FormatNumber(totalAmount)
        End If
        Return details_str
    End Function

    ''' <summary>
    ''' Same pattern as the fixed-asset builder, run against tbCurrentAsset under the CURRENT ASSET
    ''' heading.
    ''' </summary>
    Private Function GetCurrentAsset_Details() As String
        Dim currentassetTable As DataTable
        Dim currentassetNoOfRows As Integer
        Dim itemName As String
        Dim itemDesc As String
        Dim itemAmount As Double
        Dim totalAmount As Double
        Dim details_str As String = ""

        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT f_NAME,f_AMOUNT,f_DESC FROM tbCurrentAsset WHERE f_USERID LIKE ? and f_DATE >= #" & JET_DATE(dateFrom.Value) & "# and f_DATE <= #" & JET_DATE(dateTo.Value) & "#"
        v11DataAdapter.SelectCommand.Parameters.Clear()
        v11DataAdapter.SelectCommand.Parameters.AddWithValue("f_USERID", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        currentassetTable = v11DataSet.Tables(0)
        currentassetNoOfRows = currentassetTable.Rows.Count

        If currentassetNoOfRows > 0 Then
            details_str = "CURRENT ASSET" & vbCrLf & vbCrLf
            For i As Integer = 0 To currentassetNoOfRows - 1
                itemName = Convert.ToString(currentassetTable.Rows(i).Item(0))
                itemAmount = Convert.ToDouble(currentassetTable.Rows(i).Item(1))
                totalAmount += Convert.ToDouble(currentassetTable.Rows(i).Item(1))
                itemDesc = Convert.ToString(currentassetTable.Rows(i).Item(2))
                details_str = details_str & itemName & vbCrLf & FormatNumber(itemAmount) & "          (Description: " & itemDesc & ")" & vbCrLf
            Next
            details_str = details_str & vbCrLf & "Total Current Asset     " & FormatNumber(totalAmount)
        End If
        Return details_str
    End Function

    ''' <summary>
    ''' Same pattern, run against tbCash under the CASH heading.
    ''' </summary>
    Private Function GetCash_Details() As String
        Dim cashTable As DataTable
        Dim cashNoOfRows As Integer
        Dim itemName As String
        Dim itemDesc As String
        Dim itemAmount As Double
        Dim totalAmount As Double
        Dim details_str As String = ""

        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT f_NAME,f_AMOUNT,f_DESC FROM tbCash WHERE f_USERID LIKE ? and f_DATE >= #" & JET_DATE(dateFrom.Value) & "# and f_DATE <= #" & JET_DATE(dateTo.Value) & "#"
        v11DataAdapter.SelectCommand.Parameters.Clear()
        v11DataAdapter.SelectCommand.Parameters.AddWithValue("f_USERID", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        cashTable = v11DataSet.Tables(0)
        cashNoOfRows = cashTable.Rows.Count

        If cashNoOfRows > 0 Then
            details_str = "CASH" & vbCrLf & vbCrLf
            For i As Integer = 0 To cashNoOfRows - 1
                itemName = Convert.ToString(cashTable.Rows(i).Item(0))
                itemAmount = Convert.ToDouble(cashTable.Rows(i).Item(1))
                totalAmount += Convert.ToDouble(cashTable.Rows(i).Item(1))
                itemDesc = Convert.ToString(cashTable.Rows(i).Item(2))
                details_str = details_str & itemName & vbCrLf & FormatNumber(itemAmount) & "          (Description: " & itemDesc & ")" & vbCrLf
            Next
            details_str = details_str & vbCrLf & "Total Cash     " & FormatNumber(totalAmount)
        End If
        Return details_str
    End Function

    ''' <summary>
    ''' Same pattern, run against tbLoan under the LOAN heading.
    ''' </summary>
    Private Function GetLoan_Details() As String
        Dim loanTable As DataTable
        Dim loanNoOfRows As Integer
        Dim itemName As String
        Dim itemDesc As String
        Dim itemAmount As Double
        Dim totalAmount As Double
        Dim details_str As String = ""

        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT f_NAME,f_AMOUNT,f_DESC FROM tbLoan WHERE f_USERID LIKE ? and f_DATE >= #" & JET_DATE(dateFrom.Value) & "# and f_DATE <= #" & JET_DATE(dateTo.Value) & "#"
        v11DataAdapter.SelectCommand.Parameters.Clear()
        v11DataAdapter.SelectCommand.Parameters.AddWithValue("f_USERID", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        loanTable = v11DataSet.Tables(0)
        loanNoOfRows = loanTable.Rows.Count

        If loanNoOfRows > 0 Then
            details_str = "LOAN" & vbCrLf & vbCrLf
            For i As Integer = 0 To loanNoOfRows - 1
                itemName = Convert.ToString(loanTable.Rows(i).Item(0))
                itemAmount = Convert.ToDouble(loanTable.Rows(i).Item(1))
                totalAmount += Convert.ToDouble(loanTable.Rows(i).Item(1))
                itemDesc = Convert.ToString(loanTable.Rows(i).Item(2))
                details_str = details_str & itemName & vbCrLf & FormatNumber(itemAmount) & "          (Description: " & itemDesc & ")" & vbCrLf
            Next
            details_str = details_str & vbCrLf & "Total Loan     " & FormatNumber(totalAmount)
        End If
        Return details_str
    End Function

    ''' <summary>
    ''' Same pattern, run against tbOtherExpense under the OTHER EXPENSES heading.
    ''' </summary>
    Private Function GetOtherExpense_Details() As String
        Dim othexpenTable As DataTable
        Dim othexpenNoOfRows As Integer
        Dim itemName As String
        Dim itemDesc As String
        Dim itemAmount As Double
        Dim totalAmount As Double
        Dim details_str As String = ""

        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT f_NAME,f_AMOUNT,f_DESC FROM tbOtherExpense WHERE f_USERID LIKE ? and f_DATE >= #" & JET_DATE(dateFrom.Value) & "# and f_DATE <= #" & JET_DATE(dateTo.Value) & "#"
        v11DataAdapter.SelectCommand.Parameters.Clear()
        v11DataAdapter.SelectCommand.Parameters.AddWithValue("f_USERID", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        othexpenTable = v11DataSet.Tables(0)
        othexpenNoOfRows = othexpenTable.Rows.Count

        If othexpenNoOfRows > 0 Then
            details_str = "OTHER EXPENSES" & vbCrLf & vbCrLf
            For i As Integer = 0 To othexpenNoOfRows - 1
                itemName = Convert.ToString(othexpenTable.Rows(i).Item(0))
                itemAmount = Convert.ToDouble(othexpenTable.Rows(i).Item(1))
                totalAmount += Convert.ToDouble(othexpenTable.Rows(i).Item(1))
                itemDesc = Convert.ToString(othexpenTable.Rows(i).Item(2))
                details_str = details_str & itemName & vbCrLf & FormatNumber(itemAmount) & "          (Description: " & itemDesc & ")" & vbCrLf
            Next
            details_str = details_str & vbCrLf & "Total Other Expenses     " & FormatNumber(totalAmount)
        End If
        Return details_str
    End Function

    ''' <summary>
    ''' Same pattern, run against tbCapital. Its result is the final section of the balance-sheet
    ''' text.
    ''' </summary>
    Private Function GetCapital_Details() As String
        Dim capitalTable As DataTable
        Dim capitalNoOfRows As Integer
        Dim itemName As String
        Dim itemDesc As String
        Dim itemAmount As Double
        Dim totalAmount As Double
        Dim details_str As String = ""

        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT f_NAME,f_AMOUNT,f_DESC FROM tbCapital WHERE f_USERID LIKE ? and f_DATE >= #" & JET_DATE(dateFrom.Value) & "# and f_DATE <= #" & JET_DATE(dateTo.Value) & "#"
        v11DataAdapter.SelectCommand.Parameters.Clear()
        v11DataAdapter.SelectCommand.Parameters.AddWithValue("f_USERID", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        capitalTable = v11DataSet.Tables(0)
        capitalNoOfRows = capitalTable.Rows.Count

        If capitalNoOfRows > 0 Then
            details_str = "CAPITAL" & vbCrLf & vbCrLf
            For i As Integer = 0 To capitalNoOfRows - 1
                itemName = Convert.ToString(capitalTable.Rows(i).Item(0))
                itemAmount = Convert.ToDouble(capitalTable.Rows(i).Item(1))
                totalAmount += Convert.ToDouble(capitalTable.Rows(i).Item(1))
                itemDesc = Convert.ToString(capitalTable.Rows(i).Item(2))
                details_str = details_str & itemName & vbCrLf & FormatNumber(itemAmount) & "          (Description: " & itemDesc & ")" & vbCrLf
            Next
            details_str = details_str & vbCrLf & "Total Capital     " & FormatNumber(totalAmount)
        End If
        Return details_str
    End Function

    Private Sub PREPARE_PROFIT_AND_LOSS_ACCOUNT()
        ' One row is inserted, with every value inlined as quoted text. The discount column is the
        ' sum of three discount getters and the tax column the sum of three tax getters. Every
        ' value except sales is passed through FormatNumber with two decimals; sales goes in
        ' exactly as getSales returns it.
        v11DataAdapter.InsertCommand.CommandText = "INSERT INTO rptTradingProfitLossAccount(f_sales,f_discount,f_tax,f_A4sheets,f_openingstock,f_purchases,f_carriageinwards,f_closingstock,f_services,f_miscellaneous,f_expenses,f_otherexpenses)VALUES('" & getSales() & "' , '" & FormatNumber(getSalesDiscount() + getServicesDiscount() + getMiscellaneousDiscount(), 2) & "', '" & FormatNumber(getSalesTax() + getServicesTax() + getMiscellaneousTax(), 2) & "', '" & FormatNumber(getservicesA4sheets(), 2) & "', '" & FormatNumber(getOpeningstock(), 2) & "', '" & FormatNumber(getPurchases(), 2) & "', '" & FormatNumber(getCarriageinwards(), 2) & "', '" & FormatNumber(getClosingstock(), 2) & "', '" & FormatNumber(getServices(), 2) & "', '" & FormatNumber(getMiscellaneous(), 2) & "', '" & FormatNumber(getExpenses(), 2) & "', '" & FormatNumber(getOtherexpenses(), 2) & "')"
        v11Connection.Open()
        v11DataAdapter.InsertCommand.ExecuteNonQuery()
        v11Connection.Close()
        ' This records the same date range in tbOFFICE as get_BS_Details does, so the report shows
        ' the period it was built for.
        v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbOFFICE SET frpt_fromdate='" & dateFrom.Value & "', frpt_todate='" & dateTo.Value & "' WHERE f_id= 100"
        v11Connection.Open()
        v11DataAdapter.UpdateCommand.ExecuteNonQuery()
        v11Connection.Close()
        'activity tracking
        If floggingstatus = "Yes" Then
            ' A log row is written only when floggingstatus equals "Yes"; any other value skips
            ' logging.
            Dim ftasktodo As String
            Dim amountinvolved As Double
            ftasktodo = cmbFinancials.Text & " Report ran"
            amountinvolved = 0.0
            ' User ID and activity text are bound as parameters, while the amount (always 0 here),
            ' the short time and the full date-time are inlined as text.
            v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES(? , ? , '" & amountinvolved & "' , '" & Now.ToShortTimeString() & "' , '" & Now & "')"
            ' The insert parameters are cleared before the two new ones are added, so that they
            ' bind to the two ? placeholders in order.
            v11DataAdapter.InsertCommand.Parameters.Clear()
            v11DataAdapter.InsertCommand.Parameters.AddWithValue("fuserid", fappuserid)
            v11DataAdapter.InsertCommand.Parameters.AddWithValue("factivity", ftasktodo)
            v11Connection.Open()
            v11DataAdapter.InsertCommand.ExecuteNonQuery()
            v11Connection.Close()
            v11DataAdapter.InsertCommand.Parameters.Clear()
        End If
    End Sub

    Private Sub PREPARE_BALANCE_SHEET_STATEMENT()
        ' Balance-sheet counterpart of the profit-and-loss insert: eight getter results, each
        ' formatted to two decimals and quoted, go into a single rptBalanceSheet row.
        v11DataAdapter.InsertCommand.CommandText = "INSERT INTO rptBalanceSheet(f_fixedassets,f_currentassets,f_totalcapital,f_cash,f_closingstock,f_loans,f_otherexpenses,f_netprofitloss)VALUES('" & FormatNumber(getFixedassets(), 2) & "' , '" & FormatNumber(getCurrentassets(), 2) & "', '" & FormatNumber(getTotalcapital(), 2) & "', '" & FormatNumber(getCash(), 2) & "', '" & FormatNumber(getClosingstock(), 2) & "', '" & FormatNumber(getLoans(), 2) & "', '" & FormatNumber(getOtherexpenses(), 2) & "', '" & FormatNumber(getNetprofitloss(), 2) & "')"
        v11Connection.Open()
        v11DataAdapter.InsertCommand.ExecuteNonQuery()
        v11Connection.Close()
        ' The date-range update and the optional log below repeat the profit-and-loss routine step
        ' for step.
        v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbOFFICE SET frpt_fromdate='" & dateFrom.Value & "', frpt_todate='" & dateTo.Value & "' WHERE f_id= 100"
        v11Connection.Open()
        v11DataAdapter.UpdateCommand.ExecuteNonQuery()
        v11Connection.Close()
        'activity tracking
        If floggingstatus = "Yes" Then
            Dim ftasktodo As String
            Dim amountinvolved As Double
            ' The log text takes the current selection in cmbFinancials, so the entry names
            ' whichever report was chosen.
            ftasktodo = cmbFinancials.Text & " Report ran"
            amountinvolved = 0.0
            v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES(? , ? , '" & amountinvolved & "' , '" & Now.ToShortTimeString() & "' , '" & Now & "')"
            v11DataAdapter.InsertCommand.Parameters.Clear()
            v11DataAdapter.InsertCommand.Parameters.AddWithValue("fuserid", fappuserid)
            v11DataAdapter.InsertCommand.Parameters.AddWithValue("factivity", ftasktodo)
            v11Connection.Open()
            v11DataAdapter.InsertCommand.ExecuteNonQuery()
            v11Connection.Close()
            v11DataAdapter.InsertCommand.Parameters.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Sets the form-level accumulators back to zero, so that values from a previous report run do
    ''' not carry into the next one.
    ''' </summary>
    Private Sub initializeParameters()
        fmyshop = 0.0
        fdiscount = 0.0
        ftax = 0.0
        fservicediscount = 0.0
        fservicetax = 0.0
        fmiscellaneousDiscount = 0.0
        fmiscellaneousTax = 0.0
        fopenStock = 0.0
        fpurchases = 0.0
        fci = 0.0
        fcloseStock = 0.0
        fservices = 0.0
        fA4sheets = 0.0
        fmiscellaneous = 0.0
        fexpenses = 0.0
        fotherexpenses = 0.0
        ffixedassets = 0.0
        fcurrentassets = 0.0
        ftotalcapital = 0.0
        fnetprofitloss = 0.0
        fcash = 0.0
        floan = 0.0
    End Sub

    ''' <summary>
    ''' Empties every listed rpt staging table, including rptPnLDetails, rptTradingProfitLossAccount
    ''' and rptBalanceSheet, which the routines above fill.
    ''' </summary>
    Private Sub ClearReportTables()
        Dim tableNames() As String
        tableNames = New String() {"rptStock", "rptStock_Type", "rptStockType", "rptsummary", "rptTradingProfitLossAccount", "rptTypesetting", "rptBalanceSheet", "rptBinding", "rptCapital", "rptCarriageInward", "rptCash", "rptCurrentAsset", "rptCyberSale", "rptExpense", "rptFixedAsset", "rptLaminate", "rptLoan", "rptLOG", "rptMisc", "rptMISCEXPE", "rptMyShop", "rptOpeningStock", "rptOtherExpense", "rptPhotoCopy", "rptPnLDetails", "rptPrintBW", "rptPrintC", "rptPurchases", "rptScan"}
        ' The bound 28 matches the 29 names in the array. Adding a name without raising it leaves
        ' that table uncleared, and removing one makes the index run past the end.
        For i As Int16 = 0 To 28
            ' DELETE * FROM is Jet syntax. The table name comes only from the fixed array above,
            ' and each delete runs on its own open and close of the connection.
            v11DataAdapter.DeleteCommand.CommandText = "DELETE * FROM " & tableNames(i)
            v11Connection.Open()
            v11DataAdapter.DeleteCommand.ExecuteNonQuery()
            v11Connection.Close()
        Next
    End Sub


End Class
