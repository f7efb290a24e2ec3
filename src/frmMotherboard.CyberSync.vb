Partial Public Class frmMotherboard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the ID into txtSearch and returns that same text. The parts are zero-padded and read
    ''' from one moment, so 5 March 2024 at 09:07:03 with accountType 1 gives "CY05032024090703".
    ''' </summary>
    Private Function getID()
        ' The prefixes are in the same order as the list SearchTransact uses to turn a prefix back
        ' into a service number, so accountType n and prefix n must stay in step in both places.
        Dim stamp As String = Format(Now, "ddMMyyyyHHmmss")
        If accountType = 1 Then
            txtSearch.Text = "CY" & stamp
        ElseIf accountType = 2 Then
            txtSearch.Text = "PB" & stamp
        ElseIf accountType = 3 Then
            txtSearch.Text = "PC" & stamp
        ElseIf accountType = 4 Then
            txtSearch.Text = "SC" & stamp
        ElseIf accountType = 5 Then
            txtSearch.Text = "TS" & stamp
        ElseIf accountType = 6 Then
            txtSearch.Text = "BI" & stamp
        ElseIf accountType = 7 Then
            txtSearch.Text = "LA" & stamp
        ElseIf accountType = 8 Then
            txtSearch.Text = "PH" & stamp
        ElseIf accountType = 9 Then
            txtSearch.Text = "MC" & stamp
        ElseIf accountType = 10 Then
            txtSearch.Text = "DB" & stamp
        End If

        ' If accountType is not 1 to 10, txtSearch keeps its current text and that text is
        ' returned.
        Return txtSearch.Text
    End Function

    ''' <summary>
    ''' The message is fixed text. Nothing here checks whether synchronization is actually running.
    ''' </summary>
    Private Sub NotifyCyberSales_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyCyberSales.MouseDoubleClick
        MsgBox("Synchronization of Cyber Sales is active...", MsgBoxStyle.Information, "Cyber Sales")
    End Sub

    ''' <summary>
    ''' The same sync as frmReport.SyncCyberSales, on this form's v11 and ccp objects: today's SALES
    ''' rows of the cyber-cafe database become today's tbCYBER row. The tray icon shows while
    ''' automatic cyber sales are on.
    ''' </summary>
    Private Sub SyncCyberSales()
        Try
            ' Reset drops the previous tables and schema, so Tables(0) below holds only this
            ' query's result.
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbCYBEROPTION"
            v11DataAdapter.Fill(v11DataSet)
            Dim tbCyberOption As DataTable
            tbCyberOption = v11DataSet.Tables(0)
            Dim pc_version As Integer = 0
            Dim pc_size As Integer = 0
            ' Row 0 of tbCYBEROPTION holds the switch in column 0, the version in column 1 and the
            ' size in column 2. An empty table or a value Int16 can't hold throws here, and the
            ' Catch below ends the sync without a message.
            cyberOption = Convert.ToString(tbCyberOption.Rows(0).Item(0))
            ' The icon is set before the "Off" test, so switching sync off still hides it on the
            ' next run.
            NotifyCyberSales.Visible = (cyberOption = "On")
            pc_version = Convert.ToInt16(tbCyberOption.Rows(0).Item(1))
            pc_size = Convert.ToInt16(tbCyberOption.Rows(0).Item(2))
            If cyberOption = "Off" Then
                Exit Sub
            End If

            ' Only version 5 picks the ccp5 settings, and any other version picks ccp6. Only size
            ' 32 picks the plain setting, and any other size picks _alt. For example, version 6
            ' with size 64 uses _dbccp6_alt.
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
            ' Concatenating Date.Today gives the date in this machine's short-date format, without
            ' a time part because the time is midnight. Only SALES rows whose DATETIME text
            ' contains that exact string are matched.
            ccpDataAdapter.SelectCommand.Parameters.AddWithValue("@DATETIME", "%" & Date.Today & "%")
            ccpDataAdapter.Fill(ccpDataSet)
            ' The adapters are shared by every query on the form, so parameters are cleared after
            ' each use so they don't carry into the next command.
            ccpDataAdapter.SelectCommand.Parameters.Clear()
            Dim tbAmount As DataTable
            tbAmount = ccpDataSet.Tables(0)
            Dim row_count As Integer = 0
            row_count = tbAmount.Rows.Count
            Dim Ctr As Integer
            ' The totals are zeroed before the empty check. With no sales today the method leaves
            ' at this point, so nothing is written to tbCYBER and curMs/curSs are not refreshed.
            ccp_ftimecode = 0 : ccp_fdiscount = 0 : ccp_ftax1 = 0 : ccp_ftax2 = 0 : ccp_ftax3 = 0
            If row_count = 0 Then
                Exit Sub
            End If

            For Ctr = 0 To row_count - 1
                ccp_ftimecode += Convert.ToDouble(tbAmount.Rows(Ctr).Item(0))
                ccp_fdiscount += Convert.ToDouble(tbAmount.Rows(Ctr).Item(1))
                ccp_ftax1 += Convert.ToDouble(tbAmount.Rows(Ctr).Item(2))
                ccp_ftax2 += Convert.ToDouble(tbAmount.Rows(Ctr).Item(3))
                ccp_ftax3 += Convert.ToDouble(tbAmount.Rows(Ctr).Item(4))
            Next
            ' These lines find the first free "CYBERn" key by running one query per candidate. For
            ' example, if CYBER1 and CYBER2 exist, ccp_fid becomes "CYBER3". If all 99999 are
            ' taken, ccp_fid keeps its earlier value. Only the insert branch uses the result.
            Dim fidval As Integer = 99999
            Dim ctr_2 As Integer
            Dim tbfid As DataTable
            For ctr_2 = 1 To fidval
                ' Clear empties the rows but keeps the schema, so each probe's Tables(0) holds
                ' only that probe's result.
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
            ' When fappuserid is empty, ccp_fuserid keeps whatever it held before.
            If fappuserid <> "" Then
                ccp_fuserid = fappuserid
            End If
            v11DataSet.Reset()
            ' Inserted rows get fdate = CStr(Now.Date), which is the same string as this pattern.
            ' A row added earlier today is therefore found here, and later runs update it instead
            ' of adding another.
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
            ' With exactly one row for today the totals are updated, and with none a row is
            ' inserted. With two or more rows, neither branch runs and nothing is written.
            If tbCheckAdd.Rows.Count = 1 Then
                ' Net is amount minus discount plus the three taxes. For example, 100 − 10 + 5 + 0
                ' + 0 = 95. ftimecode and fnettotal both receive this net figure.
                net_amount = ccp_ftimecode - ccp_fdiscount + ccp_ftax1 + ccp_ftax2 + ccp_ftax3
                fcheck_id = Convert.ToString(tbCheckAdd.Rows(0).Item(0))
                ' The ? marks are matched to parameters by position, so the AddWithValue calls
                ' must stay in SET/WHERE order. The parameter names only label them.
                v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbCYBER SET ftimecode=?,fdiscount=?, fnote=?, ftax=?, fnettotal=?, fuserid=? WHERE fid= ?"
                v11DataAdapter.UpdateCommand.Parameters.Clear()
                v11DataAdapter.UpdateCommand.Parameters.AddWithValue("@ftimecode", CStr(net_amount))
                v11DataAdapter.UpdateCommand.Parameters.AddWithValue("@fdiscount", CStr(ccp_fdiscount))
                v11DataAdapter.UpdateCommand.Parameters.AddWithValue("@fnote", ftemp_notes)
                v11DataAdapter.UpdateCommand.Parameters.AddWithValue("@ftax", CStr(ccp_ftax1 + ccp_ftax2 + ccp_ftax3))
                v11DataAdapter.UpdateCommand.Parameters.AddWithValue("@fnettotal", CStr(net_amount))
                v11DataAdapter.UpdateCommand.Parameters.AddWithValue("@fuserid", ccp_fuserid & "")
                v11DataAdapter.UpdateCommand.Parameters.AddWithValue("@fid", fcheck_id)
                ' ExecuteNonQuery needs an open connection, unlike Fill. If it throws, the Catch
                ' closes the connection.
                v11Connection.Open()
                v11DataAdapter.UpdateCommand.ExecuteNonQuery()
                v11Connection.Close()
                v11DataAdapter.UpdateCommand.Parameters.Clear()
                Dim rndlog As System.Random = New System.Random
                ' Next(1, 20) returns 1 to 19, so an update is logged on about one run in
                ' nineteen. Inserts below are logged every time logging is on.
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
                net_amount = ccp_ftimecode - ccp_fdiscount + ccp_ftax1 + ccp_ftax2 + ccp_ftax3
                ' The columns and the parameters added below are in the same order, which is what
                ' binds each value to its column.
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

            ' This point is reached only when sync is on and today has sales. Currency columns 2
            ' and 4 then refresh curMs and curSs.
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbCURRENCY"
            v11DataAdapter.Fill(v11DataSet)
            Dim tbCURR As DataTable
            tbCURR = v11DataSet.Tables(0)
            curMs = Convert.ToString(tbCURR.Rows(0).Item(2))
            curSs = Convert.ToString(tbCURR.Rows(0).Item(4))

        Catch ex As Exception
            ' Any error in the sync is swallowed without a message. Closing here stops a failed
            ' ExecuteNonQuery from leaving the connection open for the next query.
            If v11Connection.State = ConnectionState.Open Then v11Connection.Close()
        End Try
    End Sub
End Class
