Partial Public Class frmMotherboard
    Inherits Form

    Private Sub cmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If accountType = 1 Then                                                                                                 '============================ Cyber Account selected ============================
                If f_cyber = "Yes" Then
                Else
                    MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Add new or update existing cyber sales")
                    Exit Sub
                End If
                v11DataSet.Reset()
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbCYBEROPTION"
                v11DataAdapter.Fill(v11DataSet)
                Dim workemp2 As DataTable = v11DataSet.Tables(0)
                'first check if automatic cyber sales is on
                If workemp2.Rows.Count = 1 Then
                    Dim cyberoption As String = Convert.ToString(workemp2.Rows(0)(0))
                    If cyberoption = "On" Then
                        MsgBox("Automatic Cyber Sales is on. Sales will be inputed automatically.", MsgBoxStyle.Exclamation, "Cyber Sales")
                        Exit Sub
                    End If
                End If
                txtCyberID.Text = getID()
                v11DataSet.Reset()
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbCYBER WHERE fdate = #" & dateCyber.Text & "#"
                v11DataAdapter.Fill(v11DataSet)
                Dim workemp As DataTable = v11DataSet.Tables(0) 'check if a record exists
                Dim cyberid As String
                Dim csaletype As String
                csaletype = "Manual" 'do not change!
                If workemp.Rows.Count > 0 Then 'update record
                    cyberid = Convert.ToString(workemp.Rows(0)(0))

                    v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbCYBER SET ftimecode='" & Val(txtCyberAmount.Text) & "',fnettotal='" & Val(txtCyberAmount.Text) & "', fnote='" & csaletype & "', fdate='" & dateCyber.Value.Date & "', fdiscount='" & 0 & "', ftax='" & 0 & "', fuserid='" & fappuserid & "' WHERE fid= '" & cyberid & "'"
                    v11Connection.Open()
                    v11DataAdapter.UpdateCommand.ExecuteNonQuery()

                    v11Connection.Close()
                    'log update cyber sales 
                    MsgBox("Cyber sales updated successfully.", MsgBoxStyle.Information, "Cyber sales")
                    If floggingstatus = "Yes" Then
                        Dim logq As String = dateCyber.Text & " cyber sales (manual) updated, ID: " & txtCyberID.Text
                        Dim amtinvolved As Double = txtCyberAmount.Text
                        v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES('" & fappuserid & "' , '" & logq & "' , '" & amtinvolved & "' , '" & Now.ToShortTimeString & "' , '" & Now.Date & "')"
                        v11Connection.Open()
                        v11DataAdapter.InsertCommand.ExecuteNonQuery()
                        v11Connection.Close()
                    End If
                Else 'add new record
                    v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbCYBER(fid,ftimecode,fnettotal,fnote,fdiscount,ftax,fdate,fuserid)VALUES('" & Trim(txtCyberID.Text) & "' , '" & Val(txtCyberAmount.Text) & "' , '" & Val(txtCyberAmount.Text) & "' , '" & csaletype & "' , '" & 0 & "' , '" & 0 & "' , '" & dateCyber.Value.Date & "' , '" & fappuserid & "')"
                    v11Connection.Open()
                    v11DataAdapter.InsertCommand.ExecuteNonQuery()
                    v11Connection.Close()
                    'log add new cyber sales
                    MsgBox("Cyber sales added successfully.", MsgBoxStyle.Information, "Cyber sales")
                    If floggingstatus = "Yes" Then
                        Dim logq As String = dateCyber.Text & " cyber sales (manual) added, ID: " & txtCyberID.Text
                        Dim amtinvolved As Double = txtCyberAmount.Text
                        v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES('" & fappuserid & "' , '" & logq & "' , '" & amtinvolved & "' , '" & Now.ToShortTimeString & "' , '" & Now.Date & "')"
                        v11Connection.Open()
                        v11DataAdapter.InsertCommand.ExecuteNonQuery()
                        v11Connection.Close()
                    End If
                End If
            ElseIf accountType = 2 Then                                                                                                 '===============================Black and White Printing Account selected==============================

                If f_prtbw = "Yes" Then
                Else
                    MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Add new black and white printing sales")
                    Exit Sub
                End If

                If Val(txtPrintBWAmount.Text) = 0 Then
                    txtPrintBWAmount.Focus()
                    Exit Sub
                End If
                If cmbPrintBWType.Text = "" Then
                    MsgBox("Please select type for this transaction.", MsgBoxStyle.Exclamation, "Choose type")
                    Exit Sub
                End If
                If isLocked(cmbPrintBWType.Text) = True Then
                    MsgBox("Selected Black and White Printing type is locked. Please see the administrator for any help.", MsgBoxStyle.Exclamation, "Printing Type Locked!")
                    Exit Sub
                End If

                txtPrintBWID.Text = getID()
                txtNetTotal.Text = (Val(txtPrintBWAmount.Text) - Val(txtDiscount.Text)) + Val(txtTax.Text)
                v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbPRINTBW(fid,fprintbw,fnoofpages,fprinttypeid,ftypename,fnote,fdiscount,ftax,fnettotal,fdate,ftime,fdname,ftname,fuserid)VALUES('" & Trim(txtPrintBWID.Text) & "' , '" & Val(txtPrintBWAmount.Text) & "' , '" & Val(txtPrintBWpages.Text) & "' , '" & printtypeid & "' , '" & Replace(cmbPrintBWType.Text, "'", "''") & "' , '" & Replace(txtPrintBWNote.Text, "'", "''") & "' , '" & Val(txtDiscount.Text) & "' , '" & Val(txtTax.Text) & "' , '" & Val(txtNetTotal.Text) & "' , '" & datePrintBW.Value.Date & "' , '" & Now.ToShortTimeString & "' , '" & Replace(txtdname.Text, "'", "''") & "' , '" & Replace(txttname.Text, "'", "''") & "' , '" & fappuserid & "')"
                v11Connection.Open()
                v11DataAdapter.InsertCommand.ExecuteNonQuery()
                v11Connection.Close()
                MsgBox("Print Black and White sales added successfully.", MsgBoxStyle.Information, "New sales")
                'log
                If floggingstatus = "Yes" Then
                    Dim activity As String = "New BW printing sales added, ID: " & txtPrintBWID.Text
                    Dim moneyinv As Double = Val(txtNetTotal.Text)
                    v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES('" & fappuserid & "' , '" & activity & "' , '" & moneyinv & "' , '" & Now.ToShortTimeString & "' , '" & Now.Date & "')"
                    v11Connection.Open()
                    v11DataAdapter.InsertCommand.ExecuteNonQuery()
                    v11Connection.Close()
                End If
            ElseIf accountType = 3 Then                                                                                                 '============================== Colour Printing Account selected ==================================
                If f_prtc = "Yes" Then
                Else
                    MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Add new color printing sales")
                    Exit Sub
                End If

                If Val(txtPrintCAmount.Text) = 0 Then
                    txtPrintCAmount.Focus()
                    Exit Sub
                End If
                If cmbPrintCType.Text = "" Then
                    MsgBox("Please select type for this transaction.", MsgBoxStyle.Exclamation, "Choose type")
                    Exit Sub
                End If
                If isLocked(cmbPrintCType.Text) = True Then
                    MsgBox("Selected Color Printing type is locked. Please see the administrator for any help.", MsgBoxStyle.Exclamation, "Printing Type Locked!")
                    Exit Sub
                End If

                txtPrintCID.Text = getID()
                txtNetTotal.Text = (Val(txtPrintCAmount.Text) - Val(txtDiscount.Text)) + Val(txtTax.Text)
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
                If isLocked(cmbScanType.Text) = True Then
                    MsgBox("Selected Scanning type is locked. Please see the administrator for any help.", MsgBoxStyle.Exclamation, "Scanning Type Locked!")
                    Exit Sub
                End If

                txtScanID.Text = getID()
                txtNetTotal.Text = (Val(txtScanAmount.Text) - Val(txtDiscount.Text)) + Val(txtTax.Text)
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
                v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbEXPENSE(fid,fexpense,fexpensetypeid,ftypename,fnote,fdate,ftime,fuserid,fexpenseitemno)VALUES('" & Trim(txtEID.Text) & "' , '" & Val(txtEAmount.Text) & "' , '" & expensetypeid & "' , '" & Replace(cmbEType.Text, "'", "''") & "' , '" & Replace(Trim(txtENote.Text), "'", "''") & "' , '" & dateE.Value.Date & "' , '" & Now.ToShortTimeString & "' , '" & fappuserid & "' , '" & Val(txtNoItems.Text) & "')"
                v11Connection.Open()
                v11DataAdapter.InsertCommand.ExecuteNonQuery()
                v11Connection.Close()
                MsgBox("Expense sales added successfully.", MsgBoxStyle.Information, "New sales")
                'log
                If floggingstatus = "Yes" Then
                    Dim activity As String = "New expense sales added, ID: " & txtEID.Text
                    Dim moneyinv As Double = txtEAmount.Text
                    v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)VALUES('" & fappuserid & "' , '" & activity & "' , '" & moneyinv & "' , '" & Now.ToShortTimeString & "' , '" & Now.Date & "')"
                    v11Connection.Open()
                    v11DataAdapter.InsertCommand.ExecuteNonQuery()
                    v11Connection.Close()
                End If
            Else
                MsgBox("Select an Account to record transaction.", MsgBoxStyle.Exclamation, "No Account selected")
            End If
        Catch ex As Exception
            If v11Connection.State = ConnectionState.Open Then v11Connection.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' True when the type's flocked in tbTable (its name in tbTableFieldType) is "Yes"; no row,
    ''' False.
    ''' </summary>
    Private Function isLocked(ByVal typeName As String) As Boolean
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT flocked FROM " & tbTable & " WHERE " & tbTableFieldType & "= ?"
        v11DataAdapter.SelectCommand.Parameters.Clear()
        v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", typeName)
        v11DataAdapter.Fill(v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim tbl As DataTable = v11DataSet.Tables(0)
        If tbl.Rows.Count = 0 Then Return False
        Return Convert.ToString(tbl.Rows(0)(0)) = "Yes"
    End Function
End Class
