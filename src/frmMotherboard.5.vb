Partial Public Class frmMotherboard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the ID into txtSearch and returns that same text. The parts are not zero-padded, so 5
    ''' March 2024 at 09:07:03 with accountType 1 gives "CY532024973".
    ''' </summary>
    Private Function getID()
        If accountType = 1 Then
            txtSearch.Text = "CY" & Now.Day & Now.Month & Now.Year & Now.Hour & Now.Minute & Now.Second
        ElseIf accountType = 2 Then
            txtSearch.Text = "PB" & Now.Day & Now.Month & Now.Year & Now.Hour & Now.Minute & Now.Second
        ElseIf accountType = 3 Then
            txtSearch.Text = "PC" & Now.Day & Now.Month & Now.Year & Now.Hour & Now.Minute & Now.Second
        ElseIf accountType = 4 Then
            txtSearch.Text = "SC" & Now.Day & Now.Month & Now.Year & Now.Hour & Now.Minute & Now.Second
        ElseIf accountType = 5 Then
            txtSearch.Text = "TS" & Now.Day & Now.Month & Now.Year & Now.Hour & Now.Minute & Now.Second
        ElseIf accountType = 6 Then
            txtSearch.Text = "BI" & Now.Day & Now.Month & Now.Year & Now.Hour & Now.Minute & Now.Second
        ElseIf accountType = 7 Then
            txtSearch.Text = "LA" & Now.Day & Now.Month & Now.Year & Now.Hour & Now.Minute & Now.Second
        ElseIf accountType = 8 Then
            txtSearch.Text = "PH" & Now.Day & Now.Month & Now.Year & Now.Hour & Now.Minute & Now.Second
        ElseIf accountType = 9 Then
            txtSearch.Text = "MC" & Now.Day & Now.Month & Now.Year & Now.Hour & Now.Minute & Now.Second
        ElseIf accountType = 10 Then
            txtSearch.Text = "DB" & Now.Day & Now.Month & Now.Year & Now.Hour & Now.Minute & Now.Second
        End If

        ' If accountType is not 1 to 10, txtSearch keeps its current text and that text is
        ' returned.
        Return txtSearch.Text
    End Function

    ''' <summary>
    ''' The message is fixed text. Nothing here checks whether synchronization is actually running.
    ''' </summary>
    Private Sub NotifyCyberSales_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyCyberSales.MouseDoubleClick
        MsgBox("Synchronization of Cyber Sales is active...", MsgBoxStyle.Information, "Cyber Sales")
    End Sub
End Class
