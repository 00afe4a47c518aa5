''' <summary>
''' Builds a month-by-month or quarter-by-quarter stock movement report for one item over the
''' financial year, shows it in a grid, and can print it or open the detail form for one period.
''' extract reads the item's opening stock and each of the twelve months' purchase and sales
''' invoices into monthtable, keeping a running balance. It then calls monthly, which copies or sums
''' those rows into monthrepo_table according to chkmonthly, and lstviewupdate_monthly, which fills
''' the grid. The load handler must run before extract, because it creates monthtable. print_repo
''' copies monthrepo_table into the Monthwisestock_repo table for the report, and accept maps the
''' selected grid row back to a date range.
''' </summary>
Public Class frmstockmonthly_repo
    ''' <summary>
    ''' Holds only the current monthrepo_table, because monthly clears it and re-adds the table on
    ''' every rebuild.
    ''' </summary>
    Dim dst As New DataSet("inventory")
    ''' <summary>
    ''' monthtable keeps extract's raw result, with row 0 as the opening balance and rows 1 to 12 as
    ''' the months in financial-year order; monthrepo_table is the view derived from it for the grid
    ''' and the printout.
    ''' </summary>
    Dim monthtable, monthrepo_table As New DataTable
    ''' <summary>
    ''' Not assigned in this class; accept copies it into the detail form's item selector, so it
    ''' must name the item shown here.
    ''' </summary>
    Friend item_name As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Menupreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menupreview.Click
        Dim frmst As frmStatus = New frmStatus
        ' The status window stays up until print_repo returns, which happens only after the modal
        ' preview is closed.
        frmst.Show("Please Wait Opening Report")
        print_repo()
        frmst.Dispose()
    End Sub
    Private Sub lstviewupdate_monthly()
        ' A row count of 1 keeps only the header, so data starts at grid row 1 and the opening row
        ' is always row 1; accept relies on this layout.
        flex.Rows.Count = 1
        Dim rows As Integer
        For rows = 0 To monthrepo_table.Rows.Count - 1
            flex.Rows.Add()
            flex(flex.Rows.Count - 1, 0) = monthrepo_table.Rows(rows).Item("month")
            ' Movement cells stay blank when the value is zero or less, so only periods with
            ' activity show figures.
            If Val(monthrepo_table.Rows(rows).Item("iqty")) > 0 Then
                flex(flex.Rows.Count - 1, 1) = Format(monthrepo_table.Rows(rows).Item("iqty"), "n")
            End If
            If Val(monthrepo_table.Rows(rows).Item("ivalue")) > 0 Then
                flex(flex.Rows.Count - 1, 2) = Format(monthrepo_table.Rows(rows).Item("ivalue"), "n")
            End If
            If Val(monthrepo_table.Rows(rows).Item("oqty")) > 0 Then
                flex(flex.Rows.Count - 1, 3) = Format(monthrepo_table.Rows(rows).Item("oqty"), "n")
            End If
            If Val(monthrepo_table.Rows(rows).Item("ovalue")) > 0 Then
                flex(flex.Rows.Count - 1, 4) = Format(monthrepo_table.Rows(rows).Item("ovalue"), "n")
            End If
            ' Matches the exact label monthly writes, trailing space included, so the opening row
            ' always shows its balance quantity and value, even when they are zero.
            If monthrepo_table.Rows(rows).Item("month") = "Opening Stock " Then
                flex(flex.Rows.Count - 1, 5) = Format(monthrepo_table.Rows(rows).Item("bqty"), "n")
                flex(flex.Rows.Count - 1, 6) = Format(monthrepo_table.Rows(rows).Item("amount"), "n")
            Else
                ' A later row shows its balance only when the balance is positive and the period
                ' had movement; for example, a month with bqty 12 but no inward or outward
                ' quantity leaves column 5 blank.
                If Val(monthrepo_table.Rows(rows).Item("bqty")) > 0 And Val(monthrepo_table.Rows(rows).Item("oqty")) + Val(monthrepo_table.Rows(rows).Item("iqty")) > 0 Then
                    flex(flex.Rows.Count - 1, 5) = Format(monthrepo_table.Rows(rows).Item("bqty"), "n")
                End If
                If Val(monthrepo_table.Rows(rows).Item("amount")) > 0 And Val(monthrepo_table.Rows(rows).Item("ovalue")) + Val(monthrepo_table.Rows(rows).Item("ivalue")) > 0 Then
                    flex(flex.Rows.Count - 1, 6) = Format(monthrepo_table.Rows(rows).Item("amount"), "n")
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Wired to both Enter and Activated, so the date label is refreshed each time the form regains
    ''' focus.
    ''' </summary>
    Private Sub frmcashbook_repo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter, MyBase.Activated
        lbltoday.Text = Format(Now(), "Long Date")
        setdtperiod(dts)
        setdtperiod(dtc)
    End Sub

    Private Sub frmstocksummary_repo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dts.Value = fyear
        dtc.Value = login_date
        Dim clsmnth As clsmodules = New clsmodules
        ' Only the table's columns matter here; extract clears and fills it later, and calling it
        ' earlier would fail on a null table.
        monthtable = clsmnth.create_month_stock_table()
        clsmnth = Nothing
    End Sub

    Private Sub chkmonthly_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkmonthly.CheckedChanged

        ' The caption names the view the next toggle selects, not the one shown: unchecked builds
        ' the monthly rows but reads "Quarterly".
        If chkmonthly.Checked = False Then
            chkmonthly.Text = "Quarterly    F5"
            monthly()
        ElseIf chkmonthly.Checked Then
            chkmonthly.Text = "Monthly      F5"
            monthly()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds monthrepo_table from monthtable on every call; monthtable holds its opening row
    ''' once extract has found the item.
    ''' </summary>
    Private Sub monthly()
        Dim count As Integer
        Dim clsmnth As clsmodules = New clsmodules
        ' A new table on every call, so rows from an earlier monthly or quarterly layout never
        ' pile up.
        monthrepo_table = clsmnth.create_month_stock_table()
        clsmnth = Nothing

        dst.Tables.Clear()
        dst.Tables.Add(monthrepo_table)

        Dim sum_ivalue As Decimal = 0
        Dim sum_ovalue As Decimal
        Dim sum_iqty, sum_oqty As Decimal
        sum_iqty = 0
        sum_oqty = 0
        sum_ivalue = 0
        sum_ovalue = 0


        ' Before any extract, or after one for an item the lookup does not find, there is no
        ' opening row, and the grid is left empty.
        If monthtable.Rows.Count = 0 Then
            lstviewupdate_monthly()
            Exit Sub
        End If
        Dim dr As DataRow = monthrepo_table.NewRow()
        ' Relabels extract's "opening Balance" row with the exact string lstviewupdate_monthly
        ' tests for.
        dr("month") = "Opening Stock "
        dr("iqty") = monthtable.Rows(0).Item("iqty")
        dr("oqty") = monthtable.Rows(0).Item("oqty")
        dr("ivalue") = monthtable.Rows(0).Item("ivalue")
        dr("ovalue") = monthtable.Rows(0).Item("ovalue")
        dr("bqty") = monthtable.Rows(0).Item("bqty")
        dr("brate") = monthtable.Rows(0).Item("brate")
        dr("amount") = monthtable.Rows(0).Item("amount")
        monthrepo_table.Rows.Add(dr)
        If chkmonthly.Checked = False Then
            ' Month rows are copied as they are, including the running balance extract already
            ' computed.
            For count = 1 To monthtable.Rows.Count - 1
                dr = monthrepo_table.NewRow()
                dr("iqty") = monthtable.Rows(count).Item("iqty")
                dr("oqty") = monthtable.Rows(count).Item("oqty")
                dr("ivalue") = monthtable.Rows(count).Item("ivalue")
                dr("ovalue") = monthtable.Rows(count).Item("ovalue")
                dr("bqty") = monthtable.Rows(count).Item("bqty")
                dr("month") = monthtable.Rows(count).Item("month")
                dr("brate") = monthtable.Rows(count).Item("brate")
                dr("amount") = monthtable.Rows(count).Item("amount")
                monthrepo_table.Rows.Add(dr)
            Next
        Else
            ' Reads rows 1 to 12 by index, so monthtable must hold all twelve month rows, which
            ' extract adds whenever it finds the item. Movements are summed over three months, and
            ' the balance comes from the quarter's last month; for example, iqty of 5, 0 and 2 in
            ' rows 1 to 3 gives an "Apr-Jun" row with iqty 7 and row 3's bqty.
            For count = 1 To 12
                sum_ivalue += monthtable.Rows(count).Item("ivalue")
                sum_ovalue += monthtable.Rows(count).Item("ovalue")
                sum_iqty += monthtable.Rows(count).Item("iqty")
                sum_oqty += monthtable.Rows(count).Item("oqty")
                If count = 3 Or count = 6 Or count = 9 Or count = 12 Then
                    dr = monthrepo_table.NewRow()
                    ' The labels are fixed text and do not depend on the month in which fyear
                    ' starts.
                    If count = 3 Then dr("month") = "Apr-Jun"
                    If count = 6 Then dr("month") = "Jul-Sep"
                    If count = 9 Then dr("month") = "Oct-Dec"
                    If count = 12 Then dr("month") = "Jan-Mar"
                    dr("iqty") = sum_iqty
                    dr("oqty") = sum_oqty
                    dr("ivalue") = sum_ivalue
                    dr("ovalue") = sum_ovalue
                    dr("bqty") = monthtable.Rows(count).Item("bqty")
                    dr("brate") = monthtable.Rows(count).Item("brate")
                    dr("amount") = monthtable.Rows(count).Item("amount")
                    monthrepo_table.Rows.Add(dr)
                    sum_iqty = 0
                    sum_oqty = 0
                    sum_ivalue = 0
                    sum_ovalue = 0
                End If
            Next
        End If
        lstviewupdate_monthly()
    End Sub
    ''' <summary>
    ''' Rebuilds monthtable for itemname and then refreshes the view through monthly. If the lookup
    ''' reads no row, monthtable stays empty and the grid is cleared.
    ''' </summary>
    Sub extract(ByVal itemname As String)
        monthtable.Clear()
        Dim fdt As Date
        Dim tdt As Date
        Dim counter As Integer
        Dim outval, inval, invalue, amount, bqty, stockvalue As Decimal
        Dim acc As New accountcls
        Dim stock As New Inventorycls
        Dim dr As OleDb.OleDbDataReader
        Dim dr1 As OleDb.OleDbDataReader
        Dim strsql As String = ""
        ' Quotes are doubled only for the SQL text built in this method; the lookup on the next
        ' line receives the raw name.
        Dim sqlitem As String = Replace(itemname, "'", "''")
        dr = stock.stpr_item_find_name(itemname)
        If dr.Read = True Then
            ' Opening stock is the sum of the item's type 'O' purchase invoice quantities, with
            ' quantity times lc as its value.
            strsql = "SELECT  sum(purchase_Invoice.qty) AS qty,sum(purchase_Invoice.qty*purchase_Invoice.lc) AS amount FROM purchase_Invoice WHERE (type = 'O' and item='" & sqlitem & "') GROUP BY item,type"
            Dim drfirstrow As DataRow = monthtable.NewRow()
            ' Defaults, so the row holds zeros when no opening invoices exist.
            drfirstrow("bqty") = 0
            drfirstrow("brate") = 0
            drfirstrow("amount") = 0
            dr1 = acc.selectsql(strsql)
            If dr1.Read = True Then
                drfirstrow("bqty") = 0
                If IsDBNull(dr1("qty")) = False Then
                    drfirstrow("bqty") = dr1("qty")
                    bqty = dr1("qty")
                    drfirstrow("bqty") = bqty
                End If
                drfirstrow("brate") = dr("mrp")
                drfirstrow("amount") = dr1("amount")
                ' amount and bqty seed the running totals; bqty carries into the monthly loop,
                ' while amount is reset there for each month.
                If IsDBNull(dr1("amount")) = False Then amount = dr1("amount")
            End If
            ' Items with stock_type "None" are tracked by value only: their balance quantity is
            ' zero, and the running value starts from the item's stock_value instead of the
            ' opening invoices.
            If dr("stock_type") = "None" Then
                drfirstrow("bqty") = 0
                If IsDBNull(dr("mrp")) = False Then
                    drfirstrow("brate") = dr("mrp")
                End If
                drfirstrow("amount") = dr("stock_value")
                amount = dr("stock_value")
                stockvalue = dr("stock_value")
            End If
            drfirstrow("ivalue") = 0
            drfirstrow("ovalue") = 0
            drfirstrow("iqty") = 0
            drfirstrow("oqty") = 0
            drfirstrow("month") = "opening Balance"
            monthtable.Rows.Add(drfirstrow)
            dr1.Close()

            For counter = 0 To 11
                ' Each period runs from fyear plus counter months to the day before the following
                ' month; with fyear on 1 April, counter 0 gives 1 April to 30 April.
                fdt = fyear.AddMonths(counter)
                tdt = fyear.AddMonths(counter + 1)
                tdt = tdt.AddDays(-1)
                If dr("stock_type") = "None" Then
                    ' Dates are compared as OLE Automation numbers. Value-tracked items sum qty*lc
                    ' from purchases and qty*rate from sales, and both halves are grouped by
                    ' invoice type.
                    strsql = "SELECT DISTINCT type, sum(purchase_Invoice.qty*purchase_Invoice.lc) AS amount FROM(purchase_Invoice) WHERE(item ='" & Trim(sqlitem) & "' and bill_dt between " & fdt.ToOADate & " and  " & tdt.ToOADate & "  ) GROUP BY type UNION SELECT DISTINCT type, sum(sales_Invoice.qty*sales_Invoice.rate) AS amount FROM(sales_Invoice) WHERE(item ='" & Trim(sqlitem) & "' and bill_dt between " & fdt.ToOADate & " and  " & tdt.ToOADate & ") GROUP BY type"
                Else
                    strsql = "SELECT DISTINCT type, sum(purchase_Invoice.qty) AS qty FROM(purchase_Invoice) WHERE(item ='" & Trim(sqlitem) & "' and bill_dt between " & fdt.ToOADate & " and  " & tdt.ToOADate & "  ) GROUP BY type UNION SELECT DISTINCT type, sum(sales_Invoice.qty) AS qty FROM(sales_Invoice) WHERE(item ='" & Trim(sqlitem) & "' and bill_dt between " & fdt.ToOADate & " and  " & tdt.ToOADate & ") GROUP BY type"
                End If
                dr1 = acc.selectsql(strsql)
                inval = 0
                outval = 0
                invalue = 0
                amount = 0
                ' Types P and C count as inward and types R and S as outward; any other type is
                ' ignored. For value-tracked items, amount collects the month's outward value.
                Do While dr1.Read()
                    If IsDBNull(dr1("type")) = False Then
                        If dr1("type") = "P" Then
                            If dr("stock_type") = "None" Then
                                invalue = invalue + dr1("amount")
                            Else
                                inval = inval + dr1("qty")
                            End If
                        End If
                        If dr1("type") = "R" Then
                            If dr("stock_type") = "None" Then
                                amount = amount + dr1("amount")
                            Else
                                outval = outval + dr1("qty")
                            End If
                        End If
                        If dr1("type") = "S" Then
                            If dr("stock_type") = "None" Then
                                amount = amount + dr1("amount")
                            Else
                                outval = outval + dr1("qty")
                            End If
                        End If
                        If dr1("type") = "C" Then
                            If dr("stock_type") = "None" Then
                                invalue = invalue + dr1("amount")
                            Else
                                inval = inval + dr1("qty")
                            End If
                        End If
                    End If
                Loop
                dr1.Close()

                drfirstrow = monthtable.NewRow()
                ' The label is the full month name of the period's end date.
                drfirstrow("month") = Format(tdt, "MMMM")
                If dr("stock_type") = "None" Then
                    ' Running value, for example 1000 + 400 inward − 250 outward = 1150.
                    stockvalue = stockvalue + invalue - amount
                    drfirstrow("ivalue") = invalue
                    drfirstrow("ovalue") = amount
                    drfirstrow("amount") = stockvalue
                    drfirstrow("iqty") = 0
                    drfirstrow("oqty") = 0
                    drfirstrow("bqty") = 0
                Else
                    ' Running quantity, for example an opening of 10 with 5 in and 3 out gives
                    ' bqty 12 and amount mrp*12; movement values are also priced at mrp.
                    bqty = bqty + inval - outval
                    drfirstrow("iqty") = inval
                    drfirstrow("oqty") = outval
                    drfirstrow("ivalue") = inval * dr("mrp")
                    drfirstrow("ovalue") = outval * dr("mrp")
                    drfirstrow("bqty") = bqty
                    drfirstrow("amount") = dr("mrp") * bqty
                End If

                drfirstrow("stock_type") = dr("stock_type")
                drfirstrow("brate") = dr("mrp")
                monthtable.Rows.Add(drfirstrow)

            Next
            acc = Nothing
            stock = Nothing
            dr1.Close()
            dr1 = Nothing
        End If
        dr.Close()
        dr = Nothing
        ' Runs even when the item was not found, which clears the grid.
        monthly()

    End Sub

    Private Sub accept()
        Dim st, ed As Date
        ' Row 0 is the header and row 1 is the opening stock, so periods start at row 2. In
        ' monthly mode, row 4 gives fyear+2 months to fyear+3 months−1 day; in quarterly mode, row
        ' 3 gives fyear+3 months to fyear+6 months−1 day.
        If flex.Row > 1 Then
            If chkmonthly.Checked = False Then
                st = fyear.AddMonths(flex.Row - 2)
                ed = fyear.AddMonths(flex.Row - 1)
                ed = ed.AddDays(-1)
            Else
                st = fyear.AddMonths((flex.Row - 2) * 3)
                ed = fyear.AddMonths(((flex.Row - 2) * 3) + 3)
                ed = ed.AddDays(-1)
            End If
            ' Sets up the detail form with the item, the ledger option, the "all" option and the
            ' date range, then runs its extract handler directly.
            openform(frm_main.frm_stockdetails_repo)
            frm_main.frm_stockdetails_repo.update_cmb()
            frm_main.frm_stockdetails_repo.cmbselect.Text = item_name
            frm_main.frm_stockdetails_repo.chkindledger.Checked = True
            frm_main.frm_stockdetails_repo.rbtnall.Checked = True
            frm_main.frm_stockdetails_repo.dtb.Value = st
            frm_main.frm_stockdetails_repo.dte.Value = ed
            frm_main.frm_stockdetails_repo.btnextract_Click("", EventArgs.Empty)
        End If
    End Sub

    Private Sub flex_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles flex.KeyPress
        If e.KeyChar = ControlChars.Cr Then accept()
    End Sub
    Private Sub flex_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles flex.DoubleClick
        accept()
    End Sub
    Private Sub print_repo()
        Dim amount, bqty, brate As Decimal
        Dim db As New DBhandle(cinistring)
        ' The report table is emptied first, so the report reads only the current rows.
        db.executenonquery("delete * from Monthwisestock_repo")
        Dim i As Integer

        For i = 0 To monthrepo_table.Rows.Count - 1
            ' Null balance fields become 0 so the insert has numbers in those places; the movement
            ' columns are inserted as they are.
            If IsDBNull(monthrepo_table.Rows(i).Item("brate")) = False Then
                brate = monthrepo_table.Rows(i).Item("brate")
            Else
                brate = 0
            End If
            If IsDBNull(monthrepo_table.Rows(i).Item("bqty")) = False Then
                bqty = monthrepo_table.Rows(i).Item("bqty")
            Else
                bqty = 0
            End If
            If IsDBNull(monthrepo_table.Rows(i).Item("amount")) = False Then
                amount = monthrepo_table.Rows(i).Item("amount")
            Else
                amount = 0
            End If


            ' Appending an empty string turns the month value into text before its quotes are
            ' doubled.
            db.executenonquery("insert into Monthwisestock_repo (particular,iqty,ivalue,oqty,ovalue,bqty,bvalue,brate) values('" & Replace(monthrepo_table.Rows(i).Item("month") & "", "'", "''") & "'," & monthrepo_table.Rows(i).Item("iqty") & "," & monthrepo_table.Rows(i).Item("ivalue") & "," & monthrepo_table.Rows(i).Item("oqty") & "," & monthrepo_table.Rows(i).Item("ovalue") & "," & bqty & "," & amount & "," & brate & ")")
        Next
        db = Nothing
        Dim frpreview As frmpreview = New frmpreview
        ' The report definition is loaded by name and pointed at the same database, so it reads
        ' the rows just inserted.
        frpreview.C1Report.Load("inventory.xml", "Monthwisestock_repo")
        frpreview.C1Report.DataSource.ConnectionString = cinistring
        frpreview.C1Report.Render()
        frpreview.C1preview.Document = frpreview.C1Report.Document
        frpreview.C1preview.StartPage = 0
        frpreview.C1preview.Focus()
        ' The preview is modal, so it is disposed only after the user closes it.
        frpreview.ShowDialog()
        frpreview.Dispose()
    End Sub


End Class
