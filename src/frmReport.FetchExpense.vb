Imports System.Data.OleDb
Imports System.Convert
Imports System.Math


Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource


Partial Public Class frmReport
    Inherits System.Windows.Forms.Form

    Private Sub FETCH_EXPENSE_SALES()

        Dim v11Command As System.Data.OleDb.OleDbCommand

        ' Reset drops the earlier tables and schema, so Tables(0) below holds only this query's
        ' rows instead of rows added to a previous fill.
        v11DataSet.Reset()                                                           'Reset content of the defined object v11DataSet
        v11Command = v11DataAdapter.SelectCommand                                     'Pick sql command found in v11DataAdapter
        ' The pattern is the chosen user alone; empty text gives "%", which matches every user.
        ' Ordering by date and time sets the order of the running total.
        v11Command.CommandText = "SELECT * FROM tbEXPENSE WHERE fuserid LIKE '" _
                                    & Replace(USER_PATTERN(cmbUserID.Text), "'", "''") _
                                    & "' and fdate >= #" & JET_DATE(dateFrom.Value) _
                                    & "# and fdate <= #" & JET_DATE(dateTo.Value) _
                                    & "# ORDER BY fdate, ftime ASC"

        ' Fill opens and closes the connection itself when it is closed.
        v11DataAdapter.Fill(v11DataSet)                                                   'Place v11Command content into v11Dataset for 
        ' easy access. Much like sql cursor...   
        'v11Dataset now holds tbEXPENSE records...

        Dim expenseTable As System.Data.DataTable
        expenseTable = v11DataSet.Tables(0)                                                       'Create a datatable object

        Dim noOfRecords As Integer
        noOfRecords = expenseTable.Rows.Count

        '<*>----  Define arrays to hold the values of respective table fields
        Dim w_expenseid_a(noOfRecords - 1) As String                           'String
        Dim w_expense_a(noOfRecords - 1) As Double                               'Double
        Dim w_expensetypeid_a(noOfRecords - 1) As Int16                         'Integer
        Dim w_userid_a(noOfRecords - 1) As String
        Dim w_expenseitemno_a(noOfRecords - 1) As Int16
        Dim w_f_net_a(noOfRecords - 1) As DateTime
        Dim w_date_a(noOfRecords - 1) As DateTime
        Dim w_time_a(noOfRecords - 1) As String

        '<*>----  Declare other helper arrays -------
        Dim w_cumexpense_a(noOfRecords - 1) As Double

        '<*>----  Fetch the records from mass storage..
        Dim w_cumexpense As Double
        Dim i As Integer
        For i = 0 To noOfRecords - 1
            w_expenseid_a(i) = Convert.ToString(expenseTable.Rows(i).Item(0))           'pick from col0 of experm table
            w_expense_a(i) = Convert.ToDouble(expenseTable.Rows(i).Item(1))
            w_expensetypeid_a(i) = Convert.ToInt16(expenseTable.Rows(i).Item(2))
            w_date_a(i) = Convert.ToDateTime(expenseTable.Rows(i).Item(3))
            w_time_a(i) = Convert.ToString(expenseTable.Rows(i).Item(4))
            w_userid_a(i) = Convert.ToString(expenseTable.Rows(i).Item(7))
            w_expenseitemno_a(i) = Convert.ToInt16(expenseTable.Rows(i).Item(5))
            w_f_net_a(i) = Convert.ToDateTime(expenseTable.Rows(i).Item(8))
            ' Running total in fetch order, e.g. expenses 10, 25, 5 give 10, 35, 40.
            w_cumexpense += w_expense_a(i)
            w_cumexpense_a(i) = w_cumexpense
        Next

        ' **********LOAD THE RECORDS IN  ACCEPTS RECORDS IN COLUMN FORMAT
        Dim J As Integer
        ' rptExpense is not emptied here; each run adds its rows to what the table already holds.
        For J = 0 To noOfRecords - 1
            v11Command = v11DataAdapter.InsertCommand
            v11Command.CommandText = "INSERT INTO rptExpense(fexpenseid,fexpense," _
                                    & "fexpensetypeid,fdate,ftime,fuserid,fexpenseitemno,ftypename,f_net)" _
                                    & "VALUES('" & Replace(w_expenseid_a(J), "'", "''") _
                                    & "' , '" & w_expense_a(J) _
                                    & "', '" & w_expensetypeid_a(J) _
                                    & "', '" & w_date_a(J) _
                                    & "', '" & w_f_net_a(J) _
                                    & "', '" & Replace(w_time_a(J), "'", "''") _
                                    & "', '" & w_expenseitemno_a(J) _
                                    & "', '" & Replace(w_userid_a(J), "'", "''") _
                                    & "', '" & w_cumexpense_a(J) _
                                    & "')"
            ' ExecuteNonQuery needs an open connection, so it is opened and closed around each
            ' insert.
            v11Connection.Open()
            v11DataAdapter.InsertCommand.ExecuteNonQuery()
            v11Connection.Close()
        Next

        '<*>-----Updates report range in tbOffice
        Dim v11roweffected As Integer
        ' Only the row with f_id 100 holds the report range and count.
        v11Command = v11DataAdapter.UpdateCommand
        v11Command.CommandText = "UPDATE tbOFFICE " _
                                & "SET f_norecords='" & noOfRecords _
                                & "', frpt_fromdate='" & dateFrom.Value _
                                & "', frpt_todate='" & dateTo.Value _
                                & "' WHERE f_id= 100"
        v11Connection.Open()
        v11roweffected = v11DataAdapter.UpdateCommand.ExecuteNonQuery()
        v11Connection.Close()

    End Sub

End Class
