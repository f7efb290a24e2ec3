' Copies filtered rows from the stock, stock-type, cyber-sale and black-and-white printing tables
' into report tables, fills the form's filter combo boxes, and shows a saved report file in the
' viewer. The FETCH methods share one pipeline on v11DataAdapter, v11DataSet and v11Connection:
' build a SELECT filtered by user pattern and the dateFrom to dateTo range, Fill, copy the columns
' by position into arrays, insert one rpt row per record, then write the row count and date range
' to the tbOFFICE row with f_id 100. The adapter's commands and parameter lists are shared by all
' these methods, so the FETCH methods clear parameters after each use, which leaves the
' parameterless GET_ selects unaffected. DISPLAY_REPORT then loads the .rpt named in
' cmbSelectReport.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Data.OleDb

Partial Public Class frmReport
    Inherits System.Windows.Forms.Form

#Region "fetch data"
    ''' <summary>
    ''' Builds the stock-type report rows from tbStockType for the chosen user and date range,
    ''' optionally keeping only types whose fnoofst is at or below the number typed in
    ''' cmbNumberOfStockUpTo.
    ''' </summary>
    Private Sub FETCH_STOCKTYPE()
        ' Reset drops the tables of any earlier Fill, so Tables(0) below is always this query's
        ' result and not a stale or appended one.
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.Parameters.Clear()
        ' An empty user box gives "%" and matches every user, while "Ann" matches "Ann" alone,
        ' not "JoAnn".
        v11DataAdapter.SelectCommand.Parameters.AddWithValue("@fstuid", USER_PATTERN(cmbUserID.Text))
        ' A blank box skips the quantity filter; otherwise Val reads the leading number, so
        ' "12abc" filters on 12 and text with no leading digits filters on 0.
        If cmbNumberOfStockUpTo.Text = "" Then
            ' JET_DATE's text is placed between # marks, the Access date-literal delimiters, and
            ' both bounds are inclusive with >= and <=.
            v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbStockType WHERE fstuid LIKE ?" & _
            " and fstdate >= #" & JET_DATE(dateFrom.Value) & "# and fstdate <= #" & JET_DATE(dateTo.Value) & "# ORDER BY fstdate ASC"
        Else
            v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbStockType WHERE fstuid LIKE ?" & _
            " and fstdate >= #" & JET_DATE(dateFrom.Value) & "# and fstdate <= #" & JET_DATE(dateTo.Value) & "# and fnoofst <= " & Val(cmbNumberOfStockUpTo.Text) & " ORDER BY fstdate ASC"
        End If
        v11DataAdapter.Fill(v11DataSet)
        ' Clearing here keeps the user-pattern parameter from riding along on the next SELECT that
        ' reuses this command.
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim tbl As DataTable
        tbl = v11DataSet.Tables(0)
        Dim nrows As Integer = tbl.Rows.Count
        Dim x, i As Integer
        Dim cmd As String
        ' With no matching rows nrows is 0, so these arrays are declared with upper bound -1 and
        ' are empty; both loops are skipped and only the tbOFFICE update runs, storing 0.
        Dim fst(nrows - 1), fstnote(nrows - 1), fstuid(nrows - 1) As String
        Dim fnoofst(nrows - 1) As Integer
        Dim fstdate(nrows - 1) As Date
        For x = 0 To nrows - 1
            ' Columns are read by position because the query uses SELECT *, so this mapping
            ' depends on the column order of tbStockType.
            fst(x) = Convert.ToString(tbl.Rows(x).Item(0))
            fstnote(x) = Convert.ToString(tbl.Rows(x).Item(1))
            ' Convert.ToInt16 throws OverflowException for counts outside -32768 to 32767 and
            ' InvalidCastException on a null count, which stops the whole copy.
            fnoofst(x) = Convert.ToInt16(tbl.Rows(x).Item(2))
            fstdate(x) = Convert.ToDateTime(tbl.Rows(x).Item(3))
            fstuid(x) = Convert.ToString(tbl.Rows(x).Item(4))
        Next
        For i = 0 To nrows - 1
            ' The ? markers are positional, so the three parameters below must be added in the
            ' order fst, fstnote, fstuid to land in the right columns.
            cmd = "INSERT INTO rptStock_Type(fst,fstnote,fnoofst,fstdate,fstuid)" & _
            "VALUES(? , ?, '" & fnoofst(i) & "', '" & fstdate(i) & "', ?)"
            v11DataAdapter.InsertCommand.CommandText = cmd
            v11DataAdapter.InsertCommand.Parameters.Clear()
            v11DataAdapter.InsertCommand.Parameters.AddWithValue("@fst", fst(i))
            v11DataAdapter.InsertCommand.Parameters.AddWithValue("@fstnote", fstnote(i))
            v11DataAdapter.InsertCommand.Parameters.AddWithValue("@fstuid", fstuid(i))
            ' The connection is opened and closed around each row, so each insert stands alone and
            ' an exception part way through leaves the earlier rows already written.
            v11Connection.Open()
            v11DataAdapter.InsertCommand.ExecuteNonQuery()
            v11Connection.Close()
        Next
        v11DataAdapter.InsertCommand.Parameters.Clear()
        ' this updates the no of record in the database
        v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbOFFICE SET f_norecords='" & nrows & "', frpt_fromdate='" & dateFrom.Value.Date & _
        "', frpt_todate='" & dateTo.Value.Date & "' WHERE f_id= 100"
        ' Stores nrows and the Date part of each picker, so a range picked as 3 May 14:20 to 9 May
        ' 08:00 is saved as 3 May and 9 May at midnight.
        v11Connection.Open()
        v11DataAdapter.UpdateCommand.ExecuteNonQuery()
        v11Connection.Close()
    End Sub
    ''' <summary>
    ''' Same pipeline as FETCH_STOCK_TYPE but over tbStock, with the optional limit applied to
    ''' fstockremaining, and the rows are written to rptStockType.
    ''' </summary>
    Private Sub FETCH_STOCK()
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.Parameters.Clear()
        v11DataAdapter.SelectCommand.Parameters.AddWithValue("@fuserid", USER_PATTERN(cmbUserID.Text))
        If cmbNumberOfStockUpTo.Text = "" Then
            v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbStock WHERE fuserid LIKE ?" & _
            " and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "# ORDER BY fdate ASC"
        Else
            ' Keeps only stock whose remaining quantity is at or below the entered number, e.g. 5
            ' keeps items with 0 to 5 left.
            v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbStock WHERE fuserid LIKE ?" & _
            " and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "# and fstockremaining <= " & Val(cmbNumberOfStockUpTo.Text) & " ORDER BY fdate ASC"
        End If
        v11DataAdapter.Fill(v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim tbl As DataTable
        tbl = v11DataSet.Tables(0)
        Dim nrows As Integer = tbl.Rows.Count
        Dim s, i As Integer
        Dim cmd As String
        Dim fstockid(nrows - 1) As String
        Dim ftotalstock(nrows - 1), fstocksold(nrows - 1), fstockremaining(nrows - 1), freorderlevel(nrows - 1) As Integer
        Dim fstockamt(nrows - 1) As Double
        Dim fdate(nrows - 1) As Date
        Dim fst(nrows - 1), fuserid(nrows - 1) As String
        For s = 0 To nrows - 1
            fstockid(s) = Convert.ToString(tbl.Rows(s).Item(0))
            ftotalstock(s) = Convert.ToInt16(tbl.Rows(s).Item(1))
            fstocksold(s) = Convert.ToInt16(tbl.Rows(s).Item(2))
            fstockremaining(s) = Convert.ToInt16(tbl.Rows(s).Item(3))
            fstockamt(s) = Convert.ToDouble(tbl.Rows(s).Item(4))
            ' ToUInt16 accepts 0 to 65535, so a negative reorder level raises OverflowException
            ' where the other counts would have passed.
            freorderlevel(s) = Convert.ToUInt16(tbl.Rows(s).Item(5))
            fdate(s) = Convert.ToDateTime(tbl.Rows(s).Item(6))
            fst(s) = Convert.ToString(tbl.Rows(s).Item(7))
            fuserid(s) = Convert.ToString(tbl.Rows(s).Item(8))
        Next
        For i = 0 To nrows - 1
            ' Only fstockid, fuserid and fst go through ? markers, in that order, and the
            ' parameters below are added in the same order; the numbers and the date are written
            ' into the SQL as quoted text.
            cmd = "INSERT INTO rptStockType(fstockid,ftotalstock,fstocksold,fstockremaining,fstockamt,freorderlevel,fdate,fuserid,fst)" & _
            "VALUES(? , '" & ftotalstock(i) & "', '" & fstocksold(i) & "', '" & fstockremaining(i) & "', '" & fstockamt(i) & "', '" & _
            freorderlevel(i) & "', '" & fdate(i) & "', ?, ?)"
            v11DataAdapter.InsertCommand.CommandText = cmd
            v11DataAdapter.InsertCommand.Parameters.Clear()
            v11DataAdapter.InsertCommand.Parameters.AddWithValue("@fstockid", fstockid(i))
            v11DataAdapter.InsertCommand.Parameters.AddWithValue("@fuserid", fuserid(i))
            v11DataAdapter.InsertCommand.Parameters.AddWithValue("@fst", fst(i))
            v11Connection.Open()
            v11DataAdapter.InsertCommand.ExecuteNonQuery()
            v11Connection.Close()
        Next
        v11DataAdapter.InsertCommand.Parameters.Clear()
        ' this updates the no of record in the database
        v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbOFFICE SET f_norecords='" & nrows & "', frpt_fromdate='" & dateFrom.Value.Date & _
        "', frpt_todate='" & dateTo.Value.Date & "' WHERE f_id= 100"
        v11Connection.Open()
        v11DataAdapter.UpdateCommand.ExecuteNonQuery()
        v11Connection.Close()
    End Sub
#End Region
#Region "form controls"
    ''' <summary>
    ''' CloseClientDialog is shown modally, so the form closes only if closefm is True once that
    ''' dialog has returned.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Dim fmesg As New CloseClientDialog
        fmesg.ShowDialog()
        If closefm = True Then Me.Close()
    End Sub
    ''' <summary>
    ''' Appends a blank entry, "System user", then every fappuserid, without clearing first, so
    ''' callers clear cmbUserID before calling it again to avoid duplicates.
    ''' </summary>
    Private Sub GET_USER()
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fappuserid FROM tbAPPUSER"
        v11DataAdapter.Fill(v11DataSet)
        Dim tbl As DataTable
        tbl = v11DataSet.Tables(0)
        Dim numRows As Integer = tbl.Rows.Count
        Dim i As Integer
        ' The blank entry is what lets the user box be emptied, which USER_PATTERN turns into the
        ' match-everyone pattern.
        cmbUserID.Items.Add("")
        cmbUserID.Items.Add("System user")
        For i = 0 To numRows - 1
            cmbUserID.Items.Add(Convert.ToString(tbl.Rows(i)(0)))
        Next
    End Sub
    ''' <summary>
    ''' Each of these list loaders gives its combo box "All", a separator, one entry per row of its
    ''' table, another separator and a prompt, so a table of 3 rows yields 7 items.
    ''' </summary>
    Private Sub GET_MISCELLANEOUS_TYPE()
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fmisc FROM tbMISCELLANEOUSTYPE"
        v11DataAdapter.Fill(v11DataSet)
        cmbMiscellaneousType.Items.Add("All")
        cmbMiscellaneousType.Items.Add("---------------------------------------------")
        Dim tbl As DataTable
        tbl = v11DataSet.Tables(0)
        Dim numRows As Integer = tbl.Rows.Count
        Dim i As Integer
        For i = 0 To numRows - 1
            cmbMiscellaneousType.Items.Add(Convert.ToString(tbl.Rows(i)(0)))
        Next
        cmbMiscellaneousType.Items.Add("--------------------------------------------")
        cmbMiscellaneousType.Items.Add("< Select Miscellaneous Type >")
    End Sub
    Private Sub GET_MYSHOP_TYPE()
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT ftypename FROM tbMyShopType"
        v11DataAdapter.Fill(v11DataSet)
        Dim tbl As DataTable
        tbl = v11DataSet.Tables(0)
        Dim numRows As Integer = tbl.Rows.Count
        Dim i As Integer
        cmbMyShopType.Items.Add("All")
        cmbMyShopType.Items.Add("--------------------------------------------")
        For i = 0 To numRows - 1
            cmbMyShopType.Items.Add(Convert.ToString(tbl.Rows(i)(0)))
        Next
        cmbMyShopType.Items.Add("--------------------------------------------")
        cmbMyShopType.Items.Add("< Select My Shop Type >")
    End Sub
    Private Sub GET_EXPENSE_TYPE()
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fexpense FROM tbEXPENSETYPE"
        v11DataAdapter.Fill(v11DataSet)
        cmbExpenseType.Items.Add("All")
        cmbExpenseType.Items.Add("--------------------------------------------")
        Dim tbl As DataTable
        tbl = v11DataSet.Tables(0)
        Dim numRows As Integer = tbl.Rows.Count
        Dim i As Integer
        For i = 0 To numRows - 1
            cmbExpenseType.Items.Add(Convert.ToString(tbl.Rows(i)(0)))
        Next
        cmbExpenseType.Items.Add("--------------------------------------------")
        cmbExpenseType.Items.Add("< Select Expense Type >")
    End Sub
    ''' <summary>
    ''' The stock-type list is read from the same tbStockType that FETCH_STOCKTYPE reports on, so
    ''' the entries match fst values there.
    ''' </summary>
    Private Sub GET_STOCK_TYPE()
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fst FROM tbStockType"
        v11DataAdapter.Fill(v11DataSet)
        cmbStockType.Items.Add("All")
        cmbStockType.Items.Add("---------------------------------------------")
        Dim tbl As DataTable
        tbl = v11DataSet.Tables(0)
        Dim numRows As Integer = tbl.Rows.Count
        Dim i As Integer
        For i = 0 To numRows - 1
            cmbStockType.Items.Add(Convert.ToString(tbl.Rows(i)(0)))
        Next
        cmbStockType.Items.Add("--------------------------------------------")
        cmbStockType.Items.Add("< Select Stock Type >")
    End Sub
    ''' <summary>
    ''' Unchecking rebuilds the user list and blanks the text so the next fetch matches all users;
    ''' checking only enables the box and relies on the list already loaded.
    ''' </summary>
    Private Sub chkLimiteByUser_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLimiteByUser.CheckStateChanged
        If chkLimiteByUser.Checked = True Then
            cmbUserID.Enabled = True
        Else
            cmbUserID.Items.Clear()
            GET_USER()
            cmbUserID.Text = ""
            cmbUserID.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' The report file is picked by the exact text in cmbSelectReport, so a report named "Stock"
    ''' must exist as Stock.rpt in that folder; Refresh reloads it before the viewer is set to 90
    ''' percent.
    ''' </summary>
    Private Sub DISPLAY_REPORT()
        CryRptView.ReportSource = "C:\Bravelio Money Bag\v6\Report\_rpt\" & cmbSelectReport.Text & ".rpt"
        Me.CryRptView.Refresh()
        Me.CryRptView.Zoom(90)
    End Sub
#End Region
#Region "fetch data"
    ''' <summary>
    ''' Copies tbCYBER rows for the user and date range into rptCyberSale, adding a running net
    ''' total in f_net; there is no quantity filter here.
    ''' </summary>
    Private Sub FETCH_CYBER_SALES()
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.Parameters.Clear()
        v11DataAdapter.SelectCommand.Parameters.AddWithValue("@fuserid", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbCYBER WHERE fuserid LIKE ?" & _
        " and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "# ORDER BY fdate ASC"
        v11DataAdapter.Fill(v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim tbl As DataTable
        tbl = v11DataSet.Tables(0)
        Dim nrows As Integer = tbl.Rows.Count
        Dim s, i As Integer
        Dim cmd As String
        Dim fid(nrows - 1), fnote(nrows - 1), fuserid(nrows - 1) As String
        Dim fcode(nrows - 1), fdiscount(nrows - 1), ftax(nrows - 1), fnettotal(nrows - 1) As Double
        Dim fdate(nrows - 1) As Date
        ' sum starts at 0 and runs across the date-ordered rows, so ftotal holds a cumulative net
        ' and not the per-row value.
        Dim sum, ftotal(nrows - 1) As Double
        For s = 0 To nrows - 1
            fid(s) = Convert.ToString(tbl.Rows(s).Item(0))
            fcode(s) = Convert.ToDouble(tbl.Rows(s).Item(1))
            fdate(s) = Convert.ToDateTime(tbl.Rows(s).Item(2))
            fuserid(s) = Convert.ToString(tbl.Rows(s).Item(3))
            fdiscount(s) = Convert.ToDouble(tbl.Rows(s).Item(4))
            ftax(s) = Convert.ToDouble(tbl.Rows(s).Item(5))
            fnettotal(s) = Convert.ToDouble(tbl.Rows(s).Item(6))
            fnote(s) = Convert.ToString(tbl.Rows(s).Item(7))
            ' For net totals 10, 5 and 2.5 in date order, f_net becomes 10, 15 and 17.5, with the
            ' last row carrying the grand total.
            sum += fnettotal(s)
            ftotal(s) = sum
        Next
        For i = 0 To nrows - 1
            ' The ? markers take fid, fuserid and fnote in that order, matching the AddWithValue
            ' calls below.
            cmd = "INSERT INTO rptCyberSale(fid,ftimecode,fdate,fuserid,fdiscount,ftax,fnettotal,fnote,f_net)" & _
            "VALUES(? , '" & fcode(i) & "', '" & fdate(i) & "', ?, '" & fdiscount(i) & "', '" & ftax(i) & "', '" & _
            fnettotal(i) & "', ?, '" & ftotal(i) & "')"
            v11DataAdapter.InsertCommand.CommandText = cmd
            v11DataAdapter.InsertCommand.Parameters.Clear()
            v11DataAdapter.InsertCommand.Parameters.AddWithValue("@fid", fid(i))
            v11DataAdapter.InsertCommand.Parameters.AddWithValue("@fuserid", fuserid(i))
            v11DataAdapter.InsertCommand.Parameters.AddWithValue("@fnote", fnote(i))
            v11Connection.Open()
            v11DataAdapter.InsertCommand.ExecuteNonQuery()
            v11Connection.Close()
        Next
        v11DataAdapter.InsertCommand.Parameters.Clear()
        ' this updates the no of record in the database
        v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbOFFICE SET f_norecords='" & nrows & "', frpt_fromdate='" & dateFrom.Value & _
        "', frpt_todate='" & dateTo.Value & "' WHERE f_id= 100"
        ' Unlike the stock methods, this update writes the full picker values with their time of
        ' day, not just the Date part.
        v11Connection.Open()
        v11DataAdapter.UpdateCommand.ExecuteNonQuery()
        v11Connection.Close()
    End Sub
    ''' <summary>
    ''' Copies tbPRINTBW rows for the user and date range into rptPrintBW with the same running
    ''' f_net total as the cyber sales.
    ''' </summary>
    Private Sub FETCH_BW_PRINTING_SALES()
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.Parameters.Clear()
        v11DataAdapter.SelectCommand.Parameters.AddWithValue("@fuserid", USER_PATTERN(cmbUserID.Text))
        ' Rows are sorted by date then time so the running total accumulates in time order within
        ' each day.
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbPRINTBW WHERE fuserid LIKE ?" & _
        " and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "# ORDER BY fdate, ftime ASC"
        v11DataAdapter.Fill(v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim tbl As DataTable
        tbl = v11DataSet.Tables(0)
        Dim nrows As Integer = tbl.Rows.Count
        Dim s, i As Integer
        Dim cmd As String
        Dim fid(nrows - 1), fnote(nrows - 1), fuserid(nrows - 1), ftypename(nrows - 1) As String
        Dim ftype(nrows - 1), fnoofpages(nrows - 1) As Short
        Dim fdate(nrows - 1), ftime(nrows - 1) As Date
        Dim fprintbw(nrows - 1), fdiscount(nrows - 1), ftax(nrows - 1), fnettotal(nrows - 1) As Double
        Dim sum As Double
        Dim ftotal(nrows - 1) As Double
        For s = 0 To nrows - 1
            fid(s) = Convert.ToString(tbl.Rows(s).Item(0))
            fprintbw(s) = Convert.ToDouble(tbl.Rows(s).Item(1))
            fnoofpages(s) = Convert.ToInt16(tbl.Rows(s).Item(2))
            ftype(s) = Convert.ToInt16(tbl.Rows(s).Item(3))
            fnote(s) = Convert.ToString(tbl.Rows(s).Item(4))
            fdate(s) = Convert.ToDateTime(tbl.Rows(s).Item(5))
            fuserid(s) = Convert.ToString(tbl.Rows(s).Item(6))
            fdiscount(s) = Convert.ToDouble(tbl.Rows(s).Item(7))
            ftax(s) = Convert.ToDouble(tbl.Rows(s).Item(8))
            fnettotal(s) = Convert.ToDouble(tbl.Rows(s).Item(9))
            ftypename(s) = Convert.ToString(tbl.Rows(s).Item(10))
            ' The time is read from column 13, skipping columns 11 and 12, so this too relies on
            ' the column order of tbPRINTBW.
            ftime(s) = Convert.ToDateTime(tbl.Rows(s).Item(13))
            sum += fnettotal(s)
            ftotal(s) = sum
        Next
        For i = 0 To nrows - 1
            ' Four values use ? markers, taken in the order fid, fnote, fuserid, ftypename, which
            ' is also the order the parameters are added below.
            cmd = "INSERT INTO rptPrintBW(fid,fprintbw,fnoofpages,fprinttypeid,fnote,fdate,ftime,fuserid,fdiscount,ftax,fnettotal,ftypename,f_net)" & _
            "VALUES(? , '" & fprintbw(i) & "', '" & fnoofpages(i) & "', '" & _
            ftype(i) & "', ?, '" & fdate(i) & "', '" & ftime(i) & "', ?, '" & fdiscount(i) & "', '" & _
            ftax(i) & "', '" & fnettotal(i) & "', ?, '" & ftotal(i) & "')"
            v11DataAdapter.InsertCommand.CommandText = cmd
            v11DataAdapter.InsertCommand.Parameters.Clear()
            v11DataAdapter.InsertCommand.Parameters.AddWithValue("@fid", fid(i))
            v11DataAdapter.InsertCommand.Parameters.AddWithValue("@fnote", fnote(i))
            v11DataAdapter.InsertCommand.Parameters.AddWithValue("@fuserid", fuserid(i))
            v11DataAdapter.InsertCommand.Parameters.AddWithValue("@ftypename", ftypename(i))
            v11Connection.Open()
            v11DataAdapter.InsertCommand.ExecuteNonQuery()
            v11Connection.Close()
        Next
        v11DataAdapter.InsertCommand.Parameters.Clear()
        ' this updates the no of record in the database
        v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbOFFICE SET f_norecords='" & nrows & "', frpt_fromdate='" & dateFrom.Value & _
        "', frpt_todate='" & dateTo.Value & "' WHERE f_id= 100"
        v11Connection.Open()
        v11DataAdapter.UpdateCommand.ExecuteNonQuery()
        v11Connection.Close()
    End Sub
#End Region
End Class
