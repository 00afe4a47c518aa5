' Lets the user enter, look up, change and delete purchase and purchase-return invoices for a
' party, one item per grid row. Typing an invoice number runs txtinvno_Validated, which clears the
' screen and calls findpurchase; a stored invoice is loaded into the grid and sets modify,
' oldtran_id and oldtran_date. btnsave_Click and Menudeletepurchase_Click pass those three fields
' to Inventorycls. Grid edits recompute row amounts and the totals in calculate_amt, then write
' the grid to an Excel file in work_place. Menuloadgrid_Click can later reload that file, and a
' successful save deletes it. update_cmb fills the party and item lists and makes cmbname the
' editor of the item column.
Option Strict Off
Option Explicit On

Imports C1.Win.C1FlexGrid
Public Class frmpurchase_info
#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' item_details pairs each item name with its group. update_cmb fills it, and cmbname_KeyUp
        ' hands it to the F1 item finder.
        itemchoices = dspl.Tables.Add("item_details")
        itemchoices.Columns.Add("item_name", GetType(String))
        itemchoices.Columns.Add("groups", GetType(String))
    End Sub
#End Region
    ''' <summary>
    ''' True only while the shown invoice number and party matched a stored invoice in findpurchase.
    ''' btnsave_Click then offers to modify that invoice instead of saving a new one.
    ''' </summary>
    Dim modify As Boolean = False
    Dim cashhead As String = ""
    Dim cashtype As String = "C"
    ''' <summary>
    ''' Identifies the invoice being edited. findpurchase sets it to the stored id, or to a single
    ''' space when the stored id is null. btnsave_Click stamps a new value for a new invoice. Save
    ''' and delete both receive it with oldtran_date.
    ''' </summary>
    Dim oldtran_id As String
    Dim oldtran_date As Date
    Dim dspl As New DataSet("Stock")
    Dim itemchoices As New DataTable()
    ''' <summary>
    ''' Item group names read by update_cmb and grown one slot per row, so three groups give indexes
    ''' 0 to 2. The F1 finder receives them together with itemchoices.
    ''' </summary>
    Dim groups As String()
    ''' <summary>
    ''' Off-screen grid used only by Menuloadgrid_Click to read back the Excel snapshot before its
    ''' rows are copied into flexGrid.
    ''' </summary>
    Dim flex As New C1FlexGrid
#Region " Stock Selection Details "
    ''' <summary>
    ''' Opens the item groups dialog modally, owned by this form.
    ''' </summary>
    Private Sub btnstock_groups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New frmItem_groups
        frm.Owner = Me
        frm.ShowDialog()
    End Sub
#End Region
    ''' <summary>
    ''' Ctrl+Enter opens the ledger heads dialog in purchase mode. update_cmb(True) then rebuilds
    ''' the lists so a newly added party can be picked at once, and the bill date is kept.
    ''' </summary>
    Private Sub cmbtype_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbtype.KeyUp
        procedure.AutoComplete(cmbtype, e, True)
        If e.Control And e.KeyCode = Keys.Enter Then
            Dim frm As New frmheads
            frm.clearfield()
            frm.Owner = Me
            frm.Showdialog(True, "", "purchase")
            frm.Dispose()
            update_cmb(True)
        End If
    End Sub

    ''' <summary>
    ''' Appends an empty row and puts the cursor in its item-name column, whose editor is cmbname.
    ''' Enabling save here is what allows a new invoice to be saved, because findpurchase disables
    ''' it when nothing was found.
    ''' </summary>
    Private Sub btnadd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnadd.Click
        btndelete.Enabled = True
        btnsave.Enabled = True
        flexGrid.Rows.Add()
        flexGrid.Select(flexGrid.Rows.Count - 1, 0)
        flexGrid.Focus()
    End Sub
    ''' <summary>
    ''' The columns are indexed 10, 11 and 12 right after each Add, which holds only if the designer
    ''' grid arrives with ten columns (0 to 9). The hidden columns carry an item's vat, purchase and
    ''' purchase-return heads. Rows.Count = 1 leaves only the header row.
    ''' </summary>
    Private Sub frmpurchase_info_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With no fixed rows or columns, every row LoadExcel puts into flex is counted as data by
        ' the copy loop in Menuloadgrid_Click.
        flex.Rows.Count = 0
        flex.Cols.Count = 0
        flex.Rows.Fixed = 0
        flex.Cols.Fixed = 0
        flexGrid.Cols.Add()
        flexGrid.Cols(10).Name = "Vat_head"
        flexGrid.Cols(10).Caption = "Vat_head"
        flexGrid.Cols(10).Visible = False
        flexGrid.Cols.Add()
        flexGrid.Cols(11).Name = "invoice_head"
        flexGrid.Cols(11).Caption = "invoice_head"
        flexGrid.Cols(11).Visible = False
        flexGrid.Cols.Add()
        flexGrid.Cols(12).Name = "invoiceret_head"
        flexGrid.Cols(12).Caption = "invoiceret_head"
        flexGrid.Cols(12).Visible = False
        flexGrid.Rows.Count = 1
    End Sub
    ''' <summary>
    ''' Rebuilds the party combo, the item combo, itemchoices and groups from the database. Unless
    ''' keep_date is True, it also resets the bill date to login_date. The party on screen before
    ''' the call is put back when it was not empty.
    ''' </summary>
    Sub update_cmb(Optional ByVal keep_date As Boolean = False)
        Dim party As String = cmbtype.Text
        If Not keep_date Then dt.Value = login_date
        cmbtype.Items.Clear()
        Dim i
        Dim acc As New accountcls
        ' groups_ledger fills dstask.group_ledger with the ledgers under "Trade Creditor". That
        ' table is cleared once copied, so the next call starts from an empty table.
        acc.groups_ledger("Trade Creditor", dstask)
        Dim newRow As DataRow
        For i = 0 To dstask.group_ledger.Count - 1
            cmbtype.Items.Add(dstask.group_ledger(i).item("name"))
            ' Setting Text inside the loop leaves the last ledger name shown when no party was on screen.
            cmbtype.Text = dstask.group_ledger(i).item("name")
        Next
        If party <> "" Then cmbtype.Text = party
        dstask.group_ledger.Clear()
        Dim grp As New Inventorycls
        Dim dr1 As OleDb.OleDbDataReader
        dr1 = grp.stpr_group_getall()
        i = 0
        While dr1.Read()
            ReDim Preserve groups(i)
            groups(i) = dr1("group_name")
            i += 1
        End While
        dr1.Close()
        dr1 = Nothing
        grp = Nothing
        itemchoices.Rows.Clear()
        Dim dr As OleDb.OleDbDataReader
        cmbname.Items.Clear()
        Dim itm As New Inventorycls
        dr = itm.stpr_item_getall()
        While dr.Read()
            ' Items with a null name are left out of both cmbname and itemchoices, so the finder
            ' and the combo offer the same names.
            If Not IsDBNull(dr.Item("name")) Then
                cmbname.Items.Add(dr.Item("name"))
                newRow = itemchoices.NewRow()
                newRow("item_name") = dr("name")
                newRow("groups") = dr("gpname")
                itemchoices.Rows.Add(newRow)
            End If
        End While
        dr.Close()
        dr = Nothing
        acc = Nothing
        itm = Nothing
        newRow = Nothing
        ' Column 0 is edited through cmbname, so an item name is picked from this list and
        ' cmbname_Validated can fill the rest of the row.
        flexGrid.Cols(0).Editor = cmbname
    End Sub
    ''' <summary>
    ''' Checks the header fields, rebuilds dstask.item_stock from every grid row below the header,
    ''' then calls purchases_save for a new or a stored invoice after a Yes/No prompt. Any failed
    ''' check shows a message and returns without saving.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        'If End Date Validatiing file is read only or not
        If file_is_readonly(capfile_location) Then
            Exit Sub
        End If
        If Val(Me.txtnetamount.Text) = 0 Then
            MsgBox("Enter Netamount before Saving", MsgBoxStyle.Question, "Not Saved")
            Me.txtnetamount.Focus()
            Exit Sub
        End If
        If Len(txtinvno.Text) = 0 Then
            MsgBox("Invoice Number Can't be empty", MsgBoxStyle.Question, "Not Saved")
            Exit Sub
        End If
        ' The party must match a combo entry exactly after trimming. FindStringExact returns -1
        ' for partial text or text typed by hand.
        If Me.cmbtype.FindStringExact(Trim(Me.cmbtype.Text)) = -1 Then
            MsgBox("Select the Party", MsgBoxStyle.Question, "Not Saved")
            Exit Sub
        End If
        Dim inv As Inventorycls
        Dim i As Integer = 0
        ' The table is emptied at the start of every attempt, so rows from an earlier attempt that
        ' stopped early are not kept.
        dstask.item_stock.Clear()
        Dim item As taskschema.item_stockRow
        For i = 1 To flexGrid.Rows.Count - 1
            item = dstask.item_stock.Newitem_stockRow
            ' Stops the whole save at the first row without an item name.
            If flexGrid(i, 0) = "" Then
                MsgBox("Please select the Item Name", MsgBoxStyle.Question, "Message")
                Exit Sub
            End If
            item.item_name = flexGrid(i, 0)
            item.batch_no = flexGrid(i, 1)
            item.batch_date = flexGrid(i, 2)
            item.mrp = flexGrid(i, 3)
            ' Grid layout: 1 batch no, 2 batch date, 3 mrp, 4 rate, 5 qty, 6 lc, 7 vat percent, 8
            ' vat amount, 9 amount.
            item.lc = flexGrid(i, 6)
            item.qty = flexGrid(i, 5)
            item.rate = flexGrid(i, 4)
            item.vat_per = flexGrid(i, 7)
            item.vat = flexGrid(i, 8)
            item.amount = flexGrid(i, 9)
            ' Appending an empty string turns empty cells in the hidden head columns into empty
            ' text.
            item.vat_head = flexGrid(i, 10) & ""
            item.invoice_head = flexGrid(i, 11) & ""
            item.invoiceret_head = flexGrid(i, 12) & ""

            dstask.item_stock.Additem_stockRow(item)
            ' Checked after the row is added. A zero rate or zero qty ends the save with a
            ' message.
            If item.item_name.Length = 0 Or item.rate = 0 Or item.qty = 0 Then
                MsgBox("Please Enter Valid Item Detail to Save", MsgBoxStyle.Question, "Not Saved")
                Exit Sub
            End If
        Next
        If dstask.item_stock.Count = 0 Then
            MsgBox("Nothing to Save", MsgBoxStyle.Question, "Message")
            Exit Sub
        End If
        If modify = False Then
            ' A new invoice gets the time of its save as its id, to the millisecond, for example
            ' 20240610143005123, so no two invoices share one.
            oldtran_id = Format(Now, "yyyyMMddHHmmssfff")
            ' A new invoice is dated from the bill date picker. A stored invoice keeps the date
            ' findpurchase read.
            oldtran_date = dt.Value
        End If
        inv = New Inventorycls
        If modify = True Then
            ' DefaultButton2 makes No the default, so pressing Enter does not overwrite a stored
            ' invoice.
            If MsgBox("Modify Existing Details", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Warning") = MsgBoxResult.Yes Then
                If Not inv.purchases_save(Me, oldtran_id, oldtran_date) Then
                    MsgBox("Purchase details Not Saved", MsgBoxStyle.Question, "Message")
                Else
                    txtinvno.Text = ""
                    ' Clearing the invoice number and running Validated empties the grid and
                    ' totals. findpurchase then disables save and delete.
                    txtinvno_Validated(sender, e)
                    inv = Nothing
                    ' Removing the snapshot for the current mode stops Menuloadgrid from offering
                    ' rows that are already saved.
                    If btnpurchase.Checked Then System.IO.File.Delete(work_place & "\purchase.xls") Else System.IO.File.Delete(work_place & "\purchase_ret.xls")
                    cmbtype.Focus()
                End If
                ' Reset whenever the user answered Yes, whether or not purchases_save succeeded.
                modify = False
            End If
            inv = Nothing
            Exit Sub
        End If
        If modify = False Then
            If MsgBox("Save Details", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Message") = MsgBoxResult.Yes Then
                If Not inv.purchases_save(Me, oldtran_id, oldtran_date) Then
                    MsgBox("Purchase details Not Saved", MsgBoxStyle.Question, "Message")
                Else
                    If btnpurchase.Checked Then System.IO.File.Delete(work_place & "\purchase.xls") Else System.IO.File.Delete(work_place & "\purchase_ret.xls")
                    txtinvno.Text = ""
                    txtinvno_Validated(sender, e)
                    inv = Nothing
                    cmbtype.Focus()
                End If
                modify = False
            End If
            inv = Nothing
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Also run directly by the radio buttons, save and delete to refresh the screen. It always
    ''' clears the grid and all amounts first, and only looks an invoice up when a number is
    ''' present.
    ''' </summary>
    Private Sub txtinvno_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtinvno.Validated
        flexGrid.Rows.Count = 1
        txtparticular.Text = ""
        txtrefno.Text = ""
        txtcashamt.Text = "0.00"
        txtaddother.Text = "0.00"
        txtlessother.Text = "0.00"
        txtvat.Text = "0.00"
        txttotal.Text = "0.00"
        txtnetamount.Text = "0.00"
        If txtinvno.Text.Length > 0 Then
            If btnpurchase.Checked Then
                ' The type letter mirrors the checked radio button: "P" for purchase, "R" for
                ' return.
                findpurchase(Trim(txtinvno.Text), cmbtype.Text, "P")
            Else
                findpurchase(Trim(txtinvno.Text), cmbtype.Text, "R")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Does nothing when only the header row is left. A confirmed removal is followed by
    ''' calculate_amt, which recomputes the totals.
    ''' </summary>
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        If flexGrid.Rows.Count <= 1 Then
            Exit Sub
        End If
        If MsgBox("Delete the selected Row Item Name " & flexGrid(flexGrid.Row, 0), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Warning") = MsgBoxResult.Yes Then
            flexGrid.Rows.Remove(flexGrid.Row)
            calculate_amt()
        End If
        ' Once no item rows remain, save and delete are turned off on both the buttons and the
        ' menu.
        If flexGrid.Rows.Count <= 1 Then
            btndelete.Enabled = False
            btnsave.Enabled = False
            Menusave.Enabled = False
            Menudelete.Enabled = False
        End If
    End Sub
    Private Sub txtnetamount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnetamount.KeyPress
        ' Only allow digits, the point and backspace.
        If (e.KeyChar < "0" Or e.KeyChar > "9") _
           And e.KeyChar <> "." _
           And e.KeyChar <> ControlChars.Back Then e.Handled = True
        ' Enter is among the blocked keys, so it is not typed, but it still moves focus to save.
        If e.KeyChar = ControlChars.Cr Then
            btnsave.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Also runs when the button becomes unchecked. The panel colour is set either way, and only
    ''' the checked case reloads the invoice under the purchase type.
    ''' </summary>
    Private Sub btnpurchase_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnpurchase.CheckedChanged
        pnldetails.BackColor = Color.FromName("control")
        If btnpurchase.Checked Then
            txtinvno_Validated(sender, e)
            cmbtype.Focus()
        End If
    End Sub

    Private Sub btnpurchase_ret_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnpurchase_ret.CheckedChanged
        pnldetails.BackColor = Color.FromArgb(255, 192, 192)
        If btnpurchase_ret.Checked Then
            txtinvno_Validated(sender, e)
            cmbtype.Focus()
            ' Loading the grid is offered only when a return snapshot exists.
            If System.IO.File.Exists(work_place & "\purchase_ret.xls") Then
                Menuloadgrid.Enabled = True
            Else
                Menuloadgrid.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the invoice header and lines for the number in txtinvno and the party in heads, fills
    ''' the grid and totals, and enables buttons by whether a stored invoice was found.
    ''' </summary>
    Sub findpurchase(ByVal nos As String, ByVal heads As String, ByVal type As String)
        oldtran_id = ""
        ' Its caller passes the type that matches the radio state, so this assignment normally
        ' raises no CheckedChanged and does not call Validated again.
        If type = "P" Then
            btnpurchase.Checked = True
        Else
            btnpurchase_ret.Checked = True
        End If
        modify = False
        Dim inv As Inventorycls
        Dim dr As OleDb.OleDbDataReader
        Dim drinv As OleDb.OleDbDataReader
        Dim total As Decimal = 0
        Dim Vatamt As Decimal = 0
        total = 0
        Vatamt = 0
        flexGrid.Rows.Count = 1
        txtvat.Text = 0
        inv = New Inventorycls
        If btnpurchase.Checked Then
            dr = inv.stpr_purchasedetails_get(txtinvno.Text, heads, "P")
        Else
            dr = inv.stpr_purchasedetails_get(txtinvno.Text, heads, "R")
        End If
        ' Only the first header row is used. Finding one switches the form into modify mode.
        If dr.Read = True Then
            modify = True
            If Not IsDBNull(dr.Item("tran_id")) Then
                oldtran_id = dr.Item("tran_id")
            Else
                ' A single space, unlike the empty string set when nothing is found.
                oldtran_id = " "
            End If
            oldtran_date = dr.Item("bill_dt")
            dt.Value = dr.Item("bill_dt")
            If Not IsDBNull(dr.Item("ref_no")) Then
                txtrefno.Text = dr.Item("ref_no")
            End If
            If Not IsDBNull(dr.Item("particular")) Then
                txtparticular.Text = dr.Item("particular")
            End If
            txtcashamt.Text = dr.Item("cash")
            txtlessother.Text = dr.Item("less_other")
            txtaddother.Text = dr.Item("add_other")
            txtnetamount.Text = dr.Item("net_amount")

            Dim stockitem As OleDb.OleDbDataReader
            If btnpurchase.Checked Then
                drinv = inv.stpr_purchaseinvoice_get(txtinvno.Text, heads, "P")
            Else
                drinv = inv.stpr_purchaseinvoice_get(txtinvno.Text, heads, "R")
            End If

            While drinv.Read()
                ' Each line's item is looked up by name to get its heads. A line whose item is not
                ' found adds no grid row and nothing to the totals.
                stockitem = inv.stpr_item_find_name(drinv("item"))
                If stockitem.Read = True Then
                    flexGrid.Rows.Add()
                    flexGrid(flexGrid.Rows.Count - 1, 0) = drinv("item")
                    ' A batch stored as the literal text "Null" is shown as an empty cell.
                    If drinv("batch_no") = "Null" Then
                        flexGrid(flexGrid.Rows.Count - 1, 1) = ""
                    Else
                        flexGrid(flexGrid.Rows.Count - 1, 1) = drinv("batch_no")
                    End If
                    If Not IsDBNull(drinv("batch_dt")) Then
                        ' A batch date that formats as 30-12-1899 leaves the date cell blank.
                        If Format(drinv("batch_dt"), "dd-MM-yyyy") <> "30-12-1899" Then
                            flexGrid(flexGrid.Rows.Count - 1, 2) = Format(drinv("batch_dt"), "dd-MM-yyyy")
                        End If
                    End If
                    flexGrid(flexGrid.Rows.Count - 1, 3) = drinv("mrp")
                    flexGrid(flexGrid.Rows.Count - 1, 6) = drinv("lc")
                    flexGrid(flexGrid.Rows.Count - 1, 5) = drinv("qty")
                    flexGrid(flexGrid.Rows.Count - 1, 4) = drinv("rate")
                    flexGrid(flexGrid.Rows.Count - 1, 7) = drinv("vat_per")
                    flexGrid(flexGrid.Rows.Count - 1, 8) = drinv("vat_amt")
                    ' Amount is recomputed as qty times lc instead of being read: qty 4 at lc
                    ' 12.50 gives 50.00.
                    flexGrid(flexGrid.Rows.Count - 1, 9) = drinv("qty") * drinv("lc")
                    flexGrid(flexGrid.Rows.Count - 1, 10) = stockitem("vat_head")
                    flexGrid(flexGrid.Rows.Count - 1, 11) = stockitem("purchase")
                    flexGrid(flexGrid.Rows.Count - 1, 12) = stockitem("purchase_ret")
                    Vatamt = Vatamt + drinv("vat_amt")
                    total = total + (drinv("qty") * drinv("lc"))
                End If
                stockitem.Close()
            End While
            stockitem = Nothing
            drinv.Close()
            ' Total and vat come from the loaded lines, while the net amount shown is the stored
            ' one read above, not recomputed.
            txtvat.Text = Val(Vatamt)
            txttotal.Text = total

        End If

        dr.Close()
        dr = Nothing
        drinv = Nothing
        inv = Nothing
        ' For a number with no stored invoice, Add is enabled but the save button stays off until
        ' a row is added.
        If txtinvno.Text.Length > 0 Then
            btnadd.Enabled = True
            Menusave.Enabled = True
        Else
            btnadd.Enabled = False
            Menusave.Enabled = False
        End If
        If modify = True Then
            btnsave.Enabled = True
            btndelete.Enabled = True
            Menusave.Enabled = True
            Menudelete.Enabled = True
            Menudeletepurchase.Enabled = True
        Else
            btnsave.Enabled = False
            btndelete.Enabled = False
            Menusave.Enabled = False
            Menudelete.Enabled = False
            Menudeletepurchase.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Enter is blocked as a character and moves focus to the less-other field.
    ''' </summary>
    Private Sub txtcashamt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcashamt.KeyPress
        ' Only allow digits, the point and backspace.
        If (e.KeyChar < "0" Or e.KeyChar > "9") _
           And e.KeyChar <> "." _
           And e.KeyChar <> ControlChars.Back Then e.Handled = True
        If e.KeyChar = ControlChars.Cr Then
            txtlessother.Focus()
        End If

    End Sub

    Private Sub txtcashamt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtcashamt.Validating
        ' Net = total + vat + add other - less other. Cash is not part of it: total 1000, vat 50,
        ' add 10 and less 20 give 1040.
        txtnetamount.Text = Val(txttotal.Text) + Val(txtvat.Text) + Val(txtaddother.Text) - Val(txtlessother.Text)
    End Sub

    Private Sub MainMenu_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menumainedit.Popup, Menumainpurchase.Popup
        menu_popup(sender, MainMenu)
    End Sub

    ''' <summary>
    ''' Deletes the invoice last loaded by findpurchase, using its oldtran_id and oldtran_date. The
    ''' menu item is enabled only in modify mode.
    ''' </summary>
    Private Sub Menudeletepurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menudeletepurchase.Click
        Dim inv As Inventorycls
        inv = New Inventorycls
        If MsgBox("Delete Existing Details", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Warning") = MsgBoxResult.Yes Then
            If Not inv.purchases_delete(Me, oldtran_id, oldtran_date) Then
                MsgBox("Purchase details Not Deleted", MsgBoxStyle.Question, "Message")
            Else
                txtinvno.Text = ""
                txtinvno_Validated(sender, e)
                cmbtype.Focus()
            End If
            modify = False
        End If
        inv = Nothing
    End Sub

    ''' <summary>
    ''' Only checks the radio button. Its CheckedChanged handler does the reload.
    ''' </summary>
    Private Sub Menupurchase_ret_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menupurchase_ret.Click
        btnpurchase_ret.Checked = True
    End Sub

    Private Sub Menupurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menupurchase.Click
        btnpurchase.Checked = True
    End Sub

    Private Sub txtparticular_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtparticular.KeyUp
        ' Passes the particulars box and key to editmask with the "Propertext" mode.
        editmask(txtparticular, e, "Propertext")

    End Sub

    Private Sub Menuadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuadd.Click
        Call btnadd_Click(sender, e)
    End Sub

    Private Sub Menudelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menudelete.Click
        Call btndelete_Click(sender, e)
    End Sub

    Private Sub Menusave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menusave.Click
        Call btnsave_Click(sender, e)
    End Sub
    Private Sub cmbtype_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbtype.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            ' Handled, or Mono's ComboBox drops the chosen party after the Enter.
            e.Handled = True
            ' Mono gives Ctrl+Enter as Enter too; the focus stays for the KeyUp that opens the ledger.
            If ModifierKeys = Keys.Control Then Exit Sub
            txtinvno.Focus()
        End If
    End Sub
#Region " Enter of the foucus"

    ''' <summary>
    ''' Enter moves on only once an invoice number has been typed.
    ''' </summary>
    Private Sub txtinvno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtinvno.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            If txtinvno.Text.Length > 0 Then
                Me.txtrefno.Focus()
            End If
        End If
    End Sub
    Private Sub txtrefno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrefno.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            Me.dt.Focus()
        End If
    End Sub
    Private Sub dt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dt.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            Me.txtparticular.Focus()
        End If
    End Sub
    Private Sub txtparticular_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtparticular.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            Me.btnadd.Focus()
        End If
    End Sub

    ''' <summary>
    ''' F1 opens the item finder over itemchoices and groups. Ctrl+Enter opens item details and
    ''' reloads the lists. Autocomplete runs after either.
    ''' </summary>
    Private Sub cmbname_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbname.KeyUp
        If e.KeyData = Keys.F1 Then
            Dim finditem As New frmfinditem
            finditem.ShowDialog(itemchoices, groups)
            ' Escape in the finder leaves no row (-1); item rows start at 1, below the header.
            If finditem.flex_grd.Row > 0 Then cmbname.Text = finditem.flex_grd(finditem.flex_grd.Row, 0)
            finditem = Nothing
        End If
        If e.Control And e.KeyCode = Keys.Enter Then
            Dim frm As New frmItem_details
            frm.Owner = Me
            frm.ShowDialog()
            frm.Dispose()
            update_cmb(True)
        End If
        AutoComplete(cmbname, e, True)
    End Sub

    ''' <summary>
    ''' In return mode, a batch number typed in column 1 is looked up among past purchase lines and
    ''' fills the row. Edits to qty, lc or vat percent recompute the row. Every edit ends with new
    ''' totals and a fresh Excel snapshot.
    ''' </summary>
    Private Sub flexGrid_AfterEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flexGrid.AfterEdit
        If e.Col = 1 And btnpurchase_ret.Checked And Len(Trim(flexGrid(flexGrid.Row, 1))) > 0 Then
            Dim batch_no As String
            Dim i As Integer = 0

            Dim inv2 As New Inventorycls
            If Trim(flexGrid(flexGrid.Row, 1)) = "" Then
                batch_no = "Null"
            Else
                batch_no = Trim(flexGrid(flexGrid.Row, 1))
            End If
            ' The search uses the batch number and the row's item name. The first match supplies
            ' the values below.
            Dim dr As OleDb.OleDbDataReader = inv2.stpr_find_batchin_purchaseinvoice(batch_no, Trim(flexGrid(flexGrid.Row, 0)))
            If dr.Read = True Then
                If Not IsDBNull(dr.Item("batch_dt")) Then
                    If Format(dr.Item("batch_dt"), "dd-MM-yyyy") <> "30-12-1899" Then
                        flexGrid(flexGrid.Row, 2) = Format(dr.Item("batch_dt"), "dd-MM-yyyy")
                    End If
                End If
                flexGrid(flexGrid.Row, 3) = dr.Item("mrp")
                ' The past purchase rate goes into the lc column (6). The rate column (4) is left
                ' as it was.
                flexGrid(flexGrid.Row, 6) = dr.Item("rate")
                flexGrid(flexGrid.Row, 5) = dr.Item("qty")
                flexGrid(flexGrid.Row, 7) = dr.Item("vat_per")
                flexGrid(flexGrid.Row, 8) = dr.Item("vat_amt")
                flexGrid(flexGrid.Row, 9) = flexGrid(flexGrid.Row, 5) * flexGrid(flexGrid.Row, 6)
                ' Vat amount is recomputed from the new amount rather than kept from the lookup:
                ' qty 10 at lc 20 gives 200, and 5 percent of that gives 10.
                flexGrid(flexGrid.Row, 8) = flexGrid(flexGrid.Row, 9) * flexGrid(flexGrid.Row, 7) / 100
                i = 1
            End If
            batch_no = Nothing
            ' If the batch is not found, answering No sends the cursor back to the item column and
            ' cancels the edit, while Yes keeps the typed batch. A found batch moves the cursor to
            ' the mrp column.
            If i = 0 Then
                If MsgBox("Batch No Not found in Purchase Ledger" & vbCr & "Do you want to Continue", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Message") = MsgBoxResult.No Then
                    flexGrid.Select(flexGrid.Row, 0)
                    e.Cancel = True
                End If
            Else
                flexGrid.Select(flexGrid.Row, 3)
            End If
            i = 0
            dr.Close()
            dr = Nothing
            inv2 = Nothing

        End If
        If e.Col = 5 Or e.Col = 6 Or e.Col = 7 Then
            flexGrid(flexGrid.Row, 9) = flexGrid(flexGrid.Row, 5) * flexGrid(flexGrid.Row, 6)
            flexGrid(flexGrid.Row, 8) = flexGrid(flexGrid.Row, 9) * flexGrid(flexGrid.Row, 7) / 100
        End If
        calculate_amt()
        System.Windows.Forms.Application.DoEvents()
        ' The snapshot goes to purchase.xls or purchase_ret.xls in work_place, by mode.
        ' Menuloadgrid_Click reads it back, and a successful save deletes it.
        If btnpurchase.Checked Then
            flexGrid.SaveExcel(work_place & "\purchase.xls", "purchase")
        Else
            flexGrid.SaveExcel(work_place & "\purchase_ret.xls", "purchase_ret")
        End If
    End Sub

    ''' <summary>
    ''' Fills the current row from the item master when the name matches. Selling rate goes into
    ''' both rate and lc, and the three head columns are set. An unknown name leaves the row
    ''' unchanged.
    ''' </summary>
    Private Sub cmbname_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbname.Validated
        Dim inv As New Inventorycls
        Dim dr As OleDb.OleDbDataReader = inv.stpr_item_find_name(Trim(cmbname.Text))
        If dr.Read = True Then
            flexGrid(flexGrid.Row, 3) = dr.Item("mrp")
            flexGrid(flexGrid.Row, 4) = dr.Item("selling_rate")
            flexGrid(flexGrid.Row, 6) = dr.Item("selling_rate")
            flexGrid(flexGrid.Row, 7) = dr.Item("vat")
            flexGrid(flexGrid.Row, 10) = dr.Item("vat_head")
            flexGrid(flexGrid.Row, 11) = dr.Item("purchase")
            flexGrid(flexGrid.Row, 12) = dr.Item("purchase_ret")
        End If
        dr.Close()
        dr = Nothing
        inv = Nothing
    End Sub


#End Region

    Private Sub txtlessother_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlessother.KeyPress
        ' Only allow digits, the point and backspace.
        If (e.KeyChar < "0" Or e.KeyChar > "9") _
           And e.KeyChar <> "." _
           And e.KeyChar <> ControlChars.Back Then e.Handled = True
        ' Enter is blocked as a character and moves focus to the add-other field.
        If e.KeyChar = ControlChars.Cr Then
            txtaddother.Focus()
        End If
    End Sub

    Private Sub txtlessother_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtlessother.Validating
        ' Same net formula as the cash field, so leaving any of the three amount boxes refreshes
        ' the net amount.
        txtnetamount.Text = Val(txttotal.Text) + Val(txtvat.Text) + Val(txtaddother.Text) - Val(txtlessother.Text)
    End Sub

    Private Sub txtaddother_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtaddother.KeyPress
        ' Only allow digits, the point and backspace.
        If (e.KeyChar < "0" Or e.KeyChar > "9") _
           And e.KeyChar <> "." _
           And e.KeyChar <> ControlChars.Back Then e.Handled = True
        If e.KeyChar = ControlChars.Cr Then
            btnsave.Focus()
        End If
    End Sub
    Private Sub txtaddother_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtaddother.Validating
        txtnetamount.Text = Val(txttotal.Text) + Val(txtvat.Text) + Val(txtaddother.Text) - Val(txtlessother.Text)
    End Sub


    Private Sub cmbname_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbname.Enter
        frm_main.StatusBar.Panels(0).Text = "Press F1 to Search Item Details"
    End Sub

    Private Sub cmbname_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbname.Leave
        frm_main.StatusBar.Panels(0).Text = "Ready"
    End Sub
    ''' <summary>
    ''' Also decides whether loading the grid is offered. It is enabled only when a snapshot exists
    ''' for the checked mode.
    ''' </summary>
    Private Sub cmbtype_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbtype.Enter
        frm_main.StatusBar.Panels(0).Text = "Press Ctrl+Enter to Add entry to Account Ledger Details"
        Menuloadgrid.Enabled = False
        If btnpurchase.Checked And System.IO.File.Exists(work_place & "\purchase.xls") Then
            Menuloadgrid.Enabled = True
        End If
        If btnpurchase_ret.Checked And System.IO.File.Exists(work_place & "\purchase_ret.xls") Then
            Menuloadgrid.Enabled = True
        End If
    End Sub

    Private Sub cmbtype_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbtype.Leave
        frm_main.StatusBar.Panels(0).Text = "Ready"
    End Sub

    Private Sub frmpurchase_info_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter, MyBase.Activated
        ' Runs on both Enter and Activated, so the date label and the bill date range from
        ' setdtperiod are refreshed each time the form comes forward.
        lbltoday.Text = Format(Now, "Long Date")
        setdtperiod(dt)
    End Sub

    Private Sub cMenuadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMenuadd.Click
        Call btnadd_Click(sender, e)
    End Sub

    Private Sub cMenudelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMenudelete.Click
        Call btndelete_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Appends the rows of the saved snapshot after any rows already in the grid, then recomputes
    ''' the totals. An invoice number is required first.
    ''' </summary>
    Private Sub Menuloadgrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuloadgrid.Click
        If txtinvno.Text.Length = 0 Then
            MsgBox("Before loading the Data Invoice No Required", MsgBoxStyle.Question, "Message")
            Exit Sub
        End If
        flex.Rows.Count = 0
        flex.Cols.Count = 0
        If btnpurchase.Checked Then
            flex.LoadExcel(work_place & "\purchase.xls", "purchase")
        Else
            flex.LoadExcel(work_place & "\purchase_ret.xls", "purchase_ret")
        End If
        Dim i, j As Integer
        ' Each copied row is then run through cmbname_Validated. This overwrites columns 3, 4, 6,
        ' 7 and 10 to 12 with the item master values in place of the snapshot's.
        For i = 0 To flex.Rows.Count - 1
            flexGrid.Rows.Add()
            For j = 0 To flex.Cols.Count - 1
                flexGrid(flexGrid.Rows.Count - 1, j) = flex(i, j)
            Next
            flexGrid.Row = flexGrid.Rows.Count - 1
            Me.cmbname.Text = flexGrid(flexGrid.Row, 0)
            cmbname_Validated(sender, e)
        Next
        calculate_amt()
        flexGrid.Focus()
    End Sub
    ''' <summary>
    ''' Sums vat (column 8) and amount (column 9) over the rows below the header and rewrites total,
    ''' vat and net. With no item rows it returns and leaves the boxes as they were. For example,
    ''' rows of 200/10 and 50/2.5 give total 250 and vat 12.5, and with add 5 and less 0 the net is
    ''' 267.5.
    ''' </summary>
    Sub calculate_amt()
        Dim i As Integer
        Dim total, vatamt As Decimal
        If flexGrid.Rows.Count <= 1 Then
            Exit Sub
        End If
        For i = 1 To flexGrid.Rows.Count - 1
            vatamt = vatamt + flexGrid(i, 8)
            total = total + flexGrid(i, 9)
        Next
        Me.txttotal.Text = total
        Me.txtvat.Text = vatamt
        Me.txtnetamount.Text = Val(total) + Val(vatamt) + Val(txtaddother.Text) - Val(txtlessother.Text)
    End Sub
    Private Sub flexGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles flexGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            Me.flexGrid.StartEditing()
            ' For columns edited as plain text, the caret goes to the end of the text, so typing
            ' adds to the value. The item, batch date, vat percent, vat amount and amount columns
            ' are left out.
            If Me.flexGrid.Col <> 0 And Me.flexGrid.Col <> 2 And Me.flexGrid.Col <> 7 And Me.flexGrid.Col <> 8 And Me.flexGrid.Col <> 9 Then
                Dim editBox As TextBox = CType(Me.flexGrid.Editor, TextBox)
                If Not editBox Is Nothing Then editBox.Select(editBox.Text.Length, 0)
            End If
        End If
    End Sub

End Class
