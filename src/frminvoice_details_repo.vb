''' <summary>
''' Builds invoice-detail listings for the date range set by the dtb and dte pickers, in one of
''' three modes chosen by two check boxes: per item, per party, or one line per bill.
''' btnextract_Click runs the matching extract routine. Each routine rebuilds invoice_table from
''' purchase and sales queries filtered by the checked radio option, then copies the rows into the
''' one grid it leaves visible. print_repo empties Invoice_repo, writes every invoice_table row into
''' it with a title, and opens a report picked by the same check boxes. In the bill-level grid,
''' Enter or a double-click on a row runs accept, which opens the sales or purchase form on that
''' bill.
''' </summary>
Public Class frminvoice_details_repo
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' dst only ever holds the table from the latest extract. print_repo reads invoice_table, so
    ''' it prints what the last extract produced, while the title and layout follow the checkboxes
    ''' as they are at print time.
    ''' </summary>
    Dim dst As New DataSet
    ''' <summary>
    ''' Starts with no rows, so running print_repo before any extract clears Invoice_repo and writes
    ''' nothing to it. Each extract then swaps in a fresh table from create_invoicedetails_table.
    ''' </summary>
    Dim invoice_table As New DataTable

    ''' <summary>
    ''' On first load the end picker is set to login_date and the start picker to fyear. setdtperiod
    ''' in the Enter/Activated handler runs later, on every activation, against both pickers.
    ''' </summary>
    Private Sub frmtrial_balance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dte.Value = login_date
        dtb.Value = fyear

    End Sub
    ''' <summary>
    ''' Lists purchase and sales line items within the picked dates, for the item named by itemname
    ''' or, when itemname is empty, for every item. Purchase rows from purchase_invoice are appended
    ''' first and sales rows from sales_invoice after them, into a fresh invoice_table. The result
    ''' fills flex_item.
    ''' </summary>
    Sub extract_item(ByVal itemname As String)

        Dim counter As Int16
        ' temp is set to 1 only when a query was issued. If no radio option for this section is
        ' checked, dr is never assigned and the read loop is skipped.
        Dim temp As Int16 = 0
        Dim dr As OleDb.OleDbDataReader
        Dim clsmod As New clsmodules
        invoice_table = clsmod.create_invoicedetails_table()
        clsmod = Nothing
        dst.Tables.Clear()
        dst.Tables.Add(invoice_table)

        Dim newrw As DataRow
        Dim ac As New accountcls
        Dim inv As New Inventorycls
        Dim dr2 As OleDb.OleDbDataReader
        ' An empty item name drops the item filter rather than matching items with a blank name.
        If itemname.Length > 0 Then
            If rbtnall.Checked = True Then
                temp = 1
                ' Both dates go into the SQL as OLE Automation day numbers, and BETWEEN includes
                ' both ends. A time of day on a picker adds a fraction (noon adds 0.5), which
                ' narrows the start or widens the end by that part of a day.
                dr = ac.selectsql("select * from purchase_invoice where item = '" & sqltext(itemname) & "' and bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " order by item,type, head,bill_dt ")
            End If

            ' Type P selects purchases and R purchase returns. The all option applies no type
            ' filter, so rows of type O appear only under it.
            If rbtnpurchase.Checked = True Then
                temp = 1
                dr = ac.selectsql("select * from purchase_invoice where item = '" & sqltext(itemname) & "' and bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " and type='P' order by  item,head,bill_dt")
            End If

            If rbtnpurchase_return.Checked = True Then
                temp = 1
                dr = ac.selectsql("select * from purchase_invoice where item = '" & sqltext(itemname) & "' and bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " and type='R' order by item, head,bill_dt")
            End If

        Else

            If rbtnall.Checked = True Then
                temp = 1
                dr = ac.selectsql("select * from purchase_invoice where   bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " order by item,type, head,bill_dt")
            End If

            If rbtnpurchase.Checked = True Then
                temp = 1
                dr = ac.selectsql("select * from purchase_invoice where   bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " and type='P' order by item, head,bill_dt")
            End If

            If rbtnpurchase_return.Checked = True Then
                temp = 1
                dr = ac.selectsql("select * from purchase_invoice where   bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " and type='R' order by item, head,bill_dt")
            End If
        End If

        If temp = 1 Then
            ' One invoice_table row per purchase line: particular is the ledger head and value is
            ' lc. amount is worked out here as qty × lc, for example 4 × 12.5 = 50, and vat_per is
            ' always 0 for purchase lines.
            Do While dr.Read
                newrw = invoice_table.NewRow
                newrw("particular") = dr("head")
                newrw("item") = dr("item")
                newrw("date") = dr("bill_dt")
                newrw("vch_no") = dr("bill_no")
                newrw("type") = dr("type")
                newrw("vat_amt") = dr("vat_amt")
                newrw("vat_per") = 0
                newrw("qty") = dr("qty")
                newrw("value") = dr("lc")
                newrw("amount") = dr("qty") * dr("lc")
                ' Batch fields are copied only when the source holds a value; otherwise the column
                ' keeps whatever create_invoicedetails_table gives it.
                If IsDBNull(dr("batch_no")) = False Then
                    newrw("batch_no") = dr("batch_no")
                End If

                If IsDBNull(dr("batch_dt")) = False Then
                    newrw("batch_dt") = dr("batch_dt")
                End If

                ' Type P is labelled Purchase and O Opening Balance, as in the party extract;
                ' every other type is labelled Purchase Return.
                If dr("type") = "P" Then
                    newrw("vch_type") = "Purchase"
                ElseIf dr("type") = "O" Then
                    newrw("vch_type") = "Opening Balance"
                Else
                    newrw("vch_type") = "Purchase Return"
                End If
                invoice_table.Rows.Add(newrw)
            Loop
            dr.Close()
        End If


        ' The sales section reuses temp and dr. Without this reset, a run with no sales option
        ' checked would call dr.Read on the purchase reader already closed above.
        temp = 0
        If itemname.Length > 0 Then
            If rbtnall.Checked = True Then
                temp = 1
                ' With rbtnall the sort by type puts returns (C) before sales (S) within each
                ' item, each ordered by bill number.
                dr = ac.selectsql("select * from sales_invoice where item = '" & sqltext(itemname) & "' and bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " order by item,type, bill_no")
            End If
            If rbtnsalesbill.Checked = True Then
                temp = 1
                dr = ac.selectsql("select * from sales_invoice where item = '" & sqltext(itemname) & "' and bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " and type='S' order by item, bill_no")
            End If
            If rbtnsales_return.Checked = True Then
                temp = 1
                dr = ac.selectsql("select * from sales_invoice where item = '" & sqltext(itemname) & "' and bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " and type='C' order by item, bill_no ")
            End If
        Else

            If rbtnall.Checked = True Then
                temp = 1
                dr = ac.selectsql("select * from sales_invoice where   bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " order by item,type, bill_no")
            End If

            If rbtnsalesbill.Checked = True Then
                temp = 1
                dr = ac.selectsql("select * from sales_invoice where   bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " and type='S' order by item, bill_no")
            End If

            If rbtnsales_return.Checked = True Then
                temp = 1
                dr = ac.selectsql("select * from sales_invoice where   bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " and type='C' order by item, bill_no")
            End If
        End If
        If temp = 1 Then
            Do While dr.Read
                newrw = invoice_table.NewRow
                ' particular comes from the bill header fetched through stpr_salesdetails_get by
                ' bill number and type: name when set, otherwise head. If no header row comes
                ' back, particular stays unset. This costs one extra query per line, and dr2 is
                ' closed on each pass.
                dr2 = inv.stpr_salesdetails_get(dr("bill_no"), dr("type"))
                If dr2.Read = True Then
                    If IsDBNull(dr2("name")) = False Then
                        newrw("particular") = dr2("name")
                    Else
                        newrw("particular") = dr2("head")
                    End If
                End If
                dr2.Close()
                newrw("item") = dr("item")
                newrw("date") = dr("bill_dt")
                newrw("vch_no") = dr("bill_no")
                newrw("vat_amt") = dr("vat_amt")
                newrw("vat_per") = dr("vat_per")
                newrw("type") = dr("type")
                newrw("qty") = dr("qty")
                ' Sales lines use rate as the value and carry their own vat_per. amount is qty ×
                ' rate, for example 2 × 150 = 300.
                newrw("value") = dr("rate")
                newrw("amount") = dr("qty") * dr("rate")
                ' Any type other than S, C included, is labelled Sales Return.
                If dr("type") = "S" Then
                    newrw("vch_type") = "Sales"
                Else
                    newrw("vch_type") = "Sales Return"
                End If
                If IsDBNull(dr("batch_no")) = False Then
                    newrw("batch_no") = dr("batch_no")
                End If
                If IsDBNull(dr("batch_dt")) = False Then
                    newrw("batch_dt") = dr("batch_dt")
                End If
                invoice_table.Rows.Add(newrw)
            Loop
            dr.Close()
        End If
        dr2 = Nothing
        dr = Nothing
        inv = Nothing
        ac = Nothing
        temp = 0
        ' Setting Rows.Count to 1 discards earlier data rows but keeps row 0, the header, so each
        ' new row lands at index Rows.Count - 1.
        flex_item.Rows.Count = 1
        ' counter is Int16, so the loop can index rows 0 to 32767 only.
        For counter = 0 To invoice_table.Rows.Count - 1
            flex_item.Rows.Add()
            flex_item(flex_item.Rows.Count - 1, 0) = invoice_table.Rows(counter)("item")
            ' A batch number whose text is Null shows as blank in column 1.
            If invoice_table.Rows(counter)("batch_no") & "" = "Null" Then
                flex_item(flex_item.Rows.Count - 1, 1) = ""
            Else
                flex_item(flex_item.Rows.Count - 1, 1) = invoice_table.Rows(counter)("batch_no")
            End If
            ' The grid shows item, batch, voucher type, voucher number, date, qty and value.
            ' particular and amount stay in invoice_table for print_repo only.
            flex_item(flex_item.Rows.Count - 1, 2) = invoice_table.Rows(counter)("vch_type")
            flex_item(flex_item.Rows.Count - 1, 3) = invoice_table.Rows(counter)("vch_no")
            flex_item(flex_item.Rows.Count - 1, 4) = invoice_table.Rows(counter)("date")
            flex_item(flex_item.Rows.Count - 1, 5) = invoice_table.Rows(counter)("qty")
            flex_item(flex_item.Rows.Count - 1, 6) = invoice_table.Rows(counter)("value")
        Next
        ' All three grids draw on invoice_table's latest contents, so only the one for this mode
        ' is left visible.
        flex_item.Visible = True
        flex_invoice.Visible = False
        flex_party.Visible = False
    End Sub

    ''' <summary>
    ''' Lists whole bills rather than lines. Purchase bills come from purchase_details, then sales
    ''' bills from sales_details, each with its net_amount and a VAT total summed from its lines.
    ''' The rows fill flex_invoice, the only grid whose rows accept can open.
    ''' </summary>
    Sub extract_invoice()

        Dim counter As Int16
        Dim temp As Int16 = 0
        Dim dr As OleDb.OleDbDataReader
        Dim clsmod As New clsmodules
        invoice_table = clsmod.create_invoicedetails_table()
        clsmod = Nothing
        dst.Tables.Clear()
        dst.Tables.Add(invoice_table)

        Dim newrw As DataRow
        Dim ac As New accountcls
        Dim ldate As Date
        Dim vatdr As OleDb.OleDbDataReader
        ' Purchase bills are ordered by head, then date; here the all option does not sort by
        ' type.
        If rbtnall.Checked = True Then
            temp = 1
            dr = ac.selectsql("select * from purchase_details where bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " order by head,bill_dt ")
        End If

        If rbtnpurchase.Checked = True Then
            temp = 1
            dr = ac.selectsql("select * from purchase_details where bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " and type= 'P' order by head,bill_dt ")
        End If

        If rbtnpurchase_return.Checked = True Then
            temp = 1
            dr = ac.selectsql("select * from purchase_details where bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " and type= 'R' order by head,bill_dt ")
        End If
        If temp = 1 Then
            Do While dr.Read
                newrw = invoice_table.NewRow
                ' Item, qty and value are left unset for bills, and print_repo writes a DBNull
                ' field as an empty string or 0.
                newrw("particular") = dr("head")
                newrw("date") = dr("bill_dt")
                newrw("vch_no") = dr("bill_no")
                newrw("amount") = dr("net_amount")
                ldate = Nothing
                ' ldate holds the bill date, so the VAT query matches bill_dt exactly by its day
                ' number as well as by bill number. Lines of another bill that shares the number
                ' on a different date are therefore not summed in.
                ldate = dr("bill_dt")
                ' An aggregate without GROUP BY returns one row even when no line matches. Read is
                ' then true and vat_amt can be DBNull, which print_repo turns into 0.
                vatdr = ac.selectsql("select sum(vat_amt) as vat_amt from Purchase_invoice where bill_no = '" & sqltext(dr("bill_no")) & "' and bill_dt=" & ldate.ToOADate)
                If vatdr.Read = True Then
                    newrw("vat_amt") = vatdr("vat_amt")
                    newrw("vat_per") = 0
                End If
                vatdr.Close()
                vatdr = Nothing
                ' Any purchase type other than P, O included, is labelled Purchase Return in this
                ' listing.
                If dr("type") = "P" Then
                    newrw("vch_type") = "Purchase"
                Else
                    newrw("vch_type") = "Purchase Return"
                End If

                invoice_table.Rows.Add(newrw)
            Loop
            dr.Close()
        End If

        ' Reset for the same reason as in extract_item: a closed purchase reader is never read
        ' again when no sales option is checked.
        temp = 0

        If rbtnall.Checked = True Then
            temp = 1
            ' Sales bills are ordered by bill number only, so they are not grouped by party.
            dr = ac.selectsql("select * from sales_details where   bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " order by bill_no")
        End If

        If rbtnsalesbill.Checked = True Then
            temp = 1
            dr = ac.selectsql("select * from sales_details where   bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " and type='S' order by bill_no")
        End If

        If rbtnsales_return.Checked = True Then
            temp = 1
            dr = ac.selectsql("select * from sales_details where   bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " and type='C' order by bill_no")
        End If
        If temp = 1 Then
            Do While dr.Read
                newrw = invoice_table.NewRow
                ' A sales bill's party is its name when set, otherwise its ledger head.
                If IsDBNull(dr("name")) = False Then
                    newrw("particular") = dr("name")
                Else
                    newrw("particular") = dr("head")
                End If
                newrw("date") = dr("bill_dt")
                newrw("vch_no") = dr("bill_no")
                newrw("amount") = dr("net_amount")
                ldate = Nothing
                ldate = dr("bill_dt")
                vatdr = ac.selectsql("select sum(vat_amt) as vat_amt from sales_invoice where bill_no = '" & sqltext(dr("bill_no")) & "' and bill_dt=" & ldate.ToOADate)
                If vatdr.Read = True Then
                    newrw("vat_amt") = vatdr("vat_amt")
                    newrw("vat_per") = 0
                End If
                vatdr.Close()
                vatdr = Nothing
                If dr("type") = "S" Then
                    newrw("vch_type") = "Sales"
                Else
                    newrw("vch_type") = "Sales Return"
                End If
                ' Only sales bills record type; purchase bills leave it unset.
                newrw("type") = dr("type")
                invoice_table.Rows.Add(newrw)
            Loop
            dr.Close()
        End If
        dr = Nothing
        ac = Nothing
        temp = 0
        ' Grid columns are date, bill number, party, net amount and voucher type. accept reads
        ' columns 1, 2 and 4, so this order must stay in step with it.
        flex_invoice.Rows.Count = 1
        For counter = 0 To invoice_table.Rows.Count - 1
            flex_invoice.Rows.Add()
            flex_invoice(flex_invoice.Rows.Count - 1, 0) = invoice_table.Rows(counter)("date")
            flex_invoice(flex_invoice.Rows.Count - 1, 1) = invoice_table.Rows(counter)("vch_no")
            flex_invoice(flex_invoice.Rows.Count - 1, 2) = invoice_table.Rows(counter)("particular")
            flex_invoice(flex_invoice.Rows.Count - 1, 3) = invoice_table.Rows(counter)("amount")
            flex_invoice(flex_invoice.Rows.Count - 1, 4) = invoice_table.Rows(counter)("vch_type")
        Next
        flex_invoice.Visible = True
        flex_item.Visible = False
        flex_party.Visible = False
    End Sub

    ''' <summary>
    ''' The status window stays up while print_repo fills Invoice_repo and the preview runs, because
    ''' ShowDialog inside print_repo blocks until the preview closes.
    ''' </summary>
    Private Sub Menupreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menupreview.Click
        Dim status As New frmStatus
        status.Show("Please Wait Opening Report")
        print_repo()
        status.Dispose()
    End Sub
    ''' <summary>
    ''' Runs on Enter and on every activation, so the today label and setdtperiod on both pickers
    ''' are reapplied each time the form comes back to the front.
    ''' </summary>
    Private Sub frmstock_ledger_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter, MyBase.Activated
        lbltoday.Text = Format(Now, "Long Date")
        setdtperiod(dtb)
        setdtperiod(dte)
    End Sub
    ''' <summary>
    ''' The item box is tested first, then the party box. The CheckedChanged handlers uncheck the
    ''' other box, so normally at most one is set, and with neither set the bill-level extract runs.
    ''' The item extract receives cmbselect's text, so an empty box lists every item.
    ''' </summary>
    Public Sub btnextract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnextract.Click
        Dim status As New frmStatus
        status.Show("Please Wait Extracting Data")
        If chkindledger.Checked = True Then
            extract_item(cmbselect.Text)
        Else
            If chkpartywise.Checked = True Then
                extract_party_details()
            Else
                extract_invoice()
            End If
        End If
        status.Close()
        status = Nothing
    End Sub
    ''' <summary>
    ''' Refills both combo boxes: cmbselect with every item name from stpr_item_getall, and cmbparty
    ''' with ledger names from the Trade Debtor group followed by the Trade Creditor group.
    ''' </summary>
    Sub update_cmb()
        cmbselect.Items.Clear()
        Dim i As Integer
        Dim inv As New Inventorycls
        Dim dr As OleDb.OleDbDataReader

        dr = inv.stpr_item_getall
        While dr.Read
            cmbselect.Items.Add(dr("name"))
        End While
        dr.Close()
        dr = Nothing
        inv = Nothing
        cmbparty.Items.Clear()
        Dim fgrp As New accountcls
        fgrp.groups_ledger("Trade Debtor", dstask)
        For i = 0 To dstask.group_ledger.Count - 1
            cmbparty.Items.Add(dstask.group_ledger(i).Item("name"))
        Next
        ' groups_ledger loads into the shared dstask.group_ledger. Clearing it between calls means
        ' the second loop sees only what the creditor call loaded, and the last clear leaves it
        ' empty afterwards.
        dstask.group_ledger.Clear()
        fgrp.groups_ledger("Trade Creditor", dstask)
        For i = 0 To dstask.group_ledger.Count - 1
            cmbparty.Items.Add(dstask.group_ledger(i).Item("name"))
        Next
        dstask.group_ledger.Clear()
        fgrp = Nothing
        i = 0
    End Sub

    ''' <summary>
    ''' Setting chkpartywise to False raises its CheckedChanged, which disables cmbparty, so turning
    ''' on item mode leaves only cmbselect enabled.
    ''' </summary>
    Private Sub chkindledger_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkindledger.CheckedChanged
        If chkindledger.Checked = True Then
            chkpartywise.Checked = False
            cmbselect.Enabled = True
        Else
            cmbselect.Enabled = False
        End If
    End Sub

    Private Sub cmbselect_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbselect.KeyUp
        AutoComplete(cmbselect, e, True)
    End Sub

    ''' <summary>
    ''' Repeats the extract with the current check boxes, radio options and dates.
    ''' </summary>
    Private Sub Menurefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menurefresh.Click
        btnextract_Click(sender, e)
    End Sub

    Private Sub Menumnudaily_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menumnudaily.Click
        btndaily_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Copies invoice_table into the Invoice_repo table and shows it in a report preview. Each
    ''' field that is DBNull is replaced by an empty string or 0 before its row is inserted.
    ''' </summary>
    Sub print_repo()

        Dim batchDate As String, amount As Decimal
        Dim title As String = ""
        Dim dbwrite As DBhandle
        Dim billdate As Date
        Dim preview As frmpreview
        Dim cnt As Integer
        Dim itemname, particular As String
        Dim qty, rate, vat_amt, vat_per As Decimal
        ' Only the party title names a party, taken from cmbparty's text at print time.
        If chkindledger.Checked = True Then
            title = "Itemwise Details" & " between date " & dtb.Value.ToShortDateString & ", " & dte.Value.ToShortDateString
        Else
            If chkpartywise.Checked = True Then
                title = "Invoice Details " & " between date " & dtb.Value.ToShortDateString & ", " & dte.Value.ToShortDateString & " Party -" & cmbparty.Text
            Else
                title = "Invoice Details" & " between date " & dtb.Value.ToShortDateString & ", " & dte.Value.ToShortDateString
            End If
        End If
        dbwrite = New DBhandle(cinistring)
        ' Deleting every Invoice_repo row first means rows from an earlier print never reach this
        ' report.
        dbwrite.executenonquery("delete * from Invoice_repo")

        itemname = ""
        particular = ""

        vat_per = 0
        vat_amt = 0
        qty = 0
        amount = 0
        rate = 0


        For cnt = 0 To invoice_table.Rows.Count - 1
            billdate = invoice_table.Rows(cnt)("date")
            ' batch_dt is turned into text here and stored as a quoted string; a missing batch
            ' date becomes an empty string.
            If IsDBNull(invoice_table.Rows(cnt)("batch_dt")) = False Then
                batchDate = invoice_table.Rows(cnt)("batch_dt")
            Else
                batchDate = ""
            End If
            If IsDBNull(invoice_table.Rows(cnt)("particular")) = False Then
                particular = invoice_table.Rows(cnt)("particular")
            Else
                particular = ""
            End If
            If IsDBNull(invoice_table.Rows(cnt)("item")) = False Then
                itemname = invoice_table.Rows(cnt)("item")
            Else
                itemname = ""
            End If
            ' Each field is set in both branches, so no value from the previous row carries into
            ' this one.
            If IsDBNull(invoice_table.Rows(cnt)("vat_per")) = False Then
                vat_per = invoice_table.Rows(cnt)("vat_per")
            Else
                vat_per = 0
            End If

            If IsDBNull(invoice_table.Rows(cnt)("vat_amt")) = False Then
                vat_amt = invoice_table.Rows(cnt)("vat_amt")
            Else
                vat_amt = 0
            End If
            If IsDBNull(invoice_table.Rows(cnt)("qty")) = False Then
                qty = invoice_table.Rows(cnt)("qty")
            Else
                qty = 0
            End If
            If IsDBNull(invoice_table.Rows(cnt)("amount")) = False Then
                amount = invoice_table.Rows(cnt)("amount")
            Else
                amount = 0
            End If
            If IsDBNull(invoice_table.Rows(cnt)("value")) = False Then
                rate = invoice_table.Rows(cnt)("value")
            Else
                rate = 0
            End If
            ' The title is stored on every row, and nos is always 1.
            dbwrite.executenonquery("insert into Invoice_repo (vch_date,item_name,particular,vch_type,vch_no,qty,rate,amount,batch_no,batch_dt,vat_per,Vat_amt,nos,title) values(" & billdate.ToOADate & ",'" & sqltext(itemname) & "','" & sqltext(particular) & "','" & sqltext(invoice_table.Rows(cnt)("vch_type")) & "','" & sqltext(invoice_table.Rows(cnt)("vch_no")) & "'," & qty & "," & rate & "," & amount & ",'" & sqltext(invoice_table.Rows(cnt)("batch_no")) & "','" & sqltext(batchDate) & "'," & vat_per & "," & vat_amt & ",1,'" & sqltext(title) & "')")

        Next
        dbwrite = Nothing
        preview = New frmpreview
        ' The report definition is loaded from inventory.xml by name, using the same check-box
        ' test as the title.
        If chkindledger.Checked = True Then
            preview.C1Report.Load("inventory.xml", "Invoice_detail_itemwise")
        Else
            If chkpartywise.Checked = True Then
                preview.C1Report.Load("inventory.xml", "Invoice_detail_partywise")
            Else
                preview.C1Report.Load("inventory.xml", "Invoice_detail")
            End If

        End If
        ' The report's data source gets the same connection string used for the inserts above.
        preview.C1Report.DataSource.ConnectionString = cinistring
        ' Render builds the document before it is handed to the preview control, which opens on
        ' its first page.
        preview.C1Report.Render()
        preview.C1preview.Document = preview.C1Report.Document
        preview.C1preview.StartPage = 0
        preview.C1preview.Focus()
        ' ShowDialog blocks until the preview closes, and the preview is disposed only after that.
        preview.ShowDialog()
        preview.Dispose()


    End Sub

    Private Sub btndaily_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Lists line items for the party in cmbparty. Purchase lines are those whose head is that
    ''' party; sales lines are those whose bill header in sales_details has that head. The rows fill
    ''' flex_party.
    ''' </summary>
    Sub extract_party_details()
        Dim counter As Int16
        Dim temp As Int16 = 0
        Dim dr As OleDb.OleDbDataReader
        Dim clsmod As New clsmodules
        invoice_table = clsmod.create_invoicedetails_table()
        clsmod = Nothing
        dst.Tables.Clear()
        dst.Tables.Add(invoice_table)

        Dim newrw As DataRow
        Dim ac As New accountcls
        If rbtnall.Checked = True Then
            temp = 1
            dr = ac.selectsql("select * from Purchase_invoice where head='" & sqltext(cmbparty.Text) & "' and bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " order by head,bill_dt ")
        End If

        If rbtnpurchase.Checked = True Then
            temp = 1
            dr = ac.selectsql("select * from Purchase_invoice where  head='" & sqltext(cmbparty.Text) & "' and bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " and type= 'P' order by head,bill_dt ")
        End If

        If rbtnpurchase_return.Checked = True Then
            temp = 1
            dr = ac.selectsql("select * from Purchase_invoice where head='" & sqltext(cmbparty.Text) & "' and  bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " and type= 'R' order by head,bill_dt ")
        End If
        If temp = 1 Then
            Do While dr.Read
                ' Party rows carry no particular, VAT or amount; the grid below works the amount
                ' out itself.
                newrw = invoice_table.NewRow
                newrw("item") = dr("item")
                ' batch_no is copied even when DBNull, and print_repo passes it through sqltext,
                ' which turns DBNull into an empty string.
                newrw("batch_no") = dr("batch_no")
                newrw("date") = dr("bill_dt")
                newrw("vch_no") = dr("bill_no")
                newrw("qty") = dr("qty")
                newrw("value") = dr("lc")
                ' Only P, R and O get a label; a purchase line of any other type keeps vch_type
                ' unset.
                If dr("type") = "P" Then
                    newrw("vch_type") = "Purchase"
                End If
                If dr("type") = "R" Then
                    newrw("vch_type") = "Purchase Return"
                End If
                If dr("type") = "O" Then
                    newrw("vch_type") = "Opening Balance"
                End If
                invoice_table.Rows.Add(newrw)
            Loop
            dr.Close()
        End If
        temp = 0

        If rbtnall.Checked = True Then
            temp = 1
            ' The join matches header and line on both bill number and type, so a sale and a
            ' return that share a bill number stay apart. The date filter uses the line's date,
            ' and with no ORDER BY the rows come in whatever order the database returns.
            dr = ac.selectsql("select sales_invoice.bill_no AS bill_no, sales_invoice.bill_dt AS bill_dt, sales_invoice.item AS item, sales_invoice.type AS type, sales_invoice.batch_no AS batch_no, sales_invoice.qty AS qty, sales_invoice.rate AS rate FROM sales_invoice, sales_details where   sales_details.bill_no=sales_invoice.bill_no And sales_details.type=sales_invoice.type And sales_details.head='" & sqltext(cmbparty.Text) & "' and   sales_invoice.bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate)
        End If

        If rbtnsalesbill.Checked = True Then
            temp = 1
            ' The type filter is on sales_details.type, which the join makes equal to the line's
            ' own type.
            dr = ac.selectsql("select sales_invoice.bill_no AS bill_no, sales_invoice.bill_dt AS bill_dt, sales_invoice.item AS item, sales_invoice.type AS type, sales_invoice.batch_no AS batch_no, sales_invoice.qty AS qty, sales_invoice.rate AS rate FROM sales_invoice, sales_details where   sales_details.bill_no=sales_invoice.bill_no and sales_details.type=sales_invoice.type and sales_details.head='" & sqltext(cmbparty.Text) & "' and   sales_invoice.bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " and sales_details.type='S'")
        End If

        If rbtnsales_return.Checked = True Then
            temp = 1
            dr = ac.selectsql("select sales_invoice.bill_no AS bill_no, sales_invoice.bill_dt AS bill_dt, sales_invoice.item AS item, sales_invoice.type AS type, sales_invoice.batch_no AS batch_no, sales_invoice.qty AS qty, sales_invoice.rate AS rate FROM sales_invoice, sales_details where sales_details.bill_no=sales_invoice.bill_no and sales_details.type=sales_invoice.type and sales_details.head='" & sqltext(cmbparty.Text) & "' and   sales_invoice.bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " and sales_details.type='C'")
        End If
        If temp = 1 Then
            Do While dr.Read
                newrw = invoice_table.NewRow
                newrw("item") = dr("item")
                newrw("batch_no") = dr("batch_no")
                newrw("date") = dr("bill_dt")
                newrw("vch_no") = dr("bill_no")
                newrw("qty") = dr("qty")
                newrw("value") = dr("rate")
                If dr("type") = "S" Then
                    newrw("vch_type") = "Sales"
                Else
                    newrw("vch_type") = "Sales Return"
                End If
                newrw("type") = dr("type")
                invoice_table.Rows.Add(newrw)
            Loop
            dr.Close()
        End If
        dr = Nothing
        ac = Nothing
        temp = 0
        ' As in extract_item, row 0 is kept as the header and earlier data rows are dropped.
        flex_party.Rows.Count = 1
        For counter = 0 To invoice_table.Rows.Count - 1
            flex_party.Rows.Add()
            flex_party(flex_party.Rows.Count - 1, 0) = invoice_table.Rows(counter)("item")
            If invoice_table.Rows(counter)("batch_no") & "" = "Null" Then
                flex_party(flex_party.Rows.Count - 1, 1) = ""
            Else
                flex_party(flex_party.Rows.Count - 1, 1) = invoice_table.Rows(counter)("batch_no")
            End If
            flex_party(flex_party.Rows.Count - 1, 2) = invoice_table.Rows(counter)("vch_no")
            flex_party(flex_party.Rows.Count - 1, 3) = invoice_table.Rows(counter)("date")
            flex_party(flex_party.Rows.Count - 1, 4) = invoice_table.Rows(counter)("qty")
            flex_party(flex_party.Rows.Count - 1, 5) = invoice_table.Rows(counter)("value")
            ' Column 6 is computed here as qty × value, for example 4 × 2.5 = 10, since
            ' invoice_table's amount column is not filled for party rows.
            flex_party(flex_party.Rows.Count - 1, 6) = invoice_table.Rows(counter)("qty") * invoice_table.Rows(counter)("value")
        Next
        flex_invoice.Visible = False
        flex_item.Visible = False
        flex_party.Visible = True
    End Sub

    ''' <summary>
    ''' Mirrors chkindledger_CheckedChanged: unchecking the item box makes its own handler disable
    ''' cmbselect.
    ''' </summary>
    Private Sub chkpartywise_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkpartywise.CheckedChanged
        If chkpartywise.Checked = True Then
            chkindledger.Checked = False
            cmbparty.Enabled = True
        Else
            cmbparty.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Opens the bill behind the current flex_invoice row in its entry form, choosing the form by
    ''' the trimmed voucher type in column 4. Column 1 gives the bill number. Sales bills pass S or
    ''' C to findsales. Purchase bills pass column 2, the party, as cmbtype text and to findpurchase
    ''' with P or R. The target form's update_cmb runs before openform and before the lookup.
    ''' </summary>
    Sub accept()

        ' These four labels are the ones extract_invoice writes, so every row it produces matches
        ' exactly one branch.
        If Trim(flex_invoice(flex_invoice.Row, 4)) = "Sales" Then

            frm_main.frm_sales.update_cmb()
            openform(frm_main.frm_sales)
            frm_main.frm_sales.txtinvno.Text = flex_invoice(flex_invoice.Row, 1)
            frm_main.frm_sales.findsales(flex_invoice(flex_invoice.Row, 1), "S")
            frm_main.frm_sales.txtname.Focus()

        End If
        If Trim(flex_invoice(flex_invoice.Row, 4)) = "Sales Return" Then
            frm_main.frm_sales.update_cmb()
            openform(frm_main.frm_sales)
            frm_main.frm_sales.txtinvno.Text = flex_invoice(flex_invoice.Row, 1)
            frm_main.frm_sales.findsales(flex_invoice(flex_invoice.Row, 1), "C")
            frm_main.frm_sales.txtname.Focus()

        End If

        If Trim(flex_invoice(flex_invoice.Row, 4)) = "Purchase" Then
            frm_main.frm_purchase.update_cmb()
            openform(frm_main.frm_purchase)
            frm_main.frm_purchase.txtinvno.Text = flex_invoice(flex_invoice.Row, 1)
            frm_main.frm_purchase.cmbtype.Text = flex_invoice(flex_invoice.Row, 2)
            frm_main.frm_purchase.findpurchase(flex_invoice(flex_invoice.Row, 1), flex_invoice(flex_invoice.Row, 2), "P")
            frm_main.frm_purchase.txtrefno.Focus()
        End If
        If Trim(flex_invoice(flex_invoice.Row, 4)) = "Purchase Return" Then
            frm_main.frm_purchase.update_cmb()
            openform(frm_main.frm_purchase)
            frm_main.frm_purchase.txtinvno.Text = flex_invoice(flex_invoice.Row, 1)
            frm_main.frm_purchase.cmbtype.Text = flex_invoice(flex_invoice.Row, 2)
            frm_main.frm_purchase.findpurchase(flex_invoice(flex_invoice.Row, 1), flex_invoice(flex_invoice.Row, 2), "R")
            frm_main.frm_purchase.txtrefno.Focus()
        End If
    End Sub

    Private Sub flex_invoice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles flex_invoice.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            ' Row 0 is the header, so Enter opens a bill only when a data row is selected.
            If flex_invoice.Row > 0 Then accept()
        End If
    End Sub

    Private Sub flex_invoice_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles flex_invoice.DoubleClick
        If flex_invoice.Row > 0 Then accept()
    End Sub

    ''' <summary>
    ''' Prepares a value for a quoted SQL literal. Nothing or DBNull becomes an empty string, and
    ''' every single quote is doubled, so it's becomes it''s. Other values go through CStr, so dates
    ''' and numbers take the current culture's text form.
    ''' </summary>
    Private Function sqltext(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return CStr(value).Replace("'", "''")
    End Function

End Class
