' Handles the Update button on a form that records sales for several account kinds: black and
' white printing, color printing, scanning, typesetting, binding, laminating, photocopy,
' miscellaneous and expense. The shared accountType value picks one branch. That branch checks a
' per-user privilege flag, requires a type to be selected, confirms the sale row exists, looks up
' the type's id, recomputes the net total, checks the type lock through isLocked and then rewrites
' the row. All branches reuse one data adapter, its data set and one connection, resetting the set
' before each fill and opening and closing the connection around each direct command. When
' floggingstatus is "Yes", a row describing the change is also added to tbLOG.
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb

Partial Public Class frmMotherboard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs at most one update per click. Each guard in a branch shows a message box and leaves
    ''' with Exit Sub, so nothing is written to the database until every check in the chosen branch
    ''' has passed. Any exception from the queries, the conversions or the connection ends up in the
    ''' Catch at the bottom, which shows the message instead of letting it escape the event handler.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Try
            ' These two locals are filled only when logging is on; they carry the activity text
            ' and the amount that go into the tbLOG row.
            Dim flogmsg As String
            Dim famt As Double
            ' Account type 1 cannot be changed through this button; the user is pointed to Add New
            ' and nothing else runs.
            If accountType = 1 Then
                MsgBox("Use the Add New button instead to update existing daily sales.", MsgBoxStyle.Exclamation, "Cyber update")
                Exit Sub
            ElseIf accountType = 2 Then 'black and white printing
                ' The Then block is empty, so only the Else path matters: any flag value other
                ' than "Yes" stops the update before any database work.
                If f_prtbw = "Yes" Then
                Else
                    MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Update existing black and white printing sales")
                    Exit Sub
                End If
                Dim tblS As DataTable
                ' An empty combo box text means no printing type was chosen; the check comes
                ' before any query, so an empty form costs no database round trip.
                If cmbPrintBWType.Text = "" Then
                    MsgBox("Please select printing type.", MsgBoxStyle.Exclamation, "Update")
                    Exit Sub
                End If

                ' Reset drops every table from the shared data set, so after the Fill below
                ' Tables(0) is the table this query just loaded and not one left from an earlier
                ' lookup.
                v11DataSet.Reset()
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbPRINTBW WHERE fid= ?"
                ' The same SelectCommand object is reused for every lookup, so old parameters must
                ' be cleared; OleDb binds "?" markers by position, and a leftover parameter would
                ' shift the values.
                v11DataAdapter.SelectCommand.Parameters.Clear()
                ' Trim strips surrounding spaces from the typed id, so " 12 " is looked up as
                ' "12".
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", Trim(txtPrintBWID.Text))
                ' Fill opens the connection itself when it is closed and closes it again
                ' afterwards, which is why no Open call appears around the lookups.
                v11DataAdapter.Fill(v11DataSet)
                tblS = v11DataSet.Tables(0)
                ' Zero rows means no sale carries that id, and the update is abandoned before the
                ' type lookup or any write.
                If tblS.Rows.Count = 0 Then
                    'no existing daily sales record 
                    MsgBox("Sales record does not exist.", MsgBoxStyle.Critical, "Update")
                    Exit Sub
                End If

                v11DataSet.Reset()
                Dim tblT As DataTable
                ' The type row is found by its display name, the exact text shown in the combo
                ' box.
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbPRINTBWTYPE WHERE fprintbwtype= ?"
                v11DataAdapter.SelectCommand.Parameters.Clear()
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", cmbPrintBWType.Text)
                v11DataAdapter.Fill(v11DataSet)
                tblT = v11DataSet.Tables(0)
                ' The id of the first matching type row is taken. With no match, printtypeid keeps
                ' whatever value it already held, and that value is saved below.
                If tblT.Rows.Count > 0 Then
                    ' Only the first column of the first matching row is read. Convert.ToInt16
                    ' throws for a DBNull value or a number outside -32768 to 32767, and the Catch
                    ' below reports that as an error.
                    printtypeid = Convert.ToInt16(tblT.Rows(0)(0))
                End If

                ' Val reads the leading number of each text and gives 0 for empty or non-numeric
                ' text. Example: amount "100", discount "10", tax "5" gives 100 - 10 + 5 = 95; an
                ' amount of "abc" gives 0 - 10 + 5 = -5. The Double result is turned into text for
                ' the box.
                txtNetTotal.Text = Val(txtPrintBWAmount.Text) - Val(txtDiscount.Text) + Val(txtTax.Text)
                ' The search box is given the same net total text, so both controls show the new
                ' figure after the click.
                txtSearch.Text = txtNetTotal.Text

                'check if selected account is locked
                If isLocked(cmbPrintBWType.Text) Then
                    'account locked
                    MsgBox("Selected Black and White Printing type is locked. Please see the administrator for any help.", MsgBoxStyle.Exclamation, "Printing Type Locked!")
                    ' The lock check runs after the net total has been written, so a locked type
                    ' still leaves the recomputed total in txtNetTotal and txtSearch even though
                    ' nothing is saved.
                    Exit Sub
                End If

                'Update existing sales record
                With v11DataAdapter.UpdateCommand
                    ' The fourteen "?" markers are filled strictly in the order the parameters are
                    ' added below; in this statement ftime is the ninth column, so the time value
                    ' must stay ninth in the list.
                    .CommandText = "UPDATE tbPRINTBW SET fprintbw=?,fnoofpages=?, fdiscount=?, fdname=?, ftname=?, ftax=?, fnettotal=?, fprinttypeid=?, ftime=?, ftypename=?, fnote=?, fdate=?, fuserid=? WHERE fid= ?"
                    .Parameters.Clear()
                    ' CStr(Val(...)) turns the typed text into a plain number string, so "12.50x"
                    ' is stored as "12.5" and empty text as "0".
                    .Parameters.AddWithValue("?", CStr(Val(txtPrintBWAmount.Text)))
                    .Parameters.AddWithValue("?", CStr(Val(txtPrintBWpages.Text)))
                    .Parameters.AddWithValue("?", CStr(Val(txtDiscount.Text)))
                    .Parameters.AddWithValue("?", txtdname.Text)
                    .Parameters.AddWithValue("?", txttname.Text)
                    .Parameters.AddWithValue("?", CStr(Val(txtTax.Text)))
                    .Parameters.AddWithValue("?", CStr(Val(txtNetTotal.Text)))
                    ' The id goes in as text in the eighth position, matching fprinttypeid in the
                    ' statement above.
                    .Parameters.AddWithValue("?", CStr(printtypeid))
                    ' The stored time is the moment of this update, not the original sale time,
                    ' and its format follows the current culture's short time pattern.
                    .Parameters.AddWithValue("?", Now().ToShortTimeString)
                    .Parameters.AddWithValue("?", cmbPrintBWType.Text)
                    .Parameters.AddWithValue("?", txtPrintBWNote.Text)
                    ' .Date drops the time of day from the picker value; CStr then formats the
                    ' date with the current culture.
                    .Parameters.AddWithValue("?", CStr(datePrintBW.Value.Date))
                    ' If(fappuserid, "") passes an empty string when the user id is Nothing, so
                    ' the parameter always gets a value.
                    .Parameters.AddWithValue("?", If(fappuserid, ""))
                    ' The row is keyed by printbwID, while the existence check above used
                    ' txtPrintBWID.Text; that check only covers this update when both hold the
                    ' same id.
                    .Parameters.AddWithValue("?", If(printbwID, ""))
                    ' Unlike Fill, a direct ExecuteNonQuery needs an already open connection, so
                    ' it is opened here and closed right after.
                    v11Connection.Open()
                    ' The count of affected rows is not examined, so the success message follows
                    ' any run that does not throw, including one that matched no row.
                    v11DataAdapter.UpdateCommand.ExecuteNonQuery()
                    ' Closing here, before the message box, means the connection is not held open
                    ' while the dialog waits for the user.
                    v11Connection.Close()

                    ' The success message comes before the log insert, so a failure while logging
                    ' shows an error after the sale row has already been changed.
                    MsgBox("Sales updated successfully.", MsgBoxStyle.Information, "Update")

                    ' Logging is switched by a text flag; any value other than "Yes" skips the
                    ' tbLOG row entirely.
                    If floggingstatus = "Yes" Then
                        'insert to log
                        flogmsg = "Existing black and white printing sales updated, ID: " & txtPrintBWID.Text 'record of transaction
                        ' The amount logged is the net total just computed from amount, discount
                        ' and tax, not the raw amount.
                        famt = Val(txtNetTotal.Text) 'net total

                        'insert to log
                        With v11DataAdapter.InsertCommand
                            ' Five markers, filled in order with user id, activity text, amount,
                            ' time and date.
                            .CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES(? , ? , ? , ? , ?)"
                            .Parameters.Clear()
                            .Parameters.AddWithValue("?", If(fappuserid, ""))
                            .Parameters.AddWithValue("?", flogmsg)
                            ' The amount is stored as its text form, so 95 goes in as "95".
                            .Parameters.AddWithValue("?", CStr(famt))
                            .Parameters.AddWithValue("?", Now().ToShortTimeString)
                            ' Only the calendar date of the log entry is kept, formatted by the
                            ' current culture.
                            .Parameters.AddWithValue("?", CStr(Now().Date))
                            v11Connection.Open()
                            v11DataAdapter.InsertCommand.ExecuteNonQuery()
                            ' The connection is closed after the log insert so the next click
                            ' starts with it closed, as the Open calls require.
                            v11Connection.Close()
                        End With
                    End If
                End With

            ElseIf accountType = 3 Then 'color printing
                ' Color printing has its own privilege flag; a user may be allowed black and white
                ' updates but not color ones.
                If f_prtc = "Yes" Then
                Else
                    MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Update existing color printing sales")
                    Exit Sub
                End If
                Dim tblS As DataTable
                ' The color type combo is checked separately from the black and white one, since
                ' each account kind has its own controls.
                If cmbPrintCType.Text = "" Then
                    MsgBox("Please select printing type.", MsgBoxStyle.Exclamation, "Update")
                    Exit Sub
                End If

                ' Reset again so the color sales lookup does not read a table from a previous
                ' click.
                v11DataSet.Reset()
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbPRINTC WHERE fid= ?"
                v11DataAdapter.SelectCommand.Parameters.Clear()
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", Trim(txtPrintCID.Text))
                v11DataAdapter.Fill(v11DataSet)
                ' Tables(0) is the result of the id lookup in tbPRINTC just filled.
                tblS = v11DataSet.Tables(0)
                If tblS.Rows.Count = 0 Then
                    'no existing daily sales record 
                    MsgBox("Sales record does not exist.", MsgBoxStyle.Critical, "Update")
                    ' Stops here when no color sale has the trimmed id.
                    Exit Sub
                End If

                v11DataSet.Reset()
                Dim tblT As DataTable
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbPRINTCTYPE WHERE fprintctype= ?"
                v11DataAdapter.SelectCommand.Parameters.Clear()
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", cmbPrintCType.Text)
                v11DataAdapter.Fill(v11DataSet)
                tblT = v11DataSet.Tables(0)
                If tblT.Rows.Count > 0 Then
                    ' The color branch writes into the same printtypeid field as the black and
                    ' white branch, so whichever branch ran last decides its value when no type
                    ' row matches.
                    printtypeid = Convert.ToInt16(tblT.Rows(0)(0))
                End If

                ' Same arithmetic as the other sales kinds, using the color amount: amount "250",
                ' discount "", tax "12.5" gives 250 - 0 + 12.5 = 262.5.
                txtNetTotal.Text = Val(txtPrintCAmount.Text) - Val(txtDiscount.Text) + Val(txtTax.Text)
                txtSearch.Text = txtNetTotal.Text

                'check if selected account is locked
                If isLocked(cmbPrintCType.Text) Then
                    'account locked
                    MsgBox("Selected Color Printing type is locked. Please see the administrator for any help.", MsgBoxStyle.Exclamation, "Printing Type Locked!")
                    ' As with black and white, the recomputed total is already shown when a locked
                    ' type stops the update.
                    Exit Sub
                End If

                'Update existing sales record
                With v11DataAdapter.UpdateCommand
                    ' Column order here differs from the black and white statement: ftax comes
                    ' fourth, ftime eighth and fprinttypeid ninth, so the parameter list below
                    ' follows this order, not the earlier one.
                    .CommandText = "UPDATE tbPRINTC SET fprintc=?,fnoofpages=?, fdiscount=?, ftax=?, fdname=?, ftname=?, fnettotal=?, ftime=?, fprinttypeid=?, ftypename=?, fnote=?, fdate=?, fuserid=? WHERE fid= ?"
                    .Parameters.Clear()
                    .Parameters.AddWithValue("?", CStr(Val(txtPrintCAmount.Text)))
                    .Parameters.AddWithValue("?", CStr(Val(txtPrintCpages.Text)))
                    .Parameters.AddWithValue("?", CStr(Val(txtDiscount.Text)))
                    .Parameters.AddWithValue("?", CStr(Val(txtTax.Text)))
                    .Parameters.AddWithValue("?", txtdname.Text)
                    .Parameters.AddWithValue("?", txttname.Text)
                    .Parameters.AddWithValue("?", CStr(Val(txtNetTotal.Text)))
                    ' The time goes eighth to line up with ftime in this statement.
                    .Parameters.AddWithValue("?", Now().ToShortTimeString)
                    ' The type id goes ninth, matching fprinttypeid here.
                    .Parameters.AddWithValue("?", CStr(printtypeid))
                    .Parameters.AddWithValue("?", cmbPrintCType.Text)
                    .Parameters.AddWithValue("?", txtPrintCNote.Text)
                    .Parameters.AddWithValue("?", CStr(datePrintC.Value.Date))
                    .Parameters.AddWithValue("?", If(fappuserid, ""))
                    ' The WHERE value is printcID, separate from the text box id checked above.
                    .Parameters.AddWithValue("?", If(printcID, ""))
                    v11Connection.Open()
                    ' The affected row count is ignored here as well.
                    v11DataAdapter.UpdateCommand.ExecuteNonQuery()
                    v11Connection.Close()

                    ' Shown before the optional log insert, as in the other branches.
                    MsgBox("Sales updated successfully.", MsgBoxStyle.Information, "Update")

                    If floggingstatus = "Yes" Then
                        'insert to log
                        flogmsg = "Existing color printing sales updated, ID: " & txtPrintCID.Text 'record of transaction
                        ' The logged amount is the color net total computed above.
                        famt = Val(txtNetTotal.Text) 'net total

                        'insert to log
                        With v11DataAdapter.InsertCommand
                            ' The log row has the same shape for every account kind; only the
                            ' activity text and amount differ.
                            .CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES(? , ? , ? , ? , ?)"
                            .Parameters.Clear()
                            .Parameters.AddWithValue("?", If(fappuserid, ""))
                            .Parameters.AddWithValue("?", flogmsg)
                            .Parameters.AddWithValue("?", CStr(famt))
                            .Parameters.AddWithValue("?", Now().ToShortTimeString)
                            .Parameters.AddWithValue("?", CStr(Now().Date))
                            v11Connection.Open()
                            v11DataAdapter.InsertCommand.ExecuteNonQuery()
                            v11Connection.Close()
                        End With
                    End If
                End With

            ElseIf accountType = 4 Then 'scanning
                ' Scanning has its own privilege flag, checked before the form fields are read.
                If f_scan = "Yes" Then
                Else
                    MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Update existing scanning sales")
                    Exit Sub
                End If
                Dim tblS As DataTable
                If cmbScanType.Text = "" Then
                    ' Without a scanning type the type id lookup and the lock check would have
                    ' nothing to use, so the update stops.
                    MsgBox("Please select scanning type.", MsgBoxStyle.Exclamation, "Update")
                    Exit Sub
                End If

                v11DataSet.Reset()
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbSCAN WHERE fid= ?"
                v11DataAdapter.SelectCommand.Parameters.Clear()
                ' The scanning id text is trimmed before lookup in tbSCAN.
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", Trim(txtScanID.Text))
                v11DataAdapter.Fill(v11DataSet)
                tblS = v11DataSet.Tables(0)
                If tblS.Rows.Count = 0 Then
                    'no existing daily sales record 
                    MsgBox("Sales record does not exist.", MsgBoxStyle.Critical, "Update")
                    ' No matching scanning sale row ends the update here.
                    Exit Sub
                End If

                v11DataSet.Reset()
                Dim tblT As DataTable
                ' The scanning type table is searched by its fscantype name column.
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbSCANTYPE WHERE fscantype= ?"
                v11DataAdapter.SelectCommand.Parameters.Clear()
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", cmbScanType.Text)
                v11DataAdapter.Fill(v11DataSet)
                tblT = v11DataSet.Tables(0)
                If tblT.Rows.Count > 0 Then
                    ' The result goes into scantypeid, which only this branch uses; with no match
                    ' it keeps whatever value it already had.
                    scantypeid = Convert.ToInt16(tblT.Rows(0)(0))
                End If

                ' Net total for scanning: amount "40", discount "5", tax "0" gives 35.
                txtNetTotal.Text = Val(txtScanAmount.Text) - Val(txtDiscount.Text) + Val(txtTax.Text)
                txtSearch.Text = txtNetTotal.Text

                'check if selected account is locked
                If isLocked(cmbScanType.Text) Then
                    'account locked
                    MsgBox("Selected Scanning type is locked. Please see the administrator for any help.", MsgBoxStyle.Exclamation, "Scanning Type Locked!")
                    ' A locked scanning type stops the update after the total has been shown.
                    Exit Sub
                End If

                'Update existing sales record
                With v11DataAdapter.UpdateCommand
                    ' In this statement ftime is eighth and fscantypeid ninth; the parameters
                    ' below are added in that order.
                    .CommandText = "UPDATE tbSCAN SET fscan=?,fnoofpages=?, fdiscount=?, ftax=?, fdname=?, ftname=?, fnettotal=?, ftime=?, fscantypeid=?, ftypename=?, fnote=?, fdate=?, fuserid=? WHERE fid= ?"
                    .Parameters.Clear()
                    .Parameters.AddWithValue("?", CStr(Val(txtScanAmount.Text)))
                    ' The scanned item count is written into fnoofpages, the same column name the
                    ' printing tables use for pages.
                    .Parameters.AddWithValue("?", CStr(Val(txtScanItems.Text)))
                    .Parameters.AddWithValue("?", CStr(Val(txtDiscount.Text)))
                    .Parameters.AddWithValue("?", CStr(Val(txtTax.Text)))
                    .Parameters.AddWithValue("?", txtdname.Text)
                    .Parameters.AddWithValue("?", txttname.Text)
                    .Parameters.AddWithValue("?", CStr(Val(txtNetTotal.Text)))
                    ' Time of the update, eighth, matching ftime.
                    .Parameters.AddWithValue("?", Now().ToShortTimeString)
                    ' Scanning type id, ninth, matching fscantypeid.
                    .Parameters.AddWithValue("?", CStr(scantypeid))
                    .Parameters.AddWithValue("?", cmbScanType.Text)
                    .Parameters.AddWithValue("?", txtScanNote.Text)
                    .Parameters.AddWithValue("?", CStr(dateScan.Value.Date))
                    .Parameters.AddWithValue("?", If(fappuserid, ""))
                    ' The row is keyed by scanID rather than the trimmed text box id used in the
                    ' existence check.
                    .Parameters.AddWithValue("?", If(scanID, ""))
                    v11Connection.Open()
                    v11DataAdapter.UpdateCommand.ExecuteNonQuery()
                    v11Connection.Close()

                    ' Confirmation appears once the update command has run without an exception.
                    MsgBox("Sales updated successfully.", MsgBoxStyle.Information, "Update")

                    If floggingstatus = "Yes" Then
                        'insert to log
                        flogmsg = "Existing scanning sales updated, ID: " & txtScanID.Text 'record of transaction
                        ' The scanning net total is the logged amount.
                        famt = Val(txtNetTotal.Text) 'net total

                        'insert to log
                        With v11DataAdapter.InsertCommand
                            ' Same five-column log insert as the other branches.
                            .CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES(? , ? , ? , ? , ?)"
                            .Parameters.Clear()
                            .Parameters.AddWithValue("?", If(fappuserid, ""))
                            .Parameters.AddWithValue("?", flogmsg)
                            .Parameters.AddWithValue("?", CStr(famt))
                            .Parameters.AddWithValue("?", Now().ToShortTimeString)
                            .Parameters.AddWithValue("?", CStr(Now().Date))
                            v11Connection.Open()
                            v11DataAdapter.InsertCommand.ExecuteNonQuery()
                            v11Connection.Close()
                        End With
                    End If
                End With

            ElseIf accountType = 5 Then 'typesetting
                ' Typesetting has its own privilege flag.
                If f_ts = "Yes" Then
                Else
                    MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Update existing typesetting sales")
                    Exit Sub
                End If
                Dim tblS As DataTable
                If cmbTSType.Text = "" Then
                    ' The typesetting type must be chosen before anything is read from the
                    ' database.
                    MsgBox("Please select typesetting type.", MsgBoxStyle.Exclamation, "Update")
                    Exit Sub
                End If

                v11DataSet.Reset()
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbTYPESETTING WHERE fid= ?"
                v11DataAdapter.SelectCommand.Parameters.Clear()
                ' The typesetting id text is trimmed before lookup.
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", Trim(txtTSID.Text))
                v11DataAdapter.Fill(v11DataSet)
                tblS = v11DataSet.Tables(0)
                If tblS.Rows.Count = 0 Then
                    'no existing daily sales record 
                    MsgBox("Sales record does not exist.", MsgBoxStyle.Critical, "Update")
                    ' No typesetting sale with that id ends the update.
                    Exit Sub
                End If

                v11DataSet.Reset()
                Dim tblT As DataTable
                ' Typesetting types are matched on a column named ftypesetting, the same name as
                ' the amount column in tbTYPESETTING.
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbTYPESETTINGTYPE WHERE ftypesetting= ?"
                v11DataAdapter.SelectCommand.Parameters.Clear()
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", cmbTSType.Text)
                v11DataAdapter.Fill(v11DataSet)
                tblT = v11DataSet.Tables(0)
                If tblT.Rows.Count > 0 Then
                    ' tstypeid holds the typesetting type id; like the other type ids it keeps its
                    ' earlier value when no type row matches.
                    tstypeid = Convert.ToInt16(tblT.Rows(0)(0))
                End If

                ' Net total for typesetting: amount "300", discount "30", tax "15" gives 285.
                txtNetTotal.Text = Val(txtTSAmount.Text) - Val(txtDiscount.Text) + Val(txtTax.Text)
                txtSearch.Text = txtNetTotal.Text

                'check if selected account is locked
                If isLocked(cmbTSType.Text) Then
                    'account locked
                    MsgBox("Selected Typesetting type is locked. Please see the administrator for any help.", MsgBoxStyle.Exclamation, "Typesetting Type Locked!")
                    ' A locked typesetting type stops the update after the total is displayed.
                    Exit Sub
                End If

                'Update existing sales record
                With v11DataAdapter.UpdateCommand
                    ' Here ftime comes seventh, before fnettotal, so the time parameter is added
                    ' seventh and the net total eighth.
                    .CommandText = "UPDATE tbTYPESETTING SET ftypesetting=?,fnoofpages=?, fdiscount=?, ftax=?, fdname=?, ftname=?, ftime=?, fnettotal=?, ftypesettingtypeid=?, ftypename=?, fnote=?, fdate=?, fuserid=? WHERE fid= ?"
                    .Parameters.Clear()
                    .Parameters.AddWithValue("?", CStr(Val(txtTSAmount.Text)))
                    .Parameters.AddWithValue("?", CStr(Val(txtTSPages.Text)))
                    .Parameters.AddWithValue("?", CStr(Val(txtDiscount.Text)))
                    .Parameters.AddWithValue("?", CStr(Val(txtTax.Text)))
                    .Parameters.AddWithValue("?", txtdname.Text)
                    .Parameters.AddWithValue("?", txttname.Text)
                    ' Time of update, placed seventh to match ftime.
                    .Parameters.AddWithValue("?", Now().ToShortTimeString)
                    ' Net total text, placed eighth to match fnettotal.
                    .Parameters.AddWithValue("?", CStr(Val(txtNetTotal.Text)))
                    .Parameters.AddWithValue("?", CStr(tstypeid))
                    .Parameters.AddWithValue("?", cmbTSType.Text)
                    .Parameters.AddWithValue("?", txtTSNote.Text)
                    .Parameters.AddWithValue("?", CStr(dateTS.Value.Date))
                    .Parameters.AddWithValue("?", If(fappuserid, ""))
                    ' tsID selects the row to change.
                    .Parameters.AddWithValue("?", If(tsID, ""))
                    v11Connection.Open()
                    v11DataAdapter.UpdateCommand.ExecuteNonQuery()
                    v11Connection.Close()

                    MsgBox("Sales updated successfully.", MsgBoxStyle.Information, "Update")

                    If floggingstatus = "Yes" Then
                        'insert to log
                        flogmsg = "Existing typesetting sales updated, ID: " & txtTSID.Text 'record of transaction
                        ' The typesetting net total is logged.
                        famt = Val(txtNetTotal.Text) 'net total

                        'insert to log
                        With v11DataAdapter.InsertCommand
                            .CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES(? , ? , ? , ? , ?)"
                            .Parameters.Clear()
                            .Parameters.AddWithValue("?", If(fappuserid, ""))
                            .Parameters.AddWithValue("?", flogmsg)
                            .Parameters.AddWithValue("?", CStr(famt))
                            .Parameters.AddWithValue("?", Now().ToShortTimeString)
                            .Parameters.AddWithValue("?", CStr(Now().Date))
                            v11Connection.Open()
                            v11DataAdapter.InsertCommand.ExecuteNonQuery()
                            v11Connection.Close()
                        End With
                    End If
                End With

            ElseIf accountType = 6 Then 'binding
                ' Binding has its own privilege flag.
                If f_bind = "Yes" Then
                Else
                    MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Update existing binding sales")
                    Exit Sub
                End If
                Dim tblS As DataTable
                If cmbBType.Text = "" Then
                    ' The binding type must be chosen first.
                    MsgBox("Please select binding type.", MsgBoxStyle.Exclamation, "Update")
                    Exit Sub
                End If

                v11DataSet.Reset()
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbBINDING WHERE fid= ?"
                v11DataAdapter.SelectCommand.Parameters.Clear()
                ' The binding id text is trimmed before lookup in tbBINDING.
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", Trim(txtBID.Text))
                v11DataAdapter.Fill(v11DataSet)
                tblS = v11DataSet.Tables(0)
                If tblS.Rows.Count = 0 Then
                    'no existing daily sales record 
                    MsgBox("Sales record does not exist.", MsgBoxStyle.Critical, "Update")
                    ' No binding sale with that id ends the update.
                    Exit Sub
                End If

                v11DataSet.Reset()
                Dim tblT As DataTable
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbBINDINGTYPE WHERE fbindingtype= ?"
                v11DataAdapter.SelectCommand.Parameters.Clear()
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", cmbBType.Text)
                v11DataAdapter.Fill(v11DataSet)
                tblT = v11DataSet.Tables(0)
                If tblT.Rows.Count > 0 Then
                    ' bindtypeid receives the first matching binding type id, or keeps its
                    ' previous value when none matches.
                    bindtypeid = Convert.ToInt16(tblT.Rows(0)(0))
                End If

                ' Net total for binding: amount "60", discount "0", tax "3" gives 63.
                txtNetTotal.Text = Val(txtBAmount.Text) - Val(txtDiscount.Text) + Val(txtTax.Text)
                txtSearch.Text = txtNetTotal.Text

                'check if selected account is locked
                If isLocked(cmbBType.Text) Then
                    'account locked
                    MsgBox("Selected Binding type is locked. Please see the administrator for any help.", MsgBoxStyle.Exclamation, "Binding Type Locked!")
                    ' A locked binding type stops the update after the total is displayed.
                    Exit Sub
                End If

                'Update existing sales record
                With v11DataAdapter.UpdateCommand
                    ' In this statement ftime sits between fdname and ftname, sixth of fourteen,
                    ' and the parameters follow that order.
                    .CommandText = "UPDATE tbBINDING SET fbinding=?,fnoofpages=?, fdiscount=?, ftax=?, fdname=?, ftime=?, ftname=?, fnettotal=?, fbindingtypeid=?, ftypename=?, fnote=?, fdate=?, fuserid=? WHERE fid= ?"
                    .Parameters.Clear()
                    .Parameters.AddWithValue("?", CStr(Val(txtBAmount.Text)))
                    ' The number of bound items is written into fnoofpages.
                    .Parameters.AddWithValue("?", CStr(Val(txtBItems.Text)))
                    .Parameters.AddWithValue("?", CStr(Val(txtDiscount.Text)))
                    .Parameters.AddWithValue("?", CStr(Val(txtTax.Text)))
                    .Parameters.AddWithValue("?", txtdname.Text)
                    ' The time is added sixth, before the ftname value, to match the statement's
                    ' column order.
                    .Parameters.AddWithValue("?", Now().ToShortTimeString)
                    .Parameters.AddWithValue("?", txttname.Text)
                    .Parameters.AddWithValue("?", CStr(Val(txtNetTotal.Text)))
                    .Parameters.AddWithValue("?", CStr(bindtypeid))
                    .Parameters.AddWithValue("?", cmbBType.Text)
                    .Parameters.AddWithValue("?", txtBNote.Text)
                    .Parameters.AddWithValue("?", CStr(dateB.Value.Date))
                    .Parameters.AddWithValue("?", If(fappuserid, ""))
                    ' bindID selects the row to change.
                    .Parameters.AddWithValue("?", If(bindID, ""))
                    v11Connection.Open()
                    v11DataAdapter.UpdateCommand.ExecuteNonQuery()
                    v11Connection.Close()

                    MsgBox("Sales updated successfully.", MsgBoxStyle.Information, "Update")

                    If floggingstatus = "Yes" Then
                        'insert to log
                        flogmsg = "Existing binding sales updated, ID: " & txtBID.Text 'record of transaction
                        ' The binding net total is logged.
                        famt = Val(txtNetTotal.Text) 'net total

                        'insert to log
                        With v11DataAdapter.InsertCommand
                            .CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES(? , ? , ? , ? , ?)"
                            .Parameters.Clear()
                            .Parameters.AddWithValue("?", If(fappuserid, ""))
                            .Parameters.AddWithValue("?", flogmsg)
                            .Parameters.AddWithValue("?", CStr(famt))
                            .Parameters.AddWithValue("?", Now().ToShortTimeString)
                            .Parameters.AddWithValue("?", CStr(Now().Date))
                            v11Connection.Open()
                            v11DataAdapter.InsertCommand.ExecuteNonQuery()
                            v11Connection.Close()
                        End With
                    End If
                End With

            ElseIf accountType = 7 Then 'laminating
                ' Laminating has its own privilege flag.
                If f_lam = "Yes" Then
                Else
                    MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Update existing laminating sales")
                    Exit Sub
                End If
                Dim tblS As DataTable
                If cmbLType.Text = "" Then
                    ' The laminating type must be chosen first.
                    MsgBox("Please select laminating type.", MsgBoxStyle.Exclamation, "Update")
                    Exit Sub
                End If

                v11DataSet.Reset()
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbLAMINATE WHERE fid= ?"
                v11DataAdapter.SelectCommand.Parameters.Clear()
                ' The laminating id text is trimmed before lookup in tbLAMINATE.
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", Trim(txtLID.Text))
                v11DataAdapter.Fill(v11DataSet)
                tblS = v11DataSet.Tables(0)
                If tblS.Rows.Count = 0 Then
                    'no existing sales record 
                    MsgBox("Sales record does not exist.", MsgBoxStyle.Critical, "Update")
                    ' No laminating sale with that id ends the update.
                    Exit Sub
                End If

                v11DataSet.Reset()
                Dim tblT As DataTable
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbLAMINATETYPE WHERE flaminatetype= ?"
                v11DataAdapter.SelectCommand.Parameters.Clear()
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", cmbLType.Text)
                v11DataAdapter.Fill(v11DataSet)
                tblT = v11DataSet.Tables(0)
                If tblT.Rows.Count > 0 Then
                    ' lamtypeid receives the first matching laminating type id, or keeps its
                    ' earlier value when there is no match.
                    lamtypeid = Convert.ToInt16(tblT.Rows(0)(0))
                End If

                ' Net total for laminating: amount "20", discount "2", tax "1" gives 19.
                txtNetTotal.Text = Val(txtLAmount.Text) - Val(txtDiscount.Text) + Val(txtTax.Text)
                txtSearch.Text = txtNetTotal.Text

                'check if selected account is locked
                If isLocked(cmbLType.Text) Then
                    'account locked
                    MsgBox("Selected Laminating type is locked. Please see the administrator for any help.", MsgBoxStyle.Exclamation, "Laminating Type Locked!")
                    ' A locked laminating type stops the update after the total is displayed.
                    Exit Sub
                End If

                'Update existing sales record
                With v11DataAdapter.UpdateCommand
                    ' ftime is seventh and fnettotal eighth here, the same layout as the
                    ' typesetting statement.
                    .CommandText = "UPDATE tbLAMINATE SET flaminate=?,fnoofpages=?, fdiscount=?, ftax=?, fdname=?, ftname=?, ftime=?, fnettotal=?, flaminatetypeid=?, ftypename=?, fnote=?, fdate=?, fuserid=? WHERE fid= ?"
                    .Parameters.Clear()
                    .Parameters.AddWithValue("?", CStr(Val(txtLAmount.Text)))
                    ' The laminated item count goes into fnoofpages.
                    .Parameters.AddWithValue("?", CStr(Val(txtLItems.Text)))
                    .Parameters.AddWithValue("?", CStr(Val(txtDiscount.Text)))
                    .Parameters.AddWithValue("?", CStr(Val(txtTax.Text)))
                    .Parameters.AddWithValue("?", txtdname.Text)
                    .Parameters.AddWithValue("?", txttname.Text)
                    .Parameters.AddWithValue("?", Now().ToShortTimeString)
                    .Parameters.AddWithValue("?", CStr(Val(txtNetTotal.Text)))
                    .Parameters.AddWithValue("?", CStr(lamtypeid))
                    .Parameters.AddWithValue("?", cmbLType.Text)
                    .Parameters.AddWithValue("?", txtLNote.Text)
                    .Parameters.AddWithValue("?", CStr(dateL.Value.Date))
                    .Parameters.AddWithValue("?", If(fappuserid, ""))
                    ' lamID selects the row to change.
                    .Parameters.AddWithValue("?", If(lamID, ""))
                    v11Connection.Open()
                    v11DataAdapter.UpdateCommand.ExecuteNonQuery()
                    v11Connection.Close()

                    MsgBox("Sales updated successfully.", MsgBoxStyle.Information, "Update")

                    If floggingstatus = "Yes" Then
                        'insert to log
                        flogmsg = "Existing laminating sales updated, ID: " & txtLID.Text 'record of transaction
                        ' The laminating net total is logged.
                        famt = Val(txtNetTotal.Text) 'net total

                        'insert to log
                        With v11DataAdapter.InsertCommand
                            .CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES(? , ? , ? , ? , ?)"
                            .Parameters.Clear()
                            .Parameters.AddWithValue("?", If(fappuserid, ""))
                            .Parameters.AddWithValue("?", flogmsg)
                            .Parameters.AddWithValue("?", CStr(famt))
                            .Parameters.AddWithValue("?", Now().ToShortTimeString)
                            .Parameters.AddWithValue("?", CStr(Now().Date))
                            v11Connection.Open()
                            v11DataAdapter.InsertCommand.ExecuteNonQuery()
                            v11Connection.Close()
                        End With
                    End If
                End With

            ElseIf accountType = 8 Then 'photocopy
                ' Photocopy has its own privilege flag.
                If f_pc = "Yes" Then
                Else
                    MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Update existing photocopy sales")
                    Exit Sub
                End If
                Dim tblS As DataTable
                If cmbPType.Text = "" Then
                    ' The photocopy type must be chosen first.
                    MsgBox("Please select photocopy type.", MsgBoxStyle.Exclamation, "Update")
                    Exit Sub
                End If

                v11DataSet.Reset()
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbPHOTOCOPY WHERE fid= ?"
                v11DataAdapter.SelectCommand.Parameters.Clear()
                ' The photocopy id text is trimmed before lookup in tbPHOTOCOPY.
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", Trim(txtPID.Text))
                v11DataAdapter.Fill(v11DataSet)
                tblS = v11DataSet.Tables(0)
                If tblS.Rows.Count = 0 Then
                    'no existing sales record 
                    MsgBox("Sales record does not exist.", MsgBoxStyle.Critical, "Update")
                    ' No photocopy sale with that id ends the update.
                    Exit Sub
                End If

                v11DataSet.Reset()
                Dim tblT As DataTable
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbPHOTOCOPYTYPE WHERE fphotocopytype= ?"
                v11DataAdapter.SelectCommand.Parameters.Clear()
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", cmbPType.Text)
                v11DataAdapter.Fill(v11DataSet)
                tblT = v11DataSet.Tables(0)
                If tblT.Rows.Count > 0 Then
                    ' phototypeid receives the first matching photocopy type id, or keeps its
                    ' earlier value.
                    phototypeid = Convert.ToInt16(tblT.Rows(0)(0))
                End If

                ' Net total for photocopy: amount "15", discount "", tax "" gives 15.
                txtNetTotal.Text = Val(txtPAmount.Text) - Val(txtDiscount.Text) + Val(txtTax.Text)
                txtSearch.Text = txtNetTotal.Text

                'check if selected account is locked
                If isLocked(cmbPType.Text) Then
                    'account locked
                    MsgBox("Selected Photocopy type is locked. Please see the administrator for any help.", MsgBoxStyle.Exclamation, "Photocopy Type Locked!")
                    ' A locked photocopy type stops the update after the total is displayed.
                    Exit Sub
                End If

                'Update existing sales record
                With v11DataAdapter.UpdateCommand
                    ' ftime is the third column in this statement, so the time parameter is added
                    ' third, right after the page count.
                    .CommandText = "UPDATE tbPHOTOCOPY SET fphotocopy=?,fnoofpages=?, ftime=?, fdiscount=?, ftax=?, fdname=?, ftname=?, fnettotal=?, fphotocopytypeid=?, ftypename=?, fnote=?, fdate=?, fuserid=? WHERE fid= ?"
                    .Parameters.Clear()
                    .Parameters.AddWithValue("?", CStr(Val(txtPAmount.Text)))
                    .Parameters.AddWithValue("?", CStr(Val(txtPPages.Text)))
                    ' Third position, matching ftime in the statement above.
                    .Parameters.AddWithValue("?", Now().ToShortTimeString)
                    .Parameters.AddWithValue("?", CStr(Val(txtDiscount.Text)))
                    .Parameters.AddWithValue("?", CStr(Val(txtTax.Text)))
                    .Parameters.AddWithValue("?", txtdname.Text)
                    .Parameters.AddWithValue("?", txttname.Text)
                    .Parameters.AddWithValue("?", CStr(Val(txtNetTotal.Text)))
                    .Parameters.AddWithValue("?", CStr(phototypeid))
                    .Parameters.AddWithValue("?", cmbPType.Text)
                    .Parameters.AddWithValue("?", txtPNote.Text)
                    .Parameters.AddWithValue("?", CStr(dateP.Value.Date))
                    .Parameters.AddWithValue("?", If(fappuserid, ""))
                    ' photoID selects the row to change.
                    .Parameters.AddWithValue("?", If(photoID, ""))
                    v11Connection.Open()
                    v11DataAdapter.UpdateCommand.ExecuteNonQuery()
                    v11Connection.Close()

                    MsgBox("Sales updated successfully.", MsgBoxStyle.Information, "Update")

                    If floggingstatus = "Yes" Then
                        'insert to log
                        flogmsg = "Existing photocopy sales updated, ID: " & txtPID.Text 'record of transaction
                        ' The photocopy net total is logged.
                        famt = Val(txtNetTotal.Text) 'net total

                        'insert to log
                        With v11DataAdapter.InsertCommand
                            .CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES(? , ? , ? , ? , ?)"
                            .Parameters.Clear()
                            .Parameters.AddWithValue("?", If(fappuserid, ""))
                            .Parameters.AddWithValue("?", flogmsg)
                            .Parameters.AddWithValue("?", CStr(famt))
                            .Parameters.AddWithValue("?", Now().ToShortTimeString)
                            .Parameters.AddWithValue("?", CStr(Now().Date))
                            v11Connection.Open()
                            v11DataAdapter.InsertCommand.ExecuteNonQuery()
                            v11Connection.Close()
                        End With
                    End If
                End With

            ElseIf accountType = 9 Then 'miscellaneous
                ' Miscellaneous sales have their own privilege flag.
                If f_misc = "Yes" Then
                Else
                    MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Update existing miscellaneous sales")
                    Exit Sub
                End If
                Dim tblS As DataTable
                If cmbMType.Text = "" Then
                    ' The miscellaneous type must be chosen first.
                    MsgBox("Please select miscellaneous type.", MsgBoxStyle.Exclamation, "Update")
                    Exit Sub
                End If

                v11DataSet.Reset()
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbMISCELLANEOUS WHERE fid= ?"
                v11DataAdapter.SelectCommand.Parameters.Clear()
                ' The miscellaneous id text is trimmed before lookup.
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", Trim(txtMID.Text))
                v11DataAdapter.Fill(v11DataSet)
                tblS = v11DataSet.Tables(0)
                If tblS.Rows.Count = 0 Then
                    'no existing daily sales record 
                    MsgBox("Sales record does not exist.", MsgBoxStyle.Critical, "Update")
                    ' No miscellaneous sale with that id ends the update.
                    Exit Sub
                End If

                v11DataSet.Reset()
                Dim tblT As DataTable
                ' Miscellaneous types are matched on the fmisc column.
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbMISCELLANEOUSTYPE WHERE fmisc= ?"
                v11DataAdapter.SelectCommand.Parameters.Clear()
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", cmbMType.Text)
                v11DataAdapter.Fill(v11DataSet)
                tblT = v11DataSet.Tables(0)
                If tblT.Rows.Count > 0 Then
                    ' misctypeid receives the first matching miscellaneous type id, or keeps its
                    ' earlier value.
                    misctypeid = Convert.ToInt16(tblT.Rows(0)(0))
                End If

                ' Net total for miscellaneous: amount "500", discount "50", tax "25" gives 475.
                txtNetTotal.Text = Val(txtMAmount.Text) - Val(txtDiscount.Text) + Val(txtTax.Text)
                txtSearch.Text = txtNetTotal.Text

                'check if selected account is locked
                If isLocked(cmbMType.Text) Then
                    'account locked
                    MsgBox("Selected Miscellaneous type is locked. Please see the administrator for any help.", MsgBoxStyle.Exclamation, "Miscellaneous Type Locked!")
                    ' A locked miscellaneous type stops the update after the total is displayed.
                    Exit Sub
                End If

                'Update existing sales record
                With v11DataAdapter.UpdateCommand
                    ' This table uses its own layout: the type id goes into fmiscitemid second and
                    ' the item count into fmiscitemno third, and the parameters below follow this
                    ' order exactly.
                    .CommandText = "UPDATE tbMISCELLANEOUS SET fmisc=?,fmiscitemid=?, fmiscitemno=?, fdiscount=?, fnote=?, ftypename=?, ftime=?, ftax=?, fdname=?, ftname=?, fnettotal=?, fdate=?, fuserid=? WHERE fid= ?"
                    .Parameters.Clear()
                    .Parameters.AddWithValue("?", CStr(Val(txtMAmount.Text)))
                    ' The type id found above is stored as fmiscitemid.
                    .Parameters.AddWithValue("?", CStr(misctypeid))
                    ' The item count comes from txtNoItems, a box the expense branch also reads.
                    .Parameters.AddWithValue("?", CStr(Val(txtNoItems.Text)))
                    .Parameters.AddWithValue("?", CStr(Val(txtDiscount.Text)))
                    ' Unlike the other sales kinds, the miscellaneous note is trimmed before
                    ' saving.
                    .Parameters.AddWithValue("?", Trim(txtMNote.Text))
                    .Parameters.AddWithValue("?", cmbMType.Text)
                    .Parameters.AddWithValue("?", Now().ToShortTimeString)
                    .Parameters.AddWithValue("?", CStr(Val(txtTax.Text)))
                    .Parameters.AddWithValue("?", txtdname.Text)
                    .Parameters.AddWithValue("?", txttname.Text)
                    ' The net total is eleventh, matching fnettotal in this statement.
                    .Parameters.AddWithValue("?", CStr(Val(txtNetTotal.Text)))
                    .Parameters.AddWithValue("?", CStr(dateM.Value.Date))
                    .Parameters.AddWithValue("?", If(fappuserid, ""))
                    ' miscID selects the row to change.
                    .Parameters.AddWithValue("?", If(miscID, ""))
                    v11Connection.Open()
                    v11DataAdapter.UpdateCommand.ExecuteNonQuery()
                    v11Connection.Close()

                    MsgBox("Sales updated successfully.", MsgBoxStyle.Information, "Update")

                    If floggingstatus = "Yes" Then
                        'insert to log
                        flogmsg = "Existing miscellaneous sales updated, ID: " & txtMID.Text 'record of transaction
                        ' The miscellaneous net total is logged.
                        famt = Val(txtNetTotal.Text) 'net total

                        'insert to log
                        With v11DataAdapter.InsertCommand
                            .CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES(? , ? , ? , ? , ?)"
                            .Parameters.Clear()
                            .Parameters.AddWithValue("?", If(fappuserid, ""))
                            .Parameters.AddWithValue("?", flogmsg)
                            .Parameters.AddWithValue("?", CStr(famt))
                            .Parameters.AddWithValue("?", Now().ToShortTimeString)
                            .Parameters.AddWithValue("?", CStr(Now().Date))
                            v11Connection.Open()
                            v11DataAdapter.InsertCommand.ExecuteNonQuery()
                            v11Connection.Close()
                        End With
                    End If
                End With

            ElseIf accountType = 10 Then 'expense
                ' Expenses have their own privilege flag.
                If f_exp = "Yes" Then
                Else
                    MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Update existing expense sales")
                    Exit Sub
                End If
                Dim tblS As DataTable
                If cmbEType.Text = "" Then
                    ' The expense type must be chosen first.
                    MsgBox("Please select expense type.", MsgBoxStyle.Exclamation, "Update")
                    Exit Sub
                End If

                v11DataSet.Reset()
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbEXPENSE WHERE fid= ?"
                v11DataAdapter.SelectCommand.Parameters.Clear()
                ' The expense id text is trimmed before lookup in tbEXPENSE.
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", Trim(txtEID.Text))
                v11DataAdapter.Fill(v11DataSet)
                tblS = v11DataSet.Tables(0)
                If tblS.Rows.Count = 0 Then
                    'no existing daily sales record 
                    MsgBox("Sales record does not exist.", MsgBoxStyle.Critical, "Update")
                    ' No expense row with that id ends the update.
                    Exit Sub
                End If

                v11DataSet.Reset()
                Dim tblT As DataTable
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbEXPENSETYPE WHERE fexpense= ?"
                v11DataAdapter.SelectCommand.Parameters.Clear()
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", cmbEType.Text)
                v11DataAdapter.Fill(v11DataSet)
                tblT = v11DataSet.Tables(0)
                If tblT.Rows.Count > 0 Then
                    ' expensetypeid receives the first matching expense type id, or keeps its
                    ' earlier value.
                    expensetypeid = Convert.ToInt16(tblT.Rows(0)(0))
                End If

                'Update existing sales record
                With v11DataAdapter.UpdateCommand
                    ' Expenses store no discount, tax or net total, and this branch runs no lock
                    ' check, so the statement has only nine markers and the update follows
                    ' directly after the type lookup.
                    .CommandText = "UPDATE tbEXPENSE SET fexpense=?,fexpensetypeid=?, fexpenseitemno=?, ftypename=?, ftime=?, fnote=?, fdate=?, fuserid=? WHERE fid= ?"
                    .Parameters.Clear()
                    .Parameters.AddWithValue("?", CStr(Val(txtEAmount.Text)))
                    .Parameters.AddWithValue("?", CStr(expensetypeid))
                    ' The item count is read from txtNoItems, the same box the miscellaneous
                    ' branch uses.
                    .Parameters.AddWithValue("?", CStr(Val(txtNoItems.Text)))
                    .Parameters.AddWithValue("?", cmbEType.Text)
                    .Parameters.AddWithValue("?", Now().ToShortTimeString)
                    ' The expense note is trimmed before saving, as in the miscellaneous branch.
                    .Parameters.AddWithValue("?", Trim(txtENote.Text))
                    .Parameters.AddWithValue("?", CStr(dateE.Value.Date))
                    .Parameters.AddWithValue("?", If(fappuserid, ""))
                    ' expenseID selects the row to change.
                    .Parameters.AddWithValue("?", If(expenseID, ""))
                    v11Connection.Open()
                    v11DataAdapter.UpdateCommand.ExecuteNonQuery()
                    v11Connection.Close()

                    MsgBox("Sales updated successfully.", MsgBoxStyle.Information, "Update")

                    If floggingstatus = "Yes" Then
                        'insert to log
                        flogmsg = "Existing expense sales updated, ID: " & txtEID.Text 'record of transaction
                        ' With no net total for expenses, the logged amount is the typed expense
                        ' amount read through Val, so "80" logs 80 and empty text logs 0.
                        famt = Val(txtEAmount.Text)

                        'insert to log
                        With v11DataAdapter.InsertCommand
                            ' Same five-column log insert as the sales branches.
                            .CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES(? , ? , ? , ? , ?)"
                            .Parameters.Clear()
                            .Parameters.AddWithValue("?", If(fappuserid, ""))
                            .Parameters.AddWithValue("?", flogmsg)
                            .Parameters.AddWithValue("?", CStr(famt))
                            .Parameters.AddWithValue("?", Now().ToShortTimeString)
                            .Parameters.AddWithValue("?", CStr(Now().Date))
                            v11Connection.Open()
                            v11DataAdapter.InsertCommand.ExecuteNonQuery()
                            v11Connection.Close()
                        End With
                    End If
                End With

            Else
                ' Reached for any accountType other than 1 to 10, including no selection.
                MsgBox("Select an Account to record transaction.", MsgBoxStyle.Exclamation, "No Account selected")
            End If

        Catch ex As Exception
            ' A failure between an Open and its Close leaves the connection open; closing it here
            ' lets the next click call Open again without error.
            If v11Connection.State = ConnectionState.Open Then
                v11Connection.Close()
            End If
            ' Only the exception message is shown. Whatever ran before the failure, such as a
            ' completed update when the log insert fails, is not undone.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

End Class
