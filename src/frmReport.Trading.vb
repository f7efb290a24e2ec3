' Builds the report form's date-bounded money totals and wires up its report-selection controls.
' Each selection combo box writes a caption into txtReportTextSelected and ticks its matching
' radio button. When frmLoad is False, it also calls cmdPrint_Click so the report reruns straight
' away. cmdGo switches the viewer between a narrow and a wide layout. The get* functions share one
' adapter command and one dataset: each query block resets v11DataSet, rewrites the command text
' and its single user parameter, fills, and sums the first column of Tables(0). Several of these
' functions add onto form-level fields rather than a local, so whatever a field holds on entry is
' carried into the returned total.
Imports System.Data.OleDb
Partial Public Class frmReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The six combo handlers differ only in the caption prefix and the radio button they tick.
    ''' Each leaves the caption naming the category and the chosen item; picking an item X here
    ''' gives "General Report: X".
    ''' </summary>
    Private Sub cmbSelectReport_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSelectReport.SelectedIndexChanged
        txtReportTextSelected.Text = "General Report: " & cmbSelectReport.Text
        radioSelectReport.Checked = True
        ' While frmLoad is True, only the caption and the radio button change. Setting
        ' SelectedIndex from code raises this event too, so this flag is what keeps setup code
        ' from running cmdPrint_Click. sender and e are passed through unchanged.
        If frmLoad = False Then cmdPrint_Click(sender, e)
    End Sub

    Private Sub cmbMiscellaneousType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMiscellaneousType.SelectedIndexChanged
        txtReportTextSelected.Text = "Miscellaneous: " & cmbMiscellaneousType.Text
        radioMiscellaneous.Checked = True
        If frmLoad = False Then cmdPrint_Click(sender, e)
    End Sub

    Private Sub cmbExpenseType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExpenseType.SelectedIndexChanged
        txtReportTextSelected.Text = "Expense: " & cmbExpenseType.Text
        radioExpense.Checked = True
        If frmLoad = False Then cmdPrint_Click(sender, e)
    End Sub

    Private Sub cmbMyShopType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMyShopType.SelectedIndexChanged
        txtReportTextSelected.Text = "My Shoptype: " & cmbMyShopType.Text
        radioMyShop.Checked = True
        If frmLoad = False Then cmdPrint_Click(sender, e)
    End Sub

    Private Sub cmbStockType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStockType.SelectedIndexChanged
        txtReportTextSelected.Text = "Stock Type: " & cmbStockType.Text
        radioStockType.Checked = True
        If frmLoad = False Then cmdPrint_Click(sender, e)
    End Sub

    Private Sub cmbFinancials_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFinancials.SelectedIndexChanged
        txtReportTextSelected.Text = "Financials: " & cmbFinancials.Text
        rdFinancials.Checked = True
        If frmLoad = False Then cmdPrint_Click(sender, e)
    End Sub

    ''' <summary>
    ''' cmdGo.Text doubles as the layout state. "." means the viewer is narrow and this click widens
    ''' it; an empty text means it is wide and this click narrows it. Each branch sets the text the
    ''' other branch tests, so successive clicks alternate.
    ''' </summary>
    Private Sub cmdGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGo.Click
        If cmdGo.Text = "." Then
            pixRpt.Image = My.Resources.report_52b
            ' Widening adds 205 pixels to the viewer (760 to 965) and 206 to the caption box (395
            ' to 601). The button moves right by 206 (741 to 947) at the same Y of 60, so it
            ' shifts with the wider controls.
            CryRptView.Width = 965
            txtReportTextSelected.Width = 601
            cmdGo.Location = New Point(947, 60)
            cmdGo.Image = My.Resources.rptCome
            ' Zoom is changed together with the width, 110 in the wide layout and 90 in the narrow
            ' one, so the page scales with the space it gets.
            CryRptView.Zoom(110)
            cmdGo.Text = ""
        Else
            pixRpt.Image = My.Resources.report_52a
            CryRptView.Width = 760
            txtReportTextSelected.Width = 395
            cmdGo.Location = New Point(741, 60)
            cmdGo.Image = My.Resources.rptGo
            CryRptView.Zoom(90)
            cmdGo.Text = "."
        End If

    End Sub

    ''' <summary>
    ''' Totals the ftax column of tbMyShop rows whose fdate lies from dateFrom to dateTo, both ends
    ''' included, for users matching cmbUserID. The sum starts from a local zero, so no rows returns
    ''' 0 and repeated calls agree for unchanged data. For example, rows with tax 2.5 and 4 return
    ''' 6.5.
    ''' </summary>
    Private Function getSalesTax() As Double

        ' Reset drops the tables left by the previous query, so after Fill, Tables(0) holds only
        ' this query's rows. Without it, Fill would add the new rows to the existing table and
        ' earlier rows would be summed again.
        v11DataSet.Reset()
        ' SelectCommand returns the adapter's own command object, so the text and parameters set
        ' here decide what Fill runs. Every query in this file overwrites this same object.
        Dim cmd As OleDbCommand = v11DataAdapter.SelectCommand()
        ' The dates are spliced into the SQL as #...# literals, while the user value goes through
        ' the ? placeholder. OleDb binds parameters by position, so the one AddWithValue below
        ' fills this single ?.
        cmd.CommandText = "SELECT ftax FROM tbMyShop WHERE fuserid LIKE ? and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        ' Clear removes the parameter left by the previous query; without it the command would
        ' carry two values for its one placeholder.
        cmd.Parameters.Clear()
        ' Under LIKE, the user text with no wildcard matches that fuserid alone, so "ab" does not
        ' match "xab". An empty user box gives "%", which matches every user.
        cmd.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
        ' Fill opens the command's connection if it is closed and closes it again afterwards, so
        ' no explicit Open is needed.
        v11DataAdapter.Fill(v11DataSet)
        Dim v11DataTable As DataTable
        ' Tables(0) is the table Fill just created, since Reset left the dataset with none.
        v11DataTable = v11DataSet.Tables(0)
        Dim itemCount As Integer = v11DataTable.Rows.Count
        Dim i As Integer
        Dim ftax As Double
        ftax = 0

        For i = 0 To itemCount - 1
            ftax = ftax + Convert.ToDouble(v11DataTable.Rows(i)(0))
        Next
        Return ftax
    End Function

    ''' <summary>
    ''' Same query shape, user filter and inclusive date bounds as getSalesTax, but sums fdiscount.
    ''' It also starts from a local zero, so the result does not depend on earlier calls.
    ''' </summary>
    Private Function getSalesDiscount() As Double
        v11DataSet.Reset()
        Dim cmd As OleDbCommand = v11DataAdapter.SelectCommand()
        cmd.CommandText = "SELECT fdiscount FROM tbMyShop WHERE fuserid LIKE ? and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        Dim v11DataTable As DataTable
        v11DataTable = v11DataSet.Tables(0)
        Dim itemCount As Integer = v11DataTable.Rows.Count
        Dim i As Integer
        Dim fdiscount As Double
        fdiscount = 0
        For i = 0 To itemCount - 1
            fdiscount = fdiscount + Convert.ToDouble(v11DataTable.Rows(i)(0))
        Next
        Return fdiscount
    End Function

    ''' <summary>
    ''' Sums fnettotal of tbMyShop rows in range onto the form-level fmyshop rather than a local. If
    ''' fmyshop is 1000 on entry and the rows hold 200 and 300, the function returns 1500, and
    ''' fmyshop keeps 1500 afterwards.
    ''' </summary>
    Private Function getSales() As Double
        v11DataSet.Reset()
        Dim cmd As OleDbCommand = v11DataAdapter.SelectCommand()
        cmd.CommandText = "SELECT fnettotal FROM tbMyShop WHERE fuserid LIKE ? and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        Dim v11DataTable As DataTable
        v11DataTable = v11DataSet.Tables(0)
        Dim itemCount As Integer = v11DataTable.Rows.Count
        Dim i As Integer
        For i = 0 To itemCount - 1
            fmyshop = fmyshop + Convert.ToDouble(v11DataTable.Rows(i)(0))
        Next
        Return fmyshop
    End Function

    ''' <summary>
    ''' Opening stock as of dateFrom is the opening-stock amounts dated on or before dateFrom, plus
    ''' purchases dated before dateFrom. For example, 400 + 150 = 550, added onto fopenStock.
    ''' </summary>
    Private Function getOpeningstock() As Double
        v11DataSet.Reset()
        Dim cmd As OleDbCommand = v11DataAdapter.SelectCommand()
        ' The <= bound puts an opening-stock entry dated exactly on dateFrom into opening stock.
        ' getPurchases uses > on the same table, so each entry lands in exactly one of the two
        ' totals.
        cmd.CommandText = "SELECT f_AMOUNT FROM tbOpeningStock WHERE f_USERID LIKE ? and f_DATE <= #" & JET_DATE(dateFrom.Value) & "#"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        Dim v11DataTable As DataTable
        v11DataTable = v11DataSet.Tables(0)
        Dim itemCount As Integer = v11DataTable.Rows.Count
        Dim i As Integer
        For i = 0 To itemCount - 1
            fopenStock = fopenStock + Convert.ToDouble(v11DataTable.Rows(i)(0))
        Next

        '--------------------------------------------------------------------------------------------------
        v11DataSet.Reset()
        Dim cmd1 As OleDbCommand = v11DataAdapter.SelectCommand()
        ' cmd1 is the same adapter command as cmd, now given new text and a new parameter.
        ' Purchases use a strict < here and >= in getPurchases, so a purchase dated on dateFrom
        ' counts toward the period's purchases, not opening stock.
        cmd1.CommandText = "SELECT fpAmount FROM tbPurchases WHERE fuserid LIKE ? and fpDate < #" & JET_DATE(dateFrom.Value) & "#"
        cmd1.Parameters.Clear()
        cmd1.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        Dim v11DataTable1 As DataTable
        v11DataTable1 = v11DataSet.Tables(0)
        Dim itemCount1 As Integer = v11DataTable1.Rows.Count
        Dim i1 As Integer
        For i1 = 0 To itemCount1 - 1
            fopenStock = fopenStock + Convert.ToDouble(v11DataTable1.Rows(i1)(0))
        Next

        ' The returned value is fopenStock itself, so it includes whatever the field held on
        ' entry, and the field keeps the new total.
        Return fopenStock
    End Function

    ''' <summary>
    ''' Purchases are opening-stock entries dated after dateFrom up to dateTo, plus
    ''' tbPurchases amounts within dateFrom to dateTo. The total is added onto fpurchases.
    ''' </summary>
    Private Function getPurchases() As Double
        v11DataSet.Reset()
        Dim cmd As OleDbCommand = v11DataAdapter.SelectCommand()
        ' Opening-stock entries dated after dateFrom, up to and including dateTo, count as
        ' purchases of the period. With dateFrom equal to dateTo, > d and <= d match nothing, so
        ' this query adds nothing.
        cmd.CommandText = "SELECT f_AMOUNT FROM tbOpeningStock WHERE f_USERID LIKE ? and f_DATE > #" & JET_DATE(dateFrom.Value) & "# and f_DATE <= #" & JET_DATE(dateTo.Value) & "#"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        Dim v11DataTable As DataTable
        v11DataTable = v11DataSet.Tables(0)
        Dim itemCount As Integer = v11DataTable.Rows.Count
        Dim i As Integer
        For i = 0 To itemCount - 1
            fpurchases = fpurchases + Convert.ToDouble(v11DataTable.Rows(i)(0))
        Next

        '---------------------------------------------------------------------------
        v11DataSet.Reset()
        Dim cmd1 As OleDbCommand = v11DataAdapter.SelectCommand()
        ' Both bounds are inclusive here, the counterpart of the strict < in getOpeningstock, so a
        ' purchase dated on dateFrom is counted once, in this total.
        cmd1.CommandText = "SELECT fpAmount FROM tbPurchases WHERE fuserid LIKE ? and fpDate >= #" & JET_DATE(dateFrom.Value) & "# and fpDate <= #" & JET_DATE(dateTo.Value) & "#"
        cmd1.Parameters.Clear()
        cmd1.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        Dim v11DataTable1 As DataTable
        v11DataTable1 = v11DataSet.Tables(0)
        Dim itemCount1 As Integer = v11DataTable1.Rows.Count
        Dim i1 As Integer
        For i1 = 0 To itemCount1 - 1
            fpurchases = fpurchases + Convert.ToDouble(v11DataTable1.Rows(i1)(0))
        Next

        ' The result is the field's entry value plus both sums. For example, 0 on entry, 120 from
        ' opening-stock entries and 380 from purchases gives 500.
        Return fpurchases
    End Function

    ''' <summary>
    ''' Carriage inwards comes from two places, the tbCarriageInward table and the fpCarriageInward
    ''' column of tbPurchases, both over dateFrom to dateTo inclusive, and is added onto the
    ''' form-level fci. For example, 30 recorded separately plus 20 on purchases returns 50 more
    ''' than fci held on entry.
    ''' </summary>
    Private Function getCarriageinwards() As Double
        v11DataSet.Reset()
        Dim cmd As OleDbCommand = v11DataAdapter.SelectCommand()
        cmd.CommandText = "SELECT f_AMOUNT FROM tbCarriageInward WHERE f_USERID LIKE ? and f_DATE >= #" & JET_DATE(dateFrom.Value) & "# and f_DATE <= #" & JET_DATE(dateTo.Value) & "#"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        Dim v11DataTable As DataTable
        v11DataTable = v11DataSet.Tables(0)
        Dim itemCount As Integer = v11DataTable.Rows.Count
        Dim i As Integer
        For i = 0 To itemCount - 1
            fci = fci + Convert.ToDouble(v11DataTable.Rows(i)(0))
        Next

        '------------------------------------------------------------------------
        v11DataSet.Reset()
        Dim cmd1 As OleDbCommand = v11DataAdapter.SelectCommand()
        ' This reads a different column of the same tbPurchases rows that getPurchases sums, so
        ' one purchase in range contributes its amount there and its carriage here.
        cmd1.CommandText = "SELECT fpCarriageInward FROM tbPurchases WHERE fuserid LIKE ? and fpDate >= #" & JET_DATE(dateFrom.Value) & "# and fpDate <= #" & JET_DATE(dateTo.Value) & "#"
        cmd1.Parameters.Clear()
        cmd1.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        Dim v11DataTable1 As DataTable
        v11DataTable1 = v11DataSet.Tables(0)
        Dim itemCount1 As Integer = v11DataTable1.Rows.Count
        Dim i1 As Integer
        For i1 = 0 To itemCount1 - 1
            fci = fci + Convert.ToDouble(v11DataTable1.Rows(i1)(0))
        Next

        Return fci
    End Function

    ''' <summary>
    ''' Closing stock is purchases before dateFrom, plus opening stock after dateFrom up to dateTo, plus purchases
    ''' in range, minus net sales in range, all added onto fcloseStock. For example, 500 + 100 + 300
    ''' − 250 = 650.
    ''' </summary>
    Private Function getClosingstock() As Double
        v11DataSet.Reset()
        Dim cmd As OleDbCommand = v11DataAdapter.SelectCommand()
        ' First part of closing stock: purchases strictly before dateFrom, the same set
        ' getOpeningstock adds, added onto fcloseStock.
        cmd.CommandText = "SELECT fpAmount FROM tbPurchases WHERE fuserid LIKE ? and fpDate < #" & JET_DATE(dateFrom.Value) & "#"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        Dim v11DataTable As DataTable
        v11DataTable = v11DataSet.Tables(0)
        Dim itemCount As Integer = v11DataTable.Rows.Count
        Dim i As Integer
        For i = 0 To itemCount - 1
            fcloseStock = fcloseStock + Convert.ToDouble(v11DataTable.Rows(i)(0))
        Next

        '-----------------------------------------------------------------------------
        v11DataSet.Reset()
        Dim cmd1 As OleDbCommand = v11DataAdapter.SelectCommand()
        ' Opening-stock entries after dateFrom through dateTo, with the same bounds getPurchases
        ' uses for this table.
        cmd1.CommandText = "SELECT f_AMOUNT FROM tbOpeningStock WHERE f_USERID LIKE ? and f_DATE > #" & JET_DATE(dateFrom.Value) & "# and f_DATE <= #" & JET_DATE(dateTo.Value) & "#"
        cmd1.Parameters.Clear()
        cmd1.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        Dim v11DataTable1 As DataTable
        v11DataTable1 = v11DataSet.Tables(0)
        Dim itemCount1 As Integer = v11DataTable1.Rows.Count
        Dim i1 As Integer
        For i1 = 0 To itemCount1 - 1
            fcloseStock = fcloseStock + Convert.ToDouble(v11DataTable1.Rows(i1)(0))
        Next

        '-----------------------------------------------------------------------------
        v11DataSet.Reset()
        Dim cmd2 As OleDbCommand = v11DataAdapter.SelectCommand()
        ' Purchases inside the period, inclusive at both ends, matching the second query of
        ' getPurchases.
        cmd2.CommandText = "SELECT fpAmount FROM tbPurchases WHERE fuserid LIKE ? and fpDate >= #" & JET_DATE(dateFrom.Value) & "# and fpDate <= #" & JET_DATE(dateTo.Value) & "#"
        cmd2.Parameters.Clear()
        cmd2.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        Dim v11DataTable2 As DataTable
        v11DataTable2 = v11DataSet.Tables(0)
        Dim itemCount2 As Integer = v11DataTable2.Rows.Count
        Dim i2 As Integer
        For i2 = 0 To itemCount2 - 1
            fcloseStock = fcloseStock + Convert.ToDouble(v11DataTable2.Rows(i2)(0))
        Next

        '--------------------------------------------------------------------------------------------
        v11DataSet.Reset()
        Dim cmd3 As OleDbCommand = v11DataAdapter.SelectCommand()
        ' Net sales in the period are the same rows getSales sums; here each fnettotal is
        ' subtracted instead of added.
        cmd3.CommandText = "SELECT fnettotal FROM tbMyShop WHERE fuserid LIKE ? and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        cmd3.Parameters.Clear()
        cmd3.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        Dim v11DataTable3 As DataTable
        v11DataTable3 = v11DataSet.Tables(0)
        Dim itemCount3 As Integer = v11DataTable3.Rows.Count
        Dim i3 As Integer
        For i3 = 0 To itemCount3 - 1
            ' Subtraction is per row, so the total drops below zero when the period's sales exceed
            ' the amounts added above. With no sales rows, it stays at what the three additions
            ' produced.
            fcloseStock = fcloseStock - Convert.ToDouble(v11DataTable3.Rows(i3)(0))
        Next
        Return fcloseStock
    End Function

    ''' <summary>
    ''' Total discount given on services from dateFrom to dateTo. fdiscount is summed from eight
    ''' tables in turn (tbCYBER, tbPRINTBW, tbPRINTC, tbSCAN, tbTYPESETTING, tbBINDING, tbLAMINATE,
    ''' tbPHOTOCOPY), each with the same user and date filter, onto the form-level fservicediscount.
    ''' </summary>
    Private Function getServicesDiscount() As Double
        v11DataSet.Reset()
        Dim cmd As OleDbCommand = v11DataAdapter.SelectCommand()
        ' The eight blocks differ only in the table name. A table with no rows in range adds
        ' nothing, and the next block still runs.
        cmd.CommandText = "SELECT fdiscount FROM tbCYBER WHERE fuserid LIKE ? and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        Dim v11DataTable As DataTable
        v11DataTable = v11DataSet.Tables(0)
        Dim itemCount As Integer = v11DataTable.Rows.Count
        Dim i As Integer
        For i = 0 To itemCount - 1
            fservicediscount = fservicediscount + Convert.ToDouble(v11DataTable.Rows(i)(0))
        Next

        '-------------------------------------------------------------------------------
        v11DataSet.Reset()
        Dim cmd1 As OleDbCommand = v11DataAdapter.SelectCommand()
        cmd1.CommandText = "SELECT fdiscount FROM tbPRINTBW WHERE fuserid LIKE ? and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        cmd1.Parameters.Clear()
        cmd1.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        Dim v11DataTable1 As DataTable
        v11DataTable1 = v11DataSet.Tables(0)
        Dim itemCount1 As Integer = v11DataTable1.Rows.Count
        Dim i1 As Integer
        For i1 = 0 To itemCount1 - 1
            fservicediscount = fservicediscount + Convert.ToDouble(v11DataTable1.Rows(i1)(0))
        Next

        '------------------------------------------------------------------------------------
        v11DataSet.Reset()
        Dim cmd2 As OleDbCommand = v11DataAdapter.SelectCommand()
        cmd2.CommandText = "SELECT fdiscount FROM tbPRINTC WHERE fuserid LIKE ? and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        cmd2.Parameters.Clear()
        cmd2.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        Dim v11DataTable2 As DataTable
        v11DataTable2 = v11DataSet.Tables(0)
        Dim itemCount2 As Integer = v11DataTable2.Rows.Count
        Dim i2 As Integer
        For i2 = 0 To itemCount2 - 1
            fservicediscount = fservicediscount + Convert.ToDouble(v11DataTable2.Rows(i2)(0))
        Next

        '---------------------------------------------------------------------------------------------
        v11DataSet.Reset()
        Dim cmd3 As OleDbCommand = v11DataAdapter.SelectCommand()
        cmd3.CommandText = "SELECT fdiscount FROM tbSCAN WHERE fuserid LIKE ? and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        cmd3.Parameters.Clear()
        cmd3.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        Dim v11DataTable3 As DataTable
        v11DataTable3 = v11DataSet.Tables(0)
        Dim itemCount3 As Integer = v11DataTable3.Rows.Count
        Dim i3 As Integer
        For i3 = 0 To itemCount3 - 1
            fservicediscount = fservicediscount + Convert.ToDouble(v11DataTable3.Rows(i3)(0))
        Next

        '-------------------------------------------------------------------------------------------------
        v11DataSet.Reset()
        Dim cmd4 As OleDbCommand = v11DataAdapter.SelectCommand()
        cmd4.CommandText = "SELECT fdiscount FROM tbTYPESETTING WHERE fuserid LIKE ? and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        cmd4.Parameters.Clear()
        cmd4.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        Dim v11DataTable4 As DataTable
        v11DataTable4 = v11DataSet.Tables(0)
        Dim itemCount4 As Integer = v11DataTable4.Rows.Count
        Dim i4 As Integer
        For i4 = 0 To itemCount4 - 1
            fservicediscount = fservicediscount + Convert.ToDouble(v11DataTable4.Rows(i4)(0))
        Next

        '-------------------------------------------------------------------------------------------------
        v11DataSet.Reset()
        Dim cmd5 As OleDbCommand = v11DataAdapter.SelectCommand()
        cmd5.CommandText = "SELECT fdiscount FROM tbBINDING WHERE fuserid LIKE ? and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        cmd5.Parameters.Clear()
        cmd5.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        Dim v11DataTable5 As DataTable
        v11DataTable5 = v11DataSet.Tables(0)
        Dim itemCount5 As Integer = v11DataTable5.Rows.Count
        Dim i5 As Integer
        For i5 = 0 To itemCount5 - 1
            fservicediscount = fservicediscount + Convert.ToDouble(v11DataTable5.Rows(i5)(0))
        Next

        '-------------------------------------------------------------------------------------------------
        v11DataSet.Reset()
        Dim cmd6 As OleDbCommand = v11DataAdapter.SelectCommand()
        cmd6.CommandText = "SELECT fdiscount FROM tbLAMINATE WHERE fuserid LIKE ? and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        cmd6.Parameters.Clear()
        cmd6.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        Dim v11DataTable6 As DataTable
        v11DataTable6 = v11DataSet.Tables(0)
        Dim itemCount6 As Integer = v11DataTable6.Rows.Count
        Dim i6 As Integer
        For i6 = 0 To itemCount6 - 1
            fservicediscount = fservicediscount + Convert.ToDouble(v11DataTable6.Rows(i6)(0))
        Next

        '-------------------------------------------------------------------------------------------------
        v11DataSet.Reset()
        Dim cmd7 As OleDbCommand = v11DataAdapter.SelectCommand()
        cmd7.CommandText = "SELECT fdiscount FROM tbPHOTOCOPY WHERE fuserid LIKE ? and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        cmd7.Parameters.Clear()
        cmd7.Parameters.AddWithValue("?", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        Dim v11DataTable7 As DataTable
        v11DataTable7 = v11DataSet.Tables(0)
        Dim itemCount7 As Integer = v11DataTable7.Rows.Count
        Dim i7 As Integer
        For i7 = 0 To itemCount7 - 1
            fservicediscount = fservicediscount + Convert.ToDouble(v11DataTable7.Rows(i7)(0))
        Next

        ' The result is fservicediscount's entry value plus all eight sums. For example, 0 on
        ' entry with discounts of 5 in tbCYBER and 10 in tbLAMINATE returns 15.
        Return fservicediscount
    End Function

End Class
