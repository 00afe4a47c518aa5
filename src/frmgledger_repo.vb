' Shows general-ledger entries for a date range in one of three modes: one ledger typed into the
' combo box, the ledgers checked in the selection dialog, or every ledger of the checked groups.
' extract gathers rows into the shared dstask.GLPRINT table through accountcls. lstviewupdate then
' copies those rows into one of two list views, and the reconcile grid binds to the same table.
' For a bank ledger, the reconcile panel lets the user enter bank dates, and reconcile_calculate
' works out the bank balance from the entries that still lack one. print_repo copies GLPRINT into
' a database table of the same name and renders it through a report defined in account.xml.
Option Explicit On 

Imports System.Data.OleDb
Imports C1.Win.C1Report
Public Class frmgledger_repo
    ''' <summary>
    ''' One selection dialog is kept for the life of this form. Its lstheads and lstgroup lists are
    ''' filled by update_cmb, shown by btnledger and btngroup, and read for checked items by
    ''' extract.
    ''' </summary>
    Dim frm As New frmgledger_repo_select

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The status form stays up for the whole of print_repo. That includes the preview dialog,
    ''' because ShowDialog blocks until the preview is closed.
    ''' </summary>
    Private Sub Menupreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menupreview.Click
        Dim frmst As New frmStatus

        frmst.Show("Please Wait Opening Report")
        print_repo()

        frmst.Close()
        frmst = Nothing
    End Sub

    ''' <summary>
    ''' Both are taken from the grid's binding in the Load handler. dv is the view the grid shows
    ''' over GLPRINT, and it is used there to stop the grid offering a blank row for new entries.
    ''' </summary>
    Private cm As CurrencyManager
    Private dv As DataView


    Private Sub opgselect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dtb.Value = fyear
    End Sub

    Private Sub opall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dtb.Enabled = True
    End Sub

    ''' <summary>
    ''' At least one of the three mode checkboxes must be set. The CheckedChanged handlers keep at
    ''' most one of them set at a time, so extract sees a single mode.
    ''' </summary>
    Private Sub btnpreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnpreview.Click
        If chkgroupselect.Checked = False And chkledgerselect.Checked = False And chkindledger.Checked = False Then
            MsgBox("Please Filter by Ledger/Groups to View ", MsgBoxStyle.OkOnly + MsgBoxStyle.Question, "Message")
            Exit Sub
        End If

        extract()
    End Sub

    
    ''' <summary>
    ''' The mode decides which list view is filled. The multi-ledger view has a Ledger column from
    ''' HEAD. The individual view instead shows the voucher type and number, which the double-click
    ''' handler reads back by column position.
    ''' </summary>
    Private Sub lstviewupdate()
        Dim k As Integer

        Dim lstitem As ListViewItem

        Dim lstitem1 As ListViewItem
        If chkgroupselect.Checked = True Or chkledgerselect.Checked = True Then
            lstView.Visible = True
            lstViewind.Visible = False
            lstView.Items.Clear()
            lstView.BeginUpdate()
            For k = 0 To dstask.GLPRINT.Count - 1
                lstitem = New ListViewItem
                lstitem.Text = dstask.GLPRINT.Item(k)._DATE
                lstitem.SubItems.Add(dstask.GLPRINT.Item(k).HEAD)
                lstitem.SubItems.Add(dstask.GLPRINT.Item(k).Particular)
                lstitem.SubItems.Add(Format(dstask.GLPRINT.Item(k).Debit, "n"))
                lstitem.SubItems.Add(Format(dstask.GLPRINT.Item(k).Credit, "n"))
                lstitem.SubItems.Add(Format(dstask.GLPRINT.Item(k).BALANCE, "n"))
                lstitem.SubItems.Add(dstask.GLPRINT.Item(k).Type)

                lstView.Items.Add(lstitem)
            Next
            lstView.EndUpdate()
        Else
            lstView.Visible = False
            lstViewind.Visible = True
            lstViewind.Items.Clear()
            lstViewind.BeginUpdate()
            For k = 0 To dstask.GLPRINT.Count - 1
                lstitem1 = New ListViewItem
                lstitem1.Text = dstask.GLPRINT.Item(k)._DATE
                lstitem1.SubItems.Add(dstask.GLPRINT.Item(k).Particular)
                If IsDBNull(dstask.GLPRINT.Item(k).vratype) = False Then
                    lstitem1.SubItems.Add(dstask.GLPRINT.Item(k).vratype)
                End If
                ' The number column prefers a positive vrano. If there is none it falls back to
                ' bill_no, and if both are missing it adds an empty cell so that Debit, Credit and
                ' Balance stay in their columns.
                If dstask.GLPRINT.Item(k).vrano > 0 Or Len(dstask.GLPRINT.Item(k).bill_no) > 0 Then
                    If dstask.GLPRINT.Item(k).vrano > 0 Then
                        lstitem1.SubItems.Add(dstask.GLPRINT.Item(k).vrano)
                    Else
                        lstitem1.SubItems.Add(dstask.GLPRINT.Item(k).bill_no)
                    End If
                Else
                    lstitem1.SubItems.Add("")
                End If
                lstitem1.SubItems.Add(Format(dstask.GLPRINT.Item(k).Debit, "n"))
                lstitem1.SubItems.Add(Format(dstask.GLPRINT.Item(k).Credit, "n"))
                lstitem1.SubItems.Add(Format(dstask.GLPRINT.Item(k).BALANCE, "n"))
                lstitem1.SubItems.Add(dstask.GLPRINT.Item(k).Type)
                lstViewind.Items.Add(lstitem1)

            Next
            lstViewind.EndUpdate()

        End If

    End Sub

    ''' <summary>
    ''' Puts the form into individual-ledger mode for the given ledger and period, then extracts at
    ''' once. The handler is called directly so its layout runs even when the box was already
    ''' checked and no event fires. Setting chkindledger afterwards raises its own handler, which
    ''' unchecks chkledgerselect and enables cmbselect.
    ''' </summary>
    Public Sub setvalue(ByVal name As String, ByVal sdt As Date, ByVal edt As Date)
        chkledgerselect.Checked = True
        chkledgerselect_CheckedChanged("", System.EventArgs.Empty)
        cmbselect.Text = Trim(name)
        chkindledger.Checked = True
        dtb.Value = sdt
        dte.Value = edt
        extract()
    End Sub

    ''' <summary>
    ''' Fills dstask.GLPRINT according to the selected mode. Every getledger call passes in the
    ''' current dstask and stores the one it returns. In multi-ledger or group mode, entries from
    ''' all the chosen ledgers therefore end up in one table. For example, two checked groups with
    ''' three ledgers each lead to six getledger calls.
    ''' </summary>
    Private Sub extract()
        ' A start date after the end date stops here, before GLPRINT is cleared, so the previous
        ' results stay on screen.
        If dtb.Value > dte.Value Then
            MsgBox("Please Check The Date ", MsgBoxStyle.OkOnly + MsgBoxStyle.Question, "Message")
            Exit Sub
        End If
        Dim no As Integer

        Dim ac_pr As New accountcls

        ' Cleared once, before all the loops below, because every getledger call receives and
        ' returns the same dstask. The reconcile grid is unbound meanwhile: Mono's DataGrid, left
        ' bound to a list that empties and refills, no longer moves its current cell.
        DataGridrec.DataSource = Nothing
        dstask.GLPRINT.Clear()

        If chkindledger.Checked Then
            ' With the reconcile panel open, rows come from accountcls.reconcile, called with this
            ' form, instead of from getledger. The bank totals are then recalculated at once from
            ' those rows.
            If pnlreconcile.Visible = False Then
                dstask = ac_pr.getledger(cmbselect.Text, dtb.Value, dte.Value, chkob, dstask)
            Else
                dstask = ac_pr.reconcile("Extract", Me)
                reconcile_calculate()
            End If
        End If

        If chkledgerselect.Checked Then
            For no = 0 To Me.frm.lstheads.Items.Count - 1
                If frm.lstheads.GetItemChecked(no) Then
                    dstask = (ac_pr.getledger(CStr(frm.lstheads.Items(no)), dtb.Value, dte.Value, chkob, dstask))
                End If
            Next
        End If
        If chkgroupselect.Checked Then
            For no = 0 To Me.frm.lstgroup.Items.Count - 1
                If frm.lstgroup.GetItemChecked(no) Then
                    Dim ss() As Object
                    ' group_items returns the ledgers belonging to one checked group. Each of them
                    ' is extracted in turn with the same dates and chkob setting.
                    ss = ac_pr.group_items(frm.lstgroup.Items(no))
                    Dim count As Integer
                    For count = 0 To ss.Length - 1
                        dstask = (ac_pr.getledger(ss(count), dtb.Value, dte.Value, chkob, dstask))
                    Next
                End If
            Next
        End If
        ac_pr = Nothing
        DataGridrec.DataSource = dstask.GLPRINT
        ' The reconcile grid shows GLPRINT, so the list views are only refilled when the panel is
        ' hidden.
        If pnlreconcile.Visible = False Then lstviewupdate()
        btnpreview.Focus()
    End Sub

    Private Sub lstViewind_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstViewind.DoubleClick
        If lstViewind.SelectedIndices.Count = 0 Then Exit Sub

        ' Column 2 holds the voucher type and column 3 the number, matching the layout built in
        ' lstviewupdate. Payment, Receipt and Journal entries open the voucher form for that type
        ' and number, and only when a number is present.
        If (Trim(lstViewind.Items(lstViewind.SelectedIndices(0)).SubItems(2).Text) = "Payment" Or Trim(lstViewind.Items(lstViewind.SelectedIndices(0)).SubItems(2).Text) = "Receipt" Or Trim(lstViewind.Items(lstViewind.SelectedIndices(0)).SubItems(2).Text) = "Journal") And Len(Trim(lstViewind.Items(lstViewind.SelectedIndices(0)).SubItems(3).Text)) > 0 Then

            openform(frm_main.frm_vra)
            frm_main.frm_vra.extract(lstViewind.Items(lstViewind.SelectedIndices(0)).SubItems(2).Text, CInt(Val(lstViewind.Items(lstViewind.SelectedIndices(0)).SubItems(3).Text)))
            Exit Sub
        End If

        ' Sales and Sales Return entries both open the sales form. They differ only in the second
        ' argument passed to findsales, "S" or "C".
        If Trim(lstViewind.Items(lstViewind.SelectedIndices(0)).SubItems(2).Text) = "Sales" And Len(Trim(lstViewind.Items(lstViewind.SelectedIndices(0)).SubItems(3).Text)) > 0 Then

            openform(frm_main.frm_sales)
            frm_main.frm_sales.txtinvno.Text = Val(lstViewind.Items(lstViewind.SelectedIndices(0)).SubItems(3).Text)
            frm_main.frm_sales.findsales(Val(lstViewind.Items(lstViewind.SelectedIndices(0)).SubItems(3).Text), "S")
            frm_main.frm_sales.txtname.Focus()
        End If

        If Trim(lstViewind.Items(lstViewind.SelectedIndices(0)).SubItems(2).Text) = "Sales Return" And Len(Trim(lstViewind.Items(lstViewind.SelectedIndices(0)).SubItems(3).Text)) > 0 Then

            openform(frm_main.frm_sales)
            frm_main.frm_sales.txtinvno.Text = Val(lstViewind.Items(lstViewind.SelectedIndices(0)).SubItems(3).Text)
            frm_main.frm_sales.findsales(Val(lstViewind.Items(lstViewind.SelectedIndices(0)).SubItems(3).Text), "C")
            frm_main.frm_sales.txtname.Focus()
        End If
    End Sub

    Private Sub lstViewind_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lstViewind.KeyPress
        ' Pressing Enter on the individual list behaves like a double-click.
        If e.KeyChar = ControlChars.Cr Then lstViewind_DoubleClick(sender, e)
    End Sub

    Private Sub btnledger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnledger.Click
        frm.lstheads.Visible = True
        frm.lstgroup.Visible = False
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Checking this box clears the other two mode boxes. Their handlers then run their Else
    ''' branches, so only the button for the active mode stays enabled.
    ''' </summary>
    Private Sub chkledgerselect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkledgerselect.CheckedChanged
        If chkledgerselect.Checked Then
            lstView.Visible = True
            lstViewind.Visible = False
            btnledger.Enabled = True
            btngroup.Enabled = False
            chkgroupselect.Checked = False
            chkindledger.Checked = False
            cmbselect.Enabled = False
        Else
            btnledger.Enabled = False
        End If
    End Sub

    Private Sub chkgroupselect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkgroupselect.CheckedChanged
        If chkgroupselect.Checked Then
            lstView.Visible = True
            lstViewind.Visible = False
            btngroup.Enabled = True
            btnledger.Enabled = False
            chkledgerselect.Checked = False
            chkindledger.Checked = False
            cmbselect.Enabled = False
        Else
            btngroup.Enabled = False
        End If
    End Sub

    Private Sub btngroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngroup.Click
        frm.lstgroup.Visible = True
        frm.lstheads.Visible = False
        frm.ShowDialog()
    End Sub

    Private Sub Menuextract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuextract.Click
        btnpreview_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Runs on both Enter and Activated. Each time, it refreshes the date pickers through
    ''' setdtperiod and rebuilds the ledger and group lists through update_cmb.
    ''' </summary>
    Private Sub frmgledger_repo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Enter, Me.Activated
        lbltoday.Text = Format(Now(), "Long Date")
        setdtperiod(dtb)
        setdtperiod(dte)

        update_cmb()
    End Sub

    ''' <summary>
    ''' Individual mode is the only one that enables cmbselect. It moves the focus there so the
    ''' ledger name can be typed straight away.
    ''' </summary>
    Private Sub chkindledger_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkindledger.CheckedChanged
        If chkindledger.Checked Then
            lstView.Visible = False
            lstViewind.Visible = True
            btnledger.Enabled = False
            btngroup.Enabled = False
            chkgroupselect.Checked = False
            chkledgerselect.Checked = False
            cmbselect.Enabled = True
            cmbselect.Focus()
        Else
            cmbselect.Enabled = False
        End If
    End Sub


    Private Sub cmbselect_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbselect.KeyUp
        AutoComplete(cmbselect, e, True)
    End Sub

    Private Sub cmbselect_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbselect.KeyPress
        If e.KeyChar = ControlChars.Cr Then btnpreview.Focus()
    End Sub

    ''' <summary>
    ''' Each click toggles the panel, updates the grid caption and re-runs the preview path. extract
    ''' checks pnlreconcile.Visible to choose between reconcile rows and a plain ledger extract.
    ''' </summary>
    Private Sub btnbankreconcile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbankreconcile.Click
        pnlreconcile.Visible = Not pnlreconcile.Visible

        DataGridrec.CaptionText = "LEDGER : " + cmbselect.Text
        btnpreview_Click(sender, e)

    End Sub


    ''' <summary>
    ''' The style applies only because MappingName equals the GLPRINT table name, and each column's
    ''' MappingName must match a GLPRINT column. Only the Bank Date column is editable. Null amounts
    ''' display as 0, and null text columns display as a blank.
    ''' </summary>
    Public Function CreatereconcilegdTableStyle() As DataGridTableStyle
        ' Create a new DataGridTableStyle and set its properties.
        Dim ts As New DataGridTableStyle
        With ts
            .MappingName = "GLPRINT"
            .RowHeadersVisible = False
            .ReadOnly = False
            .AlternatingBackColor = Color.LemonChiffon
            .AllowSorting = False
        End With

        Dim TxtdateColumn As New DataGridTextBoxColumn
        With TxtdateColumn
            .MappingName = "date"
            .HeaderText = "Date"
            .Width = 70
            .ReadOnly = True

        End With
        ts.GridColumnStyles.Add(TxtdateColumn)


        Dim txtparticularColumn As New DataGridTextBoxColumn
        With txtparticularColumn
            .MappingName = "particular"
            .HeaderText = "Particular"
            .Width = 255
            .NullText = " "
            .ReadOnly = True
        End With
        ts.GridColumnStyles.Add(txtparticularColumn)

        Dim txtvraColumn As New DataGridTextBoxColumn
        With txtvraColumn
            .MappingName = "vratype"
            .HeaderText = "Vch Type"
            .Width = 55
            .NullText = " "
            .ReadOnly = True
        End With
        ts.GridColumnStyles.Add(txtvraColumn)

        Dim txtrecDateColumn As New DataGridTextBoxColumn
        With txtrecDateColumn
            .MappingName = "recdate"
            .HeaderText = "Bank Date"
            .Width = 80
            .NullText = ""
            .Format = "g"
            .ReadOnly = False

        End With
        ts.GridColumnStyles.Add(txtrecDateColumn)

        Dim TxtdebitColumn As New DataGridTextBoxColumn
        With TxtdebitColumn
            .MappingName = "debit"
            .HeaderText = "Debit"
            .Width = 80
            .NullText = "0"
            .ReadOnly = True
        End With
        ts.GridColumnStyles.Add(TxtdebitColumn)

        Dim TxtcreditColumn As New DataGridTextBoxColumn
        With TxtcreditColumn
            .MappingName = "credit"
            .HeaderText = "Credit"
            .Width = 75
            .NullText = "0"
            .ReadOnly = True
        End With
        ts.GridColumnStyles.Add(TxtcreditColumn)

        Return ts
    End Function
    ''' <summary>
    ''' The company balance comes from getheadob, called with the day after the end date, so that
    ''' entries on the end date itself are included. The debits and credits of rows whose recdate is
    ''' null or empty are summed and passed to cr_dr_calculate together with that balance. The
    ''' values left in ledgerbalcr and drcr are then shown as the bank balance.
    ''' </summary>
    Private Sub reconcile_calculate()
        Dim selectid As Integer
        Dim creditsum, debitsum As Decimal

        Dim ac_pr As New accountcls
        selectid = 0
        debitsum = 0


        Dim ledgerbalcr As Decimal
        Dim drcr As String = "CR"
        ac_pr.getheadob(cmbselect.Text, dte.Value.AddDays(1), ledgerbalcr, drcr)
        Dim selectedRowsds As DataTable
        ' The sums are taken over a copy of GLPRINT, so walking its rows does not touch the table
        ' the grid is bound to.
        selectedRowsds = dstask.GLPRINT.Copy
        txtcompanybalance.Text = Format(ledgerbalcr, "n") + " " + drcr

        For selectid = 0 To selectedRowsds.Rows.Count - 1
            If IsDBNull(selectedRowsds.Rows(selectid).Item("recdate")) Then
                creditsum = creditsum + selectedRowsds.Rows(selectid).Item("credit")
                debitsum = debitsum + selectedRowsds.Rows(selectid).Item("debit")
            ElseIf Len(selectedRowsds.Rows(selectid).Item("recdate")) = 0 Then
                creditsum = creditsum + selectedRowsds.Rows(selectid).Item("credit")
                debitsum = debitsum + selectedRowsds.Rows(selectid).Item("debit")
            End If
        Next
        ' For example, two rows without a bank date, with debit 500 on one and credit 200 on the
        ' other, give debitsum 500 and creditsum 200. If both sums are zero, the bank balance
        ' shown equals the company balance.
        If creditsum > 0 Or debitsum > 0 Then

            ac_pr.cr_dr_calculate(debitsum, creditsum, ledgerbalcr, drcr)
            txtbnreflected_debit.Text = Format(debitsum, "n")
            txtbnreflected_credit.Text = Format(creditsum, "n")

            'Populate Bank balance
            txtbankbalance.Text = Format(ledgerbalcr, "n") + " " + drcr

        Else

            txtbnreflected_debit.Text = Format(0.0, "n")
            txtbnreflected_credit.Text = Format(0.0, "n")
            txtbankbalance.Text = Format(ledgerbalcr, "n") + " " + drcr
        End If

        ac_pr = Nothing
        selectedRowsds = Nothing
    End Sub


    ''' <summary>
    ''' On a typed row, reading recdate throws when the column is null. The Catch branch is
    ''' therefore where each row lacking a bank date gets its entry date copied in. Rows that
    ''' already have a bank date keep it.
    ''' </summary>
    Private Sub btnsetalldate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetalldate.Click
        Dim i As Integer

        For i = 0 To dstask.GLPRINT.Count - 1
            Try
                If IsDBNull(dstask.GLPRINT.Item(i).recdate) = True Then
                End If
            Catch ex As Exception
                dstask.GLPRINT.Item(i).recdate = dstask.GLPRINT.Item(i)._DATE

            End Try
        Next
        reconcile_calculate()
    End Sub

    ''' <summary>
    ''' Saving is left to accountcls.reconcile in "Save" mode, which is handed this form. No totals
    ''' are recalculated here.
    ''' </summary>
    Private Sub btnreconcile_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnreconcile_save.Click
        If MsgBox("Save Reconcillation Details ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Message") = MsgBoxResult.No Then Exit Sub

        Dim ac_pr As New accountcls
        ac_pr.reconcile("Save", Me)
        ac_pr = Nothing

    End Sub

    ''' <summary>
    ''' The column order set up here must match the order of the SubItems added in lstviewupdate.
    ''' lstViewind's columns 2 and 3 are also read by position in the double-click handler.
    ''' </summary>
    Private Sub frmgledger_repo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        dtb.Value = fyear
        dte.Value = login_date

        lstView.Columns.Add("Date", 66, HorizontalAlignment.Left)
        lstView.Columns.Add("Ledger ", 190, HorizontalAlignment.Left)
        lstView.Columns.Add("Particular", 100, HorizontalAlignment.Left)
        lstView.Columns.Add("Debit", 75, HorizontalAlignment.Right)
        lstView.Columns.Add("Credit", 75, HorizontalAlignment.Right)
        lstView.Columns.Add("Balance", 75, HorizontalAlignment.Right)
        lstView.Columns.Add(" * ", 28, HorizontalAlignment.Right)

        lstViewind.Columns.Add("Date", 66, HorizontalAlignment.Left)
        lstViewind.Columns.Add("Particular", 180, HorizontalAlignment.Left)
        lstViewind.Columns.Add("Vra Type", 60, HorizontalAlignment.Left)
        lstViewind.Columns.Add("Vra No", 50, HorizontalAlignment.Left)
        lstViewind.Columns.Add("Debit", 75, HorizontalAlignment.Right)
        lstViewind.Columns.Add("Credit", 75, HorizontalAlignment.Right)
        lstViewind.Columns.Add("Balance", 75, HorizontalAlignment.Right)
        lstViewind.Columns.Add(" * ", 28, HorizontalAlignment.Right)

        DataGridrec.DataSource = dstask.GLPRINT
        DataGridrec.TableStyles.Add(CreatereconcilegdTableStyle())

        ' Binding a DataTable yields its default DataView as the currency manager's list, so the
        ' cast to DataView holds. Turning off AllowNew removes the grid's blank append row.
        cm = CType(BindingContext(DataGridrec.DataSource, _
         DataGridrec.DataMember), CurrencyManager)
        dv = CType(cm.List, DataView)
        dv.AllowNew = False
    End Sub

    ''' <summary>
    ''' Enables bank reconciliation only when the typed name equals the name of a ledger in the
    ''' "Bank Accounts" group. The group_ledger rows loaded for this check are cleared afterwards so
    ''' they do not remain in dstask.
    ''' </summary>
    Private Sub cmbselect_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbselect.Leave
        If Len(Trim(cmbselect.Text)) <= 0 Then Exit Sub
        Dim i As Integer
        Dim ac_pr As New accountcls
        btnbankreconcile.Enabled = False
        ac_pr.groups_ledger("Bank Accounts", dstask)
        For i = 0 To dstask.group_ledger.Count - 1
            If dstask.group_ledger.Item(i).Item("name") = cmbselect.Text Then
                btnbankreconcile.Enabled = True
            End If
        Next
        dstask.group_ledger.Clear()

        ac_pr = Nothing

    End Sub


    ''' <summary>
    ''' Recomputes the bank totals whenever the grid loses focus after editing, so newly entered
    ''' bank dates are reflected.
    ''' </summary>
    Private Sub DataGridrec_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridrec.Validated
        reconcile_calculate()

    End Sub
    ''' <summary>
    ''' Replaces every row in the database GLPRINT table with the current rows of dstask.GLPRINT,
    ''' each stamped with the same title and with nos set to 1. The report then reads those rows
    ''' through the cinistring connection. The report layout depends on whether individual mode is
    ''' checked.
    ''' </summary>
    Private Sub print_repo()
        Dim vchNo As String
        Dim sl_no As Integer
        Dim title As String

        title = ""

        title = "GENERAL LEDGER Between Date : " + CStr(dtb.Value) + " ,  " + CStr(dte.Value)

        sl_no = 0

        Dim reportDb As New DBhandle(cinistring)

        reportDb.executenonquery("delete * from GLPRINT")
        Dim vratype As String = ""
        vchNo = ""
        Dim cninsert As New OleDbConnection(cinistring)
        Dim cmdinsert As OleDbCommand
        cninsert.Open()
        Try
            For sl_no = 0 To (dstask.GLPRINT.Count - 1)

                ' The voucher number written is vrano when it is positive, otherwise bill_no.
                If dstask.GLPRINT.Item(sl_no).vrano > 0 Or Len(dstask.GLPRINT.Item(sl_no).bill_no) > 0 Then
                    If dstask.GLPRINT.Item(sl_no).vrano > 0 Then
                        vchNo = CStr(dstask.GLPRINT.Item(sl_no).vrano)
                    Else
                        vchNo = dstask.GLPRINT.Item(sl_no).bill_no
                    End If
                Else
                    vchNo = dstask.GLPRINT.Item(sl_no).bill_no
                End If
                If Not IsDBNull(dstask.GLPRINT.Item(sl_no).vratype) Then
                    vratype = dstask.GLPRINT.Item(sl_no).vratype
                Else
                    vratype = ""
                End If
                ' OleDb parameters are matched by position, not by name. The AddWithValue calls
                ' must therefore stay in the same order as the question marks. Dates are sent as
                ' OLE automation numbers.
                cmdinsert = New OleDbCommand("insert into GLPRINT (nos,dt,head,particular,debit,credit,balance,vrano,vratype,type,title) values(1,?,?,?,?,?,?,?,?,?,?)", cninsert)
                cmdinsert.Parameters.AddWithValue("dt", dstask.GLPRINT.Item(sl_no)._DATE.ToOADate())
                cmdinsert.Parameters.AddWithValue("head", dstask.GLPRINT.Item(sl_no).HEAD)
                cmdinsert.Parameters.AddWithValue("particular", dstask.GLPRINT.Item(sl_no).Particular)
                cmdinsert.Parameters.AddWithValue("debit", dstask.GLPRINT.Item(sl_no).Debit)
                cmdinsert.Parameters.AddWithValue("credit", dstask.GLPRINT.Item(sl_no).Credit)
                cmdinsert.Parameters.AddWithValue("balance", dstask.GLPRINT.Item(sl_no).BALANCE)
                cmdinsert.Parameters.AddWithValue("vrano", vchNo)
                cmdinsert.Parameters.AddWithValue("vratype", vratype)
                cmdinsert.Parameters.AddWithValue("type", dstask.GLPRINT.Item(sl_no).Type)
                cmdinsert.Parameters.AddWithValue("title", title)
                cmdinsert.ExecuteNonQuery()
                cmdinsert.Dispose()

            Next
        Finally
            cninsert.Close()
        End Try
        Dim frmpreview As New frmpreview
        If chkindledger.Checked = False Then
            frmpreview.C1Report.Load("account.xml", "GeneralLedger")
        Else
            frmpreview.C1Report.Load("account.xml", "GeneralLedger-Indivisual")
        End If
        frmpreview.C1Report.DataSource.ConnectionString = cinistring
        frmpreview.C1Report.Render()

        frmpreview.C1preview.Document = frmpreview.C1Report.Document
        frmpreview.C1preview.StartPage = 0

        frmpreview.C1preview.Focus()
        frmpreview.ShowDialog()
        frmpreview.Dispose()
    End Sub

    ''' <summary>
    ''' Fills cmbselect and the dialog's lstheads from the same reader, so both hold the same ledger
    ''' names in the same order. Group names come from the group_type column of the groups table.
    ''' Clearing the lists first means repeated calls do not duplicate entries.
    ''' </summary>
    Public Sub update_cmb()

        cmbselect.Items.Clear()

        frm.lstheads.Items.Clear()
        Dim ac As New accountcls
        Dim rd As OleDbDataReader

        rd = ac.stpr_head_getall()
        Do While rd.Read
            cmbselect.Items.Add(rd.Item("head"))
            frm.lstheads.Items.Add(rd.Item("head"))
        Loop
        rd.Close()
        frm.lstgroup.Items.Clear()
        rd = ac.selectsql("select * from groups")
        Do While rd.Read
            frm.lstgroup.Items.Add(rd.Item("group_type"))
        Loop
        rd.Close()
        ac = Nothing

    End Sub

End Class
