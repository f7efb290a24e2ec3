' Declares the fields of the main form, all of them state shared across the class: its controls
' and menus, three sets of OleDb connection, command, adapter and DataSet objects, and some
' timers. It also holds public counters for a trial period, a few unsized arrays, and Win32
' functions for launching files and bringing windows to the front. The controls are declared
' WithEvents so that Handles clauses can bind their events, and each OleDb set works as a unit in
' which the adapter runs its command over its connection into its DataSet.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMotherboard
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control below is declared WithEvents, so any handler with a Handles clause on it is
    ''' bound automatically. If a field is reassigned, the binding moves to the new instance and the
    ''' old control stops raising events into the form.
    ''' </summary>
    Friend WithEvents picTheme As System.Windows.Forms.PictureBox
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents tooltipMain As System.Windows.Forms.ToolTip
    Friend WithEvents cmdCyber As System.Windows.Forms.Button
    Friend WithEvents cmdPrintBW As System.Windows.Forms.Button
    Friend WithEvents cmdPrintC As System.Windows.Forms.Button
    Friend WithEvents cmdScanning As System.Windows.Forms.Button
    Friend WithEvents cmdTypesetting As System.Windows.Forms.Button
    Friend WithEvents cmdBinding As System.Windows.Forms.Button
    Friend WithEvents cmdLaminating As System.Windows.Forms.Button
    Friend WithEvents cmdPhotocopy As System.Windows.Forms.Button
    Friend WithEvents cmdMiscellaneous As System.Windows.Forms.Button
    Friend WithEvents cmdExpense As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdDatabase As System.Windows.Forms.Button
    Friend WithEvents picTransaction As System.Windows.Forms.PictureBox
    Friend WithEvents cmdSettings As System.Windows.Forms.Button
    Friend WithEvents notifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents cmenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents aboutMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents exitMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdChangeTheme As System.Windows.Forms.Button
    Friend WithEvents cmdAuto As System.Windows.Forms.Button
    Friend WithEvents cmdLogin As System.Windows.Forms.Button
    Friend WithEvents cmdManageUsers As System.Windows.Forms.Button
    Friend WithEvents cmdReport As System.Windows.Forms.Button
    Friend WithEvents cmdActivateSoftware As System.Windows.Forms.Button
    Friend WithEvents cmdAbout As System.Windows.Forms.Button
    Friend WithEvents cmdSendManualReport As System.Windows.Forms.Button
    Friend WithEvents cmdUserGroup As System.Windows.Forms.Button
    Friend WithEvents cmdAddNew As System.Windows.Forms.Button
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents cmdQuery As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button

#Region "e new"
    ''' <summary>
    ''' The DataSet, connection, command and adapter work together as one access path. The adapter
    ''' executes its command over the connection and fills the DataSet, so all four must refer to
    ''' the same data source. Fill opens a closed connection itself and closes it again afterwards,
    ''' but it leaves an already open connection open.
    ''' </summary>
    Friend WithEvents v11DataSet As System.Data.DataSet
    Friend WithEvents v11Connection As System.Data.OleDb.OleDbConnection
    Friend WithEvents v11Command As System.Data.OleDb.OleDbCommand
    Friend WithEvents v11DataAdapter As System.Data.OleDb.OleDbDataAdapter
#End Region

    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents txtCyberID As System.Windows.Forms.TextBox
    Friend WithEvents txtCyberAmount As System.Windows.Forms.TextBox
    Friend WithEvents dateCyber As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtCyberUI As System.Windows.Forms.TextBox
    Friend WithEvents txtPrintBWUI As System.Windows.Forms.TextBox
    Friend WithEvents datePrintBW As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtPrintBWAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtPrintBWID As System.Windows.Forms.TextBox
    Friend WithEvents txtPrintBWNote As System.Windows.Forms.TextBox
    Friend WithEvents txtPrintBWpages As System.Windows.Forms.TextBox
    Friend WithEvents cmbPrintBWType As System.Windows.Forms.ComboBox
    Friend WithEvents txtPrintBWcostperpage As System.Windows.Forms.TextBox
    Friend WithEvents loginMenu As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents dateE As DateTimePicker
    Friend WithEvents txtEUI As TextBox
    Friend WithEvents cmbEType As ComboBox
    Friend WithEvents txtEID As TextBox
    Friend WithEvents txtEAmount As TextBox
    Friend WithEvents ManageDatabaseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents dateFrom As DateTimePicker
    ''' <summary>
    ''' This is a second, independent OleDb access set with the same division of roles, so its
    ''' DataSet is filled separately from the v11 set above.
    ''' </summary>
    Friend WithEvents sfDataSet As DataSet
    Friend WithEvents sfConnection As OleDb.OleDbConnection
    Friend WithEvents sfCommand As OleDb.OleDbCommand
    Friend WithEvents sfDataAdapter As OleDb.OleDbDataAdapter
    ''' <summary>
    ''' This is a third OleDb access set. Keeping its objects apart from the other two means that a
    ''' Fill or a command here does not disturb their DataSets or connection state.
    ''' </summary>
    Friend WithEvents cfDataSet As DataSet
    Friend WithEvents cfConnection As OleDb.OleDbConnection
    Friend WithEvents cfCommand As OleDb.OleDbCommand
    Friend WithEvents cfDataAdapter As OleDb.OleDbDataAdapter
    Friend WithEvents cmdLicenseInfo As Button
    Friend WithEvents cmdMyShop As Button
    Friend WithEvents MyShopToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents timerLogin As Timer
    Friend WithEvents timerReorder As Timer
    Friend WithEvents pblevel As ProgressBar
    Friend WithEvents lblprogresslevel As Label
    Friend WithEvents lblsr As Label
    Friend WithEvents timerStock As Timer
    Friend WithEvents cmdDiscount As Button
    Friend WithEvents cmdTax As Button
    Friend WithEvents pblevel1 As ProgressBar
    Friend WithEvents cmenuDiscount As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem9 As ToolStripMenuItem
    Friend WithEvents cmenuTax As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem8 As ToolStripMenuItem
    Friend WithEvents chkE As CheckBox
    Friend WithEvents txtNoItems As TextBox
    Friend WithEvents chkM As CheckBox
    Friend WithEvents cmdi As Button
    Friend WithEvents txtDiscount As TextBox
    Friend WithEvents txtTax As TextBox
    Friend WithEvents txtCostPI As TextBox
    Friend WithEvents txtNetTotal As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents cmdLov As Button
    Friend WithEvents cmdme As Button
    Friend WithEvents cmdPOS As Button
    Friend WithEvents cmdStockGroup As Button
    Friend WithEvents cmdStock As Button
    Friend WithEvents cmdProducts As Button
    Friend WithEvents cmdStockPriceChange As Button
    Friend WithEvents cmdDiscounts As Button
    Friend WithEvents cmdTaxes As Button
    Friend WithEvents ToolStripMenuItem11 As ToolStripSeparator
    Friend WithEvents txtENote As TextBox
    Friend WithEvents txtMNote As TextBox
    Friend WithEvents txtCNote As TextBox
    Friend WithEvents PreferencesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ReportsToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents GeneralReportsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SendSalesSummaryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ManageUsersToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents StockToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GeneralSettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents AutoSettingsToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents DiscountsToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents TaxesToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents StockGroupToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents TakeStockToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents PrToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UserGroupsToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents UsersToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem7 As ToolStripSeparator
    Friend WithEvents txttname As TextBox
    Friend WithEvents txtdname As TextBox
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ChangeStockPricesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents timerReorderNotice As Timer
    Friend WithEvents picHelpA As PictureBox
    Friend WithEvents dateTime As DateTimePicker

    ''' <summary>
    ''' The value 1 is the Win32 show-command for a normal window. It activates and displays the
    ''' window, restoring it if it was minimized or maximized, and it is meant for the nCmdShow
    ''' arguments of ShellExecute and ShowWindow declared below.
    ''' </summary>
    Private Const SW_NORMAL As Short = 1

    'declaration for Trial version
    Public startDate As Date
    ''' <summary>
    ''' One As clause types every name in the list, so all five counters here and on the next line
    ''' are Int16 and max out at 32767. Under default VB overflow checking, arithmetic that passes
    ''' that limit throws OverflowException instead of wrapping.
    ''' </summary>
    Public sessionsPerDay, trialDays As Int16
    Public currentDay, currentSession, totalSessions As Int16
    Public trialStatus As String

    Private nRecordsr As Integer
    Private notifyContinue As Integer
    ''' <summary>
    ''' This starts as False and notifyContinue starts at 0 until the class assigns them, so any
    ''' code reading them before that sees those defaults.
    ''' </summary>
    Private displayNotify As Boolean
    ''' <summary>
    ''' These arrays are declared without bounds, so they are Nothing until a ReDim or an assignment
    ''' gives them storage. Indexing them, or reading Length, before that throws
    ''' NullReferenceException.
    ''' </summary>
    Private id_() As String
    Private ts_() As Integer
    Private sr_() As Integer
    Private rl_() As Integer
    ''' <summary>
    ''' Like the arrays above, this one has no size until it is assigned, and its elements default
    ''' to 0.0 once it is created.
    ''' </summary>
    Private progress_bar() As Double

    ''' <summary>
    ''' The ANSI entry point is used, and Declare marshals each String as ANSI text. A return value
    ''' greater than 32 means the launch succeeded, and smaller values are Win32 error codes.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    ''' <summary>
    ''' The nCmdShow argument takes a show command such as SW_NORMAL. The return value tells whether
    ''' the window was visible before the call, not whether the call succeeded.
    ''' </summary>
    Private Declare Function ShowWindow Lib "user32" (ByVal hWnd As Integer, ByVal nCmdShow As Integer) As Integer
    ' Declare FindWindow API function.
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    'Declare SetForegroundWindow API function.
    Private Declare Function SetForegroundWindow Lib "user32" (ByVal hWnd As Integer) As Integer

End Class
