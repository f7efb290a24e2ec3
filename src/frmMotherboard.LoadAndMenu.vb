Partial Public Class frmMotherboard
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region
    ''' <summary>
    ''' accountType holds the current service, 1 to 10. getID uses it for the ID prefix, cmdLov
    ''' needs it above 1, and cmdme needs it at 9 or more.
    ''' </summary>
    Private accountType As Integer
    Private tbTable, tbTableFieldType As String
    Private printtypeid, scantypeid, tstypeid, bindtypeid, lamtypeid, phototypeid As Integer
    ''' <summary>
    ''' SearchTransact stores the found row's ID in the field for its service, and these fields hold
    ''' the keys that Update changes.
    ''' </summary>
    Private printbwID, printcID, scanID, tsID, bindID, lamID, photoID, miscID, expenseID As String

    Private Sub frmMotherboard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection string must be set first, because the GET_ calls below query through
        ' v11Connection.
        v11Connection.ConnectionString = My.Settings._dbcon
        'get autosettings
        GET_AUTO_SETTINGS()
        'get cyber option
        GET_CYBER_OPTION()
        'disply office details
        GET_OFFICE_DETAILS()
        BRAVELIO_MONEY_BAG_CLIENT = f_name
        ' The form opens on the ten sales services, with the shop buttons hidden.
        SHOW_MY_SHOP(False)
    End Sub

    Private Sub GET_CYBER_OPTION()
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbCYBEROPTION"
        v11DataAdapter.Fill(v11DataSet)
        Dim _tbCYBEROPTION As DataTable = v11DataSet.Tables(0)
        ' cyberOption changes only when the table has exactly one row. Otherwise it keeps its
        ' previous value, and the icon below still follows that value.
        If _tbCYBEROPTION.Rows.Count = 1 Then
            cyberOption = Convert.ToString(_tbCYBEROPTION.Rows(0)(0))
        End If
        NotifyCyberSales.Visible = (cyberOption = "On")
    End Sub

    Private Sub cmdReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReport.Click, GeneralReportsToolStripMenuItem.Click
        frmReport.Show()
    End Sub

    Private Sub cmdUserGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUserGroup.Click, UserGroupsToolStripMenuItem1.Click
        frmUserGroup.Show()
    End Sub

    Private Sub cmdSendManualReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendManualReport.Click, SendSalesSummaryToolStripMenuItem.Click
        frmSendManuelSales.Show()
    End Sub

    Private Sub cmdStockGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStockGroup.Click
        OPEN_STOCK_LOV(17)
    End Sub

    Private Sub cmdStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStock.Click
        OPEN_STOCK_LOV(14)
    End Sub

    Private Sub cmdProducts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProducts.Click
        OPEN_STOCK_LOV(13)
    End Sub

    Private Sub cmdStockPriceChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStockPriceChange.Click
        OPEN_STOCK_LOV(20)
    End Sub

    ''' <summary>
    ''' Opens the stock look-up in the given optionLOV mode: 17 stock groups, 14 stock IDs, 13
    ''' products, 20 price change batches.
    ''' </summary>
    Private Sub OPEN_STOCK_LOV(ByVal mode As Integer)
        ' The mode is passed to optionLOV through the shared accountTypeSettings field, so it has
        ' to be set before ShowDialog.
        accountTypeSettings = mode
        Dim flov As New optionLOV
        flov.ShowDialog()
    End Sub

    ''' <summary>
    ''' "Go to my shop" and the My Shop menu item switch the panel to the shop; "Point of Sales (POS)"
    ''' and "Go to my shop" clicked again switch it back to the ten sales services.
    ''' </summary>
    Private Sub MyShop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMyShop.Click, MyShopToolStripMenuItem.Click, cmdPOS.Click
        ' The menu item always opens the shop. cmdMyShop opens it while cmdPOS is hidden, which
        ' means the services are showing, and returns to the services while the shop is showing.
        ' cmdPOS always returns to the services.
        SHOW_MY_SHOP(sender Is MyShopToolStripMenuItem Or (sender Is cmdMyShop And Not cmdPOS.Visible))
    End Sub

    Private Sub SHOW_MY_SHOP(ByVal shop As Boolean)
        ' The two groups get opposite values, so exactly one of them is visible at a time.
        For Each c As Control In New Control() {cmdPOS, cmdStockGroup, cmdStock, cmdProducts, cmdStockPriceChange, cmdDiscounts, cmdTaxes}
            c.Visible = shop
        Next
        For Each c As Control In Enumerable.Concat(Of Control)(SERVICE_BUTTONS(), {chkM, chkE})
            c.Visible = Not shop
        Next
    End Sub

    ''' <summary>
    ''' Saves a copy of the program's database where the user picks, starting in the backup folder.
    ''' </summary>
    Private Sub ManageDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageDatabaseToolStripMenuItem.Click
        SaveFileDialog.InitialDirectory = backupFolder
        ' The default name is "TelteNia ", then today's date as day-month-year with dashes, then
        ' the database file's own extension.
        SaveFileDialog.FileName = "TelteNia " & Format(Now, "dd-MM-yyyy") & IO.Path.GetExtension(v11Connection.DataSource)
        If SaveFileDialog.ShowDialog() = DialogResult.OK Then
            ' The True argument replaces any file of the same name.
            IO.File.Copy(v11Connection.DataSource, SaveFileDialog.FileName, True)
            MsgBox("The database has been saved to " & SaveFileDialog.FileName, MsgBoxStyle.Information, "Manage Database")
        End If
    End Sub

    Private Sub cmdLicenseInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLicenseInfo.Click
        MsgBox("License status: " & trialStatus & vbCrLf & "Start date: " & startDate & vbCrLf & "Trial days: " & trialDays & vbCrLf & _
               "Current day: " & currentDay & vbCrLf & "Sessions per day: " & sessionsPerDay & vbCrLf & _
               "Current session: " & currentSession & vbCrLf & "Total sessions: " & totalSessions, MsgBoxStyle.Information, "License Info")
    End Sub
End Class
