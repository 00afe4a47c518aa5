''' <summary>
''' Entry screen for one sales bill (type S) or sales return (credit bill, type C), the sales twin
''' of frmpurchase_info. Grid row 0 is the header, and item rows start at 1. Columns 0 to 8 come
''' from the designer's ColumnInfo, and the hidden head columns 9 to 11 are added in New.
''' </summary>
Public Class frmsales_info
#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The table added to dspl holds item_name and groups, what the F1 item finder receives.
        itemchoices = dspl.Tables.Add("item_details")
        itemchoices.Columns.Add("item_name", GetType(String))
        itemchoices.Columns.Add("groups", GetType(String))
        ' Added here rather than at Load because callers may run update_cmb and findsales before
        ' the form is first shown.
        For Each head As String In New String() {"vat_head", "invoice_head", "invoiceret_head"}
            flexGrid.Cols.Add()
            flexGrid.Cols(flexGrid.Cols.Count - 1).Name = head
            flexGrid.Cols(flexGrid.Cols.Count - 1).Caption = head
            flexGrid.Cols(flexGrid.Cols.Count - 1).Visible = False
        Next
        flexGrid.Rows.Count = 1
    End Sub
#End Region
    ''' <summary>
    ''' True only while a bill found by findsales is on screen. Save then replaces it, and delete
    ''' uses oldtran_date.
    ''' </summary>
    Dim modify As Boolean = False
    ''' <summary>
    ''' "C" when the party is a Cash-in-hand ledger (sales_save then posts no party entries),
    ''' otherwise "T". Set by btnsave_Click just before saving.
    ''' </summary>
    Friend cashtype As String = "C"
    Dim cashheads As New ArrayList
    Dim oldtran_date As Date
    Dim dspl As New DataSet("Stock")
    Dim itemchoices As New DataTable()
    Dim groups As String()

    ''' <summary>
    ''' The reports open this form and call findsales without update_cmb, so the lists are also
    ''' filled when it is first shown, with the next bill number of the current mode on screen.
    ''' </summary>
    Private Sub frmsales_info_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        update_cmb()
        newbill()
    End Sub

    ''' <summary>
    ''' Fills the party list (debtors, then the cash ledger, which is shown when no party is) and the
    ''' item lists; the bill on screen and its party stay (and its date with keep_date), so Ctrl+Enter can add a ledger or an item to it.
    ''' </summary>
    Sub update_cmb(Optional ByVal keep_date As Boolean = False)
        Dim party As String = cmbtype.Text
        If Not keep_date Then dt.Value = login_date
        cmbtype.Items.Clear()
        Dim i
        Dim acc As New accountcls
        acc.groups_ledger("Trade Debtor", dstask)
        For i = 0 To dstask.group_ledger.Count - 1
            cmbtype.Items.Add(dstask.group_ledger(i).item("name"))
        Next
        dstask.group_ledger.Clear()
        cashheads.Clear()
        acc.groups_ledger("Cash-in-hand", dstask)
        For i = 0 To dstask.group_ledger.Count - 1
            cashheads.Add(dstask.group_ledger(i).item("name"))
            cmbtype.Items.Add(dstask.group_ledger(i).item("name"))
            cmbtype.Text = dstask.group_ledger(i).item("name")
        Next
        If party <> "" Then cmbtype.Text = party
        dstask.group_ledger.Clear()
        Dim inv As New Inventorycls
        Dim dr As OleDb.OleDbDataReader = inv.stpr_group_getall()
        i = 0
        While dr.Read()
            ReDim Preserve groups(i)
            groups(i) = dr("group_name")
            i += 1
        End While
        dr.Close()
        itemchoices.Rows.Clear()
        cmbname.Items.Clear()
        dr = inv.stpr_item_getall()
        While dr.Read()
            If Not IsDBNull(dr.Item("name")) Then
                cmbname.Items.Add(dr.Item("name"))
                itemchoices.Rows.Add(New Object() {dr("name"), dr("gpname")})
            End If
        End While
        dr.Close()
        ' The hidden cmbname becomes the in-cell editor for the item column, so its Validated
        ' event fills the current row.
        flexGrid.Cols(0).Editor = cmbname
    End Sub

    ''' <summary>
    ''' Puts the next sales or credit bill number from defaults on screen as a new, empty bill.
    ''' sales_save advances the counter when a bill with that number is saved.
    ''' </summary>
    Sub newbill()
        Dim acc As New accountcls
        Dim dr As OleDb.OleDbDataReader = acc.selectsql("select * from defaults")
        If dr.Read() Then
            If btnsales.Checked Then txtinvno.Text = dr("salesbill_no") Else txtinvno.Text = dr("creditbill_no")
        End If
        dr.Close()
        txtinvno_Validated(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Blanks the bill, then reloads it if a bill of the current mode has this number.
    ''' </summary>
    Private Sub txtinvno_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtinvno.Validated
        flexGrid.Rows.Count = 1
        For Each txt As TextBox In New TextBox() {txtname, txtadd1, txtadd2, txtadd3, txtrefno}
            txt.Text = ""
        Next
        For Each txt As TextBox In New TextBox() {txtcashamt, txtcreditamt, txtbankcharge, txttotal, txtvat, txtrounded, txtnetamount}
            txt.Text = "0.00"
        Next
        If btnsales.Checked Then findsales(Trim(txtinvno.Text), "S") Else findsales(Trim(txtinvno.Text), "C")
    End Sub

    ''' <summary>
    ''' Loads bill nos of type "S" (sale) or "C" (sales return). If none is found, it leaves an
    ''' empty grid in new-bill state.
    ''' </summary>
    Sub findsales(ByVal nos As String, ByVal type As String)
        modify = False
        If type = "S" Then btnsales.Checked = True Else btnsales_ret.Checked = True
        flexGrid.Rows.Count = 1
        Dim inv As New Inventorycls
        Dim dr As OleDb.OleDbDataReader = inv.stpr_salesdetails_get(nos, type)
        If dr.Read = True Then
            modify = True
            oldtran_date = dr("bill_dt")
            dt.Value = dr("bill_dt")
            cmbtype.Text = dr("head") & ""
            txtname.Text = dr("name") & ""
            txtadd1.Text = dr("address1") & ""
            txtadd2.Text = dr("address2") & ""
            txtadd3.Text = dr("address3") & ""
            txtrefno.Text = dr("ref_no") & ""
            txtcashamt.Text = dr("cash")
            txtcreditamt.Text = dr("bank")
            txtbankcharge.Text = dr("bank_other_amt")
            Dim drinv As OleDb.OleDbDataReader = inv.stpr_salesinvoice_get(nos, type)
            Dim stockitem As OleDb.OleDbDataReader
            Dim r As Integer
            While drinv.Read()
                stockitem = inv.stpr_item_find_name(drinv("item"))
                ' Lines whose item is no longer in the item master are not shown.
                If stockitem.Read = True Then
                    flexGrid.Rows.Add()
                    r = flexGrid.Rows.Count - 1
                    flexGrid(r, 0) = drinv("item")
                    ' A missing batch is stored as the text "Null" and is shown as blank.
                    If drinv("batch_no") <> "Null" Then flexGrid(r, 1) = drinv("batch_no")
                    flexGrid(r, 2) = drinv("mrp")
                    flexGrid(r, 3) = drinv("rate")
                    flexGrid(r, 4) = drinv("qty")
                    flexGrid(r, 5) = drinv("discount")
                    flexGrid(r, 6) = drinv("vat_per")
                    flexGrid(r, 7) = drinv("vat_amt")
                    flexGrid(r, 8) = drinv("qty") * (drinv("rate") - drinv("discount"))
                    flexGrid(r, 9) = stockitem("vat_head")
                    flexGrid(r, 10) = stockitem("sales")
                    flexGrid(r, 11) = stockitem("sales_ret")
                End If
                stockitem.Close()
            End While
            drinv.Close()
            calculate_amt()
        End If
        dr.Close()
        btnadd.Enabled = txtinvno.Text.Length > 0
        Menuadd.Enabled = btnadd.Enabled
        ' Save and delete are enabled only for a loaded bill, until a row is added.
        For Each btn As Object In New Object() {btnsave, btndelete, Menusave, Menudelete, Menudeletesales}
            btn.Enabled = modify
        Next
    End Sub

    ''' <summary>
    ''' Sums VAT (column 7) and amount (column 8) over the item rows. Net = total + VAT + other
    ''' charge, rounded to the rupee; the difference goes to txtrounded. For example 1000 + 50.40
    ''' gives net 1050 and rounded -0.40.
    ''' </summary>
    Sub calculate_amt()
        Dim i As Integer
        Dim total, vatamt, net As Decimal
        For i = 1 To flexGrid.Rows.Count - 1
            vatamt = vatamt + flexGrid(i, 7)
            total = total + flexGrid(i, 8)
        Next
        net = total + vatamt + Val(txtbankcharge.Text)
        Me.txttotal.Text = total
        Me.txtvat.Text = vatamt
        Me.txtrounded.Text = Math.Round(net, MidpointRounding.AwayFromZero) - net
        Me.txtnetamount.Text = Math.Round(net, MidpointRounding.AwayFromZero)
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If file_is_readonly(capfile_location) = True Then
            Exit Sub
        End If
        If Val(Me.txtnetamount.Text) = 0 Then
            MsgBox("Enter Netamount before Saving", MsgBoxStyle.Question, "Not Saved")
            Exit Sub
        End If
        If Len(txtinvno.Text) = 0 Then
            MsgBox("Invoice Number Can't be empty", MsgBoxStyle.Question, "Not Saved")
            Exit Sub
        End If
        If Me.cmbtype.FindStringExact(Trim(Me.cmbtype.Text)) = -1 Then
            MsgBox("Select the Party", MsgBoxStyle.Question, "Not Saved")
            Exit Sub
        End If
        Dim i As Integer
        Dim item As taskschema.item_stockRow
        dstask.item_stock.Clear()
        For i = 1 To flexGrid.Rows.Count - 1
            If flexGrid(i, 0) = "" Then
                MsgBox("Please select the Item Name", MsgBoxStyle.Question, "Message")
                Exit Sub
            End If
            item = dstask.item_stock.Newitem_stockRow
            item.item_name = flexGrid(i, 0)
            item.batch_no = flexGrid(i, 1) & ""
            item.mrp = flexGrid(i, 2)
            item.rate = flexGrid(i, 3)
            item.qty = flexGrid(i, 4)
            item.discount = flexGrid(i, 5)
            item.vat_per = flexGrid(i, 6)
            item.vat = flexGrid(i, 7)
            item.amount = flexGrid(i, 8)
            item.vat_head = flexGrid(i, 9) & ""
            item.invoice_head = flexGrid(i, 10) & ""
            item.invoiceret_head = flexGrid(i, 11) & ""
            dstask.item_stock.Additem_stockRow(item)
            If item.rate = 0 Or item.qty = 0 Then
                MsgBox("Please Enter Valid Item Detail to Save", MsgBoxStyle.Question, "Not Saved")
                Exit Sub
            End If
        Next
        If dstask.item_stock.Count = 0 Then
            MsgBox("Nothing to Save", MsgBoxStyle.Question, "Message")
            Exit Sub
        End If
        If cashheads.Contains(cmbtype.Text) Then cashtype = "C" Else cashtype = "T"
        If modify = False Then oldtran_date = dt.Value
        If MsgBox(IIf(modify, "Modify Existing Details", "Save Details"), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Message") = MsgBoxResult.Yes Then
            Dim inv As New Inventorycls
            If Not inv.sales_save(Me, oldtran_date, modify) Then
                MsgBox("Sales details Not Saved", MsgBoxStyle.Question, "Message")
            Else
                ' Printed before newbill, which blanks the bill that printing reads.
                print_bill()
                newbill()
                cmbtype.Focus()
            End If
        End If
        ' sales_save leaves the shared item list filled, so it is emptied here.
        dstask.item_stock.Clear()
    End Sub

    Private Sub MainMenu_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menumainedit.Popup, Menumainsales.Popup
        menu_popup(sender, MainMenu)
    End Sub

    ''' <summary>
    ''' When salesbillprint is set, the bill on screen is written into REPORTS.MDB's bill table and
    ''' rendered from inventory.xml's bill report: shown when billprintpreview is set, else printed.
    ''' </summary>
    Private Sub print_bill()
        Dim acc As New accountcls
        Dim dr As OleDb.OleDbDataReader = acc.selectsql("select * from defaults")
        dr.Read()
        Dim print As Boolean = dr("salesbillprint")
        Dim preview As Boolean = dr("billprintpreview")
        dr.Close()
        If print = False Then Exit Sub
        Dim ws As New frmStatus
        ws.Show("Please Wait Opening Report")
        Dim companyname As String = ""
        Dim addressline As String = ""
        dr = acc.selectsql("select * from company")
        If dr.Read() Then
            companyname = dr("name") & ""
            addressline = dr("address1") & ""
            For Each col As String In New String() {"address2", "address3"}
                If Not IsDBNull(dr(col)) Then addressline = addressline & ", " & dr(col)
            Next
        End If
        dr.Close()
        Dim inword As String = New towords().AmountToWords(Val(txtnetamount.Text))
        Dim cn As New OleDb.OleDbConnection(cinistring)
        cn.Open()
        Call New OleDb.OleDbCommand("delete * from bill", cn).ExecuteNonQuery()
        For i As Integer = 0 To dstask.item_stock.Count - 1
            Dim item As taskschema.item_stockRow = dstask.item_stock(i)
            Dim cmd As New OleDb.OleDbCommand("insert into bill (company,address,type,party,name,billno,billdt,item,batch_no,qty,rate,discount,vat_per,amount,total,vat,other,rounded,net,inword) values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", cn)
            For Each v As Object In New Object() {companyname, addressline, IIf(btnsales.Checked, "Sales Bill", "Sales Return"), cmbtype.Text, txtname.Text, txtinvno.Text, dt.Value.ToOADate, item.item_name, item.batch_no, item.qty, item.rate, item.discount, item.vat_per, item.amount, Val(txttotal.Text), Val(txtvat.Text), Val(txtbankcharge.Text), Val(txtrounded.Text), Val(txtnetamount.Text), inword}
                cmd.Parameters.AddWithValue("?", v)
            Next
            cmd.ExecuteNonQuery()
        Next
        cn.Close()
        Dim pf As New frmpreview
        pf.C1Report.Load("inventory.xml", "bill")
        pf.C1Report.DataSource.ConnectionString = cinistring
        pf.C1Report.Render()
        pf.C1preview.Document = pf.C1Report.Document
        pf.C1preview.StartPage = 0
        pf.C1preview.Focus()
        If preview = True Then
            pf.ShowDialog()
        Else
            pf.C1preview.Print()
        End If
        ws.Dispose()
    End Sub

    Private Sub Menudeletesales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menudeletesales.Click
        If MsgBox("Delete Existing Details", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Warning") = MsgBoxResult.Yes Then
            Dim inv As New Inventorycls
            If Not inv.sales_delete(Me, oldtran_date) Then
                MsgBox("Sales details Not Deleted", MsgBoxStyle.Question, "Message")
            Else
                newbill()
                cmbtype.Focus()
            End If
        End If
    End Sub

    Private Sub btnadd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnadd.Click, Menuadd.Click, cMenuadd.Click
        btndelete.Enabled = True
        btnsave.Enabled = True
        Menudelete.Enabled = True
        Menusave.Enabled = True
        flexGrid.Rows.Add()
        flexGrid.Select(flexGrid.Rows.Count - 1, 0)
        flexGrid.Focus()
    End Sub

    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click, Menudelete.Click, cMenudelete.Click
        If flexGrid.Rows.Count <= 1 Then
            Exit Sub
        End If
        If MsgBox("Delete the selected Row Item Name " & flexGrid(flexGrid.Row, 0), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Warning") = MsgBoxResult.Yes Then
            flexGrid.Rows.Remove(flexGrid.Row)
            calculate_amt()
        End If
    End Sub

    Private Sub Menusave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menusave.Click
        btnsave_Click(sender, e)
    End Sub

    ''' <summary>
    ''' A click on a mode button (or F5 / F6) starts a new bill with that mode's next number.
    ''' Setting Checked from code, as findsales does, raises no Click.
    ''' </summary>
    Private Sub btnsales_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnsales.Click, btnsales_ret.Click
        CType(sender, RadioButton).Checked = True
        newbill()
        cmbtype.Focus()
    End Sub

    Private Sub Menusales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menusales.Click
        btnsales_Click(btnsales, e)
    End Sub

    Private Sub Menusales_ret_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menusales_ret.Click
        btnsales_Click(btnsales_ret, e)
    End Sub

    ''' <summary>
    ''' The panel colour marks the mode: control colour for a sale, light red for a return.
    ''' </summary>
    Private Sub btnsales_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnsales.CheckedChanged
        If btnsales.Checked Then pnldetails.BackColor = Color.FromName("control") Else pnldetails.BackColor = Color.FromArgb(255, 192, 192)
    End Sub

    ''' <summary>
    ''' Fills the current row's defaults from the item master: MRP, selling rate, discount, VAT%
    ''' and the VAT, sales and sales return heads.
    ''' </summary>
    Private Sub cmbname_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbname.Validated
        ' Mono also validates the hidden editor when the form closes, when no item row may be current.
        If flexGrid.Row < 1 Or flexGrid.Row >= flexGrid.Rows.Count Then Exit Sub
        Dim inv As New Inventorycls
        Dim dr As OleDb.OleDbDataReader = inv.stpr_item_find_name(Trim(cmbname.Text))
        If dr.Read = True Then
            flexGrid(flexGrid.Row, 2) = dr.Item("mrp")
            flexGrid(flexGrid.Row, 3) = dr.Item("selling_rate")
            flexGrid(flexGrid.Row, 5) = dr.Item("discount")
            flexGrid(flexGrid.Row, 6) = dr.Item("vat")
            flexGrid(flexGrid.Row, 9) = dr.Item("vat_head")
            flexGrid(flexGrid.Row, 10) = dr.Item("sales")
            flexGrid(flexGrid.Row, 11) = dr.Item("sales_ret")
        End If
        dr.Close()
    End Sub

    Private Sub flexGrid_AfterEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flexGrid.AfterEdit
        Dim r As Integer = flexGrid.Row
        ' A batch number takes that batch's MRP and rate: for a sale from the item's stock, for a
        ' return from the earlier sale of the item and batch.
        If e.Col = 1 And Len(Trim(flexGrid(r, 1))) > 0 Then
            Dim inv As New Inventorycls
            If btnsales.Checked Then
                Dim stock As DataTable = inv.getStock(Trim(flexGrid(r, 0)), New clsmodules().create_stock_table(New DataSet), True)
                For Each row As DataRow In stock.Select("batch_no = '" & Replace(Trim(flexGrid(r, 1)), "'", "''") & "'")
                    flexGrid(r, 2) = row("mrp")
                    flexGrid(r, 3) = row("selling_rate")
                Next
            Else
                Dim dr As OleDb.OleDbDataReader = inv.stpr_find_batchin_salesinvoice(Trim(flexGrid(r, 1)), Trim(flexGrid(r, 0)))
                If dr.Read = True Then
                    flexGrid(r, 2) = dr("mrp")
                    flexGrid(r, 3) = dr("rate")
                    flexGrid(r, 5) = dr("discount")
                    flexGrid(r, 6) = dr("vat_per")
                End If
                dr.Close()
            End If
        End If
        ' Amount = quantity × (rate − discount), VAT = amount × VAT% / 100. For example 10 at 25
        ' less 1 gives 240, and at 5% VAT gives 12.
        flexGrid(r, 8) = flexGrid(r, 4) * (flexGrid(r, 3) - flexGrid(r, 5))
        flexGrid(r, 7) = flexGrid(r, 8) * flexGrid(r, 6) / 100
        calculate_amt()
    End Sub

    Private Sub flexGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles flexGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            If flexGrid.Col = 1 And btnsales.Checked Then
                show_batches()
            Else
                Me.flexGrid.StartEditing()
            End If
        End If
    End Sub

    ''' <summary>
    ''' In a sale, Enter on the batch column drops down the item's batches (batch, rate and stock,
    ''' under a heading row); the one chosen fills the tprice and qty columns and then takes its MRP
    ''' as a typed batch does.
    ''' </summary>
    Private Sub show_batches()
        Dim r As Integer = flexGrid.Row
        Dim choices As New List(Of String)
        choices.Add("Batch No|Rate|Stock")
        Dim stock As DataTable = New Inventorycls().getStock(Trim(flexGrid(r, 0)), New clsmodules().create_stock_table(New DataSet), True)
        For Each row As DataRow In stock.Rows
            choices.Add(row("batch_no") & "|" & row("selling_rate") & "|" & row("qty"))
        Next
        Dim dropdown As New MultiColumnDropDown(flexGrid, r, 1, choices.ToArray(), 6)
        AddHandler dropdown.Closed, Sub() flexGrid_AfterEdit(flexGrid, New C1.Win.C1FlexGrid.RowColEventArgs(r, 1))
        dropdown.Show(Me)
    End Sub

    Private Sub cmbname_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbname.KeyUp
        If e.KeyData = Keys.F1 Then
            Dim finditem As New frmfinditem
            finditem.ShowDialog(itemchoices, groups)
            If finditem.flex_grd.Row > 0 Then cmbname.Text = finditem.flex_grd(finditem.flex_grd.Row, 0)
        End If
        ' Ctrl+Enter opens the item master, then reloads all lists so a new item appears.
        If e.Control And e.KeyCode = Keys.Enter Then
            Dim frm As New frmItem_details
            frm.Owner = Me
            frm.ShowDialog()
            frm.Dispose()
            update_cmb(True)
        End If
        AutoComplete(cmbname, e, True)
    End Sub

    Private Sub cmbtype_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbtype.KeyUp
        procedure.AutoComplete(cmbtype, e, True)
        If e.Control And e.KeyCode = Keys.Enter Then
            Dim frm As New frmheads
            frm.clearfield()
            frm.Owner = Me
            frm.Showdialog(True, "", "sales")
            frm.Dispose()
            update_cmb(True)
        End If
    End Sub

    Private Sub amount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcashamt.KeyPress, txtcreditamt.KeyPress, txtbankcharge.KeyPress, txtnetamount.KeyPress
        ' Only allow digits, the point and backspace.
        If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back Then e.Handled = True
    End Sub

    Private Sub txtbankcharge_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtbankcharge.Validating
        calculate_amt()
    End Sub

    ''' <summary>
    ''' Enter moves on through party, bill number, ref. no., date, name and address to Add.
    ''' </summary>
    Private Sub header_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbtype.KeyPress, txtinvno.KeyPress, txtrefno.KeyPress, dt.KeyPress, txtname.KeyPress, txtadd1.KeyPress, txtadd2.KeyPress, txtadd3.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            ' Handled, or Mono's ComboBox drops the chosen party after the Enter.
            e.Handled = True
            ' Mono gives Ctrl+Enter as Enter too; the focus stays for the KeyUp that opens the ledger.
            If ModifierKeys = Keys.Control Then Exit Sub
            If sender Is txtadd3 Then btnadd.Focus() Else pnldetails.SelectNextControl(sender, True, True, False, False)
        End If
    End Sub

    Private Sub cmbname_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbname.Enter
        frm_main.StatusBar.Panels(0).Text = "Press F1 to Search Item Details"
    End Sub

    Private Sub cmbtype_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbtype.Enter
        frm_main.StatusBar.Panels(0).Text = "Press Ctrl+Enter to Add entry to Account Ledger Details"
    End Sub

    Private Sub status_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbname.Leave, cmbtype.Leave
        frm_main.StatusBar.Panels(0).Text = "Ready"
    End Sub

    Private Sub frmsales_info_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter, MyBase.Activated
        lbltoday.Text = Format(Now, "Long Date")
        setdtperiod(dt)
    End Sub

End Class
