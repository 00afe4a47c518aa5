' Lists stocked batches whose expiry date is on or after the date picked in dt, shows them in a
' grouped grid with totals, and prints them as a report. The extract button loads the stock
' summary into item_stock, and update_flexgrid rebuilds the grid from it. The group-wise checkbox
' and the item combo rebuild the grid again, limited to one item name. Preview copies the grid's
' batch rows into the stock_book table and renders a report that reads that table, so the report
' shows whatever the grid last held.
Partial Public Class frmexpiredt_repo

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Dim dst As New DataSet("inventory")
    ''' <summary>
    ''' Holds the stock summary rows. update_flexgrid reads its gpname, name, batch_no, mrp, qty and
    ''' show_expire_dt columns, and it stays empty until extract runs.
    ''' </summary>
    Dim item_stock As New DataTable()
    Dim stocksummary_repo_table As New DataTable

    Private Sub Menupreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menupreview.Click

        Dim newstatus As New frmStatus
        ' The status window stays up until the preview dialog closes, because print_repo blocks in
        ' ShowDialog.
        newstatus.Show("Please Wait Opening Report")
        print_repo()
        newstatus.Dispose()
    End Sub

    Private Sub btnextract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnextract.Click
        Dim ic As Inventorycls

        Dim objclsmodules As New clsmodules

        item_stock = objclsmodules.create_item_stock_table
        stocksummary_repo_table = objclsmodules.create_stocksummary_repo_table
        objclsmodules = Nothing

        dst.Tables.Add(stocksummary_repo_table)
        ic = New Inventorycls
        item_stock = ic.extract_stock_summary(True)
        ic = Nothing
        update_flexgrid()

    End Sub
    Sub updatecombo()
        ' Clearing first keeps repeated calls from adding duplicate names.
        cmbgpselect.Items.Clear()
        Dim stp As New Inventorycls
        Dim Rs As OleDb.OleDbDataReader
        Rs = stp.stpr_item_getall
        While Rs.Read
            cmbgpselect.Items.Add(Rs!name)
        End While
        Rs.Close()
        Rs = Nothing
        stp = Nothing
    End Sub

    Private Sub cmbgpselect_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbgpselect.KeyUp
        AutoComplete(cmbgpselect, e, True)
    End Sub

    Private Sub cmbgpselect_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbgpselect.SelectionChangeCommitted
        update_flexgrid()
    End Sub
    Sub print_repo()

        Dim d As New DBhandle(cinistring)
        ' Emptying stock_book first makes the report show only the rows copied below.
        d.executenonquery("delete * from stock_book")
        Dim i As Integer

        ' Row 0 is the header.
        For i = 1 To flexgrid.Rows.Count - 1
            ' Every data row has a batch, with "Null" for a blank one. Subtotal rows leave column
            ' 2 empty, so they are not copied.
            If Len(Trim(flexgrid(i, 2))) > 0 Then
                Dim dtpd As Date = flexgrid(i, 3)
                ' Quotes in text are doubled. The date is written as its OLE Automation number, so
                ' it needs no quoting and no locale date format.
                d.executenonquery("insert into stock_book (items,qty,batch_no,expire_dt,nos) values('" & Replace(CStr(flexgrid(i, 1)), "'", "''") & "'," & flexgrid(i, 4) & ",'" & Replace(CStr(flexgrid(i, 2)), "'", "''") & "'," & dtpd.ToOADate & ",1)")
            End If
        Next
        d = Nothing

        Dim newviewer As New frmpreview

        newviewer.C1Report.Load("inventory.xml", "Expire_date_report")
        ' The report uses the same connection string as the inserts above, so it reads the
        ' stock_book rows just written.
        newviewer.C1Report.DataSource.ConnectionString = cinistring
        newviewer.C1Report.Render()
        newviewer.C1preview.Document = newviewer.C1Report.Document
        newviewer.C1preview.StartPage = 0
        newviewer.C1preview.Focus()
        newviewer.ShowDialog()
        newviewer.Dispose()
    End Sub
    Private Sub update_flexgrid()
        Dim ic As Inventorycls
        Dim i As Integer
        Dim ishown As Boolean
        Dim batch As String
        Dim dtp As Date

        ic = New Inventorycls
        ' Keeping only the header row removes the data and subtotal rows from the last build.
        flexgrid.Rows.Count = 1

        For i = 0 To item_stock.Rows.Count - 1
            ishown = False
            ' Only items marked for expiry tracking that still have stock are checked. Other items
            ' are never listed.
            If item_stock.Rows(i).Item("show_expire_dt") = True And item_stock.Rows(i).Item("qty") > 0 Then
                Dim Rs As OleDb.OleDbDataReader
                ' A blank batch is stored as the text "Null", so it is looked up by that text.
                Rs = ic.stpr_getexpire_date(item_stock.Rows(i).Item("name"), IIf(Trim(item_stock.Rows(i).Item("batch_no")) = "", "Null", item_stock.Rows(i).Item("batch_no")), item_stock.Rows(i).Item("mrp"))
                ' Only the first row the lookup returns is used.
                If Rs.Read Then
                    If Not IsDBNull(Rs("batch_dt")) Then
                        dtp = Rs("batch_dt")
                        ' Dates are compared by day. With dt set to the 10th, a batch dated the
                        ' 10th is shown and one dated the 9th is not.
                        If dtp >= dt.Value.Date Then
                            ishown = True
                        End If
                    End If
                End If
                Rs.Close()
                Rs = Nothing

            End If

            If chkgroupwise.Checked And ishown = True Then
                ' The name must match the combo text exactly.
                If cmbgpselect.Text = item_stock.Rows(i).Item("name") Then
                    Me.flexgrid.Rows.Add()
                    If Trim(item_stock.Rows(i).Item("batch_no")) = "" Then
                        batch = "Null"
                    Else
                        batch = item_stock.Rows(i).Item("batch_no")
                    End If

                    flexgrid(flexgrid.Rows.Count - 1, 0) = item_stock.Rows(i).Item("gpname")
                    flexgrid(flexgrid.Rows.Count - 1, 1) = item_stock.Rows(i).Item("name")
                    flexgrid(flexgrid.Rows.Count - 1, 2) = batch
                    ' ishown is true only when dtp was set in this same pass, so the date always
                    ' belongs to this row.
                    flexgrid(flexgrid.Rows.Count - 1, 3) = dtp
                    flexgrid(flexgrid.Rows.Count - 1, 4) = item_stock.Rows(i).Item("qty")
                End If
            End If
            If Not chkgroupwise.Checked And ishown = True Then

                If Trim(item_stock.Rows(i).Item("batch_no")) = "" Then
                    batch = "Null"
                Else
                    batch = item_stock.Rows(i).Item("batch_no")
                End If
                Me.flexgrid.Rows.Add()
                flexgrid(flexgrid.Rows.Count - 1, 0) = item_stock.Rows(i).Item("gpname")
                flexgrid(flexgrid.Rows.Count - 1, 1) = item_stock.Rows(i).Item("name")
                flexgrid(flexgrid.Rows.Count - 1, 2) = batch
                flexgrid(flexgrid.Rows.Count - 1, 3) = dtp
                flexgrid(flexgrid.Rows.Count - 1, 4) = item_stock.Rows(i).Item("qty")
            End If
            batch = Nothing
        Next

        ic = Nothing
        ' Column 0 holds the group name. It is hidden but still used for grouping the subtotals
        ' below.
        flexgrid.Cols(0).Visible = False
        flexgrid.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.SimpleLeaf
        flexgrid.Tree.Column = 1
        ' Clear removes the existing subtotal rows before new ones are added.
        flexgrid.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear)
        ''display aggegrates on their columns

        For i = 4 To flexgrid.Cols.Count - 1
            ' Grand total only on this column
            If Not chkgroupwise.Checked Then
                ' A grand total row appears only when all items are listed.
                flexgrid.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, i, "Grand Total")
            End If
            ' Adds a subtotal per group name for each column from 4 on, with {0} replaced by the
            ' group. With five columns, only qty is summed.
            flexgrid.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 0, i, "Total for {0}")
        Next
    End Sub

    Private Sub chkgroupwise_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkgroupwise.CheckedChanged


        ' The item combo can be used only in group-wise mode.
        If chkgroupwise.Checked Then
            cmbgpselect.Enabled = True
        Else
            cmbgpselect.Enabled = False
        End If
        update_flexgrid()
    End Sub

    Private Sub frmstocksummary_repo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter, MyBase.Activated
        ' The date label is refreshed each time the form is entered or activated.
        lbltoday.Text = Format(Now, "Long Date")
    End Sub
End Class
