' Prepares the report form on load and then runs a one-off sync of today's sales from a second
' database into tbCYBER. Load sets the main connection, fills the type combo boxes, sets
' placeholder texts and a date range covering today, and only then calls SyncCyberSales. The sync
' reuses a single v11DataAdapter and v11DataSet, swapping command text and parameters between
' queries. It keeps running totals in shared ccp_* fields and net_amount. Any exception inside the
' sync is swallowed after closing the connection.
Partial Public Class frmReport
    Inherits System.Windows.Forms.Form

    Private Sub frmReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set before any query runs, so every later fill and command in this form targets the
        ' configured database.
        v11Connection.ConnectionString = My.Settings._dbcon
        Me.Text = "[" + BRAVELIO_MONEY_BAG_CLIENT + "]"
        GET_USER()
        GET_MISCELLANEOUS_TYPE()
        GET_EXPENSE_TYPE()
        GET_MYSHOP_TYPE()
        GET_STOCK_TYPE()
        cmbStockType.Text = "< Select Stock Type >"
        cmbMiscellaneousType.Text = "< Select Miscellaneous Type >"
        cmbExpenseType.Text = "< Select Expense Type >"
        cmbMyShopType.Text = "< Select My Shop Type >"
        cmbFinancials.Text = "< Select Report to run >"
        cmbSelectReport.Text = "< Select Report to Run >"
        dateFrom.Value = Today
        ' Gives the last second of today as the upper bound: Today is 00:00, plus one day, minus
        ' one second, is 23:59:59 of the same day.
        dateTo.Value = Today.AddDays(1).AddSeconds(-1)
        frmLoad = False
        ' Runs last, after the controls are filled, so a sync failure cannot leave the combo boxes
        ' empty.
        SyncCyberSales()
    End Sub
#Region "Manually call Cyber Sales Sync here"
    Private Sub SyncCyberSales()
        Try
            ' Reset drops earlier tables and schema, so Tables(0) below is the result of this
            ' query alone.
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbCYBEROPTION"
            v11DataAdapter.Fill(v11DataSet)
            Dim tbCyberOption As DataTable
            tbCyberOption = v11DataSet.Tables(0)
            Dim pc_version As Integer = 0
            Dim pc_size As Integer = 0
            ' Reads the first row by column position: option text, version, size. An empty
            ' tbCYBEROPTION throws here, which lands in the Catch and skips the whole sync.
            cyberOption = Convert.ToString(tbCyberOption.Rows(0).Item(0))
            pc_version = Convert.ToInt16(tbCyberOption.Rows(0).Item(1))
            pc_size = Convert.ToInt16(tbCyberOption.Rows(0).Item(2))
            If cyberOption = "Off" Then
                Exit Sub
            End If

            ' Picks one of four connection strings. For example, version 5 and size 32 gives
            ' _dbccp5, and version 6 with size 64 gives _dbccp6_alt. Any version other than 5
            ' takes the second branch.
            If pc_version = 5 Then
                If pc_size = 32 Then
                    ccpConnection.ConnectionString = My.Settings._dbccp5
                Else
                    ccpConnection.ConnectionString = My.Settings._dbccp5_alt
                End If
            Else
                If pc_size = 32 Then
                    ccpConnection.ConnectionString = My.Settings._dbccp6
                Else
                    ccpConnection.ConnectionString = My.Settings._dbccp6_alt
                End If
            End If

            ccpDataSet.Reset()
            ccpDataAdapter.SelectCommand.CommandText = "SELECT AMOUNT, DISCOUNT, TAX1, TAX2, TAX3, DATETIME FROM SALES WHERE DATETIME LIKE ?"
            ccpDataAdapter.SelectCommand.Parameters.Clear()
            ' The pattern is today's date turned into text in the current culture, wrapped in %,
            ' so LIKE matches any DATETIME whose text contains that date.
            ccpDataAdapter.SelectCommand.Parameters.AddWithValue("@DATETIME", "%" & Date.Today & "%")
            ccpDataAdapter.Fill(ccpDataSet)
            ccpDataAdapter.SelectCommand.Parameters.Clear()
            Dim tbAmount As DataTable
            tbAmount = ccpDataSet.Tables(0)
            Dim row_count As Integer = 0
            row_count = tbAmount.Rows.Count
            Dim Ctr As Integer
            ' Totals are zeroed before the empty check. With no sales today the sub exits, writes
            ' nothing, and also skips the currency load at the end.
            ccp_ftimecode = 0 : ccp_fdiscount = 0 : ccp_ftax1 = 0 : ccp_ftax2 = 0 : ccp_ftax3 = 0
            If row_count = 0 Then
                Exit Sub
            End If

            For Ctr = 0 To row_count - 1
                ' Columns are read by position from the SELECT list: AMOUNT, DISCOUNT, TAX1, TAX2,
                ' TAX3.
                ccp_ftimecode += Convert.ToDouble(tbAmount.Rows(Ctr).Item(0))
                ccp_fdiscount += Convert.ToDouble(tbAmount.Rows(Ctr).Item(1))
                ccp_ftax1 += Convert.ToDouble(tbAmount.Rows(Ctr).Item(2))
                ccp_ftax2 += Convert.ToDouble(tbAmount.Rows(Ctr).Item(3))
                ccp_ftax3 += Convert.ToDouble(tbAmount.Rows(Ctr).Item(4))
            Next
            Dim fidval As Integer = 99999
            Dim ctr_2 As Integer
            Dim tbfid As DataTable
            ' Probes CYBER1, CYBER2 and so on, one query each, and takes the first id with no row.
            ' If every id up to CYBER99999 exists, ccp_fid keeps whatever value it held before.
            For ctr_2 = 1 To fidval
                ' Clear keeps the table and schema but drops rows, so Tables(0) stays valid across
                ' iterations.
                v11DataSet.Clear()
                v11DataAdapter.SelectCommand.CommandText = "SELECT fid FROM tbCYBER WHERE fid = ?"
                v11DataAdapter.SelectCommand.Parameters.Clear()
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("@fid", "CYBER" & ctr_2)
                v11DataAdapter.Fill(v11DataSet)
                v11DataAdapter.SelectCommand.Parameters.Clear()
                tbfid = v11DataSet.Tables(0)
                If tbfid.Rows.Count = 0 Then
                    ccp_fid = "CYBER" & ctr_2
                    Exit For
                End If
            Next
            ' An empty app user id leaves ccp_fuserid at its previous value.
            If fappuserid <> "" Then
                ccp_fuserid = fappuserid
            End If
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbCYBER WHERE fdate LIKE ?"
            v11DataAdapter.SelectCommand.Parameters.Clear()
            v11DataAdapter.SelectCommand.Parameters.AddWithValue("@fdate", "%" & Date.Today & "%")
            v11DataAdapter.Fill(v11DataSet)
            v11DataAdapter.SelectCommand.Parameters.Clear()
            Dim tbCheckAdd As DataTable
            tbCheckAdd = v11DataSet.Tables(0)
            Dim ftemp_notes As String
            ftemp_notes = "Auto"
            Dim fcheck_id As String
            ' Exactly one row dated today is updated, and no row means an insert. Two or more rows
            ' match neither branch, so nothing is written.
            If tbCheckAdd.Rows.Count = 1 Then
                ' Example: amount 100, discount 10, taxes 5, 3 and 2 give 100 - 10 + 5 + 3 + 2 =
                ' 100.
                net_amount = ccp_ftimecode - ccp_fdiscount + ccp_ftax1 + ccp_ftax2 + ccp_ftax3
                fcheck_id = Convert.ToString(tbCheckAdd.Rows(0).Item(0))
                ' The ? placeholders are bound by position, so the AddWithValue calls must follow
                ' the order of the ? marks. The parameter names do not decide the binding. Both
                ' ftimecode and fnettotal receive net_amount.
                v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbCYBER SET ftimecode=?,fdiscount=?, fnote=?, ftax=?, fnettotal=?, fuserid=? WHERE fid= ?"
                v11DataAdapter.UpdateCommand.Parameters.Clear()
                v11DataAdapter.UpdateCommand.Parameters.AddWithValue("@ftimecode", CStr(net_amount))
                v11DataAdapter.UpdateCommand.Parameters.AddWithValue("@fdiscount", CStr(ccp_fdiscount))
                v11DataAdapter.UpdateCommand.Parameters.AddWithValue("@fnote", ftemp_notes)
                v11DataAdapter.UpdateCommand.Parameters.AddWithValue("@ftax", CStr(ccp_ftax1 + ccp_ftax2 + ccp_ftax3))
                v11DataAdapter.UpdateCommand.Parameters.AddWithValue("@fnettotal", CStr(net_amount))
                v11DataAdapter.UpdateCommand.Parameters.AddWithValue("@fuserid", ccp_fuserid & "")
                v11DataAdapter.UpdateCommand.Parameters.AddWithValue("@fid", fcheck_id)
                ' The connection is held open only for the single execute.
                v11Connection.Open()
                v11DataAdapter.UpdateCommand.ExecuteNonQuery()
                v11Connection.Close()
                v11DataAdapter.UpdateCommand.Parameters.Clear()
                Dim rndlog As System.Random = New System.Random
                ' Next(1, 20) returns 1 to 19, so an update is logged on about one load in
                ' nineteen, and only when logging is "Yes".
                If rndlog.Next(1, 20) = 5 Then
                    If floggingstatus = "Yes" Then
                        Dim fcaption As String
                        fcaption = Today.Date & " cyber sales updated (auto), ID: " & fcheck_id
                        v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime, " & " fdate)VALUES(? , ? , ? , ? , ?)"
                        v11DataAdapter.InsertCommand.Parameters.Clear()
                        v11DataAdapter.InsertCommand.Parameters.AddWithValue("@fuserid", fappuserid & "")
                        v11DataAdapter.InsertCommand.Parameters.AddWithValue("@factivity", fcaption)
                        v11DataAdapter.InsertCommand.Parameters.AddWithValue("@famtinvolved", CStr(net_amount))
                        v11DataAdapter.InsertCommand.Parameters.AddWithValue("@ftime", Now.ToShortTimeString)
                        v11DataAdapter.InsertCommand.Parameters.AddWithValue("@fdate", CStr(Now.Date))
                        v11Connection.Open()
                        v11DataAdapter.InsertCommand.ExecuteNonQuery()
                        v11Connection.Close()
                        v11DataAdapter.InsertCommand.Parameters.Clear()
                    End If
                End If

            ElseIf tbCheckAdd.Rows.Count = 0 Then
                ' The insert uses the free id found by the probe loop above.
                net_amount = ccp_ftimecode - ccp_fdiscount + ccp_ftax1 + ccp_ftax2 + ccp_ftax3
                v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbCYBER(fid,ftimecode,fdate,fuserid,fnote,fdiscount,ftax,fnettotal)" _
            & "VALUES(? , ? , ? , ? , ? , ? , ? , ?)"
                v11DataAdapter.InsertCommand.Parameters.Clear()
                v11DataAdapter.InsertCommand.Parameters.AddWithValue("@fid", ccp_fid & "")
                v11DataAdapter.InsertCommand.Parameters.AddWithValue("@ftimecode", CStr(net_amount))
                v11DataAdapter.InsertCommand.Parameters.AddWithValue("@fdate", CStr(Now.Date))
                v11DataAdapter.InsertCommand.Parameters.AddWithValue("@fuserid", ccp_fuserid & "")
                v11DataAdapter.InsertCommand.Parameters.AddWithValue("@fnote", ftemp_notes)
                v11DataAdapter.InsertCommand.Parameters.AddWithValue("@fdiscount", CStr(ccp_fdiscount))
                v11DataAdapter.InsertCommand.Parameters.AddWithValue("@ftax", CStr(ccp_ftax1 + ccp_ftax2 + ccp_ftax3))
                v11DataAdapter.InsertCommand.Parameters.AddWithValue("@fnettotal", CStr(net_amount))
                v11Connection.Open()
                v11DataAdapter.InsertCommand.ExecuteNonQuery()
                v11Connection.Close()
                v11DataAdapter.InsertCommand.Parameters.Clear()
                ' Unlike the update path, every insert is logged whenever logging is "Yes".
                If floggingstatus = "Yes" Then
                    Dim factivity As String
                    factivity = Today.Date & " cyber sales added (auto), ID: " & ccp_fid
                    v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime, " & " fdate)VALUES(? , ? , ? , ? , ?)"
                    v11DataAdapter.InsertCommand.Parameters.Clear()
                    v11DataAdapter.InsertCommand.Parameters.AddWithValue("@fuserid", fappuserid & "")
                    v11DataAdapter.InsertCommand.Parameters.AddWithValue("@factivity", factivity)
                    v11DataAdapter.InsertCommand.Parameters.AddWithValue("@famtinvolved", CStr(net_amount))
                    v11DataAdapter.InsertCommand.Parameters.AddWithValue("@ftime", Now.ToShortTimeString)
                    v11DataAdapter.InsertCommand.Parameters.AddWithValue("@fdate", CStr(Now.Date))
                    v11Connection.Open()
                    v11DataAdapter.InsertCommand.ExecuteNonQuery()
                    v11Connection.Close()
                    v11DataAdapter.InsertCommand.Parameters.Clear()
                End If
            End If

            v11DataSet.Reset()
            ' Only reached when the sync gets past both early exits. Columns 2 and 4 of the first
            ' currency row fill the shared curMs and curSs.
            v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbCURRENCY"
            v11DataAdapter.Fill(v11DataSet)
            Dim tbCURR As DataTable
            tbCURR = v11DataSet.Tables(0)
            curMs = Convert.ToString(tbCURR.Rows(0).Item(2))
            curSs = Convert.ToString(tbCURR.Rows(0).Item(4))

        Catch ex As Exception
            ' Closing only when the connection is open covers a failure between Open and Close.
            ' The exception itself is discarded.
            If v11Connection.State = ConnectionState.Open Then v11Connection.Close()
        End Try
    End Sub
#End Region
End Class
