' Builds a plain-text sales summary for a chosen date range and opens a report window for it. On
' load, the form points v11Connection at the stored database, sets the range to today, and copies
' the auto-email, backup, cyber-option and office rows into module fields. When Send is clicked
' and f_auto is "Yes", the form first copies today's external counter totals into tbCYBER. It then
' requires remarks and the f_report privilege before DAILY_SALES sums every sales table over the
' range, itemises the shop, miscellaneous and expense types, and stores the text in _SALESMSG and
' preparedRpt. The queries share one adapter and data set, which is reset or cleared before each
' fill so that Tables(0) holds only that query's result.
Option Explicit On

Imports System.Data.OleDb
''' <summary>
''' The form keeps no fields of its own; results pass through module fields such as _SALESMSG,
''' preparedRpt, curMs, curSs and the ccp_* totals.
''' </summary>
Public Class frmSendManuelSales

    Private Sub SendManuelSales_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must come first, because every query below runs through v11Connection; the string is
        ' taken from the stored setting, not from the module's _dbcon field.
        v11Connection.ConnectionString = My.Settings._dbcon
        ' Setting Value also sets Text. Queries later splice Text, which follows CustomFormat
        ' dd-MMM-yy, so only the date reaches the SQL. The times show only through Value in the
        ' report header.
        dateFrom.Value = Today
        ' Today at 00:00, plus one day, minus one second, gives 23:59:59 today, so the header
        ' shows a whole-day span.
        dateTo.Value = Today.AddDays(1).AddSeconds(-1)

        'get autosettings
        GET_AUTO_SETTINGS()
        'get cyber option
        GET_CYBER_OPTION()
        'disply office details
        GET_OFFICE_DETAILS()
    End Sub
    ''' <summary>
    ''' Every total is summed in the client, row by row, from each table's amount column over the
    ''' range. The net figure is the sum of all sales categories plus shop sales, minus expenses.
    ''' For shop, miscellaneous and expense entries, the method also builds a per-type breakdown: it
    ''' takes the distinct type ids, looks up each name, and re-sums that type's rows in the range.
    ''' Any failure, such as a missing lookup row or a DBNull amount, throws out to btnSend_Click.
    ''' </summary>
    Private Sub DAILY_SALES()
        Dim miscMsgHeader As String = ""
        Dim exMsgHeader As String = ""
        Dim shopMsgHeader As String = ""
        Dim i, z, codeCounter, countlEntries As Integer
        Dim _totalSheets As Integer = 0
        Dim _tbCURRENCY, _tbOffice, _tbCYBER, _tbPHOTOCOPY, _tbSCAN, _tbTS, _tbBINDING, _tbLAMINATE, _tbMISCELLANEOUS, _tbEXPENSE As DataTable
        Dim revenueShop, shopSales, miscSales As Double
        Dim expenseTotal, laminatingSales As Double
        Dim cyberSales, bwSales, cSales, typeSales, scanningSales, photocopySales As Double
        Dim bindingLine, cyberLine, typesettingLine, scanningLine, photocopyLine, laminatingLine, expenseLine, printColourLine, printBWLine, miscLine, shopLine As String

        'get currency
        v11DataSet.Reset()
        ' Only the first row is used: columns 2 and 4 become curMs and curSs for the Currency
        ' line. An empty table makes Rows(0) throw.
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbCURRENCY"

        v11DataAdapter.Fill(v11DataSet)
        _tbCURRENCY = v11DataSet.Tables(0)
        curMs = Convert.ToString(_tbCURRENCY.Rows(0)(2))
        curSs = Convert.ToString(_tbCURRENCY.Rows(0)(4))

        '----------MySHOP---------------
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal FROM tbMyShop WHERE fdate >= #" & dateFrom.Text & "# and fdate <= #" & dateTo.Text & "#"
        v11DataAdapter.Fill(v11DataSet)
        _tbCYBER = v11DataSet.Tables(0)
        codeCounter = _tbCYBER.Rows.Count
        For i = 0 To codeCounter - 1
            shopSales += Convert.ToDouble(_tbCYBER.Rows(i)(0))
        Next
        ' get shop type
        v11DataSet.Reset()
        ' The ids come from all of tbMyShop, not just the range, so types without sales in the
        ' range get a revenue of 0 and are dropped at the listing step.
        v11DataAdapter.SelectCommand.CommandText = "SELECT DISTINCT ftypeid FROM tbMyShop"
        v11DataAdapter.Fill(v11DataSet)
        _tbCYBER = v11DataSet.Tables(0)
        codeCounter = _tbCYBER.Rows.Count
        ' With no rows, the upper bound is -1 and VB creates empty arrays, so the loops below do
        ' nothing. Ids above 32767 overflow Int16.
        Dim _code(codeCounter - 1) As Int16
        Dim _desc(codeCounter - 1) As String
        Dim _revenue(codeCounter - 1) As Double

        For i = 0 To codeCounter - 1
            _code(i) = Convert.ToInt16(_tbCYBER.Rows(i)(0))
        Next
        For i = 0 To codeCounter - 1
            v11DataSet.Reset()
            ' Every id found in tbMyShop needs a matching tbMyShopType row, because Rows(0) throws
            ' on an empty result; if several rows match, the first name wins.
            v11DataAdapter.SelectCommand.CommandText = "SELECT ftypename FROM tbMyShopType WHERE ftypeid = " & _code(i)
            v11DataAdapter.Fill(v11DataSet)
            _tbCYBER = v11DataSet.Tables(0)
            _desc(i) = Convert.ToString(_tbCYBER.Rows(0)(0))
        Next

        For i = 0 To codeCounter - 1
            v11DataSet.Reset()
            ' Example: if type 3 has two rows in the range, 150 and 50, then _revenue for that
            ' type is 200.
            v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal FROM tbMyShop WHERE ftypeid= " & _code(i) & " and fdate >= #" & dateFrom.Text & "# and fdate <= #" & dateTo.Text & "#"
            v11DataAdapter.Fill(v11DataSet)
            _tbCYBER = v11DataSet.Tables(0)
            ' display shop details
            countlEntries = _tbCYBER.Rows.Count
            ' Reset for each type so that one type's sum does not carry into the next.
            revenueShop = 0.0
            For z = 0 To countlEntries - 1
                revenueShop += Convert.ToDouble(_tbCYBER.Rows(z)(0))
            Next
            _revenue(i) = revenueShop
        Next
        Dim _firstLine As String = "____________________ =   "
        For i = 0 To codeCounter - 1
            ' Only nonzero totals are listed, so a type whose entries cancel out (20 and -20) is
            ' hidden, while a negative total still shows.
            If _revenue(i) <> 0.0 Then
                shopMsgHeader = shopMsgHeader & _desc(i) & vbNewLine
                ' FormatNumber with no digit count follows the system's regional settings for
                ' decimals and grouping.
                shopMsgHeader = shopMsgHeader & _firstLine + FormatNumber(_revenue(i)) & vbNewLine
            End If
        Next

        '----------CYBER---------------
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal FROM tbCYBER WHERE fdate >= #" & dateFrom.Text & "# and fdate <= #" & dateTo.Text & "#"
        v11DataAdapter.Fill(v11DataSet)

        'sorting cyber record
        _tbCYBER = v11DataSet.Tables(0)
        countlEntries = _tbCYBER.Rows.Count
        'read cyber record 
        For i = 0 To countlEntries - 1
            cyberSales += Convert.ToDouble(_tbCYBER.Rows(i)(0))
        Next


        '----------PRINTING---------------
        v11DataSet.Reset()
        ' Colour printing and photocopy also add their fnoofpages to _totalSheets, so the sheet
        ' count covers all three page-based services. Each page value must fit Int16.
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal, fnoofpages FROM tbPRINTBW WHERE fdate >= #" & dateFrom.Text & "# and fdate <= #" & dateTo.Text & "#"
        v11DataAdapter.Fill(v11DataSet)

        _tbPHOTOCOPY = v11DataSet.Tables(0)
        countlEntries = _tbPHOTOCOPY.Rows.Count
        For i = 0 To countlEntries - 1
            bwSales += Convert.ToDouble(_tbPHOTOCOPY.Rows(i)(0))
            _totalSheets += Convert.ToInt16(_tbPHOTOCOPY.Rows(i)(1))
        Next

        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal, fnoofpages FROM tbPRINTC WHERE fdate >= #" & dateFrom.Text & "# and fdate <= #" & dateTo.Text & "#"
        v11DataAdapter.Fill(v11DataSet)

        _tbPHOTOCOPY = v11DataSet.Tables(0)
        countlEntries = _tbPHOTOCOPY.Rows.Count
        For i = 0 To countlEntries - 1
            cSales += Convert.ToDouble(_tbPHOTOCOPY.Rows(i)(0))
            _totalSheets += Convert.ToInt16(_tbPHOTOCOPY.Rows(i)(1))
        Next



        ''---------------SCANNNING-------------------
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal FROM tbSCAN WHERE fdate >= #" & dateFrom.Text & "# and fdate <= #" & dateTo.Text & "#"
        v11DataAdapter.Fill(v11DataSet)

        _tbSCAN = v11DataSet.Tables(0)
        countlEntries = _tbSCAN.Rows.Count
        For i = 0 To countlEntries - 1
            scanningSales += Convert.ToDouble(_tbSCAN.Rows(i)(0))
        Next


        ''---------------Typesetting-------------------
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal FROM tbTYPESETTING WHERE fdate >= #" & dateFrom.Text & "# and fdate <= #" & dateTo.Text & "#"
        v11DataAdapter.Fill(v11DataSet)

        _tbTS = v11DataSet.Tables(0)
        countlEntries = _tbTS.Rows.Count
        For i = 0 To countlEntries - 1
            typeSales += Convert.ToDouble(_tbTS.Rows(i)(0))
        Next
        ' Binding total; it feeds the net figure and the Binding line like the other categories.
        Dim bindingSun As Double
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal FROM tbBINDING WHERE fdate >= #" & dateFrom.Text & "# and fdate <= #" & dateTo.Text & "#"
        v11DataAdapter.Fill(v11DataSet)


        _tbBINDING = v11DataSet.Tables(0)
        countlEntries = _tbBINDING.Rows.Count
        For i = 0 To countlEntries - 1
            bindingSun += Convert.ToDouble(_tbBINDING.Rows(i)(0))
        Next

        '---------------LAMINATE------------

        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal FROM tbLAMINATE WHERE fdate >= #" & dateFrom.Text & "# and fdate <= #" & dateTo.Text & "#"
        v11DataAdapter.Fill(v11DataSet)

        _tbLAMINATE = v11DataSet.Tables(0)
        countlEntries = _tbLAMINATE.Rows.Count
        For i = 0 To countlEntries - 1
            laminatingSales += Convert.ToDouble(_tbLAMINATE.Rows(i)(0))
        Next


        '---------------photocopy------------
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal, fnoofpages FROM tbPHOTOCOPY WHERE fdate >= #" & dateFrom.Text & "# and fdate <= #" & dateTo.Text & "#"
        v11DataAdapter.Fill(v11DataSet)

        _tbPHOTOCOPY = v11DataSet.Tables(0)
        countlEntries = _tbPHOTOCOPY.Rows.Count
        For i = 0 To countlEntries - 1
            photocopySales += Convert.ToDouble(_tbPHOTOCOPY.Rows(i)(0))
            _totalSheets += Convert.ToInt16(_tbPHOTOCOPY.Rows(i)(1))
        Next

        '---------------miscellaneous------------
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal FROM tbMISCELLANEOUS WHERE fdate >= #" & dateFrom.Text & "# and fdate <= #" & dateTo.Text & "#"
        v11DataAdapter.Fill(v11DataSet)

        _tbMISCELLANEOUS = v11DataSet.Tables(0)
        countlEntries = _tbMISCELLANEOUS.Rows.Count
        For i = 0 To countlEntries - 1
            miscSales += Convert.ToDouble(_tbMISCELLANEOUS.Rows(i)(0))
        Next

        '------------EXPENSE----------------
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT fexpense FROM tbEXPENSE WHERE fdate >= #" & dateFrom.Text & "# and fdate <= #" & dateTo.Text & "#"
        v11DataAdapter.Fill(v11DataSet)

        _tbEXPENSE = v11DataSet.Tables(0)
        countlEntries = _tbEXPENSE.Rows.Count
        For i = 0 To countlEntries - 1
            ' The expense total is the only amount subtracted from net sales.
            expenseTotal += Convert.ToDouble(_tbEXPENSE.Rows(i)(0))
        Next

        '-------------------MISCELLANEOUS--------------------------------
        'get misc code
        v11DataSet.Reset()
        ' As with the shop types, ids are taken from every miscellaneous row ever entered, and
        ' each must have a tbMISCELLANEOUSTYPE row.
        v11DataAdapter.SelectCommand.CommandText = "SELECT DISTINCT fmiscitemid FROM tbMISCELLANEOUS"
        v11DataAdapter.Fill(v11DataSet)
        _tbMISCELLANEOUS = v11DataSet.Tables(0)
        codeCounter = _tbMISCELLANEOUS.Rows.Count
        Dim miscCode(codeCounter - 1) As Int16
        Dim miscDesc(codeCounter - 1) As String
        Dim miscRevenue(codeCounter - 1) As Double
        'read code
        For i = 0 To codeCounter - 1
            miscCode(i) = Convert.ToInt16(_tbMISCELLANEOUS.Rows(i)(0))
        Next
        'read item description using code
        For i = 0 To codeCounter - 1
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT fmisc FROM tbMISCELLANEOUSTYPE WHERE fmiscitemid = " & miscCode(i)
            v11DataAdapter.Fill(v11DataSet)
            _tbMISCELLANEOUS = v11DataSet.Tables(0)
            miscDesc(i) = Convert.ToString(_tbMISCELLANEOUS.Rows(0)(0))
        Next

        Dim revenueMisc, revenueExp As Double
        'sort code and display revenue
        For i = 0 To codeCounter - 1
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT fnettotal FROM tbMISCELLANEOUS WHERE fmiscitemid= " & miscCode(i) & " and fdate >= #" & dateFrom.Text & "# and fdate <= #" & dateTo.Text & "#"
            v11DataAdapter.Fill(v11DataSet)
            _tbMISCELLANEOUS = v11DataSet.Tables(0)
            ' display miscellaneous details
            countlEntries = _tbMISCELLANEOUS.Rows.Count
            ' Cleared for each item, so each miscRevenue entry holds only its own item's sum.
            revenueMisc = 0.0
            For z = 0 To countlEntries - 1
                revenueMisc += Convert.ToDouble(_tbMISCELLANEOUS.Rows(z)(0))
            Next
            miscRevenue(i) = revenueMisc
        Next
        Dim _firstLine2 As String = "____________________ =   "
        For i = 0 To codeCounter - 1
            If miscRevenue(i) <> 0.0 Then
                miscMsgHeader = miscMsgHeader & miscDesc(i) & vbNewLine
                miscMsgHeader = miscMsgHeader & _firstLine2 + FormatNumber(miscRevenue(i)) & vbNewLine
            End If
        Next
        '''''''EXPENSE''''''''''''''''''''''''''''''''
        v11DataSet.Reset()
        ' The expense breakdown repeats the shop pattern: distinct ids from the whole table, a
        ' name lookup per id, then a sum in the range per id.
        v11DataAdapter.SelectCommand.CommandText = "SELECT DISTINCT fexpensetypeid FROM tbEXPENSE"
        v11DataAdapter.Fill(v11DataSet)
        _tbEXPENSE = v11DataSet.Tables(0)
        codeCounter = _tbEXPENSE.Rows.Count

        Dim _expensecode(codeCounter - 1) As Int16
        Dim _expensedesc(codeCounter - 1) As String
        Dim _expenserevenue(codeCounter - 1) As Double

        For i = 0 To codeCounter - 1
            _expensecode(i) = Convert.ToInt16(_tbEXPENSE.Rows(i)(0))
        Next
        For i = 0 To codeCounter - 1
            v11DataSet.Reset()
            ' A DBNull name would convert to "", but an id with no type row makes Rows(0) throw.
            v11DataAdapter.SelectCommand.CommandText = "SELECT fexpense FROM tbEXPENSETYPE WHERE fexpensetypeid = " & _expensecode(i)
            v11DataAdapter.Fill(v11DataSet)
            _tbEXPENSE = v11DataSet.Tables(0)
            _expensedesc(i) = Convert.ToString(_tbEXPENSE.Rows(0)(0))
        Next

        'sort code and display revenue
        For i = 0 To codeCounter - 1
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT fexpense FROM tbEXPENSE WHERE fexpensetypeid= " & _expensecode(i) & " and fdate >= #" & dateFrom.Text & "# and fdate <= #" & dateTo.Text & "#"
            v11DataAdapter.Fill(v11DataSet)
            _tbEXPENSE = v11DataSet.Tables(0)
            ' display Expense details
            countlEntries = _tbEXPENSE.Rows.Count
            revenueExp = 0.0
            For z = 0 To countlEntries - 1
                revenueExp += Convert.ToDouble(_tbEXPENSE.Rows(z)(0))

            Next

            _expenserevenue(i) = revenueExp
        Next
        Dim _firstLine3 As String = "____________________ =   "
        For i = 0 To codeCounter - 1
            If _expenserevenue(i) <> 0.0 Then
                exMsgHeader = exMsgHeader & _expensedesc(i) & vbNewLine
                exMsgHeader = exMsgHeader & _firstLine3 + FormatNumber(_expenserevenue(i)) & vbNewLine

            End If
        Next



        'get office name and monitoring status
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbOFFICE"
        v11DataAdapter.Fill(v11DataSet)
        _tbOffice = v11DataSet.Tables(0)
        ' Column 9 is the column GET_OFFICE_DETAILS stores as floggingstatus, so the Monitoring
        ' Status line mirrors whether activity logging is on.
        Dim officeName As String = Convert.ToString(_tbOffice.Rows(0)(1))
        Dim active As String = Convert.ToString(_tbOffice.Rows(0)(9))
        ' The rounded string from FormatNumber is converted back into the Double field. Example:
        ' cyber 100, black-and-white 20.5, expense 30 and shop 50 give 100 + 20.5 - 30 + 50 =
        ' 140.5.
        myNetSales = FormatNumber(cyberSales + bwSales + cSales + scanningSales + typeSales + bindingSun + laminatingSales + photocopySales + miscSales - expenseTotal + shopSales, 2)

        Dim reportBegins As String = "                    Report Begins"
        Dim reportEnds As String = "                    Report Ends"
        Dim line_sample As String = "________________________________"

        Dim sheetsUsed As String

        Dim _firstLine4 As String = "____________________ =   "
        ' The sheet count is shown only when some printing or photocopy pages were recorded.
        If _totalSheets > 0 Then
            sheetsUsed = ", A4 Sheets used :: " + FormatNumber(_totalSheets, 0)
        Else
            sheetsUsed = ""
        End If

        ' The match is exact and case-sensitive, so "yes" or an empty value reads as Inactive.
        If active = "Yes" Then
            active = "Active"
        Else
            active = "Inactive"
        End If

        '----------CYBER---------------
        If cyberSales > 0 Then
            ' Each category line appears only when its total is positive. A category with no
            ' entries, or with a negative net, drops out of the body but still counts in the net
            ' sales figure.
            cyberLine = "Cyber (Sync Sales from CCP)" & vbNewLine & _firstLine4 + FormatNumber(cyberSales) & vbNewLine
        Else
            cyberLine = ""
        End If

        If bwSales > 0 Then
            printBWLine = "Black and White Printing" & vbNewLine & _firstLine4 + FormatNumber(bwSales) & vbNewLine
        Else
            printBWLine = ""
        End If
        If cSales > 0 Then
            printColourLine = "Colour Printing" & vbNewLine & _firstLine4 + FormatNumber(cSales) & vbNewLine
        Else
            printColourLine = ""
        End If

        If scanningSales > 0 Then
            scanningLine = "Scanning" & vbNewLine & _firstLine4 + FormatNumber(scanningSales) & vbNewLine
        Else
            scanningLine = ""
        End If
        If typeSales > 0 Then
            typesettingLine = "Typesetting" & vbNewLine & _firstLine4 + FormatNumber(typeSales) & vbNewLine
        Else
            typesettingLine = ""
        End If
        If bindingSun > 0 Then
            bindingLine = "Binding" & vbNewLine & _firstLine4 + FormatNumber(bindingSun) & vbNewLine
        Else
            bindingLine = ""
        End If
        If laminatingSales > 0 Then
            laminatingLine = "Laminating" & vbNewLine & _firstLine4 + FormatNumber(laminatingSales) & vbNewLine
        Else
            laminatingLine = ""
        End If
        If photocopySales > 0 Then
            photocopyLine = "Photocopy" & vbNewLine & _firstLine4 + FormatNumber(photocopySales) & vbNewLine
        Else
            photocopyLine = ""
        End If

        If miscSales > 0 Then
            miscLine = "*Miscellaneous" & vbNewLine & _firstLine4 + FormatNumber(miscSales) & vbNewLine
        Else
            miscLine = ""
        End If
        If expenseTotal > 0 Then
            ' The expense total is printed as a positive amount, even though the net figure
            ' subtracts it.
            expenseLine = "*Expense" & vbNewLine & _firstLine4 + FormatNumber(expenseTotal) & vbNewLine
        Else
            expenseLine = ""
        End If
        If shopSales > 0 Then
            shopLine = "*My Shop (Product Sales)" & vbNewLine & _firstLine4 + FormatNumber(shopSales) & vbNewLine
        Else
            shopLine = ""
        End If

        Dim netMsg As String = "[NET SALES]" & vbNewLine & "" & _firstLine4 & "[" & FormatNumber(myNetSales) & "]"
        Dim miscDetailsMsg As String
        Dim expenseDetailsMsg As String
        Dim shopDetailsMsg As String
        ' Stays empty unless at least one breakdown section below has content.
        Dim includeMsg As String = ""
        If miscMsgHeader = "" Then
            miscDetailsMsg = ""
        Else
            miscDetailsMsg = "::Miscellaneous Details" & vbNewLine & line_sample & vbNewLine & miscMsgHeader & line_sample & vbNewLine
            includeMsg = "*Details included"
        End If
        If exMsgHeader = "" Then
            expenseDetailsMsg = ""
        Else
            expenseDetailsMsg = "::Expense Details" & vbNewLine & line_sample & vbNewLine & exMsgHeader & line_sample & vbNewLine
            includeMsg = "*Details included"
        End If
        If shopMsgHeader = "" Then
            shopDetailsMsg = ""
        Else
            shopDetailsMsg = "::My Shop Details" & vbNewLine & line_sample & vbNewLine & shopMsgHeader & line_sample & vbNewLine
            includeMsg = "*Details included"
        End If

        ' The order is fixed: header, office and status, period, currency and sheets, category
        ' lines, net, detail sections, remarks, then sender. The period uses Value.ToString in the
        ' current culture, so it includes the times set on load.
        _SALESMSG = line_sample & vbNewLine & reportBegins & vbNewLine & line_sample & vbNewLine & _
        officeName & vbNewLine & "Monitoring Status :: " & active & vbNewLine & _
        "Transaction Period" & vbNewLine & "(" & dateFrom.Value.ToString & " → " & dateTo.Value.ToString & ")" & vbNewLine & _
        "Currency :: " & curMs & " and " & curSs & sheetsUsed & vbNewLine & line_sample & vbNewLine & cyberLine & printBWLine & printColourLine & scanningLine & typesettingLine & bindingLine & laminatingLine & photocopyLine & miscLine & expenseLine & shopLine & _
        line_sample & vbNewLine & netMsg & vbNewLine & line_sample & vbNewLine & includeMsg & vbNewLine & vbNewLine & vbNewLine & _
        line_sample & vbNewLine & miscDetailsMsg & expenseDetailsMsg & shopDetailsMsg & vbNewLine & _
        "Sender's Remarks: " & Trim(txtReportRemarks.Text) & _
        vbNewLine & "Sales sent by: " & fappuserid & " (" & fappusername & ")" & vbNewLine & _
        line_sample & vbNewLine & reportEnds & vbNewLine & line_sample

        ' The stored text is the message plus a trailing version label; frmShowReport is opened
        ' only after this is assigned.
        preparedRpt = _SALESMSG & vbNewLine & vbNewLine & "version 6.0"
    End Sub
    ''' <summary>
    ''' Reads the single tbCYBEROPTION row and picks one of four counter connection strings. It sums
    ''' today's SALES rows, then creates or updates the single tbCYBER row for today with the net
    ''' amount, logs the change, and refreshes the currency names. Every exception is swallowed in
    ''' the Catch, which only closes v11Connection, so a failed sync shows no message.
    ''' </summary>
    Private Sub SyncCyberSales()
        Dim _cyberId, _pubDesc As String
        Dim _tbCYBER_sync, _tbCYBEROPTION, _tbCYBER, _tbCURRENCY As DataTable
        Dim i, counterCyber, _version, linkedMode As Integer

        Try
            'check cyber option
            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbCYBEROPTION"
            v11DataAdapter.Fill(v11DataSet)
            _tbCYBEROPTION = v11DataSet.Tables(0)

            _version = 0
            linkedMode = 0

            ' On an empty option table, Rows(0) throws and the sync silently stops.
            cyberOption = Convert.ToString(_tbCYBEROPTION.Rows(0)(0))
            _version = Convert.ToInt16(_tbCYBEROPTION.Rows(0)(1))
            linkedMode = Convert.ToInt16(_tbCYBEROPTION.Rows(0)(2))

            'check counter version
            If cyberOption = "Off" Then
                ' Only the exact text "Off" skips the sync; any other value goes on to connect.
                Exit Sub
            Else

                ' Version 5 selects the _dbccp5 pair and any other version selects _dbccp6; a
                ' linked mode of 32 picks the main string, and anything else picks _alt. Example:
                ' version 5 with mode 64 uses _dbccp5_alt.
                If _version = 5 Then
                    If linkedMode = 32 Then
                        ccpConnection.ConnectionString = My.Settings._dbccp5
                    Else
                        ccpConnection.ConnectionString = My.Settings._dbccp5_alt
                    End If
                Else
                    If linkedMode = 32 Then
                        ccpConnection.ConnectionString = My.Settings._dbccp6
                    Else
                        ccpConnection.ConnectionString = My.Settings._dbccp6_alt
                    End If
                End If
            End If

            'query count for value
            ccpDataSet.Reset()

            ' Date.Today has a midnight time, and VB's string conversion drops a midnight time, so
            ' the pattern is '%' plus the machine's short date plus '%', matched against the
            ' DATETIME text.
            ccpDataAdapter.SelectCommand.CommandText = "SELECT AMOUNT, DISCOUNT, TAX1, TAX2, TAX3, DATETIME FROM SALES WHERE DATETIME LIKE '%" & Date.Today & "%'"

            ccpDataAdapter.Fill(ccpDataSet)

            _tbCYBER_sync = ccpDataSet.Tables(0)


            counterCyber = _tbCYBER_sync.Rows.Count()
            ' Zeroed before the count check, so with no sales today the totals read 0, tbCYBER
            ' stays untouched, and the currency is not refreshed.
            ccp_ftimecode = 0.0
            ccp_fdiscount = 0.0
            ccp_ftax1 = 0.0
            ccp_ftax2 = 0.0
            ccp_ftax3 = 0.0

            'get current total value
            If counterCyber = 0 Then
                Exit Sub
            End If

            'get total value
            For i = 0 To counterCyber - 1
                ' Columns follow the SELECT order: amount, discount and the three taxes. A DBNull
                ' value throws and ends the sync.
                ccp_ftimecode = ccp_ftimecode + Convert.ToDouble(_tbCYBER_sync.Rows(i)(0))
                ccp_fdiscount = ccp_fdiscount + Convert.ToDouble(_tbCYBER_sync.Rows(i)(1))
                ccp_ftax1 = ccp_ftax1 + Convert.ToDouble(_tbCYBER_sync.Rows(i)(2))
                ccp_ftax2 = ccp_ftax2 + Convert.ToDouble(_tbCYBER_sync.Rows(i)(3))
                ccp_ftax3 = ccp_ftax3 + Convert.ToDouble(_tbCYBER_sync.Rows(i)(4))
            Next
            'get cyber id
            Dim _fcyberCounter As Integer = 99999
            ' Probes CYBER1, CYBER2 and so on until one is unused, with one query per probe. Clear
            ' keeps the table schema while emptying the rows. If every id up to CYBER99999 exists,
            ' ccp_fid keeps its earlier value.
            For i = 1 To _fcyberCounter
                v11DataSet.Clear()
                v11DataAdapter.SelectCommand.CommandText = "SELECT fid FROM tbCYBER WHERE fid = 'CYBER" & i & "'"
                v11DataAdapter.Fill(v11DataSet)
                _tbCYBER = v11DataSet.Tables(0)
                If _tbCYBER.Rows.Count = 0 Then
                    ccp_fid = "CYBER" & i
                    Exit For
                End If
            Next

            'check current userid
            If fappuserid <> "" Then
                ' With no signed-in user id, ccp_fuserid keeps whatever it last held.
                ccp_fuserid = fappuserid
            End If

            v11DataSet.Reset()
            v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbCYBER WHERE fdate LIKE '%" & Date.Today & "%'"
            v11DataAdapter.Fill(v11DataSet)
            _tbCYBER = v11DataSet.Tables(0)
            'check if current record exist in tbCYBER
            _pubDesc = "Auto"
            ' Exactly one row for today is updated and none causes an insert; two or more rows
            ' match neither branch, so nothing is written.
            If _tbCYBER.Rows.Count = 1 Then
                'record exist (daily value exists)
                'update total value for this day and topic
                net_amount = ccp_ftimecode - ccp_fdiscount + ccp_ftax1 + ccp_ftax2 + ccp_ftax3
                _cyberId = Convert.ToString(_tbCYBER.Rows(0)(0))
                ' Numbers are spliced in as quoted text; quotes inside the user id and record id
                ' are doubled so they stay within their literals.
                v11DataAdapter.UpdateCommand.CommandText = "UPDATE tbCYBER SET ftimecode='" & net_amount & "',fdiscount='" & ccp_fdiscount & "', fnote='" & _pubDesc & "', ftax='" & ccp_ftax1 + ccp_ftax2 + ccp_ftax3 & "', fnettotal='" & net_amount & "', fuserid='" & Replace(ccp_fuserid, "'", "''") & "' WHERE fid= '" & Replace(_cyberId, "'", "''") & "'"
                ' The connection is opened just for this statement and closed at once; if the
                ' statement throws, the Catch closes it.
                v11Connection.Open()
                v11DataAdapter.UpdateCommand.ExecuteNonQuery()
                v11Connection.Close()
                '============================================================
                'log the update now and then
                Dim rnd As New Random
                Dim randNum As Integer
                ' Next(1, 20) returns 1 through 19, so about one update in nineteen is logged, and
                ' only when logging is on.
                randNum = rnd.Next(1, 20)
                If randNum = 5 Then
                    If floggingstatus = "Yes" Then
                        Dim _activity As String = Today.Date & " cyber sales updated (auto), ID: " & _cyberId

                        v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)" & _
                        "VALUES('" & Replace(fappuserid, "'", "''") & "' , '" & Replace(_activity, "'", "''") & "' , '" & net_amount & "' , '" & Now.ToShortTimeString & "' , '" & Now.Date & "')"
                        v11Connection.Open()
                        v11DataAdapter.InsertCommand.ExecuteNonQuery()
                        v11Connection.Close()
                    End If
                End If
                '================================================================
            ElseIf _tbCYBER.Rows.Count = 0 Then
                'create new record for this day
                net_amount = ccp_ftimecode - ccp_fdiscount + ccp_ftax1 + ccp_ftax2 + ccp_ftax3
                ' Uses the free id found by the probe loop and today's date as text.
                v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbCYBER(fid,ftimecode,fdate,fuserid,fnote,fdiscount,ftax,fnettotal)" & _
                "VALUES('" & ccp_fid & "' , '" & net_amount & "' , '" & Now.Date & "' , '" & Replace(ccp_fuserid, "'", "''") & "' , '" & _pubDesc & "' , '" & ccp_fdiscount & "' , '" & ccp_ftax1 + ccp_ftax2 + ccp_ftax3 & "' , '" & net_amount & "')"
                v11Connection.Open()
                v11DataAdapter.InsertCommand.ExecuteNonQuery()
                v11Connection.Close()
                ' Unlike updates, each new daily record is logged whenever logging is on.
                If floggingstatus = "Yes" Then
                    Dim _activity As String = Today.Date & " cyber sales added (auto), ID: " & ccp_fid

                    v11DataAdapter.InsertCommand.CommandText = "INSERT INTO tbLOG(fuserid, factivity, famtinvolved,ftime,  fdate)" & _
                    "VALUES('" & Replace(fappuserid, "'", "''") & "' , '" & Replace(_activity, "'", "''") & "' , '" & net_amount & "' , '" & Now.ToShortTimeString & "' , '" & Now.Date & "')"
                    v11Connection.Open()
                    v11DataAdapter.InsertCommand.ExecuteNonQuery()
                    v11Connection.Close()
                End If
            End If

            'get currency
            v11DataSet.Reset()
            ' Reached only when the sync wrote or skipped nothing for lack of rows, so curMs and
            ' curSs stay as before on any earlier exit.
            v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbCURRENCY"
            v11DataAdapter.Fill(v11DataSet)
            _tbCURRENCY = v11DataSet.Tables(0)
            curMs = Convert.ToString(_tbCURRENCY.Rows(0)(2))

            curSs = Convert.ToString(_tbCURRENCY.Rows(0)(4))
        Catch ex As Exception
            ' No message is shown; the sync just stops, and btnSend_Click continues with the
            ' report.
            If v11Connection.State = ConnectionState.Open Then v11Connection.Close()
        End Try
    End Sub

    Private Sub txtReportRemarks_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtReportRemarks.MouseClick
        ' Selects the whole remark on click, so typing replaces it.
        txtReportRemarks.SelectAll()
    End Sub


    Private Sub GET_CYBER_OPTION()
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbCYBEROPTION"
        v11DataAdapter.Fill(v11DataSet)
        Dim _tbCYBEROPTION As DataTable = v11DataSet.Tables(0)

        ' With zero or several rows, cyberOption keeps its earlier value.
        If _tbCYBEROPTION.Rows.Count = 1 Then
            cyberOption = Convert.ToString(_tbCYBEROPTION.Rows(0)(0))
        End If
    End Sub
    Private Sub GET_OFFICE_DETAILS()
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbOFFICE"
        v11DataAdapter.Fill(v11DataSet)
        Dim _tbOFFICE As DataTable = v11DataSet.Tables(0)
        ' Only an exact single row is read; otherwise every office field keeps its previous value.
        If _tbOFFICE.Rows.Count = 1 Then
            f_name = Convert.ToString(_tbOFFICE.Rows(0)(1))
            f_address = Convert.ToString(_tbOFFICE.Rows(0)(2))
            f_towncity = Convert.ToString(_tbOFFICE.Rows(0)(3))
            f_telephone = Convert.ToString(_tbOFFICE.Rows(0)(4))
            f_owner = Convert.ToString(_tbOFFICE.Rows(0)(5))
            f_website = Convert.ToString(_tbOFFICE.Rows(0)(6))
            f_email = Convert.ToString(_tbOFFICE.Rows(0)(7))
            f_login_no = Convert.ToInt16(_tbOFFICE.Rows(0)(8))
            floggingstatus = Convert.ToString(_tbOFFICE.Rows(0)(9))
            f_emailpass = Convert.ToString(_tbOFFICE.Rows(0)(13))
            ' The stored number is divided by 1000, so 300000 becomes 300. CInt rounds half to
            ' even, so 2500 becomes 2.
            f_time_login = CInt(Convert.ToInt64(_tbOFFICE.Rows(0)(15)) / 1000)
            f_business = Convert.ToString(_tbOFFICE.Rows(0)(17))
            f_cyber_cafe = Convert.ToString(_tbOFFICE.Rows(0)(18))
            f_first_use = Convert.ToString(_tbOFFICE.Rows(0)(16))

        End If

        ' Copied even when no office row was read, in which case it takes the previous f_login_no.
        loginAttempt = f_login_no
    End Sub
    Private Sub GET_AUTO_SETTINGS()
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbAUTOEMAIL"
        v11DataAdapter.Fill(v11DataSet)
        Dim _tbAUTOEMAIL As DataTable = v11DataSet.Tables(0)
        ' Columns 0 to 15 alternate time and enable flag for the eight slots, and column 16 is the
        ' recipient; all of them are skipped unless there is exactly one row.
        If _tbAUTOEMAIL.Rows.Count = 1 Then
            time_1 = Convert.ToDateTime(_tbAUTOEMAIL.Rows(0)(0))
            enable1 = Convert.ToInt16(_tbAUTOEMAIL.Rows(0)(1))
            time_2 = Convert.ToDateTime(_tbAUTOEMAIL.Rows(0)(2))
            enable2 = Convert.ToInt16(_tbAUTOEMAIL.Rows(0)(3))
            time_3 = Convert.ToDateTime(_tbAUTOEMAIL.Rows(0)(4))
            enable3 = Convert.ToInt16(_tbAUTOEMAIL.Rows(0)(5))
            time_4 = Convert.ToDateTime(_tbAUTOEMAIL.Rows(0)(6))
            enable4 = Convert.ToInt16(_tbAUTOEMAIL.Rows(0)(7))
            time_5 = Convert.ToDateTime(_tbAUTOEMAIL.Rows(0)(8))
            enable5 = Convert.ToInt16(_tbAUTOEMAIL.Rows(0)(9))
            time_6 = Convert.ToDateTime(_tbAUTOEMAIL.Rows(0)(10))
            enable6 = Convert.ToInt16(_tbAUTOEMAIL.Rows(0)(11))
            time_7 = Convert.ToDateTime(_tbAUTOEMAIL.Rows(0)(12))
            enable7 = Convert.ToInt16(_tbAUTOEMAIL.Rows(0)(13))
            time_8 = Convert.ToDateTime(_tbAUTOEMAIL.Rows(0)(14))
            enable8 = Convert.ToInt16(_tbAUTOEMAIL.Rows(0)(15))
            f_email_to = Convert.ToString(_tbAUTOEMAIL.Rows(0)(16))

        End If

        'tbAUTOBACKUP
        v11DataSet.Reset()
        v11DataAdapter.SelectCommand.CommandText = "SELECT * FROM tbAUTOBACKUP"
        v11DataAdapter.Fill(v11DataSet)
        Dim _tbAUTOBACKUP As DataTable = v11DataSet.Tables(0)
        ' Column 0 is the backup flag, column 1 the folder and column 2 the time; they are read
        ' only when there is a single row.
        If _tbAUTOBACKUP.Rows.Count = 1 Then
            enableBackup = Convert.ToInt16(_tbAUTOBACKUP.Rows(0)(0))
            backupFolder = Convert.ToString(_tbAUTOBACKUP.Rows(0)(1))
            backupTime = Convert.ToDateTime(_tbAUTOBACKUP.Rows(0)(2))

        End If


    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        ' The sync runs before the remarks check, so it happens even when this click is then
        ' refused. Its errors are swallowed inside SyncCyberSales and never reach the Catch below.
        If f_auto = "Yes" Then

            SyncCyberSales()

        End If

        ' Only a completely empty box is refused; spaces pass here and are trimmed in the message.
        If txtReportRemarks.Text = "" Then
            MsgBox("Please enter sender's remarks.", MsgBoxStyle.Exclamation, "Sender's Remarks")
            Exit Sub
        End If

        ' Any exception while building the report ends the click with its message and no report
        ' window.
        Try

            ' The empty Then branch means only an exact "Yes" continues; anything else shows the
            ' notice and stops.
            If f_report = "Yes" Then
            Else
                MsgBox("You are not privileged to do this task. Contact the administrator for any assistance.", MsgBoxStyle.Exclamation, "Sending Sales Manually")
                Exit Sub
            End If

            ' The report is built before any window is created, so an exception here means no
            ' report window opens.
            DAILY_SALES()

            ' Each successful click opens a new report window.
            Dim f As New frmShowReport

            f.Show()


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
End Class
