''' <summary>
''' Enters, reloads, deletes and prints receipt, payment and journal entries, one mode at a time.
''' Each mode is switched by its chkreceipt, chkvoucher or chkjournal click handler, which reads the
''' next number and print flags from the defaults table, empties both grids and calls
''' validate_voucher_no to load any stored entry with that number. Receipts and payments use
''' flexGrid_rp (head, amount) with cmbby as the account, while journals use flexGrid_j (debit,
''' head, particular, credit) and must balance. caltamt keeps the total boxes in step with the
''' visible grid. btnsave copies that grid into dstask.vra, checks it, passes it to accountcls and
''' then prints from the same table. Every grid edit is written to an Excel file in work_place so
''' Menuloadgrid can bring back unsaved rows, and a successful save deletes that file.
''' </summary>
Public Class frmvra
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' True once validate_voucher_no has read at least one stored row for the current number. Each
    ''' mode handler and txtno_Validating reset it first. btnsave uses it to pick the save-new or
    ''' modify-existing prompt and passes it to the accountcls save call.
    ''' </summary>
    Dim modify As Boolean = False
    ''' <summary>
    ''' Name of the last ledger listed in the "Cash-in-hand" group by update_cmb.
    ''' validate_voucher_no shows it in cmbby when the first stored row has type "C". It stays empty
    ''' until update_cmb has run.
    ''' </summary>
    Dim cash_head As String = ""
    ''' <summary>
    ''' Off-screen grid used only as a buffer for LoadExcel in Menuloadgrid_Click, so the backup can
    ''' be copied row by row into the visible grid. Load sizes it to zero rows and columns.
    ''' </summary>
    Dim flex As New C1.Win.C1FlexGrid.C1FlexGrid

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    Private Sub frmVRA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        flex.Rows.Count = 0
        flex.Cols.Count = 0
        flex.Rows.Fixed = 0
        flex.Cols.Fixed = 0
        ' The entry date starts from login_date, which frmvra_Leave writes back, so the form
        ' reopens on the last date used.
        dt.Value = login_date
        setdtperiod(dt)
        flexGrid_rp.Visible = True
        flexGrid_j.Visible = False
        ' One row means only the fixed header row is left. Every loop over the grids in this form
        ' starts at row 1 for that reason.
        flexGrid_rp.Rows.Count = 1
        flexGrid_j.Rows.Count = 1
        ' cmbhead is the in-cell editor for the head column, which is column 0 in flexGrid_rp and
        ' column 1 in flexGrid_j. The KeyDown handlers skip the TextBox cast on exactly these
        ' columns.
        flexGrid_rp.Cols(0).Editor = cmbhead
        flexGrid_j.Cols(1).Editor = cmbhead
        ' Opens the form in receipt mode. This loads the default receipt number and, if an entry
        ' with that number is already stored, its rows.
        Call chkreceipt_Click("", System.EventArgs.Empty)
        Panel.Focus()


    End Sub
    'window menu
    Private Sub MainMenu_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menufile.Popup, Menumainedit.Popup, Menumainvoucher.Popup
        menu_popup(sender, MainMenu)
    End Sub

    Private Sub Menureceipt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menureceipt.Click
        ' The menu items only forward to the mode handlers, so the menu and the check boxes go
        ' through the same reset.
        chkreceipt_Click(sender, e)

    End Sub
    Private Sub Menupayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menupayment.Click
        chkvoucher_Click(sender, e)

    End Sub

    Private Sub Menujournal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menujournal.Click
        chkjournal_Click(sender, e)

    End Sub

    Private Sub Menupreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menupreview.Click
        ' The checked state decides whether print_voucher and print_journal show the preview
        ' dialog or print straight away. Every mode switch resets it from vraprintpreview in
        ' defaults.
        Menupreview.Checked = Not Menupreview.Checked

    End Sub
    Private Sub cmbby_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbby.KeyDown
        ' Ctrl+Enter opens frmheads as a dialog to add a head. update_cmb(True) then refills both
        ' combos while keeping the current date and account.
        If e.Control = True And e.KeyCode = Keys.Enter Then
            Dim fh As New frmheads
            fh.clearfield()
            fh.Owner = Me
            fh.Showdialog(True, "", "")
            fh.Dispose()
            update_cmb(True)
        End If
        ' Ctrl+Enter also matches this test, so focus moves on to txtparticular after the heads
        ' dialog as well.
        If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Enter Then
            txtparticular.Focus()
        End If
    End Sub
    'part
    Private Sub txtpart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtparticular.KeyDown
        If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Enter Then
            btnadd.Focus()

        End If
    End Sub
    Private Sub Menuadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuadd.Click
        btnadd_Click(sender, e)
    End Sub

    Private Sub Menudelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menudelete.Click
        btndelete_Click(sender, e)

    End Sub
    Private Sub Menusave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menusave.Click
        btnsave_Click(sender, e)

    End Sub
    'mouse menu
    Private Sub cMenuadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMenuadd.Click
        btnadd_Click(sender, e)

    End Sub

    Private Sub cMenudelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMenudelete.Click
        btndelete_Click(sender, e)

    End Sub
    'calculate total all
    Public Sub caltamt()

        ' Totals are rebuilt from zero on every call. Each loop step writes a plain number so that
        ' Val can read it back, and the currency format is applied only at the end. In journal
        ' mode column 0 adds to debit and column 3 to credit, for example rows (500,0) and (0,500)
        ' give 500 and 500. In the other modes only column 1 adds to credit, and the hidden debit
        ' box stays 0.
        txttdebit.Text = 0
        txttcredit.Text = 0

        Dim i As Integer
        If chkjournal.Checked = True Then
            For i = 1 To flexGrid_j.Rows.Count - 1
                txttdebit.Text = Val(txttdebit.Text) + flexGrid_j(i, 0)
                txttcredit.Text = Val(txttcredit.Text) + flexGrid_j(i, 3)

            Next
        Else
            For i = 1 To flexGrid_rp.Rows.Count - 1
                txttcredit.Text = Val(txttcredit.Text) + flexGrid_rp(i, 1)
            Next
        End If
        ' btnsave and the print routines read these formatted currency strings back with CDec.
        txttdebit.Text = Format(Val(txttdebit.Text), "c")
        txttcredit.Text = Format(Val(txttcredit.Text), "c")



    End Sub
    Private Sub txtno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtno.Validating
        ' modify is cleared before the lookup, so a number with no stored rows is treated as a new
        ' entry. A blank or zero number leaves the grids untouched.
        modify = False
        If Val(Trim(txtno.Text)) > 0 Then
            validate_voucher_no()
        End If

    End Sub
    'delete voucher
    Private Sub Menudeletevoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menudeletevoucher.Click
        ' Removes the whole stored entry for txtno through stpr_cashbook_delete_voucher, with R, P
        ' or J as the type code. The confirm box defaults to No. Only one branch can run, because
        ' the mode handlers keep exactly one check box ticked. Afterwards the mode handler clears
        ' the form and loads the next number.
        Dim ac As New accountcls
        If chkreceipt.Checked = True Then
            If MsgBox("DO YOU WANT TO DELETE THE Receipt : " & txtno.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "Warning") = MsgBoxResult.No Then Exit Sub
            Dim dr As OleDb.OleDbDataReader = ac.stpr_cashbook_delete_voucher(txtno.Text, "R")
            dr = Nothing
            chkreceipt_Click(sender, e)
        End If
        If chkvoucher.Checked = True Then
            If MsgBox("DO YOU WANT TO DELETE THE Voucher : " & txtno.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "Warning") = MsgBoxResult.No Then Exit Sub
            Dim dr As OleDb.OleDbDataReader = ac.stpr_cashbook_delete_voucher(txtno.Text, "P")
            chkvoucher_Click(sender, e)
            dr = Nothing

        End If
        If chkjournal.Checked = True Then
            If MsgBox("DO YOU WANT TO DELETE THE Journal : " & txtno.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "Warning") = MsgBoxResult.No Then Exit Sub
            Dim dr As OleDb.OleDbDataReader = ac.stpr_cashbook_delete_voucher(txtno.Text, "J")
            chkjournal_Click(sender, e)
            dr = Nothing
        End If
        ac = Nothing
    End Sub

    'receipt
    Private Sub chkreceipt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkreceipt.Click
        ' Receipt mode labels the account "To". Payment mode labels it "By", and journal mode
        ' leaves the label as it was.
        lblby.Text = "T&o"
        lbltxtno.Text = "Receipt &No."
        chkreceipt.Checked = True
        chkvoucher.Checked = False
        chkjournal.Checked = False
        flexGrid_rp.Visible = True
        flexGrid_j.Visible = False
        txttdebit.Visible = False
        Menudeletevoucher.Enabled = False
        Dim ac As New accountcls
        ' Only the first row of defaults is read. receiptno gives the number shown, and if the
        ' table has no row txtno keeps its previous text.
        Dim dr As OleDb.OleDbDataReader = ac.selectsql("select * from defaults")
        If dr.Read = True Then
            txtno.Text = dr.Item("receiptno")
            ' The preview menu is enabled only while vraprint is on. print_voucher and print_journal
            ' check that flag, so nothing prints while it is off.
            Menupreview.Enabled = dr.Item("vraprint")
            If dr.Item("vraprintpreview") = True Then
                Menupreview.Checked = True
            Else
                Menupreview.Checked = False

            End If
        End If
        dr.Close()
        dr = Nothing
        ac = Nothing
        ' Each mode has its own panel colour, so the current mode is visible at a glance.
        Panel.BackColor = Color.FromName("InactiveBorder")
        ' Both grids are emptied on every mode switch, so rows typed but not saved are dropped.
        ' Menuloadgrid can bring them back from the Excel copy.
        flexGrid_rp.Rows.Count = 1
        flexGrid_j.Rows.Count = 1
        modify = False
        caltamt()
        ' voucher.xls is written on every edit of flexGrid_rp and deleted after a successful
        ' receipt or payment save. Receipt and payment modes share this one file.
        If IO.File.Exists(work_place & "\voucher.xls") = True Then
            Menuloadgrid.Enabled = True
        Else
            Menuloadgrid.Enabled = False
        End If

        ' If entries already exist under the default number, they load here and modify turns True.
        validate_voucher_no()
        btnadd.Focus()

    End Sub
    Private Sub cmbhead_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbhead.KeyUp
        AutoComplete(cmbhead, e, True)
    End Sub
    'save main
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click


        ' dstask.vra is rebuilt from the visible grid on each save and is also the data that
        ' print_voucher and print_journal send to the report.
        dstask.vra.Clear()
        Dim i As Integer
        Dim ve As taskschema.vraRow
        If chkreceipt.Checked = True Or chkvoucher.Checked = True Then
            For i = 1 To flexGrid_rp.Rows.Count - 1
                ' A row with an empty head stops the whole save. Rows already added stay in
                ' dstask.vra until the next save clears it.
                If flexGrid_rp(i, 0) = "" Then
                    MsgBox("Please select the Head", MsgBoxStyle.Question, "Not Saved")
                    Exit Sub
                End If
                ve = dstask.vra.NewRow()
                ve.Head = flexGrid_rp(i, 0)
                ' Receipt and payment rows carry a single-space particular and zero debit. Their
                ' amount comes from column 1 only.
                ve.Particular = " "
                ve.debit = 0
                ve.amount = Val(flexGrid_rp(i, 1))
                dstask.vra.AddvraRow(ve)
                ' A row whose amount is zero, or whose text is not numeric so that Val gives 0,
                ' also stops the save.
                If ve.Head.Length = 0 Or ve.amount = 0 Then
                    MsgBox("Please Enter Valid Voucher Detail to Save", MsgBoxStyle.Question, "Not Saved")
                    Exit Sub
                End If
            Next
        Else
            For i = 1 To flexGrid_j.Rows.Count - 1
                If flexGrid_j(i, 1) = "" Then
                    MsgBox("Please select the Head", MsgBoxStyle.Question, "Not Saved")
                    Exit Sub
                End If
                ve = dstask.vra.NewRow()
                ve.Head = flexGrid_j(i, 1)
                ' An empty particular is stored as one space, matching the receipt and payment
                ' rows.
                If flexGrid_j(i, 2) = "" Then
                    ve.Particular = " "
                Else
                    ve.Particular = flexGrid_j(i, 2)
                End If
                ve.debit = Val(flexGrid_j(i, 0))
                ve.amount = Val(flexGrid_j(i, 3))
                dstask.vra.AddvraRow(ve)
                ' A journal row needs a head and a non-zero debit or credit. Having both set is
                ' allowed.
                If ve.Head.Length = 0 Or (ve.debit = 0 And ve.amount = 0) Then
                    MsgBox("Please Enter Valid Journal Detail to Save", MsgBoxStyle.Question, "Not Saved")
                    Exit Sub
                End If

            Next


        End If
        ' Reached with no rows only when the grid holds just its header row.
        If dstask.vra.Count = 0 Then MsgBox("Nothing to Save", MsgBoxStyle.Question, "Message") : Exit Sub


        ' When file_is_readonly reports True the save stops with no message from this form.
        If file_is_readonly(capfile_location) = True Then
            Exit Sub
        End If

        ' Uses the totals that caltamt last formatted. In receipt and payment modes the debit
        ' total is always 0, so the credit total alone decides.
        If (CDec(txttcredit.Text) + CDec(txttdebit.Text)) = 0 Then MsgBox("Nothing to Save", MsgBoxStyle.Question, "Verify") : Exit Sub
        Dim word As String
        If chkreceipt.Checked = True Then word = "Receipt "
        If chkvoucher.Checked = True Then word = "Payment "
        If chkjournal.Checked = True Then
            word = "Journal "
            ' Journals must balance, so debit 500 against credit 450 is refused and nothing is
            ' saved.
            If CDec(txttdebit.Text) <> CDec(txttcredit.Text) Then
                MsgBox("Journal Entry Not Tallyed", MsgBoxStyle.Question, "Verify, Not Saved.") : Exit Sub
            End If

        End If
        ' A blank or non-numeric number reads as 0 through Val and stops the save.
        If Val(txtno.Text) = 0 Then
            MsgBox(word & " Number is Empty", MsgBoxStyle.Question, "Verify")
            Exit Sub
        End If
        Dim ans As MsgBoxResult = MsgBoxResult.Yes
        ' The modify prompt is marked critical and defaults to No, because saving it overwrites a
        ' stored entry.
        If modify = False Then

            ans = MsgBox("Save " & word, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Message")


        Else
            ans = MsgBox("Modify Existing " & word, MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "Warning")

        End If
        ' Only the branch for the ticked mode runs, and on No nothing changes and the grid stays
        ' as it is. After success or failure alike, the mode handler clears the grids and loads
        ' the next default number. The print step before it still reads dstask.vra and the totals,
        ' which are not yet cleared.
        If chkreceipt.Checked = True And ans = MsgBoxResult.Yes Then
            Dim ac As New accountcls

            ' Receipts pass the cmbby account, the trimmed narration and the whole dataset, and
            ' accountcls reads the rows from dstask.vra.
            If ac.vra_receipt(modify, cmbby.Text, Val(txtno.Text), dt.Value, Trim(txtparticular.Text), dstask) = False Then
                MsgBox("Receipt Not Executed Contact Sofware Vendor", MsgBoxStyle.Critical, "Warning, Not Saved")
            Else
                ' Deleting the backup disables Menuloadgrid once the mode handler below checks for
                ' the file.
                IO.File.Delete(work_place & "\voucher.xls")

                'print voucher
                print_voucher()
            End If
            ac = Nothing
            chkreceipt_Click(sender, e)
        ElseIf chkvoucher.Checked = True And ans = MsgBoxResult.Yes Then
            Dim ac As New accountcls
            If ac.vra_payment(modify, cmbby.Text, Val(txtno.Text), dt.Value, Trim(txtparticular.Text), dstask) = False Then
                MsgBox("Payment Not Executed Contact Sofware Vendor", MsgBoxStyle.Critical, "Warning, Not Saved")
            Else
                IO.File.Delete(work_place & "\voucher.xls")

                'print voucher
                print_voucher()
            End If
            ac = Nothing
            chkvoucher_Click(sender, e)
        ElseIf chkjournal.Checked = True And ans = MsgBoxResult.Yes Then
            Dim ac As New accountcls
            ' Journals pass no account or narration. The text goes in each row's Particular
            ' instead.
            If ac.vra_Journal(modify, Val(txtno.Text), dt.Value, dstask) = False Then
                MsgBox("Journal Not Executed Contact Sofware Vendor", MsgBoxStyle.Critical, "Warning, Not Saved")

            Else
                ' Journals back up to journal.xls, so this save leaves voucher.xls in place.
                IO.File.Delete(work_place & "\journal.xls")

                print_journal()
            End If
            ac = Nothing
            chkjournal_Click(sender, e)
        End If

    End Sub
    'delete
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        ' Removes the grid's current row after a confirm. A grid holding only its header row is
        ' left alone.
        If chkjournal.Checked = True Then
            If flexGrid_j.Rows.Count <= 1 Then
                Exit Sub
            End If
            If MsgBox("Delete the selected Row", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Warning") = MsgBoxResult.Yes Then
                flexGrid_j.Rows.Remove(flexGrid_j.Row)
            End If

        Else
            If flexGrid_rp.Rows.Count <= 1 Then
                Exit Sub
            End If
            If MsgBox("Delete the selected Row", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Warning") = MsgBoxResult.Yes Then
                flexGrid_rp.Rows.Remove(flexGrid_rp.Row)
            End If
        End If

        ' Totals are recomputed whether or not a row was removed.
        caltamt()
    End Sub
    'veoucher
    Private Sub chkvoucher_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkvoucher.Click
        ' Mirrors chkreceipt_Click, except that it uses paymentno, the "By" label and a pink
        ' panel.
        lblby.Text = "&By"
        lbltxtno.Text = "Payment &No."
        chkreceipt.Checked = False
        chkvoucher.Checked = True
        chkjournal.Checked = False
        flexGrid_rp.Visible = True
        flexGrid_j.Visible = False
        txttdebit.Visible = False
        Menudeletevoucher.Enabled = False
        Dim ac As New accountcls
        Dim dr As OleDb.OleDbDataReader = ac.selectsql("select * from defaults")
        If dr.Read = True Then
            txtno.Text = dr.Item("paymentno")
            Menupreview.Enabled = dr.Item("vraprint")
            If dr.Item("vraprintpreview") = True Then
                Menupreview.Checked = True
            Else
                Menupreview.Checked = False

            End If

        End If
        dr.Close()
        dr = Nothing
        ac = Nothing
        Panel.BackColor = Color.FromArgb(255, 192, 192)
        flexGrid_rp.Rows.Count = 1
        flexGrid_j.Rows.Count = 1
        modify = False
        caltamt()
        If IO.File.Exists(work_place & "\voucher.xls") = True Then
            Menuloadgrid.Enabled = True
        Else
            Menuloadgrid.Enabled = False
        End If

        validate_voucher_no()
        btnadd.Focus()

    End Sub
    'add row
    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        ' Appends an empty row and selects its column 0, which holds the head in flexGrid_rp and
        ' the debit in flexGrid_j.
        If chkjournal.Checked = True Then
            flexGrid_j.Rows.Add()
            flexGrid_j.Select(flexGrid_j.Rows.Count - 1, 0)
            flexGrid_j.Focus()
        Else
            flexGrid_rp.Rows.Add()
            flexGrid_rp.Select(flexGrid_rp.Rows.Count - 1, 0)
            flexGrid_rp.Focus()

        End If
        caltamt()
    End Sub

    Private Sub chkjournal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkjournal.Click
        ' Unlike the other two modes, this one shows the debit total and uses flexGrid_j, brought
        ' in front of flexGrid_rp. adjno gives the number.
        lbltxtno.Text = "ADJ &No."
        chkreceipt.Checked = False
        chkvoucher.Checked = False
        chkjournal.Checked = True
        flexGrid_j.Visible = True
        flexGrid_rp.Visible = False
        Menudeletevoucher.Enabled = False
        flexGrid_j.BringToFront()
        txttdebit.Visible = True
        Dim ac As New accountcls


        Dim dr As OleDb.OleDbDataReader = ac.selectsql("select * from defaults")
        If dr.Read = True Then
            txtno.Text = dr.Item("adjno")
            Menupreview.Enabled = dr.Item("vraprint")
            If dr.Item("vraprintpreview") = True Then
                Menupreview.Checked = True
            Else
                Menupreview.Checked = False

            End If
        End If
        dr.Close()
        dr = Nothing
        ac = Nothing
        Panel.BackColor = Color.FromArgb(255, 224, 192)
        flexGrid_rp.Rows.Count = 1
        flexGrid_j.Rows.Count = 1
        modify = False
        caltamt()

        ' The journal backup is a separate file, so this menu item reflects only unsaved journal
        ' rows.
        If IO.File.Exists(work_place & "\journal.xls") = True Then
            Menuloadgrid.Enabled = True
        Else
            Menuloadgrid.Enabled = False

        End If
        validate_voucher_no()
        btnadd.Focus()


    End Sub
    ''' <summary>
    ''' Opens a stored entry from outside the form. Example: extract("Payment", 42) refills the
    ''' combos, switches to payment mode, then loads payment 42. Any type other than "Receipt",
    ''' "Payment" or "Journal" leaves all three boxes unticked and runs no mode handler. update_cmb
    ''' is called without keep_date, so the date is first reset to login_date and then taken from
    ''' the loaded rows.
    ''' </summary>
    Public Sub extract(ByVal type As String, ByVal nos As Integer)
        Call update_cmb()
        chkreceipt.Checked = False
        chkvoucher.Checked = False
        chkjournal.Checked = False
        If type = "Receipt" Then
            chkreceipt.Checked = True
            Call chkreceipt_Click("", System.EventArgs.Empty)
        End If
        If type = "Payment" Then
            chkvoucher.Checked = True
            Call chkvoucher_Click("", System.EventArgs.Empty)
        End If
        If type = "Journal" Then
            chkjournal.Checked = True
            Call chkjournal_Click("", System.EventArgs.Empty)
        End If
        ' The mode handler has already loaded the default number. This second lookup clears the
        ' grids again and loads the requested one.
        txtno.Text = nos
        validate_voucher_no()


    End Sub
    'validate vioucher
    Private Sub validate_voucher_no()

        ' The grids are emptied first, so a lookup always replaces what is on screen and never
        ' merges with it.
        flexGrid_rp.Rows.Count = 1
        flexGrid_j.Rows.Count = 1
        If chkreceipt.Checked = True Or chkvoucher.Checked = True Then
            Dim ac As New accountcls
            Dim i As Integer = 1
            Dim dr As OleDb.OleDbDataReader
            Dim rec As String
            If chkreceipt.Checked = True Then
                rec = "R"
            Else
                rec = "P"
            End If
            dr = ac.stpr_cashbook_find_voucher(Val(txtno.Text), rec)
            Do While dr.Read

                modify = True
                ' The first row read sets the account, narration and date shown for the entry.
                If i = 1 Then
                    ' With type "C" the account shown is cash_head, not the row's own head.
                    If dr.Item("type") = "C" Then
                        cmbby.Text = cash_head
                    Else
                        cmbby.Text = dr.Item("head")
                    End If

                    If IsDBNull(dr.Item("particular")) = False Then
                        txtparticular.Text = dr.Item("particular")
                    Else
                        txtparticular.Text = ""
                    End If
                    dt.Value = dr.Item("date_time")
                End If
                ' A first row that is not type "C" fills only the account and is left out of the
                ' grid. A type "C" first row and every later row go in. Example: rows (Bank X,
                ' type not C) then (Sales 100) give cmbby "Bank X" and one grid row, Sales 100.
                If dr.Item("type") = "C" Or i > 1 Then
                    flexGrid_rp.Rows.Add()
                    flexGrid_rp(flexGrid_rp.Rows.Count - 1, 0) = dr.Item("head")
                    ' Receipts show the stored credit column and payments the debit column, both
                    ' in grid column 1.
                    If chkreceipt.Checked = True Then
                        flexGrid_rp(flexGrid_rp.Rows.Count - 1, 1) = dr.Item("credit")
                    Else
                        flexGrid_rp(flexGrid_rp.Rows.Count - 1, 1) = dr.Item("debit")
                    End If

                End If
                i = i + 1
            Loop
            dr.Close()
            ac = Nothing
        End If
        If chkjournal.Checked = True Then
            Dim ac As New accountcls
            Dim dr As OleDb.OleDbDataReader = ac.stpr_cashbook_find_voucher(Val(txtno.Text), "J")
            ' Every journal row goes into the grid, and dt ends on the date of the last row read.
            Do While dr.Read
                modify = True
                flexGrid_j.Rows.Add()
                flexGrid_j(flexGrid_j.Rows.Count - 1, 0) = dr.Item("debit")
                flexGrid_j(flexGrid_j.Rows.Count - 1, 1) = dr.Item("head")
                If IsDBNull(dr.Item("particular")) = False Then
                    flexGrid_j(flexGrid_j.Rows.Count - 1, 2) = dr.Item("particular")
                Else
                    flexGrid_j(flexGrid_j.Rows.Count - 1, 2) = ""

                End If
                flexGrid_j(flexGrid_j.Rows.Count - 1, 3) = dr.Item("credit")
                dt.Value = dr.Item("date_time")

            Loop
            dr.Close()
            ac = Nothing
        End If
        ' Enables the delete menu only when a stored entry was loaded. Otherwise it keeps whatever
        ' state it had.
        If chkjournal.Checked = True Then
            If flexGrid_j.Rows.Count > 1 Then
                Menudeletevoucher.Enabled = True
                btnadd.Focus()
            End If
        Else
            If flexGrid_rp.Rows.Count > 1 Then
                Menudeletevoucher.Enabled = True
                btnadd.Focus()

            End If
        End If
        caltamt()
    End Sub
    Public Sub update_cmb(Optional ByVal keep_date As Boolean = False)
        Dim i As Integer
        Dim account As String = cmbby.Text
        ' A reload resets the date to login_date, except with keep_date (Ctrl+Enter while a voucher
        ' is on screen), which keeps its date and account.
        If Not keep_date Then dt.Value = login_date
        Dim acs As New accountcls
        cmbby.Items.Clear()
        ' groups_ledger fills dstask.group_ledger. The table is cleared after each group, so the
        ' second loop sees only the cash ledgers.
        acs.groups_ledger("Bank Accounts", dstask)
        For i = 0 To dstask.group_ledger.Count - 1
            ' Bank ledgers are listed first and cash ledgers after them.
            cmbby.Items.Add(dstask.group_ledger(i)("name"))
        Next
        dstask.group_ledger.Clear()
        acs.groups_ledger("Cash-in-hand", dstask)
        For i = 0 To dstask.group_ledger.Count - 1
            cmbby.Items.Add(dstask.group_ledger(i)("name"))
            ' With several cash ledgers, cmbby (unless keep_date puts the account back below) and
            ' cash_head end on the last one listed.
            cmbby.Text = dstask.group_ledger(i)("name")
            cash_head = dstask.group_ledger(i)("name")


        Next
        ' The account typed before the reload is put back only with keep_date, and only if it was
        ' not empty.
        If keep_date And account <> "" Then cmbby.Text = account

        dstask.group_ledger.Clear()

        ' Each head is listed, and its alias is added as a separate item when it is not null, so
        ' either can be chosen or auto-completed.
        cmbhead.Items.Clear()
        Dim dr As OleDb.OleDbDataReader = acs.stpr_head_getall()
        Do While dr.Read
            cmbhead.Items.Add(dr.Item("head"))
            If IsDBNull(dr.Item("alias")) = False Then
                cmbhead.Items.Add(dr.Item("alias"))
            End If
        Loop
        dr.Close()
        acs = Nothing

    End Sub
    'number

    Private Sub txtno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtno.KeyPress
        ' Any key other than a digit or Backspace is swallowed. Enter falls outside 0–9, so it is
        ' swallowed too but still moves focus to the date below.
        If (e.KeyChar < "0" Or e.KeyChar > "9") And Not e.KeyChar = ControlChars.Back Then
            e.Handled = True
        End If
        If e.KeyChar = ControlChars.Cr Then
            dt.Focus()
        End If

    End Sub


    Private Sub txtparticular_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtparticular.KeyUp
        editmask(txtparticular, e, "Propertext")
    End Sub

    Private Sub frmvra_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        ' Keeps the date the user reached, so Load and update_cmb start from it next time.
        login_date = dt.Value
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal, for example it's
    ''' becomes it''s.
    ''' </summary>
    Private Function sqlquote(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    Private Sub print_voucher()
        ' Builds the report data from dstask.vra and the current totals, so it must run before the
        ' mode handler clears them.
        If Menupreview.Enabled = True Then
            Dim ws As New frmStatus
            ws.Show("Please Wait Opening Report")


            Dim addressline As String = ""
            Dim companyname As String = ""

            'find current company name and address
            Dim ac As New accountcls
            Dim dr As OleDb.OleDbDataReader = ac.selectsql("select * from company")
            If dr.Read = True Then
                If IsDBNull(dr.Item("name")) = False Then
                    companyname = dr.Item("name")
                End If
                ' address1 to address3 are joined with ", ", and null parts are skipped. If
                ' address1 is null but address2 is not, the line starts with ", ".
                If IsDBNull(dr.Item("address1")) = False Then
                    addressline = dr.Item("address1")
                End If
                If IsDBNull(dr.Item("address2")) = False Then
                    addressline = addressline & ", " & dr.Item("address2")

                End If
                If IsDBNull(dr.Item("address3")) = False Then
                    addressline = addressline & ", " & dr.Item("address3")

                End If
            End If

            dr.Close()
            dr = Nothing
            ac = Nothing
            Dim to_words As New towords
            Dim inword As String
            ' The amount in words comes from the credit total, which holds the full amount in
            ' receipt and payment modes.
            inword = to_words.AmountToWords(Val(CDec(txttcredit.Text)))

            to_words = Nothing
            Dim vrasubhead As String
            If chkreceipt.Checked = True Then
                vrasubhead = "Receipt"
            Else
                vrasubhead = "Payment Voucher"
            End If
            'send to vra table
            Dim dw As New DBhandle(cinistring)
            ' The vra table in the cinistring database is emptied and refilled on each print.
            ' Every inserted row repeats the company, number, date, words and account, so the
            ' report can read everything from this one table.
            dw.executenonquery("delete * from vra")
            Dim i As Integer
            For i = 0 To dstask.vra.Count - 1

                ' The date is stored as its OLE Automation number. Text values go through sqlquote
                ' and numbers are inserted as they are.
                dw.executenonquery("insert into vra (head,particular,debit,amount,company,address,vrano,vradt,inword,narration,type,receiptby) values('" & sqlquote(dstask.vra(i).Head) & "','" & sqlquote(dstask.vra(i).Particular) & "'," & dstask.vra(i).debit & "," & dstask.vra(i).amount & ",'" & sqlquote(companyname) & "','" & sqlquote(addressline) & "'," & Val(txtno.Text) & "," & dt.Value.ToOADate & ",'" & sqlquote(inword) & "','" & sqlquote(txtparticular.Text) & "','" & vrasubhead & "','" & sqlquote(cmbby.Text) & "')")
            Next
            dw = Nothing
            Dim pf As New frmpreview
            ' The report template is the "voucher" report in voucher.xml, rendered against the
            ' same connection that the vra rows were written to.
            pf.C1Report.Load("voucher.xml", "voucher")
            pf.C1Report.DataSource.ConnectionString = cinistring
            pf.C1Report.Render()
            pf.C1preview.Document = pf.C1Report.Document
            pf.C1preview.StartPage = 0
            pf.C1preview.Focus()
            ' Checked shows the preview dialog, while unchecked prints straight away without
            ' showing it.
            If Menupreview.Checked = True Then
                pf.ShowDialog()
            Else
                pf.C1preview.Print()

            End If
            pf.Dispose()
            ws.Dispose()
        End If
    End Sub
    Private Sub print_journal()
        ' Same flow as print_voucher, but it renders the "journal" report and leaves narration,
        ' type and receiptby empty.
        If Menupreview.Enabled = True Then
            Dim ws As New frmStatus
            ws.Show("Please Wait Opening Report")


            Dim addressline As String = ""
            Dim companyname As String = ""

            'find current company name and address
            Dim ac As New accountcls
            Dim dr As OleDb.OleDbDataReader = ac.selectsql("select * from company")
            If dr.Read = True Then
                If IsDBNull(dr.Item("name")) = False Then
                    companyname = dr.Item("name")
                End If
                If IsDBNull(dr.Item("address1")) = False Then
                    addressline = dr.Item("address1")
                End If
                If IsDBNull(dr.Item("address2")) = False Then
                    addressline = addressline & ", " & dr.Item("address2")

                End If
                If IsDBNull(dr.Item("address3")) = False Then
                    addressline = addressline & ", " & dr.Item("address3")

                End If
            End If

            dr.Close()
            dr = Nothing
            ac = Nothing
            Dim to_words As New towords
            Dim inword As String
            ' The journal has already been made to tally before saving, so the credit total equals
            ' the debit total here.
            inword = to_words.AmountToWords(Val(CDec(txttcredit.Text)))

            to_words = Nothing
            'send to vra table
            Dim dw As New DBhandle(cinistring)
            dw.executenonquery("delete * from vra")
            Dim i As Integer
            For i = 0 To dstask.vra.Count - 1

                dw.executenonquery("insert into vra (head,particular,debit,amount,company,address,vrano,vradt,inword,narration,type,receiptby) values('" & sqlquote(dstask.vra(i).Head) & "','" & sqlquote(dstask.vra(i).Particular) & "'," & dstask.vra(i).debit & "," & dstask.vra(i).amount & ",'" & sqlquote(companyname) & "','" & sqlquote(addressline) & "'," & Val(txtno.Text) & "," & dt.Value.ToOADate & ",'" & sqlquote(inword) & "','','','')")
            Next
            dw = Nothing
            Dim pf As New frmpreview
            pf.C1Report.Load("voucher.xml", "journal")
            pf.C1Report.DataSource.ConnectionString = cinistring
            pf.C1Report.Render()
            pf.C1preview.Document = pf.C1Report.Document
            pf.C1preview.StartPage = 0
            pf.C1preview.Focus()
            If Menupreview.Checked = True Then
                pf.ShowDialog()
            Else
                pf.C1preview.Print()

            End If
            pf.Dispose()
            ws.Dispose()
        End If
    End Sub
    Private Sub cmbby_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbby.KeyPress
        control_handle(cmbby, Me, e, "A", True)
    End Sub

    Private Sub dt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dt.KeyPress
        control_handle(dt, Me, e, "D", True)
    End Sub

    Private Sub txtparticular_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtparticular.KeyPress
        control_handle(txtparticular, Me, e, "A", True)
        If e.KeyChar = ControlChars.Cr Or e.KeyChar = ControlChars.Tab Then
            btnadd.Focus()
        End If
    End Sub

    Private Sub flexGrid_rp_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flexGrid_rp.AfterEdit
        ' Totals change only when the amount column is edited. Edits in any column rewrite
        ' voucher.xls with the whole grid, and Menuloadgrid reloads from it.
        If e.Col = 1 Then caltamt()
        flexGrid_rp.SaveExcel(work_place & "\voucher.xls", "voucher")

    End Sub
    Private Sub flexGrid_j_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flexGrid_j.AfterEdit
        ' Columns 0 and 3 hold the debit and credit amounts, so only edits there change the
        ' totals.
        If e.Col = 0 Or e.Col = 3 Then caltamt()
        flexGrid_j.SaveExcel(work_place & "\journal.xls", "Journal")

    End Sub

    Private Sub flexGrid_rp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles flexGrid_rp.KeyDown
        If flexGrid_rp.Rows.Count > 1 Then
            ' Down arrow on a grid whose last row already has a positive amount appends a fresh
            ' row through btnadd_Click.
            If e.KeyData = Keys.Down And flexGrid_rp(flexGrid_rp.Rows.Count - 1, 1) > 0 Then
                btnadd_Click(sender, e)
            End If

        End If
        ' Enter opens the cell editor instead of moving down. The cast runs only for columns other
        ' than 0, because column 0 uses cmbhead. The caret goes to the end of the text rather than
        ' selecting it.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            flexGrid_rp.StartEditing()
            If flexGrid_rp.Col <> 0 Then
                Dim txt As TextBox = CType(flexGrid_rp.Editor, TextBox)
                If Not txt Is Nothing Then
                    txt.Select(txt.Text.Length, 0)

                End If
            End If
        End If
    End Sub
    Private Sub flexGrid_j_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles flexGrid_j.KeyDown
        If flexGrid_j.Rows.Count > 1 Then
            ' A new row is added only once the last row has a positive debit or credit.
            If e.KeyData = Keys.Down And (flexGrid_j(flexGrid_j.Rows.Count - 1, 0) > 0 Or flexGrid_j(flexGrid_j.Rows.Count - 1, 3) > 0) Then
                btnadd_Click(sender, e)
            End If

        End If
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            flexGrid_j.StartEditing()
            ' Column 1 is the head column with the cmbhead editor, so the TextBox cast is skipped
            ' there.
            If flexGrid_j.Col <> 1 Then
                Dim txt As TextBox = CType(flexGrid_j.Editor, TextBox)
                If Not txt Is Nothing Then
                    txt.Select(txt.Text.Length, 0)

                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Appends the saved backup rows after whatever rows the grid already holds, without replacing
    ''' them. The menu item is enabled only when a mode handler found the file.
    ''' </summary>
    Private Sub Menuloadgrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuloadgrid.Click
        btnadd.Focus()
        Dim i, j As Integer

        If chkjournal.Checked = True Then
            flex.Rows.Count = 0
            flex.LoadExcel(work_place & "\journal.xls", "Journal")
            For i = 0 To flex.Rows.Count - 1
                flexGrid_j.Rows.Add()

                ' All four journal columns are copied across, while the receipt and payment branch
                ' copies only head and amount.
                flexGrid_j(flexGrid_j.Rows.Count - 1, 0) = flex(i, 0)
                flexGrid_j(flexGrid_j.Rows.Count - 1, 1) = flex(i, 1)
                flexGrid_j(flexGrid_j.Rows.Count - 1, 2) = flex(i, 2)
                flexGrid_j(flexGrid_j.Rows.Count - 1, 3) = flex(i, 3)
            Next
            flexGrid_j.Focus()

        Else
            flex.Rows.Count = 0
            flex.LoadExcel(work_place & "\voucher.xls", "voucher")
            For j = 0 To flex.Rows.Count - 1
                flexGrid_rp.Rows.Add()
                flexGrid_rp(flexGrid_rp.Rows.Count - 1, 0) = flex(j, 0)
                flexGrid_rp(flexGrid_rp.Rows.Count - 1, 1) = flex(j, 1)
            Next
            flexGrid_rp.Focus()
        End If

        caltamt()
    End Sub

    Private Sub cmbhead_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbhead.KeyDown
        If e.Control = True And e.KeyCode = Keys.Enter Then
            Dim fh As New frmheads
            fh.clearfield()
            fh.Owner = Me
            fh.Showdialog(True, "", "")
            fh.Dispose()
            ' Refills cmbhead, so a head added in the dialog can be picked at once, and keep_date
            ' keeps the date and account.
            update_cmb(True)
        End If

    End Sub

    Private Sub frmvra_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter, Me.Activated
        ' Both Enter and Activated refresh the label, so it shows the current long date whenever
        ' the form regains focus.
        lbltoday.Text = Format(Now, "Long Date")
    End Sub

End Class
