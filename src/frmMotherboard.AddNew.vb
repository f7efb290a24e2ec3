Partial Public Class frmMotherboard
    Inherits Form

    ''' <summary>
    ''' accountType picks one of ten branches. Each branch checks that the group's flag for the
    ''' service is "Yes", validates the entry, writes one row and, when floggingstatus is "Yes",
    ''' writes a tbLOG row. Any exception inside the Try closes the connection if it is open and
    ''' shows the message.
    ''' </summary>
    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddNew.Click
        Try
            ' Cyber entries are one row per date. An existing row for the picked date is updated,
            ' otherwise a row is inserted.
            If accountType = 1 Then                                                                                                 '============================ Cyber Account selected ============================
                ' The empty Then branch means only the exact string "Yes" lets the code go on. Any
                ' other value shows the message and leaves.
                If f_cyber = "Yes" Then
                Else
                    MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Add new or update existing cyber sales")
                    Exit Sub
                End If
                ' Reset is needed so Tables(0) is the tbCYBEROPTION result and not a table left by
                ' an earlier query on the shared dataset.
                v11DataSet.Reset()
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbCYBEROPTION"
                v11DataAdapter.Fill(v11DataSet)
                Dim tbCyberOption As DataTable = v11DataSet.Tables(0)
                'first check if automatic cyber sales is on
                If tbCyberOption.Rows.Count = 1 Then
                    ' Convert.ToString turns a DBNull into an empty string, so a null setting
                    ' counts as not "On".
                    If Convert.ToString(tbCyberOption.Rows(0)(0)) = "On" Then
                        MsgBox("Automatic Cyber Sales is on. Sales will be inputed automatically.", MsgBoxStyle.Exclamation, "Cyber Sales")
                        Exit Sub
                    End If
                End If
                ' A fresh ID is taken before the date lookup. When a row for that day already
                ' exists, it is replaced by that row's fid just below.
                txtCyberID.Text = getID()
                v11DataSet.Reset()
                ' The filter puts dateCyber's displayed text between # date delimiters. The match
                ' therefore depends on that text being a date the database reads the same way as
                ' the stored fdate.
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbCYBER WHERE fdate = #" & dateCyber.Text & "#"
                v11DataAdapter.Fill(v11DataSet)
                Dim tbCyberDay As DataTable = v11DataSet.Tables(0) 'check if a record exists
                Dim cyberid As String
                Dim csaletype As String
                csaletype = "Manual" 'do not change!
                ' Only the first row found for the date is used, as cyberid from its first column.
                If tbCyberDay.Rows.Count > 0 Then 'update record
                    cyberid = Convert.ToString(tbCyberDay.Rows(0)(0))
                    txtCyberID.Text = cyberid

                    ' The amount is written to both ftimecode and fnettotal, and discount and tax
                    ' to 0. Val keeps the leading number of the text, so "12abc" gives 12 and
                    ' "abc" gives 0.
                    v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbCYBER SET ftimecode='" & Val(txtCyberAmount.Text) & "',fnettotal='" & Val(txtCyberAmount.Text) & "', fnote='" & csaletype & "', fdate='" & dateCyber.Value.Date & "', fdiscount='" & 0 & "', ftax='" & 0 & "', fuserid='" & fappuserid & "' WHERE fid= '" & cyberid & "'"
                    ' The connection is opened just before each statement and closed just after.
                    ' If ExecuteNonQuery throws, the Catch closes it.
                    v11Connection.Open()
                    v11DataAdapter.UpdateCommand.ExecuteNonQuery()

                    v11Connection.Close()
                    'log update cyber sales 
                    MsgBox("Cyber sales updated successfully.", MsgBoxStyle.Information, "Cyber sales")
                    ' The log row is written after the success message. If the log insert fails,
                    ' the error box follows a success message for a sale already saved.
                    If floggingstatus = "Yes" Then
                        Dim logq As String = dateCyber.Text & " cyber sales (manual) updated, ID: " & txtCyberID.Text
                        Dim amtinvolved As Double = Val(txtCyberAmount.Text)
                        ' The shared InsertCommand text is overwritten with the log statement.
                        ' Every branch therefore sets its own insert text right before running it.
                        ' fdate is today's date, not the sale date.
                        v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES('" & fappuserid & "' , '" & logq & "' , '" & amtinvolved & "' , '" & Now.ToShortTimeString & "' , '" & Now.Date & "')"
                        v11Connection.Open()
                        v11DataAdapter.InsertCommand.ExecuteNonQuery()
                        v11Connection.Close()
                    End If
                Else 'add new record
                    ' The new row gets the trimmed ID from getID, the same amount in ftimecode and
                    ' fnettotal, and "Manual" in fnote.
                    v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbCYBER(fid,ftimecode,fnettotal,fnote,fdiscount,ftax,fdate,fuserid)VALUES('" & Trim(txtCyberID.Text) & "' , '" & Val(txtCyberAmount.Text) & "' , '" & Val(txtCyberAmount.Text) & "' , '" & csaletype & "' , '" & 0 & "' , '" & 0 & "' , '" & dateCyber.Value.Date & "' , '" & fappuserid & "')"
                    v11Connection.Open()
                    v11DataAdapter.InsertCommand.ExecuteNonQuery()
                    v11Connection.Close()
                    'log add new cyber sales
                    MsgBox("Cyber sales added successfully.", MsgBoxStyle.Information, "Cyber sales")
                    If floggingstatus = "Yes" Then
                        ' The log text starts with the sale date as shown in dateCyber, then the
                        ' ID.
                        Dim logq As String = dateCyber.Text & " cyber sales (manual) added, ID: " & txtCyberID.Text
                        Dim amtinvolved As Double = Val(txtCyberAmount.Text)
                        v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES('" & fappuserid & "' , '" & logq & "' , '" & amtinvolved & "' , '" & Now.ToShortTimeString & "' , '" & Now.Date & "')"
                        v11Connection.Open()
                        v11DataAdapter.InsertCommand.ExecuteNonQuery()
                        v11Connection.Close()
                    End If
                End If
            ElseIf accountType = 2 Then                                                                                                 '===============================Black and White Printing Account selected==============================

                ' The black and white branch sets the pattern the branches for services 3 to 9
                ' follow: privilege, nonzero amount, a chosen type, an unlocked type, then a new
                ' ID, net total, insert and log. The expense branch leaves out the net total.
                If f_prtbw = "Yes" Then
                Else
                    MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Add new black and white printing sales")
                    Exit Sub
                End If

                ' A zero or non-numeric amount just moves focus back to the box, with no message.
                If Val(txtPrintBWAmount.Text) = 0 Then
                    txtPrintBWAmount.Focus()
                    Exit Sub
                End If
                ' The type is checked on the combo's text, so typed text that matches no list
                ' entry still passes this test.
                If cmbPrintBWType.Text = "" Then
                    MsgBox("Please select type for this transaction.", MsgBoxStyle.Exclamation, "Choose type")
                    Exit Sub
                End If
                ' isLocked reads the table named by tbTable, so tbTable and tbTableFieldType must
                ' name this service's type table and column when the button is pressed.
                If isLocked(cmbPrintBWType.Text) = True Then
                    MsgBox("Selected Black and White Printing type is locked. Please see the administrator for any help.", MsgBoxStyle.Exclamation, "Printing Type Locked!")
                    Exit Sub
                End If

                ' The ID shown in the box is the one inserted and the one written to the log.
                txtPrintBWID.Text = getID()
                ' The net total is worked out again here rather than read from the box. For
                ' example, amount 50, discount 5 and tax 2 give 47.
                txtNetTotal.Text = (Val(txtPrintBWAmount.Text) - Val(txtDiscount.Text)) + Val(txtTax.Text)
                ' printtypeid is the id cmbType_SelectedIndexChanged stored for the last type
                ' picked from the list. Free-text fields have each ' doubled, so a name such as
                ' O'Neil stays inside its SQL string.
                v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbPRINTBW(fid,fprintbw,fnoofpages,fprinttypeid,ftypename,fnote,fdiscount,ftax,fnettotal,fdate,ftime,fdname,ftname,fuserid)VALUES('" & Trim(txtPrintBWID.Text) & "' , '" & Val(txtPrintBWAmount.Text) & "' , '" & Val(txtPrintBWpages.Text) & "' , '" & printtypeid & "' , '" & Replace(cmbPrintBWType.Text, "'", "''") & "' , '" & Replace(txtPrintBWNote.Text, "'", "''") & "' , '" & Val(txtDiscount.Text) & "' , '" & Val(txtTax.Text) & "' , '" & Val(txtNetTotal.Text) & "' , '" & datePrintBW.Value.Date & "' , '" & Now.ToShortTimeString & "' , '" & Replace(txtdname.Text, "'", "''") & "' , '" & Replace(txttname.Text, "'", "''") & "' , '" & fappuserid & "')"
                v11Connection.Open()
                v11DataAdapter.InsertCommand.ExecuteNonQuery()
                v11Connection.Close()
                MsgBox("Print Black and White sales added successfully.", MsgBoxStyle.Information, "New sales")
                'log
                If floggingstatus = "Yes" Then
                    ' Printing logs carry the net total as the amount involved, while the cyber
                    ' log carries the plain amount.
                    Dim activity As String = "New BW printing sales added, ID: " & txtPrintBWID.Text
                    Dim moneyinv As Double = Val(txtNetTotal.Text)
                    v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES('" & fappuserid & "' , '" & activity & "' , '" & moneyinv & "' , '" & Now.ToShortTimeString & "' , '" & Now.Date & "')"
                    v11Connection.Open()
                    v11DataAdapter.InsertCommand.ExecuteNonQuery()
                    v11Connection.Close()
                End If
            ElseIf accountType = 3 Then                                                                                                 '============================== Colour Printing Account selected ==================================
                ' Colour printing shares printtypeid with black and white, because the type
                ' handler stores both services' ids there.
                If f_prtc = "Yes" Then
                Else
                    MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Add new color printing sales")
                    Exit Sub
                End If

                ' As in every priced branch, Val treats an empty amount as 0, so a blank box stops
                ' here.
                If Val(txtPrintCAmount.Text) = 0 Then
                    txtPrintCAmount.Focus()
                    Exit Sub
                End If
                If cmbPrintCType.Text = "" Then
                    MsgBox("Please select type for this transaction.", MsgBoxStyle.Exclamation, "Choose type")
                    Exit Sub
                End If
                ' The lock is looked up by type name, so two types with the same name in one table
                ' share one answer.
                If isLocked(cmbPrintCType.Text) = True Then
                    MsgBox("Selected Color Printing type is locked. Please see the administrator for any help.", MsgBoxStyle.Exclamation, "Printing Type Locked!")
                    Exit Sub
                End If

                txtPrintCID.Text = getID()
                ' Discount and tax come from the shared txtDiscount and txtTax boxes, whichever
                ' service set them.
                txtNetTotal.Text = (Val(txtPrintCAmount.Text) - Val(txtDiscount.Text)) + Val(txtTax.Text)
                ' The column list matches tbPRINTBW's except for the amount column, fprintc. The
                ' page count goes to fnoofpages.
                v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbPRINTC(fid,fprintc,fnoofpages,fprinttypeid,ftypename,fnote,fdiscount,ftax,fnettotal,fdate,ftime,fdname,ftname,fuserid)VALUES('" & Trim(txtPrintCID.Text) & "' , '" & Val(txtPrintCAmount.Text) & "' , '" & Val(txtPrintCpages.Text) & "' , '" & printtypeid & "' , '" & Replace(cmbPrintCType.Text, "'", "''") & "' , '" & Replace(txtPrintCNote.Text, "'", "''") & "' , '" & Val(txtDiscount.Text) & "' , '" & Val(txtTax.Text) & "' , '" & Val(txtNetTotal.Text) & "' , '" & datePrintC.Value.Date & "' , '" & Now.ToShortTimeString & "' , '" & Replace(txtdname.Text, "'", "''") & "' , '" & Replace(txttname.Text, "'", "''") & "' , '" & fappuserid & "')"

                v11Connection.Open()
                v11DataAdapter.InsertCommand.ExecuteNonQuery()
                v11Connection.Close()
                MsgBox("Print Coloured sales added successfully.", MsgBoxStyle.Information, "New sales")
                'log
                If floggingstatus = "Yes" Then
                    Dim activity As String = "New color printing sales added, ID: " & txtPrintCID.Text
                    Dim moneyinv As Double = Val(txtNetTotal.Text)
                    v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES('" & fappuserid & "' , '" & activity & "' , '" & moneyinv & "' , '" & Now.ToShortTimeString & "' , '" & Now.Date & "')"
                    v11Connection.Open()
                    v11DataAdapter.InsertCommand.ExecuteNonQuery()
                    v11Connection.Close()
                End If
            ElseIf accountType = 4 Then                                                                                                 '=================================Scanning Account selected ========================================
                ' Scanning records an item count rather than pages, taken from txtScanItems.
                If f_scan = "Yes" Then
                Else
                    MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Add new scanning sales")
                    Exit Sub
                End If

                If Val(txtScanAmount.Text) = 0 Then
                    txtScanAmount.Focus()
                    Exit Sub
                End If
                If cmbScanType.Text = "" Then
                    MsgBox("Please select type for this transaction.", MsgBoxStyle.Exclamation, "Choose type")
                    Exit Sub
                End If
                ' A locked type blocks only new entries. Nothing here touches rows already
                ' recorded under it.
                If isLocked(cmbScanType.Text) = True Then
                    MsgBox("Selected Scanning type is locked. Please see the administrator for any help.", MsgBoxStyle.Exclamation, "Scanning Type Locked!")
                    Exit Sub
                End If

                txtScanID.Text = getID()
                txtNetTotal.Text = (Val(txtScanAmount.Text) - Val(txtDiscount.Text)) + Val(txtTax.Text)
                ' scantypeid comes from the type handler for account 4, and txtScanItems fills the
                ' fnoofpages column.
                v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbSCAN(fid,fscan,fnoofpages,fscantypeid,ftypename,fnote,fdiscount,ftax,fnettotal,fdate,ftime,fdname,ftname,fuserid)VALUES('" & Trim(txtScanID.Text) & "' , '" & Val(txtScanAmount.Text) & "' , '" & Val(txtScanItems.Text) & "' , '" & scantypeid & "' , '" & Replace(cmbScanType.Text, "'", "''") & "' , '" & Replace(txtScanNote.Text, "'", "''") & "' , '" & Val(txtDiscount.Text) & "' , '" & Val(txtTax.Text) & "' , '" & Val(txtNetTotal.Text) & "' , '" & dateScan.Value.Date & "' , '" & Now.ToShortTimeString & "' , '" & Replace(txtdname.Text, "'", "''") & "' , '" & Replace(txttname.Text, "'", "''") & "' , '" & fappuserid & "')"
                v11Connection.Open()
                v11DataAdapter.InsertCommand.ExecuteNonQuery()
                v11Connection.Close()
                MsgBox("Scanning sales added successfully.", MsgBoxStyle.Information, "New sales")
                'log
                If floggingstatus = "Yes" Then
                    Dim activity As String = "New scanning sales added, ID: " & txtScanID.Text
                    Dim moneyinv As Double = Val(txtNetTotal.Text)
                    v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES('" & fappuserid & "' , '" & activity & "' , '" & moneyinv & "' , '" & Now.ToShortTimeString & "' , '" & Now.Date & "')"
                    v11Connection.Open()
                    v11DataAdapter.InsertCommand.ExecuteNonQuery()
                    v11Connection.Close()
                End If
            ElseIf accountType = 5 Then                                                                                                 '================================Typesetting Account selected ==========================================
                ' Typesetting stores its type id in ftypesettingtypeid from tstypeid.
                If f_ts = "Yes" Then
                Else
                    MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Add new typesetting sales")
                    Exit Sub
                End If

                If Val(txtTSAmount.Text) = 0 Then
                    txtTSAmount.Focus()
                    Exit Sub
                End If
                If cmbTSType.Text = "" Then
                    MsgBox("Please select type for this transaction.", MsgBoxStyle.Exclamation, "Choose type")
                    Exit Sub
                End If
                If isLocked(cmbTSType.Text) = True Then
                    MsgBox("Selected typesetting type is locked. Please see the administrator for any help.", MsgBoxStyle.Exclamation, "Typesetting Type Locked!")
                    Exit Sub
                End If

                txtTSID.Text = getID()
                txtNetTotal.Text = (Val(txtTSAmount.Text) - Val(txtDiscount.Text)) + Val(txtTax.Text)
                ' Same shape as the printing insert, with txtTSPages as the page count and dateTS
                ' as the sale date.
                v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbTYPESETTING(fid,ftypesetting,fnoofpages,ftypesettingtypeid,ftypename,fnote,fdiscount,ftax,fnettotal,fdate,ftime,fdname,ftname,fuserid)VALUES('" & Trim(txtTSID.Text) & "' , '" & Val(txtTSAmount.Text) & "' , '" & Val(txtTSPages.Text) & "' , '" & tstypeid & "' , '" & Replace(cmbTSType.Text, "'", "''") & "' , '" & Replace(txtTSNote.Text, "'", "''") & "' , '" & Val(txtDiscount.Text) & "' , '" & Val(txtTax.Text) & "' , '" & Val(txtNetTotal.Text) & "' , '" & dateTS.Value.Date & "' , '" & Now.ToShortTimeString & "' , '" & Replace(txtdname.Text, "'", "''") & "' , '" & Replace(txttname.Text, "'", "''") & "' , '" & fappuserid & "')"
                v11Connection.Open()
                v11DataAdapter.InsertCommand.ExecuteNonQuery()
                v11Connection.Close()
                MsgBox("Typesetting sales added successfully.", MsgBoxStyle.Information, "New sales")
                'log
                If floggingstatus = "Yes" Then
                    Dim activity As String = "New typesetting sales added, ID: " & txtTSID.Text
                    Dim moneyinv As Double = Val(txtNetTotal.Text)
                    v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES('" & fappuserid & "' , '" & activity & "' , '" & moneyinv & "' , '" & Now.ToShortTimeString & "' , '" & Now.Date & "')"
                    v11Connection.Open()
                    v11DataAdapter.InsertCommand.ExecuteNonQuery()
                    v11Connection.Close()
                End If
            ElseIf accountType = 6 Then                                                                                                '========================================Binding Account selected ==========================================
                ' Binding counts items in txtBItems, which the insert writes to fnoofpages.
                If f_bind = "Yes" Then
                Else
                    MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Add new binding sales")
                    Exit Sub
                End If

                If Val(txtBAmount.Text) = 0 Then
                    txtBAmount.Focus()
                    Exit Sub
                End If
                If cmbBType.Text = "" Then
                    MsgBox("Please select type for this transaction.", MsgBoxStyle.Exclamation, "Choose type")
                    Exit Sub
                End If
                If isLocked(cmbBType.Text) = True Then
                    MsgBox("Selected binding type is locked. Please see the administrator for any help.", MsgBoxStyle.Exclamation, "Binding Type Locked!")
                    Exit Sub
                End If

                txtBID.Text = getID()
                txtNetTotal.Text = (Val(txtBAmount.Text) - Val(txtDiscount.Text)) + Val(txtTax.Text)
                ' bindtypeid is whatever the type handler last stored while accountType was 6.
                v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbBINDING(fid,fbinding,fnoofpages,fbindingtypeid,ftypename,fnote,fdiscount,ftax,fnettotal,fdate,ftime,fdname,ftname,fuserid)VALUES('" & Trim(txtBID.Text) & "' , '" & Val(txtBAmount.Text) & "' , '" & Val(txtBItems.Text) & "' , '" & bindtypeid & "' , '" & Replace(cmbBType.Text, "'", "''") & "' , '" & Replace(txtBNote.Text, "'", "''") & "' , '" & Val(txtDiscount.Text) & "' , '" & Val(txtTax.Text) & "' , '" & Val(txtNetTotal.Text) & "' , '" & dateB.Value.Date & "' , '" & Now.ToShortTimeString & "' , '" & Replace(txtdname.Text, "'", "''") & "' , '" & Replace(txttname.Text, "'", "''") & "' , '" & fappuserid & "')"
                v11Connection.Open()
                v11DataAdapter.InsertCommand.ExecuteNonQuery()
                v11Connection.Close()
                MsgBox("Binding sales added successfully.", MsgBoxStyle.Information, "New sales")
                'log
                If floggingstatus = "Yes" Then
                    Dim activity As String = "New binding sales added, ID: " & txtBID.Text
                    Dim moneyinv As Double = Val(txtNetTotal.Text)
                    v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES('" & fappuserid & "' , '" & activity & "' , '" & moneyinv & "' , '" & Now.ToShortTimeString & "' , '" & Now.Date & "')"
                    v11Connection.Open()
                    v11DataAdapter.InsertCommand.ExecuteNonQuery()
                    v11Connection.Close()
                End If
            ElseIf accountType = 7 Then                                                                                               '=============================Laminating Account ==========================================
                ' Laminating follows the binding pattern, with txtLItems as the count.
                If f_lam = "Yes" Then
                Else
                    MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Add new laminating sales")
                    Exit Sub
                End If

                If Val(txtLAmount.Text) = 0 Then
                    txtLAmount.Focus()
                    Exit Sub
                End If
                If cmbLType.Text = "" Then
                    MsgBox("Please select type for this transaction.", MsgBoxStyle.Exclamation, "Choose type")
                    Exit Sub
                End If
                If isLocked(cmbLType.Text) = True Then
                    MsgBox("Selected laminating type is locked. Please see the administrator for any help.", MsgBoxStyle.Exclamation, "Laminating Type Locked!")
                    Exit Sub
                End If

                txtLID.Text = getID()
                txtNetTotal.Text = (Val(txtLAmount.Text) - Val(txtDiscount.Text)) + Val(txtTax.Text)
                ' The insert takes its sale date from dateL, while ftime is the current clock
                ' time.
                v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLAMINATE(fid,flaminate,fnoofpages,flaminatetypeid,ftypename,fnote,fdiscount,ftax,fnettotal,fdate,ftime,fdname,ftname,fuserid)VALUES('" & Trim(txtLID.Text) & "' , '" & Val(txtLAmount.Text) & "' , '" & Val(txtLItems.Text) & "' , '" & lamtypeid & "' , '" & Replace(cmbLType.Text, "'", "''") & "' , '" & Replace(txtLNote.Text, "'", "''") & "' , '" & Val(txtDiscount.Text) & "' , '" & Val(txtTax.Text) & "' , '" & Val(txtNetTotal.Text) & "' , '" & dateL.Value.Date & "' , '" & Now.ToShortTimeString & "' , '" & Replace(txtdname.Text, "'", "''") & "' , '" & Replace(txttname.Text, "'", "''") & "' , '" & fappuserid & "')"
                v11Connection.Open()
                v11DataAdapter.InsertCommand.ExecuteNonQuery()
                v11Connection.Close()
                MsgBox("Laminating sales added successfully.", MsgBoxStyle.Information, "New sales")
                'log
                If floggingstatus = "Yes" Then
                    Dim activity As String = "New laminating sales added, ID: " & txtLID.Text
                    Dim moneyinv As Double = Val(txtNetTotal.Text)
                    v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES('" & fappuserid & "' , '" & activity & "' , '" & moneyinv & "' , '" & Now.ToShortTimeString & "' , '" & Now.Date & "')"
                    v11Connection.Open()
                    v11DataAdapter.InsertCommand.ExecuteNonQuery()
                    v11Connection.Close()
                End If
            ElseIf accountType = 8 Then                                                                                                '==================================Photocopy Account selected==========================================
                ' Photocopy prices come from the fprintperpage column of its type table, chosen in
                ' cmbType_SelectedIndexChanged.
                If f_pc = "Yes" Then
                Else
                    MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Add new photocopy sales")
                    Exit Sub
                End If

                If Val(txtPAmount.Text) = 0 Then
                    txtPAmount.Focus()
                    Exit Sub
                End If
                If cmbPType.Text = "" Then
                    MsgBox("Please select type for this transaction.", MsgBoxStyle.Exclamation, "Choose type")
                    Exit Sub
                End If
                If isLocked(cmbPType.Text) = True Then
                    MsgBox("Selected photocopy type is locked. Please see the administrator for any help.", MsgBoxStyle.Exclamation, "Photocopy Type Locked!")
                    Exit Sub
                End If

                txtPID.Text = getID()
                txtNetTotal.Text = (Val(txtPAmount.Text) - Val(txtDiscount.Text)) + Val(txtTax.Text)
                ' phototypeid fills fphotocopytypeid, and txtPPages the page count.
                v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbPHOTOCOPY(fid,fphotocopy,fnoofpages,fphotocopytypeid,ftypename,fnote,fdiscount,ftax,fnettotal,fdate,ftime,fdname,ftname,fuserid)VALUES('" & Trim(txtPID.Text) & "' , '" & Val(txtPAmount.Text) & "' , '" & Val(txtPPages.Text) & "' , '" & phototypeid & "' , '" & Replace(cmbPType.Text, "'", "''") & "' , '" & Replace(txtPNote.Text, "'", "''") & "' , '" & Val(txtDiscount.Text) & "' , '" & Val(txtTax.Text) & "' , '" & Val(txtNetTotal.Text) & "' , '" & dateP.Value.Date & "' , '" & Now.ToShortTimeString & "' , '" & Replace(txtdname.Text, "'", "''") & "' , '" & Replace(txttname.Text, "'", "''") & "' , '" & fappuserid & "')"
                v11Connection.Open()
                v11DataAdapter.InsertCommand.ExecuteNonQuery()
                v11Connection.Close()
                MsgBox("Photocopy sales added successfully.", MsgBoxStyle.Information, "New sales")
                'log
                If floggingstatus = "Yes" Then
                    Dim activity As String = "New photocopy sales added, ID: " & txtPID.Text
                    Dim moneyinv As Double = Val(txtNetTotal.Text)
                    v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES('" & fappuserid & "' , '" & activity & "' , '" & moneyinv & "' , '" & Now.ToShortTimeString & "' , '" & Now.Date & "')"
                    v11Connection.Open()
                    v11DataAdapter.InsertCommand.ExecuteNonQuery()
                    v11Connection.Close()
                End If
            ElseIf accountType = 9 Then                                                                                                '=============================Miscellaneous Account selected ==========================================
                ' Miscellaneous uses the shared txtNoItems for its count. Its amount may be typed
                ' or worked out per item, see chkPerItem_CheckedChanged.
                If f_misc = "Yes" Then
                Else
                    MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Add new miscellaneous sales")
                    Exit Sub
                End If

                If Val(txtMAmount.Text) = 0 Then
                    txtMAmount.Focus()
                    Exit Sub
                End If
                If cmbMType.Text = "" Then
                    MsgBox("Please select type for this transaction.", MsgBoxStyle.Exclamation, "Choose type")
                    Exit Sub
                End If
                If isLocked(cmbMType.Text) = True Then
                    MsgBox("Selected miscellaneous type is locked. Please see the administrator for any help.", MsgBoxStyle.Exclamation, "Miscellaneous Type Locked!")
                    Exit Sub
                End If

                txtMID.Text = getID()
                txtNetTotal.Text = (Val(txtMAmount.Text) - Val(txtDiscount.Text)) + Val(txtTax.Text)
                ' The column order differs from the other services: the item count goes to
                ' fmiscitemno and fnettotal comes last. The note is trimmed before its quotes are
                ' doubled.
                v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbMISCELLANEOUS(fid,fmisc,fmiscitemid,ftypename,fdate,ftime,fuserid,fnote,fmiscitemno,fdiscount,ftax,fdname,ftname,fnettotal)VALUES('" & Trim(txtMID.Text) & "' , '" & Val(txtMAmount.Text) & "' , '" & misctypeid & "' , '" & Replace(cmbMType.Text, "'", "''") & "' , '" & dateM.Value.Date & "' , '" & Now.ToShortTimeString & "' , '" & fappuserid & "' , '" & Replace(Trim(txtMNote.Text), "'", "''") & "' , '" & Val(txtNoItems.Text) & "' , '" & Val(txtDiscount.Text) & "' , '" & Val(txtTax.Text) & "' , '" & Replace(txtdname.Text, "'", "''") & "' , '" & Replace(txttname.Text, "'", "''") & "' , '" & Val(txtNetTotal.Text) & "')"
                v11Connection.Open()
                v11DataAdapter.InsertCommand.ExecuteNonQuery()
                v11Connection.Close()
                MsgBox("Miscellaneous sales added successfully.", MsgBoxStyle.Information, "New sales")
                'log
                If floggingstatus = "Yes" Then
                    Dim activity As String = "New miscellaneous sales added, ID: " & txtMID.Text
                    Dim moneyinv As Double = Val(txtNetTotal.Text)
                    v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES('" & fappuserid & "' , '" & activity & "' , '" & moneyinv & "' , '" & Now.ToShortTimeString & "' , '" & Now.Date & "')"
                    v11Connection.Open()
                    v11DataAdapter.InsertCommand.ExecuteNonQuery()
                    v11Connection.Close()
                End If
            ElseIf accountType = 10 Then                                                                                                '=========================================Expense Account selected =========================================
                ' Expense has no net total step, and its insert has no discount, tax or net total
                ' columns.
                If f_exp = "Yes" Then
                Else
                    MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Add new expense sales")
                    Exit Sub
                End If

                If Val(txtEAmount.Text) = 0 Then
                    txtEAmount.Focus()
                    Exit Sub
                End If
                If cmbEType.Text = "" Then
                    MsgBox("Please select type for this transaction.", MsgBoxStyle.Exclamation, "Choose type")
                    Exit Sub
                End If
                If isLocked(cmbEType.Text) = True Then
                    MsgBox("Selected expense type is locked. Please see the administrator for any help.", MsgBoxStyle.Exclamation, "Expense Type Locked!")
                    Exit Sub
                End If

                txtEID.Text = getID()
                ' Only the amount, type, note, dates, user and txtNoItems count are stored, so any
                ' discount or tax entered is not saved with an expense.
                v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbEXPENSE(fid,fexpense,fexpensetypeid,ftypename,fnote,fdate,ftime,fuserid,fexpenseitemno)VALUES('" & Trim(txtEID.Text) & "' , '" & Val(txtEAmount.Text) & "' , '" & expensetypeid & "' , '" & Replace(cmbEType.Text, "'", "''") & "' , '" & Replace(Trim(txtENote.Text), "'", "''") & "' , '" & dateE.Value.Date & "' , '" & Now.ToShortTimeString & "' , '" & fappuserid & "' , '" & Val(txtNoItems.Text) & "')"
                v11Connection.Open()
                v11DataAdapter.InsertCommand.ExecuteNonQuery()
                v11Connection.Close()
                MsgBox("Expense sales added successfully.", MsgBoxStyle.Information, "New sales")
                'log
                If floggingstatus = "Yes" Then
                    Dim activity As String = "New expense sales added, ID: " & txtEID.Text
                    ' The log amount is the typed expense amount, since no net total is worked out
                    ' in this branch.
                    Dim moneyinv As Double = Val(txtEAmount.Text)
                    v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES('" & fappuserid & "' , '" & activity & "' , '" & moneyinv & "' , '" & Now.ToShortTimeString & "' , '" & Now.Date & "')"
                    v11Connection.Open()
                    v11DataAdapter.InsertCommand.ExecuteNonQuery()
                    v11Connection.Close()
                End If
            Else
                ' Reached for any accountType outside 1 to 10, such as before any account has been
                ' chosen.
                MsgBox("Select an Account to record transaction.", MsgBoxStyle.Exclamation, "No Account selected")
            End If
        Catch ex As Exception
            ' Close runs only when the connection is open, so a failure before Open or after Close
            ' does not call it again.
            If v11Connection.State = ConnectionState.Open Then v11Connection.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' True when the type's flocked in tbTable (its name in tbTableFieldType) is "Yes"; no row,
    ''' False.
    ''' </summary>
    Private Function isLocked(ByVal typeName As String) As Boolean
        ' Reset is needed so Tables(0) holds only the flocked lookup.
        v11DataSet.Reset()
        ' Table and column names cannot be parameters, so they are joined into the text. Only the
        ' type name is bound to ?.
        v11DataAdapter.SelectCommand.CommandText = "SELECT flocked FROM " & tbTable & " WHERE " & tbTableFieldType & "= ?"
        v11DataAdapter.SelectCommand.Parameters.Clear()
        v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", typeName)
        v11DataAdapter.Fill(v11DataSet)
        ' Clearing again after Fill keeps the type name from riding along into later selects that
        ' set only CommandText, such as the tbCYBEROPTION query.
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim tbl As DataTable = v11DataSet.Tables(0)
        If tbl.Rows.Count = 0 Then Return False
        ' Only the exact string "Yes" counts as locked. DBNull becomes an empty string, and so
        ' does False.
        Return Convert.ToString(tbl.Rows(0)(0)) = "Yes"
    End Function

    ''' <summary>
    ''' Choosing a type sets the service's type id and, for the priced services, its price per page
    ''' or item in the cost box; the amount follows.
    ''' </summary>
    Private Sub cmbType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPrintBWType.SelectedIndexChanged, cmbPrintCType.SelectedIndexChanged, cmbScanType.SelectedIndexChanged, cmbTSType.SelectedIndexChanged, cmbBType.SelectedIndexChanged, cmbLType.SelectedIndexChanged, cmbPType.SelectedIndexChanged, cmbMType.SelectedIndexChanged, cmbEType.SelectedIndexChanged
        ' A refill or a cleared list leaves no type picked.
        If sender.SelectedIndex < 0 Then Exit Sub
        ' Same lookup as isLocked, but it takes the whole row, because the id and the per-unit
        ' price are both needed.
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM " & tbTable & " WHERE " & tbTableFieldType & "= ?"
        v11DataAdapter.SelectCommand.Parameters.Clear()
        ' sender is an Object used late-bound for Text and SelectedIndex, so this handler relies
        ' on late binding being allowed.
        v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", sender.Text)
        v11DataAdapter.Fill(v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim tbl As DataTable = v11DataSet.Tables(0)
        If tbl.Rows.Count = 0 Then Exit Sub
        ' The first column is taken as the type id. Convert.ToInt16 accepts only -32768 to 32767
        ' before the value widens to Integer.
        Dim typeid As Integer = Convert.ToInt16(tbl.Rows(0)(0))
        ' The id goes to the global for the current account. Black and white and colour share
        ' printtypeid, and for account 1 nothing is stored.
        Select Case accountType
            Case 2, 3 : printtypeid = typeid
            Case 4 : scantypeid = typeid
            Case 5 : tstypeid = typeid
            Case 6 : bindtypeid = typeid
            Case 7 : lamtypeid = typeid
            Case 8 : phototypeid = typeid
            Case 9 : misctypeid = typeid
            Case 10 : expensetypeid = typeid
        End Select
        ' Only services 2 to 8 have a price column. Miscellaneous and expense get their cost
        ' through txtCostPI instead.
        If accountType < 9 Then
            ' Choose counts from 1, so accountType - 1 picks the column: 2 and 3 give
            ' fprintperpage, 4 fscanperpage, 7 flaminateperpage, and 8 fprintperpage again.
            ' Element 2 of the service's fields receives the price.
            SERVICE_FIELDS(accountType)(2).Text = Convert.ToString(tbl.Rows(0)(Choose(accountType - 1, "fprintperpage", "fprintperpage", "fscanperpage", "ftypesettingperpage", "fbindingperpage", "flaminateperpage", "fprintperpage")))
            ' The amount is recomputed at once, so changing the type reprices the entry without
            ' retyping the count.
            txtPages_TextChanged(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Amount = pages or items times the price per page or item. Miscellaneous and expense work it
    ''' out from txtNoItems and txtCostPI only while "Per item?" is ticked. The net total follows.
    ''' </summary>
    Private Sub txtPages_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrintBWpages.TextChanged, txtPrintCpages.TextChanged, txtScanItems.TextChanged, txtTSPages.TextChanged, txtBItems.TextChanged, txtLItems.TextChanged, txtPPages.TextChanged, txtNoItems.TextChanged, txtCostPI.TextChanged
        ' Account 1 (cyber) and no account have no count-times-price fields, so nothing is worked
        ' out.
        If accountType < 2 Then Exit Sub
        ' In each service's field set, element 2 is the price, 3 the count, 4 the amount and 5 the
        ' note.
        Dim f() As Control = SERVICE_FIELDS(accountType)
        If accountType < 9 Then
            ' For example, 12 pages at a price of 2.5 give 30. An empty count or price makes the
            ' amount 0.
            f(4).Text = Val(f(3).Text) * Val(f(2).Text)
        ElseIf (accountType = 9 And chkM.Checked) Or (accountType = 10 And chkE.Checked) Then
            ' When "Per item?" is unticked, the amount typed by the user is left as it is.
            f(4).Text = Val(txtNoItems.Text) * Val(txtCostPI.Text)
        End If
        ' The net total is refreshed on every call, including for expense. For example, amount 30,
        ' discount 5 and tax 1.5 give 26.5.
        txtNetTotal.Text = Val(f(4).Text) - Val(txtDiscount.Text) + Val(txtTax.Text)
    End Sub

    ''' <summary>
    ''' "Per item?": the cost per item is typed and the amount is worked out; unticked, the amount
    ''' is typed.
    ''' </summary>
    Private Sub chkPerItem_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkM.CheckedChanged, chkE.CheckedChanged
        ' The cost box is editable while either tick box is on. txtEntry_KeyDown uses this
        ' ReadOnly state to decide whether Enter goes to it.
        txtCostPI.ReadOnly = Not (chkM.Checked Or chkE.Checked)
        ' Each amount box locks while its own tick box is on, since the amount is then worked out.
        txtMAmount.ReadOnly = chkM.Checked
        txtEAmount.ReadOnly = chkE.Checked
        ' Recomputes at once, so the amount matches the new mode as soon as the box is ticked or
        ' unticked.
        txtPages_TextChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Enter moves on: pages or items to the note, the miscellaneous or expense amount to the number
    ''' of items, that to the cost per item while "Per item?" is ticked, and the note to Add New.
    ''' </summary>
    Private Sub txtEntry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPrintBWpages.KeyDown, txtPrintBWNote.KeyDown, txtPrintCpages.KeyDown, txtPrintCNote.KeyDown, txtScanItems.KeyDown, txtScanNote.KeyDown, txtTSPages.KeyDown, txtTSNote.KeyDown, txtBItems.KeyDown, txtBNote.KeyDown, txtLItems.KeyDown, txtLNote.KeyDown, txtPPages.KeyDown, txtPNote.KeyDown, txtMAmount.KeyDown, txtEAmount.KeyDown, txtNoItems.KeyDown
        ' Or evaluates both sides, and any key other than Enter, or an account below 2, leaves the
        ' key alone.
        If e.KeyCode <> Keys.Enter Or accountType < 2 Then Exit Sub
        ' Stops the Enter key reaching the text box, so the box gets no character and makes no
        ' beep.
        e.SuppressKeyPress = True
        Dim f() As Control = SERVICE_FIELDS(accountType)
        ' The note is tested first, because Enter there finishes the entry by moving to Add New.
        If sender Is f(5) Then
            cmdAddNew.Focus()
        ElseIf sender Is f(4) Then
            txtNoItems.Focus()
        ElseIf sender Is txtNoItems And Not txtCostPI.ReadOnly Then
            txtCostPI.Focus()
        Else
            ' Pages or items boxes, and the item count with no per-item cost, go to the note.
            f(5).Focus()
        End If
    End Sub

    Private Sub cmdi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdi.Click
        MsgBox("Tick ""Per item?"" for a miscellaneous or expense entry, then type the number of items and the cost per item. The amount is worked out for you.", MsgBoxStyle.Information, "Per item")
    End Sub

    ''' <summary>
    ''' Discount and tax: the button opens its menu; the menu opens only for a group whose f_discount
    ''' or f_tax is "Yes"; its item asks for the name and amount, and the net total follows.
    ''' </summary>
    Private Sub cmdDiscount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiscount.Click, cmdTax.Click, cmdDiscounts.Click, cmdTaxes.Click
        ' The menu is placed at the button's lower-left corner by offsetting it down by the
        ' button's height.
        Dim b As Control = CType(sender, Control)
        ' Both discount buttons open the discount menu, and every other sender opens the tax menu.
        If sender Is cmdDiscount Or sender Is cmdDiscounts Then
            cmenuDiscount.Show(b, 0, b.Height)
        Else
            cmenuTax.Show(b, 0, b.Height)
        End If
    End Sub
    Private Sub cmenuDiscount_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmenuDiscount.Opening, cmenuTax.Opening
        ' The check runs on Opening, so the menu stays shut however it is asked to open. Setting
        ' e.Cancel keeps it closed.
        If If(sender Is cmenuDiscount, f_discount, f_tax) <> "Yes" Then
            MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, If(sender Is cmenuDiscount, "Apply discount", "Apply tax"))
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' One handler serves both menu items. ToolStripMenuItem9 edits the discount and the other item
    ''' edits the tax.
    ''' </summary>
    Private Sub ApplyDiscountTax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click, ToolStripMenuItem8.Click
        If sender Is ToolStripMenuItem9 Then
            ' InputBox returns an empty string on Cancel, so cancelling clears the name.
            txtdname.Text = InputBox("Discount name:", "Apply discount", txtdname.Text)
            ' Val keeps only the leading number, so Cancel or non-numeric text sets the amount to
            ' 0. The current value is offered as the default.
            txtDiscount.Text = Val(InputBox("Discount amount:", "Apply discount", txtDiscount.Text))
        Else
            txttname.Text = InputBox("Tax name:", "Apply tax", txttname.Text)
            txtTax.Text = Val(InputBox("Tax amount:", "Apply tax", txtTax.Text))
        End If
        ' The null-conditional reads the amount box's Text only when that element exists. The net
        ' total is then amount minus discount plus tax, as in txtPages_TextChanged.
        txtNetTotal.Text = Val(SERVICE_FIELDS(accountType)(4)?.Text) - Val(txtDiscount.Text) + Val(txtTax.Text)
    End Sub
End Class
