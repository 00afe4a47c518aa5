' Builds a VAT summary grid for a chosen date range, prints it, and opens a detailed VAT report
' for a chosen row. The preview button clears the grid and runs four extract routines in a fixed
' order. Each one appends a section: two bold heading rows, one inter-state aggregate line, one
' line per VAT rate for the other parties, then a bold total and a blank spacer. In every row,
' column 0 holds the label, 1 the amount, 2 the VAT and 3 a section code (P, PR, S or C). Accept
' passes that code and the two picker dates to the detail form. The print path reads the company
' record and renders it above the grid as it currently stands.
Imports C1.C1PrintDocument
Imports C1.Win.C1FlexGrid
Imports System.Data.OleDb
Public Class frmvatsummary_repo

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region
    ''' <summary>
    ''' Start and end dates may be equal, but a start after the end is rejected before anything is
    ''' cleared. Setting the row count to 1 keeps only the first row, so each run rebuilds the grid
    ''' instead of appending to the last one. The order of the four calls fixes the order of the
    ''' sections on screen and in print.
    ''' </summary>
    Private Sub btnpreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpreview.Click
        If dtb.Value > dte.Value Then
            MsgBox("Please Check The Date ", MsgBoxStyle.Question, "Message")
            Exit Sub
        End If
        flex.Rows.Count = 1
        extract_purchase()
        extract_purchase_ret()
        extract_sales()
        extract_sales_ret()
    End Sub

    ''' <summary>
    ''' Handles both Enter and Activated, so the date label and setdtperiod on both pickers run
    ''' again each time the form regains focus, not only when it is first shown.
    ''' </summary>
    Private Sub frmcashbook_repo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter, MyBase.Activated
        lbltoday.Text = Format(Now, "Long Date")
        setdtperiod(dte)
        setdtperiod(dtb)

    End Sub

    ''' <summary>
    ''' Load fires before the first Activated event, so these default dates are already in the
    ''' pickers when the Enter handler first runs.
    ''' </summary>
    Private Sub frmcashbook_repo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtb.Value = fyear
        dte.Value = login_date


    End Sub
    ''' <summary>
    ''' Appends the purchase section (type 'P' invoices) with the code P in column 3 of every row it
    ''' writes. It removes the whole section again when there is nothing to total.
    ''' </summary>
    Private Sub extract_purchase()

        Dim ao As accountcls
        Dim ro As OleDbDataReader
        Dim ptotal As Decimal = 0
        Dim pvat As Decimal = 0
        ao = New accountcls
        ' The row count is taken before either heading row is added, so resetting to it later
        ' removes both headings and any lines added after them.
        Dim heading As Integer = flex.Rows.Count
        flex.Rows.Add()
        flex.Item(flex.Rows.Count - 1, 0) = "Purchase"
        flex.Item(flex.Rows.Count - 1, 3) = "P"
        flex.Rows(flex.Rows.Count - 1).StyleNew.Font = New Font("Tahoma", 10, FontStyle.Bold)
        flex.Rows.Add()
        flex.Item(flex.Rows.Count - 1, 0) = "A. Input Tax"
        flex.Item(flex.Rows.Count - 1, 3) = "P"

        flex.Rows(flex.Rows.Count - 1).StyleNew.Font = New Font("Tahoma", 10, FontStyle.Bold)
        ' An aggregate without GROUP BY always returns exactly one row, even when nothing matches.
        ' In that case the sums are NULL, which is why amount is checked for DBNull rather than
        ' relying on Read. The dates are inlined as OLE Automation numbers with any time-of-day
        ' fraction kept, and BETWEEN includes both ends.
        ro = ao.selectsql( _
        "SELECT sum(purchase_invoice.vat_amt) AS vat_amt, sum(purchase_invoice.qty*purchase_invoice.lc) AS amount " & _
        "FROM (purchase_invoice INNER JOIN purchase_details ON (purchase_invoice.type=purchase_details.type) AND (purchase_invoice.head=purchase_details.head) AND (purchase_invoice.bill_no=purchase_details.bill_no)) INNER JOIN heads ON purchase_invoice.head=heads.head " & _
        "WHERE heads.interstate_party=true and purchase_invoice.type='P' and (purchase_invoice.bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & ")")
        If ro.Read Then
            If Not IsDBNull(ro("amount")) Then
                flex.Rows.Add()
                flex.Item(flex.Rows.Count - 1, 0) = "         Inter-State Purchase"
                flex.Item(flex.Rows.Count - 1, 1) = Format(ro("amount"), "n")
                flex.Item(flex.Rows.Count - 1, 2) = Format(ro("vat_amt"), "n")
                flex.Item(flex.Rows.Count - 1, 3) = "P"
                ' Assigned rather than added, because this inter-state line is the first
                ' contribution to the section totals.
                ptotal = ro("amount")
                pvat = ro("vat_amt")

            End If
        End If
        ' Closed before ro is reassigned, so the first reader is not left open while the second
        ' query runs.
        ro.Close()
        ' Non-inter-state purchases, grouped so each distinct vat_per yields one row. An empty
        ' result skips the loop entirely.
        ro = ao.selectsql( _
        "SELECT DISTINCT purchase_invoice.vat_per, sum(purchase_invoice.vat_amt) AS vat_amt, sum(purchase_invoice.lc*purchase_invoice.qty) AS amount " & _
        "FROM (purchase_invoice INNER JOIN purchase_details ON (purchase_invoice.bill_no=purchase_details.bill_no) AND (purchase_invoice.head=purchase_details.head) AND (purchase_invoice.type=purchase_details.type)) INNER JOIN heads ON purchase_invoice.head=heads.head " & _
        " WHERE heads.interstate_party=false and (purchase_invoice.bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " ) and purchase_invoice.type='P' GROUP BY purchase_invoice.vat_per ")


        While ro.Read
            If Not IsDBNull(ro("amount")) Then
                flex.Rows.Add()
                ' The rate is concatenated as stored, so a vat_per of 12.5 gives the label "Input
                ' VAT @ 12.5".
                flex.Item(flex.Rows.Count - 1, 0) = "         Input VAT @ " & ro("vat_per")
                flex.Item(flex.Rows.Count - 1, 1) = Format(ro("amount"), "n")
                flex.Item(flex.Rows.Count - 1, 2) = Format(ro("vat_amt"), "n")
                flex.Item(flex.Rows.Count - 1, 3) = "P"
                ' Running totals across the inter-state line and every rate line. For example,
                ' inter-state 1,000 with VAT 20, plus rates 5,000/250 and 2,000/250, gives ptotal
                ' 8,000 and pvat 520.
                ptotal = ptotal + ro("amount")
                pvat = pvat + ro("vat_amt")

            End If


        End While
        ' A total of zero or less leaves no total row, and the section (its two headings and any
        ' lines) is removed.
        If ptotal > 0 Then
            ' The total row is followed by an empty row that separates this section from the next
            ' one.
            flex.Rows.Add()
            flex.Item(flex.Rows.Count - 1, 0) = "                 Total Input Tax"
            flex.Item(flex.Rows.Count - 1, 1) = Format(ptotal, "n")
            flex.Item(flex.Rows.Count - 1, 2) = Format(pvat, "n")
            flex.Item(flex.Rows.Count - 1, 3) = "P"
            flex.Rows(flex.Rows.Count - 1).StyleNew.Font = New Font("Tahoma", 10, FontStyle.Bold)
            flex.Rows.Add()
        Else
            flex.Rows.Count = heading
        End If

        ' This closes the second reader. Both readers are closed on every path, including the
        ' rollback branch.
        ro.Close()
        ro = Nothing
        ao = Nothing
    End Sub
    ''' <summary>
    ''' Follows the same steps as extract_purchase but for type 'R' purchase invoices. It writes the
    ''' code PR and the "Output Tax" labels.
    ''' </summary>
    Private Sub extract_purchase_ret()
        Dim ao As accountcls
        Dim ro As OleDbDataReader
        Dim ptotal As Decimal = 0
        Dim pvat As Decimal = 0
        ao = New accountcls
        Dim heading As Integer = flex.Rows.Count
        flex.Rows.Add()
        flex.Item(flex.Rows.Count - 1, 0) = "Purchase Return"
        flex.Item(flex.Rows.Count - 1, 3) = "PR"
        flex.Rows(flex.Rows.Count - 1).StyleNew.Font = New Font("Tahoma", 10, FontStyle.Bold)
        flex.Rows.Add()
        flex.Item(flex.Rows.Count - 1, 0) = "B. Output Tax"
        flex.Item(flex.Rows.Count - 1, 3) = "PR"
        flex.Rows(flex.Rows.Count - 1).StyleNew.Font = New Font("Tahoma", 10, FontStyle.Bold)

        ' Single aggregate row for inter-state purchase returns. The sums are NULL when nothing
        ' falls in the range.
        ro = ao.selectsql( _
        "SELECT sum(purchase_invoice.vat_amt) AS vat_amt, sum(purchase_invoice.qty*purchase_invoice.lc) AS amount " & _
        "FROM (purchase_invoice INNER JOIN purchase_details ON (purchase_invoice.type=purchase_details.type) AND (purchase_invoice.head=purchase_details.head) AND (purchase_invoice.bill_no=purchase_details.bill_no)) INNER JOIN heads ON purchase_invoice.head=heads.head " & _
        "WHERE heads.interstate_party=true and purchase_invoice.type='R' and (purchase_invoice.bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & ")")
        If ro.Read Then
            If Not IsDBNull(ro("amount")) Then
                flex.Rows.Add()
                flex.Item(flex.Rows.Count - 1, 0) = "         Inter-State Purchase"
                flex.Item(flex.Rows.Count - 1, 1) = Format(ro("amount"), "n")
                flex.Item(flex.Rows.Count - 1, 2) = Format(ro("vat_amt"), "n")
                flex.Item(flex.Rows.Count - 1, 3) = "PR"
                ptotal = ro("amount")
                pvat = ro("vat_amt")

            End If
        End If
        ro.Close()
        ' One row per VAT rate for returns from non-inter-state parties.
        ro = ao.selectsql( _
        "SELECT DISTINCT purchase_invoice.vat_per, sum(purchase_invoice.vat_amt) AS vat_amt, sum(purchase_invoice.lc*purchase_invoice.qty) AS amount " & _
        "FROM (purchase_invoice INNER JOIN purchase_details ON (purchase_invoice.bill_no=purchase_details.bill_no) AND (purchase_invoice.head=purchase_details.head) AND (purchase_invoice.type=purchase_details.type)) INNER JOIN heads ON purchase_invoice.head=heads.head " & _
        " WHERE heads.interstate_party=false and (purchase_invoice.bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & " ) and purchase_invoice.type='R' GROUP BY purchase_invoice.vat_per ")


        While ro.Read
            If Not IsDBNull(ro("amount")) Then
                flex.Rows.Add()
                flex.Item(flex.Rows.Count - 1, 0) = "         Output VAT @ " & ro("vat_per")
                flex.Item(flex.Rows.Count - 1, 1) = Format(ro("amount"), "n")
                flex.Item(flex.Rows.Count - 1, 2) = Format(ro("vat_amt"), "n")
                flex.Item(flex.Rows.Count - 1, 3) = "PR"
                ptotal = ptotal + ro("amount")
                pvat = pvat + ro("vat_amt")
            End If

        End While
        ' If ptotal is zero or less, the Else branch removes this section's two headings along
        ' with any lines.
        If ptotal > 0 Then
            flex.Rows.Add()
            flex.Item(flex.Rows.Count - 1, 0) = "                 Total Output Tax"
            flex.Item(flex.Rows.Count - 1, 1) = Format(ptotal, "n")
            flex.Item(flex.Rows.Count - 1, 2) = Format(pvat, "n")
            flex.Item(flex.Rows.Count - 1, 3) = "PR"
            flex.Rows(flex.Rows.Count - 1).StyleNew.Font = New Font("Tahoma", 10, FontStyle.Bold)
            flex.Rows.Add()
        Else
            flex.Rows.Count = heading
        End If

        ro.Close()
        ro = Nothing
        ao = Nothing
    End Sub
    ''' <summary>
    ''' Appends the sales section (type 'S') with code S. Unlike the purchase routines, the party
    ''' comes from sales_details.head, and each amount is shown net of qty times discount.
    ''' </summary>
    Private Sub extract_sales()

        Dim ao As accountcls
        Dim ro As OleDbDataReader
        Dim ptotal As Decimal = 0
        Dim pvat As Decimal = 0
        Dim discount As Decimal = 0
        ao = New accountcls
        Dim heading As Integer = flex.Rows.Count
        flex.Rows.Add()
        flex.Item(flex.Rows.Count - 1, 0) = "Sales"
        flex.Item(flex.Rows.Count - 1, 3) = "S"
        flex.Rows(flex.Rows.Count - 1).StyleNew.Font = New Font("Tahoma", 10, FontStyle.Bold)
        flex.Rows.Add()
        flex.Item(flex.Rows.Count - 1, 0) = "C. Output Tax"
        flex.Item(flex.Rows.Count - 1, 3) = "S"
        flex.Rows(flex.Rows.Count - 1).StyleNew.Font = New Font("Tahoma", 10, FontStyle.Bold)
        ' Discount is summed alongside the gross amount so it can be subtracted in code. For
        ' example, a gross of 10,000 with a discount of 400 is shown as 9,600.
        ro = ao.selectsql( _
        "SELECT sum(sales_invoice.vat_amt) AS vat_amt, sum(sales_invoice.qty*sales_invoice.rate) AS amount, sum(sales_invoice.qty*sales_invoice.discount) AS discount " & _
        "FROM (sales_invoice INNER JOIN sales_details ON (sales_invoice.type=sales_details.type) AND (sales_invoice.bill_no=sales_details.bill_no)) INNER JOIN heads ON sales_details.head=heads.head  " & _
        "WHERE heads.interstate_party=true and (sales_invoice.bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & ") and sales_invoice.type='S'")
        If ro.Read Then
            ' Reset before the NULL check, so a NULL discount counts as zero instead of keeping an
            ' earlier value.
            discount = 0
            If Not IsDBNull(ro("discount")) Then
                discount = ro("discount")

            End If
            If Not IsDBNull(ro("amount")) Then
                flex.Rows.Add()
                flex.Item(flex.Rows.Count - 1, 3) = "S"
                flex.Item(flex.Rows.Count - 1, 0) = "         Inter-State Sales"
                flex.Item(flex.Rows.Count - 1, 1) = Format(ro("amount") - discount, "n")
                flex.Item(flex.Rows.Count - 1, 2) = Format(ro("vat_amt"), "n")
                ' The section total starts from the net inter-state figure, not the gross one.
                ptotal = ro("amount") - discount
                pvat = ro("vat_amt")

            End If
        End If
        ro.Close()
        ro = ao.selectsql( _
        "SELECT DISTINCT sales_invoice.vat_per, sum(sales_invoice.vat_amt) AS vat_amt, sum(sales_invoice.rate*sales_invoice.qty) AS amount, sum(sales_invoice.discount*sales_invoice.qty) AS discount " & _
        "FROM (sales_invoice INNER JOIN sales_details ON (sales_invoice.type=sales_details.type) AND (sales_invoice.bill_no=sales_details.bill_no)) INNER JOIN heads ON sales_details.head=heads.head " & _
        "WHERE heads.interstate_party=false and (sales_invoice.bill_dt between  " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & ") and sales_invoice.type='S' GROUP BY sales_invoice.vat_per ")


        While ro.Read
            ' Reset on every rate row, so one group's discount never carries into the next group
            ' when that group's discount is NULL.
            discount = 0
            If Not IsDBNull(ro("discount")) Then
                discount = ro("discount")

            End If

            If Not IsDBNull(ro("amount")) Then
                flex.Rows.Add()
                flex.Item(flex.Rows.Count - 1, 3) = "S"
                flex.Item(flex.Rows.Count - 1, 0) = "         Output VAT @ " & ro("vat_per")
                flex.Item(flex.Rows.Count - 1, 1) = Format(ro("amount") - discount, "n")
                flex.Item(flex.Rows.Count - 1, 2) = Format(ro("vat_amt"), "n")
                ' Adds the net amount for the rate. For example, a running total of 9,600 plus a
                ' gross of 3,000 less a discount of 100 gives 12,500.
                ptotal = ptotal + ro("amount") - discount
                pvat = pvat + ro("vat_amt")


            End If
        End While
        ' The test uses the net total, so a section whose discounts equal or exceed its gross
        ' amounts is removed along with its headings.
        If ptotal > 0 Then
            flex.Rows.Add()
            flex.Item(flex.Rows.Count - 1, 0) = "                 Total Output Tax"
            flex.Item(flex.Rows.Count - 1, 1) = Format(ptotal, "n")
            flex.Item(flex.Rows.Count - 1, 2) = Format(pvat, "n")
            flex.Item(flex.Rows.Count - 1, 3) = "S"
            flex.Rows(flex.Rows.Count - 1).StyleNew.Font = New Font("Tahoma", 10, FontStyle.Bold)
            flex.Rows.Add()
        Else
            flex.Rows.Count = heading
        End If


        ro.Close()
        ro = Nothing
        ao = Nothing
    End Sub
    ''' <summary>
    ''' Follows the same steps as extract_sales but for type 'C' sales invoices. It writes the code
    ''' C under the "Credit Note" and "D. Input Tax" headings.
    ''' </summary>
    Private Sub extract_sales_ret()

        Dim ao As accountcls
        Dim ro As OleDbDataReader
        Dim ptotal As Decimal = 0
        Dim pvat As Decimal = 0
        Dim discount As Decimal = 0

        ao = New accountcls
        Dim heading As Integer = flex.Rows.Count
        flex.Rows.Add()
        flex.Item(flex.Rows.Count - 1, 0) = "Credit Note"
        flex.Item(flex.Rows.Count - 1, 3) = "C"
        flex.Rows(flex.Rows.Count - 1).StyleNew.Font = New Font("Tahoma", 10, FontStyle.Bold)
        flex.Rows.Add()
        flex.Item(flex.Rows.Count - 1, 0) = "D. Input Tax"
        flex.Item(flex.Rows.Count - 1, 3) = "C"
        flex.Rows(flex.Rows.Count - 1).StyleNew.Font = New Font("Tahoma", 10, FontStyle.Bold)
        ' Single aggregate row for inter-state credit notes, with amount, VAT and discount all
        ' NULL when nothing matches.
        ro = ao.selectsql( _
        "SELECT sum(sales_invoice.vat_amt) AS vat_amt, sum(sales_invoice.qty*sales_invoice.rate) AS amount, sum(sales_invoice.qty*sales_invoice.discount) AS discount " & _
        "FROM (sales_invoice INNER JOIN sales_details ON (sales_invoice.type=sales_details.type) AND (sales_invoice.bill_no=sales_details.bill_no)) INNER JOIN heads ON sales_details.head=heads.head  " & _
        "WHERE heads.interstate_party=true and (sales_invoice.bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & ") and sales_invoice.type='C'")
        If ro.Read Then
            discount = 0
            If Not IsDBNull(ro("discount")) Then
                discount = ro("discount")

            End If
            If Not IsDBNull(ro("amount")) Then
                flex.Rows.Add()
                flex.Item(flex.Rows.Count - 1, 3) = "C"
                flex.Item(flex.Rows.Count - 1, 0) = "         Inter-State Credit Note"
                flex.Item(flex.Rows.Count - 1, 1) = Format(ro("amount") - discount, "n")
                flex.Item(flex.Rows.Count - 1, 2) = Format(ro("vat_amt"), "n")
                ptotal = ro("amount") - discount
                pvat = ro("vat_amt")

            End If
        End If
        ro.Close()
        ro = ao.selectsql( _
        "SELECT DISTINCT sales_invoice.vat_per, sum(sales_invoice.vat_amt) AS vat_amt, sum(sales_invoice.rate*sales_invoice.qty) AS amount, sum(sales_invoice.discount*sales_invoice.qty) AS discount " & _
        "FROM (sales_invoice INNER JOIN sales_details ON (sales_invoice.type=sales_details.type) AND (sales_invoice.bill_no=sales_details.bill_no)) INNER JOIN heads ON sales_details.head=heads.head " & _
        "WHERE heads.interstate_party=false and (sales_invoice.bill_dt between  " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate & ") and sales_invoice.type='C' GROUP BY sales_invoice.vat_per ")


        While ro.Read
            ' Cleared per group for the same reason as in extract_sales, so a NULL discount means
            ' zero.
            discount = 0
            If Not IsDBNull(ro("discount")) Then
                discount = ro("discount")

            End If

            If Not IsDBNull(ro("amount")) Then
                flex.Rows.Add()
                flex.Item(flex.Rows.Count - 1, 3) = "C"
                flex.Item(flex.Rows.Count - 1, 0) = "         Input VAT @ " & ro("vat_per")
                flex.Item(flex.Rows.Count - 1, 1) = Format(ro("amount") - discount, "n")
                flex.Item(flex.Rows.Count - 1, 2) = Format(ro("vat_amt"), "n")
                ptotal = ptotal + ro("amount") - discount
                pvat = pvat + ro("vat_amt")

            End If
        End While
        ' A total row is added only for a positive net total. Otherwise the grid is cut back to
        ' its size before this section.
        If ptotal > 0 Then
            flex.Rows.Add()
            flex.Item(flex.Rows.Count - 1, 0) = "                 Total Input Tax"
            flex.Item(flex.Rows.Count - 1, 1) = Format(ptotal, "n")
            flex.Item(flex.Rows.Count - 1, 2) = Format(pvat, "n")
            flex.Item(flex.Rows.Count - 1, 3) = "C"
            flex.Rows(flex.Rows.Count - 1).StyleNew.Font = New Font("Tahoma", 10, FontStyle.Bold)
            flex.Rows.Add()
        Else
            flex.Rows.Count = heading
        End If


        ro.Close()
        ro = Nothing
        ao = Nothing

    End Sub

    ''' <summary>
    ''' print_repo ends in a modal ShowDialog, so the status window stays open until the preview
    ''' window is closed.
    ''' </summary>
    Private Sub Menupreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menupreview.Click
        Dim frmstat As frmStatus
        frmstat = New frmStatus
        frmstat.Show("Please Wait Opening Report")
        print_repo()
        frmstat.Close()
        frmstat = Nothing

    End Sub
    ''' <summary>
    ''' Renders the grid exactly as it currently stands, so it prints whatever the last preview
    ''' built, or only the first row if no preview has been run. Only the first row of company is
    ''' read.
    ''' </summary>
    Private Sub print_repo()

        Dim ac As accountcls
        Dim co_name As String = ""
        Dim add1 As String = ""
        Dim tin As String = ""
        Dim rd As OleDbDataReader
        Dim phone As String = ""
        Dim title As String = ""
        ac = New accountcls
        rd = ac.selectsql("select * from company")
        If rd.Read Then
            If Not IsDBNull(rd("name")) Then co_name = rd("name")
            If Not IsDBNull(rd("address1")) Then add1 = rd("address1")
            ' Address parts are joined with ", ". If address1 is NULL and address2 is not, the
            ' line starts with the separator.
            If Not IsDBNull(rd("address2")) Then add1 = add1 & ", " & rd("address2")
            If Not IsDBNull(rd("address3")) Then add1 = add1 & ", " & rd("address3")


            If Not IsDBNull(rd("phone")) Then phone = rd("phone")
            If Not IsDBNull(rd("tin_no")) Then tin = rd("tin_no")

        End If
        rd.Close()
        rd = Nothing
        ac = Nothing
        ' The dates are converted with the default Date-to-String conversion, so their format
        ' follows the current culture.
        title = "Vat Summary Between " & dtb.Value & " ,  " & dte.Value

        Dim frmpre As frmpreview
        frmpre = New frmpreview
        With frmpre.C1PrintDoc
            ' The page number text is placed bottom-right in a 5 mm header. The footer is given
            ' zero height so it takes no space.
            With .PageHeader
                .RenderText.Style.TextAlignHorz = AlignHorzEnum.Far
                .RenderText.Style.TextAlignVert = AlignVertEnum.Bottom
                .RenderText.Text = "Page [@@PageNo@@] of [@@PageCount@@]"
                .HeightStr = "5mm"
                .Style.Font = New Font("Tahoma", 12, FontStyle.Regular)
            End With

            With .PageFooter
                .Height = 0
            End With

        End With
        ' Blocks are rendered in order between StartDoc and EndDoc: company name, address, a blank
        ' line, the title, two blank lines, then the grid itself.
        frmpre.C1PrintDoc.StartDoc()
        frmpre.C1PrintDoc.Style.TextAlignHorz = AlignHorzEnum.Center
        frmpre.C1PrintDoc.RenderBlockText(co_name)
        frmpre.C1PrintDoc.RenderBlockText(add1)
        frmpre.C1PrintDoc.RenderBlockText("")
        frmpre.C1PrintDoc.RenderBlockText(title)
        frmpre.C1PrintDoc.RenderBlockText("")
        frmpre.C1PrintDoc.RenderBlockText("")
        frmpre.C1PrintDoc.RenderBlockC1Printable(flex)
        frmpre.C1PrintDoc.EndDoc()
        ' The document is attached only after EndDoc has finished, and the viewer opens on the
        ' first page (index 0).
        frmpre.C1preview.Document = frmpre.C1PrintDoc
        frmpre.C1preview.StartPage = 0
        frmpre.C1preview.Focus()
        frmpre.ShowDialog()
        ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is disposed
        ' explicitly here.
        frmpre.Dispose()

    End Sub
    ''' <summary>
    ''' Rows 0 and 1 are excluded, and every other selected row passes its column 3 code with both
    ''' dates to the detail form. Blank spacer rows carry no code, so choosing one passes an empty
    ''' cell value.
    ''' </summary>
    Public Sub Accept()
        If flex.Row > 1 Then
            openform(frm_main.frm_vat_repo)
            frm_main.frm_vat_repo.set_date(dtb.Value, dte.Value, flex.Item(flex.Row, 3))
        End If
    End Sub


    ''' <summary>
    ''' Double-clicking a grid row opens the detail report through Accept.
    ''' </summary>
    Private Sub flex_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles flex.DoubleClick
        Accept()

    End Sub

    Private Sub flex_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles flex.KeyPress
        ' Only the Enter key (a carriage return) triggers Accept. Other keys are ignored here.
        If e.KeyChar = ControlChars.Cr Then
            Accept()
        End If

    End Sub
End Class
