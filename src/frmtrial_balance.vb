' Builds a trial balance as of the picked date, either for every head or for one chosen group, and
' shows it in a flex grid as a tree with totals. extract and extract_group both clear and refill
' the shared dstask.trial_balance table and then call updatelistview, so the grid reflects the
' table's latest fill. print_repo copies that same table into the database table the report reads,
' so the preview matches the last extraction. Double-click or Enter on a head row opens the
' monthly report for that head.
Imports System.Data.OleDb
Partial Public Class frmtrial_balance
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmtrial_balance_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.dt.Value = login_date
    End Sub
    Sub extract()

        Dim obj As New accountcls
        dstask.trial_balance.Clear()
        ' The accountcls result is merged into the just-cleared table, so only this extraction
        ' remains; the day after the picked date is passed, the same offset extract_group uses.
        dstask.trial_balance.Merge(obj.trial_balance(dt.Value.AddDays(1), chkinclude).trial_balance)
        obj = Nothing
        updatelistview()
    End Sub

    Private Sub btnextract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnextract.Click
        Dim sn As New frmStatus
        sn.Show("Please Wait Extracting Data")

        ' Group-wise mode runs only when the box is checked and the combo has text; a checked box
        ' with an empty combo falls back to the full list.
        If Me.chkgroupwise.Checked And cmbgpselect.Text.Length > 0 Then
            extract_group(Trim(cmbgpselect.Text))
        Else
            extract()
        End If

        sn.Close()
        sn = Nothing

    End Sub

    Private Sub Menurefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menurefresh.Click
        extract()

    End Sub

    Private Sub Menupreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menupreview.Click
        Dim sn As New frmStatus
        sn.Show("Please Wait Opening Report")
        print_repo()
        sn.Dispose()
    End Sub
    Private Sub updatelistview(Optional ByVal grand_total As Boolean = True)

        ' Keeping one row leaves only the header, dropping old data and subtotal rows.
        flexgrid.Rows.Count = 1
        Dim z, i As Integer
        For i = 0 To dstask.trial_balance.Count - 1
            With flexgrid
                .Rows.Add()
                .Item(.Rows.Count - 1, 0) = dstask.trial_balance(i).group
                .Item(.Rows.Count - 1, 1) = dstask.trial_balance(i).head
                .Item(.Rows.Count - 1, 2) = Format(dstask.trial_balance(i).debit, "n")
                .Item(.Rows.Count - 1, 3) = Format(dstask.trial_balance(i).credit, "n")

            End With
        Next
        ' Column 0 holds the group name; it is hidden but still serves as the grouping key for the
        ' subtotals and as a check in Accept.
        flexgrid.Cols(0).Visible = False

        flexgrid.Tree.Style = C1.Win.C1FlexGrid.TreeStyleFlags.CompleteLeaf
        flexgrid.Tree.Column = 1
        ' Existing subtotal rows are removed first so repeated refreshes don't stack totals.
        flexgrid.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear)

        For z = 2 To flexgrid.Cols.Count - 1
            ' A grand total is added only for the full list (extract), since a group's list
            ' (extract_group) holds one group.
            If grand_total Then
                flexgrid.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, z, "Grand Total")
            End If
            ' Subtotals each amount column (debit, credit) whenever column 0 changes, e.g. two
            ' heads of one group with debits 100 and 50 give a "Total for" row of 150.00.
            flexgrid.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 0, z, "Total for {0}")

        Next

    End Sub

    Private Sub frmtrial_balance_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter, MyBase.Activated

        Me.lbltoday.Text = Format(Now, "Long Date")
        setdtperiod(dt)
    End Sub
    Sub extract_group(ByVal group_name As String)
        Dim heads() As Object
        Dim i As Integer
        Dim obja As New accountcls
        heads = obja.group_items(group_name)
        Dim ob As Object = 0
        Dim obtype As Object = "CR"
        dstask.trial_balance.Clear()

        For i = 0 To heads.Length - 1
            ' Both values are reset for each head, so every head starts from 0 and "CR" before
            ' getheadob fills them.
            ob = 0
            obtype = "CR"
            Dim dr As taskschema.trial_balanceRow
            dr = dstask.trial_balance.Newtrial_balanceRow
            obja.getheadob(heads(i), dt.Value.AddDays(1), ob, obtype)
            dr.head = heads(i)
            ' Any type other than "CR" places the amount in the debit column.
            If obtype = "CR" Then
                dr.credit = ob
                dr.debit = 0
            Else
                dr.credit = 0
                dr.debit = ob
            End If
            dr.group = group_name

            dstask.trial_balance.Addtrial_balanceRow(dr)


        Next
        obja = Nothing

        ' Only one group is listed, so the grand total is left out.
        updatelistview(False)
    End Sub

    Sub updatecombo()
        cmbgpselect.Items.Clear()
        Dim objread As OleDbDataReader
        Dim obj1 As New accountcls
        objread = obj1.selectsql("select * from groups order by group_type")

        While objread.Read
            cmbgpselect.Items.Add(objread("group_type"))
        End While
        objread.Close()
        objread = Nothing
        obj1 = Nothing
    End Sub

    Private Sub cmbgpselect_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbgpselect.KeyUp
        AutoComplete(cmbgpselect, e, True)

    End Sub
    Sub print_repo()
        Dim obj As New DBhandle(cinistring)
        ' The table is emptied before inserting, so the report never holds rows from an earlier
        ' print.
        obj.executenonquery("delete * from trial_balance")
        Dim i As Integer

        For i = 0 To dstask.trial_balance.Count - 1
            ' Single quotes in names are doubled so they stay inside the SQL string literal; nos
            ' is always 1.
            obj.executenonquery("insert into trial_balance (head,debit,credit,groups,nos) values('" & Replace(dstask.trial_balance(i).head, "'", "''") & "'," _
            & dstask.trial_balance(i).debit & "," & dstask.trial_balance(i).credit & ",'" & Replace(dstask.trial_balance(i).group, "'", "''") & "',1)")

        Next
        obj = Nothing
        Dim frm As New frmpreview
        frm.C1Report.Load("account.xml", "Trial_balance")
        ' The report reads through the same connection string the rows were just written to.
        frm.C1Report.DataSource.ConnectionString = cinistring
        frm.C1Report.Render()
        frm.C1preview.Document = frm.C1Report.Document
        frm.C1preview.StartPage = 0
        frm.C1preview.Focus()
        frm.ShowDialog()
        frm.Dispose()

    End Sub


    Private Sub flexgrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles flexgrid.DoubleClick
        Accept()
    End Sub
    Private Sub Accept()

        ' Row 0 is the header and cannot be opened.
        If flexgrid.Row <= 0 Then Exit Sub
        ' Opens only rows with a group value and a positive debit or credit, and skips the
        ' "Capital Account c/d" line; rows with both amounts zero do nothing.
        If Len(Trim(CStr(flexgrid(flexgrid.Row, 0)))) > 0 And (flexgrid(flexgrid.Row, 2) > 0 Or flexgrid(flexgrid.Row, 3) > 0) And flexgrid(flexgrid.Row, 1) <> "Capital Account c/d" Then
            openform(frm_main.frm_monthly_repo)
            frm_main.frm_monthly_repo.extract(Trim(CStr(flexgrid(flexgrid.Row, 1))))


        End If

    End Sub

    Private Sub flexgrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles flexgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            Accept()
        End If
    End Sub

    Private Sub chkgroupwise_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkgroupwise.CheckedChanged
        ' The group combo is usable only in group-wise mode.
        If Me.chkgroupwise.Checked Then Me.cmbgpselect.Enabled = True Else Me.cmbgpselect.Enabled = False
    End Sub


End Class
