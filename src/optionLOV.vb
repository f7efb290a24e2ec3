''' <summary>
''' Lookup dialog that searches one database table and lets the user pick a row. The shared value
''' accountTypeSettings chooses the table, and in modes 13, 14 and 20 so do the stock_switch and
''' stockid_switch flags. Load sets the connection string and the search prompt and label. Each key
''' released in the search box runs cmdFind_Click, which refills v11DataSet through v11DataAdapter
''' and rebinds dgviewer. Select copies the focused row into pdtName and, except in mode 20,
''' pdtCostPerItem; Close clears both. Both exits reset the two flags, so they must be set again
''' before each opening.
''' </summary>
Public Class optionLOV

    ''' <summary>
    ''' Cancel path: pdtName becomes empty and pdtCostPerItem zero so no earlier pick survives, and
    ''' with both flags False the next opening falls into the default branch of its mode in Load and
    ''' cmdFind_Click.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        pdtName = ""
        pdtCostPerItem = 0
        stock_switch = False
        stockid_switch = False
        Me.Close()
    End Sub

    Private Sub cmdSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelect.Click
        Try

            Dim rowIndex As Integer
            ' Only the focused row is read. Column 0 is the searched column of whichever query
            ' filled the grid (name, ID or batch number), and column 1 is the second field that
            ' query returns.
            rowIndex = dgviewer.CurrentRowIndex

            pdtName = CStr(dgviewer.Item(rowIndex, 0))

            ' Mode 20 leaves pdtCostPerItem as it was; every other mode converts column 1 with
            ' CDbl, so a Quantity of 12 gives 12.0, while a value CDbl cannot convert throws into
            ' the Catch below.
            If accountTypeSettings <> 20 Then
                pdtCostPerItem = CDbl(dgviewer.Item(rowIndex, 1))
            End If

            stock_switch = False
            stockid_switch = False
            Me.Close()

        Catch ex As Exception
            ' On failure the dialog stays open and the flags are not reset; pdtName may already
            ' hold the new row's value if only the second column failed.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter only moves focus to the Find button; the list itself is refreshed from
                ' txtSearch_KeyUp.
                cmdFind.Focus()
        End Select
    End Sub

    Private Sub txtSearch_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles txtSearch.PreviewKeyDown
        ' Enter is the search box's own key, so KeyDown above gets it before the form's
        ' AcceptButton (Select) could take it and close the dialog.
        If e.KeyCode = Keys.Return Then e.IsInputKey = True
    End Sub

    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        Try
            ' The grid is unbound before the set is cleared and filled again, so binding it anew
            ' rebuilds its rows; Mono's DataGrid keeps none when bound again to the same table.
            dgviewer.SetDataBinding(Nothing, "")
            ' The command is reused for every search, so old parameters are removed first;
            ' otherwise each call would add another value behind the single placeholder.
            v11DataAdapter.SelectCommand.Parameters.Clear()
            ' The typed text is wrapped for a contains match: "pen" becomes "%pen%" and matches
            ' "Open", while an empty box gives "%%" and lists every row with a non-null value in
            ' that column.
            v11DataAdapter.SelectCommand.Parameters.AddWithValue("@search", "%" & txtSearch.Text & "%")

            ' A mode other than these leaves the grid empty.
            If accountTypeSettings = 17 Then
                ' Fill adds rows to an existing table, so each branch clears the set first or the
                ' previous search's rows would stay in the grid.
                v11DataSet.Clear()
                v11DataAdapter.SelectCommand.CommandText = "SELECT fst as [Stock Group], fnoofst as [Quantity] FROM tbStockType WHERE fst like ?" & " order by fst"
                v11DataAdapter.Fill(v11DataSet, "tbStockType")
                dgviewer.SetDataBinding(v11DataSet, "tbStockType")
            ElseIf accountTypeSettings = 13 Then
                ' In mode 13 stockid_switch switches the search from products to stock IDs.
                If stockid_switch = True Then

                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = "SELECT fstockid as [Stock ID], fstockremaining as [Stock Remaining] FROM tbStock WHERE fstockid like ?" & " order by fstockid"
                    v11DataAdapter.Fill(v11DataSet, "tbStock")
                    dgviewer.SetDataBinding(v11DataSet, "tbStock")

                Else
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = "SELECT ftypename as [Product], ftypeid as [ID #] FROM tbMyShopType WHERE ftypename like ?" & " order by ftypename"
                    v11DataAdapter.Fill(v11DataSet, "tbMyShopType")
                    dgviewer.SetDataBinding(v11DataSet, "tbMyShopType")
                End If

            ElseIf accountTypeSettings = 9 Then
                v11DataSet.Clear()
                v11DataAdapter.SelectCommand.CommandText = "SELECT fmisc as [Miscellaneous Type], fmiscitemid as [ID #] FROM tbMISCELLANEOUSTYPE WHERE fmisc like ?" & " order by fmisc"
                v11DataAdapter.Fill(v11DataSet, "tbMISCELLANEOUSTYPE")
                dgviewer.SetDataBinding(v11DataSet, "tbMISCELLANEOUSTYPE")
            ElseIf accountTypeSettings = 10 Then
                v11DataSet.Clear()
                v11DataAdapter.SelectCommand.CommandText = "SELECT fexpense as [Expense Type], fexpensetypeid as [ID #] FROM tbEXPENSETYPE WHERE fexpense like ?" & " order by fexpense"
                v11DataAdapter.Fill(v11DataSet, "tbEXPENSETYPE")
                dgviewer.SetDataBinding(v11DataSet, "tbEXPENSETYPE")
            ElseIf accountTypeSettings = 14 Then
                ' In mode 14 stock_switch switches the search from stock IDs to stock groups.
                If stock_switch = True Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = "SELECT fst as [Stock Group], fnoofst as [Quantity] FROM tbStockType WHERE fst like ?" & " order by fst"
                    v11DataAdapter.Fill(v11DataSet, "tbStockType")
                    dgviewer.SetDataBinding(v11DataSet, "tbStockType")
                Else
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = "SELECT fstockid as [Stock ID], fstockremaining as [Stock Remaining] FROM tbStock WHERE fstockid like ?" & " order by fstockid"
                    v11DataAdapter.Fill(v11DataSet, "tbStock")
                    dgviewer.SetDataBinding(v11DataSet, "tbStock")
                End If
            ElseIf accountTypeSettings = 20 Then 'price change item name'
                ' stock_switch is tested before stockid_switch, so a stock group search wins when
                ' both are True; with neither set, price change batches are listed.
                If stock_switch = True Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = "SELECT fst as [Stock Group], fnoofst as [Quantity] FROM tbStockType WHERE fst like ?" & " order by fst"
                    v11DataAdapter.Fill(v11DataSet, "tbStockType")
                    dgviewer.SetDataBinding(v11DataSet, "tbStockType")
                ElseIf stockid_switch = True Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = "SELECT fstockid as [Stock ID], fstockremaining as [Stock Remaining] FROM tbStock WHERE fstockid like ?" & " order by fstockid"
                    v11DataAdapter.Fill(v11DataSet, "tbStock")
                    dgviewer.SetDataBinding(v11DataSet, "tbStock")
                Else
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = "SELECT fbatchno as [Batch #], fbatchaction as [Status] FROM tbStockPriceChangeBatch WHERE fbatchno like ?" & " order by fbatchno"
                    v11DataAdapter.Fill(v11DataSet, "tbStockPriceChangeBatch")
                    dgviewer.SetDataBinding(v11DataSet, "tbStockPriceChangeBatch")
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

    Private Sub optionLOV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set before any search, since every Fill in cmdFind_Click opens this connection.
        v11Connection.ConnectionString = My.Settings._dbcon

        ' Each mode and flag branch here mirrors a branch of cmdFind_Click, so the label names the
        ' column that will be searched and the prompt tells the user what to type.
        If accountTypeSettings = 17 Then
            txtSearch.Text = "<Type the Stock Group here to find>"
            lblAccountType.Text = "Stock Group"

        ElseIf accountTypeSettings = 13 Then
            If stockid_switch = True Then
                txtSearch.Text = "<Type the Stock ID here to find>"
                lblAccountType.Text = "Stock ID"
            Else
                txtSearch.Text = "<Type the Product here to find>"
                lblAccountType.Text = "Product"
            End If

        ElseIf accountTypeSettings = 9 Then
            txtSearch.Text = "<Type the Miscellaneous Type here to find>"
            lblAccountType.Text = "Miscellaneous Type"
        ElseIf accountTypeSettings = 10 Then
            txtSearch.Text = "<Type the Expense Type here to find>"
            lblAccountType.Text = "Expense Type"
        ElseIf accountTypeSettings = 14 Then
            If stock_switch = True Then
                txtSearch.Text = "<Type the Stock Group here to find>"
                lblAccountType.Text = "Stock Group"
            Else
                txtSearch.Text = "<Type the Stock ID here to find>"
                lblAccountType.Text = "Stock ID"
            End If
        ElseIf accountTypeSettings = 20 Then
            If stock_switch = True Then
                txtSearch.Text = "<Type the Stock Group here to find>"
                lblAccountType.Text = "Stock Group"
            ElseIf stockid_switch = True Then
                txtSearch.Text = "<Type the Stock ID here to find>"
                lblAccountType.Text = "Stock ID"
            Else
                txtSearch.Text = "<Type the Batch Number here to find>"
                lblAccountType.Text = "Price Change"
            End If
        Else
            ' Only a message is shown; the form still opens after it.
            MsgBox("This does not apply to this form.", MsgBoxStyle.Information, "Not applicable")
        End If
    End Sub

    Private Sub txtSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
        ' Every key release reruns the query, so the list narrows as the user types, with one
        ' database round trip per keystroke.
        cmdFind_Click(sender, e)
    End Sub

    Private Sub txtSearch_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSearch.MouseClick
        ' Selecting the whole text lets the first keystroke replace the prompt, which would
        ' otherwise be kept and become part of the LIKE pattern.
        txtSearch.SelectAll()
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged

    End Sub
End Class
