''' <summary>
''' Manages user groups and their privilege flags, kept as one row per group in tbGROUPPRIV, through
''' a form with a group name combo box, a description box, many Yes/No combo boxes and a members
''' list. All data access goes through one shared connection, data adapter and dataset. Each query
''' resets the dataset, rewrites the adapter's command text, clears its parameters and adds new ones
''' in placeholder order. cmdQuery_Click is the central loader: it runs whenever the group name text
''' changes and after a group is created, so the controls follow whatever name is typed or picked.
''' Create, delete and apply each check the f_appuser flag first, write to the database, and then
''' add a row to tbLOG when floggingstatus is "Yes".
''' </summary>
Public Class frmUserGroup
    ''' <summary>
    ''' Stays False until frmUserGroup_Load has filled the group list, and GET_USER_GROUP does
    ''' nothing once it is True, so the group names are read only once per form instance.
    ''' </summary>
    Public display_privileges As Boolean = False

    ''' <summary>
    ''' The connection string must be set before GET_USER_GROUP runs, because that method's Fill
    ''' uses v11Connection. The flag is raised only after the list has been filled.
    ''' </summary>
    Private Sub frmUserGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Configure the connection string
        v11Connection.ConnectionString = My.Settings._dbcon

        ' I only want to get the Group members once
        GET_USER_GROUP()

        ' We gained full access to the form
        display_privileges = True
    End Sub
    ''' <summary>
    ''' Reads every fuser_grp value from tbGROUPPRIV and appends each one to the combo box's items.
    ''' It does not clear the items first, so a second call would duplicate them, and
    ''' display_privileges prevents that. A null column value becomes an empty string through
    ''' Convert.ToString.
    ''' </summary>
    Private Sub GET_USER_GROUP()
        Dim Dtb As DataTable
        Dim I As Integer

        ' We are not displaying privilege, so just display the group name
        If display_privileges = False Then
            ' Reload the Dataset
            v11DataSet.Reset()

            ' Create the SELECT statement for SQL Server
            v11DataAdapter.SelectCommand.CommandText = "SELECT fuser_grp FROM tbGROUPPRIV"
            ' Retrieve the authenticate table
            v11DataAdapter.Fill(v11DataSet)
            ' Get the table
            Dtb = v11DataSet.Tables(0)
            ' Add every group name to the list
            For I = 0 To Dtb.Rows.Count - 1
                ' Get User Group 
                cmbGroupName.Items.Add(Convert.ToString(Dtb.Rows(I).Item(0)))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shows CloseClientDialog modally. The form closes only if closefm is True once that dialog
    ''' has returned.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        'Need to unload this module
        Dim objUIClosedialog As New CloseClientDialog

        ' Show me the Close Dialog
        objUIClosedialog.ShowDialog()

        ' Verify if we can close the form
        If closefm Then
            ' Yes close the form
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the tbGROUPPRIV row whose fuser_grp matches the combo text. The user must have
    ''' f_appuser "Yes", the group must be found as exactly one row, and the user must confirm. The
    ''' combo item is then removed and the deletion is logged. Unlike the create and query paths,
    ''' the name is passed here without Trim, so "Staff " does not match a stored "Staff".
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim Dtb As DataTable
        Dim userActivity As String
        Dim amtInvolved As Double

        Try


            ' The privilege test is an exact string comparison, so any value other than "Yes",
            ' including "yes" or an empty value, blocks the delete.
            If f_appuser = "Yes" Then
                ' User has access to perform the activity

            Else
                MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Delete user group")
                Exit Sub
            End If
            ' Reload the Dataset
            v11DataSet.Reset()

            ' Create the SELECT statement for SQL Server
            v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbGROUPPRIV WHERE fuser_grp = ?"
            ' The placeholders are positional "?" markers, so the name given to AddWithValue does
            ' not matter. Parameters are cleared first because the same SelectCommand object is
            ' reused by every query in this form.
            v11DataAdapter.SelectCommand.Parameters.Clear()
            v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", cmbGroupName.Text)

            ' Retrieve the authenticate table
            v11DataAdapter.Fill(v11DataSet)

            ' Get the table
            Dtb = v11DataSet.Tables(0)

            ' Only a single matching row counts as an existing group. Zero rows, or several rows
            ' with the same name, both fall through to the "no User Group" message.
            If Dtb.Rows.Count = 1 Then
                ' Received message box button
                If MsgBox("Do you really want to delete this User Group?", _
                            MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.Yes Then
                    ' Delete user group from the database
                    v11DataAdapter.DeleteCommand.CommandText = "DELETE FROM tbGROUPPRIV WHERE fuser_grp = ?"
                    ' DeleteCommand is reused with fresh text and parameters. Unlike Fill, which
                    ' opens and closes a closed connection by itself, ExecuteNonQuery needs the
                    ' connection opened explicitly, hence the Open/Close pair around it.
                    v11DataAdapter.DeleteCommand.Parameters.Clear()
                    v11DataAdapter.DeleteCommand.Parameters.AddWithValue("?", cmbGroupName.Text)
                    v11Connection.Open()
                    v11DataAdapter.DeleteCommand.ExecuteNonQuery()
                    v11Connection.Close()

                    ' Remove from the comboList too
                    cmbGroupName.Items.Remove(cmbGroupName.Text)

                    ' The success message appears before the log insert runs. If logging then
                    ' fails, the group is already gone and the Catch block reports only the
                    ' logging error.
                    MsgBox("User Group has been deleted successfully.", MsgBoxStyle.Information, "Deleted")

                    ' Are we to log user activity?
                    If floggingstatus = "Yes" Then
                        ' Define the user activity
                        userActivity = "Deleted user group: " & cmbGroupName.Text
                        ' No money is involved in a delete, so 0 is stored. CStr(0) sends the
                        ' string "0" to famtinvolved.
                        amtInvolved = 0

                        ' Insert record into the database
                        v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)" & _
                         "VALUES(? , ? , ? , ? , ?)"
                        ' InsertCommand is shared with cmdCreateGroup_Click and
                        ' cmdAppyPrivileges_Click, so its text and parameters are rebuilt here.
                        ' The five parameters must follow the column order fuserid, factivity,
                        ' famtinvolved, ftime, fdate.
                        v11DataAdapter.InsertCommand.Parameters.Clear()
                        ' The two-argument If returns "" when fappuserid is Nothing, so the log
                        ' row never gets a null user id from this line.
                        v11DataAdapter.InsertCommand.Parameters.AddWithValue("?", If(fappuserid, ""))
                        v11DataAdapter.InsertCommand.Parameters.AddWithValue("?", userActivity)
                        v11DataAdapter.InsertCommand.Parameters.AddWithValue("?", CStr(amtInvolved))
                        ' Time and date are stored as text in the current culture's formats. For
                        ' example, 14:05 may become "2:05 PM", and CStr(Now.Date) gives the date
                        ' in the short date pattern, possibly followed by a midnight time.
                        v11DataAdapter.InsertCommand.Parameters.AddWithValue("?", Now.ToShortTimeString)
                        v11DataAdapter.InsertCommand.Parameters.AddWithValue("?", CStr(Now.Date))
                        'Open database and update record
                        v11Connection.Open()
                        v11DataAdapter.InsertCommand.ExecuteNonQuery()
                        v11Connection.Close()
                    End If

                End If

            Else
                ' Also reached when the combo is blank, giving a message that ends "ID: ." with no
                ' name.
                MsgBox("There is no User Group with ID: " & cmbGroupName.Text & ".", _
                        MsgBoxStyle.Exclamation, "Request ignored")
                Exit Sub

            End If
        Catch ex As Exception

            'Close connection if it is open
            If v11Connection.State = ConnectionState.Open Then
                ' The connection is closed only if it is open, because the failure may have
                ' happened during Fill, before any explicit Open.
                v11Connection.Close()
            End If

            'Display message to the user
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Creates a group row named by the trimmed combo text, with txtDescription as its description
    ''' and every privilege column set to "No". It then adds the name to the list, logs the action
    ''' and calls cmdQuery_Click to refresh the controls and the members list for that name.
    ''' </summary>
    Private Sub cmdCreateGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateGroup.Click
        Dim defaultRight As String
        Dim Dtb As DataTable
        Dim GroupNameExists As Boolean
        Dim userActivity As String
        Dim amtInvolved As Double
        Dim Counter As Integer
        Try
            ' The same exact-match "Yes" test as in the delete handler. Without it, the handler
            ' stops before touching the database.
            If f_appuser = "Yes" Then
                ' User has access to perform the activity

            Else
                MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Create user group")
                Exit Sub
            End If
            ' The comparison uses the raw text, so only a completely empty box is rejected here.
            If cmbGroupName.Text = "" Then
                MsgBox("There is not specified user group to create.", MsgBoxStyle.Critical, "No user group")
                Exit Sub
            Else
                ' Create User Group
                ' Assume the newuser does not exists
                GroupNameExists = False
                ' Reload the Dataset
                v11DataSet.Reset()
                ' Create the SELECT statement for SQL Server
                v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbGROUPPRIV WHERE fuser_grp = ?"
                v11DataAdapter.SelectCommand.Parameters.Clear()
                ' The lookup uses the trimmed name, the same value the INSERT below stores. "
                ' Admin " and "Admin" are therefore treated as one group.
                v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", Trim(cmbGroupName.Text))
                ' Retrieve the authenticate table
                v11DataAdapter.Fill(v11DataSet)
                ' Get the table
                Dtb = v11DataSet.Tables(0)

                ' Mirrors the rule in DoesGroupNameExist: exactly one row means the group exists.
                ' Zero rows lead to the insert.
                If Dtb.Rows.Count = 1 Then
                    GroupNameExists = True
                Else
                    GroupNameExists = False
                End If

                If GroupNameExists = False Then

                    ' Every new group starts with all 32 privilege flags set to "No", the same
                    ' string that DeselectAll writes and that the privilege checks compare
                    ' against.
                    defaultRight = "No"
                    'Prepare to write a record to the database
                    v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbGROUPPRIV(fuser_grp,fdesc,f_cyber,f_prtbw,f_prtc,f_scan,f_ts,f_bind,f_lam,f_pc,f_misc,f_exp,ft_cyber,ft_prtbw,ft_prtc,ft_scan,ft_ts,ft_bind,ft_lam,ft_pc,ft_misc,ft_exp,f_appuser,f_curr,f_log,f_offx,f_report,f_auto,f_myshop,f_myshoptype,f_stock,f_discount,f_tax,f_plbs)" & _
                        "VALUES(? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ? , ?)"
                    ' The 34 placeholders are filled by position: the trimmed name, the
                    ' description, then 32 copies of defaultRight for f_cyber through f_plbs. For
                    ' example, 2 + 32 = 34, so changing the column list means changing this count
                    ' too.
                    v11DataAdapter.InsertCommand.Parameters.Clear()
                    v11DataAdapter.InsertCommand.Parameters.AddWithValue("?", Trim(cmbGroupName.Text))
                    v11DataAdapter.InsertCommand.Parameters.AddWithValue("?", txtDescription.Text)
                    ' The loop bound 32 equals the number of flag columns in the INSERT list, from
                    ' f_cyber to f_plbs.
                    For Counter = 1 To 32
                        v11DataAdapter.InsertCommand.Parameters.AddWithValue("?", defaultRight)
                    Next

                    'Open database and update record
                    v11Connection.Open()
                    ' If the insert fails, control jumps to Catch before the combo item is added,
                    ' so the list does not show a group that was not stored.
                    v11DataAdapter.InsertCommand.ExecuteNonQuery()
                    v11Connection.Close()

                    ' The untrimmed text is added to the items, while the database holds the
                    ' trimmed name.
                    cmbGroupName.Items.Add(cmbGroupName.Text)

                    ' The confirmation quotes the text as typed, including any spaces that were
                    ' trimmed for the database.
                    MsgBox("User Group, " & cmbGroupName.Text & ", has been created successfully.", MsgBoxStyle.Information, "User Group")

                    ' Are we to log user activity?
                    If floggingstatus = "Yes" Then
                        ' Define the user activity
                        userActivity = "Created new user group: " & cmbGroupName.Text
                        ' The log uses the same zero amount and five-column layout as the delete
                        ' handler.
                        amtInvolved = 0

                        ' Insert record into the database
                        v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)" & _
                         "VALUES(? , ? , ? , ? , ?)"
                        v11DataAdapter.InsertCommand.Parameters.Clear()
                        ' The group insert above has just used InsertCommand, and Clear drops its
                        ' 34 parameters before the 5 log parameters are added.
                        v11DataAdapter.InsertCommand.Parameters.AddWithValue("?", If(fappuserid, ""))
                        v11DataAdapter.InsertCommand.Parameters.AddWithValue("?", userActivity)
                        v11DataAdapter.InsertCommand.Parameters.AddWithValue("?", CStr(amtInvolved))
                        v11DataAdapter.InsertCommand.Parameters.AddWithValue("?", Now.ToShortTimeString)
                        v11DataAdapter.InsertCommand.Parameters.AddWithValue("?", CStr(Now.Date))
                        'Open database and update record
                        v11Connection.Open()
                        v11DataAdapter.InsertCommand.ExecuteNonQuery()
                        v11Connection.Close()
                    End If
                    ' Query the selected record for user group
                    cmdQuery_Click(sender, e)


                Else
                    ' User Group You are trying to create already exists
                    MsgBox("User Group you are trying to create already exists.", MsgBoxStyle.Critical, "User Group Creation failed")
                End If
            End If

        Catch ex As Exception

            'Close connection if it is open
            If v11Connection.State = ConnectionState.Open Then
                ' The connection may be open from either the group insert or the log insert when
                ' an error occurs, so its state is checked before closing.
                v11Connection.Close()
            End If

            'Display message to the user
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Runs when an item is picked from the list. It reloads the group's row into the controls and,
    ''' only when the row is found, lists the tbAPPUSER user ids in that group. There is no Try
    ''' block here, so a database error escapes this handler.
    ''' </summary>
    Private Sub cmbGroupName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGroupName.SelectedIndexChanged
        Dim Dtb As DataTable
        Dim Counter As Integer
        Dim Total As Integer
        Dim Member As String
        ' Loading the details
        ' Reload the Dataset
        v11DataSet.Reset()
        ' Create the SELECT statement for SQL Server
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbGROUPPRIV WHERE fuser_grp= ?"
        ' The parameter is the trimmed name, matching what cmdCreateGroup_Click stores.
        v11DataAdapter.SelectCommand.Parameters.Clear()
        v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", Trim(cmbGroupName.Text))
        ' Retrieve the authenticate table
        v11DataAdapter.Fill(v11DataSet)
        ' Get the table
        Dtb = v11DataSet.Tables(0)

        ' Only one matching row fills the controls. Zero or several rows take the Else branch,
        ' which clears them.
        If Dtb.Rows.Count = 1 Then
            ' Display the profile
            txtDescription.Text = Convert.ToString(Dtb.Rows(0).Item(1))
            ' The values are read by column position from SELECT *. Position 0 is fuser_grp and 1
            ' is fdesc, and the others assume the table's columns are ordered as in the INSERT in
            ' cmdCreateGroup_Click, for example position 22 as f_appuser, shown in cmbUser.
            cmbCyber.Text = Convert.ToString(Dtb.Rows(0).Item(2))
            cmbPrintBW.Text = Convert.ToString(Dtb.Rows(0).Item(3))
            cmbPrintC.Text = Convert.ToString(Dtb.Rows(0).Item(4))
            cmbScanning.Text = Convert.ToString(Dtb.Rows(0).Item(5))
            cmbTypesetting.Text = Convert.ToString(Dtb.Rows(0).Item(6))
            cmbBinding.Text = Convert.ToString(Dtb.Rows(0).Item(7))
            cmbLaminating.Text = Convert.ToString(Dtb.Rows(0).Item(8))
            cmbPhotocopy.Text = Convert.ToString(Dtb.Rows(0).Item(9))
            cmbMiscellaneous.Text = Convert.ToString(Dtb.Rows(0).Item(10))
            cmbExpense.Text = Convert.ToString(Dtb.Rows(0).Item(11))
            cmbCyberSetting.Text = Convert.ToString(Dtb.Rows(0).Item(12))
            cmbPrintBWSetting.Text = Convert.ToString(Dtb.Rows(0).Item(13))
            cmbPrintCSetting.Text = Convert.ToString(Dtb.Rows(0).Item(14))
            cmbScanningSetting.Text = Convert.ToString(Dtb.Rows(0).Item(15))
            cmbTypesettingSetting.Text = Convert.ToString(Dtb.Rows(0).Item(16))
            cmbBindingSetting.Text = Convert.ToString(Dtb.Rows(0).Item(17))
            cmbLaminatingSetting.Text = Convert.ToString(Dtb.Rows(0).Item(18))
            cmbPhotocopySetting.Text = Convert.ToString(Dtb.Rows(0).Item(19))
            cmbMiscellaneousSetting.Text = Convert.ToString(Dtb.Rows(0).Item(20))
            cmbExpenseSetting.Text = Convert.ToString(Dtb.Rows(0).Item(21))
            cmbUser.Text = Convert.ToString(Dtb.Rows(0).Item(22))
            cmbCurrency.Text = Convert.ToString(Dtb.Rows(0).Item(23))
            cmbLog.Text = Convert.ToString(Dtb.Rows(0).Item(24))
            cmbOffice.Text = Convert.ToString(Dtb.Rows(0).Item(25))
            cmbReport.Text = Convert.ToString(Dtb.Rows(0).Item(26))
            cmbAuto.Text = Convert.ToString(Dtb.Rows(0).Item(27))
            cmbMyShop.Text = Convert.ToString(Dtb.Rows(0).Item(28))
            cmbMyShopType.Text = Convert.ToString(Dtb.Rows(0).Item(29))
            ' This handler stops at position 30, so cmbDiscount, cmbTax and
            ' cmbProfitLossBalanceSheet (positions 31 to 33) keep whatever they showed before.
            ' cmdQuery_Click does fill them.
            cmbStock.Text = Convert.ToString(Dtb.Rows(0).Item(30))


            ' Loading the List
            lbMembers.Items.Clear()
            ' Reload the Dataset
            v11DataSet.Reset()
            ' Create the SELECT statement for SQL Server
            v11DataAdapter.SelectCommand.CommandText = "SELECT fappuserid FROM tbAPPUSER WHERE fuser_grp= ?"
            ' The second query reuses the same SelectCommand, which is why the parameters are
            ' cleared and the dataset is reset again before Fill.
            v11DataAdapter.SelectCommand.Parameters.Clear()
            v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", Trim(cmbGroupName.Text))
            ' Retrieve the authenticate table
            v11DataAdapter.Fill(v11DataSet)
            ' Get the table
            Dtb = v11DataSet.Tables(0)

            ' Each row holds one fappuserid, and rows are added to lbMembers in the order the
            ' query returns them.
            Total = Dtb.Rows.Count
            Member = ""
            If Total > 0 Then
                ' Find members in that group
                For Counter = 0 To Total - 1 Step 1
                    ' Get the member name
                    Member = Convert.ToString(Dtb.Rows(Counter).Item(0))
                    ' Add the member to the ListBox
                    lbMembers.Items.Add(Member)
                Next
            Else
                ' This branch runs when the group has no members. The list was already cleared
                ' above, so it stays empty.
                lbMembers.Items.Clear()
            End If

        Else

            ' An unknown, non-empty name gets a default description. If the user then clicks
            ' create, cmdCreateGroup_Click stores this "Description - name" text unless it has
            ' been edited.
            If cmbGroupName.Text = "" Then
                txtDescription.Text = ""
            Else
                txtDescription.Text = "Description - " & cmbGroupName.Text
            End If

            ' The flag boxes are blanked, not set to "No", so an unknown group shows empty
            ' choices. In this branch the members list is not touched.
            cmbCyber.Text = ""
            cmbPrintBW.Text = ""
            cmbPrintC.Text = ""
            cmbScanning.Text = ""
            cmbTypesetting.Text = ""
            cmbBinding.Text = ""
            cmbLaminating.Text = ""
            cmbPhotocopy.Text = ""
            cmbMiscellaneous.Text = ""
            cmbExpense.Text = ""
            cmbCyberSetting.Text = ""
            cmbPrintBWSetting.Text = ""
            cmbPrintCSetting.Text = ""
            cmbScanningSetting.Text = ""
            cmbTypesettingSetting.Text = ""
            cmbBindingSetting.Text = ""
            cmbLaminatingSetting.Text = ""
            cmbPhotocopySetting.Text = ""
            cmbMiscellaneousSetting.Text = ""
            cmbExpenseSetting.Text = ""
            cmbUser.Text = ""
            cmbCurrency.Text = ""
            cmbLog.Text = ""
            cmbOffice.Text = ""
            cmbReport.Text = ""
            cmbAuto.Text = ""
            cmbMyShop.Text = ""
            cmbMyShopType.Text = ""
            cmbStock.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The main loader, called on every text change and after a create. It fills all 33 display
    ''' fields, from position 1 (fdesc) to 33, when exactly one row matches, and clears them
    ''' otherwise. Unlike the index handler, it reloads the members list in both cases, so an
    ''' unknown name always ends with an empty list.
    ''' </summary>
    Private Sub cmdQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuery.Click
        Dim Dtb As DataTable
        Dim Counter As Integer
        Dim Total As Integer
        Dim Member As String

        Try
            ' Loading the details
            ' Reload the Dataset
            v11DataSet.Reset()
            ' Create the SELECT statement for SQL Server
            v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbGROUPPRIV WHERE fuser_grp= ?"
            v11DataAdapter.SelectCommand.Parameters.Clear()
            ' The name is trimmed, so trailing spaces typed into the combo still find the stored
            ' group.
            v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", Trim(cmbGroupName.Text))
            ' Retrieve the authenticate table
            v11DataAdapter.Fill(v11DataSet)
            ' Get the table
            Dtb = v11DataSet.Tables(0)


            ' The rule is the same as elsewhere: exactly one row, or the fields are reset.
            If Dtb.Rows.Count = 1 Then
                ' Display the profile
                txtDescription.Text = Convert.ToString(Dtb.Rows(0).Item(1))
                cmbCyber.Text = Convert.ToString(Dtb.Rows(0).Item(2))
                cmbPrintBW.Text = Convert.ToString(Dtb.Rows(0).Item(3))
                cmbPrintC.Text = Convert.ToString(Dtb.Rows(0).Item(4))
                cmbScanning.Text = Convert.ToString(Dtb.Rows(0).Item(5))
                cmbTypesetting.Text = Convert.ToString(Dtb.Rows(0).Item(6))
                cmbBinding.Text = Convert.ToString(Dtb.Rows(0).Item(7))
                cmbLaminating.Text = Convert.ToString(Dtb.Rows(0).Item(8))
                cmbPhotocopy.Text = Convert.ToString(Dtb.Rows(0).Item(9))
                cmbMiscellaneous.Text = Convert.ToString(Dtb.Rows(0).Item(10))
                cmbExpense.Text = Convert.ToString(Dtb.Rows(0).Item(11))
                cmbCyberSetting.Text = Convert.ToString(Dtb.Rows(0).Item(12))
                cmbPrintBWSetting.Text = Convert.ToString(Dtb.Rows(0).Item(13))
                cmbPrintCSetting.Text = Convert.ToString(Dtb.Rows(0).Item(14))
                cmbScanningSetting.Text = Convert.ToString(Dtb.Rows(0).Item(15))
                cmbTypesettingSetting.Text = Convert.ToString(Dtb.Rows(0).Item(16))
                cmbBindingSetting.Text = Convert.ToString(Dtb.Rows(0).Item(17))
                cmbLaminatingSetting.Text = Convert.ToString(Dtb.Rows(0).Item(18))
                cmbPhotocopySetting.Text = Convert.ToString(Dtb.Rows(0).Item(19))
                cmbMiscellaneousSetting.Text = Convert.ToString(Dtb.Rows(0).Item(20))
                cmbExpenseSetting.Text = Convert.ToString(Dtb.Rows(0).Item(21))
                cmbUser.Text = Convert.ToString(Dtb.Rows(0).Item(22))
                cmbCurrency.Text = Convert.ToString(Dtb.Rows(0).Item(23))
                cmbLog.Text = Convert.ToString(Dtb.Rows(0).Item(24))
                cmbOffice.Text = Convert.ToString(Dtb.Rows(0).Item(25))
                cmbReport.Text = Convert.ToString(Dtb.Rows(0).Item(26))
                cmbAuto.Text = Convert.ToString(Dtb.Rows(0).Item(27))
                cmbMyShop.Text = Convert.ToString(Dtb.Rows(0).Item(28))
                cmbMyShopType.Text = Convert.ToString(Dtb.Rows(0).Item(29))
                cmbStock.Text = Convert.ToString(Dtb.Rows(0).Item(30))
                ' Positions 31 to 33 are f_discount, f_tax and f_plbs in the INSERT column order.
                ' These three boxes are filled only by this method.
                cmbDiscount.Text = Convert.ToString(Dtb.Rows(0).Item(31))
                cmbTax.Text = Convert.ToString(Dtb.Rows(0).Item(32))
                cmbProfitLossBalanceSheet.Text = Convert.ToString(Dtb.Rows(0).Item(33))

            Else
                ' No record found - clear all existing frames
                'Change text in textboxes to nothing
                If cmbGroupName.Text = "" Then
                    txtDescription.Text = ""
                Else
                    ' A new name typed into the combo gets a default description, so a create that
                    ' follows has a non-empty fdesc.
                    txtDescription.Text = "Description - " & cmbGroupName.Text
                End If

                cmbCyber.Text = ""
                cmbPrintBW.Text = ""
                cmbPrintC.Text = ""
                cmbScanning.Text = ""
                cmbTypesetting.Text = ""
                cmbBinding.Text = ""
                cmbLaminating.Text = ""
                cmbPhotocopy.Text = ""
                cmbMiscellaneous.Text = ""
                cmbExpense.Text = ""
                cmbCyberSetting.Text = ""
                cmbPrintBWSetting.Text = ""
                cmbPrintCSetting.Text = ""
                cmbScanningSetting.Text = ""
                cmbTypesettingSetting.Text = ""
                cmbBindingSetting.Text = ""
                cmbLaminatingSetting.Text = ""
                cmbPhotocopySetting.Text = ""
                cmbMiscellaneousSetting.Text = ""
                cmbExpenseSetting.Text = ""
                cmbUser.Text = ""
                cmbCurrency.Text = ""
                cmbLog.Text = ""
                cmbOffice.Text = ""
                cmbReport.Text = ""
                cmbAuto.Text = ""
                cmbMyShop.Text = ""
                cmbMyShopType.Text = ""
                cmbStock.Text = ""
                cmbDiscount.Text = ""
                cmbTax.Text = ""
                ' After this line every privilege box is empty, and none of them holds "No".
                cmbProfitLossBalanceSheet.Text = ""
            End If

            ' Loading the List
            lbMembers.Items.Clear()
            ' Reload the Dataset
            v11DataSet.Reset()
            ' Create the SELECT statement for SQL Server
            v11DataAdapter.SelectCommand.CommandText = "SELECT fappuserid FROM tbAPPUSER WHERE fuser_grp= ?"
            v11DataAdapter.SelectCommand.Parameters.Clear()
            v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", Trim(cmbGroupName.Text))
            ' Retrieve the authenticate table
            v11DataAdapter.Fill(v11DataSet)
            ' Get the table
            Dtb = v11DataSet.Tables(0)
            ' Total decides between listing members and leaving the list empty. With 3 matching
            ' users, positions 0 to 2 are added.
            Total = Dtb.Rows.Count
            Member = ""
            If Total > 0 Then
                ' Find members in that group
                For Counter = 0 To Total - 1 Step 1
                    ' Get the member name
                    Member = Convert.ToString(Dtb.Rows(Counter).Item(0))
                    ' Add the member to the ListBox
                    lbMembers.Items.Add(Member)
                Next
            Else
                ' The list is already empty at this point, so clearing it again changes nothing
                ' visible.
                lbMembers.Items.Clear()
            End If
        Catch ex As Exception
            ''Close connection
            v11Connection.Close()
            'Display message to the user
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when exactly one tbGROUPPRIV row has the trimmed combo text as fuser_grp.
    ''' It overwrites the shared dataset, and it has no Try, so a database error goes to the caller.
    ''' </summary>
    Private Function DoesGroupNameExist() As Boolean
        Dim Dtb As DataTable
        Dim Total As Integer
        ' Loading the details
        ' Reload the Dataset
        v11DataSet.Reset()
        ' Create the SELECT statement for SQL Server
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbGROUPPRIV WHERE fuser_grp= ?"
        v11DataAdapter.SelectCommand.Parameters.Clear()
        v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", Trim(cmbGroupName.Text))
        ' Retrieve the authenticate table
        v11DataAdapter.Fill(v11DataSet)
        ' Get the table
        Dtb = v11DataSet.Tables(0)
        ' The group  should have only 1 record
        Total = Dtb.Rows.Count


        ' Zero rows, or several rows with the same name, both give False.
        If Total = 1 Then
            ' Group name available
            Return True

        Else
            ' Invalid group
            Return False

        End If
    End Function

    ''' <summary>
    ''' Writes every box's value back to the group row, logs the change and, if the edited group
    ''' equals fuser_grp, copies the values into the global flags. The existence check runs before
    ''' the Try block, so its database errors are not caught by this handler's Catch. A name not in
    ''' the table is rejected before the privilege check.
    ''' </summary>
    Private Sub cmdAppyPrivileges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAppyPrivileges.Click
        Dim NewActivity As String
        Dim amtInvolved As Double

        ' First verify if we really have such Group name
        If DoesGroupNameExist() = False Then
            MsgBox("No such Group name exists.", MsgBoxStyle.Information, "Invalid Group Name")
            Exit Sub
        End If

        Try


            ' Because DoesGroupNameExist has already passed, an empty name reaches this point only
            ' if an empty fuser_grp row exists.
            If f_appuser = "Yes" Then
                ' User has access to perform the activity

                If cmbGroupName.Text = "" Then
                    MsgBox("You have not selected any group name.", MsgBoxStyle.Exclamation, "Group name")
                    Exit Sub
                End If
            Else
                MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Update user group profile")
                Exit Sub
            End If


            'Update the record into database
            v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbGROUPPRIV SET fdesc=?, f_cyber=?, f_prtbw=?" & _
                ", f_prtc=?, f_scan=?, f_ts=?" & _
                ", f_bind=?, f_lam=?, f_pc=?" & _
                ", f_misc=?, f_exp=?, ft_cyber=?" & _
                 ", ft_prtbw=?, ft_prtc=?, ft_scan=?" & _
                 ", ft_ts=?, ft_bind=?, ft_lam=?" & _
                 ", ft_pc=?, ft_misc=?, ft_exp=?" & _
                 ", f_appuser=?, f_curr=?, f_log=?, f_offx=?" & _
                 ", f_plbs=?, f_report=?, f_myshop=?, f_myshoptype=?" & _
                 ", f_stock=?, f_discount=?, f_tax=?, f_auto=?" & _
                " WHERE fuser_grp = ?"
            ' The UPDATE's placeholder order is not the INSERT column order: f_plbs comes right
            ' after f_offx, and f_auto comes last before the WHERE. The AddWithValue calls below
            ' follow that order exactly, so moving one without the other would store values in the
            ' wrong columns.
            v11DataAdapter.UpdateCommand.Parameters.Clear()
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", txtDescription.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbCyber.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbPrintBW.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbPrintC.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbScanning.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbTypesetting.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbBinding.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbLaminating.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbPhotocopy.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbMiscellaneous.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbExpense.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbCyberSetting.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbPrintBWSetting.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbPrintCSetting.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbScanningSetting.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbTypesettingSetting.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbBindingSetting.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbLaminatingSetting.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbPhotocopySetting.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbMiscellaneousSetting.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbExpenseSetting.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbUser.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbCurrency.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbLog.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbOffice.Text)
            ' This line fills f_plbs, the fourth-from-last SET placeholder in the order shown
            ' above.
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbProfitLossBalanceSheet.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbReport.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbMyShop.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbMyShopType.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbStock.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbDiscount.Text)
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbTax.Text)
            ' cmbAuto fills f_auto, the last SET placeholder. The trimmed group name that follows
            ' binds to the WHERE clause.
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", cmbAuto.Text)
            ' The WHERE uses the trimmed name, the same key DoesGroupNameExist just found as
            ' exactly one row, so one row is updated.
            v11DataAdapter.UpdateCommand.Parameters.AddWithValue("?", Trim(cmbGroupName.Text))

            'Open database and update record
            v11Connection.Open()
            ' The connection is opened only for this command, because Fill is not involved here.
            v11DataAdapter.UpdateCommand.ExecuteNonQuery()
            v11Connection.Close()

            ' Finally display the revised privilege
            MsgBox("Privileges applied successfully to User Group " & Trim(cmbGroupName.Text) & ".", MsgBoxStyle.Information, "Privileges")

            ' Are we to log user activity?
            If floggingstatus = "Yes" Then
                ' Define the user activity

                NewActivity = "Privileges assigned to user group: " & cmbGroupName.Text
                ' The log row again carries a zero amount, stored as "0".
                amtInvolved = 0

                ' Insert record into the database
                v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)" & _
                 "VALUES(? , ? , ? , ? , ?)"
                v11DataAdapter.InsertCommand.Parameters.Clear()
                ' fappuserid falls back to "" through the two-argument If when it is Nothing.
                v11DataAdapter.InsertCommand.Parameters.AddWithValue("?", If(fappuserid, ""))
                v11DataAdapter.InsertCommand.Parameters.AddWithValue("?", NewActivity)
                v11DataAdapter.InsertCommand.Parameters.AddWithValue("?", CStr(amtInvolved))
                v11DataAdapter.InsertCommand.Parameters.AddWithValue("?", Now.ToShortTimeString)
                v11DataAdapter.InsertCommand.Parameters.AddWithValue("?", CStr(Now.Date))
                'Open database and update record
                v11Connection.Open()
                v11DataAdapter.InsertCommand.ExecuteNonQuery()
                v11Connection.Close()
            End If

            ' Update the global description if necesary
            If cmbGroupName.Text = fuser_grp Then
                ' The global flags are refreshed only when the untrimmed combo text equals
                ' fuser_grp, so a later check such as f_appuser = "Yes" in this form uses the new
                ' values at once. The copy covers the boxes from cmbCyber to cmbStock, not
                ' cmbDiscount, cmbTax or cmbProfitLossBalanceSheet.
                f_cyber = cmbCyber.Text
                f_prtbw = cmbPrintBW.Text
                f_prtc = cmbPrintC.Text
                f_scan = cmbScanning.Text
                f_ts = cmbTypesetting.Text
                f_bind = cmbBinding.Text
                f_lam = cmbLaminating.Text
                f_pc = cmbPhotocopy.Text
                f_misc = cmbMiscellaneous.Text
                f_exp = cmbExpense.Text
                ft_cyber = cmbCyberSetting.Text
                ft_prtbw = cmbPrintBWSetting.Text
                ft_prtc = cmbPrintCSetting.Text
                ft_scan = cmbScanningSetting.Text
                ft_ts = cmbTypesettingSetting.Text
                ft_bind = cmbBindingSetting.Text
                ft_lam = cmbLaminatingSetting.Text
                ft_pc = cmbPhotocopySetting.Text
                ft_misc = cmbMiscellaneousSetting.Text
                ft_exp = cmbExpenseSetting.Text
                ' Setting cmbUser to anything but "Yes" for this group makes the create, delete
                ' and apply handlers here refuse further work in the same session.
                f_appuser = cmbUser.Text
                f_curr = cmbCurrency.Text
                f_log = cmbLog.Text
                f_offx = cmbOffice.Text
                f_report = cmbReport.Text
                f_auto = cmbAuto.Text
                f_myshop = cmbMyShop.Text
                f_myshoptype = cmbMyShopType.Text
                f_stock = cmbStock.Text

            End If

        Catch ex As Exception

            'Close connection if it is open
            If v11Connection.State = ConnectionState.Open Then
                ' Reached after a failure in the UPDATE or the log insert. Errors from the
                ' existence check at the start of the handler do not come here.
                v11Connection.Close()
            End If

            'Display message to the user
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")

        End Try
    End Sub

    ''' <summary>
    ''' Every change to the combo text, whether a keystroke or a selection, runs cmdQuery_Click,
    ''' which queries tbGROUPPRIV and tbAPPUSER again. Any exception that escapes is ignored so that
    ''' typing is not interrupted.
    ''' </summary>
    Private Sub cmbGroupName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGroupName.TextChanged
        Try
            ' Change everything
            cmdQuery_Click(sender, e)
        Catch ex As Exception
            'Do nothing when an error occurs 
        End Try
    End Sub

    ''' <summary>
    ''' Sets all 32 privilege boxes to "No" on screen only. Nothing is saved until
    ''' cmdAppyPrivileges_Click runs.
    ''' </summary>
    Private Sub DeselectAll()
        cmbCyber.Text = "No"
        cmbPrintBW.Text = "No"
        cmbPrintC.Text = "No"
        cmbScanning.Text = "No"
        cmbTypesetting.Text = "No"
        cmbBinding.Text = "No"
        cmbLaminating.Text = "No"
        cmbPhotocopy.Text = "No"
        cmbMiscellaneous.Text = "No"
        cmbExpense.Text = "No"
        cmbCyberSetting.Text = "No"
        cmbPrintBWSetting.Text = "No"
        cmbPrintCSetting.Text = "No"
        cmbScanningSetting.Text = "No"
        cmbTypesettingSetting.Text = "No"
        cmbBindingSetting.Text = "No"
        cmbLaminatingSetting.Text = "No"
        cmbPhotocopySetting.Text = "No"
        cmbMiscellaneousSetting.Text = "No"
        cmbExpenseSetting.Text = "No"
        cmbUser.Text = "No"
        cmbCurrency.Text = "No"
        cmbLog.Text = "No"
        cmbOffice.Text = "No"
        cmbReport.Text = "No"
        cmbAuto.Text = "No"
        cmbMyShop.Text = "No"
        cmbMyShopType.Text = "No"
        cmbStock.Text = "No"
        cmbDiscount.Text = "No"
        cmbTax.Text = "No"
        cmbProfitLossBalanceSheet.Text = "No"
    End Sub

    ''' <summary>
    ''' Sets all 32 privilege boxes to "Yes", the exact string that privilege checks such as
    ''' f_appuser = "Yes" compare against. This changes the screen only, not the database.
    ''' </summary>
    Private Sub SelectAll()
        cmbCyber.Text = "Yes"
        cmbPrintBW.Text = "Yes"
        cmbPrintC.Text = "Yes"
        cmbScanning.Text = "Yes"
        cmbTypesetting.Text = "Yes"
        cmbBinding.Text = "Yes"
        cmbLaminating.Text = "Yes"
        cmbPhotocopy.Text = "Yes"
        cmbMiscellaneous.Text = "Yes"
        cmbExpense.Text = "Yes"
        cmbCyberSetting.Text = "Yes"
        cmbPrintBWSetting.Text = "Yes"
        cmbPrintCSetting.Text = "Yes"
        cmbScanningSetting.Text = "Yes"
        cmbTypesettingSetting.Text = "Yes"
        cmbBindingSetting.Text = "Yes"
        cmbLaminatingSetting.Text = "Yes"
        cmbPhotocopySetting.Text = "Yes"
        cmbMiscellaneousSetting.Text = "Yes"
        cmbExpenseSetting.Text = "Yes"
        cmbUser.Text = "Yes"
        cmbCurrency.Text = "Yes"
        cmbLog.Text = "Yes"
        cmbOffice.Text = "Yes"
        cmbReport.Text = "Yes"
        cmbAuto.Text = "Yes"
        cmbMyShop.Text = "Yes"
        cmbMyShopType.Text = "Yes"
        cmbStock.Text = "Yes"
        cmbDiscount.Text = "Yes"
        cmbTax.Text = "Yes"
        cmbProfitLossBalanceSheet.Text = "Yes"
    End Sub

    ''' <summary>
    ''' The "global" group covers six boxes: user, currency, log, office, report and auto. Discount,
    ''' tax and the profit-loss box are not part of it.
    ''' </summary>
    Private Sub SelectAllGlobal()
        cmbUser.Text = "Yes"
        cmbCurrency.Text = "Yes"
        cmbLog.Text = "Yes"
        cmbOffice.Text = "Yes"
        cmbReport.Text = "Yes"
        cmbAuto.Text = "Yes"
    End Sub
    ''' <summary>
    ''' Sets the same six boxes as SelectAllGlobal to "No".
    ''' </summary>
    Private Sub DeselectAllGlobal()
        cmbUser.Text = "No"
        cmbCurrency.Text = "No"
        cmbLog.Text = "No"
        cmbOffice.Text = "No"
        cmbReport.Text = "No"
        cmbAuto.Text = "No"
    End Sub

    ''' <summary>
    ''' Changes only the ten ft_-column boxes whose names end in Setting, leaving the matching
    ''' transaction boxes as they are.
    ''' </summary>
    Private Sub SelectAllSettings()
        cmbCyberSetting.Text = "Yes"
        cmbPrintBWSetting.Text = "Yes"
        cmbPrintCSetting.Text = "Yes"
        cmbScanningSetting.Text = "Yes"
        cmbTypesettingSetting.Text = "Yes"
        cmbBindingSetting.Text = "Yes"
        cmbLaminatingSetting.Text = "Yes"
        cmbPhotocopySetting.Text = "Yes"
        cmbMiscellaneousSetting.Text = "Yes"
        cmbExpenseSetting.Text = "Yes"
    End Sub

    ''' <summary>
    ''' Sets the same ten Setting boxes to "No".
    ''' </summary>
    Private Sub DeselectAllSettings()
        cmbCyberSetting.Text = "No"
        cmbPrintBWSetting.Text = "No"
        cmbPrintCSetting.Text = "No"
        cmbScanningSetting.Text = "No"
        cmbTypesettingSetting.Text = "No"
        cmbBindingSetting.Text = "No"
        cmbLaminatingSetting.Text = "No"
        cmbPhotocopySetting.Text = "No"
        cmbMiscellaneousSetting.Text = "No"
        cmbExpenseSetting.Text = "No"
    End Sub

    ''' <summary>
    ''' Changes only the ten boxes for the f_cyber to f_exp columns.
    ''' </summary>
    Private Sub SelectAllTransactions()
        cmbCyber.Text = "Yes"
        cmbPrintBW.Text = "Yes"
        cmbPrintC.Text = "Yes"
        cmbScanning.Text = "Yes"
        cmbTypesetting.Text = "Yes"
        cmbBinding.Text = "Yes"
        cmbLaminating.Text = "Yes"
        cmbPhotocopy.Text = "Yes"
        cmbMiscellaneous.Text = "Yes"
        cmbExpense.Text = "Yes"
    End Sub

    ''' <summary>
    ''' Sets the same ten transaction boxes to "No".
    ''' </summary>
    Private Sub DeselectAllTransactions()
        cmbCyber.Text = "No"
        cmbPrintBW.Text = "No"
        cmbPrintC.Text = "No"
        cmbScanning.Text = "No"
        cmbTypesetting.Text = "No"
        cmbBinding.Text = "No"
        cmbLaminating.Text = "No"
        cmbPhotocopy.Text = "No"
        cmbMiscellaneous.Text = "No"
        cmbExpense.Text = "No"
    End Sub

    ''' <summary>
    ''' The POS group covers three boxes: my shop, my shop type and stock.
    ''' </summary>
    Private Sub SelectAllPOS()
        cmbMyShop.Text = "Yes"
        cmbMyShopType.Text = "Yes"
        cmbStock.Text = "Yes"
    End Sub

    ''' <summary>
    ''' Sets the same three POS boxes to "No".
    ''' </summary>
    Private Sub DeselectAllPOS()
        cmbMyShop.Text = "No"
        cmbMyShopType.Text = "No"
        cmbStock.Text = "No"
    End Sub

    ''' <summary>
    ''' Applies a preset chosen in cmbEasySelect to the privilege boxes on screen, overwriting any
    ''' manual choices in that set. The event fires only when the selected index changes, so
    ''' choosing the entry that is already selected does not apply it again.
    ''' </summary>
    Private Sub cmbEasySelect_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEasySelect.SelectedIndexChanged
        ' The text must match one of these labels exactly. Any other entry falls through every
        ' branch and changes nothing.
        If cmbEasySelect.Text = "Deselect All" Then
            DeselectAll()
        ElseIf cmbEasySelect.Text = "Select All" Then
            SelectAll()
        ElseIf cmbEasySelect.Text = "Select All Transactions" Then
            SelectAllTransactions()
        ElseIf cmbEasySelect.Text = "Deselect All Transactions" Then
            DeselectAllTransactions()
        ElseIf cmbEasySelect.Text = "Select All Settings" Then
            SelectAllSettings()
        ElseIf cmbEasySelect.Text = "Deselect All Settings" Then
            DeselectAllSettings()
        ElseIf cmbEasySelect.Text = "Select All POS" Then
            SelectAllPOS()
        ElseIf cmbEasySelect.Text = "Deselect All POS" Then
            DeselectAllPOS()
        ElseIf cmbEasySelect.Text = "Select All Global" Then
            SelectAllGlobal()
        ElseIf cmbEasySelect.Text = "Deselect All Global" Then
            ' This is the last preset. Each branch calls one helper, and the helpers write "Yes"
            ' or "No" only, never an empty value.
            DeselectAllGlobal()
        End If

    End Sub
End Class
