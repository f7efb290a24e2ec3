' Copies report data from source tables (activity log, stock, purchases, or a financial table
' chosen at run time) into matching report tables, then stores the copied row count and date range
' in the tbOFFICE row whose f_id is 100. Each routine resets the shared v11DataSet and fills it
' through v11DataAdapter's select command, filtering by the user pattern and the two date pickers.
' It then copies the columns by position into local arrays and inserts them one row at a time
' through the adapter's insert command, opening and closing v11Connection around each statement.
' BindParameters supplies the values for every command in placeholder order. Display_Rpt also
' writes an activity log entry when logging is on, and points the Crystal Reports viewer at a .rpt
' file named after the chosen financial report.
#Region "Imports Statements"
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports TelteNia.dmdModule
Imports System.Text 'This will work with strings
#End Region

Partial Public Class frmReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The parameter list is cleared first so one adapter command can be reused for every
    ''' statement. Values are added in the order given because OleDb "?" placeholders bind by
    ''' position, not by name, so the argument order must match the placeholders in the SQL text.
    ''' </summary>
    Private Shared Sub BindParameters(ByVal cmd As OleDbCommand, ByVal ParamArray values() As Object)
        cmd.Parameters.Clear()
        For Each value As Object In values
            ' Nothing becomes DBNull.Value, so a missing value is stored as a database NULL.
            If value Is Nothing Then
                cmd.Parameters.AddWithValue("?", DBNull.Value)
            ElseIf TypeOf value Is DateTime Then
                ' DateTime values are bound with an explicit OleDbType.Date instead of the type
                ' AddWithValue would infer from the value.
                cmd.Parameters.Add("?", OleDbType.Date).Value = value
            Else
                ' Every other value takes its OleDb type from its runtime type, so an Integer
                ' count binds as a number and a String binds as text.
                cmd.Parameters.AddWithValue("?", value)
            End If
        Next
    End Sub

    ''' <summary>
    ''' This is the only routine here wrapped in Try. On any failure it closes the connection if it
    ''' is open and shows the message. Rows inserted into rptLOG before the failure stay there.
    ''' </summary>
    Private Sub FETCH_LOG()
        Try
            ' Reset drops the tables and schema left by the previous query, so Tables(0) below is
            ' this query's result.
            v11DataSet.Reset()
            'SEARCH
            v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbLOG WHERE fuserid LIKE ? and fdate >= ? and fdate <= ? ORDER BY flogid ASC"
            ' The user ID in the combo text alone is matched, and an empty selection matches
            ' every user. Both date bounds are inclusive and carry the picker's time of
            ' day.
            BindParameters(v11DataAdapter.SelectCommand, USER_PATTERN(cmbUserID.Text), dateFrom.Value, dateTo.Value)

            v11DataAdapter.Fill(v11DataSet)
            Dim tbl As DataTable = v11DataSet.Tables(0)
            ' With no matching rows recNo is 0, the arrays are declared with upper bound -1
            ' (empty), and both loops are skipped. The tbOFFICE update still runs and stores 0.
            Dim recNo As Integer = tbl.Rows.Count

            Dim iLogID(recNo - 1) As Integer
            Dim iuserid(recNo - 1) As String
            Dim iactivity(recNo - 1) As String
            Dim iamtinvolved(recNo - 1) As Double
            Dim iTime(recNo - 1) As DateTime
            Dim idate(recNo - 1) As DateTime

            For ctr As Integer = 0 To (recNo - 1)
                ' Columns are read by ordinal (0 id, 1 user, 2 activity, 3 amount, 4 time, 8
                ' date), so this depends on the column order of tbLOG; columns 5 to 7 are not
                ' copied.
                iLogID(ctr) = Convert.ToInt32(tbl.Rows(ctr).Item(0))
                iuserid(ctr) = Convert.ToString(tbl.Rows(ctr).Item(1))
                iactivity(ctr) = Convert.ToString(tbl.Rows(ctr).Item(2))
                iamtinvolved(ctr) = Convert.ToDouble(tbl.Rows(ctr).Item(3))
                iTime(ctr) = Convert.ToDateTime(tbl.Rows(ctr).Item(4))
                idate(ctr) = Convert.ToDateTime(tbl.Rows(ctr).Item(8))
            Next


            ' The connection is opened only for each single insert and closed straight after, so
            ' it is closed between rows.
            For ctr As Integer = 0 To (recNo - 1)
                v11DataAdapter.InsertCommand.CommandText = "INSERT INTO rptLOG(flogid,fuserid,factivity,famtinvolved,ftime,fdate)" &
                "VALUES(? , ?, ?, ?, ?, ?)"
                BindParameters(v11DataAdapter.InsertCommand, iLogID(ctr), iuserid(ctr), iactivity(ctr), iamtinvolved(ctr), iTime(ctr), idate(ctr))
                v11Connection.Open()
                v11DataAdapter.InsertCommand.ExecuteNonQuery()
                v11Connection.Close()
            Next
            ' The count and both picker values go into the fixed tbOFFICE row so they are kept
            ' alongside the report rows just written.
            v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbOFFICE SET f_norecords=?, frpt_fromdate=?, frpt_todate=? WHERE f_id= 100"
            BindParameters(v11DataAdapter.UpdateCommand, recNo, dateFrom.Value, dateTo.Value)
            v11Connection.Open()
            v11DataAdapter.UpdateCommand.ExecuteNonQuery()
            v11Connection.Close()
        Catch ex As Exception
            If v11Connection.State = ConnectionState.Open Then v11Connection.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This routine has no Try block, so any database or conversion error propagates to the caller
    ''' with the connection possibly left open.
    ''' </summary>
    Private Sub FETCH_STOCK_RE_ORDER()
        v11DataSet.Reset()
        'SEARCH
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbStock WHERE fuserid LIKE ? and fdate >= ? and fdate <= ? ORDER BY freorderlevel ASC"
        BindParameters(v11DataAdapter.SelectCommand, USER_PATTERN(cmbUserID.Text), dateFrom.Value, dateTo.Value)
        v11DataAdapter.Fill(v11DataSet)
        Dim tbl As DataTable = v11DataSet.Tables(0)
        Dim recNo As Integer = tbl.Rows.Count()
        Dim ir As Integer = 0

        ' The i-prefixed arrays hold every fetched row. The f-prefixed arrays hold only the rows
        ' that pass the reorder test, packed at the front and counted by ir. Both sets are sized
        ' recNo because at most every row can qualify.
        Dim istockid(recNo - 1) As String
        Dim ifstocktype(recNo - 1) As Integer
        Dim ifstocksold(recNo - 1) As Integer
        Dim ifstockremaining(recNo - 1) As Integer
        Dim ifstockamt(recNo - 1) As Double
        Dim ifreorderlevel(recNo - 1) As Integer
        Dim ifuserid(recNo - 1) As String
        Dim idate(recNo - 1) As DateTime
        Dim iST(recNo - 1) As String

        Dim fstockid(recNo - 1) As String
        Dim fstocktype(recNo - 1) As Integer
        Dim fstocksold(recNo - 1) As Integer
        Dim fstockremaining(recNo - 1) As Integer
        Dim fstockamt(recNo - 1) As Double
        Dim freorderlevel(recNo - 1) As Integer
        Dim fuserid(recNo - 1) As String
        Dim fdate(recNo - 1) As DateTime
        Dim fst(recNo - 1) As String

        For ctr As Integer = 0 To (recNo - 1)
            istockid(ctr) = Convert.ToString(tbl.Rows(ctr).Item(0))
            ' Convert.ToInt64 yields a Long that is narrowed on assignment into an Integer array,
            ' which by default raises OverflowException for values outside the Integer range.
            ifstocktype(ctr) = Convert.ToInt64(tbl.Rows(ctr).Item(1))
            ifstocksold(ctr) = Convert.ToInt64(tbl.Rows(ctr).Item(2))
            ifstockremaining(ctr) = Convert.ToInt64(tbl.Rows(ctr).Item(3))
            ifstockamt(ctr) = Convert.ToDouble(tbl.Rows(ctr).Item(4))
            ifreorderlevel(ctr) = Convert.ToInt64(tbl.Rows(ctr).Item(5))
            idate(ctr) = Convert.ToDateTime(tbl.Rows(ctr).Item(6))
            ifuserid(ctr) = Convert.ToString(tbl.Rows(ctr).Item(8))
            iST(ctr) = Convert.ToString(tbl.Rows(ctr).Item(7))

            ' A row qualifies when remaining stock is at or below its reorder level. For example,
            ' remaining 5 with level 5 is kept, while remaining 6 with level 5 is skipped. Kept
            ' rows stay in ascending freorderlevel order because ir only grows.
            If (ifstockremaining(ctr) <= ifreorderlevel(ctr)) Then
                ' The qualifying row is read again from the DataTable rather than copied from the
                ' i-prefixed arrays. The values are the same.
                fstockid(ir) = Convert.ToString(tbl.Rows(ctr).Item(0))
                fstocktype(ir) = Convert.ToInt64(tbl.Rows(ctr).Item(1))
                fstocksold(ir) = Convert.ToInt64(tbl.Rows(ctr).Item(2))
                fstockremaining(ir) = Convert.ToInt64(tbl.Rows(ctr).Item(3))
                fstockamt(ir) = Convert.ToDouble(tbl.Rows(ctr).Item(4))
                freorderlevel(ir) = Convert.ToInt64(tbl.Rows(ctr).Item(5))
                fdate(ir) = Convert.ToDateTime(tbl.Rows(ctr).Item(6))
                fuserid(ir) = Convert.ToString(tbl.Rows(ctr).Item(8))
                fst(ir) = Convert.ToString(tbl.Rows(ctr).Item(7))
                ir += 1
            End If

        Next

        ' Only the first ir entries are filled, so the loop stops there and the unused default
        ' entries are never inserted.
        For ctr As Integer = 0 To (ir - 1)
            'insert into report table
            v11DataAdapter.InsertCommand.CommandText = "INSERT INTO rptStockType(fstockid,ftotalstock,fstocksold,fstockremaining,fstockamt,freorderlevel,fdate,fuserid,fst)" &
            "VALUES(? , ?, ?, ?, ?, ?, ?, ?, ?)"
            ' The stock type from column 1 is written into the ftotalstock column of rptStockType.
            BindParameters(v11DataAdapter.InsertCommand, fstockid(ctr), fstocktype(ctr), fstocksold(ctr), fstockremaining(ctr), fstockamt(ctr),
            freorderlevel(ctr), fdate(ctr), fuserid(ctr), fst(ctr))
            v11Connection.Open()
            v11DataAdapter.InsertCommand.ExecuteNonQuery()
            v11Connection.Close()

        Next

        v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbOFFICE SET f_norecords=?, frpt_fromdate=?, frpt_todate=? WHERE f_id= 100"
        ' Unlike the other routines, this stores the filtered count ir, not recNo. For example, 10
        ' fetched rows with 3 at or below reorder level store 3.
        BindParameters(v11DataAdapter.UpdateCommand, ir, dateFrom.Value, dateTo.Value)
        v11Connection.Open()
        v11DataAdapter.UpdateCommand.ExecuteNonQuery()
        v11Connection.Close()

    End Sub

    ''' <summary>
    ''' Filters and sorts by the purchase date fpDate. Columns 0 to 7 are copied across in the same
    ''' order they are read.
    ''' </summary>
    Private Sub FETCH_STOCK_PURCHASES()
        v11DataSet.Reset()
        'SEARCH
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbPurchases WHERE fuserid LIKE ? and fpDate >= ? and fpDate <= ? ORDER BY fpDate ASC"
        BindParameters(v11DataAdapter.SelectCommand, USER_PATTERN(cmbUserID.Text), dateFrom.Value, dateTo.Value)
        v11DataAdapter.Fill(v11DataSet)
        Dim tbl As DataTable = v11DataSet.Tables(0)
        Dim recNo As Integer = tbl.Rows.Count()

        Dim fpID(recNo - 1) As Integer
        Dim stockid(recNo - 1) As String
        Dim fpDate(recNo - 1) As DateTime
        Dim fpQty(recNo - 1) As Integer
        Dim fpAmount(recNo - 1) As Double
        Dim fpCarriageInward(recNo - 1) As Double
        Dim fpTotalAmount(recNo - 1) As Double
        Dim fuserid(recNo - 1) As String

        For ctr As Integer = 0 To (recNo - 1)
            ' As with the stock routine, the Long from Convert.ToInt64 is narrowed into Integer
            ' arrays for the id and quantity.
            fpID(ctr) = Convert.ToInt64(tbl.Rows(ctr).Item(0))
            stockid(ctr) = Convert.ToString(tbl.Rows(ctr).Item(1))
            fpDate(ctr) = Convert.ToDateTime(tbl.Rows(ctr).Item(2))
            fpQty(ctr) = Convert.ToInt64(tbl.Rows(ctr).Item(3))
            fpAmount(ctr) = Convert.ToDouble(tbl.Rows(ctr).Item(4))
            fpCarriageInward(ctr) = Convert.ToDouble(tbl.Rows(ctr).Item(5))
            fpTotalAmount(ctr) = Convert.ToDouble(tbl.Rows(ctr).Item(6))
            fuserid(ctr) = Convert.ToString(tbl.Rows(ctr).Item(7))
        Next

        For ctr As Integer = 0 To (recNo - 1)
            'insert into report table
            v11DataAdapter.InsertCommand.CommandText = "INSERT INTO rptPurchases(fpID,fstockid,fpDate,fpQty,fpAmount,fpCarriageInward,fpTotalAmount,fuserid)" &
            "VALUES(? , ?, ?, ?, ?, ?, ?, ?)"
            BindParameters(v11DataAdapter.InsertCommand, fpID(ctr), stockid(ctr), fpDate(ctr), fpQty(ctr), fpAmount(ctr),
            fpCarriageInward(ctr), fpTotalAmount(ctr), fuserid(ctr))
            v11Connection.Open()
            v11DataAdapter.InsertCommand.ExecuteNonQuery()
            v11Connection.Close()

        Next

        v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbOFFICE SET f_norecords=?, frpt_fromdate=?, frpt_todate=? WHERE f_id= 100"
        BindParameters(v11DataAdapter.UpdateCommand, recNo, dateFrom.Value, dateTo.Value)
        v11Connection.Open()
        v11DataAdapter.UpdateCommand.ExecuteNonQuery()
        v11Connection.Close()
    End Sub

    ''' <summary>
    ''' my_table and my_rpt_table are joined into the SQL text because table names cannot be bound
    ''' as parameters, so both must name tables that have the f_ columns used here.
    ''' </summary>
    Private Sub Display_Rpt()
        v11DataSet.Reset()
        'SEARCH
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM " & my_table & " WHERE f_USERID LIKE ? and F_DATE >= ? and F_DATE <= ? ORDER BY F_DATE ASC"
        BindParameters(v11DataAdapter.SelectCommand, USER_PATTERN(cmbUserID.Text), dateFrom.Value, dateTo.Value)
        v11DataAdapter.Fill(v11DataSet)
        Dim tbl As DataTable = v11DataSet.Tables(0)
        Dim recNo As Integer = tbl.Rows.Count()

        Dim ID(recNo - 1) As Integer
        Dim fDESC(recNo - 1) As String
        Dim fDATE(recNo - 1) As DateTime
        Dim fAMOUNT(recNo - 1) As Double
        Dim fUSERID(recNo - 1) As String
        Dim fNAME(recNo - 1) As String

        For ctr As Integer = 0 To (recNo - 1)
            ' ID is an Integer array, so the string from column 0 is converted back to a number on
            ' assignment, and a non-numeric id raises InvalidCastException.
            ID(ctr) = Convert.ToString(tbl.Rows(ctr).Item(0))
            fDESC(ctr) = Convert.ToString(tbl.Rows(ctr).Item(1))
            fDATE(ctr) = Convert.ToDateTime(tbl.Rows(ctr).Item(2))
            fAMOUNT(ctr) = Convert.ToDouble(tbl.Rows(ctr).Item(3))
            fUSERID(ctr) = Convert.ToString(tbl.Rows(ctr).Item(4))
            fNAME(ctr) = Convert.ToString(tbl.Rows(ctr).Item(5))
        Next
        'inserting into the report table
        For ctr As Integer = 0 To (recNo - 1)
            v11DataAdapter.InsertCommand.CommandText = "INSERT INTO " & my_rpt_table & "(f_ID,f_DESC,f_DATE,f_AMOUNT,f_USERID,f_NAME)" &
            "VALUES(? , ?, ?, ?, ?, ?)"
            BindParameters(v11DataAdapter.InsertCommand, ID(ctr), fDESC(ctr), fDATE(ctr), fAMOUNT(ctr), fUSERID(ctr), fNAME(ctr))
            v11Connection.Open()
            v11DataAdapter.InsertCommand.ExecuteNonQuery()
            v11Connection.Close()
        Next

        v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbOFFICE SET f_norecords=?, frpt_fromdate=?, frpt_todate=? WHERE f_id= 100"
        BindParameters(v11DataAdapter.UpdateCommand, recNo, dateFrom.Value, dateTo.Value)
        v11Connection.Open()
        v11DataAdapter.UpdateCommand.ExecuteNonQuery()
        v11Connection.Close()
        v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbOFFICE SET f_norecords=?, frpt_fromdate=?, frpt_todate=? WHERE f_id= 100"
        BindParameters(v11DataAdapter.UpdateCommand, recNo, dateFrom.Value, dateTo.Value)
        v11Connection.Open()
        v11DataAdapter.UpdateCommand.ExecuteNonQuery()
        v11Connection.Close()

        ' The log entry is written only when floggingstatus equals "Yes" exactly under the default
        ' binary string comparison. The user recorded is fappuserid, not the combo selection.
        If floggingstatus = "Yes" Then
            ' For example, a cmbFinancials selection of "Expenses" logs the activity "Expenses
            ' Report ran" with amount 0.
            Dim iactivity As String = cmbFinancials.Text & " Report ran"
            Dim iamtinvolved As Double = 0
            v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)" &
            "VALUES(? , ? , ? , ? , ?)"
            ' The time and date are passed as strings, so they bind as text rather than through
            ' the Date branch, and the database converts them on insert.
            BindParameters(v11DataAdapter.InsertCommand, fappuserid, iactivity, iamtinvolved, Now.ToShortTimeString, CStr(Now))
            v11Connection.Open()
            v11DataAdapter.InsertCommand.ExecuteNonQuery()
            v11Connection.Close()
        End If

        ' The report file name is built from the combo text, so a selection "Sales" loads
        ' _Sales.rpt from the fixed report folder. Refresh reloads the viewer with that source,
        ' and Zoom(90) shows it at 90 percent.
        CryRptView.ReportSource = "C:\Bravelio Money Bag\v6\Report\_rpt\_" & cmbFinancials.Text & ".rpt"
        CryRptView.Refresh()
        CryRptView.Zoom(90)

    End Sub
End Class
