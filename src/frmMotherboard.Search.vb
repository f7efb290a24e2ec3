Partial Public Class frmMotherboard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Query button handler; searches stored transactions and refreshes the shown results.
    ''' </summary>
    Private Sub cmdQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuery.Click
        SearchTransact()

        SearchTransact()
    End Sub

    ''' <summary>
    ''' Finds the sale whose ID is in txtSearch (the prefix getID writes names the service), switches
    ''' to that service and fills its boxes from the row. The row key and type id it sets are the
    ''' ones Update changes.
    ''' </summary>
    Private Sub SearchTransact()
        Dim sid As String = Trim(txtSearch.Text)
        Dim k As Integer = Array.IndexOf(New String() {"CY", "PB", "PC", "SC", "TS", "BI", "LA", "PH", "MC", "DB"}, UCase(Microsoft.VisualBasic.Left(sid, 2))) + 1
        Dim tbl As DataTable = Nothing
        If k > 0 Then
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM " & Choose(k, "tbCYBER", "tbPRINTBW", "tbPRINTC", "tbSCAN", "tbTYPESETTING", "tbBINDING", "tbLAMINATE", "tbPHOTOCOPY", "tbMISCELLANEOUS", "tbEXPENSE") & " WHERE fid= ?"
            v11DataAdapter.SelectCommand.Parameters.Clear()
            v11DataAdapter.SelectCommand.Parameters.AddWithValue("?", sid)
            v11DataAdapter.Fill(v11DataSet)
            v11DataAdapter.SelectCommand.Parameters.Clear()
            tbl = v11DataSet.Tables(0).Copy()
        End If
        If tbl Is Nothing OrElse tbl.Rows.Count = 0 Then
            MsgBox("No sales record found with ID: " & sid, MsgBoxStyle.Exclamation, "Search")
            Exit Sub
        End If

        ' A hidden button ignores PerformClick, so the sales services come back from the shop first.
        SHOW_MY_SHOP(False)
        SERVICE_BUTTONS()(k - 1).PerformClick()
        Dim r As DataRow = tbl.Rows(0)
        Dim f() As Control = SERVICE_FIELDS(k)
        ' ID, note, date and user share their names in every sales table; the amount is column 1.
        f(0).Text = Convert.ToString(r("fid"))
        f(5).Text = Convert.ToString(r("fnote"))
        CType(f(6), DateTimePicker).Value = r("fdate")
        f(7).Text = Convert.ToString(r("fuserid"))
        If k > 1 Then f(1).Text = Convert.ToString(r("ftypename"))
        If k = 9 Or k = 10 Then txtNoItems.Text = Convert.ToString(r(5))
        If k > 1 And k < 9 Then f(3).Text = Convert.ToString(r("fnoofpages"))
        f(4).Text = Convert.ToString(r(1))
        If k < 10 Then
            txtDiscount.Text = Convert.ToString(r("fdiscount"))
            txtTax.Text = Convert.ToString(r("ftax"))
            txtNetTotal.Text = Convert.ToString(r("fnettotal"))
        End If
        If k > 1 And k < 10 Then
            txtdname.Text = Convert.ToString(r("fdname"))
            txttname.Text = Convert.ToString(r("ftname"))
        End If
        ' The type id is column 3 in the priced services and column 2 in miscellaneous and expense.
        Select Case k
            Case 2 : printbwID = sid : printtypeid = r(3)
            Case 3 : printcID = sid : printtypeid = r(3)
            Case 4 : scanID = sid : scantypeid = r(3)
            Case 5 : tsID = sid : tstypeid = r(3)
            Case 6 : bindID = sid : bindtypeid = r(3)
            Case 7 : lamID = sid : lamtypeid = r(3)
            Case 8 : photoID = sid : phototypeid = r(3)
            Case 9 : miscID = sid : misctypeid = r(2)
            Case 10 : expenseID = sid : expensetypeid = r(2)
        End Select
    End Sub

    ''' <summary>
    ''' "Search for an item": the type names sold under the current service (lov_id); the pick
    ''' selects that type.
    ''' </summary>
    Private Sub cmdLov_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLov.Click
        rd_selected = 1
        pdtName = ""
        Dim flov As New single_lov
        flov.ShowDialog()
        If pdtName <> "" And accountType > 1 Then SERVICE_FIELDS(accountType)(1).Text = pdtName
    End Sub

    ''' <summary>
    ''' "Search for expense or miscellaneous type": optionLOV in mode 9 or 10; the pick selects that
    ''' type.
    ''' </summary>
    Private Sub cmdme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdme.Click
        If accountType < 9 Then
            MsgBox("Select the Miscellaneous or Expense account first.", MsgBoxStyle.Exclamation, "No Account selected")
            Exit Sub
        End If
        accountTypeSettings = accountType
        pdtName = ""
        Dim flov As New optionLOV
        flov.ShowDialog()
        If pdtName <> "" Then SERVICE_FIELDS(accountType)(1).Text = pdtName
    End Sub
End Class
