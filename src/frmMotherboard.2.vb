Partial Public Class frmMotherboard
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region
    Private accountType As Integer
    Private tbTable, tbTableFieldType As String
    Private printtypeid, scantypeid, tstypeid, bindtypeid, lamtypeid, phototypeid As Integer
    Private printbwID, printcID, scanID, tsID, bindID, lamID, photoID, miscID, expenseID As String
End Class
