' Totals report figures for one user pattern and one date range, inclusive at both ends. Each
' function runs a single-column SELECT against one or more tables through the form's shared
' v11DataAdapter and v11DataSet. It then sums that column row by row into a form-level field,
' which it also returns. Every query has the same three "?" markers, so AddFilterParameters
' supplies user, from-date and to-date from the form's controls for each one. Because the adapter,
' its command and the data set are shared, each query runs strictly in turn: Reset, set
' CommandText, add parameters, Fill, read Tables(0). Only getServicesTax and getMiscellaneousTax
' zero their field first; the others add onto whatever their field already holds.
Imports System.Data.OleDb

Partial Public Class frmReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the filter parameters for whatever CommandText is currently set on the shared select
    ''' command, so callers set the text first and call this just before each Fill.
    ''' </summary>
    Private Sub AddFilterParameters()
        ' Clearing first means the command always carries exactly three parameters, however many
        ' queries ran before on the same adapter.
        v11DataAdapter.SelectCommand.Parameters.Clear()
        ' OLE DB binds "?" markers by position, not by name, so these three Adds must stay in the
        ' order the WHERE clauses use: user, then from-date, then to-date. Choosing "7" matches id
        ' "7" alone, not "17" or "107"; no choice gives "%", every user.
        v11DataAdapter.SelectCommand.Parameters.Add("?", OleDbType.VarWChar).Value = USER_PATTERN(cmbUserID.Text)
        ' Both dates are bound as OleDbType.Date and compared with >= and <=, so rows dated
        ' exactly on either bound are included.
        v11DataAdapter.SelectCommand.Parameters.Add("?", OleDbType.Date).Value = dateFrom.Value
        v11DataAdapter.SelectCommand.Parameters.Add("?", OleDbType.Date).Value = dateTo.Value
    End Sub

    ''' <summary>
    ''' Sums ftax over eight tables: CYBER, PRINTBW, PRINTC, SCAN, TYPESETTING, BINDING, LAMINATE
    ''' and PHOTOCOPY. For example, CYBER rows of 2.5 and 1.0 plus one PRINTBW row of 3.0, with the
    ''' other tables empty, give 6.5.
    ''' </summary>
    Private Function getServicesTax() As Double

        ' Fill writes to the default table name, so without Reset this query's rows would be
        ' appended to the previous query's table and Tables(0) would count both sets.
        v11DataSet.Reset()
        'CYBER
        v11DataAdapter.SelectCommand.CommandText = "SELECT ftax FROM tbCYBER WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        ' Fill opens the adapter's connection itself when it is closed and closes it again
        ' afterwards.
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        ' Leaves the shared command with no parameters once this fill has run.
        v11DataAdapter.SelectCommand.Parameters.Clear()
        ' After one Reset and one Fill, Tables(0) holds only this query's rows.
        Dim dt1 As DataTable = v11DataSet.Tables(0)
        Dim rws1 As Integer = dt1.Rows.Count
        Dim idx1 As Integer
        ' Zeroed before the first loop, so calling this twice gives the same total rather than a
        ' running one.
        fservicetax = 0
        For idx1 = 0 To rws1 - 1
            fservicetax += Convert.ToDouble(dt1.Rows(idx1).Item(0))
        Next
        'PRINTBW
        v11DataSet.Reset()
        ' Each later block repeats the same steps with only the table name changed. Adding another
        ' table means keeping the order Reset, CommandText, AddFilterParameters, Fill, then
        ' reading Tables(0).
        v11DataAdapter.SelectCommand.CommandText = "SELECT ftax FROM tbPRINTBW WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt2 As DataTable = v11DataSet.Tables(0)
        Dim rws2 As Integer = dt2.Rows.Count
        Dim idx2 As Integer
        For idx2 = 0 To rws2 - 1
            fservicetax += Convert.ToDouble(dt2.Rows(idx2).Item(0))
        Next
        v11DataSet.Reset()
        'PRINTC
        v11DataAdapter.SelectCommand.CommandText = "SELECT ftax FROM tbPRINTC WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt3 As DataTable = v11DataSet.Tables(0)
        Dim rws3 As Integer = dt3.Rows.Count
        Dim idx3 As Integer
        For idx3 = 0 To rws3 - 1
            fservicetax += Convert.ToDouble(dt3.Rows(idx3).Item(0))
        Next
        'SCAN
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT ftax FROM tbSCAN WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt4 As DataTable = v11DataSet.Tables(0)
        Dim rws4 As Integer = dt4.Rows.Count
        Dim idx4 As Integer
        For idx4 = 0 To rws4 - 1
            fservicetax += Convert.ToDouble(dt4.Rows(idx4).Item(0))
        Next
        'TYPESETTING
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT ftax FROM tbTYPESETTING WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt5 As DataTable = v11DataSet.Tables(0)
        Dim rws5 As Integer = dt5.Rows.Count
        Dim idx5 As Integer
        For idx5 = 0 To rws5 - 1
            fservicetax += Convert.ToDouble(dt5.Rows(idx5).Item(0))
        Next
        'BINDING
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT ftax FROM tbBINDING WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt6 As DataTable = v11DataSet.Tables(0)
        Dim rws6 As Integer = dt6.Rows.Count
        Dim idx6 As Integer
        For idx6 = 0 To rws6 - 1
            fservicetax += Convert.ToDouble(dt6.Rows(idx6).Item(0))
        Next
        'LAMINATE
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT ftax FROM tbLAMINATE WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt7 As DataTable = v11DataSet.Tables(0)
        Dim rws7 As Integer = dt7.Rows.Count
        Dim idx7 As Integer
        For idx7 = 0 To rws7 - 1
            fservicetax += Convert.ToDouble(dt7.Rows(idx7).Item(0))
        Next
        'PHOTOCOPY
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT ftax FROM tbPHOTOCOPY WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt8 As DataTable = v11DataSet.Tables(0)
        Dim rws8 As Integer = dt8.Rows.Count
        Dim idx8 As Integer
        For idx8 = 0 To rws8 - 1
            fservicetax += Convert.ToDouble(dt8.Rows(idx8).Item(0))
        Next

        ' The result is the sum over all eight tables, with no rounding applied.
        Return fservicetax
    End Function

    ''' <summary>
    ''' Sums fnoofpages from only PRINTBW, PRINTC and PHOTOCOPY. fA4sheets is not zeroed here, so
    ''' the total builds on whatever the field held before the call.
    ''' </summary>
    Private Function getservicesA4sheets() As Integer

        v11DataSet.Reset()
        'PRINTBW
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnoofpages FROM tbPRINTBW WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt As DataTable = v11DataSet.Tables(0)
        Dim rws As Integer = dt.Rows.Count
        Dim idx As Integer
        For idx = 0 To rws - 1
            ' Each page count is converted with Convert.ToInt64 before it is added, and a NULL
            ' count throws InvalidCastException.
            fA4sheets += Convert.ToInt64(dt.Rows(idx).Item(0))
        Next
        v11DataSet.Reset()
        'PRINTC
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnoofpages FROM tbPRINTC WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt1 As DataTable = v11DataSet.Tables(0)
        Dim rws1 As Integer = dt1.Rows.Count
        Dim idx1 As Integer
        For idx1 = 0 To rws1 - 1
            fA4sheets += Convert.ToInt64(dt1.Rows(idx1).Item(0))
        Next
        'PHOTOCOPY
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnoofpages FROM tbPHOTOCOPY WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt2 As DataTable = v11DataSet.Tables(0)
        Dim rws2 As Integer = dt2.Rows.Count
        Dim idx2 As Integer
        For idx2 = 0 To rws2 - 1
            fA4sheets += Convert.ToInt64(dt2.Rows(idx2).Item(0))
        Next

        ' CInt throws OverflowException when the accumulated total lies outside Integer's range.
        Return CInt(fA4sheets)
    End Function

    ''' <summary>
    ''' Sums fnettotal over the same eight tables as getServicesTax. fservices is not zeroed, so if
    ''' it already holds 10 and the tables total 40, the call returns 50.
    ''' </summary>
    Private Function getServices() As Double

        v11DataSet.Reset()
        'CYBER
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal FROM tbCYBER WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt1 As DataTable = v11DataSet.Tables(0)
        Dim rws1 As Integer = dt1.Rows.Count
        Dim idx1 As Integer
        For idx1 = 0 To rws1 - 1
            fservices += Convert.ToDouble(dt1.Rows(idx1).Item(0))
        Next
        'PRINTBW
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal FROM tbPRINTBW WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt2 As DataTable = v11DataSet.Tables(0)
        Dim rws2 As Integer = dt2.Rows.Count
        Dim idx2 As Integer
        For idx2 = 0 To rws2 - 1
            fservices += Convert.ToDouble(dt2.Rows(idx2).Item(0))
        Next
        v11DataSet.Reset()
        'PRINTC
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal FROM tbPRINTC WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt3 As DataTable = v11DataSet.Tables(0)
        Dim rws3 As Integer = dt3.Rows.Count
        Dim idx3 As Integer
        For idx3 = 0 To rws3 - 1
            fservices += Convert.ToDouble(dt3.Rows(idx3).Item(0))
        Next
        'SCAN
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal FROM tbSCAN WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt4 As DataTable = v11DataSet.Tables(0)
        Dim rws4 As Integer = dt4.Rows.Count
        Dim idx4 As Integer
        For idx4 = 0 To rws4 - 1
            fservices += Convert.ToDouble(dt4.Rows(idx4).Item(0))
        Next
        'TYPESETTING
        v11DataSet.Reset()
        ' The doubled space before FROM makes no difference to the query.
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal  FROM tbTYPESETTING WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt5 As DataTable = v11DataSet.Tables(0)
        Dim rws5 As Integer = dt5.Rows.Count
        Dim idx5 As Integer
        For idx5 = 0 To rws5 - 1
            fservices += Convert.ToDouble(dt5.Rows(idx5).Item(0))
        Next
        'BINDING
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal FROM tbBINDING WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt6 As DataTable = v11DataSet.Tables(0)
        Dim rws6 As Integer = dt6.Rows.Count
        Dim idx6 As Integer
        For idx6 = 0 To rws6 - 1
            fservices += Convert.ToDouble(dt6.Rows(idx6).Item(0))
        Next
        'LAMINATE
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal FROM tbLAMINATE WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt7 As DataTable = v11DataSet.Tables(0)
        Dim rws7 As Integer = dt7.Rows.Count
        Dim idx7 As Integer
        For idx7 = 0 To rws7 - 1
            fservices += Convert.ToDouble(dt7.Rows(idx7).Item(0))
        Next
        'PHOTOCOPY
        v11DataSet.Reset()
        ' PHOTOCOPY is the last of the eight tables; the total returned below covers all of them.
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal FROM tbPHOTOCOPY WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt8 As DataTable = v11DataSet.Tables(0)
        Dim rws8 As Integer = dt8.Rows.Count
        Dim idx8 As Integer
        For idx8 = 0 To rws8 - 1
            fservices += Convert.ToDouble(dt8.Rows(idx8).Item(0))
        Next

        Return fservices
    End Function


    ''' <summary>
    ''' Sums fdiscount from tbMISCELLANEOUS into fmiscellaneousDiscount. The field is not zeroed
    ''' first, so the result includes any value it held before the call.
    ''' </summary>
    Private Function getMiscellaneousDiscount() As Double

        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fdiscount FROM tbMISCELLANEOUS WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt As DataTable = v11DataSet.Tables(0)
        Dim rws As Integer = dt.Rows.Count
        Dim idx As Integer
        For idx = 0 To rws - 1
            fmiscellaneousDiscount += Convert.ToDouble(dt.Rows(idx).Item(0))
        Next
        Return fmiscellaneousDiscount
    End Function

    ''' <summary>
    ''' Sums ftax from tbMISCELLANEOUS using the same three-marker filter. Unlike the discount and
    ''' net-total sums, this one zeroes its field before the loop.
    ''' </summary>
    Private Function getMiscellaneousTax() As Double

        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT ftax FROM tbMISCELLANEOUS WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt As DataTable = v11DataSet.Tables(0)
        Dim rws As Integer = dt.Rows.Count
        Dim idx As Integer
        fmiscellaneousTax = 0
        For idx = 0 To rws - 1
            fmiscellaneousTax += Convert.ToDouble(dt.Rows(idx).Item(0))
        Next
        Return fmiscellaneousTax
    End Function

    ''' <summary>
    ''' Sums fnettotal from tbMISCELLANEOUS into fmiscellaneous, building on the field's current
    ''' value.
    ''' </summary>
    Private Function getMiscellaneous() As Double

        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal FROM tbMISCELLANEOUS WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt As DataTable = v11DataSet.Tables(0)
        Dim rws As Integer = dt.Rows.Count
        Dim idx As Integer
        For idx = 0 To rws - 1
            fmiscellaneous += Convert.ToDouble(dt.Rows(idx).Item(0))
        Next
        Return fmiscellaneous
    End Function

    ''' <summary>
    ''' Sums fexpense from tbEXPENSE into fexpenses, building on the field's current value.
    ''' </summary>
    Private Function getExpenses() As Double

        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fexpense FROM tbEXPENSE WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt As DataTable = v11DataSet.Tables(0)
        Dim rws As Integer = dt.Rows.Count
        Dim idx As Integer
        For idx = 0 To rws - 1
            fexpenses += Convert.ToDouble(dt.Rows(idx).Item(0))
        Next
        Return fexpenses
    End Function

    Private Function getOtherexpenses() As Double

        v11DataSet.Reset()
        ' These columns are named f_USERID and f_DATE instead of fuserid and fdate. The markers
        ' still come in user, from-date, to-date order, so AddFilterParameters binds them
        ' unchanged.
        v11DataAdapter.SelectCommand.CommandText = "SELECT f_AMOUNT FROM tbOtherExpense WHERE f_USERID LIKE ? and f_DATE >= ? and f_DATE <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt As DataTable = v11DataSet.Tables(0)
        Dim rws As Integer = dt.Rows.Count
        Dim idx As Integer
        For idx = 0 To rws - 1
            fotherexpenses += Convert.ToDouble(dt.Rows(idx).Item(0))
        Next
        Return fotherexpenses
    End Function

    ''' <summary>
    ''' Sums f_AMOUNT from tbFixedAsset into ffixedassets, which is not zeroed first.
    ''' </summary>
    Private Function getFixedassets() As Double
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT f_AMOUNT FROM tbFixedAsset WHERE f_USERID LIKE ? and f_DATE >= ? and f_DATE <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt As DataTable = v11DataSet.Tables(0)
        Dim rws As Integer = dt.Rows.Count
        Dim idx As Integer
        For idx = 0 To rws - 1
            ' A NULL f_AMOUNT throws InvalidCastException here, and the rows already added stay in
            ' ffixedassets.
            ffixedassets += Convert.ToDouble(dt.Rows(idx).Item(0))
        Next
        Return ffixedassets
    End Function

    ''' <summary>
    ''' Sums f_AMOUNT from tbCurrentAsset into fcurrentassets, using the same f_USERID and f_DATE
    ''' filter as the other f_AMOUNT queries.
    ''' </summary>
    Private Function getCurrentassets() As Double
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT f_AMOUNT FROM tbCurrentAsset WHERE f_USERID LIKE ? and f_DATE >= ? and f_DATE <= ?"
        AddFilterParameters()
        Me.v11DataAdapter.Fill(Me.v11DataSet)
        v11DataAdapter.SelectCommand.Parameters.Clear()
        Dim dt As DataTable = v11DataSet.Tables(0)
        Dim rws As Integer = dt.Rows.Count
        Dim idx As Integer
        For idx = 0 To rws - 1
            ' The field keeps accumulating across calls, so a second call with the same filter
            ' returns double the table total.
            fcurrentassets += Convert.ToDouble(dt.Rows(idx).Item(0))
        Next
        Return fcurrentassets
    End Function
End Class
