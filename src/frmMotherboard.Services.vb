' Manages the transaction screen's choice among ten service accounts and loads office, auto-email
' and auto-backup settings from single-row database tables. Every query goes through the shared
' v11DataAdapter into the shared v11DataSet, and the DataSet is reset before each fill, so only
' the newest result can be read from Tables(0). Clicking a service button follows one sequence:
' refill that service's type list, set accountType, lov_id, tbTable and tbTableFieldType,
' highlight the button, show only that service's boxes, then reset those boxes and the discount,
' tax and net totals. accountType must be set before HIGHLIGHT_ACCOUNT_CLICKED runs, because the
' highlight is chosen from it.
Imports System.Data.SqlClient

Partial Public Class frmMotherboard
    Inherits System.Windows.Forms.Form

#Region "Methods"


#Region "Main Transaction"
    ''' <summary>
    ''' Copies the office settings row into form-level fields by column position, so the column
    ''' order of tbOFFICE must stay fixed for each field to get the right value.
    ''' </summary>
    Private Sub GET_OFFICE_DETAILS()
        ' Reset drops tables left from any earlier query, so Tables(0) below is the table this
        ' fill creates.
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbOFFICE"
        v11DataAdapter.Fill(v11DataSet)
        Dim tbOffice As DataTable = v11DataSet.Tables(0)

        ' Fields are copied only when the table has exactly one row; with zero rows or several
        ' rows, every f_ field keeps whatever value it already held.
        If tbOffice.Rows.Count = 1 Then
            f_name = tbOffice.Rows(0).Item(1)
            f_address = tbOffice.Rows(0).Item(2)
            f_towncity = tbOffice.Rows(0).Item(3)
            f_telephone = tbOffice.Rows(0).Item(4)
            f_owner = tbOffice.Rows(0).Item(5)
            f_website = tbOffice.Rows(0).Item(6)
            f_email = tbOffice.Rows(0).Item(7)
            f_login_no = tbOffice.Rows(0).Item(8)
            floggingstatus = tbOffice.Rows(0).Item(9)
            f_emailpass = tbOffice.Rows(0).Item(13)
            ' The "/" operator is floating-point division, so a stored 30000 gives 30 and a stored
            ' 1500 gives 1.5 before the value is stored in f_time_login.
            f_time_login = (tbOffice.Rows(0).Item(15)) / 1000
            f_business = tbOffice.Rows(0).Item(17)
            f_cyber_cafe = tbOffice.Rows(0).Item(18)
            ' Column 16 is read after columns 17 and 18, and columns 10 to 12 and 14 are not read
            ' at all, so these positions do not follow the order of the field list.
            f_first_use = tbOffice.Rows(0).Item(16)
            'WE HAVE SHIFTED ALL THE END DATES TO ACTIVATION DATES 17 TO 16
        End If
        ' This line runs outside the row check, so when the row count is not 1, loginAttempt takes
        ' whatever f_login_no already held.
        loginAttempt = f_login_no
    End Sub

    ''' <summary>
    ''' Loads the eight scheduled-email slots and the backup settings, each from its own single-row
    ''' table, into form-level fields by column position.
    ''' </summary>
    Private Sub GET_AUTO_SETTINGS()
        'time, enable1, time_2, enable_time2, time_3, enable_time3, time_4, enable_time4, time_5, enable_time5, time_6, enable_time6, time_7, enable_time7
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbAUTOEMAIL"
        v11DataAdapter.Fill(v11DataSet)
        Dim tbAutoEmail As DataTable = v11DataSet.Tables(0)

        ' The columns come in pairs: slot k takes its time from column 2k-2 and its enable flag
        ' from column 2k-1. Slot 5, for example, uses columns 8 and 9, and column 16 after the
        ' last pair holds the recipient.
        If tbAutoEmail.Rows.Count = 1 Then
            time_1 = tbAutoEmail.Rows(0).Item(0)
            enable1 = tbAutoEmail.Rows(0).Item(1)
            time_2 = tbAutoEmail.Rows(0).Item(2)
            enable2 = tbAutoEmail.Rows(0).Item(3)
            time_3 = tbAutoEmail.Rows(0).Item(4)
            enable3 = tbAutoEmail.Rows(0).Item(5)
            time_4 = tbAutoEmail.Rows(0).Item(6)
            enable4 = tbAutoEmail.Rows(0).Item(7)
            time_5 = tbAutoEmail.Rows(0).Item(8)
            enable5 = tbAutoEmail.Rows(0).Item(9)
            time_6 = tbAutoEmail.Rows(0).Item(10)
            enable6 = tbAutoEmail.Rows(0).Item(11)
            time_7 = tbAutoEmail.Rows(0).Item(12)
            enable7 = tbAutoEmail.Rows(0).Item(13)
            time_8 = tbAutoEmail.Rows(0).Item(14)
            enable8 = tbAutoEmail.Rows(0).Item(15)
            f_email_to = tbAutoEmail.Rows(0).Item(16)
        End If
        'enableBackup, backupFolder, backupTime
        v11DataSet.Reset()
        ' The Reset just above drops the email table, so Tables(0) after this fill is tbAUTOBACKUP
        ' and not the earlier result.
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbAUTOBACKUP"
        v11DataAdapter.Fill(v11DataSet)
        Dim tbAutoBackup As DataTable = v11DataSet.Tables(0)

        ' As with the email table, the backup fields change only when there is exactly one row;
        ' otherwise they keep their earlier values.
        If tbAutoBackup.Rows.Count = 1 Then
            enableBackup = tbAutoBackup.Rows(0).Item(0)
            backupFolder = tbAutoBackup.Rows(0).Item(1)
            backupTime = tbAutoBackup.Rows(0).Item(2)
        End If

    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' Exit is passed straight to cmdDMB_Click on frmBravelioBar with this button's sender and
        ' event args.
        frmBravelioBar.cmdDMB_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Colours the button that matches accountType Cornsilk and the other nine DarkGray. Values
    ''' outside 1 to 10 leave every colour unchanged. It must run after the caller has set
    ''' accountType.
    ''' </summary>
    Private Sub HIGHLIGHT_ACCOUNT_CLICKED()
        'HIGHLIGHT THE SELECTED ACCOUNT
        'THIS MUST BE CALLED BY THE ACCOUNT CLICKED TO OPERATE
        If accountType = 1 Then
            'cyber clicked
            cmdCyber.BackColor = Color.Cornsilk
            cmdPrintBW.BackColor = Color.DarkGray
            cmdPrintC.BackColor = Color.DarkGray
            cmdScanning.BackColor = Color.DarkGray
            cmdTypesetting.BackColor = Color.DarkGray
            cmdBinding.BackColor = Color.DarkGray
            cmdLaminating.BackColor = Color.DarkGray
            cmdPhotocopy.BackColor = Color.DarkGray
            cmdMiscellaneous.BackColor = Color.DarkGray
            cmdExpense.BackColor = Color.DarkGray
            ' The per-item check boxes are coloured along with the buttons, and each one is
            ' Cornsilk only when its own service is chosen: chkM for 9 and chkE for 10.
            chkE.BackColor = Color.DarkGray
            chkM.BackColor = Color.DarkGray


        ElseIf accountType = 2 Then
            'printbw clicked
            cmdCyber.BackColor = Color.DarkGray
            cmdPrintBW.BackColor = Color.Cornsilk
            cmdPrintC.BackColor = Color.DarkGray
            cmdScanning.BackColor = Color.DarkGray
            cmdTypesetting.BackColor = Color.DarkGray
            cmdBinding.BackColor = Color.DarkGray
            cmdLaminating.BackColor = Color.DarkGray
            cmdPhotocopy.BackColor = Color.DarkGray
            cmdMiscellaneous.BackColor = Color.DarkGray
            cmdExpense.BackColor = Color.DarkGray
            chkE.BackColor = Color.DarkGray
            chkM.BackColor = Color.DarkGray
        ElseIf accountType = 3 Then
            'printc clicked
            cmdCyber.BackColor = Color.DarkGray
            cmdPrintBW.BackColor = Color.DarkGray
            cmdPrintC.BackColor = Color.Cornsilk
            cmdScanning.BackColor = Color.DarkGray
            cmdTypesetting.BackColor = Color.DarkGray
            cmdBinding.BackColor = Color.DarkGray
            cmdLaminating.BackColor = Color.DarkGray
            cmdPhotocopy.BackColor = Color.DarkGray
            cmdMiscellaneous.BackColor = Color.DarkGray
            cmdExpense.BackColor = Color.DarkGray
            chkE.BackColor = Color.DarkGray
            chkM.BackColor = Color.DarkGray
        ElseIf accountType = 4 Then
            'scanning clicked
            cmdCyber.BackColor = Color.DarkGray
            cmdPrintBW.BackColor = Color.DarkGray
            cmdPrintC.BackColor = Color.DarkGray
            cmdScanning.BackColor = Color.Cornsilk
            cmdTypesetting.BackColor = Color.DarkGray
            cmdBinding.BackColor = Color.DarkGray
            cmdLaminating.BackColor = Color.DarkGray
            cmdPhotocopy.BackColor = Color.DarkGray
            cmdMiscellaneous.BackColor = Color.DarkGray
            cmdExpense.BackColor = Color.DarkGray
            chkE.BackColor = Color.DarkGray
            chkM.BackColor = Color.DarkGray
        ElseIf accountType = 5 Then
            'typesetting clicked
            cmdCyber.BackColor = Color.DarkGray
            cmdPrintBW.BackColor = Color.DarkGray
            cmdPrintC.BackColor = Color.DarkGray
            cmdScanning.BackColor = Color.DarkGray
            cmdTypesetting.BackColor = Color.Cornsilk
            cmdBinding.BackColor = Color.DarkGray
            cmdLaminating.BackColor = Color.DarkGray
            cmdPhotocopy.BackColor = Color.DarkGray
            cmdMiscellaneous.BackColor = Color.DarkGray
            cmdExpense.BackColor = Color.DarkGray
            chkE.BackColor = Color.DarkGray
            chkM.BackColor = Color.DarkGray
        ElseIf accountType = 6 Then
            'binding clicked
            cmdCyber.BackColor = Color.DarkGray
            cmdPrintBW.BackColor = Color.DarkGray
            cmdPrintC.BackColor = Color.DarkGray
            cmdScanning.BackColor = Color.DarkGray
            cmdTypesetting.BackColor = Color.DarkGray
            cmdBinding.BackColor = Color.Cornsilk
            cmdLaminating.BackColor = Color.DarkGray
            cmdPhotocopy.BackColor = Color.DarkGray
            cmdMiscellaneous.BackColor = Color.DarkGray
            cmdExpense.BackColor = Color.DarkGray
            chkE.BackColor = Color.DarkGray
            chkM.BackColor = Color.DarkGray
        ElseIf accountType = 7 Then
            'laminating clicked
            cmdCyber.BackColor = Color.DarkGray
            cmdPrintBW.BackColor = Color.DarkGray
            cmdPrintC.BackColor = Color.DarkGray
            cmdScanning.BackColor = Color.DarkGray
            cmdTypesetting.BackColor = Color.DarkGray
            cmdBinding.BackColor = Color.DarkGray
            cmdLaminating.BackColor = Color.Cornsilk
            cmdPhotocopy.BackColor = Color.DarkGray
            cmdMiscellaneous.BackColor = Color.DarkGray
            cmdExpense.BackColor = Color.DarkGray
            chkE.BackColor = Color.DarkGray
            chkM.BackColor = Color.DarkGray
        ElseIf accountType = 8 Then
            'photocopy clicked
            cmdCyber.BackColor = Color.DarkGray
            cmdPrintBW.BackColor = Color.DarkGray
            cmdPrintC.BackColor = Color.DarkGray
            cmdScanning.BackColor = Color.DarkGray
            cmdTypesetting.BackColor = Color.DarkGray
            cmdBinding.BackColor = Color.DarkGray
            cmdLaminating.BackColor = Color.DarkGray
            cmdPhotocopy.BackColor = Color.Cornsilk
            cmdMiscellaneous.BackColor = Color.DarkGray
            cmdExpense.BackColor = Color.DarkGray
            chkE.BackColor = Color.DarkGray
            chkM.BackColor = Color.DarkGray
        ElseIf accountType = 9 Then
            'miscellaneous clicked
            cmdCyber.BackColor = Color.DarkGray
            cmdPrintBW.BackColor = Color.DarkGray
            cmdPrintC.BackColor = Color.DarkGray
            cmdScanning.BackColor = Color.DarkGray
            cmdTypesetting.BackColor = Color.DarkGray
            cmdBinding.BackColor = Color.DarkGray
            cmdLaminating.BackColor = Color.DarkGray
            cmdPhotocopy.BackColor = Color.DarkGray
            cmdMiscellaneous.BackColor = Color.Cornsilk
            cmdExpense.BackColor = Color.DarkGray
            chkE.BackColor = Color.DarkGray
            chkM.BackColor = Color.Cornsilk
        ElseIf accountType = 10 Then
            'expense clicked
            cmdCyber.BackColor = Color.DarkGray
            cmdPrintBW.BackColor = Color.DarkGray
            cmdPrintC.BackColor = Color.DarkGray
            cmdScanning.BackColor = Color.DarkGray
            cmdTypesetting.BackColor = Color.DarkGray
            cmdBinding.BackColor = Color.DarkGray
            cmdLaminating.BackColor = Color.DarkGray
            cmdPhotocopy.BackColor = Color.DarkGray
            cmdMiscellaneous.BackColor = Color.DarkGray
            cmdExpense.BackColor = Color.Cornsilk
            chkE.BackColor = Color.Cornsilk
            chkM.BackColor = Color.DarkGray
        End If

        ' This check runs after the colour branch and for every accountType, so "On" always
        ' repaints cmdCyber AliceBlue and disables the cyber amount. "Off" changes only the text
        ' and the enabled state, so cmdCyber keeps the colour the branch gave it. Any other value
        ' changes nothing here.
        If cyberOption = "On" Then
            'automatic
            txtCyberAmount.Enabled = False
            cmdCyber.BackColor = Color.AliceBlue
            cmdCyber.Text = "Cyber  [Auto Enabled]"
        ElseIf cyberOption = "Off" Then
            'manual
            txtCyberAmount.Enabled = True
            cmdCyber.Text = "Cyber [Manual]"
        End If
    End Sub

    ''' <summary>
    ''' Chooses the cyber account. Unlike the other nine handlers, it loads no type list and leaves
    ''' tbTable and tbTableFieldType holding whatever the previously chosen service set.
    ''' </summary>
    Private Sub cmdCyber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCyber.Click
        'CYBER TAKES 1 AS NO, PRINTBW TAKES 2, PRINTC TAKES 3, etc
        accountType = 1
        ' lov_id is given the same number as accountType in every service handler.
        lov_id = 1

        picTransaction.Image = My.Resources.cyber

        txtCyberUI.Text = fappuserid
        txtCNote.Clear()

        ' accountType is already 1 at this point, so the highlight picks the cyber button.
        HIGHLIGHT_ACCOUNT_CLICKED()
        ' The amount box is disabled again here, and SyncCyberSales runs only when cyberOption is
        ' "On" and f_auto is "Yes"; both strings are compared exactly.
        If cyberOption = "On" Then
            'automatic
            txtCyberAmount.Enabled = False
            cmdCyber.BackColor = Color.AliceBlue
            If f_auto = "Yes" Then
                SyncCyberSales()
            End If

        ElseIf cyberOption = "Off" Then
            'manual
            txtCyberAmount.Enabled = True
        End If
        ' The cyber boxes are shown and the boxes of the other nine services are hidden. The ten
        ' sets share no controls, so the order of these calls does not change the result.
        ACTIVATE_CYBER_FIELDS()
        DEACTIVATE_PRINTBW_FIELDS()
        DEACTIVATE_PRINTC_FIELDS()
        DEACTIVATE_SCANNING_FIELDS()
        DEACTIVATE_TYPESETTING_FIELDS()
        DEACTIVATE_BINDING_FIELDS()
        DEACTIVATE_LAMINATING_FIELDS()
        DEACTIVATE_PHOTOCOPY_FIELDS()
        DEACTIVATE_MISCELLANEOUS_FIELDS()
        DEACTIVATE_EXPENSE_FIELDS()

        ' The entry boxes are emptied and the date is set to now, so nothing typed for an earlier
        ' sale carries over.
        txtCyberAmount.Clear()
        txtCyberID.Clear()
        txtCyberUI.Clear()
        dateCyber.Value = Now

        ' Clearing the discount, tax and net totals and the shared cost-per-item box makes sure
        ' totals worked out for the previous service do not stay on screen.
        clearDiscountTaxNet()
        txtCostPI.Clear()
    End Sub

    ''' <summary>
    ''' Chooses black-and-white printing (accountType 2). The type list is reloaded from the
    ''' database first, so types added in settings appear without reopening the form.
    ''' </summary>
    Private Sub cmdPrintBW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBW.Click
        'we generate the bartype at the setting frame
        GET_PRINTBWTYPE()
        'CYBER TAKES 1 AS NO, PRINTBW TAKES 2, PRINTC TAKES 3, etc
        accountType = 2
        ' tbTable and tbTableFieldType name the same table and column that GET_PRINTBWTYPE
        ' queries, so code that reads these fields works with the list shown in cmbPrintBWType.
        tbTable = "tbPRINTBWTYPE"
        tbTableFieldType = "fprintbwtype"
        lov_id = 2

        picTransaction.Image = My.Resources.printbw
        txtPrintBWUI.Text = fappuserid

        ' This runs after accountType is set to 2, so the print button is the one highlighted.
        HIGHLIGHT_ACCOUNT_CLICKED()


        DEACTIVATE_CYBER_FIELDS()
        ACTIVATE_PRINTBW_FIELDS()
        DEACTIVATE_PRINTC_FIELDS()
        DEACTIVATE_SCANNING_FIELDS()
        DEACTIVATE_TYPESETTING_FIELDS()
        DEACTIVATE_BINDING_FIELDS()
        DEACTIVATE_LAMINATING_FIELDS()
        DEACTIVATE_PHOTOCOPY_FIELDS()
        DEACTIVATE_MISCELLANEOUS_FIELDS()
        DEACTIVATE_EXPENSE_FIELDS()

        ' The boxes are reset. The note defaults to "Cherished Customer", the default used by
        ' services 2 to 8.
        txtPrintBWUI.Clear()
        txtPrintBWpages.Clear()
        txtPrintBWNote.Text = "Cherished Customer"
        txtPrintBWID.Clear()
        txtPrintBWcostperpage.Clear()
        txtPrintBWAmount.Clear()
        ' Setting Text to empty after the refill means no type looks chosen until the user picks
        ' one, which leaves the cost per page empty until then.
        cmbPrintBWType.Text = ""
        datePrintBW.Value = Now

        clearDiscountTaxNet()
        txtCostPI.Clear()
    End Sub

    ''' <summary>
    ''' Chooses colour printing (accountType 3), following the same refill, set-state, highlight,
    ''' show-and-hide and reset sequence as the black-and-white handler.
    ''' </summary>
    Private Sub cmdPrintC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintC.Click
        'we generate the bartype at the setting frame
        GET_PRINTCTYPE()
        'CYBER TAKES 1 AS NO, PRINTBW TAKES 2, PRINTC TAKES 3, etc
        accountType = 3
        tbTable = "tbPRINTCTYPE"
        tbTableFieldType = "fprintctype"
        lov_id = 3

        picTransaction.Image = My.Resources.printc
        txtPrintCUI.Text = fappuserid

        HIGHLIGHT_ACCOUNT_CLICKED()



        DEACTIVATE_CYBER_FIELDS()
        DEACTIVATE_PRINTBW_FIELDS()
        ACTIVATE_PRINTC_FIELDS()
        DEACTIVATE_SCANNING_FIELDS()
        DEACTIVATE_TYPESETTING_FIELDS()
        DEACTIVATE_BINDING_FIELDS()
        DEACTIVATE_LAMINATING_FIELDS()
        DEACTIVATE_PHOTOCOPY_FIELDS()
        DEACTIVATE_MISCELLANEOUS_FIELDS()
        DEACTIVATE_EXPENSE_FIELDS()

        datePrintC.Value = Now
        cmbPrintCType.Text = ""
        txtPrintCAmount.Clear()
        txtPrintCcostperpage.Clear()
        txtPrintCID.Clear()
        txtPrintCNote.Text = "Cherished Customer"
        txtPrintCpages.Clear()
        txtPrintCUI.Clear()

        clearDiscountTaxNet()
        txtCostPI.Clear()
    End Sub
    ''' <summary>
    ''' Chooses scanning (accountType 4). It counts items and cost per item rather than pages, but
    ''' otherwise follows the same sequence as the printing handlers.
    ''' </summary>
    Private Sub cmdScanning_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdScanning.Click
        'we generate the bartype at the setting frame
        GET_SCANTYPE()
        'CYBER TAKES 1 AS NO, PRINTBW TAKES 2, PRINTC TAKES 3, etc
        accountType = 4
        tbTable = "tbSCANTYPE"
        tbTableFieldType = "fscantype"
        lov_id = 4

        picTransaction.Image = My.Resources.scanning
        txtScanUI.Text = fappuserid

        HIGHLIGHT_ACCOUNT_CLICKED()

        DEACTIVATE_CYBER_FIELDS()
        DEACTIVATE_PRINTBW_FIELDS()
        DEACTIVATE_PRINTC_FIELDS()
        ACTIVATE_SCANNING_FIELDS()
        DEACTIVATE_TYPESETTING_FIELDS()
        DEACTIVATE_BINDING_FIELDS()
        DEACTIVATE_LAMINATING_FIELDS()
        DEACTIVATE_PHOTOCOPY_FIELDS()
        DEACTIVATE_MISCELLANEOUS_FIELDS()
        DEACTIVATE_EXPENSE_FIELDS()

        dateScan.Value = Now

        txtScanUI.Clear()
        txtScanNote.Text = "Cherished Customer"
        txtScanItems.Clear()
        txtScanID.Clear()
        txtScanCostPerItem.Clear()
        txtScanAmount.Clear()
        cmbScanType.Text = ""

        txtCostPI.Clear()
        clearDiscountTaxNet()
    End Sub
    ''' <summary>
    ''' Chooses typesetting (accountType 5). It uses the type list from tbTYPESETTINGTYPE and is
    ''' priced per page, following the same sequence.
    ''' </summary>
    Private Sub cmdTypesetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTypesetting.Click
        'we generate the bartype at the setting frame
        GET_TYPESETTINGTYPE()
        'CYBER TAKES 1 AS NO, PRINTBW TAKES 2, PRINTC TAKES 3, etc
        accountType = 5
        tbTable = "tbTYPESETTINGTYPE"
        tbTableFieldType = "ftypesetting"
        lov_id = 5

        picTransaction.Image = My.Resources.typesetting
        txtTSUI.Text = fappuserid

        HIGHLIGHT_ACCOUNT_CLICKED()


        DEACTIVATE_CYBER_FIELDS()
        DEACTIVATE_PRINTBW_FIELDS()
        DEACTIVATE_PRINTC_FIELDS()
        DEACTIVATE_SCANNING_FIELDS()
        ACTIVATE_TYPESETTING_FIELDS()
        DEACTIVATE_BINDING_FIELDS()
        DEACTIVATE_LAMINATING_FIELDS()
        DEACTIVATE_PHOTOCOPY_FIELDS()
        DEACTIVATE_MISCELLANEOUS_FIELDS()
        DEACTIVATE_EXPENSE_FIELDS()

        dateTS.Value = Now

        txtTSUI.Clear()
        txtTSPages.Clear()
        txtTSNote.Text = "Cherished Customer"
        txtTSID.Clear()
        txtTSCostPerPage.Clear()
        txtTSAmount.Clear()
        cmbTSType.Text = ""

        txtCostPI.Clear()

        clearDiscountTaxNet()
    End Sub
    ''' <summary>
    ''' Chooses binding (accountType 6). It is priced per item from tbBINDINGTYPE, following the
    ''' same sequence.
    ''' </summary>
    Private Sub cmdBinding_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBinding.Click
        'we generate the bartype at the setting frame
        GET_BINDINGTYPE()
        'CYBER TAKES 1 AS NO, PRINTBW TAKES 2, PRINTC TAKES 3, etc
        accountType = 6
        tbTable = "tbBINDINGTYPE"
        tbTableFieldType = "fbindingtype"
        lov_id = 6

        picTransaction.Image = My.Resources.binding
        txtBUI.Text = fappuserid

        HIGHLIGHT_ACCOUNT_CLICKED()

        DEACTIVATE_CYBER_FIELDS()
        DEACTIVATE_PRINTBW_FIELDS()
        DEACTIVATE_PRINTC_FIELDS()
        DEACTIVATE_SCANNING_FIELDS()
        DEACTIVATE_TYPESETTING_FIELDS()
        ACTIVATE_BINDING_FIELDS()
        DEACTIVATE_LAMINATING_FIELDS()
        DEACTIVATE_PHOTOCOPY_FIELDS()
        DEACTIVATE_MISCELLANEOUS_FIELDS()
        DEACTIVATE_EXPENSE_FIELDS()

        dateB.Value = Now

        cmbBType.Text = ""
        txtBUI.Clear()
        txtBNote.Text = "Cherished Customer"
        txtBItems.Clear()
        txtBID.Clear()
        txtBCostPerItem.Clear()
        txtBAmount.Clear()


        txtCostPI.Clear()
        clearDiscountTaxNet()
    End Sub
    ''' <summary>
    ''' Chooses laminating (accountType 7). It is priced per item from tbLAMINATETYPE, following the
    ''' same sequence.
    ''' </summary>
    Private Sub cmdLaminating_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLaminating.Click
        'we generate the bartype at the setting frame
        GET_LAMINATINGTYPE()
        'CYBER TAKES 1 AS NO, PRINTBW TAKES 2, PRINTC TAKES 3, etc
        accountType = 7
        tbTable = "tbLAMINATETYPE"
        tbTableFieldType = "flaminatetype"
        lov_id = 7

        picTransaction.Image = My.Resources.laminating
        txtLUI.Text = fappuserid

        HIGHLIGHT_ACCOUNT_CLICKED()

        DEACTIVATE_CYBER_FIELDS()
        DEACTIVATE_PRINTBW_FIELDS()
        DEACTIVATE_PRINTC_FIELDS()
        DEACTIVATE_SCANNING_FIELDS()
        DEACTIVATE_TYPESETTING_FIELDS()
        DEACTIVATE_BINDING_FIELDS()
        ACTIVATE_LAMINATING_FIELDS()
        DEACTIVATE_PHOTOCOPY_FIELDS()
        DEACTIVATE_MISCELLANEOUS_FIELDS()
        DEACTIVATE_EXPENSE_FIELDS()

        dateL.Value = Now

        cmbLType.Text = ""
        txtLUI.Clear()
        txtLNote.Text = "Cherished Customer"
        txtLItems.Clear()
        txtLID.Clear()
        txtLCostPerItem.Clear()
        txtLAmount.Clear()
        txtCostPI.Clear()
        clearDiscountTaxNet()
    End Sub
    ''' <summary>
    ''' Chooses photocopying (accountType 8). It is priced per page from tbPHOTOCOPYTYPE, following
    ''' the same sequence.
    ''' </summary>
    Private Sub cmdPhotocopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPhotocopy.Click
        'we generate the bartype at the setting frame
        GET_PHOTOCOPYTYPE()
        'CYBER TAKES 1 AS NO, PRINTBW TAKES 2, PRINTC TAKES 3, etc
        accountType = 8
        tbTable = "tbPHOTOCOPYTYPE"
        tbTableFieldType = "fphotocopytype"
        lov_id = 8

        picTransaction.Image = My.Resources.photocopy
        txtPUI.Text = fappuserid

        HIGHLIGHT_ACCOUNT_CLICKED()


        DEACTIVATE_CYBER_FIELDS()
        DEACTIVATE_PRINTBW_FIELDS()
        DEACTIVATE_PRINTC_FIELDS()
        DEACTIVATE_SCANNING_FIELDS()
        DEACTIVATE_TYPESETTING_FIELDS()
        DEACTIVATE_BINDING_FIELDS()
        DEACTIVATE_LAMINATING_FIELDS()
        ACTIVATE_PHOTOCOPY_FIELDS()
        DEACTIVATE_MISCELLANEOUS_FIELDS()
        DEACTIVATE_EXPENSE_FIELDS()

        dateP.Value = Now


        cmbPType.Text = ""
        txtPAmount.Clear()
        txtPCostPerPage.Clear()
        txtPID.Clear()
        txtPNote.Text = "Cherished Customer"
        txtPPages.Clear()
        txtPUI.Clear()

        txtCostPI.Clear()
        clearDiscountTaxNet()
    End Sub
    ''' <summary>
    ''' Chooses miscellaneous (accountType 9). This service has no cost or count boxes of its own;
    ''' it uses the shared txtNoItems box and the chkM check box instead, and its note defaults to
    ''' "Normal".
    ''' </summary>
    Private Sub cmdMiscellaneous_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMiscellaneous.Click
        'we generate the bartype at the setting frame
        GET_MISCELLANEOUSTYPE()
        'CYBER TAKES 1 AS NO, PRINTBW TAKES 2, PRINTC TAKES 3, etc
        accountType = 9
        tbTable = "tbMISCELLANEOUSTYPE"
        tbTableFieldType = "fmisc"
        lov_id = 9

        picTransaction.Image = My.Resources.miscellaneous
        txtMUI.Text = fappuserid

        HIGHLIGHT_ACCOUNT_CLICKED()


        DEACTIVATE_CYBER_FIELDS()
        DEACTIVATE_PRINTBW_FIELDS()
        DEACTIVATE_PRINTC_FIELDS()
        DEACTIVATE_SCANNING_FIELDS()
        DEACTIVATE_TYPESETTING_FIELDS()
        DEACTIVATE_BINDING_FIELDS()
        DEACTIVATE_LAMINATING_FIELDS()
        DEACTIVATE_PHOTOCOPY_FIELDS()
        ACTIVATE_MISCELLANEOUS_FIELDS()
        DEACTIVATE_EXPENSE_FIELDS()

        dateM.Value = Now

        cmbMType.Text = ""
        txtMAmount.Clear()
        txtMID.Clear()
        txtMUI.Clear()
        txtNoItems.Clear()
        ' ACTIVATE_MISCELLANEOUS_FIELDS has already unchecked chkM, so this line only restates
        ' that starting state after the boxes are reset.
        chkM.Checked = False
        txtCostPI.Clear()
        txtMNote.Text = "Normal"
        clearDiscountTaxNet()
    End Sub
    ''' <summary>
    ''' Chooses expense (accountType 10). Like miscellaneous, it uses txtNoItems and its own check
    ''' box, chkE, and its note defaults to "Normal".
    ''' </summary>
    Private Sub cmdExpense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExpense.Click
        'we generate the bartype at the setting frame
        GET_EXPENSETYPE()
        'CYBER TAKES 1 AS NO, PRINTBW TAKES 2, PRINTC TAKES 3, etc
        accountType = 10
        tbTable = "tbEXPENSETYPE"
        tbTableFieldType = "fexpense"
        lov_id = 10

        picTransaction.Image = My.Resources.expense
        txtEUI.Text = fappuserid

        HIGHLIGHT_ACCOUNT_CLICKED()


        DEACTIVATE_CYBER_FIELDS()
        DEACTIVATE_PRINTBW_FIELDS()
        DEACTIVATE_PRINTC_FIELDS()
        DEACTIVATE_SCANNING_FIELDS()
        DEACTIVATE_TYPESETTING_FIELDS()
        DEACTIVATE_BINDING_FIELDS()
        DEACTIVATE_LAMINATING_FIELDS()
        DEACTIVATE_PHOTOCOPY_FIELDS()
        DEACTIVATE_MISCELLANEOUS_FIELDS()
        ACTIVATE_EXPENSE_FIELDS()

        dateE.Value = Now

        cmbEType.Text = ""
        txtEAmount.Clear()
        txtEID.Clear()
        txtEUI.Clear()
        txtNoItems.Clear()
        ' This unchecks chkE, as ACTIVATE_EXPENSE_FIELDS has already done, so the expense entry
        ' starts out not counted per item.
        chkE.Checked = False
        txtCostPI.Clear()
        txtENote.Text = "Normal"
        clearDiscountTaxNet()
    End Sub

    ''' <summary>The ten service buttons, in accountType order (1 cyber ... 10 expense).</summary>
    Private Function SERVICE_BUTTONS() As Button()
        ' Button index is accountType minus 1; accountType 4, for example, maps to index 3, which
        ' is cmdScanning.
        Return New Button() {cmdCyber, cmdPrintBW, cmdPrintC, cmdScanning, cmdTypesetting, cmdBinding, cmdLaminating, cmdPhotocopy, cmdMiscellaneous, cmdExpense}
    End Function

    ''' <summary>
    ''' The boxes of service k (accountType 1 cyber ... 10 expense) in one order: ID, type list,
    ''' cost per page or item, pages or items, amount, note, date, user. Nothing where the service
    ''' has no such box.
    ''' </summary>
    Private Function SERVICE_FIELDS(ByVal k As Integer) As Control()
        ' Each case returns a new eight-slot array, so the position of a box in the array tells
        ' which kind of box it is for every service.
        Select Case k
            ' Cyber has no type list, cost or count box, so slots 1 to 3 are Nothing.
            Case 1 : Return New Control() {txtCyberID, Nothing, Nothing, Nothing, txtCyberAmount, txtCNote, dateCyber, txtCyberUI}
            Case 2 : Return New Control() {txtPrintBWID, cmbPrintBWType, txtPrintBWcostperpage, txtPrintBWpages, txtPrintBWAmount, txtPrintBWNote, datePrintBW, txtPrintBWUI}
            Case 3 : Return New Control() {txtPrintCID, cmbPrintCType, txtPrintCcostperpage, txtPrintCpages, txtPrintCAmount, txtPrintCNote, datePrintC, txtPrintCUI}
            Case 4 : Return New Control() {txtScanID, cmbScanType, txtScanCostPerItem, txtScanItems, txtScanAmount, txtScanNote, dateScan, txtScanUI}
            Case 5 : Return New Control() {txtTSID, cmbTSType, txtTSCostPerPage, txtTSPages, txtTSAmount, txtTSNote, dateTS, txtTSUI}
            Case 6 : Return New Control() {txtBID, cmbBType, txtBCostPerItem, txtBItems, txtBAmount, txtBNote, dateB, txtBUI}
            Case 7 : Return New Control() {txtLID, cmbLType, txtLCostPerItem, txtLItems, txtLAmount, txtLNote, dateL, txtLUI}
            Case 8 : Return New Control() {txtPID, cmbPType, txtPCostPerPage, txtPPages, txtPAmount, txtPNote, dateP, txtPUI}
            ' Miscellaneous and expense have no cost or count boxes here, so those slots are
            ' Nothing; txtNoItems is left out of both lists.
            Case 9 : Return New Control() {txtMID, cmbMType, Nothing, Nothing, txtMAmount, txtMNote, dateM, txtMUI}
            Case 10 : Return New Control() {txtEID, cmbEType, Nothing, Nothing, txtEAmount, txtENote, dateE, txtEUI}
        End Select
        ' Any k outside 1 to 10 gets an eight-slot array of Nothing, so SHOW_SERVICE_FIELDS
        ' changes no box for it.
        Return New Control(7) {}
    End Function

    ''' <summary>
    ''' Shows or hides the boxes of service k. Enabled is left alone, so the cyber amount keeps what
    ''' the auto/manual logic set. "Per item?" is offered only with its own service.
    ''' </summary>
    Private Sub SHOW_SERVICE_FIELDS(ByVal k As Integer, ByVal show As Boolean)
        ' Nothing slots are skipped, so services with fewer boxes can share the same eight-slot
        ' layout.
        For Each c As Control In SERVICE_FIELDS(k)
            If c IsNot Nothing Then c.Visible = show
        Next
        If k = 9 Then chkM.Checked = False : chkM.Enabled = show
        If k = 10 Then chkE.Checked = False : chkE.Enabled = show
    End Sub
    ''' <summary>
    ''' Each ACTIVATE or DEACTIVATE routine passes its service number to SHOW_SERVICE_FIELDS; the
    ''' numbers match accountType.
    ''' </summary>
    Private Sub ACTIVATE_CYBER_FIELDS()
        SHOW_SERVICE_FIELDS(1, True)
    End Sub
    Private Sub DEACTIVATE_CYBER_FIELDS()
        SHOW_SERVICE_FIELDS(1, False)
    End Sub
    Private Sub ACTIVATE_PRINTBW_FIELDS()
        SHOW_SERVICE_FIELDS(2, True)
    End Sub
    Private Sub DEACTIVATE_PRINTBW_FIELDS()
        SHOW_SERVICE_FIELDS(2, False)
    End Sub
    Private Sub ACTIVATE_PRINTC_FIELDS()
        SHOW_SERVICE_FIELDS(3, True)
    End Sub
    Private Sub DEACTIVATE_PRINTC_FIELDS()
        SHOW_SERVICE_FIELDS(3, False)
    End Sub
    Private Sub ACTIVATE_SCANNING_FIELDS()
        SHOW_SERVICE_FIELDS(4, True)
    End Sub
    Private Sub DEACTIVATE_SCANNING_FIELDS()
        SHOW_SERVICE_FIELDS(4, False)
    End Sub
    Private Sub ACTIVATE_TYPESETTING_FIELDS()
        SHOW_SERVICE_FIELDS(5, True)
    End Sub
    Private Sub DEACTIVATE_TYPESETTING_FIELDS()
        SHOW_SERVICE_FIELDS(5, False)
    End Sub
    Private Sub ACTIVATE_BINDING_FIELDS()
        SHOW_SERVICE_FIELDS(6, True)
    End Sub
    Private Sub DEACTIVATE_BINDING_FIELDS()
        SHOW_SERVICE_FIELDS(6, False)
    End Sub
    Private Sub ACTIVATE_LAMINATING_FIELDS()
        SHOW_SERVICE_FIELDS(7, True)
    End Sub
    Private Sub DEACTIVATE_LAMINATING_FIELDS()
        SHOW_SERVICE_FIELDS(7, False)
    End Sub
    Private Sub ACTIVATE_PHOTOCOPY_FIELDS()
        SHOW_SERVICE_FIELDS(8, True)
    End Sub
    Private Sub DEACTIVATE_PHOTOCOPY_FIELDS()
        SHOW_SERVICE_FIELDS(8, False)
    End Sub
    Private Sub ACTIVATE_MISCELLANEOUS_FIELDS()
        SHOW_SERVICE_FIELDS(9, True)
    End Sub
    Private Sub DEACTIVATE_MISCELLANEOUS_FIELDS()
        SHOW_SERVICE_FIELDS(9, False)
    End Sub
    Private Sub ACTIVATE_EXPENSE_FIELDS()
        SHOW_SERVICE_FIELDS(10, True)
    End Sub
    Private Sub DEACTIVATE_EXPENSE_FIELDS()
        SHOW_SERVICE_FIELDS(10, False)
    End Sub

    ''' <summary>
    ''' Refills a service's type list with the names in column 0 of the query.
    ''' </summary>
    Private Sub FILL_TYPE_LIST(ByVal cmb As ComboBox, ByVal query As String)
        ' The list is cleared first, so clicking the same service again does not add the names
        ' twice.
        cmb.Items.Clear()
        ' The shared DataSet is reset for the same reason as in the settings loaders: Tables(0)
        ' must be this query's result.
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = query
        v11DataAdapter.Fill(v11DataSet)
        Dim tbl As DataTable
        tbl = v11DataSet.Tables(0)
        Dim numRows As Integer = tbl.Rows.Count
        Dim i As Integer
        For i = 0 To numRows - 1
            ' Only column 0 is read. Convert.ToString turns a database null into an empty string,
            ' so a null name shows as a blank entry, and an empty result leaves the list empty.
            cmb.Items.Add(Convert.ToString(tbl.Rows(i)(0)))
        Next
    End Sub
    ''' <summary>
    ''' Each GET_ routine pairs one service's list box with a query on the type table and column
    ''' that its click handler stores in tbTable and tbTableFieldType.
    ''' </summary>
    Private Sub GET_PRINTBWTYPE()
        FILL_TYPE_LIST(cmbPrintBWType, "SELECT fprintbwtype FROM tbPRINTBWTYPE")
    End Sub
    Private Sub GET_PRINTCTYPE()
        FILL_TYPE_LIST(cmbPrintCType, "SELECT fprintctype FROM tbPRINTCTYPE")
    End Sub
    Private Sub GET_SCANTYPE()
        FILL_TYPE_LIST(cmbScanType, "SELECT fscantype FROM tbSCANTYPE")
    End Sub
    Private Sub GET_TYPESETTINGTYPE()
        FILL_TYPE_LIST(cmbTSType, "SELECT ftypesetting FROM tbTYPESETTINGTYPE")
    End Sub
    Private Sub GET_BINDINGTYPE()
        FILL_TYPE_LIST(cmbBType, "SELECT fbindingtype FROM tbBINDINGTYPE")
    End Sub
    Private Sub GET_LAMINATINGTYPE()
        FILL_TYPE_LIST(cmbLType, "SELECT flaminatetype FROM tbLAMINATETYPE")
    End Sub
    Private Sub GET_PHOTOCOPYTYPE()
        FILL_TYPE_LIST(cmbPType, "SELECT fphotocopytype FROM tbPHOTOCOPYTYPE")
    End Sub
    Private Sub GET_MISCELLANEOUSTYPE()
        FILL_TYPE_LIST(cmbMType, "SELECT fmisc FROM tbMISCELLANEOUSTYPE")
    End Sub
    Private Sub GET_EXPENSETYPE()
        FILL_TYPE_LIST(cmbEType, "SELECT fexpense FROM tbEXPENSETYPE")
    End Sub

    ''' <summary>
    ''' Clears the discount and tax amounts, their name boxes and the net total. Every service click
    ''' calls it so that totals from one service never appear beside another.
    ''' </summary>
    Private Sub clearDiscountTaxNet()
        txtDiscount.Clear()
        txtTax.Clear()
        txtdname.Clear()
        txttname.Clear()
        txtNetTotal.Clear()
    End Sub
#End Region


#End Region

End Class
