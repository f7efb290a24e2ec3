Partial Public Class frmMotherboard
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region
    Private accountType As Integer
    Private tbTable, tbTableFieldType As String
    Private printtypeid, scantypeid, tstypeid, bindtypeid, lamtypeid, phototypeid As Integer
    Private printbwID, printcID, scanID, tsID, bindID, lamID, photoID, miscID, expenseID As String

    Private Sub frmMotherboard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        v11Connection.ConnectionString = My.Settings._dbcon
        'get autosettings
        GET_AUTO_SETTINGS()
        'get cyber option
        GET_CYBER_OPTION()
        'disply office details
        GET_OFFICE_DETAILS()
        BRAVELIO_MONEY_BAG_CLIENT = f_name
    End Sub

    Private Sub GET_CYBER_OPTION()
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbCYBEROPTION"
        v11DataAdapter.Fill(v11DataSet)
        Dim _tbCYBEROPTION As DataTable = v11DataSet.Tables(0)
        If _tbCYBEROPTION.Rows.Count = 1 Then
            cyberOption = Convert.ToString(_tbCYBEROPTION.Rows(0)(0))
        End If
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
End Class
