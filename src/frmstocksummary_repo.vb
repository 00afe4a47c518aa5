' Builds a stock summary from rows that Inventorycls extracts into item_stock, which both the grid
' and the printed report read. The Extract button fills item_stock, and update_flexgrid copies it
' into the grid with group subtotals, optionally limited to the group picked in the combo.
' print_repo copies the company details and the stock rows into the company and stock_book tables,
' then renders the "stockbook" report over the same connection. Pressing Enter on a grid row or
' double-clicking it opens the monthly stock report for that row's item; until Extract runs,
' item_stock is empty and the grid and report get no item rows.
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid.Util
Partial Public Class frmstocksummary_repo
    Inherits System.Windows.Forms.Form


    Dim dst As New DataSet("inventory")
    ''' <summary>
    ''' Holds the extracted stock rows. It is replaced on every Extract, and both update_flexgrid
    ''' and print_repo read from it.
    ''' </summary>
    Dim item_stock As New DataTable
    Dim stocksummary_repo_table As New DataTable


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The wait form stays up until print_repo returns, which happens only after the modal preview
    ''' closes.
    ''' </summary>
    Private Sub Menupreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menupreview.Click
        Dim status As New frmStatus
        status.Show("Please Wait Opening Report")
        print_repo()
        status.Dispose()
    End Sub

    Private Sub frmstocksummary_repo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub btnextract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnextract.Click
        Dim objclsmodules As clsmodules
        Dim objinventory As Inventorycls
        objclsmodules = New clsmodules
        item_stock = objclsmodules.create_item_stock_table()
        stocksummary_repo_table = objclsmodules.create_stocksummary_repo_table()

        objclsmodules = Nothing
        dst.Tables.Add(stocksummary_repo_table)


        objinventory = New Inventorycls
        ' The batch-wise check box is passed to the extraction, and the returned table replaces
        ' item_stock before the grid is rebuilt from it.
        item_stock = objinventory.extract_stock_summary(chkbatchwise.Checked)
        objinventory = Nothing
        update_flexgrid()

    End Sub
    Sub updatecombo()
        Dim objinventory As Inventorycls
        Dim objdatareader As OleDbDataReader
        ' The combo is cleared first, so repeated calls do not add each group twice.
        cmbgpselect.Items.Clear()
        objinventory = New Inventorycls
        objdatareader = objinventory.stpr_group_getall()
        While objdatareader.Read()
            cmbgpselect.Items.Add(objdatareader.Item("group_name"))
        End While
        objdatareader.Close()
        objdatareader = Nothing
        objinventory = Nothing
    End Sub

    Private Sub cmbgpselect_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbgpselect.KeyUp
        AutoComplete(cmbgpselect, e, True)
    End Sub

    Private Sub cmbgpselect_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbgpselect.SelectionChangeCommitted
        ' Only a committed selection refilters the grid, so typing into the combo does not rebuild
        ' it on each key.
        update_flexgrid()
    End Sub
    Sub print_repo()
        Dim mstradd1 As String
        Dim mstrname, mstrphone As String
        mstrname = ""
        mstradd1 = ""

        Dim mintcount As Integer
        mstrphone = ""
        Dim mobjreader As OleDbDataReader
        Dim objclsaccountcls As accountcls

        Dim objdbhandle As DBhandle

        Dim mstrtin As String = ""

        Dim objcrep As frmpreview
        objclsaccountcls = New accountcls


        ' Only the first company row is read, and each null column leaves its default of an empty
        ' string.
        mobjreader = objclsaccountcls.selectsql("select * from company")
        If mobjreader.Read() Then
            If Not IsDBNull(mobjreader.Item("name")) Then
                mstrname = mobjreader.Item("name")
            End If

            If Not IsDBNull(mobjreader.Item("address1")) Then
                mstradd1 = mobjreader.Item("address1")
            End If
            ' Address parts are joined with ", ", so "12 Main" and "Town" give "12 Main, Town"; if
            ' address1 is null and address2 is "Town", the result is ", Town".
            If Not IsDBNull(mobjreader.Item("address2")) Then
                mstradd1 = mstradd1 + ", " + mobjreader.Item("address2")
            End If
            If Not IsDBNull(mobjreader.Item("address3")) Then
                mstradd1 = mstradd1 + ", " + mobjreader.Item("address3")
            End If
            If Not IsDBNull(mobjreader.Item("phone")) Then
                mstrphone = mobjreader.Item("phone")
            End If
            If Not IsDBNull(mobjreader.Item("tin_no")) Then
                mstrtin = mobjreader.Item("tin_no")
            End If
        End If
        mobjreader.Close()
        mobjreader = Nothing

        objclsaccountcls = Nothing
        objdbhandle = New DBhandle(cinistring)
        ' The company and stock_book tables are emptied before being refilled, so the report shows
        ' only this run's data.
        objdbhandle.executenonquery("delete * from company")

        ' Single quotes are doubled so that a name such as O'Neil stays inside the SQL literal;
        ' nos is always written as 1.
        objdbhandle.executenonquery("insert into company (cname,address,tin_no,phone,nos) values ( '" & Replace(mstrname, "'", "''") & "', '" & Replace(mstradd1, "'", "''") & "','" & Replace(mstrtin, "'", "''") & "','" & Replace(mstrphone, "'", "''") & "',1 )")

        objdbhandle.executenonquery("delete * from stock_book")


        For mintcount = 0 To item_stock.Rows.Count - 1

            ' The item label is the name and the batch number joined by a space. qty, rate and
            ' amount are placed unquoted as numbers, and unit & "" turns a DBNull into an empty
            ' string before Replace.
            objdbhandle.executenonquery("insert into stock_book (items,qty,rate,amount,unit,nos) values('" & Replace(item_stock.Rows(mintcount).Item("name") & " " & item_stock.Rows(mintcount).Item("batch_no"), "'", "''") & "'," & item_stock.Rows(mintcount).Item("qty") & "," & item_stock.Rows(mintcount).Item("rate") & "," & item_stock.Rows(mintcount).Item("amount") & ",'" & Replace(item_stock.Rows(mintcount).Item("unit") & "", "'", "''") & "',1)")
        Next
        objdbhandle = Nothing
        objcrep = New frmpreview
        objcrep.C1Report.Load("inventory.xml", "stockbook")
        objcrep.C1Report.DataSource.ConnectionString = cinistring
        ' The report must be rendered before its Document is handed to the preview control.
        objcrep.C1Report.Render()

        objcrep.C1preview.Document = objcrep.C1Report.Document
        objcrep.C1preview.StartPage = 0

        objcrep.C1preview.Focus()

        objcrep.ShowDialog()
        objcrep.Dispose()

    End Sub
    Private Sub update_flexgrid()
        Dim mintcount, mintcounter As Integer
        ' Setting the count to 1 keeps only the header row, removing earlier data rows and
        ' subtotal rows before the grid is refilled.
        flexgrid.Rows.Count = 1
        For mintcount = 0 To item_stock.Rows.Count - 1


            ' In group mode, only rows whose gpname equals the combo text are added; otherwise
            ' every row is added.
            If chkgroupwise.Checked = True Then
                If cmbgpselect.Text = item_stock.Rows(mintcount).Item("gpname") Then


                    flexgrid.Rows.Add()
                    flexgrid.Item(flexgrid.Rows.Count - 1, 0) = item_stock.Rows(mintcount).Item("gpname")
                    flexgrid.Item(flexgrid.Rows.Count - 1, 1) = item_stock.Rows(mintcount).Item("name") & " " & item_stock.Rows(mintcount).Item("batch_no")
                    flexgrid.Item(flexgrid.Rows.Count - 1, 2) = item_stock.Rows(mintcount).Item("qty")
                    flexgrid.Item(flexgrid.Rows.Count - 1, 3) = item_stock.Rows(mintcount).Item("rate")
                    ' For stock_type "None", the stored amount is shown; for any other type, the
                    ' amount is qty times rate, so qty 4 at rate 2.5 gives 10.
                    If item_stock.Rows(mintcount).Item("stock_type") = "None" Then
                        flexgrid.Item(flexgrid.Rows.Count - 1, 4) = item_stock.Rows(mintcount).Item("amount")
                    Else

                        flexgrid.Item(flexgrid.Rows.Count - 1, 4) = item_stock.Rows(mintcount).Item("qty") * item_stock.Rows(mintcount).Item("rate")

                    End If
                    ' The plain item name, without the batch number, is kept in the item_name
                    ' column so that Accept can look the item up.
                    flexgrid.Item(flexgrid.Rows.Count - 1, "item_name") = item_stock.Rows(mintcount).Item("name")

                End If
            End If
            If chkgroupwise.Checked = False Then


                flexgrid.Rows.Add()
                flexgrid.Item(flexgrid.Rows.Count - 1, 0) = item_stock.Rows(mintcount).Item("gpname")
                flexgrid.Item(flexgrid.Rows.Count - 1, 1) = item_stock.Rows(mintcount).Item("name") & " " & item_stock.Rows(mintcount).Item("batch_no")
                flexgrid.Item(flexgrid.Rows.Count - 1, 2) = item_stock.Rows(mintcount).Item("qty")
                flexgrid.Item(flexgrid.Rows.Count - 1, 3) = item_stock.Rows(mintcount).Item("rate")
                If item_stock.Rows(mintcount).Item("stock_type") = "None" Then
                    flexgrid.Item(flexgrid.Rows.Count - 1, 4) = item_stock.Rows(mintcount).Item("amount")
                Else

                    flexgrid.Item(flexgrid.Rows.Count - 1, 4) = item_stock.Rows(mintcount).Item("qty") * item_stock.Rows(mintcount).Item("rate")

                End If
                flexgrid.Item(flexgrid.Rows.Count - 1, "item_name") = item_stock.Rows(mintcount).Item("name")

            End If
        Next
        ' Column 0 holds the group name and is used only as the subtotal grouping key, so it is
        ' hidden.
        flexgrid.Cols(0).Visible = False
        flexgrid.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.SimpleLeaf
        flexgrid.Tree.Column = 1
        ' Old subtotals are cleared before new ones are added, so rebuilding does not stack them.
        flexgrid.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear)
        ' Every column from 2 onward is summed. The grand total (level 0, over all rows) is added
        ' only when the grid is not filtered to one group. Per-group totals (level 1, grouped on
        ' column 0) are labelled "Total for" followed by the group name.
        For mintcounter = 2 To flexgrid.Cols.Count - 1
            If chkgroupwise.Checked = False Then
                flexgrid.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, mintcounter, "Grand Total")
            End If
            flexgrid.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 0, mintcounter, "Total for {0}")

        Next

    End Sub

    Private Sub chkgroupwise_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkgroupwise.CheckedChanged
        ' The group combo is usable only in group mode, and toggling the mode rebuilds the grid
        ' either way.
        If chkgroupwise.Checked = True Then
            cmbgpselect.Enabled = True
        Else
            cmbgpselect.Enabled = False
        End If
        update_flexgrid()
    End Sub
    Private Sub Accept()
        ' Rows 0 and 1 never open a report.
        If flexgrid.Row > 1 Then
            Dim mstritemname As String = ""
            Dim blnflag As Boolean
            mstritemname = ""
            blnflag = False

            mstritemname = flexgrid.Item(flexgrid.Row, "item_name")
            Dim objinventory As Inventorycls
            Dim objdatareader As OleDbDataReader


            objinventory = New Inventorycls
            objdatareader = objinventory.stpr_item_find_name(mstritemname)
            ' The monthly report opens only when the item lookup returns at least one row.
            If objdatareader.Read() = True Then
                blnflag = True
            End If
            objdatareader.Close()
            objdatareader = Nothing

            If blnflag = True Then
                frm_main.stockmonth_repo(mstritemname)
            End If
        End If
    End Sub

    Private Sub flexgrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles flexgrid.KeyPress
        ' The Enter key on the grid acts the same as a double-click.
        If e.KeyChar = ControlChars.Cr Then
            Accept()
        End If
    End Sub

    Private Sub flexgrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles flexgrid.DoubleClick
        Accept()
    End Sub

    Private Sub frmstocksummary_repo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter, MyBase.Activated
        ' The date label is refreshed each time the form is entered or activated.
        lbltoday.Text = Format(Now, "Long Date")
    End Sub

 
End Class
