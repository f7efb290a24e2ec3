' Shows a searchable list of one kind of priced item type and hands the chosen type's ID back
' through the shared typeLov_ID. Load points the connection at the configured database and labels
' the dialog with account_type. After that, every key released in the search box reruns the
' search, which picks one of seven tables from accountTypeSettings, refills the shared data set
' and rebinds the grid. Select reads the ID column of the current grid row and closes, while Close
' resets typeLov_ID to 0 first.
Imports System.Windows.Forms
Imports System.String
Imports System.Data.OleDb
Public Class typeLOV

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Resetting before closing means a cancelled dialog leaves 0 rather than an ID picked
        ' earlier.
        typeLov_ID = 0
        Call Me.Close()
    End Sub

    Private Sub cmdSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelect.Click
        Dim gridRow As Integer
        Try
            gridRow = dgviewer.CurrentRowIndex
            ' Column 5 is the [ID] alias, the sixth column in every query below, so this works for
            ' all seven tables; a null cell or an ID beyond Short's range makes CShort throw, the
            ' message is shown and the dialog stays open.
            typeLov_ID = CShort(dgviewer.Item(gridRow, 5))
            Call Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then cmdFind.Focus()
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
            Me.dgviewer.SetDataBinding(Nothing, "")
            v11DataAdapter.SelectCommand.Parameters.Clear()
            ' OleDb binds parameters by position, so this value fills the single ? placeholder
            ' whatever its name; wrapping the text in % makes LIKE match it anywhere in the type
            ' name, and an empty box matches every row with a non-null name.
            v11DataAdapter.SelectCommand.Parameters.AddWithValue("@search", "%" & txtSearch.Text & "%")

            ' accountTypeSettings picks the table. Any value outside 2 to 8 runs no query and
            ' leaves the grid empty.
            If accountTypeSettings = 2 Then
                ' Clearing first keeps only this search's rows in the set.
                v11DataSet.Clear()

                ' Each branch aliases its columns to the same six names in the same order, which
                ' the ID lookup in cmdSelect_Click relies on.
                v11DataAdapter.SelectCommand.CommandText = _
                    ("SELECT fprintbwtype as [Type Name], fprintperpage as [Price Per Item], flocked as [Locked?], fdate as [Date], fuserid as [Created By], fprinttypeid as [ID] FROM tbPRINTBWTYPE WHERE fprintbwtype like ? order by fprintbwtype")

                v11DataAdapter.Fill(v11DataSet, "tbPRINTBWTYPE")

                Me.dgviewer.SetDataBinding(v11DataSet, "tbPRINTBWTYPE")
            ElseIf accountTypeSettings = 3 Then
                v11DataSet.Clear()

                v11DataAdapter.SelectCommand.CommandText = _
                    ("SELECT fprintctype as [Type Name], fprintperpage as [Price Per Item], flocked as [Locked?], fdate as [Date], fuserid as [Created By], fprinttypeid as [ID] FROM tbPRINTCTYPE WHERE fprintctype like ? order by fprintctype")

                v11DataAdapter.Fill(v11DataSet, "tbPRINTCTYPE")

                Me.dgviewer.SetDataBinding(v11DataSet, "tbPRINTCTYPE")
            ElseIf accountTypeSettings = 4 Then
                v11DataSet.Clear()

                v11DataAdapter.SelectCommand.CommandText = _
                    ("SELECT fscantype as [Type Name], fscanperpage as [Price Per Item], flocked as [Locked?], fdate as [Date], fuserid as [Created By], fscantypeid as [ID] FROM tbSCANTYPE WHERE fscantype like ? order by fscantype")

                v11DataAdapter.Fill(v11DataSet, "tbSCANTYPE")

                Me.dgviewer.SetDataBinding(v11DataSet, "tbSCANTYPE")
            ElseIf accountTypeSettings = 5 Then
                v11DataSet.Clear()

                v11DataAdapter.SelectCommand.CommandText = _
                    ("SELECT ftypesetting as [Type Name], ftypesettingperpage as [Price Per Item], flocked as [Locked?], fdate as [Date], fuserid as [Created By], ftypesettingtypeid as [ID] FROM tbTYPESETTINGTYPE WHERE ftypesetting like ? order by ftypesetting")

                v11DataAdapter.Fill(v11DataSet, "tbTYPESETTINGTYPE")

                Me.dgviewer.SetDataBinding(v11DataSet, "tbTYPESETTINGTYPE")
            ElseIf accountTypeSettings = 6 Then
                v11DataSet.Clear()

                v11DataAdapter.SelectCommand.CommandText = _
                    ("SELECT fbindingtype as [Type Name], fbindingperpage as [Price Per Item], flocked as [Locked?], fdate as [Date], fuserid as [Created By], fbindingtypeid as [ID] FROM tbBINDINGTYPE WHERE fbindingtype like ? order by fbindingtype")

                v11DataAdapter.Fill(v11DataSet, "tbBINDINGTYPE")

                Me.dgviewer.SetDataBinding(v11DataSet, "tbBINDINGTYPE")
            ElseIf accountTypeSettings = 7 Then
                v11DataSet.Clear()

                v11DataAdapter.SelectCommand.CommandText = _
                    ("SELECT flaminatetype as [Type Name], flaminateperpage as [Price Per Item], flocked as [Locked?], fdate as [Date], fuserid as [Created By], flaminatetypeid as [ID] FROM tbLAMINATETYPE WHERE flaminatetype like ? order by flaminatetype")

                v11DataAdapter.Fill(v11DataSet, "tbLAMINATETYPE")

                Me.dgviewer.SetDataBinding(v11DataSet, "tbLAMINATETYPE")
            ElseIf accountTypeSettings = 8 Then
                v11DataSet.Clear()

                v11DataAdapter.SelectCommand.CommandText = _
                    ("SELECT fphotocopytype as [Type Name], fprintperpage as [Price Per Item], flocked as [Locked?], fdate as [Date], fuserid as [Created By], fphotocopytypeid as [ID] FROM tbPHOTOCOPYTYPE WHERE fphotocopytype like ? order by fphotocopytype")

                v11DataAdapter.Fill(v11DataSet, "tbPHOTOCOPYTYPE")

                Me.dgviewer.SetDataBinding(v11DataSet, "tbPHOTOCOPYTYPE")
            End If
        Catch ex As Exception
            ' A failed query shows its message and leaves the grid unbound from the first step.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

    Private Sub typeLOV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting the connection string on load means any search, including one fired by typing,
        ' uses the database from application settings.
        v11Connection.ConnectionString = My.Settings._dbcon
        lblAccountType.Text = account_type
    End Sub

    Private Sub txtSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
        ' Every key release, including Backspace and the arrow keys, reruns the full query, so the
        ' grid follows the text as it is typed.
        cmdFind_Click(sender, e)
    End Sub

    Private Sub txtSearch_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSearch.MouseClick
        ' Selecting all on click lets a new search term replace the old one in one step.
        txtSearch.SelectAll()
    End Sub
End Class
