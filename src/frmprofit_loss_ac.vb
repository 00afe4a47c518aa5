' Shows a profit and loss account as two side-by-side lists, with expenses on the left and income
' on the right. Extracting asks accountcls to refill the shared dstask.profit_loss table, then
' builds both list views from the same rows. Preview copies those rows into a profit_loss database
' table and renders a report from that table. Preview uses whatever rows dstask currently holds,
' so an extract should come first. Each check box and its menu item mirror each other's checked
' state for the F6 and F7 toggles.
Partial Public Class frmprofit_loss_ac
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmtrial_balance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Columns are added in Load, which runs once per form instance, so they are not
        ' duplicated.
        lstViewdb.Columns.Add("Particular", 200, HorizontalAlignment.Left)
        lstViewdb.Columns.Add("Amount", 100, HorizontalAlignment.Right)
        lstViewcr.Columns.Add("Particular", 200, HorizontalAlignment.Left)
        lstViewcr.Columns.Add("Amount", 100, HorizontalAlignment.Right)
        ' The date picker starts at the login date rather than today.
        dt.Value = login_date
    End Sub
    Sub extract()
        Dim ac As New accountcls
        ' The old rows are cleared before the call, and the returned dataset then replaces dstask.
        dstask.profit_loss.Clear()
        ' The picked date plus one day is passed, so the whole selected day is covered by whatever
        ' bound profit_loss applies.
        dstask = ac.profit_loss(dt.Value.AddDays(1), dstask)
        ac = Nothing
        lstviewupdate_Expense()
        lstviewupdate_Income()
    End Sub
    Private Sub lstviewupdate_Expense()
        lstViewdb.Items.Clear()
        lstViewdb.BeginUpdate()
        Dim I As Integer
        For I = 0 To dstask.profit_loss.Count - 1
            Dim lvwitem As New ListViewItem
            lvwitem.Text = dstask.profit_loss(I).expence
            ' Zero or negative amounts show as blank, so a row carrying only an income entry
            ' leaves this amount cell empty.
            If dstask.profit_loss(I).eamount > 0 Then
                lvwitem.SubItems.Add(CStr(dstask.profit_loss(I).eamount))
            Else
                lvwitem.SubItems.Add("")
            End If
            lstViewdb.Items.Add(lvwitem)

        Next
        lstViewdb.EndUpdate()
    End Sub
    Private Sub lstviewupdate_Income()
        lstViewcr.Items.Clear()
        lstViewcr.BeginUpdate()
        Dim I As Integer
        For I = 0 To dstask.profit_loss.Count - 1
            Dim lvwitem As New ListViewItem
            lvwitem.Text = dstask.profit_loss(I).Income
            If dstask.profit_loss(I).iamount > 0 Then
                lvwitem.SubItems.Add(CStr(dstask.profit_loss(I).iamount))
            Else
                lvwitem.SubItems.Add("")
            End If
            lstViewcr.Items.Add(lvwitem)

        Next
        lstViewcr.EndUpdate()
    End Sub
    Private Sub btnextract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnextract.Click
        Dim fstat As New frmStatus
        ' The extract runs on the UI thread, so this status window stays up until both lists are
        ' filled.
        fstat.Show("Please Wait Extracting Data")
        extract()
        fstat.Close()
        fstat = Nothing
    End Sub

    Private Sub Menurefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menurefresh.Click
        ' Refresh re-extracts for the current date without showing a status window.
        extract()
    End Sub

    Private Sub chkgrouped_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkgrouped.CheckedChanged
        ' The two If blocks swap the caption and keep the menu item's check in step with the box.
        If chkgrouped.Checked = True Then
            chkgrouped.Text = "Ledg-Wise F6"
            Menumnugrouped.Checked = True
        End If
        If chkgrouped.Checked = False Then
            chkgrouped.Text = "Grouped   F6"
            Menumnugrouped.Checked = False
        End If
    End Sub

    Private Sub chkdetailed_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkdetailed.CheckedChanged
        If chkdetailed.Checked = True Then
            chkdetailed.Text = "Condensed  F7"
            Menucondensed.Checked = True
        End If
        If chkdetailed.Checked = False Then
            chkdetailed.Text = "Detailed   F7"
            Menucondensed.Checked = False
        End If
    End Sub

    Private Sub Menumnugrouped_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menumnugrouped.Click
        ' Changing Checked already raises CheckedChanged, so the explicit call below makes the
        ' handler run a second time with the same result.
        chkgrouped.Checked = Not chkgrouped.Checked
        chkgrouped_CheckedChanged(sender, e)
    End Sub

    Private Sub Menucondensed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menucondensed.Click
        chkdetailed.Checked = Not chkdetailed.Checked
        chkdetailed_CheckedChanged(sender, e)

    End Sub
    Private Sub frmprofit_loss_ac_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter, MyBase.Activated
        lbltoday.Text = Format(Now(), "Long Date")
        ' Runs on every Enter or Activated event, so the date range is reapplied whenever the form
        ' regains focus.
        setdtperiod(dt)
    End Sub


    Private Sub Menupreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menupreview.Click
        Dim fstat As New frmStatus
        fstat.Show("Please Wait Opening Report")
        print_repo()
        fstat.Dispose()
    End Sub
    Sub print_repo()
        Dim objdbhandle As New DBhandle(cinistring)
        ' Emptying the table first means the report holds only the current extract.
        objdbhandle.executenonquery("delete * from profit_loss")
        Dim I As Integer
        For I = 0 To dstask.profit_loss.Count - 1

            ' Single quotes in the text fields are doubled to keep the SQL literal intact, and nos
            ' is always 1.
            objdbhandle.executenonquery("insert into profit_loss (echild,expence,eamount,ichild,income,iamount,nos) values('" & Replace(dstask.profit_loss(I).echild, "'", "''") & "','" & Replace(dstask.profit_loss(I).expence, "'", "''") & "'," & CStr(dstask.profit_loss(I).eamount) & ",'" & Replace(dstask.profit_loss(I).ichild, "'", "''") & "','" & Replace(dstask.profit_loss(I).Income, "'", "''") & "'," & CStr(dstask.profit_loss(I).iamount) & ",1)")

        Next
        objdbhandle = Nothing
        Dim frm As New frmpreview
        ' The report definition named profit_loss in account.xml reads the table just filled,
        ' through the same connection string.
        frm.C1Report.Load("account.xml", "profit_loss")
        frm.C1Report.DataSource.ConnectionString = cinistring
        frm.C1Report.Render()
        frm.C1preview.Document = frm.C1Report.Document
        frm.C1preview.StartPage = 0
        frm.C1preview.Focus()
        ' The preview is modal, so it is disposed only after the user closes it.
        frm.ShowDialog()
        frm.Dispose()
    End Sub
End Class
