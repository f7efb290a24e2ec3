Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient

Partial Public Class frmReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the detailed trading report as one plain-text string for the user pattern in
    ''' cmbUserID and the range dateFrom to dateTo. It then stores that string as a new row of
    ''' rptPnLDetails and records the range in tbOFFICE. Every read goes through the one adapter in
    ''' the same steps: Reset v11DataSet, set SelectCommand.CommandText, Fill, then read Tables(0).
    ''' Only v11Connection is opened around the two writes, so the insert and update commands must
    ''' use that connection. Any exception in a query ends the method before either write, so that
    ''' run stores nothing.
    ''' </summary>
    Private Sub get_TPL_Details()
        ' These DataTable names are reused throughout. Each is repointed at Tables(0) of the
        ' latest Fill, so a name holds a result only until the next Reset clears the tables. Every
        ' table must be read completely before the next query runs.
        Dim rs2 As DataTable
        Dim rs3 As DataTable
        Dim rs7 As DataTable
        Dim rs17 As DataTable
        Dim rs9 As DataTable
        Dim rs14 As DataTable
        Dim rs5 As DataTable
        Dim rs16 As DataTable
        Dim rs1 As DataTable
        Dim S_Expenses As Double = 0
        ' Counts pages from the black and white, colour and photocopy rows. It is printed twice:
        ' after the services totals in the photocopy text, and again in the summary.
        Dim S_SheetsUsed As Integer = 0
        ' Only the first, whole-section query of each sales section adds to these two totals. The
        ' per-type queries never touch them, so a row's discount and tax are counted once, even
        ' though each row is read twice.
        Dim GrandTotalDiscount As Double = 0
        Dim GrandTotalTax As Double = 0
        ' Single quotes are doubled so the user text can sit inside the quoted SQL literals below.
        ' A lone apostrophe would otherwise end the literal early and break every query.
        Dim userIdFilter As String = USER_PATTERN(cmbUserID.Text).Replace("'", "''")
        '----------------------------------------------------------------
        'SALES
        Dim idrNtCyb As Double = 0
        Dim idrDscCyb As Double = 0
        Dim idrTaxCyb As Double = 0
        ' Each section writes its text into its own string, and the strings are joined only at the
        ' end. The sections are built in the order sales, cyber, other expenses, black and white,
        ' colour, scanning, typesetting, binding, laminating, photocopy, miscellaneous, expense.
        ' Other expenses print near the end of the report, not in third place.
        Dim rtbOtherExpenses As String = ""
        Dim rtbServices_CYBER As String = ""
        Dim rtbExpense As String = ""
        '----------------------------------------------------------------
        'BLACK AND WHITE
        Dim idrNtBLK As Double = 0
        ' The page totals are Double and are printed with FormatNumber(..., 0). That shows the
        ' whole count with digit grouping and no decimals, for example 1,250.
        Dim idrSheetsUsedBLK As Double = 0
        Dim idrDscBLK As Double = 0
        Dim idrTaxBLK As Double = 0
        Dim rtbServices_BLACK_WHITE As String = ""
        '-----------------------------------------------------------------
        'COLOUR
        Dim idrNetTotalColour As Double = 0
        Dim idrDiscountColour As Double = 0
        Dim idrTaxColour As Double = 0
        Dim idrSheetsUsedColour As Double = 0
        Dim rtbServices_COLOUR As String = ""
        '-----------------------------------------------------------------
        'MY SHOP
        Dim nettotalsale As Double = 0
        Dim Discount_MyShop As Double = 0
        Dim Tax_MyShop As Double = 0
        Dim rtb_MyShop_SALES As String = ""
        '------------------------------------------------------------------
        ' photocopy
        Dim idrNtPhotocopy As Double
        Dim idrSheetsUsedPhotocopy As Double = 0
        Dim idrDscPhotocopy As Double
        Dim idrTaxPhotocopy As Double
        Dim rtb_PHOTOCOPY_Services As String = ""
        '-----------------------------------------------------------------
        ' scanning
        Dim idrNtScanning As Double
        Dim idrDscScanning As Double
        Dim idrTaxScanning As Double
        Dim rtb_SCANNING_Services As String = ""
        '-----------------------------------------------------------------
        ' typesetting
        Dim idrNtTypesetting As Double
        Dim idrDscTypesetting As Double
        Dim idrTaxTypesetting As Double
        Dim rtb_TypesettingServices As String = ""
        '-----------------------------------------------------------------
        ' binding
        Dim idrNtBinding As Double
        Dim idrDscBinding As Double
        Dim idrTaxBinding As Double
        Dim rtb_BINDindService As String = ""
        '-----------------------------------------------------------------
        ' laminating
        Dim idrNtLaminating As Double
        Dim idrDscLaminating As Double
        Dim idrTaxLaminating As Double
        Dim rtb_LaminatingServices As String = ""
        '-----------------------------------------------------------------
        ' other expenses
        Dim idrNtOtherExpenses As Double = 0
        '-----------------------------------------------------------------
        ' summary
        Dim rtbSummary As String = ""
        ' Assigned once, after every section string is complete. Its text becomes the
        ' f_reportstring value written to rptPnLDetails.
        Dim rtbReport As String
        ' miscellaneous
        Dim idrNtMisc As Double
        Dim idrDscMisc As Double
        Dim idrTaxMisc As Double
        Dim rtb_MISCELLANEOUS As String = ""

        '------------------------------------------------------------------------------------------     
        '  OUR SALES
        '------------------------------------------------------------------------------------------ 
        v11DataSet.Reset()
        ' A row matches when fuserid is the selected user, or any user when none is selected
        ' (LIKE '%'). Both date bounds are inclusive. The # delimiters mark Access date literals,
        ' and each date goes in month first (JET_DATE).
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal,fdiscount,ftax FROM tbMyShop WHERE fuserid LIKE '" & userIdFilter & "' and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        ' Tables(0) holds only this query's result because v11DataSet was Reset just before.
        ' Without the Reset, Fill would merge these rows and columns into the table left by the
        ' previous query. Every query below depends on the same Reset-then-Fill order.
        v11DataAdapter.Fill(v11DataSet)
        ' rs17 first holds the all-types sales rows. It is later repointed at the DISTINCT type
        ' list, so the three stock totals must be taken in this loop, before the next Reset.
        rs17 = v11DataSet.Tables(0)
        Dim rowat5 As Int32 = rs17.Rows.Count
        ' countTmpData is shared by the loops of the stock, per-type stock, cyber and
        ' other-expense parts. Each For restarts it at 0, and none of those loops runs inside
        ' another one that uses it.
        Dim countTmpData As Integer = 0
        For countTmpData = 0 To rowat5 - 1
            nettotalsale = nettotalsale + Convert.ToDouble(rs17.Rows(countTmpData).Item(0))
            Discount_MyShop = Discount_MyShop + Convert.ToDouble(rs17.Rows(countTmpData).Item(1))
            ' As rows are read, every section adds its discount and tax into GrandTotalDiscount
            ' and GrandTotalTax. The exceptions are other expenses and tbEXPENSE, whose amounts
            ' never reach these two totals.
            GrandTotalDiscount = GrandTotalDiscount + Convert.ToDouble(rs17.Rows(countTmpData).Item(1))
            Tax_MyShop = Tax_MyShop + Convert.ToDouble(rs17.Rows(countTmpData).Item(2))
            GrandTotalTax = GrandTotalTax + Convert.ToDouble(rs17.Rows(countTmpData).Item(2))
        Next

        ''get the services-myshop--------------------
        v11DataSet.Reset()
        ' The type list comes from every row of tbMyShop, whatever the user or date. It can
        ' therefore hold types with no sales in this range. Those end with a zero net total and
        ' are dropped by the <> 0 check further down.
        v11DataAdapter.SelectCommand.CommandText = "SELECT DISTINCT ftypeid FROM tbMyShop"
        v11DataAdapter.Fill(v11DataSet)
        rs17 = v11DataSet.Tables(0)
        Dim rowat19 As Int32 = rs17.Rows.Count
        Dim shop() As Integer
        ' When the DISTINCT query returns no rows, the bounds 0 To -1 give empty arrays and the
        ' loops below do not run. The section then prints only its heading and the overall totals
        ' from the first query.
        ReDim shop(0 To rowat19 - 1)
        ' These arrays share shop's index. Slot i holds the name, net, discount and tax of the
        ' type whose id is in shop(i). The next two loops fill the name first, then the figures.
        Dim nettotalsale1() As Double
        ReDim nettotalsale1(0 To rowat19 - 1)
        Dim Discount_MyShop1() As Double
        ReDim Discount_MyShop1(0 To rowat19 - 1)
        Dim Tax_MyShop1() As Double
        ReDim Tax_MyShop1(0 To rowat19 - 1)
        Dim shopdescription() As String
        ReDim shopdescription(0 To rowat19 - 1)

        For i As Int32 = 0 To rowat19 - 1
            ' Ids are read as Int64 but stored in an Integer array, so an id outside Integer range
            ' throws OverflowException here.
            shop(i) = Convert.ToInt64(rs17.Rows(i).Item(0))
        Next
        ' One name lookup runs per distinct type. The number of queries therefore grows with the
        ' number of types ever recorded in tbMyShop, not with the rows in the chosen range.
        For i As Int32 = 0 To rowat19 - 1
            v11DataSet.Reset()
            ' The id is concatenated as a bare number, so the match on ftypeid is numeric. For
            ' example, id 7 gives "WHERE ftypeid = 7".
            v11DataAdapter.SelectCommand.CommandText = "SELECT ftypename FROM tbMyShopType WHERE ftypeid = " & shop(i)
            v11DataAdapter.Fill(v11DataSet)
            rs9 = v11DataSet.Tables(0)
            ' Each type id must have a row in tbMyShopType. With none, Rows(0) throws and no
            ' report is produced. If several rows match, only the first name is used. The same
            ' rule holds for every type-name lookup below.
            shopdescription(i) = Convert.ToString(rs9.Rows(0).Item(0))
        Next


        For i As Int32 = 0 To rowat19 - 1
            v11DataSet.Reset()
            ' This query uses the same user and date filter as the section total, plus the type
            ' id. The printed section total comes from its own query, not from summing these
            ' per-type figures. The two agree only if the table does not change between the
            ' queries.
            v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal,fdiscount,ftax FROM tbMyShop WHERE fuserid LIKE '" & userIdFilter & "' and ftypeid= " & shop(i) & " and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
            v11DataAdapter.Fill(v11DataSet)
            rs9 = v11DataSet.Tables(0)

            Dim rowat7 As Int32 = rs9.Rows.Count

            ' These are declared inside the loop and start at 0 on every pass. A type's figures
            ' therefore never include rows summed for the previous type.
            Dim tmpnettotalsale As Double = 0
            Dim tmpDiscount_MyShop As Double = 0
            Dim tmpTax_MyShop As Double = 0

            For countTmpData = 0 To rowat7 - 1
                tmpnettotalsale = tmpnettotalsale + Convert.ToDouble(rs9.Rows(countTmpData).Item(0))
                tmpDiscount_MyShop = tmpDiscount_MyShop + Convert.ToDouble(rs9.Rows(countTmpData).Item(1))
                tmpTax_MyShop = tmpTax_MyShop + Convert.ToDouble(rs9.Rows(countTmpData).Item(2))
            Next

            ' Stored at the same index as the type id and name, so the print loop below pairs them
            ' by i alone.
            nettotalsale1(i) = tmpnettotalsale
            Discount_MyShop1(i) = tmpDiscount_MyShop
            Tax_MyShop1(i) = tmpTax_MyShop

        Next

        ' The SALES heading is written even when no type qualifies. It is then followed directly
        ' by the blank line and the overall stock total.
        rtb_MyShop_SALES = "SALES" & vbNewLine & vbNewLine
        For i As Int32 = 0 To rowat19 - 1

            ' A type whose net total is zero is left out even if it carries discount or tax. For
            ' example, a type named A4 with net 1234.5, discount 10 and tax 5 prints as "A4
            ' 1,234.50          (Discount = 10.00          Tax = 5.00)" under en-US number
            ' settings.
            If nettotalsale1(i) <> 0 Then
                rtb_MyShop_SALES = rtb_MyShop_SALES & shopdescription(i) & "     " & FormatNumber(nettotalsale1(i), 2) & "          (Discount = " & FormatNumber(Discount_MyShop1(i), 2) & "          Tax = " & FormatNumber(Tax_MyShop1(i), 2) & ")" & vbNewLine
            End If

        Next

        ' The closing stock line uses the totals from the first tbMyShop query, which covers all
        ' types at once.
        rtb_MyShop_SALES = rtb_MyShop_SALES & vbNewLine & "Total Sales from Stock" & vbNewLine & FormatNumber(nettotalsale, 2) & "        (Total Discount = " & FormatNumber(Discount_MyShop, 2) & "          Total Tax = " & FormatNumber(Tax_MyShop, 2) & ")"


        '------------------------------------------------------------------------------------------     
        '  CYBER SHOP
        '------------------------------------------------------------------------------------------ 
        v11DataSet.Reset()
        ' Cyber uses the same user and inclusive-date filter as stock sales. tbCYBER is queried
        ' only this once, for the section totals.
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal,fdiscount,ftax FROM tbCYBER WHERE fuserid LIKE '" & userIdFilter & "' and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        v11DataAdapter.Fill(v11DataSet)
        rs2 = v11DataSet.Tables(0)
        Dim rowat As Int32 = rs2.Rows.Count
        ' With no cyber rows, rtbServices_CYBER stays empty and the SERVICES heading is not
        ' printed. The report then holds only blank lines at this spot. The other service sections
        ' always print their heading and zero totals. Cyber has no per-type breakdown.
        If rowat > 0 Then
            For countTmpData = 0 To rowat - 1
                idrNtCyb = idrNtCyb + Convert.ToDouble(rs2.Rows(countTmpData).Item(0))
                idrDscCyb = idrDscCyb + Convert.ToDouble(rs2.Rows(countTmpData).Item(1))
                GrandTotalDiscount = GrandTotalDiscount + Convert.ToDouble(rs2.Rows(countTmpData).Item(1))
                idrTaxCyb = idrTaxCyb + Convert.ToDouble(rs2.Rows(countTmpData).Item(2))
                GrandTotalTax = GrandTotalTax + Convert.ToDouble(rs2.Rows(countTmpData).Item(2))
            Next
            rtbServices_CYBER = "SERVICES" & vbNewLine & vbNewLine & "CYBER" & vbNewLine & vbNewLine & "Total Cyber Sales     " & FormatNumber(idrNtCyb, 2) & "          (Total Discount = " & FormatNumber(idrDscCyb, 2) & "          Total Tax = " & FormatNumber(idrTaxCyb, 2) & ")"
        End If

        '--------------------------------------------------------------------------------
        '                                OTHER EXPENSES
        '--------------------------------------------------------------------------------
        v11DataSet.Reset()
        ' Other expenses are listed one row at a time with name, amount and description rather
        ' than grouped by type. They are not added to any services, discount or tax total. The
        ' heading and total appear only when at least one row matches.
        v11DataAdapter.SelectCommand.CommandText = "SELECT f_NAME,f_AMOUNT,f_DESC FROM tbOtherExpense WHERE f_USERID LIKE '" & userIdFilter & "' and f_DATE >= #" & JET_DATE(dateFrom.Value) & "# and f_DATE <= #" & JET_DATE(dateTo.Value) & "#"
        v11DataAdapter.Fill(v11DataSet)
        rs9 = v11DataSet.Tables(0)
        Dim rowat10 As Int32 = rs9.Rows.Count
        ' These hold the current row only. They are overwritten on each pass, and their last
        ' values are not used after the loop.
        Dim NAMEEX As String = ""
        Dim AMOUNTEX As Double = 0
        Dim DESCRIPTIONEX As String = ""
        If rowat10 > 0 Then
            rtbOtherExpenses = "OTHER EXPENSES" & vbNewLine & vbNewLine
            For countTmpData = 0 To rowat10 - 1
                NAMEEX = Convert.ToString(rs9.Rows(countTmpData).Item(0))
                AMOUNTEX = Convert.ToDouble(rs9.Rows(countTmpData).Item(1))
                idrNtOtherExpenses = idrNtOtherExpenses + Convert.ToDouble(rs9.Rows(countTmpData).Item(1))
                DESCRIPTIONEX = Convert.ToString(rs9.Rows(countTmpData).Item(2))
                ' Each expense takes two lines: the name alone, then the amount with two decimals
                ' and the description in brackets. For example, name Rent, amount 500 and
                ' description office give "Rent", then "500.00          (Description: office)".
                rtbOtherExpenses = rtbOtherExpenses & NAMEEX & vbNewLine & FormatNumber(AMOUNTEX, 2) & "          (Description: " & DESCRIPTIONEX & ")" & vbNewLine
            Next
            ' This total is the running sum from the same loop that lists the rows. It therefore
            ' always equals the sum of the amounts printed above it.
            rtbOtherExpenses = rtbOtherExpenses & vbNewLine & "Total Other Expenses     " & FormatNumber(idrNtOtherExpenses, 2)
        End If

        '-------------------------------------------------------------------------------
        '                                   BLACK AND WHITE
        '-------------------------------------------------------------------------------
        v11DataSet.Reset()
        ' fnoofpages is the fourth column and is read below as Item(3). The first three columns
        ' keep the positions they have in the sales query.
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal,fdiscount,ftax, fnoofpages FROM tbPRINTBW WHERE fuserid LIKE '" & userIdFilter & "' and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        v11DataAdapter.Fill(v11DataSet)
        rs7 = v11DataSet.Tables(0)
        Dim rowat_P As Int32 = rs7.Rows.Count
        For i As Int32 = 0 To rowat_P - 1
            idrNtBLK = idrNtBLK + Convert.ToDouble(rs7.Rows(i).Item(0))
            ' Each page count feeds three totals: this section's total, the per-type figure and
            ' S_SheetsUsed. S_SheetsUsed also takes colour and photocopy pages. S_SheetsUsed and
            ' the per-type SheetsUsed are Integer, so a running count past 2,147,483,647 throws
            ' OverflowException.
            idrSheetsUsedBLK = idrSheetsUsedBLK + Convert.ToInt64(rs7.Rows(i).Item(3))
            S_SheetsUsed = S_SheetsUsed + Convert.ToInt64(rs7.Rows(i).Item(3))
            idrDscBLK = idrDscBLK + Convert.ToDouble(rs7.Rows(i).Item(1))
            GrandTotalDiscount = GrandTotalDiscount + Convert.ToDouble(rs7.Rows(i).Item(1))
            idrTaxBLK = idrTaxBLK + Convert.ToDouble(rs7.Rows(i).Item(2))
            GrandTotalTax = GrandTotalTax + Convert.ToDouble(rs7.Rows(i).Item(2))
        Next

        v11DataSet.Reset()
        ' As with stock, this type list spans every user and date. Names come from tbPRINTBWTYPE,
        ' and each id needs a row there.
        v11DataAdapter.SelectCommand.CommandText = "SELECT DISTINCT fprinttypeid  FROM tbPRINTBW"
        v11DataAdapter.Fill(v11DataSet)
        rs7 = v11DataSet.Tables(0)
        Dim rowat2 As Int32 = rs7.Rows.Count

        ' These arrays run in parallel over the same index. For id ty(i), ty1 holds the name and
        ' ty6, ty8, ty10 and ty18 hold net, discount, tax and pages. All of them are sized from
        ' the one DISTINCT result, so they stay the same length.
        Dim ty(0 To rowat2 - 1) As Int64
        Dim ty1(0 To rowat2 - 1) As String
        Dim ty6(0 To rowat2 - 1) As Double
        Dim ty8(0 To rowat2 - 1) As Double
        Dim ty10(0 To rowat2 - 1) As Double
        Dim ty18(0 To rowat2 - 1) As Long

        For i As Int32 = 0 To rowat2 - 1
            ' Print type ids are held as Int64, so any integer id Convert.ToInt64 accepts fits.
            ' Stock type ids, by contrast, go into an Integer array.
            ty(i) = Convert.ToInt64(rs7.Rows(i).Item(0))
        Next

        For i As Int32 = 0 To rowat2 - 1
            v11DataSet.Reset()
            ' The black and white name comes from column fprintbwtype of tbPRINTBWTYPE. Each
            ' service section pairs its own type table with its own name column.
            v11DataAdapter.SelectCommand.CommandText = "SELECT fprintbwtype FROM tbPRINTBWTYPE WHERE fprinttypeid = " & ty(i)
            v11DataAdapter.Fill(v11DataSet)
            rs3 = v11DataSet.Tables(0)
            ty1(i) = Convert.ToString(rs3.Rows(0).Item(0))
        Next

        ' Uses the same user and date filter as the section query above, narrowed to one print
        ' type. A type with no rows in range sums to zero and is dropped when the lines are
        ' printed.
        For i As Int32 = 0 To rowat2 - 1
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal,fdiscount,ftax, fnoofpages FROM tbPRINTBW WHERE fuserid LIKE '" & userIdFilter & "' and fprinttypeid= " & ty(i) & " and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
            v11DataAdapter.Fill(v11DataSet)
            rs3 = v11DataSet.Tables(0)
            Dim rowat1 As Int32 = rs3.Rows.Count
            Dim idrNtBL As Double = 0
            Dim idrDscBL As Double = 0
            Dim idrTaxBL As Double = 0
            Dim SheetsUsed As Integer = 0

            For a As Int32 = 0 To rowat1 - 1
                idrNtBL = idrNtBL + Convert.ToDouble(rs3.Rows(a).Item(0))
                idrDscBL = idrDscBL + Convert.ToDouble(rs3.Rows(a).Item(1))
                idrTaxBL = idrTaxBL + Convert.ToDouble(rs3.Rows(a).Item(2))
                SheetsUsed = SheetsUsed + Convert.ToInt64(rs3.Rows(a).Item(3))
            Next
            ty6(i) = idrNtBL
            ty8(i) = idrDscBL
            ty10(i) = idrTaxBL
            ty18(i) = SheetsUsed
        Next

        rtbServices_BLACK_WHITE = "BLACK AND WHITE PRINTING SERVICE" & vbNewLine & vbNewLine
        For a As Int32 = 0 To rowat2 - 1
            If ty6(a) <> 0 Then
                ' Per-type lines add a page figure after tax, with no decimals. For example, 120
                ' pages print as "Sheets used = 120".
                rtbServices_BLACK_WHITE = rtbServices_BLACK_WHITE & ty1(a) & "     " & FormatNumber(ty6(a), 2) & "          (Discount = " & FormatNumber(ty8(a), 2) & "          Tax = " & FormatNumber(ty10(a), 2) & "          Sheets used = " & FormatNumber(ty18(a), 0) & ")" & vbNewLine
            End If
        Next
        ' The section total and its page count come from the first tbPRINTBW query over all types.
        ' They are not summed from ty6 or ty18.
        rtbServices_BLACK_WHITE = rtbServices_BLACK_WHITE & vbNewLine & "Total Black and White Printing Service Sales" & vbNewLine & FormatNumber(idrNtBLK, 2) & "          (Total Discount = " & FormatNumber(idrDscBLK, 2) & "          Total Tax = " & FormatNumber(idrTaxBLK, 2) & "          Total Sheets used = " & FormatNumber(idrSheetsUsedBLK, 0) & ")"

        '-------------------------------------------------------------------------------
        '                                      COLOR
        '--------------------------------------------------------------------------------
        v11DataSet.Reset()
        ' Colour reads the same four columns in the same order as black and white, so Item(0) to
        ' Item(3) have the same meaning in both sections.
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal,fdiscount,ftax, fnoofpages FROM tbPRINTC WHERE fuserid LIKE '" & userIdFilter & "' and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        v11DataAdapter.Fill(v11DataSet)
        rs3 = v11DataSet.Tables(0)
        Dim rowat15 As Int32 = rs3.Rows.Count
        For i As Int32 = 0 To rowat15 - 1
            idrNetTotalColour = idrNetTotalColour + Convert.ToDouble(rs3.Rows(i).Item(0))
            ' Colour page counts go through Convert.ToInt16 here. A single row's fnoofpages must
            ' therefore be at most 32,767, or OverflowException is thrown. The per-type colour
            ' loop below converts the same column with Convert.ToInt64.
            idrSheetsUsedColour = idrSheetsUsedColour + Convert.ToInt16(rs3.Rows(i).Item(3))
            S_SheetsUsed = S_SheetsUsed + Convert.ToInt16(rs3.Rows(i).Item(3))
            idrDiscountColour = idrDiscountColour + Convert.ToDouble(rs3.Rows(i).Item(1))
            GrandTotalDiscount = GrandTotalDiscount + Convert.ToDouble(rs3.Rows(i).Item(1))
            idrTaxColour = idrTaxColour + Convert.ToDouble(rs3.Rows(i).Item(2))
            GrandTotalTax = GrandTotalTax + Convert.ToDouble(rs3.Rows(i).Item(2))
        Next

        v11DataSet.Reset()
        ' Colour types are listed from every tbPRINTC row, whatever the user or date. Their names
        ' come from tbPRINTCTYPE through fprintctype.
        v11DataAdapter.SelectCommand.CommandText = "SELECT DISTINCT fprinttypeid  FROM tbPRINTC"
        v11DataAdapter.Fill(v11DataSet)
        rs2 = v11DataSet.Tables(0)
        Dim rowat4 As Int32 = rs2.Rows.Count
        ' These arrays are sized with ReDim rather than a sized Dim, but the bounds and layout are
        ' the same. colourtype holds the ids and colourtype1 the names; the other four hold net,
        ' discount, tax and pages per type.
        Dim colourtype() As Int64
        ReDim colourtype(0 To rowat4 - 1)
        Dim colourtype1() As String
        ReDim colourtype1(0 To rowat4 - 1)
        Dim idrNetColour() As Double
        ReDim idrNetColour(0 To rowat4 - 1)
        Dim idrDiscColour() As Double
        ReDim idrDiscColour(0 To rowat4 - 1)
        Dim idrTaxColor() As Double
        ReDim idrTaxColor(0 To rowat4 - 1)
        Dim Sheet_color() As Long
        ReDim Sheet_color(0 To rowat4 - 1)
        For i As Int32 = 0 To rowat4 - 1
            colourtype(i) = Convert.ToInt64(rs2.Rows(i).Item(0))
        Next

        For i As Int32 = 0 To rowat4 - 1
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT fprintctype FROM tbPRINTCTYPE WHERE fprinttypeid  = " & colourtype(i)
            v11DataAdapter.Fill(v11DataSet)
            rs3 = v11DataSet.Tables(0)
            colourtype1(i) = Convert.ToString(rs3.Rows(0).Item(0))
        Next

        For i As Int32 = 0 To rowat4 - 1
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal,fdiscount,ftax, fnoofpages FROM tbPRINTC WHERE fuserid LIKE '" & userIdFilter & "' and fprinttypeid= " & colourtype(i) & " and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
            v11DataAdapter.Fill(v11DataSet)
            rs9 = v11DataSet.Tables(0)
            Dim rowat6 As Int32 = rs9.Rows.Count
            Dim idrNetColor As Double = 0
            Dim idrDiscColor As Double = 0
            Dim idrTaxColo As Double = 0
            Dim SheetsUsedcolor As Integer = 0

            For a As Int32 = 0 To rowat6 - 1
                idrNetColor = idrNetColor + Convert.ToDouble(rs9.Rows(a).Item(0))
                idrDiscColor = idrDiscColor + Convert.ToDouble(rs9.Rows(a).Item(1))
                idrTaxColo = idrTaxColo + Convert.ToDouble(rs9.Rows(a).Item(2))
                SheetsUsedcolor = SheetsUsedcolor + Convert.ToInt64(rs9.Rows(a).Item(3))
            Next

            idrNetColour(i) = idrNetColor
            idrDiscColour(i) = idrDiscColor
            idrTaxColor(i) = idrTaxColo
            ' Sheet_color is Long, so storing the Integer per-type count widens it without loss.
            Sheet_color(i) = SheetsUsedcolor

        Next

        rtbServices_COLOUR = "COLOUR PRINTING SERVICE" & vbNewLine & vbNewLine
        For i As Int32 = 0 To rowat4 - 1
            If idrNetColour(i) <> 0 Then
                rtbServices_COLOUR = rtbServices_COLOUR & colourtype1(i) & "     " & FormatNumber(idrNetColour(i), 2) & "          (Discount = " & FormatNumber(idrDiscColour(i), 2) & "          Tax = " & FormatNumber(idrTaxColor(i), 2) & "          Sheets used = " & FormatNumber(Sheet_color(i), 0) & ")" & vbNewLine
            End If
        Next
        ' The printed total pages come from idrSheetsUsedColour, summed in the first colour loop.
        ' They are not taken from Sheet_color.
        rtbServices_COLOUR = rtbServices_COLOUR & vbNewLine & "Total Colour Printing Service Sales" & vbNewLine & FormatNumber(idrNetTotalColour, 2) & "          (Total Discount = " & FormatNumber(idrDiscountColour, 2) & "          Total Tax = " & FormatNumber(idrTaxColour, 2) & "          Total Sheets used = " & FormatNumber(idrSheetsUsedColour, 0) & ")"

        '-------------------------------------------------------------------------------
        '                                      SCANNING
        '-------------------------------------------------------------------------------
        v11DataSet.Reset()
        ' Scanning rows have no page column. This section and the three after it (typesetting,
        ' binding, laminating) report only net, discount and tax.
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal,fdiscount,ftax FROM tbSCAN WHERE fuserid LIKE '" & userIdFilter & "' and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        v11DataAdapter.Fill(v11DataSet)
        rs3 = v11DataSet.Tables(0)
        Dim rowat_S As Int32 = rs3.Rows.Count
        For i As Int32 = 0 To rowat_S - 1
            idrNtScanning = idrNtScanning + Convert.ToDouble(rs3.Rows(i).Item(0))
            idrDscScanning = idrDscScanning + Convert.ToDouble(rs3.Rows(i).Item(1))
            GrandTotalDiscount = GrandTotalDiscount + Convert.ToDouble(rs3.Rows(i).Item(1))
            idrTaxScanning = idrTaxScanning + Convert.ToDouble(rs3.Rows(i).Item(2))
            GrandTotalTax = GrandTotalTax + Convert.ToDouble(rs3.Rows(i).Item(2))
        Next

        v11DataSet.Reset()
        ' Scan types are listed from every tbSCAN row. Their names come from tbSCANTYPE through
        ' fscantype.
        v11DataAdapter.SelectCommand.CommandText = "SELECT DISTINCT fscantypeid FROM tbSCAN"
        v11DataAdapter.Fill(v11DataSet)
        rs2 = v11DataSet.Tables(0)
        Dim rowat_tbScan As Int32 = rs2.Rows.Count
        ' These arrays are declared with their bounds directly. A zero-row DISTINCT result still
        ' gives 0 To -1, so the arrays are empty and the loops over them do not run.
        Dim stype(0 To rowat_tbScan - 1) As Int64
        Dim stype1(0 To rowat_tbScan - 1) As String
        Dim nt_tbScan(0 To rowat_tbScan - 1) As Double
        Dim dsc_tbScan(0 To rowat_tbScan - 1) As Double
        Dim tx_tbScan(0 To rowat_tbScan - 1) As Double

        For i As Int32 = 0 To rowat_tbScan - 1
            stype(i) = Convert.ToInt64(rs2.Rows(i).Item(0))
        Next
        For i As Int32 = 0 To rowat_tbScan - 1
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT fscantype FROM tbSCANTYPE WHERE fscantypeid = " & stype(i)
            v11DataAdapter.Fill(v11DataSet)
            rs3 = v11DataSet.Tables(0)
            stype1(i) = Convert.ToString(rs3.Rows(0).Item(0))
        Next

        For i As Int32 = 0 To rowat_tbScan - 1
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal,fdiscount,ftax FROM tbSCAN WHERE fuserid LIKE '" & userIdFilter & "' and fscantypeid= " & stype(i) & " and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
            v11DataAdapter.Fill(v11DataSet)
            rs9 = v11DataSet.Tables(0)
            Dim rowat_scan As Int32 = rs9.Rows.Count
            Dim idrNtScan As Double = 0
            Dim idrDscScan As Double = 0
            Dim idrTaxScan As Double = 0

            For a As Int32 = 0 To rowat_scan - 1
                idrNtScan = idrNtScan + Convert.ToDouble(rs9.Rows(a).Item(0))
                idrDscScan = idrDscScan + Convert.ToDouble(rs9.Rows(a).Item(1))
                idrTaxScan = idrTaxScan + Convert.ToDouble(rs9.Rows(a).Item(2))
            Next

            nt_tbScan(i) = idrNtScan
            dsc_tbScan(i) = idrDscScan
            tx_tbScan(i) = idrTaxScan

        Next

        rtb_SCANNING_Services = "SCANNING SERVICE" & vbNewLine & vbNewLine
        For i As Int32 = 0 To rowat_tbScan - 1
            If nt_tbScan(i) <> 0 Then
                rtb_SCANNING_Services = rtb_SCANNING_Services & stype1(i) & "     " & FormatNumber(nt_tbScan(i), 2) & "          (Discount = " & FormatNumber(dsc_tbScan(i), 2) & "          Tax = " & FormatNumber(tx_tbScan(i), 2) & ")" & vbNewLine
            End If
        Next
        ' The total line reuses the figures from the first tbSCAN query. It therefore includes
        ' rows of types that were hidden because their net was zero.
        rtb_SCANNING_Services = rtb_SCANNING_Services & vbNewLine & "Total Scanning Service Sales" & vbNewLine & FormatNumber(idrNtScanning, 2) & "          (Total Discount = " & FormatNumber(idrDscScanning, 2) & "          Total Tax = " & FormatNumber(idrTaxScanning, 2) & ")"

        '-------------------------------------------------------------------------------
        '                                      TYPESETTING
        '-------------------------------------------------------------------------------
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal,fdiscount,ftax FROM tbTYPESETTING WHERE fuserid LIKE '" & userIdFilter & "' and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        v11DataAdapter.Fill(v11DataSet)
        rs3 = v11DataSet.Tables(0)
        Dim rowat_T As Int32 = rs3.Rows.Count
        For i As Int32 = 0 To rowat_T - 1
            idrNtTypesetting = idrNtTypesetting + Convert.ToDouble(rs3.Rows(i).Item(0))
            idrDscTypesetting = idrDscTypesetting + Convert.ToDouble(rs3.Rows(i).Item(1))
            GrandTotalDiscount = GrandTotalDiscount + Convert.ToDouble(rs3.Rows(i).Item(1))
            idrTaxTypesetting = idrTaxTypesetting + Convert.ToDouble(rs3.Rows(i).Item(2))
            GrandTotalTax = GrandTotalTax + Convert.ToDouble(rs3.Rows(i).Item(2))
        Next

        v11DataSet.Reset()
        ' Typesetting types are listed from every tbTYPESETTING row. Their names come from
        ' tbTYPESETTINGTYPE through ftypesetting.
        v11DataAdapter.SelectCommand.CommandText = "SELECT DISTINCT ftypesettingtypeid FROM tbTYPESETTING"
        v11DataAdapter.Fill(v11DataSet)
        rs2 = v11DataSet.Tables(0)
        Dim rowat_tbTypesetting As Int32 = rs2.Rows.Count
        Dim ttype(0 To rowat_tbTypesetting - 1) As Int64
        Dim ttype1(0 To rowat_tbTypesetting - 1) As String
        Dim nt_tbTypesetting(0 To rowat_tbTypesetting - 1) As Double
        Dim dsc_tbTypesetting(0 To rowat_tbTypesetting - 1) As Double
        Dim tx_tbTypesetting(0 To rowat_tbTypesetting - 1) As Double

        For i As Int32 = 0 To rowat_tbTypesetting - 1
            ttype(i) = Convert.ToInt64(rs2.Rows(i).Item(0))
        Next
        For i As Int32 = 0 To rowat_tbTypesetting - 1
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT ftypesetting FROM tbTYPESETTINGTYPE WHERE ftypesettingtypeid = " & ttype(i)
            v11DataAdapter.Fill(v11DataSet)
            rs3 = v11DataSet.Tables(0)
            ttype1(i) = Convert.ToString(rs3.Rows(0).Item(0))
        Next

        For i As Int32 = 0 To rowat_tbTypesetting - 1
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal,fdiscount,ftax FROM tbTYPESETTING WHERE fuserid LIKE '" & userIdFilter & "' and ftypesettingtypeid= " & ttype(i) & " and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
            v11DataAdapter.Fill(v11DataSet)
            rs9 = v11DataSet.Tables(0)
            Dim rowat_type As Int32 = rs9.Rows.Count
            Dim idrNtType As Double = 0
            Dim idrDscType As Double = 0
            Dim idrTaxType As Double = 0

            For a As Int32 = 0 To rowat_type - 1
                idrNtType = idrNtType + Convert.ToDouble(rs9.Rows(a).Item(0))
                idrDscType = idrDscType + Convert.ToDouble(rs9.Rows(a).Item(1))
                idrTaxType = idrTaxType + Convert.ToDouble(rs9.Rows(a).Item(2))
            Next

            nt_tbTypesetting(i) = idrNtType
            dsc_tbTypesetting(i) = idrDscType
            tx_tbTypesetting(i) = idrTaxType

        Next

        rtb_TypesettingServices = "TYPESETTING SERVICE" & vbNewLine & vbNewLine
        For i As Int32 = 0 To rowat_tbTypesetting - 1
            If nt_tbTypesetting(i) <> 0 Then
                rtb_TypesettingServices = rtb_TypesettingServices & ttype1(i) & "     " & FormatNumber(nt_tbTypesetting(i), 2) & "          (Discount = " & FormatNumber(dsc_tbTypesetting(i), 2) & "          Tax = " & FormatNumber(tx_tbTypesetting(i), 2) & ")" & vbNewLine
            End If
        Next
        rtb_TypesettingServices = rtb_TypesettingServices & vbNewLine & "Total Typesetting Service" & vbNewLine & FormatNumber(idrNtTypesetting, 2) & "          (Total Discount = " & FormatNumber(idrDscTypesetting, 2) & "          Total Tax = " & FormatNumber(idrTaxTypesetting, 2) & ")"

        '-------------------------------------------------------------------------------
        '                                      BINDING
        '-------------------------------------------------------------------------------
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal,fdiscount,ftax FROM tbBINDING WHERE fuserid LIKE '" & userIdFilter & "' and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        v11DataAdapter.Fill(v11DataSet)
        rs3 = v11DataSet.Tables(0)
        Dim rowat_B As Int32 = rs3.Rows.Count
        For i As Int32 = 0 To rowat_B - 1
            idrNtBinding = idrNtBinding + Convert.ToDouble(rs3.Rows(i).Item(0))
            idrDscBinding = idrDscBinding + Convert.ToDouble(rs3.Rows(i).Item(1))
            GrandTotalDiscount = GrandTotalDiscount + Convert.ToDouble(rs3.Rows(i).Item(1))
            idrTaxBinding = idrTaxBinding + Convert.ToDouble(rs3.Rows(i).Item(2))
            GrandTotalTax = GrandTotalTax + Convert.ToDouble(rs3.Rows(i).Item(2))
        Next

        v11DataSet.Reset()
        ' Binding types are listed from every tbBINDING row. Their names come from tbBINDINGTYPE
        ' through fbindingtype.
        v11DataAdapter.SelectCommand.CommandText = "SELECT DISTINCT fbindingtypeid FROM tbBINDING"
        v11DataAdapter.Fill(v11DataSet)
        rs2 = v11DataSet.Tables(0)
        Dim rowat_tbBinding As Int32 = rs2.Rows.Count
        Dim btype(0 To rowat_tbBinding - 1) As Int64
        Dim btype1(0 To rowat_tbBinding - 1) As String
        Dim nt_tbBinding(0 To rowat_tbBinding - 1) As Double
        Dim dsc_tbBinding(0 To rowat_tbBinding - 1) As Double
        Dim tx_tbBinding(0 To rowat_tbBinding - 1) As Double

        For i As Int32 = 0 To rowat_tbBinding - 1
            btype(i) = Convert.ToInt64(rs2.Rows(i).Item(0))
        Next
        For i As Int32 = 0 To rowat_tbBinding - 1
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT fbindingtype FROM tbBINDINGTYPE WHERE fbindingtypeid = " & btype(i)
            v11DataAdapter.Fill(v11DataSet)
            rs3 = v11DataSet.Tables(0)
            btype1(i) = Convert.ToString(rs3.Rows(0).Item(0))
        Next

        For i As Int32 = 0 To rowat_tbBinding - 1
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal,fdiscount,ftax FROM tbBINDING WHERE fuserid LIKE '" & userIdFilter & "' and fbindingtypeid= " & btype(i) & " and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
            v11DataAdapter.Fill(v11DataSet)
            rs9 = v11DataSet.Tables(0)
            Dim rowat_bind As Int32 = rs9.Rows.Count
            Dim idrNtBind As Double = 0
            Dim idrDscBind As Double = 0
            Dim idrTaxBind As Double = 0

            For a As Int32 = 0 To rowat_bind - 1
                idrNtBind = idrNtBind + Convert.ToDouble(rs9.Rows(a).Item(0))
                idrDscBind = idrDscBind + Convert.ToDouble(rs9.Rows(a).Item(1))
                idrTaxBind = idrTaxBind + Convert.ToDouble(rs9.Rows(a).Item(2))
            Next

            nt_tbBinding(i) = idrNtBind
            dsc_tbBinding(i) = idrDscBind
            tx_tbBinding(i) = idrTaxBind

        Next

        rtb_BINDindService = "BINDING SERVICE" & vbNewLine & vbNewLine
        For i As Int32 = 0 To rowat_tbBinding - 1
            If nt_tbBinding(i) <> 0 Then
                rtb_BINDindService = rtb_BINDindService & btype1(i) & "     " & FormatNumber(nt_tbBinding(i), 2) & "          (Discount = " & FormatNumber(dsc_tbBinding(i), 2) & "          Tax = " & FormatNumber(tx_tbBinding(i), 2) & ")" & vbNewLine
            End If
        Next
        rtb_BINDindService = rtb_BINDindService & vbNewLine & "Total Binding Service Sales" & vbNewLine & FormatNumber(idrNtBinding, 2) & "          (Total Discount = " & FormatNumber(idrDscBinding, 2) & "          Total Tax = " & FormatNumber(idrTaxBinding, 2) & ")"

        '-------------------------------------------------------------------------------
        '                                      LAMINATING
        '-------------------------------------------------------------------------------
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal,fdiscount,ftax FROM tbLAMINATE WHERE fuserid LIKE '" & userIdFilter & "' and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        v11DataAdapter.Fill(v11DataSet)
        rs3 = v11DataSet.Tables(0)
        Dim rowat_L As Int32 = rs3.Rows.Count
        For i As Int32 = 0 To rowat_L - 1
            idrNtLaminating = idrNtLaminating + Convert.ToDouble(rs3.Rows(i).Item(0))
            idrDscLaminating = idrDscLaminating + Convert.ToDouble(rs3.Rows(i).Item(1))
            GrandTotalDiscount = GrandTotalDiscount + Convert.ToDouble(rs3.Rows(i).Item(1))
            idrTaxLaminating = idrTaxLaminating + Convert.ToDouble(rs3.Rows(i).Item(2))
            GrandTotalTax = GrandTotalTax + Convert.ToDouble(rs3.Rows(i).Item(2))
        Next

        v11DataSet.Reset()
        ' Laminating types are listed from every tbLAMINATE row. Their names come from
        ' tbLAMINATETYPE through flaminatetype.
        v11DataAdapter.SelectCommand.CommandText = "SELECT DISTINCT flaminatetypeid FROM tbLAMINATE"
        v11DataAdapter.Fill(v11DataSet)
        rs2 = v11DataSet.Tables(0)
        Dim rowat_tbLaminate As Int32 = rs2.Rows.Count
        Dim ltype(0 To rowat_tbLaminate - 1) As Int64
        Dim ltype1(0 To rowat_tbLaminate - 1) As String
        Dim nt_tbLaminate(0 To rowat_tbLaminate - 1) As Double
        Dim dsc_tbLaminate(0 To rowat_tbLaminate - 1) As Double
        Dim tx_tbLaminate(0 To rowat_tbLaminate - 1) As Double

        For i As Int32 = 0 To rowat_tbLaminate - 1
            ltype(i) = Convert.ToInt64(rs2.Rows(i).Item(0))
        Next
        For i As Int32 = 0 To rowat_tbLaminate - 1
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT flaminatetype FROM tbLAMINATETYPE WHERE flaminatetypeid = " & ltype(i)
            v11DataAdapter.Fill(v11DataSet)
            rs3 = v11DataSet.Tables(0)
            ltype1(i) = Convert.ToString(rs3.Rows(0).Item(0))
        Next

        For i As Int32 = 0 To rowat_tbLaminate - 1
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal,fdiscount,ftax FROM tbLAMINATE WHERE fuserid LIKE '" & userIdFilter & "' and flaminatetypeid= " & ltype(i) & " and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
            v11DataAdapter.Fill(v11DataSet)
            rs9 = v11DataSet.Tables(0)
            Dim rowat_lam As Int32 = rs9.Rows.Count
            Dim idrNtLam As Double = 0
            Dim idrDscLam As Double = 0
            Dim idrTaxLam As Double = 0

            For a As Int32 = 0 To rowat_lam - 1
                idrNtLam = idrNtLam + Convert.ToDouble(rs9.Rows(a).Item(0))
                idrDscLam = idrDscLam + Convert.ToDouble(rs9.Rows(a).Item(1))
                idrTaxLam = idrTaxLam + Convert.ToDouble(rs9.Rows(a).Item(2))
            Next

            nt_tbLaminate(i) = idrNtLam
            dsc_tbLaminate(i) = idrDscLam
            tx_tbLaminate(i) = idrTaxLam

        Next

        rtb_LaminatingServices = "LAMINATING SERVICE" & vbNewLine & vbNewLine
        For i As Int32 = 0 To rowat_tbLaminate - 1
            If nt_tbLaminate(i) <> 0 Then
                rtb_LaminatingServices = rtb_LaminatingServices & ltype1(i) & "     " & FormatNumber(nt_tbLaminate(i), 2) & "          (Discount = " & FormatNumber(dsc_tbLaminate(i), 2) & "          Tax = " & FormatNumber(tx_tbLaminate(i), 2) & ")" & vbNewLine
            End If
        Next
        rtb_LaminatingServices = rtb_LaminatingServices & vbNewLine & "Total Laminating Service Sales" & vbNewLine & FormatNumber(idrNtLaminating, 2) & "          (Total Discount = " & FormatNumber(idrDscLaminating, 2) & "          Total Tax = " & FormatNumber(idrTaxLaminating, 2) & ")"

        ''-------------------------------------------------------------------------------
        ''                                      PHOTOCOPY
        ''-------------------------------------------------------------------------------
        v11DataSet.Reset()
        ' Photocopy rows carry fnoofpages, as the printing rows do. Their pages go through
        ' Convert.ToInt64 into both the section count and S_SheetsUsed.
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal,fdiscount,ftax, fnoofpages FROM tbPHOTOCOPY WHERE fuserid LIKE '" & userIdFilter & "' and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        v11DataAdapter.Fill(v11DataSet)
        rs3 = v11DataSet.Tables(0)
        Dim rowat_PC As Int32 = rs3.Rows.Count
        For i As Int32 = 0 To rowat_PC - 1
            idrNtPhotocopy = idrNtPhotocopy + Convert.ToDouble(rs3.Rows(i).Item(0))
            idrSheetsUsedPhotocopy = idrSheetsUsedPhotocopy + Convert.ToInt64(rs3.Rows(i).Item(3))
            S_SheetsUsed = S_SheetsUsed + Convert.ToInt64(rs3.Rows(i).Item(3))
            idrDscPhotocopy = idrDscPhotocopy + Convert.ToDouble(rs3.Rows(i).Item(1))
            GrandTotalDiscount = GrandTotalDiscount + Convert.ToDouble(rs3.Rows(i).Item(1))
            idrTaxPhotocopy = idrTaxPhotocopy + Convert.ToDouble(rs3.Rows(i).Item(2))
            GrandTotalTax = GrandTotalTax + Convert.ToDouble(rs3.Rows(i).Item(2))
        Next

        v11DataSet.Reset()
        ' Photocopy types are listed from every tbPHOTOCOPY row. Their names come from
        ' tbPHOTOCOPYTYPE through fphotocopytype.
        v11DataAdapter.SelectCommand.CommandText = "SELECT DISTINCT fphotocopytypeid FROM tbPHOTOCOPY"
        v11DataAdapter.Fill(v11DataSet)
        rs2 = v11DataSet.Tables(0)
        Dim rowat_tbPhotocopy As Int32 = rs2.Rows.Count
        Dim pctype(0 To rowat_tbPhotocopy - 1) As Int64
        Dim pctype1(0 To rowat_tbPhotocopy - 1) As String
        Dim nt_tbPhotocopy(0 To rowat_tbPhotocopy - 1) As Double
        Dim dsc_tbPhotocopy(0 To rowat_tbPhotocopy - 1) As Double
        Dim tx_tbPhotocopy(0 To rowat_tbPhotocopy - 1) As Double
        ' sheets_tbPhotocopy is Long, like ty18 and Sheet_color. It receives the Integer per-type
        ' page count unchanged.
        Dim sheets_tbPhotocopy(0 To rowat_tbPhotocopy - 1) As Long

        For i As Int32 = 0 To rowat_tbPhotocopy - 1
            pctype(i) = Convert.ToInt64(rs2.Rows(i).Item(0))
        Next
        For i As Int32 = 0 To rowat_tbPhotocopy - 1
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT fphotocopytype FROM tbPHOTOCOPYTYPE WHERE fphotocopytypeid = " & pctype(i)
            v11DataAdapter.Fill(v11DataSet)
            rs3 = v11DataSet.Tables(0)
            pctype1(i) = Convert.ToString(rs3.Rows(0).Item(0))
        Next

        For i As Int32 = 0 To rowat_tbPhotocopy - 1
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal,fdiscount,ftax, fnoofpages FROM tbPHOTOCOPY WHERE fuserid LIKE '" & userIdFilter & "' and fphotocopytypeid= " & pctype(i) & " and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
            v11DataAdapter.Fill(v11DataSet)
            rs9 = v11DataSet.Tables(0)
            Dim rowat6 As Int32 = rs9.Rows.Count
            Dim idrNtPhot As Double = 0
            Dim idrDscPhot As Double = 0
            Dim idrTaxPhot As Double = 0
            Dim SheetsUsedPhot As Integer = 0

            For a As Int32 = 0 To rowat6 - 1
                idrNtPhot = idrNtPhot + Convert.ToDouble(rs9.Rows(a).Item(0))
                idrDscPhot = idrDscPhot + Convert.ToDouble(rs9.Rows(a).Item(1))
                idrTaxPhot = idrTaxPhot + Convert.ToDouble(rs9.Rows(a).Item(2))
                SheetsUsedPhot = SheetsUsedPhot + Convert.ToInt64(rs9.Rows(a).Item(3))
            Next

            nt_tbPhotocopy(i) = idrNtPhot
            dsc_tbPhotocopy(i) = idrDscPhot
            tx_tbPhotocopy(i) = idrTaxPhot
            sheets_tbPhotocopy(i) = SheetsUsedPhot

        Next

        rtb_PHOTOCOPY_Services = "PHOTOCOPY SERVICE" & vbNewLine & vbNewLine
        For i As Int32 = 0 To rowat_tbPhotocopy - 1
            If nt_tbPhotocopy(i) <> 0 Then
                rtb_PHOTOCOPY_Services = rtb_PHOTOCOPY_Services & pctype1(i) & "     " & FormatNumber(nt_tbPhotocopy(i), 2) & "          (Discount = " & FormatNumber(dsc_tbPhotocopy(i), 2) & "          Tax = " & FormatNumber(tx_tbPhotocopy(i), 2) & "          Sheets used = " & FormatNumber(sheets_tbPhotocopy(i), 0) & ")" & vbNewLine
            End If
        Next
        ' Unlike the black and white and colour totals, this total line gives no page figure.
        ' Photocopy pages appear only in the per-type lines and inside S_SheetsUsed.
        rtb_PHOTOCOPY_Services = rtb_PHOTOCOPY_Services & vbNewLine & "Total Photocopy Service Sales" & vbNewLine & FormatNumber(idrNtPhotocopy, 2) & "          (Total Discount = " & FormatNumber(idrDscPhotocopy, 2) & "          Total Tax = " & FormatNumber(idrTaxPhotocopy, 2) & ")"


        ' This services figure sums the net totals of cyber, black and white, colour, scanning,
        ' typesetting, binding, laminating and photocopy. Stock sales, miscellaneous, expenses and
        ' other expenses are not part of it. The summary lines are appended to the photocopy text,
        ' so in the final report they print directly after the photocopy section.
        rtb_PHOTOCOPY_Services = rtb_PHOTOCOPY_Services & vbNewLine & vbNewLine & "Total Services Amount     =     " & FormatNumber((idrNtCyb + idrNtBLK + idrNetTotalColour + idrNtScanning + idrNtTypesetting + idrNtBinding + idrNtLaminating + idrNtPhotocopy), 2)
        rtb_PHOTOCOPY_Services = rtb_PHOTOCOPY_Services & vbNewLine & "Total Services Discount Amount     =     " & FormatNumber((idrDscCyb + idrDscBLK + idrDiscountColour + idrDscScanning + idrDscTypesetting + idrDscBinding + idrDscLaminating + idrDscPhotocopy + idrDscMisc), 2)
        rtb_PHOTOCOPY_Services = rtb_PHOTOCOPY_Services & vbNewLine & "Total Services Tax Amount     =     " & FormatNumber((idrTaxCyb + idrTaxBLK + idrTaxColour + idrTaxScanning + idrTaxTypesetting + idrTaxBinding + idrTaxLaminating + idrTaxPhotocopy + idrTaxMisc), 2)
        ' Printed with no decimals. It adds the pages of all three page-counting kinds; for
        ' example, 100 black and white, 40 colour and 260 photocopy pages give 400.
        rtb_PHOTOCOPY_Services = rtb_PHOTOCOPY_Services & vbNewLine & "Total Sheets Used     =     " & FormatNumber(S_SheetsUsed, 0)

        ''get miscellaneous
        v11DataSet.Reset()
        ' Miscellaneous rows are summed here for the section total, and they also feed
        ' GrandTotalDiscount and GrandTotalTax. The per-item breakdown is built further down.
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal,fdiscount,ftax FROM tbMISCELLANEOUS WHERE fuserid LIKE '" & userIdFilter & "' and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        v11DataAdapter.Fill(v11DataSet)
        rs14 = v11DataSet.Tables(0)
        Dim rowate As Int32 = rs14.Rows.Count

        For i As Int32 = 0 To rowate - 1
            idrNtMisc = idrNtMisc + Convert.ToDouble(rs14.Rows(i).Item(0))
            idrDscMisc = idrDscMisc + Convert.ToDouble(rs14.Rows(i).Item(1))
            GrandTotalDiscount = GrandTotalDiscount + Convert.ToDouble(rs14.Rows(i).Item(1))
            idrTaxMisc = idrTaxMisc + Convert.ToDouble(rs14.Rows(i).Item(2))
            GrandTotalTax = GrandTotalTax + Convert.ToDouble(rs14.Rows(i).Item(2))
        Next

        v11DataSet.Reset()
        ' tbEXPENSE has a single amount column, fexpense, read as Item(0). No discount or tax is
        ' taken from expense rows.
        v11DataAdapter.SelectCommand.CommandText = "SELECT fexpense FROM tbEXPENSE WHERE fuserid LIKE '" & userIdFilter & "' and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
        v11DataAdapter.Fill(v11DataSet)
        rs5 = v11DataSet.Tables(0)
        Dim rowat14 As Int32 = rs5.Rows.Count

        For i As Int32 = 0 To rowat14 - 1
            ' The running sum of tbEXPENSE.fexpense for the user and range; not added to GrandTotalTax.
            S_Expenses = S_Expenses + Convert.ToDouble(rs5.Rows(i).Item(0))
        Next
        '-------------------------------------------------------------------------------
        '                                                   MISCELLANEOUS
        '--------------------------------------------------------------------------------

        Dim rs9_misc As DataTable
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT DISTINCT fmiscitemid FROM tbMISCELLANEOUS"
        v11DataAdapter.Fill(v11DataSet)
        rs9_misc = v11DataSet.Tables(0)
        Dim rowat6_MISC As Int32 = rs9_misc.Rows.Count


        ' Item ids and their names from tbMISCELLANEOUSTYPE.fmisc sit at the same index, as in the
        ' other sections. Items are listed from every tbMISCELLANEOUS row, whatever the user or
        ' date.
        Dim ctype_misc(0 To rowat6_MISC - 1) As Int64
        Dim ctype1_misc(0 To rowat6_MISC - 1) As String

        For i As Int32 = 0 To rowat6_MISC - 1
            ctype_misc(i) = Convert.ToInt64(rs9_misc.Rows(i).Item(0))
        Next
        For i As Int32 = 0 To rowat6_MISC - 1
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT fmisc FROM tbMISCELLANEOUSTYPE WHERE fmiscitemid = " & ctype_misc(i)
            v11DataAdapter.Fill(v11DataSet)
            rs9 = v11DataSet.Tables(0)
            ctype1_misc(i) = Convert.ToString(rs9.Rows(0).Item(0))
        Next

        Dim rs9_misc2 As DataTable
        Dim rowat2_MISC As Integer
        Dim nt_tbmisc(0 To rowat6_MISC - 1) As Double
        Dim dsc_tbmisc(0 To rowat6_MISC - 1) As Double
        Dim tx_tbmisc(0 To rowat6_MISC - 1) As Double
        ' These three are declared once, outside the loop, so they are zeroed at the top of each
        ' pass. Without that, each item would also carry the sums of the items before it.
        Dim net_Misc As Double
        Dim dsc_Misc As Double
        Dim tx_Misc As Double
        For i As Int32 = 0 To rowat6_MISC - 1
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal,fdiscount,ftax FROM tbMISCELLANEOUS WHERE fuserid LIKE '" & userIdFilter & "' and fmiscitemid= " & ctype_misc(i) & " and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
            v11DataAdapter.Fill(v11DataSet)
            rs9_misc2 = v11DataSet.Tables(0)
            rowat2_MISC = rs9_misc2.Rows.Count
            net_Misc = 0
            dsc_Misc = 0
            tx_Misc = 0
            For a As Int32 = 0 To rowat2_MISC - 1
                net_Misc = net_Misc + Convert.ToDouble(rs9_misc2.Rows(a).Item(0))
                dsc_Misc = dsc_Misc + Convert.ToDouble(rs9_misc2.Rows(a).Item(1))
                tx_Misc = tx_Misc + Convert.ToDouble(rs9_misc2.Rows(a).Item(2))
            Next
            nt_tbmisc(i) = net_Misc
            dsc_tbmisc(i) = dsc_Misc
            tx_tbmisc(i) = tx_Misc
        Next
        rtb_MISCELLANEOUS = "MISCELLANEOUS" & vbNewLine & vbNewLine
        For i As Int32 = 0 To rowat6_MISC - 1
            If nt_tbmisc(i) <> 0 Then
                ' Passing -1 as the digit count tells FormatNumber to use the regional default for
                ' decimals. Miscellaneous and expense figures can therefore show a different
                ' number of decimals than sections formatted with 2.
                rtb_MISCELLANEOUS = rtb_MISCELLANEOUS & ctype1_misc(i) & "     " & FormatNumber(nt_tbmisc(i), -1) & "          (Discount = " & FormatNumber(dsc_tbmisc(i), -1) & "          Tax = " & FormatNumber(tx_tbmisc(i), -1) & ")" & vbNewLine
            End If
        Next
        ' These closing miscellaneous figures come from the tbMISCELLANEOUS query run before the
        ' expense query, not from the per-item arrays.
        rtb_MISCELLANEOUS = rtb_MISCELLANEOUS & vbNewLine & "Total Miscellaneous" & vbNewLine & FormatNumber(idrNtMisc, -1) & "          (Total Discount = " & FormatNumber(idrDscMisc, -1) & "          Total Tax = " & FormatNumber(idrTaxMisc, -1) & ")"
        ''''''''-------------------------------------------------------------------------
        ''''''''                                          expense
        ''''''''-------------------------------------------------------------------------
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT DISTINCT fexpensetypeid FROM tbEXPENSE"
        v11DataAdapter.Fill(v11DataSet)

        rs16 = v11DataSet.Tables(0)
        Dim rowat10_ex As Int32 = rs16.Rows.Count
        ' Expense type ids are converted with Convert.ToInt16, so they must lie between -32,768
        ' and 32,767 or OverflowException is thrown.
        Dim ctype_ex(0 To rowat10_ex - 1) As Short
        Dim ctype1_ex(0 To rowat10_ex - 1) As String
        ' amount_ex holds one summed expense per type id, at the same index as the id in ctype_ex
        ' and the name in ctype1_ex.
        Dim amount_ex(0 To rowat10_ex - 1) As Double

        For i As Int32 = 0 To rowat10_ex - 1
            ctype_ex(i) = Convert.ToInt16(rs16.Rows(i).Item(0))
        Next
        For i As Int32 = 0 To rowat10_ex - 1
            v11DataSet.Reset()
            ' The Short id is concatenated as a plain number. For example, id 12 gives "WHERE
            ' fexpensetypeid = 12".
            v11DataAdapter.SelectCommand.CommandText = "SELECT fexpense FROM tbEXPENSETYPE WHERE fexpensetypeid = " & ctype_ex(i)
            v11DataAdapter.Fill(v11DataSet)
            rs1 = v11DataSet.Tables(0)
            ctype1_ex(i) = Convert.ToString(rs1.Rows(0).Item(0))
        Next

        For i As Int32 = 0 To rowat10_ex - 1
            v11DataSet.Reset()
            ' Uses the same user and inclusive-date filter as the section-wide tbEXPENSE query,
            ' narrowed to one expense type.
            v11DataAdapter.SelectCommand.CommandText = "SELECT fexpense FROM tbEXPENSE WHERE fuserid LIKE '" & userIdFilter & "' and fexpensetypeid= " & ctype_ex(i) & " and fdate >= #" & JET_DATE(dateFrom.Value) & "# and fdate <= #" & JET_DATE(dateTo.Value) & "#"
            v11DataAdapter.Fill(v11DataSet)
            rs5 = v11DataSet.Tables(0)
            Dim rowat_ex As Int32 = rs5.Rows.Count
            ' A new Double array already starts at 0. This line sets the starting point of type
            ' i's sum explicitly before its rows are added.
            amount_ex(i) = 0
            For a As Int32 = 0 To rowat_ex - 1
                amount_ex(i) = amount_ex(i) + Convert.ToDouble(rs5.Rows(a).Item(0))
            Next
        Next

        rtbExpense = "EXPENSE" & vbNewLine & vbNewLine
        For i As Int32 = 0 To rowat10_ex - 1
            If amount_ex(i) <> 0 Then
                ' Expense lines show only the name and the amount, separated by ten spaces rather
                ' than five. The amount uses the regional default number of decimals.
                rtbExpense = rtbExpense & ctype1_ex(i) & "          " & FormatNumber(amount_ex(i), -1) & vbNewLine
            End If
        Next
        ' The printed total comes from the single tbEXPENSE query run before the miscellaneous
        ' section, not from summing amount_ex. Types with a zero sum are hidden above but still
        ' count toward this figure.
        rtbExpense = rtbExpense & vbNewLine & "Total Expenses" & vbNewLine & FormatNumber(S_Expenses, -1)


        ' The summary holds discount and tax summed over stock, cyber, black and white, colour,
        ' scanning, typesetting, binding, laminating, photocopy and miscellaneous rows, plus pages
        ' from the three page-counting kinds. No profit or net figure is computed here.
        rtbSummary = "SUMMARY" & vbNewLine & vbNewLine & "Grand Total Discount = " & FormatNumber(GrandTotalDiscount, -1) & "          Grand Total Tax = " & FormatNumber(GrandTotalTax, -1) & "          Sheets = " & FormatNumber(S_SheetsUsed, 0)

        ' This sets the section order of the stored report. When the cyber or other-expense text
        ' is empty, only the blank lines around it remain.
        rtbReport = rtb_MyShop_SALES & vbNewLine & vbNewLine & rtbServices_CYBER & vbNewLine & vbNewLine & rtbServices_BLACK_WHITE & vbNewLine & vbNewLine & rtbServices_COLOUR & vbNewLine & vbNewLine & rtb_SCANNING_Services & vbNewLine & vbNewLine & rtb_TypesettingServices & vbNewLine & vbNewLine & rtb_BINDindService & vbNewLine & vbNewLine & _
        rtb_LaminatingServices & vbNewLine & vbNewLine & rtb_PHOTOCOPY_Services & vbNewLine & vbNewLine & rtb_MISCELLANEOUS & vbNewLine & vbNewLine & rtbExpense & vbNewLine & vbNewLine & rtbOtherExpenses & vbNewLine & vbNewLine & rtbSummary


        ' Quotes in the report text are doubled so the SQL literal stays closed. Each run adds
        ' another row, and this method never removes earlier ones.
        v11DataAdapter.InsertCommand.CommandText = "INSERT INTO rptPnLDetails(f_reportstring) VALUES ('" & rtbReport.Replace("'", "''") & "')"
        ' Fill opens and closes a closed connection by itself, but ExecuteNonQuery does not. So
        ' the connection is opened just for this call and closed right after.
        v11Connection.Open()
        ' Adds the new rptPnLDetails row. If this call throws, the Close below is skipped and the
        ' tbOFFICE update does not run.
        v11DataAdapter.InsertCommand.ExecuteNonQuery()
        v11Connection.Close()

        ' This writes the range into the tbOFFICE row with f_id 100, for printing alongside the
        ' report. If no such row exists, ExecuteNonQuery changes nothing and raises no error. The
        ' dates are stored as quoted text in the DateTime's default string form.
        v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbOFFICE SET frpt_fromdate='" & dateFrom.Value & "', frpt_todate='" & dateTo.Value & "' WHERE f_id= 100"
        ' Opened again for the update. By this point the insert has already run, so a failure here
        ' leaves the report row stored while tbOFFICE keeps its previous range.
        v11Connection.Open()
        v11DataAdapter.UpdateCommand.ExecuteNonQuery()
        v11Connection.Close()
    End Sub

End Class
