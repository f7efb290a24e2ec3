' Builds a day-end summary for the user and date range chosen on the form, and stores it as one
' row of rptsummary. FETCH_SUMMARY runs a series of queries through the shared v11DataAdapter and
' v11DataSet, resetting the dataset before every Fill so Tables(0) holds only the latest result.
' It adds up per-service totals plus a running discount, tax and sheet count. SetSummaryFilter
' binds the user pattern and date bounds for each filtered query between setting its CommandText
' and calling Fill. Per-type breakdowns for shop stock, miscellaneous items and expenses become
' text lines that are combined into one report string and inserted, and the chosen range is then
' written to tbOFFICE.
Imports System.Data.OleDb

Partial Public Class frmReport
    Inherits Form

#Region "SUMMARY FOR DAY END"
    ''' <summary>
    ''' Works section by section, each with the same steps: set the SQL, bind the filter, fill, then
    ''' sum the columns of Tables(0) into the section total. The final insert and the tbOFFICE
    ''' update run only after every section has been summed.
    ''' </summary>
    Private Sub FETCH_SUMMARY()
        ' Double and Integer locals start at zero, so each += below builds a sum from nothing.
        ' disc and tax keep growing across every section that reads them, and psht does the same
        ' across the three page-counting sections.
        Dim cybertotal, printbwtotal, printctotal, scantotal, tstotal As Double
        Dim bindtotal, lamtotal, pctotal, misctotal, exptotal As Double
        Dim disc, tax As Double
        Dim psht As Integer
        Dim misctypestr, exptypestr, shopexstr, eodstr As String
        Dim pricetotal, shoptotal, stocksale, qty, no, misc, exp, total As Double
        Dim dt, dt1, dt4, dt5, dt5a, dt6, dt7, dt8, dt9, dt10, dt11, dt12, dt13, dt14, _
        dt15, dt16, dt17, dt18, dt20, dt21, dt22, dt23, dt24, dt25, dt26, dt28 As DataTable
        Dim row, row1, row2, row4, row5a, row5, row6, row7, row8, _
        row9, row10, row11, row12, row13, row14, row15, row16, row17, row18, row20, row21, row22, row23, row24, row25, row26, row28 As Integer
        Dim ftypeid() As Int16
        Dim myft() As Double
        Dim myftname() As String
        Dim i, j, k, y, n As Integer
        Dim dt2, dt3 As DataTable
        Dim fmisctypeid() As Int16
        Dim fmisctotal() As Double
        Dim fmiscname() As String
        Dim q, r, s As Integer
        Dim exptypeid() As Int16
        Dim exptotalss() As Double
        Dim exptypess() As String
        Dim dt19, dtser As DataTable
        ' These start as empty strings, not Nothing, because the insert calls Replace on them. If
        ' no type has a nonzero total, the loops never append, and Replace on Nothing would throw.
        misctypestr = ""
        exptypestr = ""
        shopexstr = ""
        ' Reset drops any table left from an earlier query. Without it, Fill could add rows to the
        ' existing table and Tables(0) would mix results.
        v11DataSet.Reset()
        ''MYSHOP TOTAL
        With v11DataAdapter.SelectCommand
            .CommandText = "SELECT fnettotal FROM tbMyShop WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        End With
        SetSummaryFilter()
        v11DataAdapter.Fill(v11DataSet)
        dtser = v11DataSet.Tables(0)
        row28 = dtser.Rows.Count
        ' shoptotal is the net total over all shop types together. The per-type figures below are
        ' computed separately.
        For n = 0 To row28 - 1
            shoptotal += Convert.ToDouble(dtser.Rows(n).Item(0))
        Next
        ''MYSHOP FINISHING TYPES
        v11DataSet.Reset()
        ' The DISTINCT query has no placeholders, so the three filter parameters left from the
        ' previous query are removed before it runs.
        v11DataAdapter.SelectCommand.Parameters.Clear()
        ' The id list is taken from the whole table with no user or date filter. A type with no
        ' sales in the range still gets an entry here; its total comes out as 0 and it is dropped
        ' from the text below.
        v11DataAdapter.SelectCommand.CommandText = "SELECT DISTINCT ftypeid FROM tbMyShop"
        v11DataAdapter.Fill(v11DataSet)
        dt21 = v11DataSet.Tables(0)
        row21 = dt21.Rows.Count
        ' New Int16(row21 - 1) {} creates row21 elements. With zero rows the bound is -1, which
        ' gives empty arrays, and every loop over them runs zero times.
        ftypeid = New Int16((row21 - 1)) {}
        myftname = New String((row21 - 1)) {}
        myft = New Double((row21 - 1)) {}
        For i = 0 To row21 - 1
            ftypeid(i) = Convert.ToInt16(dt21.Rows(i).Item(0))
        Next
        For j = 0 To row21 - 1
            v11DataSet.Reset()
            ' The id is joined into the SQL as a numeric literal. Rows(0) is read directly, so
            ' each id found in tbMyShop is expected to have a row in tbMyShopType.
            v11DataAdapter.SelectCommand.CommandText = "SELECT ftypename FROM tbMyShopType WHERE ftypeid = " & ftypeid(j)
            v11DataAdapter.Fill(v11DataSet)
            dt22 = v11DataSet.Tables(0)
            myftname(j) = Convert.ToString(dt22.Rows(0).Item(0))
        Next
        For y = 0 To row21 - 1
            v11DataSet.Reset()
            With v11DataAdapter.SelectCommand
                ' The type id sits as a literal between the user and date conditions. The ?
                ' placeholders therefore still appear in the order user, from, to, which is the
                ' order SetSummaryFilter adds its parameters.
                .CommandText = "SELECT fnettotal,fdiscount,ftax FROM tbMyShop WHERE fuserid LIKE ? and ftypeid= " & ftypeid(y) & " and fdate >= ? and fdate <= ?"
            End With
            SetSummaryFilter()
            v11DataAdapter.Fill(v11DataSet)
            dt23 = v11DataSet.Tables(0)
            row23 = dt23.Rows.Count
            ' pricetotal restarts for each type, but disc and tax are not reset, so shop discounts
            ' and taxes join the overall figures.
            pricetotal = 0
            For r = 0 To row23 - 1
                pricetotal += Convert.ToDouble(dt23.Rows(r).Item(0))
                disc += Convert.ToDouble(dt23.Rows(r).Item(1))
                tax += Convert.ToDouble(dt23.Rows(r).Item(2))
            Next
            myft(y) = pricetotal
        Next
        ' Example: if two types total 150.5 and 0, only the first is kept, giving "A = 150.50 "
        ' (trailing space included). The exact format depends on FormatNumber and the current
        ' locale.
        For k = 0 To row21 - 1
            If myft(k) <> 0 Then
                shopexstr = shopexstr & myftname(k) & " = " & FormatNumber(myft(k)) & " "
            End If
        Next

        ''CYBER CAFE TOTAL CHARGE
        v11DataSet.Reset()
        With v11DataAdapter.SelectCommand
            ' Cyber, scanning, typesetting, binding and laminating sections all follow one
            ' pattern: column 0 adds to the section total, and columns 1 and 2 add to the shared
            ' disc and tax.
            .CommandText = "SELECT fnettotal,fdiscount,ftax FROM tbCYBER WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        End With
        SetSummaryFilter()
        v11DataAdapter.Fill(v11DataSet)
        dt = v11DataSet.Tables(0)
        row = dt.Rows.Count
        For k = 0 To row - 1
            cybertotal += Convert.ToDouble(dt.Rows(k).Item(0))
            disc += Convert.ToDouble(dt.Rows(k).Item(1))
            tax += Convert.ToDouble(dt.Rows(k).Item(2))
        Next

        ''B/W PRINTING TOTAL CHARGE
        v11DataSet.Reset()
        With v11DataAdapter.SelectCommand
            ' The B/W, colour and photocopy queries also select fnoofpages as column 3, which
            ' feeds the sheet count.
            .CommandText = "SELECT fnettotal,fdiscount,ftax, fnoofpages FROM tbPRINTBW WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        End With
        SetSummaryFilter()
        v11DataAdapter.Fill(v11DataSet)
        dt1 = v11DataSet.Tables(0)
        row1 = dt1.Rows.Count
        For k = 0 To row1 - 1
            printbwtotal += Convert.ToDouble(dt1.Rows(k).Item(0))
            ' Each row's page count is converted to Int16 and added to the Integer psht, which
            ' sums sheets over all three printing sections.
            psht += Convert.ToInt16(dt1.Rows(k).Item(3))
            disc += Convert.ToDouble(dt1.Rows(k).Item(1))
            tax += Convert.ToDouble(dt1.Rows(k).Item(2))
        Next

        ''C PRINTING TOTAL CHARGE
        v11DataSet.Reset()
        With v11DataAdapter.SelectCommand
            .CommandText = "SELECT fnettotal,fdiscount,ftax, fnoofpages FROM tbPRINTC WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        End With
        SetSummaryFilter()
        v11DataAdapter.Fill(v11DataSet)
        dt4 = v11DataSet.Tables(0)
        row4 = dt4.Rows.Count
        For k = 0 To row4 - 1
            printctotal += Convert.ToDouble(dt4.Rows(k).Item(0))
            psht += Convert.ToInt16(dt4.Rows(k).Item(3))
            disc += Convert.ToDouble(dt4.Rows(k).Item(1))
            tax += Convert.ToDouble(dt4.Rows(k).Item(2))
        Next

        ''SCANNING TOTAL CHARGE
        v11DataSet.Reset()
        With v11DataAdapter.SelectCommand
            .CommandText = "SELECT fnettotal,fdiscount,ftax FROM tbSCAN WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        End With
        SetSummaryFilter()
        v11DataAdapter.Fill(v11DataSet)
        dt7 = v11DataSet.Tables(0)
        row7 = dt7.Rows.Count
        For k = 0 To row7 - 1
            scantotal += Convert.ToDouble(dt7.Rows(k).Item(0))
            disc += Convert.ToDouble(dt7.Rows(k).Item(1))
            tax += Convert.ToDouble(dt7.Rows(k).Item(2))
        Next

        ''TYPE SETTING TOTAL CHARGE
        v11DataSet.Reset()
        With v11DataAdapter.SelectCommand
            .CommandText = "SELECT fnettotal,fdiscount,ftax FROM tbTYPESETTING WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        End With
        SetSummaryFilter()
        v11DataAdapter.Fill(v11DataSet)
        dt11 = v11DataSet.Tables(0)
        row11 = dt11.Rows.Count
        For k = 0 To row11 - 1
            tstotal += Convert.ToDouble(dt11.Rows(k).Item(0))
            disc += Convert.ToDouble(dt11.Rows(k).Item(1))
            tax += Convert.ToDouble(dt11.Rows(k).Item(2))
        Next

        ''BINDING TOTAL CHARGE
        v11DataSet.Reset()
        With v11DataAdapter.SelectCommand
            .CommandText = "SELECT fnettotal,fdiscount,ftax FROM tbBINDING WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        End With
        SetSummaryFilter()
        v11DataAdapter.Fill(v11DataSet)
        dt5 = v11DataSet.Tables(0)
        row5 = dt5.Rows.Count
        For k = 0 To row5 - 1
            bindtotal += Convert.ToDouble(dt5.Rows(k).Item(0))
            disc += Convert.ToDouble(dt5.Rows(k).Item(1))
            tax += Convert.ToDouble(dt5.Rows(k).Item(2))
        Next

        ''LAMINATE TOTAL CHARGE
        v11DataSet.Reset()
        With v11DataAdapter.SelectCommand
            .CommandText = "SELECT fnettotal,fdiscount,ftax FROM tbLAMINATE WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        End With
        SetSummaryFilter()
        v11DataAdapter.Fill(v11DataSet)
        dt6 = v11DataSet.Tables(0)
        row6 = dt6.Rows.Count
        For k = 0 To row6 - 1
            lamtotal += Convert.ToDouble(dt6.Rows(k).Item(0))
            disc += Convert.ToDouble(dt6.Rows(k).Item(1))
            tax += Convert.ToDouble(dt6.Rows(k).Item(2))
        Next

        ''PHOTOCOPY TOTAL CHARGE
        v11DataSet.Reset()
        With v11DataAdapter.SelectCommand
            .CommandText = "SELECT fnettotal,fdiscount,ftax, fnoofpages FROM tbPHOTOCOPY WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        End With
        SetSummaryFilter()
        v11DataAdapter.Fill(v11DataSet)
        dt8 = v11DataSet.Tables(0)
        row8 = dt8.Rows.Count
        For k = 0 To row8 - 1
            pctotal += Convert.ToDouble(dt8.Rows(k).Item(0))
            psht += Convert.ToInt16(dt8.Rows(k).Item(3))
            disc += Convert.ToDouble(dt8.Rows(k).Item(1))
            tax += Convert.ToDouble(dt8.Rows(k).Item(2))
        Next

        ''MISCELLANEOUS TOTAL CHARGES
        v11DataSet.Reset()
        With v11DataAdapter.SelectCommand
            ' Only the net total is read here. Miscellaneous discount and tax are gathered in the
            ' per-item loop further down, so they are counted once.
            .CommandText = "SELECT fnettotal FROM tbMISCELLANEOUS WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        End With
        SetSummaryFilter()
        v11DataAdapter.Fill(v11DataSet)
        dt15 = v11DataSet.Tables(0)
        row15 = dt15.Rows.Count
        For k = 0 To row15 - 1
            misctotal += Convert.ToDouble(dt15.Rows(k).Item(0))
        Next

        '' EXPENSE TOTAL CHARGES
        v11DataSet.Reset()
        With v11DataAdapter.SelectCommand
            ' Expense rows carry a single amount, so this section adds nothing to disc or tax.
            .CommandText = "SELECT fexpense FROM tbEXPENSE WHERE fuserid LIKE ? and fdate >= ? and fdate <= ?"
        End With
        SetSummaryFilter()
        v11DataAdapter.Fill(v11DataSet)
        dt2 = v11DataSet.Tables(0)
        row2 = dt2.Rows.Count
        For k = 0 To row2 - 1
            exptotal += Convert.ToDouble(dt2.Rows(k).Item(0))
        Next

        ''MISCELLANEOUS TOTAL ITEM CHARGE
        v11DataSet.Reset()
        ' As with shop types, the stale filter parameters are cleared before the unfiltered
        ' DISTINCT query.
        v11DataAdapter.SelectCommand.Parameters.Clear()
        v11DataAdapter.SelectCommand.CommandText = "SELECT DISTINCT fmiscitemid FROM tbMISCELLANEOUS"
        v11DataAdapter.Fill(v11DataSet)
        dt5a = v11DataSet.Tables(0)
        row5a = dt5a.Rows.Count
        fmisctypeid = New Int16((row5a - 1)) {}
        fmiscname = New String((row5a - 1)) {}
        fmisctotal = New Double((row5a - 1)) {}

        For i = 0 To row5a - 1
            fmisctypeid(i) = Convert.ToInt16(dt5a.Rows(i).Item(0))
        Next
        For j = 0 To row5a - 1
            v11DataSet.Reset()
            ' The name lookup reads Rows(0) directly, so each item id in tbMISCELLANEOUS is
            ' expected to appear in tbMISCELLANEOUSTYPE.
            v11DataAdapter.SelectCommand.CommandText = "SELECT fmisc FROM tbMISCELLANEOUSTYPE WHERE fmiscitemid = " & fmisctypeid(j)
            v11DataAdapter.Fill(v11DataSet)
            dt20 = v11DataSet.Tables(0)
            fmiscname(j) = Convert.ToString(dt20.Rows(0).Item(0))
        Next
        For i = 0 To row5a - 1
            v11DataSet.Reset()
            With v11DataAdapter.SelectCommand
                ' Same placeholder order as the shop query: user, then the literal item id, then
                ' the two dates.
                .CommandText = "SELECT fnettotal,fdiscount,ftax FROM tbMISCELLANEOUS WHERE fuserid LIKE ? and fmiscitemid= " & fmisctypeid(i) & " and fdate >= ? and fdate <= ?"
            End With
            SetSummaryFilter()
            v11DataAdapter.Fill(v11DataSet)
            dt17 = v11DataSet.Tables(0)
            row17 = dt17.Rows.Count
            ' misc restarts per item, while disc and tax keep accumulating.
            misc = 0
            For r = 0 To row17 - 1
                misc = misc + Convert.ToDouble(dt17.Rows(r).Item(0))
                disc += Convert.ToDouble(dt17.Rows(r).Item(1))
                tax += Convert.ToDouble(dt17.Rows(r).Item(2))
            Next
            fmisctotal(i) = misc
        Next
        ' Items whose filtered total is exactly 0 are left out of misctypestr, so only items with
        ' activity in the range appear.
        For c = 0 To row5a - 1
            If (fmisctotal(c)) <> 0 Then
                misctypestr = misctypestr & fmiscname(c) & " = " & FormatNumber(fmisctotal(c)) & " "
            End If
        Next

        ''EXPENSE TOTAL ITEM CHARGE
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.Parameters.Clear()
        v11DataAdapter.SelectCommand.CommandText = "SELECT DISTINCT fexpensetypeid FROM tbEXPENSE"
        v11DataAdapter.Fill(v11DataSet)
        dt18 = v11DataSet.Tables(0)
        row18 = dt18.Rows.Count
        exptypeid = New Int16((row18 - 1)) {}
        exptypess = New String((row18 - 1)) {}
        exptotalss = New Double((row18 - 1)) {}
        For i = 0 To row18 - 1
            exptypeid(i) = Convert.ToInt16(dt18.Rows(i).Item(0))
        Next
        For j = 0 To row18 - 1
            v11DataSet.Reset()
            ' Each expense type id is expected to have a name row in tbEXPENSETYPE, and Rows(0) is
            ' read directly.
            v11DataAdapter.SelectCommand.CommandText = "SELECT fexpense FROM tbEXPENSETYPE WHERE fexpensetypeid = " & exptypeid(j)
            v11DataAdapter.Fill(v11DataSet)
            dt19 = v11DataSet.Tables(0)
            exptypess(j) = Convert.ToString(dt19.Rows(0).Item(0))
        Next
        For i = 0 To row18 - 1
            v11DataSet.Reset()
            With v11DataAdapter.SelectCommand
                .CommandText = "SELECT fexpense FROM tbEXPENSE WHERE fuserid LIKE ? and fexpensetypeid= " & exptypeid(i) & " and fdate >= ? and fdate <= ?"
            End With
            SetSummaryFilter()
            v11DataAdapter.Fill(v11DataSet)
            dt16 = v11DataSet.Tables(0)
            row16 = dt16.Rows.Count
            ' exp restarts per type. These per-type sums split the same rows that exptotal counted
            ' as a whole.
            exp = 0
            For r = 0 To row16 - 1
                exp = exp + Convert.ToDouble(dt16.Rows(r).Item(0))
            Next
            exptotalss(i) = exp
        Next
        ' Types with a zero total are skipped, just as for shop types and miscellaneous items.
        For c = 0 To row18 - 1
            If (exptotalss(c)) <> 0 Then
                exptypestr = exptypestr & exptypess(c) & " = " & FormatNumber(exptotalss(c)) & " "
            End If
        Next

        ''EOD STRING SETTING
        eodstr = vbCrLf & vbCrLf & "EXPENSE DETAILS" & vbCrLf & _
                    "----------------------------------------------------------------------------------------------------------------------------" _
                 & vbCrLf & vbCrLf & exptypestr & _
                 vbCrLf & vbCrLf & "STOCK SALES" & vbCrLf & _
                    "----------------------------------------------------------------------------------------------------------------------------" & vbCrLf & vbCrLf & shopexstr & _
                 vbCrLf & vbCrLf & "MISCELLANEOUS DETAILS" & vbCrLf & _
                    "----------------------------------------------------------------------------------------------------------------------------" & vbCrLf & vbCrLf & misctypestr
        ''EOD TABLE INSERT
        With v11DataAdapter.InsertCommand
            ' Most totals pass through FormatNumber, while cybertotal and shoptotal go in as their
            ' default string form. Text fields have each single quote doubled, so a name
            ' containing an apostrophe stays inside its SQL literal. The fmyshoptype column
            ' receives the combined eodstr text.
            .CommandText = "INSERT INTO rptsummary(fcyber,fprtbw,fprtc,fscan,fts,fbind,flam,fpc,fmisc,fexp,fdiscount,ftax,fsheets,fmisctype,fmyshop,fmyshoptype,fexptype)VALUES('" & cybertotal & "' , '" & FormatNumber(printbwtotal) & "', '" & FormatNumber(printctotal) & "', '" & FormatNumber(scantotal) & "', '" & FormatNumber(tstotal) & "', '" & FormatNumber(bindtotal) & "', '" & FormatNumber(lamtotal) & "', '" & FormatNumber(pctotal) & "', '" & FormatNumber(misctotal) & "', '" & FormatNumber(exptotal) & "', '" & FormatNumber(disc) & "', '" & FormatNumber(tax) & "', '" & FormatNumber(psht, 0) & "', '" & misctypestr.Replace("'", "''") & "', '" & shoptotal & "', '" & eodstr.Replace("'", "''") & "', '" & exptypestr.Replace("'", "''") & "')"
        End With
        ' The connection is opened here because ExecuteNonQuery needs an open connection. Fill
        ' opens and closes a closed connection by itself, which is why the select steps never open
        ' it.
        v11Connection.Open()
        v11DataAdapter.InsertCommand.ExecuteNonQuery()
        v11Connection.Close()

        ''UPDATE DATE IN OFFICE
        With v11DataAdapter.UpdateCommand
            ' The chosen from/to values are joined into the statement in their default string form
            ' and stored on the tbOFFICE row with f_id 100.
            .CommandText = "UPDATE tbOFFICE SET frpt_fromdate='" & dateFrom.Value & "', frpt_todate='" & dateTo.Value & "' WHERE f_id= 100"
        End With
        ' Same open, execute, close sequence as the insert, so the connection is left closed
        ' afterwards.
        v11Connection.Open()
        v11DataAdapter.UpdateCommand.ExecuteNonQuery()
        v11Connection.Close()

    End Sub

    ''USER AND DATE RANGE FILTER FOR SUMMARY QUERIES
    Private Sub SetSummaryFilter()
        ' OleDb parameters are positional. The three Adds must stay in this order to match the
        ' placeholders in every summary query: user pattern, from date, to date.
        With v11DataAdapter.SelectCommand.Parameters
            .Clear()
            ' LIKE matches the typed user id alone. An empty box gives "%", which matches
            ' every user.
            .Add("?", OleDbType.VarWChar).Value = USER_PATTERN(cmbUserID.Text)
            ' The two dates are bound as Date values, and the queries use >= and <=, so both
            ' bounds are inclusive.
            .Add("?", OleDbType.Date).Value = dateFrom.Value
            .Add("?", OleDbType.Date).Value = dateTo.Value
        End With
    End Sub
#End Region

End Class
