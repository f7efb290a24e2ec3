' Builds four sales reports: colour printing, scanning, typesetting and the shop. Each method
' reads one source table for a user pattern and a date range, copies every row into parallel
' arrays, and writes each row to a matching rpt table together with a running net total. Each
' method ends by storing the row count and the chosen date range in the tbOFFICE row whose f_id is
' 100. The methods share the form's v11DataSet, v11DataAdapter and v11Connection, so each Fill
' must finish before the adapter's commands are reused. The connection is opened and closed around
' each insert and update.
Partial Public Class frmReport
    Inherits System.Windows.Forms.Form

    Private Sub FETCH_C_PRINTING_SALES()
        ' Reset drops the previous fill's tables, so Tables(0) below holds this query's result and
        ' not an earlier report's.
        v11DataSet.Reset()
        ' The typed user ID alone is matched, and an empty box selects every user. The picker
        ' values are written month first with their time (JET_DATE), and that time is part of the
        ' range bounds.
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbPRINTC WHERE fuserid LIKE '" & USER_PATTERN(cmbUserID.Text).Replace("'", "''") & "' and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "# ORDER BY fdate, ftime ASC"
        ' Fill opens a closed connection itself and closes it again afterwards, so no Open is
        ' needed here.
        v11DataAdapter.Fill(v11DataSet)
        Dim v11tbl As DataTable = v11DataSet.Tables(0)
        Dim nor As Integer
        nor = v11tbl.Rows.Count()
        ' With no matching rows nor is 0, and each array is declared with upper bound -1, which
        ' makes it empty. Both loops are then skipped, and only the tbOFFICE update runs, writing
        ' 0.
        Dim utFID(nor - 1) As String
        Dim utTC(nor - 1) As Double
        ' Int16 holds at most 32767, so a larger page count or type id raises OverflowException
        ' during the copy.
        Dim utPG(nor - 1) As Int16
        Dim utTY(nor - 1) As Int16
        Dim utNO(nor - 1) As String
        Dim utDA(nor - 1) As Date
        Dim utUID(nor - 1) As String
        Dim arrRnN(nor - 1) As Double
        Dim utTYN(nor - 1) As String
        Dim utDSC(nor - 1) As Double
        Dim utTAX(nor - 1) As Double
        Dim utNT(nor - 1) As Double
        Dim utTM(nor - 1) As Date
        Dim xZ As Integer
        Dim runtot1 As Double
        ' Every conversion happens in this loop, before any insert. A row whose numeric or date
        ' column is DBNull throws here, and nothing reaches rptPrintC. String columns that are
        ' DBNull become empty strings instead.
        For xZ = 0 To nor - 1
            utFID(xZ) = Convert.ToString(v11tbl.Rows(xZ)(0))
            utTC(xZ) = Convert.ToDouble(v11tbl.Rows(xZ)(1))
            utPG(xZ) = Convert.ToInt16(v11tbl.Rows(xZ)(2))
            utTY(xZ) = Convert.ToInt16(v11tbl.Rows(xZ)(3))
            utNO(xZ) = Convert.ToString(v11tbl.Rows(xZ)(4))
            utDA(xZ) = Convert.ToDateTime(v11tbl.Rows(xZ)(5))
            utUID(xZ) = Convert.ToString(v11tbl.Rows(xZ)(6))
            utDSC(xZ) = Convert.ToDouble(v11tbl.Rows(xZ)(7))
            utTAX(xZ) = Convert.ToDouble(v11tbl.Rows(xZ)(8))
            utNT(xZ) = Convert.ToDouble(v11tbl.Rows(xZ)(9))
            utTYN(xZ) = Convert.ToString(v11tbl.Rows(xZ)(10))
            ' Column 13 goes to ftime and column 6 goes to fuserid; keep the INSERT column list in
            ' step with these indexes.
            utTM(xZ) = Convert.ToDateTime(v11tbl.Rows(xZ)(13))

            ' arrRnN holds the cumulative net in the SELECT's date and time order. Nets of 10, 5.5
            ' and 4.5 give 10, 15.5 and 20, and the last entry is the total for the whole range.
            runtot1 += utNT(xZ)
            arrRnN(xZ) = runtot1
        Next
        Dim i As Integer
        For i = 0 To nor - 1
            ' Only the four text values get their apostrophes doubled. Numbers and dates go in as
            ' their default string form under the current culture, still wrapped in quotes, and
            ' the database converts them to the column types.
            v11DataAdapter.InsertCommand.CommandText = "INSERT INTO rptPrintC(fid,fprintc,fnoofpages,fprinttypeid,fnote,fdate,ftime,fuserid,fdiscount,ftax,fnettotal,ftypename,f_net)" & _
            "VALUES('" & utFID(i).Replace("'", "''") & "' , '" & utTC(i) & "', '" & utPG(i) & "', '" & utTY(i) & "', '" & utNO(i).Replace("'", "''") & "', '" & utDA(i) & "', '" & utTM(i) & "', '" & utUID(i).Replace("'", "''") & "', '" & utDSC(i) & "', '" & utTAX(i) & "', '" & utNT(i) & "', '" & utTYN(i).Replace("'", "''") & "', '" & arrRnN(i) & "')"
            ' Each insert gets its own open and close, so n rows cost n separate open and close
            ' cycles on the connection.
            v11Connection.Open()
            v11DataAdapter.InsertCommand.ExecuteNonQuery()
            v11Connection.Close()
        Next
        ' The header dates are stored as the raw picker values, not passed through JET_DATE, and
        ' nor equals the number of rows inserted above.
        v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbOFFICE SET f_norecords='" & nor & "', frpt_fromdate='" & dateFrom.Value & "', frpt_todate='" & dateTo.Value & "' WHERE f_id= 100"
        v11Connection.Open()
        v11DataAdapter.UpdateCommand.ExecuteNonQuery()
        v11Connection.Close()
    End Sub

    Private Sub FETCH_SCANNING_SALES()
        v11DataSet.Reset()
        ' This query has the same shape as the colour printing query, but it reads from tbSCAN.
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbSCAN WHERE fuserid LIKE '" & USER_PATTERN(cmbUserID.Text).Replace("'", "''") & "' and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "# ORDER BY fdate, ftime ASC"
        v11DataAdapter.Fill(v11DataSet)
        Dim v11tbl As DataTable = v11DataSet.Tables(0)
        Dim nor As Integer
        nor = v11tbl.Rows.Count()
        Dim utFID(nor - 1) As String
        Dim utTC(nor - 1) As Double
        Dim utPG(nor - 1) As Int16
        Dim utTY(nor - 1) As Int16
        Dim utNO(nor - 1) As String
        Dim utDA(nor - 1) As Date
        Dim utUID(nor - 1) As String
        Dim arrRnN(nor - 1) As Double
        Dim utTYN(nor - 1) As String
        Dim utDSC(nor - 1) As Double
        Dim utTAX(nor - 1) As Double
        Dim utNT(nor - 1) As Double
        Dim utTM(nor - 1) As Date
        Dim xZ As Integer
        Dim runtot1 As Double

        ' Column positions match tbPRINTC: net at 9, type name at 10 and time at 13.
        For xZ = 0 To nor - 1
            utFID(xZ) = Convert.ToString(v11tbl.Rows(xZ)(0))
            utTC(xZ) = Convert.ToDouble(v11tbl.Rows(xZ)(1))
            utPG(xZ) = Convert.ToInt16(v11tbl.Rows(xZ)(2))
            utTY(xZ) = Convert.ToInt16(v11tbl.Rows(xZ)(3))
            utNO(xZ) = Convert.ToString(v11tbl.Rows(xZ)(4))
            utDA(xZ) = Convert.ToDateTime(v11tbl.Rows(xZ)(5))
            utUID(xZ) = Convert.ToString(v11tbl.Rows(xZ)(6))
            utDSC(xZ) = Convert.ToDouble(v11tbl.Rows(xZ)(7))
            utTAX(xZ) = Convert.ToDouble(v11tbl.Rows(xZ)(8))
            utNT(xZ) = Convert.ToDouble(v11tbl.Rows(xZ)(9))
            ' The running total is taken before the type name is read; the order inside this loop
            ' does not change any value.
            runtot1 += utNT(xZ)
            utTYN(xZ) = Convert.ToString(v11tbl.Rows(xZ)(10))
            utTM(xZ) = Convert.ToDateTime(v11tbl.Rows(xZ)(13))
            arrRnN(xZ) = runtot1
        Next
        Dim i As Integer
        For i = 0 To nor - 1
            ' The target columns differ from rptPrintC only in the names fscan and fscantypeid,
            ' and the values are in the same order.
            v11DataAdapter.InsertCommand.CommandText = "INSERT INTO rptScan(fid,fscan,fnoofpages,fscantypeid,fnote,fdate,ftime,fuserid,fdiscount,ftax,fnettotal,ftypename,f_net)" & _
            "VALUES('" & utFID(i).Replace("'", "''") & "' , '" & utTC(i) & "', '" & utPG(i) & "', '" & utTY(i) & "', '" & utNO(i).Replace("'", "''") & "', '" & utDA(i) & "', '" & utTM(i) & "', '" & utUID(i).Replace("'", "''") & "', '" & utDSC(i) & "', '" & utTAX(i) & "', '" & utNT(i) & "', '" & utTYN(i).Replace("'", "''") & "', '" & arrRnN(i) & "')"
            v11Connection.Open()
            v11DataAdapter.InsertCommand.ExecuteNonQuery()
            v11Connection.Close()
        Next
        ' This overwrites whatever the previous report run stored in the same tbOFFICE row.
        v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbOFFICE SET f_norecords='" & nor & "', frpt_fromdate='" & dateFrom.Value & "', frpt_todate='" & dateTo.Value & "' WHERE f_id= 100"
        v11Connection.Open()
        v11DataAdapter.UpdateCommand.ExecuteNonQuery()
        v11Connection.Close()
    End Sub

    Private Sub FETCH_TS_SALES()
        v11DataSet.Reset()
        ' tbTYPESETTING is filtered and ordered like the other two tables, so its running total
        ' also follows date, then time.
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbTYPESETTING WHERE fuserid LIKE '" & USER_PATTERN(cmbUserID.Text).Replace("'", "''") & "' and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "# ORDER BY fdate,ftime ASC"
        v11DataAdapter.Fill(v11DataSet)
        Dim v11tbl As DataTable = v11DataSet.Tables(0)
        Dim nor As Integer
        nor = v11tbl.Rows.Count()
        Dim utFID(nor - 1) As String
        Dim utTC(nor - 1) As Double
        Dim utPG(nor - 1) As Int16
        Dim utTY(nor - 1) As Int16
        Dim utNO(nor - 1) As String
        Dim utDA(nor - 1) As Date
        Dim utUID(nor - 1) As String
        Dim arrRnN(nor - 1) As Double
        Dim utTYN(nor - 1) As String
        Dim utDSC(nor - 1) As Double
        Dim utTAX(nor - 1) As Double
        Dim utNT(nor - 1) As Double
        Dim utTM(nor - 1) As Date
        Dim xZ As Integer
        Dim runtot1 As Double

        ' Typesetting reads the same column positions as printing and scanning.
        For xZ = 0 To nor - 1
            utFID(xZ) = Convert.ToString(v11tbl.Rows(xZ)(0))
            utTC(xZ) = Convert.ToDouble(v11tbl.Rows(xZ)(1))
            utPG(xZ) = Convert.ToInt16(v11tbl.Rows(xZ)(2))
            utTY(xZ) = Convert.ToInt16(v11tbl.Rows(xZ)(3))
            utNO(xZ) = Convert.ToString(v11tbl.Rows(xZ)(4))
            utDA(xZ) = Convert.ToDateTime(v11tbl.Rows(xZ)(5))
            utUID(xZ) = Convert.ToString(v11tbl.Rows(xZ)(6))
            utDSC(xZ) = Convert.ToDouble(v11tbl.Rows(xZ)(7))
            utTAX(xZ) = Convert.ToDouble(v11tbl.Rows(xZ)(8))
            utNT(xZ) = Convert.ToDouble(v11tbl.Rows(xZ)(9))
            utTM(xZ) = Convert.ToDateTime(v11tbl.Rows(xZ)(13))
            runtot1 += utNT(xZ)
            arrRnN(xZ) = runtot1
            utTYN(xZ) = Convert.ToString(v11tbl.Rows(xZ)(10))
        Next
        Dim i As Integer
        For i = 0 To nor - 1
            ' Writes the same thirteen values to rptTypesetting, in the same order as the other
            ' reports.
            v11DataAdapter.InsertCommand.CommandText = "INSERT INTO rptTypesetting(fid,ftypesetting,fnoofpages,ftypesettingtypeid,fnote,fdate,ftime,fuserid,fdiscount,ftax,fnettotal,ftypename,f_net)" & _
            "VALUES('" & utFID(i).Replace("'", "''") & "' , '" & utTC(i) & "', '" & utPG(i) & "', '" & utTY(i) & "', '" & utNO(i).Replace("'", "''") & "', '" & utDA(i) & "', '" & utTM(i) & "', '" & utUID(i).Replace("'", "''") & "', '" & utDSC(i) & "', '" & utTAX(i) & "', '" & utNT(i) & "', '" & utTYN(i).Replace("'", "''") & "', '" & arrRnN(i) & "')"
            v11Connection.Open()
            v11DataAdapter.InsertCommand.ExecuteNonQuery()
            v11Connection.Close()
        Next
        ' f_id 100 is the single row that every report in this class updates.
        v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbOFFICE SET f_norecords='" & nor & "', frpt_fromdate='" & dateFrom.Value & "', frpt_todate='" & dateTo.Value & "' WHERE f_id= 100"
        v11Connection.Open()
        v11DataAdapter.UpdateCommand.ExecuteNonQuery()
        v11Connection.Close()
    End Sub

    Private Sub FETCH_MYSHOP_SALES()
        v11DataSet.Reset()
        ' The comparisons use the exact combo text. Any other text, including an empty box, falls
        ' to the last branch and takes receipts and invoices together.
        If cmbSelectReport.Text = "My Shop with Receipts" Then
            v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbMyShop WHERE fuserid LIKE '" & USER_PATTERN(cmbUserID.Text).Replace("'", "''") & "' and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "# and finvoice = 'No' ORDER BY fdate, ftime ASC"
        ElseIf cmbSelectReport.Text = "My Shop with Invoices" Then
            v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbMyShop WHERE fuserid LIKE '" & USER_PATTERN(cmbUserID.Text).Replace("'", "''") & "' and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "# and finvoice = 'Yes' ORDER BY fdate, ftime ASC"
        Else
            v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbMyShop WHERE fuserid LIKE '" & USER_PATTERN(cmbUserID.Text).Replace("'", "''") & "' and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "# ORDER BY fdate, ftime ASC"
        End If
        v11DataAdapter.Fill(v11DataSet)
        Dim v11tbl As DataTable = v11DataSet.Tables(0)
        Dim nor As Integer
        nor = v11tbl.Rows.Count()
        Dim utFID(nor - 1) As String
        Dim utTC(nor - 1) As Double
        Dim utPG(nor - 1) As Int16
        Dim utTY(nor - 1) As Int16
        Dim utNO(nor - 1) As String
        Dim utDA(nor - 1) As Date
        Dim utUID(nor - 1) As String
        Dim arrRnN(nor - 1) As Double
        Dim utTYN(nor - 1) As String
        Dim utDSC(nor - 1) As Double
        Dim utTAX(nor - 1) As Double
        Dim utNT(nor - 1) As Double
        Dim utTM(nor - 1) As Date
        Dim xZ As Integer
        Dim runtot1 As Double
        ' Both filtered queries and the unfiltered one return the same columns, so this copy loop
        ' serves all three.
        For xZ = 0 To nor - 1
            utFID(xZ) = Convert.ToString(v11tbl.Rows(xZ)(0))
            utTC(xZ) = Convert.ToDouble(v11tbl.Rows(xZ)(1))
            utPG(xZ) = Convert.ToInt16(v11tbl.Rows(xZ)(2))
            utTY(xZ) = Convert.ToInt16(v11tbl.Rows(xZ)(3))
            utNO(xZ) = Convert.ToString(v11tbl.Rows(xZ)(4))
            utDA(xZ) = Convert.ToDateTime(v11tbl.Rows(xZ)(5))
            utUID(xZ) = Convert.ToString(v11tbl.Rows(xZ)(6))
            utDSC(xZ) = Convert.ToDouble(v11tbl.Rows(xZ)(7))
            utTAX(xZ) = Convert.ToDouble(v11tbl.Rows(xZ)(8))
            utNT(xZ) = Convert.ToDouble(v11tbl.Rows(xZ)(9))
            ' Unlike the other three tables, tbMyShop's time comes from column 14 and its type
            ' name from column 11, and column 10 is not copied. A change to tbMyShop's layout must
            ' move these indexes.
            utTM(xZ) = Convert.ToDateTime(v11tbl.Rows(xZ)(14))
            runtot1 += utNT(xZ)
            arrRnN(xZ) = runtot1
            utTYN(xZ) = Convert.ToString(v11tbl.Rows(xZ)(11))
        Next
        Dim i As Integer
        For i = 0 To nor - 1
            ' famt and fitems receive the values read from columns 1 and 2, which share the arrays
            ' used for amount and page count in the other reports.
            v11DataAdapter.InsertCommand.CommandText = "INSERT INTO rptMyShop(fid,famt,fitems,ftypeid,fnote,fdate,ftime,fuserid,fdiscount,ftax,fnettotal,ftypename,f_net)" & _
            "VALUES('" & utFID(i).Replace("'", "''") & "' , '" & utTC(i) & "', '" & utPG(i) & "', '" & utTY(i) & "', '" & utNO(i).Replace("'", "''") & "', '" & utDA(i) & "', '" & utTM(i) & "', '" & utUID(i).Replace("'", "''") & "', '" & utDSC(i) & "', '" & utTAX(i) & "', '" & utNT(i) & "', '" & utTYN(i).Replace("'", "''") & "', '" & arrRnN(i) & "')"
            v11Connection.Open()
            v11DataAdapter.InsertCommand.ExecuteNonQuery()
            v11Connection.Close()
        Next
        ' The record count and date range are written for the shop report in the same way as for
        ' the others, whichever invoice filter was used.
        v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbOFFICE SET f_norecords='" & nor & "', frpt_fromdate='" & dateFrom.Value & "', frpt_todate='" & dateTo.Value & "' WHERE f_id= 100"
        v11Connection.Open()
        v11DataAdapter.UpdateCommand.ExecuteNonQuery()
        v11Connection.Close()
    End Sub
End Class
