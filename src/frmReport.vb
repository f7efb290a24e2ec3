' Declares the controls and public state of a report window: radio buttons paired with combo
' boxes, a date range, an optional user filter, print, close and go buttons, two separate OleDb
' connection, command, adapter and dataset sets, and a Crystal Reports viewer. The public fields
' are plain state that other code can read or set. Option Strict Off allows implicit narrowing
' conversions and late binding across the whole class.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine

Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class frmReport
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs even if disposing the
        ' components container throws.
        Try
            ' The container is released only on explicit disposal, not when called from a
            ' finalizer, and the null check covers a container that was never created.
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets handlers in this class attach to these controls with Handles clauses.
    ''' </summary>
    Friend WithEvents pixRpt As System.Windows.Forms.PictureBox
    Friend WithEvents radioSelectReport As System.Windows.Forms.RadioButton
    Friend WithEvents radioMiscellaneous As System.Windows.Forms.RadioButton
    Friend WithEvents radioExpense As System.Windows.Forms.RadioButton
    Friend WithEvents dateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents dateTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkLimiteByUser As System.Windows.Forms.CheckBox
    Friend WithEvents cmbUserID As System.Windows.Forms.ComboBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmbSelectReport As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMiscellaneousType As System.Windows.Forms.ComboBox
    Friend WithEvents cmbExpenseType As System.Windows.Forms.ComboBox
    Friend WithEvents toolTip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The v11 and ccp prefixes mark two independent OleDb connection, command, adapter and dataset
    ''' groups that do not share objects.
    ''' </summary>
    Friend WithEvents v11DataAdapter As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents v11Command As System.Data.OleDb.OleDbCommand
    Friend WithEvents v11Connection As System.Data.OleDb.OleDbConnection
    Friend WithEvents v11DataSet As System.Data.DataSet
    Friend WithEvents CryRptView As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents cmbMyShopType As System.Windows.Forms.ComboBox
    Friend WithEvents radioMyShop As System.Windows.Forms.RadioButton
    Friend WithEvents cmbStockType As System.Windows.Forms.ComboBox
    Friend WithEvents radioStockType As System.Windows.Forms.RadioButton
    Friend WithEvents cmbNumberOfStockUpTo As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFinancials As System.Windows.Forms.ComboBox
    Friend WithEvents rdFinancials As System.Windows.Forms.RadioButton
    Friend WithEvents txtReportTextSelected As System.Windows.Forms.TextBox
    Friend WithEvents cmdGo As System.Windows.Forms.Button
    Friend WithEvents ccpConnection As System.Data.OleDb.OleDbConnection
    Friend WithEvents ccpDataSet As System.Data.DataSet
    Friend WithEvents ccpCommand As System.Data.OleDb.OleDbCommand
    Friend WithEvents ccpDataAdapter As System.Data.OleDb.OleDbDataAdapter
#End Region

	''' <summary>
	''' Starts as True when the form is constructed.
	''' </summary>
	Public frmLoad As Boolean = True
	
	''' <summary>
	''' Both names are typed String because the As clause applies to every name in the list, and
	''' both start as Nothing.
	''' </summary>
	Public my_table, my_rpt_table As String
	
	''' <summary>
	''' Every name in this list is a Double and starts at zero.
	''' </summary>
	Public fmyshop, fdiscount, ftax, fopenStock, fpurchases, fci, fcloseStock, fservices, fservicediscount, fservicetax, fmiscellaneous, fmiscellaneousDiscount, fmiscellaneousTax, fA4sheets, fexpenses, fotherexpenses, ffixedassets, fcurrentassets, ftotalcapital, fnetprofitloss, fcash, floan As Double
	
End Class
