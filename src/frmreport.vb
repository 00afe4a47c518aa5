' Presents a two-level tree of report names and opens the matching report form when the user
' double-clicks a row or presses Enter. The load handler fills a hidden group column and a details
' column, then groups rows by the hidden column so each group appears as a collapsible node.
' Selection is dispatched by the text in the details column, so the names written at load and
' those tested in accept must stay identical. The VAT Forms entry is handled here: it asks for a
' date range, sums purchase and sales figures from the database, writes them into a copy of a
' spreadsheet template and opens the result.
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports System.IO.File
Imports System.IO
Public Class frmreport

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub flexgrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles flexgrid.Click

    End Sub
    ''' <summary>
    ''' Rebuilds the grid each time the form loads. Rows are appended with their group in column 0
    ''' and report name in column 1, in display order, and grouping is applied only after all rows
    ''' exist.
    ''' </summary>
    Private Sub frmreport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        flexgrid.Clear()
        ' Cols(0) and Cols(1) address the first two columns by position, so these settings land on
        ' whichever columns come first after Clear.
        flexgrid.Cols.Add()
        flexgrid.Cols(0).Name = "group"
        flexgrid.Cols(0).Caption = "Group"
        flexgrid.Cols(0).Visible = True
        flexgrid.Cols.Add()
        flexgrid.Cols(1).Name = "details"
        flexgrid.Cols(1).Caption = "Group"
        flexgrid.Cols(1).Visible = True

        flexgrid.Rows.Add()
        flexgrid.Item(flexgrid.Rows.Count - 1, 0) = "Accounting"
        flexgrid.Item(flexgrid.Rows.Count - 1, 1) = "Day Book"
        flexgrid.Rows.Add()
        flexgrid.Item(flexgrid.Rows.Count - 1, 0) = "Accounting"
        flexgrid.Item(flexgrid.Rows.Count - 1, 1) = "General Ledger"
        flexgrid.Rows.Add()
        flexgrid.Item(flexgrid.Rows.Count - 1, 0) = "Accounting"
        flexgrid.Item(flexgrid.Rows.Count - 1, 1) = "Trial Balance"
        flexgrid.Rows.Add()
        flexgrid.Item(flexgrid.Rows.Count - 1, 0) = "Accounting"
        flexgrid.Item(flexgrid.Rows.Count - 1, 1) = "Profit and Loss"
        flexgrid.Rows.Add()
        flexgrid.Item(flexgrid.Rows.Count - 1, 0) = "Accounting"
        flexgrid.Item(flexgrid.Rows.Count - 1, 1) = "Balance Sheet"

        ' When accounting_only is True the Inventory and VAT entries are left out and the grid
        ' ends with the five Accounting rows.
        If Not accounting_only Then
            flexgrid.Rows.Add()
            flexgrid.Item(flexgrid.Rows.Count - 1, 0) = "Inventory"
            flexgrid.Item(flexgrid.Rows.Count - 1, 1) = "Invoice Details"

            flexgrid.Rows.Add()
            flexgrid.Item(flexgrid.Rows.Count - 1, 0) = "Inventory"
            flexgrid.Item(flexgrid.Rows.Count - 1, 1) = "Stock Summary"
            flexgrid.Rows.Add()
            flexgrid.Item(flexgrid.Rows.Count - 1, 0) = "Inventory"
            flexgrid.Item(flexgrid.Rows.Count - 1, 1) = "Expire Date Report"

            flexgrid.Rows.Add()
            flexgrid.Item(flexgrid.Rows.Count - 1, 0) = "VAT"
            flexgrid.Item(flexgrid.Rows.Count - 1, 1) = "VAT Computation"

            flexgrid.Rows.Add()
            flexgrid.Item(flexgrid.Rows.Count - 1, 0) = "VAT"
            flexgrid.Item(flexgrid.Rows.Count - 1, 1) = "VAT Forms"
        End If

        ' The group column is hidden because its text is shown through the node rows that Subtotal
        ' inserts.
        flexgrid.Cols(0).Visible = False
        flexgrid.Tree.Column = 1
        flexgrid.Tree.Style = TreeStyleFlags.Symbols
        ' Removes node rows from any earlier grouping first, so reloading does not stack a second
        ' set of nodes.
        flexgrid.Subtotal(AggregateEnum.Clear)

        ' Inserts a node row above each run of equal values in column 0, captioned with that value
        ' through "{0}". Runs are found among adjacent rows, which is why each group's rows are
        ' added one after another.
        flexgrid.Subtotal(AggregateEnum.None, 0, 0, 0, "{0}")
    End Sub

    ''' <summary>
    ''' Dispatches on the details text of the current row; a row whose text matches no name, such as
    ''' a group node, does nothing. Forms with updatecombo or update_cmb have it called after
    ''' openform so their combo lists are refreshed for this visit.
    ''' </summary>
    Public Sub accept()
        If flexgrid.Item(flexgrid.Row, 1) = "Day Book" Then
            openform(frm_main.frmcashbookrepo)
        End If

        If flexgrid.Item(flexgrid.Row, 1) = "General Ledger" Then
            openform(frm_main.frm_gledger_repo)
        End If

        If flexgrid.Item(flexgrid.Row, 1) = "Trial Balance" Then
            openform(frm_main.frmtrialbalance)
            frm_main.frmtrialbalance.updatecombo()
        End If

        If flexgrid.Item(flexgrid.Row, 1) = "Profit and Loss" Then
            openform(frm_main.frm_pandl)
        End If

        ' Opens the profit and loss form before the balance sheet form; keep that order when
        ' changing this branch.
        If flexgrid.Item(flexgrid.Row, 1) = "Balance Sheet" Then
            openform(frm_main.frm_pandl)
            openform(frm_main.frm_balance_sheet)
        End If

        If flexgrid.Item(flexgrid.Row, 1) = "Invoice Details" Then
            openform(frm_main.frm_stockdetails_repo)
            frm_main.frm_stockdetails_repo.update_cmb()
        End If

        If flexgrid.Item(flexgrid.Row, 1) = "Stock Summary" Then
            openform(frm_main.frm_stocksummary)
            frm_main.frm_stocksummary.updatecombo()
        End If

        If flexgrid.Item(flexgrid.Row, 1) = "Expire Date Report" Then
            openform(frm_main.frm_expirerepo)
            frm_main.frm_expirerepo.updatecombo()
        End If

        If flexgrid.Item(flexgrid.Row, 1) = "VAT Computation" Then
            openform(frm_main.frm_vatsummaryrepo)
        End If
        ' VAT Forms has no form of its own; the spreadsheet is built directly by vat_forms.
        If flexgrid.Item(flexgrid.Row, 1) = "VAT Forms" Then
            vat_forms()
        End If
    End Sub

    ''' <summary>
    ''' Steps run in a fixed order: read the date range, read the company details, run four
    ''' aggregate queries into local totals, then fill the template, save and open it. Totals stay 0
    ''' when a query returns no row or a null sum, so periods without activity show 0 rather than
    ''' blank.
    ''' </summary>
    Sub vat_forms()
        Dim i, j As Integer
        Dim address As String = ""
        Dim company As String = ""
        Dim dls As String
        Dim am As accountcls
        Dim dr As OleDbDataReader

        Dim interstate_sales_amt, discount As Decimal
        Dim purchasevat_0, purchase_amt_0 As Decimal
        Dim interstate_purchase_amt As Decimal = 0.0
        Dim purchasevat_4 As Decimal = 0.0
        Dim purchasevat_12_5 As Decimal = 0.0
        Dim purchase_amt_4 As Decimal = 0.0
        Dim purchase_amt_12_5 As Decimal = 0.0

        Dim interstate_salesvat, salesvat_4 As Decimal
        Dim salesvat_0, salesvat_12_5 As Decimal
        Dim sales_amt_0 As Decimal
        Dim sales_amt_4 As Decimal = 0.0
        Dim sales_amt_12_5 As Decimal = 0.0

        ' The dialog is modal, so its dates are read only after it closes; both bounds are
        ' inclusive in the queries below.
        Dim f As New frmdtrange
        f.ShowDialog()
        Dim fdt As Date = f.dtfrom.Value
        Dim tdt As Date = f.dtto.Value
        f = Nothing

        address = ""
        dls = ""
        Dim tin As String = ""

        ' Only the first row of the company table is used; null columns leave their strings as
        ' initialised.
        am = New accountcls
        dr = am.selectsql("select * from company")
        If dr.Read = True Then
            If Not IsDBNull(dr("name")) Then company = dr("name")
            If Not IsDBNull(dr("address1")) Then address = dr("address1")
            If Not IsDBNull(dr("address2")) Then address = address & ", " & dr("address2")
            If Not IsDBNull(dr("address3")) Then address = address & ", " & dr("address3")
            If Not IsDBNull(dr("phone")) Then dls = dr("phone")
            If Not IsDBNull(dr("tin_no")) Then tin = dr("tin_no")

        End If
        dr.Close()
        dr = Nothing
        am = Nothing
        Dim ac As New accountcls
        ' Dates are embedded as OLE Automation serial numbers for comparison with bill_dt; a bound
        ' carrying a time of day becomes fractional, e.g. noon adds .5 to the day's serial. This
        ' query sums interstate purchases of type 'P' across all rates as one amount.
        dr = ac.selectsql("SELECT sum(purchase_invoice.vat_amt) AS vat_amt, sum(purchase_invoice.qty*purchase_invoice.rate) AS amount FROM (purchase_invoice INNER JOIN purchase_details ON (purchase_invoice.type=purchase_details.type) AND (purchase_invoice.head=purchase_details.head) AND (purchase_invoice.bill_no=purchase_details.bill_no)) INNER JOIN heads ON purchase_invoice.head=heads.head WHERE heads.interstate_party=true and purchase_invoice.type='P' and (purchase_invoice.bill_dt between " & fdt.ToOADate & " and " & tdt.ToOADate & ")")
        If dr.Read Then
            If Not IsDBNull(dr("amount")) Then
                interstate_purchase_amt = dr("amount")
            End If
        End If
        dr.Close()

        ' Non-interstate purchases grouped by vat_per, so each rate comes back as one row. Rates 4
        ' and 12.5 fill their own totals, rate 0 is added on, and rows with any other rate are
        ' counted in no total.
        dr = ac.selectsql("SELECT DISTINCT purchase_invoice.vat_per, sum(purchase_invoice.vat_amt) AS vat_amt, sum(purchase_invoice.rate*purchase_invoice.qty) AS amount FROM (purchase_invoice INNER JOIN purchase_details ON (purchase_invoice.bill_no=purchase_details.bill_no) AND (purchase_invoice.head=purchase_details.head) AND (purchase_invoice.type=purchase_details.type)) INNER JOIN heads ON purchase_invoice.head=heads.head  WHERE heads.interstate_party=false and (purchase_invoice.bill_dt between " & fdt.ToOADate & " and " & tdt.ToOADate & " ) and purchase_invoice.type='P' GROUP BY purchase_invoice.vat_per ")
        Do While dr.Read
            If Not IsDBNull(dr("amount")) Then
                If dr("vat_per") = 4 Then
                    purchasevat_4 = dr("vat_amt")
                    purchase_amt_4 = dr("amount")
                End If
                If dr("vat_per") = 12.5 Then
                    purchasevat_12_5 = dr("vat_amt")
                    purchase_amt_12_5 = dr("amount")
                End If
                If dr("vat_per") = 0 Then
                    purchasevat_0 = purchasevat_0 + dr("vat_amt")
                    purchase_amt_0 = purchase_amt_0 + dr("amount")
                End If
            End If
        Loop
        dr.Close()

        ' Interstate sales net of discount, where amount is the summed qty*rate and discount the
        ' summed qty*discount. Format with "n" rounds to two places before the text is converted
        ' back to Decimal, e.g. amount 950.456 with discount 0 gives "950.46" and then 950.46.
        dr = ac.selectsql("SELECT sum(sales_invoice.vat_amt) AS vat_amt, sum(sales_invoice.qty*sales_invoice.rate) AS amount, sum(sales_invoice.qty*sales_invoice.discount) AS discount FROM (sales_invoice INNER JOIN sales_details ON (sales_invoice.type=sales_details.type) AND (sales_invoice.bill_no=sales_details.bill_no)) INNER JOIN heads ON sales_details.head=heads.head  WHERE heads.interstate_party=true and (sales_invoice.bill_dt between " & fdt.ToOADate & " and " & tdt.ToOADate & ") and sales_invoice.type='S'")
        If dr.Read Then
            discount = 0.0
            If Not IsDBNull(dr("discount")) Then discount = dr("discount")
            If Not IsDBNull(dr("amount")) Then
                interstate_sales_amt = Format(dr("amount") - discount, "n")
                interstate_salesvat = Format(dr("vat_amt"), "n")
            End If
        End If
        dr.Close()

        ' Non-interstate sales split by vat_per as for purchases; these per-rate amounts are
        ' qty*rate with no discount subtracted, unlike the interstate figure.
        dr = ac.selectsql("SELECT DISTINCT sales_invoice.vat_per, sum(sales_invoice.vat_amt) AS vat_amt, sum(sales_invoice.rate*sales_invoice.qty) AS amount, sum(sales_invoice.discount*sales_invoice.qty) AS discount FROM (sales_invoice INNER JOIN sales_details ON (sales_invoice.type=sales_details.type) AND (sales_invoice.bill_no=sales_details.bill_no)) INNER JOIN heads ON sales_details.head=heads.head WHERE heads.interstate_party=false and (sales_invoice.bill_dt between  " & fdt.ToOADate & " and " & tdt.ToOADate & ") and sales_invoice.type='S' GROUP BY sales_invoice.vat_per ")
        Do While dr.Read
            If Not IsDBNull(dr("amount")) Then
                If dr("vat_per") = 4 Then
                    salesvat_4 = dr("vat_amt")
                    sales_amt_4 = dr("amount")
                End If
                If dr("vat_per") = 12.5 Then
                    salesvat_12_5 = dr("vat_amt")
                    sales_amt_12_5 = dr("amount")
                End If
                If dr("vat_per") = 0 Then
                    salesvat_0 = salesvat_0 + dr("vat_amt")
                    sales_amt_0 = sales_amt_0 + dr("amount")
                End If

            End If
        Loop
        dr.Close()

        ' The template is copied so it stays untouched; True overwrites the output of a previous
        ' run. Both names are relative to the current directory.
        File.Copy("Vat Forms.xls", "Vat_Computation.xls", True)
        Dim book As New C1XLBook
        Dim cel As XLCell
        book.Load("Vat_Computation.xls")
        Dim sheet As XLSheet = book.Sheets(0)

        ' Scans rows 0 to 36 and columns 0 to 7 of the first sheet, replacing each placeholder
        ' text with a value; placeholders outside that block stay as they are. The checks are
        ' chained on the same cell, but a replaced value is number or date text and matches no
        ' later placeholder.
        For i = 0 To 36
            For j = 0 To 7

                cel = sheet.Item(i, j)
                If cel.Value = "From: [FROMDATE] To: [TODATE]" Then
                    cel.Value = "From: " & fdt.ToShortDateString & " To: " & tdt.ToShortDateString
                End If
                If cel.Value = "[DEALERSVATNO]" Then
                    cel.Value = Trim(tin)
                End If
                If cel.Value = "[NAMEADDRESS]" Then
                    cel.Value = Trim(company) & " " & Trim(address)
                End If
                If cel.Value = "[9]" Then
                    cel.Value = ""
                End If
                If cel.Value = "[10]" Then
                    cel.Value = CStr(purchase_amt_4)
                End If
                If cel.Value = "[24]" Then
                    cel.Value = CStr(purchasevat_4)
                End If
                If cel.Value = "[11]" Then
                    cel.Value = CStr(purchase_amt_12_5)
                End If
                If cel.Value = "[25]" Then
                    cel.Value = CStr(purchasevat_12_5)
                End If
                If cel.Value = "[12]" Then
                    cel.Value = CStr(purchase_amt_0)
                End If
                If cel.Value = "[26]" Then
                    cel.Value = CStr(purchasevat_0)
                End If
                If cel.Value = "[13]" Then
                    cel.Value = CStr(interstate_purchase_amt)
                End If
                If cel.Value = "[14]" Then
                    cel.Value = "0.00"
                End If
                If cel.Value = "[15]" Then
                    cel.Value = "0.00"
                End If
                ' [16] adds all four purchase amounts, while [27] below adds only the three
                ' non-interstate purchase VAT figures; [22] and [8] add all four sales figures
                ' including interstate.
                If cel.Value = "[16]" Then
                    cel.Value = CStr(purchase_amt_4 + purchase_amt_12_5 + purchase_amt_0 + interstate_purchase_amt)
                End If
                If cel.Value = "[17]" Then
                    cel.Value = "0.00"
                End If

                If cel.Value = "[27]" Then
                    cel.Value = CStr(purchasevat_4 + purchasevat_12_5 + purchasevat_0)
                End If

                If cel.Value = "[1]" Then
                    cel.Value = CStr(sales_amt_4)

                End If
                If cel.Value = "[18]" Then
                    cel.Value = CStr(salesvat_4)

                End If
                If cel.Value = "[2]" Then
                    cel.Value = CStr(sales_amt_12_5)

                End If
                If cel.Value = "[19]" Then
                    cel.Value = CStr(salesvat_12_5)

                End If
                If cel.Value = "[3]" Then
                    cel.Value = CStr(sales_amt_0)

                End If
                If cel.Value = "[20]" Then
                    cel.Value = CStr(salesvat_0)
                End If
                If cel.Value = "[4]" Then
                    cel.Value = CStr(interstate_sales_amt)
                End If
                If cel.Value = "[21]" Then
                    cel.Value = CStr(interstate_salesvat)
                End If
                ' These placeholders, like [14], [15] and [17], are written as 0.00.
                If cel.Value = "[5]" Or cel.Value = "[6]" Or cel.Value = "[7]" Or cel.Value = "[23]" Or cel.Value = "[28]" Or cel.Value = "[29]" Or cel.Value = "[30]" Or cel.Value = "[31]" Or cel.Value = "[32]" Or cel.Value = "[33]" Or cel.Value = "[34]" Then
                    cel.Value = "0.00"
                End If
                If cel.Value = "[22]" Then
                    cel.Value = CStr(salesvat_4 + salesvat_12_5 + salesvat_0 + interstate_salesvat)
                End If
                If cel.Value = "[8]" Then
                    cel.Value = CStr(sales_amt_4 + sales_amt_12_5 + sales_amt_0 + interstate_sales_amt)
                End If
                ' Takes the difference of the cells at rows 18 and 26 in column 4 as they stand at
                ' this point in the row-by-row scan; Val reads the leading number of each text and
                ' gives 0 when there is none.
                If cel.Value = "[35]" Then
                    cel.Value = CStr(Val(sheet.Item(18, 4).Value) - Val(sheet.Item(26, 4).Value))
                End If
            Next
        Next
        ' Saved under the startup folder, then opened with whatever program is associated with
        ' .xls files; if none can start, a message box is shown instead of an error.
        book.Save(Application.StartupPath & "\Vat_Computation.xls")
        Try
            Process.Start(Application.StartupPath & "\Vat_Computation.xls")
        Catch ex As Exception
            MsgBox("Excel/ExcelViewer or associated file not found to view Vat_Computation.xls File", , "Can't Open file")

        End Try

    End Sub

    ''' <summary>
    ''' Handles both Enter and Activated so the date label is refreshed each time the form regains
    ''' focus, in the long date pattern of the current culture.
    ''' </summary>
    Private Sub frmreport_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter, MyBase.Activated
        lbltoday.Text = Format(Now, "Long Date")
    End Sub
    Private Sub flexgrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles flexgrid.DoubleClick
        accept()
    End Sub

    ''' <summary>
    ''' Pressing Enter in the grid acts like a double-click on the current row.
    ''' </summary>
    Private Sub flexgrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles flexgrid.KeyPress
        If e.KeyChar = ControlChars.Cr Then accept()
    End Sub


End Class
