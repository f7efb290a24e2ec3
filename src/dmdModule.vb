' Holds application-wide state as public module fields that forms read and write without any
' instance: connection strings, the signed-in user, office and auto-email or backup settings, and
' running sales figures. A value here is only as current as the last routine that assigned it; the
' report form, for example, refreshes curMs and curSs from tbCURRENCY and the office fields from
' tbOFFICE. Two helper functions shape values for Jet SQL text.
Imports System.Data.OleDb
Imports System.Drawing.Image
Imports System.Data.Odbc
Module dmdModule
    ''' <summary>
    ''' The _dbcon and _dbccp* names match My.Settings entries, but the report form builds its
    ''' connections from My.Settings directly, not from these fields.
    ''' </summary>
    Public _dbcon, _dbcon5, _dbcon6, _dbccp5, _dbccp5_alt, _dbccp6, _dbccp6_alt, _constring, _dbBackupSql As String
    Public curMs, curSs As String
    Public logMsg, _LOGMSG, _SALESMSG, preparedRpt, smsContact, emailBranch, emailMessage, dtrMsg, smsMsg As String
    Public _userName, _userId, dtrUSER, dtrUSERNAME, _appuserid, _appusername, _type, _status, fconfirmpass, _log, fappuserid, fappusername, fappusertype, fappuserstatus, fappuserremarks, floggingstatus, newPass As String
    Public f_name, f_address, f_towncity, f_telephone, f_owner, f_website, f_emailpass, f_email, f_first_use, f_business, f_cyber_cafe As String
    Public f_login_no, loginAttempt As Integer
    Public f_time_login As Int64
    Public alart_access_status As String
    Public alart_is_access As Integer
    Public cyberOption, backupFolder As String
    ''' <summary>
    ''' The eight time_n/enable_n pairs are filled together from one tbAUTOEMAIL row, in alternating
    ''' columns.
    ''' </summary>
    Public time_1, time_2, time_3, time_4, time_5, time_6, time_7, time_8 As DateTime
    Public enable1, enable2, enable3, enable4, enable5, enable6, enable7, enable8, enableBackup As Integer
    Public f_email_to, f_auto, f_report As String
    Public backupTime As DateTime
    Public ccp_fid, ccp_fuserid As String
    ''' <summary>
    ''' SyncCyberSales zeroes the five ccp_* totals, adds today's counter sales into them, and
    ''' derives net_amount from them.
    ''' </summary>
    Public ccp_ftimecode, ccp_fdiscount, ccp_ftax1, ccp_ftax2, ccp_ftax3, net_amount, myNetSales As Double
    Public f_cyber, f_prtbw, f_prtc, f_scan, f_ts, f_bind, f_lam, f_pc, f_misc, f_exp As String
    Public ft_cyber, ft_prtbw, ft_prtc, ft_scan, ft_ts, ft_bind, ft_lam, ft_pc, ft_misc, ft_exp As String
    Public f_appuser, f_curr, f_log, f_offx, f_myshop, f_myshoptype, f_stock, f_discount, f_tax, f_plbs, fuser_grp As String
    Public lov_id, rd_selected, accountTypeSettings, typeLov_ID, misctypeid, expensetypeid, myshoptypeid As Integer
    Public pdtName, account_type, BRAVELIO_MONEY_BAG_CLIENT, postTransactionDate As String
    Public pdtCostPerItem, postTransactionAmount As Double
    Public stock_switch, stockid_switch, postTransaction, closefm As Boolean

    ''' <summary>
    ''' A date for a #…# literal in the form Jet reads whatever the culture: month first, with the time.
    ''' </summary>
    Public Function JET_DATE(ByVal d As Date) As String
        ' The backslash-escaped "/" and ":" are written literally rather than as the culture's
        ' separators, and HH gives 24-hour time. For day 5 of March at 14:07:09 the result starts
        ' "03/05/" and ends " 14:07:09".
        Return d.ToString("MM\/dd\/yyyy HH\:mm\:ss", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The LIKE pattern of a report's user choice: "%" (every user) when none is chosen, else that user alone.
    ''' </summary>
    Public Function USER_PATTERN(ByVal userId As String) As String
        ' VB's = on strings treats Nothing as "", so a Nothing id also yields "%".
        Return If(userId = "", "%", userId)
    End Function

End Module
