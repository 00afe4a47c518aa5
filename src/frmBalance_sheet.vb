' Shows a balance sheet for a chosen date as two side-by-side lists, and lets the user drill into
' an entry or print the whole sheet. extract first runs the profit and loss form's extract for the
' same date. It then rebuilds the shared dstask.Balance_sheet table through accountcls and fills
' the debit and credit lists from that table. Double-click or Enter on a row opens a related form.
' print_repo copies the current dstask rows into a database table and renders a report from it, so
' it shows whatever the last extract produced.
Option Strict Off
Option Explicit On 

Imports C1.C1PrintDocument
Imports C1.Win.C1Report

Public Class frmBalance_sheet

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Order matters here: the profit and loss form gets this form's date and extracts first, then
    ''' the balance sheet table is cleared and refilled, and only then are both lists rebuilt from
    ''' it.
    ''' </summary>
    Sub extract()

        frm_main.frm_pandl.dt.Value = dt.Value
        frm_main.frm_pandl.extract()

        Dim ac As New accountcls
        dstask.Balance_sheet.Clear()
        ' The date passed is one day after the chosen date, e.g. choosing 31 March passes 1 April;
        ' the returned dataset replaces dstask.
        dstask = ac.Balance_sheet(dt.Value.AddDays(1), dstask)
        ac = Nothing

        lstviewupdatedb()
        lstviewupdatecr()

    End Sub
    ''' <summary>
    ''' Adds one list row per Balance_sheet row, including rows whose amount is zero, so debit and
    ''' credit rows line up by index. The amount cell is left blank when eamount is zero or
    ''' negative.
    ''' </summary>
    Private Sub lstviewupdatedb()

        lstViewdb.Items.Clear()
        lstViewdb.BeginUpdate()
        Dim i As Integer
        For i = 0 To dstask.Balance_sheet.Count - 1
            Dim lstitem As New ListViewItem

            lstitem.Text = dstask.Balance_sheet(i).expence
            If dstask.Balance_sheet(i).eamount > 0 Then
                ' With Option Strict Off the numeric amount is converted to text implicitly.
                lstitem.SubItems.Add(dstask.Balance_sheet(i).eamount)
            Else
                lstitem.SubItems.Add("")
            End If
            lstViewdb.Items.Add(lstitem)
        Next

        lstViewdb.EndUpdate()
    End Sub
    ''' <summary>
    ''' Same as the debit list, but reads the Income and iamount columns.
    ''' </summary>
    Private Sub lstviewupdatecr()
        lstViewcr.Items.Clear()
        lstViewcr.BeginUpdate()
        Dim i As Integer
        For i = 0 To dstask.Balance_sheet.Count - 1
            Dim lstitem As New ListViewItem
            lstitem.Text = dstask.Balance_sheet(i).Income
            If dstask.Balance_sheet(i).iamount > 0 Then
                lstitem.SubItems.Add(dstask.Balance_sheet(i).iamount)
            Else
                lstitem.SubItems.Add("")
            End If
            lstViewcr.Items.Add(lstitem)
        Next

        lstViewcr.EndUpdate()
    End Sub

    ''' <summary>
    ''' Columns are added on Load, which runs once per form instance, and the date defaults to
    ''' login_date.
    ''' </summary>
    Private Sub frmBalance_sheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lstViewdb.Columns.Add("Particular", 200, HorizontalAlignment.Left)
        lstViewdb.Columns.Add("Amount", 100, HorizontalAlignment.Right)
        lstViewcr.Columns.Add("Particular", 200, HorizontalAlignment.Left)
        lstViewcr.Columns.Add("Amount", 100, HorizontalAlignment.Right)
        dt.Value = login_date

    End Sub

    Private Sub lstViewdb_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstViewdb.DoubleClick
        If lstViewdb.SelectedIndices.Count > 0 Then
            ' Only the first selected row is used; the "Profit & Loss b/f" row opens the profit
            ' and loss form, and any other row opens the monthly report with that row's text.
            If lstViewdb.Items(lstViewdb.SelectedIndices(0)).Text = "Profit & Loss b/f" Then
                openform(frm_main.frm_pandl)
            Else
                openform(frm_main.frm_monthly_repo)
                frm_main.frm_monthly_repo.extract(lstViewdb.Items(lstViewdb.SelectedIndices(0)).Text)
            End If
        End If

    End Sub

    Private Sub lstViewdb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lstViewdb.KeyPress
        ' Enter is routed to the double-click handler, so keyboard and mouse drill down the same
        ' way.
        If e.KeyChar = ChrW(Windows.Forms.Keys.Enter) Then lstViewdb_DoubleClick(sender, e)
    End Sub

    Private Sub lstViewcr_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstViewcr.DoubleClick
        If lstViewcr.SelectedIndices.Count > 0 Then
            If lstViewcr.Items(lstViewcr.SelectedIndices(0)).Text = "Profit & Loss b/f" Then
                openform(frm_main.frm_pandl)
            Else
                openform(frm_main.frm_monthly_repo)
                frm_main.frm_monthly_repo.extract(lstViewcr.Items(lstViewcr.SelectedIndices(0)).Text)
            End If
        End If

    End Sub

    Private Sub lstViewcr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lstViewcr.KeyPress
        If e.KeyChar = ChrW(Windows.Forms.Keys.Enter) Then lstViewcr_DoubleClick(sender, e)
    End Sub

    Private Sub Menurefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menurefresh.Click
        extract()
    End Sub

    Private Sub chkgrouped_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkgrouped.CheckedChanged
        ' Keeps the menu item's check mark in step with the checkbox and swaps the caption.
        If chkgrouped.Checked Then
            chkgrouped.Text = "Ledg-Wise F6"
            Menumnugrouped.Checked = True
        End If
        If chkgrouped.Checked = False Then
            chkgrouped.Text = "Grouped   F6"
            Menumnugrouped.Checked = False
        End If

    End Sub

    Private Sub chkdetailed_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkdetailed.CheckedChanged
        If chkdetailed.Checked Then
            chkdetailed.Text = "Condensed  F7"
            Menucondensed.Checked = True
        End If
        If chkdetailed.Checked = False Then
            chkdetailed.Text = "Detailed   F7"
            Menucondensed.Checked = False
        End If

    End Sub

    Private Sub Menumnugrouped_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menumnugrouped.Click
        ' Changing Checked already raises CheckedChanged; the direct call repeats it, which gives
        ' the same caption and menu state.
        chkgrouped.Checked = Not (chkgrouped.Checked)
        chkgrouped_CheckedChanged(sender, e)

    End Sub

    Private Sub Menucondensed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menucondensed.Click
        chkdetailed.Checked = Not (chkdetailed.Checked)
        chkdetailed_CheckedChanged(sender, e)

    End Sub

    Private Sub btnextract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnextract.Click
        ' A status window stays up while extract runs and is closed afterwards.
        Dim st As New frmStatus
        st.Show("Please Wait Extracting Data")
        extract()
        st.Close()
        st = Nothing

    End Sub

    ''' <summary>
    ''' Runs on both Enter and Activated, so the date caption and setdtperiod are refreshed each
    ''' time the form regains focus.
    ''' </summary>
    Private Sub frmBalance_sheet_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter, MyBase.Activated
        lbltoday.Text = Format(Now, "Long Date")
        setdtperiod(dt)
    End Sub
    Private Sub Menupreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menupreview.Click
        Dim st As New frmStatus
        st.Show("Please Wait Opening Report")

        ' print_repo blocks until the preview dialog closes, so the status window stays up until
        ' then.
        print_repo()
        st.Dispose()
    End Sub
    Sub print_repo()

        Dim db As New DBhandle(cinistring)
        ' Empties the report table before copying the current rows in, so the report shows only
        ' the latest extract.
        db.executenonquery("delete * from Balance_sheet")
        Dim i As Integer
        For i = 0 To dstask.Balance_sheet.Count - 1
            ' Single quotes in text fields are doubled so a name containing an apostrophe stays
            ' inside its SQL string; nos is always 1.
            db.executenonquery("insert into balance_sheet (echild,expence,eamount,ichild,income,iamount,nos) values('" & Replace(dstask.Balance_sheet(i).echild, "'", "''") & "','" & Replace(dstask.Balance_sheet(i).expence, "'", "''") & "'," & dstask.Balance_sheet(i).eamount & ",'" & Replace(dstask.Balance_sheet(i).ichild, "'", "''") & "','" & Replace(dstask.Balance_sheet(i).Income, "'", "''") & "'," & dstask.Balance_sheet(i).iamount & ",1)")
        Next
        db = Nothing
        Dim preview As New frmpreview
        preview.C1Report.Load("account.xml", "Balance_sheet")
        preview.C1Report.DataSource.ConnectionString = cinistring
        ' Rendering must happen before the document is handed to the preview control.
        preview.C1Report.Render()
        preview.C1preview.Document = preview.C1Report.Document

        preview.C1preview.StartPage = 0

        preview.C1preview.Focus()
        preview.ShowDialog()
        preview.Dispose()

    End Sub
End Class
