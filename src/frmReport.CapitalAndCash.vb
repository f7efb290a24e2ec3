' Totals the capital, cash and loan amounts recorded for the chosen user between the two form
' dates, and computes net profit or loss from other totalling methods. Each total method shares
' one data adapter and data set: it resets the set, runs a Jet query with the dates written as #
' literals and the user pattern as its one ? parameter, then adds every f_AMOUNT to a form-level
' running field. Those fields are not zeroed here, so a total includes any value its field already
' held.
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Partial Public Class frmReport
    Inherits System.Windows.Forms.Form

    Private Function getTotalcapital() As Double
        Dim i As Short
        ' Reset drops the previous query's table, so Tables(0) below is this query's result.
        v11DataSet.Reset()
        ' Both date bounds are inclusive.
        v11DataAdapter.SelectCommand.CommandText = "SELECT f_AMOUNT FROM tbCapital WHERE f_USERID LIKE ? and f_DATE >= #" & JET_DATE(dateFrom.Value) & "# and f_DATE <= #" & JET_DATE(dateTo.Value) & "#"
        v11DataAdapter.SelectCommand.Parameters.Clear()
        ' LIKE matches the user ID in the combo text alone; empty text gives "%", which matches
        ' every user.
        v11DataAdapter.SelectCommand.Parameters.AddWithValue("@userid", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        ' Clearing again leaves the shared adapter's command free of this parameter for the next
        ' query.
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim tbCapital As DataTable = v11DataSet.Tables(0)
        For i = 0 To tbCapital.Rows.Count - 1
            ftotalcapital = ftotalcapital + CDbl(tbCapital.Rows(i)(0))
        Next
        getTotalcapital = ftotalcapital
    End Function
    Private Function getNetprofitloss() As Double
        Call initializeParameters()
        ' Example: sales 1000, opening stock 200, purchases 500, carriage 50, closing stock 300,
        ' services 100, miscellaneous 20, expenses 150, other expenses 30 gives 490.
        getNetprofitloss = getSales() - getOpeningstock() - getPurchases() - getCarriageinwards() + getClosingstock() + getServices() + getMiscellaneous() - getExpenses() - getOtherexpenses()
    End Function

    Private Function getCash() As Double
        Dim i As Short
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT f_AMOUNT FROM tbCash WHERE f_USERID LIKE ? and f_DATE >= #" & JET_DATE(dateFrom.Value) & "# and f_DATE <= #" & JET_DATE(dateTo.Value) & "#"
        v11DataAdapter.SelectCommand.Parameters.Clear()
        v11DataAdapter.SelectCommand.Parameters.AddWithValue("@userid", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim tbCash As DataTable = v11DataSet.Tables(0)
        For i = 0 To tbCash.Rows.Count - 1
            fcash = fcash + CDbl(tbCash.Rows(i)(0))
        Next
        getCash = fcash
    End Function

    Private Function getLoans() As Double
        Dim i As Short
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT f_AMOUNT FROM tbLoan WHERE f_USERID LIKE ? and f_DATE >= #" & JET_DATE(dateFrom.Value) & "# and f_DATE <= #" & JET_DATE(dateTo.Value) & "#"
        v11DataAdapter.SelectCommand.Parameters.Clear()
        v11DataAdapter.SelectCommand.Parameters.AddWithValue("@userid", USER_PATTERN(cmbUserID.Text))
        v11DataAdapter.Fill(v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim tbLoans As DataTable = v11DataSet.Tables(0)
        For i = 0 To tbLoans.Rows.Count - 1
            ' Calling twice without zeroing floan counts the same rows twice.
            floan = floan + CDbl(tbLoans.Rows(i)(0))
        Next
        getLoans = floan
    End Function

End Class
