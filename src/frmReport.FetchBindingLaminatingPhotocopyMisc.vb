' Each of the four fetch routines copies one kind of sale (from tbBINDING, tbLAMINATE, tbPHOTOCOPY
' or tbMISCELLANEOUS) into a matching report table, for the clerk pattern in cmbUserID and the
' range dateFrom to dateTo. All four share v11DataSet, v11DataAdapter and v11Connection. Each one
' resets the data set and fills it with the selected rows. It then buffers the columns in parallel
' arrays while adding up a running net total, and inserts one report row per source row. Last, it
' writes the row count and range into the tbOFFICE row with f_id 100, so each call replaces the
' select result and command texts left by the previous one.
Partial Public Class frmReport
    Inherits System.Windows.Forms.Form

    Private Sub FETCH_BINDING_SALES()
        ' Reset drops the tables from any earlier fetch, so Tables(0) below holds only this
        ' query's rows rather than rows merged into an older table.
        v11DataSet.Reset()
        ' LIKE matches the chosen fuserid alone, and an empty box gives "%", which matches every
        ' clerk. Quotes are doubled so a name with an apostrophe stays inside the
        ' literal. Both dates are inclusive. Sorting by date and time sets the order the running
        ' total builds in.
        v11DataAdapter.SelectCommand.CommandText = _
       "SELECT * FROM tbBINDING WHERE fuserid LIKE '" & Replace(USER_PATTERN(cmbUserID.Text), "'", "''") & "' and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "# ORDER BY fdate,ftime ASC"
        v11DataAdapter.Fill(v11DataSet)

        Dim v11DataTable As DataTable = v11DataSet.Tables(0)
        ' i is the row count. With zero rows every array below is declared with upper bound -1,
        ' which makes them empty arrays, so both loops are skipped and only the tbOFFICE update
        ' runs, writing 0.
        Dim i As Integer = v11DataTable.Rows.Count
        Dim j As Integer
        Dim k As Integer

        ' These are parallel arrays indexed by row: farrayN(j) holds one column of row j,
        ' converted to the type its insert field receives.
        Dim farray1(i - 1) As String
        Dim farray2(i - 1) As Double
        Dim farray3(i - 1) As Int16
        Dim farray4(i - 1) As Int16
        Dim farray5(i - 1) As String
        Dim farray6(i - 1) As Date
        Dim farray7(i - 1) As String
        Dim farray8(i - 1) As Double

        Dim farray9(i - 1) As Double
        Dim farray10(i - 1) As Double
        Dim farray11(i - 1) As Double

        Dim farray13(i - 1) As String
        Dim farray14(i - 1) As Date

        Dim fsum As Double

        ' All rows are converted before any insert runs. A row whose numeric, short-integer or
        ' date column is null or out of range throws here, and the report table then gets none of
        ' this fetch's rows. A null text column becomes an empty string instead.
        For j = 0 To i - 1
            farray1(j) = Convert.ToString(v11DataTable.Rows(j).Item(0))
            farray2(j) = Convert.ToDouble(v11DataTable.Rows(j).Item(1))
            farray3(j) = Convert.ToInt16(v11DataTable.Rows(j).Item(2))
            farray4(j) = Convert.ToInt16(v11DataTable.Rows(j).Item(3))
            farray5(j) = Convert.ToString(v11DataTable.Rows(j).Item(4))
            farray6(j) = Convert.ToDateTime(v11DataTable.Rows(j).Item(5))
            farray7(j) = Convert.ToString(v11DataTable.Rows(j).Item(6))
            farray8(j) = Convert.ToDouble(v11DataTable.Rows(j).Item(7))

            farray9(j) = Convert.ToDouble(v11DataTable.Rows(j).Item(8))
            farray10(j) = Convert.ToDouble(v11DataTable.Rows(j).Item(9))

            ' Column 13 is written to ftime, which sits between fdate (column 5) and fuserid
            ' (column 6) in the insert.
            farray14(j) = Convert.ToDateTime(v11DataTable.Rows(j).Item(13))

            ' fsum carries the net total of this row and every earlier one. With net totals 50, 30
            ' and 20 the rows get f_net 50, 80 and 100, so the last row's f_net is the total for
            ' the whole range.
            fsum = fsum + farray10(j)
            farray11(j) = fsum
            farray13(j) = Convert.ToString(v11DataTable.Rows(j).Item(10))

        Next
        ' One INSERT runs per buffered row, in the same order. Text fields have their quotes
        ' doubled, while numbers and dates go in through their default string conversion, quoted
        ' as literals.
        For k = 0 To i - 1
            v11DataAdapter.InsertCommand.CommandText = _
            "INSERT INTO rptbinding(fid,fbinding,fnoofpages,fbindingtypeid,fnote,fdate,ftime,fuserid,fdiscount,ftax,fnettotal,ftypename,f_net)" & _
            "VALUES('" & Replace(farray1(k), "'", "''") & "' , '" & farray2(k) & "', '" & farray3(k) & "', '" & farray4(k) & "', '" & Replace(farray5(k), "'", "''") & "', '" & farray6(k) & "', '" & farray14(k) & "', '" & Replace(farray7(k), "'", "''") & "', '" & farray8(k) & "', '" & farray9(k) & "', '" & farray10(k) & "', '" & Replace(farray13(k), "'", "''") & "', '" & farray11(k) & "')"

            ' The connection is opened only around each command and closed right after it. An
            ' insert that throws leaves it open and skips the remaining rows and the tbOFFICE
            ' update.
            v11Connection.Open()
            v11DataAdapter.InsertCommand.ExecuteNonQuery()
            v11Connection.Close()

        Next
        ' tbOFFICE row 100 is overwritten on every fetch with the number of rows selected and the
        ' range chosen, so it describes only the most recent run of any of these routines.
        v11DataAdapter.UpdateCommand.CommandText = _
        "UPDATE tbOFFICE SET f_norecords='" & i & "', frpt_fromdate='" & dateFrom.Value & "', frpt_todate='" & dateTo.Value & "' WHERE f_id= 100"

        v11Connection.Open()
        v11DataAdapter.UpdateCommand.ExecuteNonQuery()
        v11Connection.Close()


    End Sub

    Private Sub FETCH_LAM_SALES()
        ' This follows the same flow as FETCH_BINDING_SALES, reading tbLAMINATE and writing
        ' rptLaminate. The columns keep the same positions and types.
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = _
       "SELECT * FROM tbLAMINATE WHERE fuserid LIKE '" & Replace(USER_PATTERN(cmbUserID.Text), "'", "''") & "' and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "# ORDER BY fdate, ftime ASC"
        v11DataAdapter.Fill(v11DataSet)

        Dim v11DataTable As DataTable = v11DataSet.Tables(0)
        Dim i As Integer = v11DataTable.Rows.Count
        Dim j As Integer
        Dim k As Integer

        Dim farray1(i - 1) As String
        Dim farray2(i - 1) As Double
        Dim farray3(i - 1) As Int16
        Dim farray4(i - 1) As Int16
        Dim farray5(i - 1) As String
        Dim farray6(i - 1) As Date
        Dim farray7(i - 1) As String
        Dim farray8(i - 1) As Double

        Dim farray9(i - 1) As Double
        Dim farray10(i - 1) As Double
        Dim farray11(i - 1) As Double

        Dim farray13(i - 1) As String
        Dim farray14(i - 1) As Date

        Dim fsum As Double

        For j = 0 To i - 1
            farray1(j) = Convert.ToString(v11DataTable.Rows(j).Item(0))
            farray2(j) = Convert.ToDouble(v11DataTable.Rows(j).Item(1))
            farray3(j) = Convert.ToInt16(v11DataTable.Rows(j).Item(2))
            farray4(j) = Convert.ToInt16(v11DataTable.Rows(j).Item(3))
            farray5(j) = Convert.ToString(v11DataTable.Rows(j).Item(4))
            farray6(j) = Convert.ToDateTime(v11DataTable.Rows(j).Item(5))
            farray7(j) = Convert.ToString(v11DataTable.Rows(j).Item(6))
            farray8(j) = Convert.ToDouble(v11DataTable.Rows(j).Item(7))

            farray9(j) = Convert.ToDouble(v11DataTable.Rows(j).Item(8))
            farray10(j) = Convert.ToDouble(v11DataTable.Rows(j).Item(9))

            farray14(j) = Convert.ToDateTime(v11DataTable.Rows(j).Item(13))
            ' The running net total over column 9 is built in date and time order and becomes
            ' f_net.
            fsum = fsum + farray10(j)
            farray11(j) = fsum

            farray13(j) = Convert.ToString(v11DataTable.Rows(j).Item(10))

        Next
        For k = 0 To i - 1

            v11DataAdapter.InsertCommand.CommandText = _
            "INSERT INTO rptLaminate(fid,flaminate,fnoofpages,flaminatetypeid,fnote,fdate,ftime,fuserid,fdiscount,ftax,fnettotal,ftypename,f_net)" & _
            "VALUES('" & Replace(farray1(k), "'", "''") & "' , '" & farray2(k) & "', '" & farray3(k) & "', '" & farray4(k) & "', '" & Replace(farray5(k), "'", "''") & "', '" & farray6(k) & "', '" & farray14(k) & "', '" & Replace(farray7(k), "'", "''") & "', '" & farray8(k) & "', '" & farray9(k) & "', '" & farray10(k) & "', '" & Replace(farray13(k), "'", "''") & "', '" & farray11(k) & "')"

            v11Connection.Open()
            v11DataAdapter.InsertCommand.ExecuteNonQuery()
            v11Connection.Close()

        Next
        v11DataAdapter.UpdateCommand.CommandText = _
        "UPDATE tbOFFICE SET f_norecords='" & i & "', frpt_fromdate='" & dateFrom.Value & "', frpt_todate='" & dateTo.Value & "' WHERE f_id= 100"

        v11Connection.Open()
        v11DataAdapter.UpdateCommand.ExecuteNonQuery()
        v11Connection.Close()


    End Sub
    Private Sub FETCH_PC_SALES()
        ' Photocopy sales use the same column layout as binding and laminating, going from
        ' tbPHOTOCOPY to rptPhotoCopy.
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = _
       "SELECT * FROM tbPHOTOCOPY WHERE fuserid LIKE '" & Replace(USER_PATTERN(cmbUserID.Text), "'", "''") & "' and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "# ORDER BY fdate, ftime ASC"
        v11DataAdapter.Fill(v11DataSet)

        Dim v11DataTable As DataTable = v11DataSet.Tables(0)
        Dim i As Integer = v11DataTable.Rows.Count
        Dim j As Integer
        Dim k As Integer

        Dim farray1(i - 1) As String
        Dim farray2(i - 1) As Double
        Dim farray3(i - 1) As Int16
        Dim farray4(i - 1) As Int16
        Dim farray5(i - 1) As String
        Dim farray6(i - 1) As Date
        Dim farray7(i - 1) As String
        Dim farray8(i - 1) As Double

        Dim farray9(i - 1) As Double
        Dim farray10(i - 1) As Double
        Dim farray11(i - 1) As Double

        Dim farray13(i - 1) As String
        Dim farray14(i - 1) As Date

        Dim fsum As Double

        For j = 0 To i - 1
            farray1(j) = Convert.ToString(v11DataTable.Rows(j).Item(0))
            farray2(j) = Convert.ToDouble(v11DataTable.Rows(j).Item(1))
            farray3(j) = Convert.ToInt16(v11DataTable.Rows(j).Item(2))
            farray4(j) = Convert.ToInt16(v11DataTable.Rows(j).Item(3))
            farray5(j) = Convert.ToString(v11DataTable.Rows(j).Item(4))
            farray6(j) = Convert.ToDateTime(v11DataTable.Rows(j).Item(5))
            farray7(j) = Convert.ToString(v11DataTable.Rows(j).Item(6))
            farray8(j) = Convert.ToDouble(v11DataTable.Rows(j).Item(7))

            farray9(j) = Convert.ToDouble(v11DataTable.Rows(j).Item(8))
            farray10(j) = Convert.ToDouble(v11DataTable.Rows(j).Item(9))

            farray14(j) = Convert.ToDateTime(v11DataTable.Rows(j).Item(13))

            ' fsum is local, so the sum restarts at zero on each call. With a single row of net
            ' total 12.5 in range, its f_net is also 12.5.
            fsum = fsum + farray10(j)
            farray11(j) = fsum

            farray13(j) = Convert.ToString(v11DataTable.Rows(j).Item(10))

        Next
        For k = 0 To i - 1
            ' The insert takes columns 0 to 5, then column 13 as ftime, then columns 6 to 10, then
            ' the running total as f_net.
            v11DataAdapter.InsertCommand.CommandText = _
            "INSERT INTO rptPhotoCopy(fid,fphotocopy,fnoofpages,fphotocopytypeid,fnote,fdate,ftime,fuserid,fdiscount,ftax,fnettotal,ftypename,f_net)" & _
            "VALUES('" & Replace(farray1(k), "'", "''") & "' , '" & farray2(k) & "', '" & farray3(k) & "', '" & farray4(k) & "', '" & Replace(farray5(k), "'", "''") & "', '" & farray6(k) & "', '" & farray14(k) & "', '" & Replace(farray7(k), "'", "''") & "', '" & farray8(k) & "', '" & farray9(k) & "', '" & farray10(k) & "', '" & Replace(farray13(k), "'", "''") & "', '" & farray11(k) & "')"

            v11Connection.Open()
            v11DataAdapter.InsertCommand.ExecuteNonQuery()
            v11Connection.Close()

        Next
        ' This is reached only after every insert has run, so f_norecords equals the number of
        ' rows just copied into rptPhotoCopy.
        v11DataAdapter.UpdateCommand.CommandText = _
        "UPDATE tbOFFICE SET f_norecords='" & i & "', frpt_fromdate='" & dateFrom.Value & "', frpt_todate='" & dateTo.Value & "' WHERE f_id= 100"

        v11Connection.Open()
        v11DataAdapter.UpdateCommand.ExecuteNonQuery()
        v11Connection.Close()
    End Sub

    Private Sub FETCH_MISC_SALES()
        ' Miscellaneous sales use a layout different from the other three. Column 3 is the date,
        ' column 5 is a short item number, and the running total adds column 8 rather than column
        ' 9.
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = _
       "SELECT * FROM tbMISCELLANEOUS WHERE fuserid LIKE '" & Replace(USER_PATTERN(cmbUserID.Text), "'", "''") & "' and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "# ORDER BY fdate, ftime ASC"
        v11DataAdapter.Fill(v11DataSet)

        Dim v11DataTable As DataTable = v11DataSet.Tables(0)
        Dim i As Integer = v11DataTable.Rows.Count
        Dim j As Integer
        Dim k As Integer

        Dim farray1(i - 1) As String
        Dim farray2(i - 1) As Double
        Dim farray3(i - 1) As Int16
        ' Here farray4 is a Date (column 3) and farray6 an Int16 (column 5), the reverse of how
        ' the other routines type those two names.
        Dim farray4(i - 1) As Date
        Dim farray5(i - 1) As String
        Dim farray6(i - 1) As Int16
        Dim farray7(i - 1) As Double
        Dim farray8(i - 1) As Double

        Dim farray9(i - 1) As Double
        Dim farray11(i - 1) As Double

        Dim farray13(i - 1) As String
        Dim farray14(i - 1) As Date

        Dim fsum As Double


        ' As in the other routines, a null or out-of-range value in any numeric or date column
        ' throws before the first insert, leaving rptMisc untouched by this call.
        For j = 0 To i - 1
            farray1(j) = Convert.ToString(v11DataTable.Rows(j).Item(0))
            farray2(j) = Convert.ToDouble(v11DataTable.Rows(j).Item(1))
            farray3(j) = Convert.ToInt16(v11DataTable.Rows(j).Item(2))
            farray4(j) = Convert.ToDateTime(v11DataTable.Rows(j).Item(3))

            farray5(j) = Convert.ToString(v11DataTable.Rows(j).Item(4))
            farray6(j) = Convert.ToInt16(v11DataTable.Rows(j).Item(5))
            farray7(j) = Convert.ToDouble(v11DataTable.Rows(j).Item(6))
            farray8(j) = Convert.ToDouble(v11DataTable.Rows(j).Item(7))

            farray9(j) = Convert.ToDouble(v11DataTable.Rows(j).Item(8))

            farray14(j) = Convert.ToDateTime(v11DataTable.Rows(j).Item(13))

            ' Column 8 is both fnettotal and the base of the running f_net_misc. With column 8
            ' values 10, 15 and 5 the rows get 10, 25 and 30.
            fsum = fsum + farray9(j)
            farray11(j) = fsum

            farray13(j) = Convert.ToString(v11DataTable.Rows(j).Item(10))

        Next

        For k = 0 To i - 1

            ' The insert takes columns 0 to 3, then column 13 as ftime and column 4 as fuserid.
            ' Columns 6, 7 and 8 follow as discount, tax and net total, then column 5 as
            ' fmiscitemno, column 10 as ftypename and the running total as f_net_misc.
            v11DataAdapter.InsertCommand.CommandText = _
            "INSERT INTO rptMisc(fmiscid,fmisc,fmiscitemid,fdate,ftime,fuserid,fdiscount,ftax,fnettotal,fmiscitemno,ftypename,f_net_misc)" & _
            "VALUES('" & Replace(farray1(k), "'", "''") & "' , '" & farray2(k) & "', '" & farray3(k) & "', '" & farray4(k) & "', '" & farray14(k) & "', '" & Replace(farray5(k), "'", "''") & "', '" & farray7(k) & "', '" & farray8(k) & "', '" & farray9(k) & "', '" & farray6(k) & "', '" & Replace(farray13(k), "'", "''") & "', '" & farray11(k) & "')"

            v11Connection.Open()
            v11DataAdapter.InsertCommand.ExecuteNonQuery()
            v11Connection.Close()

        Next
        ' Like the other routines, this overwrites the single tbOFFICE row with f_id 100,
        ' replacing whatever count and range an earlier fetch left there.
        v11DataAdapter.UpdateCommand.CommandText = _
        "UPDATE tbOFFICE SET f_norecords='" & i & "', frpt_fromdate='" & dateFrom.Value & "', frpt_todate='" & dateTo.Value & "' WHERE f_id= 100"

        v11Connection.Open()
        v11DataAdapter.UpdateCommand.ExecuteNonQuery()
        v11Connection.Close()
    End Sub

End Class
