' A search-and-pick dialog that lists distinct values of one column from one table and returns the
' chosen value in pdtName. On load it applies the stored connection string and labels the form
' from lov_id. Each key released in txtSearch runs cmdFind_Click, which picks the table from
' lov_id and the column from rd_selected, queries it with the search text wrapped in % wildcards,
' and binds the result to dgviewer. Select copies the first cell of the current grid row into
' pdtName and closes, while Close empties pdtName before closing. lov_id and rd_selected are read,
' never set, here, so they must hold their values before the form loads and searches.
Imports System.Windows.Forms
Imports System.Resources
Imports System.Drawing
Imports System.Data.OleDb
Public Class single_lov

    ''' <summary>
    ''' Emptying pdtName before closing keeps a cancelled dialog from leaving an earlier pick
    ''' behind.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        pdtName = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each query returns exactly one column, so cell 0 of the current row is the whole value
    ''' chosen.
    ''' </summary>
    Private Sub cmdSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelect.Click
        Try
            Dim lnRow As Integer

            lnRow = Me.dgviewer.CurrentRowIndex
            pdtName = CStr(Me.dgviewer.Item(lnRow, 0))
            ' Close runs only after pdtName is set, so a failure reading the cell shows a message
            ' box, keeps the dialog open and leaves pdtName as it was.
            Me.Close()

        Catch exp As Exception
            MsgBox(exp.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Enter only moves focus to the Find button here; the query itself is run from the KeyUp
    ''' handler below.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSearch.KeyDown
        Select Case e.KeyCode
            Case Keys.Return
                cmdFind.Focus()
        End Select
    End Sub

    Private Sub txtSearch_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles txtSearch.PreviewKeyDown
        ' Enter is the search box's own key, so KeyDown above gets it before the form's
        ' AcceptButton (Select) could take it and close the dialog.
        If e.KeyCode = Keys.Return Then e.IsInputKey = True
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch on every call: unbind, set the one search parameter, run the
    ''' query for the lov_id and rd_selected pair, then bind to the table just filled. Any pair with
    ''' no branch returns with the grid left unbound and empty.
    ''' </summary>
    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        Try
            ' The grid is unbound before the set is cleared and filled again, so binding it anew
            ' rebuilds its rows; Mono's DataGrid keeps none when bound again to the same table.
            Me.dgviewer.SetDataBinding(Nothing, "")
            ' Clearing first keeps exactly one parameter on the command. OleDb matches the ?
            ' placeholder by position, so the name @search is not what binds it.
            v11DataAdapter.SelectCommand.Parameters.Clear()
            ' Typing "lam" sends "%lam%", which matches any value containing "lam". An empty box
            ' sends "%%", which matches every non-null value.
            v11DataAdapter.SelectCommand.Parameters.AddWithValue("@search", "%" & txtSearch.Text & "%")
            ' rd_selected picks the column: 1 lists ftypename values and 2 lists fnote values,
            ' except lov_id 12. lov_id picks the table.
            If rd_selected = 1 Then
                If lov_id = 1 Then
                    ' There is no type-name list for lov_id 1, so the grid stays empty.
                    Return
                ElseIf lov_id = 2 Then
                    ' Fill adds rows to whatever the set already holds, so without this Clear each
                    ' search would stack its rows under the previous results.
                    v11DataSet.Clear()
                    ' DISTINCT collapses repeated values, and the alias becomes the grid's column
                    ' header.
                    v11DataAdapter.SelectCommand.CommandText = _
                        "SELECT DISTINCT ftypename as [Type Name] FROM tbPRINTBW " & _
                        "WHERE ftypename like ? order by ftypename"
                    ' The table name given to Fill must be the same as the member passed to
                    ' SetDataBinding on the next line, or the grid would bind to a different,
                    ' empty table.
                    v11DataAdapter.Fill(v11DataSet, "tbPRINTBW")
                    Me.dgviewer.SetDataBinding(v11DataSet, "tbPRINTBW")
                ElseIf lov_id = 3 Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = _
                        "SELECT DISTINCT ftypename as [Type Name] FROM tbPRINTC " & _
                        "WHERE ftypename like ? order by ftypename"
                    v11DataAdapter.Fill(v11DataSet, "tbPRINTC")
                    Me.dgviewer.SetDataBinding(v11DataSet, "tbPRINTC")
                ElseIf lov_id = 4 Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = _
                        "SELECT DISTINCT ftypename as [Type Name] FROM tbSCAN " & _
                        "WHERE ftypename like ? order by ftypename"
                    v11DataAdapter.Fill(v11DataSet, "tbSCAN")
                    Me.dgviewer.SetDataBinding(v11DataSet, "tbSCAN")
                ElseIf lov_id = 5 Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = _
                        "SELECT DISTINCT ftypename as [Type Name] FROM tbTYPESETTING " & _
                        "WHERE ftypename like ? order by ftypename"
                    v11DataAdapter.Fill(v11DataSet, "tbTYPESETTING")
                    Me.dgviewer.SetDataBinding(v11DataSet, "tbTYPESETTING")
                ElseIf lov_id = 6 Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = _
                        "SELECT DISTINCT ftypename as [Type Name] FROM tbBINDING " & _
                        "WHERE ftypename like ? order by ftypename"
                    v11DataAdapter.Fill(v11DataSet, "tbBINDING")
                    Me.dgviewer.SetDataBinding(v11DataSet, "tbBINDING")
                ElseIf lov_id = 7 Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = _
                        "SELECT DISTINCT ftypename as [Type Name] FROM tbLAMINATE " & _
                        "WHERE ftypename like ? order by ftypename"
                    v11DataAdapter.Fill(v11DataSet, "tbLAMINATE")
                    Me.dgviewer.SetDataBinding(v11DataSet, "tbLAMINATE")
                ElseIf lov_id = 8 Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = _
                        "SELECT DISTINCT ftypename as [Type Name] FROM tbPHOTOCOPY " & _
                        "WHERE ftypename like ? order by ftypename"
                    v11DataAdapter.Fill(v11DataSet, "tbPHOTOCOPY")
                    Me.dgviewer.SetDataBinding(v11DataSet, "tbPHOTOCOPY")
                ElseIf lov_id = 9 Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = _
                        "SELECT DISTINCT ftypename as [Type Name] FROM tbMISCELLANEOUS " & _
                        "WHERE ftypename like ? order by ftypename"
                    v11DataAdapter.Fill(v11DataSet, "tbMISCELLANEOUS")
                    Me.dgviewer.SetDataBinding(v11DataSet, "tbMISCELLANEOUS")
                ElseIf lov_id = 10 Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = _
                        "SELECT DISTINCT ftypename as [Type Name] FROM tbEXPENSE " & _
                        "WHERE ftypename like ? order by ftypename"
                    v11DataAdapter.Fill(v11DataSet, "tbEXPENSE")
                    Me.dgviewer.SetDataBinding(v11DataSet, "tbEXPENSE")
                ElseIf lov_id = 11 Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = _
                        "SELECT DISTINCT ftypename as [Type Name] FROM tbMYSHOP " & _
                        "WHERE ftypename like ? order by ftypename"
                    v11DataAdapter.Fill(v11DataSet, "tbMYSHOP")
                    Me.dgviewer.SetDataBinding(v11DataSet, "tbMYSHOP")
                End If

            ElseIf rd_selected = 2 Then
                ' Unlike the type-name list, lov_id 1 has a note list, drawn from tbCYBER.
                If lov_id = 1 Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = _
                        "SELECT DISTINCT fnote as [Note] FROM tbCYBER " & _
                        "WHERE fnote like ? order by fnote"
                    v11DataAdapter.Fill(v11DataSet, "tbCYBER")
                    Me.dgviewer.SetDataBinding(v11DataSet, "tbCYBER")
                ElseIf lov_id = 2 Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = _
                        "SELECT DISTINCT fnote as [Note] FROM tbPRINTBW " & _
                        "WHERE fnote like ? order by fnote"
                    v11DataAdapter.Fill(v11DataSet, "tbPRINTBW")
                    Me.dgviewer.SetDataBinding(v11DataSet, "tbPRINTBW")
                ElseIf lov_id = 3 Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = _
                        "SELECT DISTINCT fnote as [Note] FROM tbPRINTC " & _
                        "WHERE fnote like ? order by fnote"
                    v11DataAdapter.Fill(v11DataSet, "tbPRINTC")
                    Me.dgviewer.SetDataBinding(v11DataSet, "tbPRINTC")
                ElseIf lov_id = 4 Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = _
                        "SELECT DISTINCT fnote as [Note] FROM tbSCAN " & _
                        "WHERE fnote like ? order by fnote"
                    v11DataAdapter.Fill(v11DataSet, "tbSCAN")
                    Me.dgviewer.SetDataBinding(v11DataSet, "tbSCAN")
                ElseIf lov_id = 5 Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = _
                        "SELECT DISTINCT fnote as [Note] FROM tbTYPESETTING " & _
                        "WHERE fnote like ? order by fnote"
                    v11DataAdapter.Fill(v11DataSet, "tbTYPESETTING")
                    Me.dgviewer.SetDataBinding(v11DataSet, "tbTYPESETTING")
                ElseIf lov_id = 6 Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = _
                        "SELECT DISTINCT fnote as [Note] FROM tbBINDING " & _
                        "WHERE fnote like ? order by fnote"
                    v11DataAdapter.Fill(v11DataSet, "tbBINDING")
                    Me.dgviewer.SetDataBinding(v11DataSet, "tbBINDING")
                ElseIf lov_id = 7 Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = _
                        "SELECT DISTINCT fnote as [Note] FROM tbLAMINATE " & _
                        "WHERE fnote like ? order by fnote"
                    v11DataAdapter.Fill(v11DataSet, "tbLAMINATE")
                    Me.dgviewer.SetDataBinding(v11DataSet, "tbLAMINATE")
                ElseIf lov_id = 8 Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = _
                        "SELECT DISTINCT fnote as [Note] FROM tbPHOTOCOPY " & _
                        "WHERE fnote like ? order by fnote"
                    v11DataAdapter.Fill(v11DataSet, "tbPHOTOCOPY")
                    Me.dgviewer.SetDataBinding(v11DataSet, "tbPHOTOCOPY")
                ElseIf lov_id = 9 Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = _
                        "SELECT DISTINCT fnote as [Note] FROM tbMISCELLANEOUS " & _
                        "WHERE fnote like ? order by fnote"
                    v11DataAdapter.Fill(v11DataSet, "tbMISCELLANEOUS")
                    Me.dgviewer.SetDataBinding(v11DataSet, "tbMISCELLANEOUS")
                ElseIf lov_id = 10 Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = _
                        "SELECT DISTINCT fnote as [Note] FROM tbEXPENSE " & _
                        "WHERE fnote like ? order by fnote"
                    v11DataAdapter.Fill(v11DataSet, "tbEXPENSE")
                    Me.dgviewer.SetDataBinding(v11DataSet, "tbEXPENSE")
                ElseIf lov_id = 11 Then
                    v11DataSet.Clear()
                    v11DataAdapter.SelectCommand.CommandText = _
                        "SELECT DISTINCT fnote as [Note] FROM tbMYSHOP " & _
                        "WHERE fnote like ? order by fnote"
                    v11DataAdapter.Fill(v11DataSet, "tbMYSHOP")
                    Me.dgviewer.SetDataBinding(v11DataSet, "tbMYSHOP")
                ElseIf lov_id = 12 Then
                    v11DataSet.Clear()
                    ' lov_id 12 is the one case here that lists a column other than fnote:
                    ' distinct stock IDs from tbPurchases.
                    v11DataAdapter.SelectCommand.CommandText = _
                        "SELECT DISTINCT fstockid as [Stock ID] FROM tbPurchases " & _
                        "WHERE fstockid like ? order by fstockid"
                    v11DataAdapter.Fill(v11DataSet, "tbPurchases")
                    Me.dgviewer.SetDataBinding(v11DataSet, "tbPurchases")
                End If
            ElseIf rd_selected = 3 Then
            End If

        Catch exp As Exception
            ' A query or connection error lands here, after the unbind at the top, so the grid is
            ' left empty while the message shows.
            MsgBox(exp.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

    Private Sub single_lov_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection string must be in place before the first Fill. Load runs before the user
        ' can type, so it is set here.
        v11Connection.ConnectionString = My.Settings._dbcon
        ' The label shows which table the list draws from. An lov_id outside 1 to 12 leaves the
        ' label text unchanged.
        If lov_id = 1 Then
            Me.lblAccountType.Text = "Cyber"
        ElseIf lov_id = 2 Then
            Me.lblAccountType.Text = "BW Printing"
        ElseIf lov_id = 3 Then
            Me.lblAccountType.Text = "Color Printing"
        ElseIf lov_id = 4 Then
            Me.lblAccountType.Text = "Scanning"
        ElseIf lov_id = 5 Then
            Me.lblAccountType.Text = "Typesetting"
        ElseIf lov_id = 6 Then
            Me.lblAccountType.Text = "Binding"
        ElseIf lov_id = 7 Then
            Me.lblAccountType.Text = "Laminating"
        ElseIf lov_id = 8 Then
            Me.lblAccountType.Text = "Photocopy"
        ElseIf lov_id = 9 Then
            Me.lblAccountType.Text = "Miscellaneous"
        ElseIf lov_id = 10 Then
            Me.lblAccountType.Text = "Expense"
        ElseIf lov_id = 11 Then
            Me.lblAccountType.Text = "My Shop"
        ElseIf lov_id = 12 Then
            Me.lblAccountType.Text = "Purchases"
        End If

    End Sub

    ''' <summary>
    ''' Every key release reruns the whole query, so the list follows the text as it is typed. Keys
    ''' that do not change the text, such as the arrows, also cause a query.
    ''' </summary>
    Private Sub txtSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
        Call cmdFind_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Selecting all on click lets the next keystroke replace the old search text instead of adding
    ''' to it.
    ''' </summary>
    Private Sub txtSearch_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSearch.MouseClick
        Me.txtSearch.SelectAll()
    End Sub
End Class
