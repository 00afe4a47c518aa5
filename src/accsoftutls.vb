' Wraps OLE DB access in a class built from a connection string, where every call opens its own
' connection. It also builds empty DataTable schemas for stock, monthly, invoice-detail and
' stock-summary reports, and shows a folder picker. Construct DBhandle with a real connection
' string before calling its methods, because the stored string starts empty. The table builders
' define columns only, and callers add the rows. The query methods take finished SQL text and pass
' it to OleDbCommand or OleDbDataAdapter unchanged.
Option Explicit On 
Imports System
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

Public Class DBhandle
    ''' <summary>
    ''' Set only by the constructor and read by every method, each of which creates a new
    ''' OleDbConnection from it.
    ''' </summary>
    Dim cstring As String = ""
    ''' <summary>
    ''' Replaced on each fillds call, so it only ever holds the adapter from the latest fill.
    ''' </summary>
    Dim objda As OleDbDataAdapter
    ''' <summary>
    ''' Shared by selectsql and executenonquery, and overwritten by whichever ran last.
    ''' </summary>
    Dim objcmd As OleDbCommand
    ''' <summary>
    ''' Leaves the connection open and hands it to the returned reader;
    ''' CommandBehavior.CloseConnection closes it when the caller closes the reader. There is no
    ''' Try, so failures in Open or ExecuteReader reach the caller.
    ''' </summary>
    Public Function selectsql(ByVal strselect As String) As OleDbDataReader
        Dim mycon As OleDbConnection
        mycon = New OleDbConnection(cstring)
        objcmd = New OleDbCommand(strselect, mycon)
        mycon.Open()
        selectsql = objcmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function
    ''' <summary>
    ''' Fills the caller's DataSet in place under the table name TABLE, creating that table if it is
    ''' absent, and also returns the same DataSet. An OleDbException makes the result Nothing, so
    ''' callers must test for it. Other exception types propagate.
    ''' </summary>
    Public Function fillds(ByVal strselect As String, ByRef ds As DataSet, ByVal TABLE As String) As DataSet
        Try
            Dim mycon As OleDbConnection
            mycon = New OleDbConnection(cstring)
            objda = New OleDbDataAdapter(strselect, mycon)
            mycon.Open()
            objda.Fill(ds, TABLE)
            mycon.Close()
            fillds = ds
        Catch ex As OleDbException
            fillds = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Open sits outside the Try, so an Open failure propagates before any command runs. Once the
    ''' connection is open, the Finally closes it even when ExecuteNonQuery throws, and that
    ''' exception then reaches the caller.
    ''' </summary>
    Public Sub executenonquery(ByVal strquery As String)
        Dim mycon As OleDbConnection
        mycon = New OleDbConnection(cstring)
        objcmd = New OleDbCommand(strquery, mycon)
        mycon.Open()
        Try
            objcmd.ExecuteNonQuery()
        Finally
            mycon.Close()
        End Try
    End Sub
    Public Sub New(ByVal connectionstring As String)
        MyBase.New()
        'Constructor of the object dbhandle takes the connection string, so set a module level variable 
        'from the incoming connection string
        cstring = connectionstring
    End Sub
End Class

Public Class clsmodules
    ''' <summary>
    ''' Unlike the other builders, this one attaches the table to dst under the name "stock_list"
    ''' and returns that attached table. The DataTable created on the first line is discarded.
    ''' Tables.Add throws if dst already holds a table named "stock_list", so call it once per
    ''' DataSet.
    ''' </summary>
    Public Function create_stock_table(ByVal dst As DataSet) As DataTable
        Dim stock_list As DataTable = New DataTable
        stock_list = dst.Tables.Add("stock_list")
        stock_list.Columns.Add("stock_type", System.Type.GetType("System.String"))
        stock_list.Columns.Add("inv_no", System.Type.GetType("System.String"))
        stock_list.Columns.Add("batch_no", System.Type.GetType("System.String"))
        stock_list.Columns.Add("qty", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("amount", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("min_qty", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("selling_rate", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("lc", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("mrp", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("mrp_discount", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("discount", System.Type.GetType("System.Decimal"))
        ' Typed Decimal rather than an integer type, so callers read it as a Decimal.
        stock_list.Columns.Add("decimal_places", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("vat", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("vat_head", System.Type.GetType("System.String"))
        stock_list.Columns.Add("invoice_head", System.Type.GetType("System.String"))
        stock_list.Columns.Add("invoiceret_head", System.Type.GetType("System.String"))
        stock_list.Columns.Add("show_expire_dt", System.Type.GetType("System.Boolean"))
        stock_list.Columns.Add("unit_type", System.Type.GetType("System.String"))
        Return stock_list
    End Function
    ''' <summary>
    ''' Returns an unnamed table that belongs to no DataSet, and the caller decides where to add it.
    ''' </summary>
    Public Function create_item_stock_table() As DataTable
        Dim stock_list As DataTable = New DataTable
        stock_list.Columns.Add("stock_type", System.Type.GetType("System.String"))
        stock_list.Columns.Add("name", System.Type.GetType("System.String"))
        stock_list.Columns.Add("gpname", System.Type.GetType("System.String"))
        stock_list.Columns.Add("qty", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("min_qty", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("mrp", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("lc", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("Rate", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("amount", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("decimal_places", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("unit", System.Type.GetType("System.String"))
        stock_list.Columns.Add("batch_no", System.Type.GetType("System.String"))
        stock_list.Columns.Add("batch_dt", System.Type.GetType("System.DateTime"))
        stock_list.Columns.Add("show_expire_dt", System.Type.GetType("System.Boolean"))
        Return stock_list
    End Function
    ''' <summary>
    ''' One string month column plus paired Decimal quantity and value columns per row, all left for
    ''' the caller to compute.
    ''' </summary>
    Public Function create_month_stock_table() As DataTable
        Dim stock_list As DataTable = New DataTable
        stock_list.Columns.Add("stock_type", System.Type.GetType("System.String"))
        stock_list.Columns.Add("month", System.Type.GetType("System.String"))
        stock_list.Columns.Add("iqty", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("ivalue", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("oqty", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("ovalue", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("bqty", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("brate", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("amount", System.Type.GetType("System.Decimal"))
        Return stock_list
    End Function
    ''' <summary>
    ''' Carries both a batch date and a transaction date column, both DateTime, so rows without a
    ''' date need DBNull rather than an empty string.
    ''' </summary>
    Public Function create_invoicedetails_table() As DataTable
        Dim stock_list As DataTable = New DataTable
        stock_list.Columns.Add("stock_type", System.Type.GetType("System.String"))
        stock_list.Columns.Add("item", System.Type.GetType("System.String"))
        stock_list.Columns.Add("batch_no", System.Type.GetType("System.String"))
        stock_list.Columns.Add("batch_dt", System.Type.GetType("System.DateTime"))
        stock_list.Columns.Add("date", System.Type.GetType("System.DateTime"))
        stock_list.Columns.Add("particular", System.Type.GetType("System.String"))
        stock_list.Columns.Add("vch_type", System.Type.GetType("System.String"))
        stock_list.Columns.Add("type", System.Type.GetType("System.String"))
        stock_list.Columns.Add("vch_no", System.Type.GetType("System.String"))
        stock_list.Columns.Add("qty", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("value", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("amount", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("decimal_places", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("vat_amt", System.Type.GetType("System.Decimal"))
        stock_list.Columns.Add("vat_per", System.Type.GetType("System.Decimal"))
        Return stock_list
    End Function
    ''' <summary>
    ''' The isgroup flag lets a summary row mark a group heading as distinct from an item line in
    ''' the same items column.
    ''' </summary>
    Public Function create_stocksummary_repo_table() As DataTable
        Dim repotable As DataTable = New DataTable
        repotable.Columns.Add("items", System.Type.GetType("System.String"))
        repotable.Columns.Add("isgroup", System.Type.GetType("System.Boolean"))
        repotable.Columns.Add("rate", System.Type.GetType("System.Decimal"))
        repotable.Columns.Add("qty", System.Type.GetType("System.Decimal"))
        repotable.Columns.Add("amount", System.Type.GetType("System.Decimal"))
        Return repotable
    End Function
End Class

Public Class FolderBrowser

    ' Invokes the dialog; returns the chosen folder, or "" when cancelled
    Public Shared Function ShowDialog() As String
        ' A new dialog is created on each call, so no folder choice carries over between calls.
        Dim FolderBrowserDlg As New _
            System.Windows.Forms.FolderBrowserDialog
        
        FolderBrowserDlg.Description = "Select a Directory to Scan"

        ' Any result other than OK, including Cancel, yields the empty string, so callers detect
        ' cancellation by testing for "".
        If FolderBrowserDlg.ShowDialog() <> DialogResult.OK Then Return ""
        Return FolderBrowserDlg.SelectedPath

    End Function
End Class
