''' <summary>
''' Builds a VAT summary grid for purchase, purchase-return, sales or sales-return bills dated
''' within the chosen range, and appends a totals row. btnextract_Click checks the range and calls
''' extract_purchase or extract_sales, depending on the checked option. Those methods fill one flex
''' row per bill, with amounts and VAT split by the 4 and 12.5 rates. set_date lets other code
''' preset the range and option, then run the same extraction. Enter or double-click on a row opens
''' the matching sales or purchase form on that bill. Export saves the grid as a spreadsheet and
''' opens it.
''' </summary>
Public Class frmvat_repo
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region
    Private Sub btnextract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnextract.Click
        Dim i As Integer
        Dim tot_disc, vat_4, vat_12_5, amt_4, amt_12_5, total_amt As Decimal
        Dim total_vat As Decimal
        ' A start date after the end date stops here, before the grid is cleared, so the previous
        ' results stay on screen.
        If dtb.Value > dte.Value Then
            MsgBox("Please Check The Date ", MsgBoxStyle.Question, "Message")
            Exit Sub
        End If
        ' The purchase-return option also goes to extract_purchase. Every other state, sales
        ' ledger or sales return, goes to extract_sales.
        If opgpurchaseledger.Checked Or opgpurchase_ret.Checked Then
            extract_purchase()
        Else : extract_sales()
        End If
        vat_4 = 0 : vat_12_5 = 0 : amt_4 = 0 : amt_12_5 = 0 : total_vat = 0 : tot_disc = 0
        ' Row 0 is the header, so the sum starts at row 1.
        For i = 1 To flex.Rows.Count - 1
            ' Grid columns are 0 date, 1 bill no, 2 and 3 the 4-rate amount and VAT, 4 discount, 5
            ' and 6 the 12.5-rate amount and VAT, 7 and 8 the row totals, and 9 the head or name.
            amt_4 = amt_4 + flex.Item(i, 2)
            vat_4 = vat_4 + flex.Item(i, 3)
            tot_disc = tot_disc + flex.Item(i, 4)
            amt_12_5 = amt_12_5 + flex.Item(i, 5)
            vat_12_5 = vat_12_5 + flex.Item(i, 6)
            total_amt = total_amt + flex.Item(i, 7)
            total_vat = total_vat + flex.Item(i, 8)
        Next
        ' Two rows are added so the first stays blank as a separator. With 3 bills, Rows.Count
        ' goes from 4 to 6, row 4 stays empty and the totals go in row 5.
        flex.Rows.Add()
        flex.Rows.Add()
        flex.Item(flex.Rows.Count - 1, 1) = "Total"
        flex.Item(flex.Rows.Count - 1, 2) = amt_4
        flex.Item(flex.Rows.Count - 1, 3) = vat_4
        flex.Item(flex.Rows.Count - 1, 4) = tot_disc
        flex.Item(flex.Rows.Count - 1, 5) = amt_12_5
        flex.Item(flex.Rows.Count - 1, 6) = vat_12_5
        flex.Item(flex.Rows.Count - 1, 7) = total_amt
        flex.Item(flex.Rows.Count - 1, 8) = total_vat
        ' StyleNew gives this row its own style, so only the totals row turns gray and bold.
        flex.Rows(flex.Rows.Count - 1).StyleNew.BackColor = Color.LightGray
        flex.Rows(flex.Rows.Count - 1).StyleNew.Font = New Font("tahoma", 10, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' Handles both Enter and Activated, so the date label and setdtperiod on both pickers are
    ''' refreshed each time the form is activated.
    ''' </summary>
    Private Sub frmcashbook_repo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter, MyBase.Activated
        lbltoday.Text = Format(Now, "Long Date")
        procedure.setdtperiod(dte)
        procedure.setdtperiod(dtb)
    End Sub

    ''' <summary>
    ''' Load runs before Activated, so setdtperiod is applied after these default dates are set.
    ''' </summary>
    Private Sub frmcashbook_repo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtb.Value = fyear
        dte.Value = login_date
    End Sub

    Private Sub extract_purchase()
        Dim mrd, rd As OleDb.OleDbDataReader
        Dim acls As New accountcls
        ' Setting Rows.Count to 1 drops all earlier data rows and keeps the header row.
        flex.Rows.Count = 1
        If opgpurchaseledger.Checked Then
            ' Both dates are sent as OLE Automation numbers, so bill_dt is compared numerically,
            ' with BETWEEN including both ends.
            mrd = acls.selectsql("select * from purchase_details where type='P' and  bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate)
        Else
            mrd = acls.selectsql("select * from purchase_details where type='R' and  bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate)
        End If
        While mrd.Read
            flex.Rows.Add()
            flex.Item(flex.Rows.Count - 1, 0) = mrd("bill_dt")
            flex.Item(flex.Rows.Count - 1, 1) = mrd("bill_no")
            flex.Item(flex.Rows.Count - 1, 9) = mrd("head")
            ' Each bill gets two aggregate queries, one per VAT rate, matched on head and bill_no.
            ' Single quotes are doubled so they stay inside the SQL literal. A rate with no lines
            ' gives NULL sums, and the IsDBNull checks then leave those cells unset.
            rd = acls.selectsql("select sum(vat_amt) as vat_amt,sum(lc*qty) as amount from purchase_invoice where head = '" & Replace(mrd("head").ToString, "'", "''") & "' and bill_no= '" & Replace(mrd("bill_no").ToString, "'", "''") & "' and vat_per= 4")
            If rd.Read Then
                If Not IsDBNull(rd("amount")) Then flex.Item(flex.Rows.Count - 1, 2) = rd("amount")
                If Not IsDBNull(rd("vat_amt")) Then flex.Item(flex.Rows.Count - 1, 3) = rd("vat_amt")
            End If
            rd.Close()
            rd = acls.selectsql("select sum(vat_amt) as vat_amt,sum(lc*qty) as amount from purchase_invoice where head ='" & Replace(mrd("head").ToString, "'", "''") & "' and bill_no='" & Replace(mrd("bill_no").ToString, "'", "''") & "' and vat_per=12.5")
            If rd.Read Then
                If Not IsDBNull(rd("amount")) Then flex.Item(flex.Rows.Count - 1, 5) = rd("amount")
                If Not IsDBNull(rd("vat_amt")) Then flex.Item(flex.Rows.Count - 1, 6) = rd("vat_amt")
            End If
            rd.Close()
            ' For example, a 4-rate amount of 1000 and a 12.5-rate amount of 400 give 1400 here.
            ' VAT of 40 and 50 gives 90 in the next line.
            flex.Item(flex.Rows.Count - 1, 7) = flex.Item(flex.Rows.Count - 1, 2) + flex.Item(flex.Rows.Count - 1, 5)
            flex.Item(flex.Rows.Count - 1, 8) = flex.Item(flex.Rows.Count - 1, 3) + flex.Item(flex.Rows.Count - 1, 6)
        End While
        rd = Nothing
        mrd.Close()
        mrd = Nothing
        acls = Nothing
    End Sub

    Private Sub extract_sales()
        Dim mrd, rd As OleDb.OleDbDataReader
        Dim acls As New accountcls
        ' type is S or C. It filters both the bill list and the invoice lines, so a sales bill and
        ' a return with the same number stay apart.
        Dim type As String = ""
        Dim disc As Decimal = 0
        flex.Rows.Count = 1
        If opgsalesledger.Checked Then
            type = "S"
            mrd = acls.selectsql("select * from sales_details where type='S' and  bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate)
        Else
            type = "C"
            mrd = acls.selectsql("select * from sales_details where type='C' and  bill_dt between " & dtb.Value.ToOADate & " and " & dte.Value.ToOADate)
        End If
        While mrd.Read
            flex.Rows.Add()
            flex.Item(flex.Rows.Count - 1, 0) = mrd("bill_dt")
            flex.Item(flex.Rows.Count - 1, 1) = mrd("bill_no")
            flex.Item(flex.Rows.Count - 1, 9) = mrd("name")
            ' Sales lines are matched by bill_no and type only, not by name. The amount is gross
            ' rate*qty minus discount*qty. For example, rate 100, qty 10 and discount 5 store 950
            ' in column 2 and 50 in column 4.
            rd = acls.selectsql("select sum(vat_amt) as vat_amt,sum(rate*qty) as amount ,sum(discount*qty) as disc from sales_invoice where  bill_no= '" & Replace(mrd("bill_no").ToString, "'", "''") & "' and vat_per= 4 and type ='" & type & "'")
            If rd.Read Then
                ' disc is set back to 0 when the sum is NULL, so a discount from an earlier bill
                ' or rate is not subtracted again.
                If Not IsDBNull(rd("disc")) Then disc = rd("disc") Else disc = 0
                If Not IsDBNull(rd("amount")) Then flex.Item(flex.Rows.Count - 1, 2) = rd("amount") - disc
                If Not IsDBNull(rd("vat_amt")) Then flex.Item(flex.Rows.Count - 1, 3) = rd("vat_amt")
                If Not IsDBNull(rd("disc")) Then flex.Item(flex.Rows.Count - 1, 4) = rd("disc")
            End If
            rd.Close()
            rd = acls.selectsql("select sum(vat_amt) as vat_amt,sum(rate*qty) as amount ,sum(discount*qty) as disc from sales_invoice where  bill_no= '" & Replace(mrd("bill_no").ToString, "'", "''") & "' and vat_per= 12.5 and type ='" & type & "'")
            If rd.Read Then
                If Not IsDBNull(rd("disc")) Then disc = rd("disc") Else disc = 0
                ' Column 4 adds this rate's discount to the one stored for the 4 rate, so 50 and
                ' 20 give 70.
                If Not IsDBNull(rd("disc")) Then flex.Item(flex.Rows.Count - 1, 4) = rd("disc") + flex.Item(flex.Rows.Count - 1, 4)
                If Not IsDBNull(rd("amount")) Then flex.Item(flex.Rows.Count - 1, 5) = rd("amount") - disc
                If Not IsDBNull(rd("vat_amt")) Then flex.Item(flex.Rows.Count - 1, 6) = rd("vat_amt")
            End If
            rd.Close()
            flex.Item(flex.Rows.Count - 1, 7) = flex.Item(flex.Rows.Count - 1, 2) + flex.Item(flex.Rows.Count - 1, 5)
            flex.Item(flex.Rows.Count - 1, 8) = flex.Item(flex.Rows.Count - 1, 3) + flex.Item(flex.Rows.Count - 1, 6)
        End While
        rd = Nothing
        mrd.Close()
        mrd = Nothing
        acls = Nothing
    End Sub

    Private Sub btnexport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexport.Click
        ' Any error in saving or opening the file is skipped without a message.
        On Error Resume Next
        ' The path is relative, so the file is written to the current working directory and
        ' replaces any earlier export.
        flex.SaveExcel("vat_report.xls", "Vat_report")
        ' Process.Start opens the file with the program associated with .xls.
        System.Diagnostics.Process.Start("vat_report.xls")
    End Sub

    ''' <summary>
    ''' The type codes P, PR, S and C pick the option. Any other code leaves the current option as
    ''' it is. The extract handler is then called directly, as if the button had been clicked.
    ''' </summary>
    Public Sub set_date(ByVal dt1 As Date, ByVal dt2 As Date, ByVal type As String)
        dtb.Value = dt1
        dte.Value = dt2
        If type = "P" Then opgpurchaseledger.Checked = True
        If type = "PR" Then opgpurchase_ret.Checked = True
        If type = "S" Then opgsalesledger.Checked = True
        If type = "C" Then opgsales_ret.Checked = True
        btnextract_Click("", System.EventArgs.Empty)
    End Sub
    Private Sub accept()
        ' Row 0 is the header, so it and the no-selection case are ignored.
        If flex.Row <= 0 Then Exit Sub
        If opgsalesledger.Checked Then
            procedure.openform(procedure.frm_main.frm_sales)
            procedure.frm_main.frm_sales.txtinvno.Text = flex.Item(flex.Row, 1)
            ' Sales bills are looked up by the numeric value of the bill number plus S or C.
            procedure.frm_main.frm_sales.findsales(Val(flex.Item(flex.Row, 1)), "S")
            procedure.frm_main.frm_sales.txtname.Focus()
        End If
        If opgsales_ret.Checked Then
            procedure.openform(procedure.frm_main.frm_sales)
            procedure.frm_main.frm_sales.txtinvno.Text = flex.Item(flex.Row, 1)
            procedure.frm_main.frm_sales.findsales(Val(flex.Item(flex.Row, 1)), "C")
            procedure.frm_main.frm_sales.txtname.Focus()
        End If
        If opgpurchaseledger.Checked Then
            procedure.openform(procedure.frm_main.frm_purchase)
            procedure.frm_main.frm_purchase.txtinvno.Text = flex.Item(flex.Row, 1)
            procedure.frm_main.frm_purchase.cmbtype.Text = flex.Item(flex.Row, 9)
            ' Purchase bills are looked up by bill number together with the head in column 9,
            ' which matches how extract_purchase grouped the invoice lines.
            procedure.frm_main.frm_purchase.findpurchase(flex.Item(flex.Row, 1), flex.Item(flex.Row, 9), "P")
            procedure.frm_main.frm_purchase.txtrefno.Focus()
        End If
        If opgpurchase_ret.Checked Then
            procedure.openform(procedure.frm_main.frm_purchase)
            procedure.frm_main.frm_purchase.txtinvno.Text = flex.Item(flex.Row, 1)
            procedure.frm_main.frm_purchase.cmbtype.Text = flex.Item(flex.Row, 9)
            procedure.frm_main.frm_purchase.findpurchase(flex.Item(flex.Row, 1), flex.Item(flex.Row, 9), "R")
            procedure.frm_main.frm_purchase.txtrefno.Focus()
        End If
    End Sub

    Private Sub flex_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles flex.KeyPress
        ' The Enter key acts the same as a double-click on the current row.
        If e.KeyChar = ControlChars.Cr Then
            accept()
        End If
    End Sub

    Private Sub flex_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flex.DoubleClick
        accept()
    End Sub
End Class
