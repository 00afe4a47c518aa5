' Builds a ledger's opening balance and one row per month of the financial year that starts at
' fyear, then shows them either month by month or summed into quarters in a grid with a totals
' row. extract fills the private month_wise table through accountcls, monthly copies that table
' into dstask.Monthwise_repo in the chosen layout, and lstviewupdate draws Monthwise_repo into
' flexgrid. The Load handler must create the table's columns before extract runs. Toggling
' chkmonthly re-runs monthly on rows already extracted. Double-click or Enter on a row opens the
' general ledger report for that row's dates.
Option Explicit On 
Partial Public Class frmmonthly_Details

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Holds the month_wise table: row 0 is the opening balance and rows 1 onward are months in
    ''' financial-year order.
    ''' </summary>
    Dim dsmonth As New DataSet("Head_Details")
    Dim monthTable As New DataTable
    Dim ledger_name As String
    ''' <summary>
    ''' Elsewhere the code reads "balance" in lowercase, which still finds the "Balance" column
    ''' because DataTable column lookup ignores case when no two names differ only by case.
    ''' </summary>
    Private Sub frmtrial_balance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        monthTable = dsmonth.Tables.Add("month_wise")
        monthTable.Columns.Add("month", Type.GetType("System.String"))
        monthTable.Columns.Add("debit", Type.GetType("System.Decimal"))
        monthTable.Columns.Add("credit", Type.GetType("System.Decimal"))
        monthTable.Columns.Add("Balance", Type.GetType("System.Decimal"))
        monthTable.Columns.Add("type", Type.GetType("System.String"))

    End Sub
    Private Sub chkmonthly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkmonthly.CheckedChanged
        ' When unchecked, the months are listed one by one and the caption names the other mode.
        ' When checked, the months are grouped into quarters.
        If chkmonthly.Checked = False Then
            chkmonthly.Text = "Quarterly    F5"
            monthly()
        ElseIf chkmonthly.Checked Then
            chkmonthly.Text = "Monthly      F5"
            monthly()
        End If
    End Sub
    ''' <summary>
    ''' Clears and refills month_wise for one ledger and keeps the name so Accept can open its
    ''' ledger report.
    ''' </summary>
    Public Sub extract(ByVal name As String)
        ledger_name = name
        monthTable.Clear()
        Dim todate As Date
        Dim debit, credit As Object
        Dim i As Integer
        Dim acls As New accountcls
        Dim r As DataRow
        Dim openbal As Decimal = 0
        Dim obtype As String = "CR"
        Dim dr1 As OleDb.OleDbDataReader
        ' openbal and obtype start as 0 and "CR", and the opening row records whatever they hold
        ' after this call.
        acls.getheadob(name, fyear, openbal, obtype)
        r = monthTable.NewRow
        r.Item("month") = "Opening Balance"
        r.Item("debit") = 0
        r.Item("credit") = 0
        r.Item("balance") = openbal
        r.Item("type") = obtype
        monthTable.Rows.Add(r)
        ' Month i runs from fyear.AddMonths(i) to the day before fyear.AddMonths(i + 1). With
        ' fyear on 1 April, i = 0 covers 1–30 April and i = 11 ends on 31 March.
        For i = 0 To 11
            todate = fyear.AddMonths(i + 1)
            todate = todate.AddDays(-1)
            dr1 = acls.stpr_getledger(fyear.AddMonths(i), todate, name, True)
            ' A month whose query returns no row is skipped, yet the quarterly branch reads rows 1
            ' to 12 and depends on all twelve months being present.
            If dr1.Read Then
                If IsDBNull(dr1.Item("debit")) Then
                    debit = 0
                Else
                    debit = dr1.Item("debit")
                End If
                If IsDBNull(dr1.Item("credit")) Then
                    credit = 0
                Else
                    credit = dr1.Item("credit")
                End If
                ' openbal is not reset between months, so each row's balance is a running balance
                ' carried on from the month before.
                acls.cr_dr_calculate(CDec(credit), CDec(debit), openbal, obtype)
                r = monthTable.NewRow
                r.Item("month") = Format(todate, "MMMM")
                r.Item("debit") = debit
                r.Item("credit") = credit
                ' openbal and obtype are stored after cr_dr_calculate, so each row holds the values
                ' as that call left them.
                r.Item("balance") = openbal
                r.Item("type") = obtype
                monthTable.Rows.Add(r)
            End If
            ' Each reader is closed before the next month's query opens another one.
            dr1.Close()
        Next

        monthly()
    End Sub
    ''' <summary>
    ''' Row 0 is always the opening balance with zero debit and credit, so the grid totals count
    ''' only monthly movements.
    ''' </summary>
    Private Sub monthly()
        dstask.Monthwise_repo.Clear()
        Dim i As Integer
        Dim row As taskschema.Monthwise_repoRow
        row = dstask.Monthwise_repo.NewMonthwise_repoRow
        row.month = CStr(dsmonth.Tables("month_wise").Rows(0)("month"))
        row.debit = 0
        row.credit = 0
        row.closing_balance = CDec(dsmonth.Tables("month_wise").Rows(0)("balance"))
        row.type = CStr(dsmonth.Tables("month_wise").Rows(0)("type"))
        dstask.Monthwise_repo.AddMonthwise_repoRow(row)

        If chkmonthly.Checked = False Then
            For i = 1 To monthTable.Rows.Count - 1
                row = dstask.Monthwise_repo.NewMonthwise_repoRow
                row.month = CStr(dsmonth.Tables("month_wise").Rows(i)("month"))
                row.debit = CDec(dsmonth.Tables("month_wise").Rows(i)("debit"))
                row.credit = CDec(dsmonth.Tables("month_wise").Rows(i)("credit"))
                row.closing_balance = CDec(dsmonth.Tables("month_wise").Rows(i)("balance"))
                row.type = CStr(dsmonth.Tables("month_wise").Rows(i)("type"))
                dstask.Monthwise_repo.AddMonthwise_repoRow(row)
            Next
        Else
            ' The sums are Objects, so += adds the Decimal cell values through late binding.
            Dim debit_sum As Object
            Dim credit_sum As Object
            debit_sum = 0
            credit_sum = 0
            ' The debits and credits of three months are added together, and the closing balance
            ' comes from the quarter's last month. For example, debits of 100, 200 and 50 in rows
            ' 1–3 give an "Apr-Jun" row with debit 350 and row 3's balance.
            For i = 1 To 12
                debit_sum += dsmonth.Tables("month_wise").Rows(i)("debit")
                credit_sum += dsmonth.Tables("month_wise").Rows(i)("credit")
                If i = 3 Or i = 6 Or i = 9 Or i = 12 Then
                    row = dstask.Monthwise_repo.NewMonthwise_repoRow
                    If i = 3 Then row.month = "Apr-Jun"
                    If i = 6 Then row.month = "Jul-Sep"
                    If i = 9 Then row.month = "Oct-Dec"
                    If i = 12 Then row.month = "Jan-Mar"
                    row.debit = CDec(debit_sum)
                    row.credit = CDec(credit_sum)
                    row.closing_balance = CDec(dsmonth.Tables("month_wise").Rows(i)("balance"))
                    row.type = CStr(dsmonth.Tables("month_wise").Rows(i)("type"))
                    dstask.Monthwise_repo.AddMonthwise_repoRow(row)

                    debit_sum = 0
                    credit_sum = 0
                End If
            Next
        End If
        lstviewupdate()
    End Sub
    Private Sub lstviewupdate()

        Dim total_debit, total_credit As Decimal
        Dim i As Integer
        total_credit = 0
        total_debit = 0
        ' Setting the count to 1 keeps only the header row before the data rows are redrawn.
        flexgrid.Rows.Count = 1
        For i = 0 To dstask.Monthwise_repo.Count - 1
            flexgrid.Rows.Add()
            flexgrid(flexgrid.Rows.Count - 1, 0) = dstask.Monthwise_repo(i).month
            flexgrid(flexgrid.Rows.Count - 1, 1) = Format$(dstask.Monthwise_repo(i).debit, "n")
            flexgrid(flexgrid.Rows.Count - 1, 2) = Format$(dstask.Monthwise_repo(i).credit, "n")
            flexgrid(flexgrid.Rows.Count - 1, 3) = Format$(dstask.Monthwise_repo(i).closing_balance, "n")

            flexgrid(flexgrid.Rows.Count - 1, 4) = dstask.Monthwise_repo(i).type
            total_credit += dstask.Monthwise_repo(i).credit
            total_debit += dstask.Monthwise_repo(i).debit
        Next
        ' The first two added rows are left blank as spacers, and the totals go in the third.
        flexgrid.Rows.Add()
        flexgrid.Rows.Add()
        flexgrid.Rows.Add()
        flexgrid(flexgrid.Rows.Count - 1, 0) = "Total"
        flexgrid(flexgrid.Rows.Count - 1, 1) = Format(total_debit, "n")
        flexgrid(flexgrid.Rows.Count - 1, 2) = Format(total_credit, "n")
        flexgrid.Rows(flexgrid.Rows.Count - 1).StyleNew.BackColor = Color.BurlyWood
        flexgrid.Rows(flexgrid.Rows.Count - 1).StyleNew.Font = New System.Drawing.Font("tahoma", 10, FontStyle.Bold)
    End Sub
    Private Sub Accept()
        Dim todate, fromdate As Date
        ' Grid row 0 is the header and row 1 the opening balance, so the first period is row 2.
        ' Row - 2 is therefore the period offset from fyear.
        If flexgrid.Row = -1 Then Exit Sub
        If flexgrid(flexgrid.Row, 0) = "Total" Then Exit Sub
        ' The opening-balance row and periods with no movement are skipped. Val stops at the
        ' thousands separator, so "1,250.00" reads as 1, but any nonzero amount still passes.
        If Val(flexgrid(flexgrid.Row, 1)) + Val(flexgrid(flexgrid.Row, 2)) <= 0 Then
            Exit Sub
        End If
        If chkmonthly.Checked = False Then
            fromdate = fyear.AddMonths(flexgrid.Row - 2)
            todate = fyear.AddMonths(flexgrid.Row - 1)
            todate = todate.AddDays(-1)
        Else
            ' In quarterly mode, grid row 3 maps to offset 3, which covers months 3 to 5 after
            ' fyear.
            fromdate = fyear.AddMonths((flexgrid.Row - 2) * 3)
            todate = fyear.AddMonths(((flexgrid.Row - 2) * 3) + 3)
            todate = todate.AddDays(-1)
        End If
        openform(frm_main.frm_gledger_repo)
        frm_main.frm_gledger_repo.setvalue(ledger_name, fromdate, todate)
    End Sub
    Private Sub flexgrid_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flexgrid.DoubleClick
        Accept()
    End Sub
    Private Sub flexgrid_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles flexgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            Accept()
        End If
    End Sub
    Private Sub btnexport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexport.Click
        ' Any failure while saving or opening the relative-path file is ignored. Process.Start
        ' opens the file with the program associated with .xls.
        On Error Resume Next

        flexgrid.SaveExcel("monthly_details.xls", "Monthly_details", C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
        Process.Start("monthly_details.xls")

    End Sub
    Private Sub frmmonthly_Details_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter, MyBase.Activated

        ' Runs on both Enter and Activated, so the date label is refreshed each time the form
        ' regains focus.
        lbltoday.Text = Format$(Microsoft.VisualBasic.Now, "Long Date")
    End Sub
End Class
