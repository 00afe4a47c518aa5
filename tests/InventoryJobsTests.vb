Imports System.Reflection
Imports Accounting

''' <summary>
''' The inventory and VAT jobs through the forms' own handlers, as the program calls them, on a
''' company made from the template (TestCompany).
''' </summary>
Public Class InventoryJobsTests
    Implements IDisposable
    Private ReadOnly company As String = NewCompany()
    Private ReadOnly folder As String = Environment.CurrentDirectory

    Public Sub New()
        ' The purchase form keeps its grid in work_place (the user's application data folder).
        procedure.work_place = IO.Path.GetTempPath()
        ' The reports load inventory.xml from the current folder, the program's own when it runs.
        Environment.CurrentDirectory = ProgramFolder
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = folder
    End Sub

    ''' <summary>A supplier, the purchase, return and VAT ledgers, and one batch item at 4% VAT.</summary>
    Private Shared Sub Ledgers()
        Dim ac As New accountcls
        ac.executenonquery("INSERT into heads (head,ob,obtype,group_name) VALUES ('Medi Distributors',0,'CR','Trade Creditor')")
        ac.executenonquery("INSERT into heads (head,ob,obtype,group_name) VALUES ('Purchase A/c',0,'DB','PURCHASE')")
        ac.executenonquery("INSERT into heads (head,ob,obtype,group_name) VALUES ('Purchase Returns',0,'CR','PURCHASE')")
        ac.executenonquery("INSERT into heads (head,ob,obtype,group_name) VALUES ('Input VAT',0,'DB','Duties & Taxes')")
        ac.executenonquery("insert into unit_type (type,decimal_part) values ('Nos',0)")
        ac.executenonquery("insert into item_groups (group_name,Purchase,purchase_ret,stock_type,show_expiredt) values ('Medicines','Purchase A/c','Purchase Returns','Batch',-1)")
        ac.executenonquery("insert into items (name,gpname,unit,mrp,selling_rate,vat,vat_head) values ('Paracetamol','Medicines','Nos',12,10,4,'Input VAT')")
    End Sub

    ''' <summary>Bill P1: 10 of batch B1 (expiring 31-12-2025) at 10 + 4% VAT; return R1 sends 3 back.</summary>
    Private Shared Sub Bought()
        Ledgers()
        Dim frm = PurchaseForm()
        SaveBill(frm, "P1", New Object() {"Paracetamol", "B1", "31-12-2025", 10})
        Click(frm, "Menupurchase_ret_Click")
        SaveBill(frm, "R1", New Object() {"Paracetamol", "B1", Nothing, 3})
    End Sub

    ''' <summary>
    ''' Sale 1 to a local party on the login date: 5 at 12 with 4% VAT, and 2 at 40 less 1 each
    ''' with 12.5% VAT (78 taxed, 9.75 VAT).
    ''' </summary>
    Private Shared Sub Sold()
        Dim ac As New accountcls
        Dim d As String = CStr(login_date.ToOADate)
        ac.executenonquery("INSERT into heads (head,ob,obtype,group_name) VALUES ('Walk-in',0,'DB','Trade Debtor')")
        ac.executenonquery("insert into sales_details (bill_no,bill_dt,head,name,net_amount,type) values ('1'," & d & ",'Walk-in','Walk-in',150.15,'S')")
        ac.executenonquery("insert into sales_invoice (bill_no,bill_dt,item,mrp,qty,rate,batch_no,vat_per,vat_amt,discount,type) values ('1'," & d & ",'Paracetamol',12,5,12,'B1',4,2.4,0,'S')")
        ac.executenonquery("insert into sales_invoice (bill_no,bill_dt,item,mrp,qty,rate,batch_no,vat_per,vat_amt,discount,type) values ('1'," & d & ",'Spanner',50,2,40,'Null',12.5,9.75,1,'S')")
    End Sub

    ''' <summary>The rows a report wrote into REPORTS.MDB, one "a|b|c" string per row.</summary>
    Private Shared Function Written(ByVal sql As String) As String()
        Dim rows As New List(Of String)
        Dim r = New DBhandle(cinistring).selectsql(sql)
        Do While r.Read()
            Dim v(r.FieldCount - 1) As String
            For i As Integer = 0 To r.FieldCount - 1
                v(i) = If(TypeOf r(i) Is Date, CDate(r(i)).ToString("dd-MM-yyyy"), CStr(r(i)))
            Next
            rows.Add(String.Join("|", v))
        Loop
        r.Close()
        Return rows.ToArray()
    End Function

    ''' <summary>The first row whose cell in the column holds the text, or -1.</summary>
    Private Shared Function RowOf(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal text As String, ByVal col As Integer) As Integer
        For r As Integer = 1 To grid.Rows.Count - 1
            If CStr(grid(r, col)) = text Then Return r
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The main window's purchase form as the program has it once shown (its Load adds the hidden
    ''' head columns); the tests never show the main window, so Load runs here, once.
    ''' </summary>
    Private Shared Sub MainPurchaseLoaded()
        If frm_main.frm_purchase.flexGrid.Cols.Count = 10 Then Click(frm_main.frm_purchase, "frmpurchase_info_Load")
    End Sub

    ''' <summary>The cells of a grid row as text, numbers without trailing zeros.</summary>
    Private Shared Function Cells(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal row As Integer, ByVal ParamArray cols() As Integer) As String()
        Return cols.Select(Function(c) If(IsNumeric(grid(row, c)), CDec(grid(row, c)).ToString("0.##"), CStr(grid(row, c)))).ToArray()
    End Function

    ''' <summary>The purchase form as the main menu opens it: its lists filled, then loaded.</summary>
    Private Shared Function PurchaseForm() As frmpurchase_info
        Dim frm As New frmpurchase_info
        frm.update_cmb()
        Click(frm, "frmpurchase_info_Load")
        Return frm
    End Function

    ''' <summary>
    ''' Types a bill into the purchase form (number, then per line: item, batch, expiry, quantity)
    ''' and saves it, answering Yes; returns the windows that were answered.
    ''' </summary>
    Private Shared Function SaveBill(ByVal frm As frmpurchase_info, ByVal invno As String, ByVal ParamArray lines()() As Object) As List(Of String)
        frm.txtinvno.Text = invno
        Click(frm, "txtinvno_Validated")
        For Each line In lines
            Click(frm, "btnadd_Click")
            Dim r As Integer = frm.flexGrid.Row
            ' The item combo is the grid's editor of column 0: the cell takes its text, then it validates.
            frm.cmbname.Text = line(0)
            frm.flexGrid(r, 0) = line(0)
            Click(frm, "cmbname_Validated")
            For c As Integer = 1 To 2
                If line(c) IsNot Nothing Then
                    frm.flexGrid(r, c) = line(c)
                    AfterEdit(frm, r, c)
                End If
            Next
            frm.flexGrid(r, 5) = line(3)
            AfterEdit(frm, r, 5)
        Next
        Return Answering(DialogResult.Yes, Sub() Click(frm, "btnsave_Click"))
    End Function

    Private Shared Sub AfterEdit(ByVal frm As frmpurchase_info, ByVal row As Integer, ByVal col As Integer)
        frm.GetType().GetMethod("flexGrid_AfterEdit", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, New Object() {frm.flexGrid, New C1.Win.C1FlexGrid.RowColEventArgs(row, col)})
    End Sub

    <Fact>
    Public Sub UnitsAndGroupsSaveAndList()
        Dim unit As New frmItem_unit
        unit.editType.Text = "Nos"
        unit.editdecimal.Text = "0"
        Click(unit, "btnsave_Click")
        unit.editType.Text = "Kg"
        unit.editdecimal.Text = "3"
        Click(unit, "btnsave_Click")
        Assert.Equal(New Object() {"Nos", "Kg"}, unit.lstview.Items.Cast(Of Object).ToArray())

        Dim groups As New frmItem_groups
        Click(groups, "Item_unit_Load")
        groups.editname.Text = "Medicines"
        groups.cmbstock.Text = "Batch"
        groups.chkexpiredt.Checked = True
        Dim asked = Answering(DialogResult.Yes, Sub() Click(groups, "btnsave_Click"))
        Assert.Single(asked)
        Assert.Equal(New Object() {"Medicines"}, groups.lstview.Items.Cast(Of Object).ToArray())
        groups.lstview.SelectedIndex = 0
        groups.cmbstock.Text = ""
        groups.chkexpiredt.Checked = False
        Click(groups, "lstview_DoubleClick")
        Assert.Equal("Batch", groups.cmbstock.Text)
        Assert.True(groups.chkexpiredt.Checked)
    End Sub

    <Fact>
    Public Sub GroupsFormLeavesNoSalesHeadsAmongThePurchaseParties()
        Ledgers()
        Call New accountcls().executenonquery("INSERT into heads (head,ob,obtype,group_name) VALUES ('Sales A/c',0,'CR','SALES')")
        Click(New frmItem_groups, "Item_unit_Load")
        Assert.Equal(New Object() {"Medi Distributors"}, PurchaseForm().cmbtype.Items.Cast(Of Object).ToArray())
    End Sub

    <Fact>
    Public Sub InventoryHubOpensItsScreens()
        Dim hub As New frminventry_info
        Dim opened = Answering(DialogResult.Cancel, Sub()
                                                        Click(hub, "btnunit_of_measure_Click")
                                                        Click(hub, "Menustock_group_Click")
                                                        Click(hub, "btnitem_details_Click")
                                                    End Sub)
        Assert.Equal(New String() {"frmItem_unit", "frmItem_groups", "frmItem_details"}, opened.Select(Function(s) s.Split(":"c)(0)).ToArray())
    End Sub

    <Fact>
    Public Sub PurchaseSavesAndFindsBack()
        Ledgers()
        Call New accountcls().executenonquery("INSERT into heads (head,ob,obtype,group_name) VALUES ('Mark Agencies',0,'CR','Trade Creditor')")
        Dim frm = PurchaseForm()
        ' The supplier is typed, capitals and all, and Enter moves on.
        frm.cmbtype.Text = ""
        Typed(frm.cmbtype, "Medi Distributors")
        Assert.Equal("Medi Distributors", frm.cmbtype.Text)
        Dim asked = SaveBill(frm, "P1", New Object() {"Paracetamol", "B1", "31-12-2025", 10})
        Assert.Single(asked)
        ' Saved: the form is cleared for the next bill, and the lines autosaved while typing it go.
        Assert.Equal("", frm.txtinvno.Text)
        Assert.False(IO.File.Exists(IO.Path.Combine(procedure.work_place, "purchase.xls")))

        frm.txtinvno.Text = "P1"
        Click(frm, "txtinvno_Validated")
        Assert.Equal(2, frm.flexGrid.Rows.Count)
        Assert.Equal("B1", frm.flexGrid(1, 1))
        Assert.Equal("31-12-2025", frm.flexGrid(1, 2))
        Assert.Equal(10D, CDec(frm.flexGrid(1, 5)))
        Assert.Equal(100D, CDec(frm.flexGrid(1, 9)))
        Assert.Equal(4D, CDec(frm.flexGrid(1, 8)))
        Assert.Equal(104D, CDec(frm.txtnetamount.Text))
        Dim r = New accountcls().selectsql("select head, debit, credit from cashbook where i_b_no='P1' order by debit")
        Assert.True(r.Read())
        Assert.Equal("Medi Distributors", r("head"))
        Assert.Equal(104D, r("credit"))
        Assert.True(r.Read())
        Assert.Equal("Purchase A/c", r("head"))
        Assert.Equal(104D, r("debit"))
        r.Close()
    End Sub

    <Fact>
    Public Sub NewPurchasesEachGetTheirOwnId()
        Ledgers()
        Dim frm = PurchaseForm()
        ' A hundred bills of one day: ids drawn from 1 to 99 could not all differ.
        For i As Integer = 1 To 100
            SaveBill(frm, "P" & i, New Object() {"Paracetamol", "B1", Nothing, 1})
        Next
        Dim r = New accountcls().selectsql("select count(*) as n from (select distinct tran_id from purchase_details)")
        r.Read()
        Assert.Equal(100L, CLng(r("n")))
        r.Close()
    End Sub

    <Fact>
    Public Sub ErasedPartyIsRefused()
        Ledgers()
        Dim frm = PurchaseForm()
        Typed(frm.cmbtype, "Medi Distributors")
        frm.cmbtype.Text = ""
        Assert.Equal({":Not Saved"}, SaveBill(frm, "P1", New Object() {"Paracetamol", "B1", Nothing, 10}).ToArray())
        Assert.False(New accountcls().selectsql("select * from cashbook").Read())
    End Sub

    <Fact>
    Public Sub PurchaseOfAGroupWithoutReturnLedgerSaves()
        Ledgers()
        ' The stock group window stores the ledgers it is not given as NULL.
        Call New accountcls().executenonquery("update item_groups set purchase_ret=null")
        Assert.Single(SaveBill(PurchaseForm(), "P1", New Object() {"Paracetamol", "B1", Nothing, 10}))
        Assert.True(New accountcls().selectsql("select * from purchase_invoice").Read())
    End Sub

    <Fact>
    Public Sub PurchaseReturnTakesBatchFromThePurchase()
        Ledgers()
        Dim frm = PurchaseForm()
        SaveBill(frm, "P1", New Object() {"Paracetamol", "B1", "31-12-2025", 10})
        Click(frm, "Menupurchase_ret_Click")
        ' The return's batch brings the purchase's line; 3 of the 10 go back.
        Dim asked = SaveBill(frm, "R1", New Object() {"Paracetamol", "B1", Nothing, 3})
        Assert.Single(asked)
        Dim r = New accountcls().selectsql("select head, debit, credit from cashbook where i_b_no='R1' order by debit")
        Assert.True(r.Read())
        Assert.Equal("Purchase Returns", r("head"))
        Assert.Equal(31.2D, r("credit"))
        Assert.True(r.Read())
        Assert.Equal("Medi Distributors", r("head"))
        Assert.Equal(31.2D, r("debit"))
        r.Close()
        frm.txtinvno.Text = "R1"
        Click(frm, "txtinvno_Validated")
        Assert.True(frm.btnpurchase_ret.Checked)
        Assert.Equal("31-12-2025", frm.flexGrid(1, 2))
        Assert.Equal(3D, CDec(frm.flexGrid(1, 5)))

        Dim stock = New Inventorycls().getStock("Paracetamol", New clsmodules().create_stock_table(New DataSet))
        Assert.Equal(1, stock.Rows.Count)
        Assert.Equal("B1", stock.Rows(0)("batch_no"))
        Assert.Equal(7D, stock.Rows(0)("qty"))
    End Sub

    <Fact>
    Public Sub PurchaseModifiedThenDeleted()
        Ledgers()
        Dim frm = PurchaseForm()
        Dim shown = frm.Menumainpurchase.CloneMenu()
        SaveBill(frm, "P1", New Object() {"Paracetamol", "B1", "31-12-2025", 10})
        frm.txtinvno.Text = "P1"
        Click(frm, "txtinvno_Validated")
        frm.flexGrid(1, 5) = 20
        AfterEdit(frm, 1, 5)
        Assert.Single(Answering(DialogResult.Yes, Sub() Click(frm, "btnsave_Click")))
        Dim ac As New accountcls
        Dim r = ac.selectsql("select count(*) as n, sum(credit) as cr from cashbook where i_b_no='P1'")
        r.Read()
        Assert.Equal(208D, r("cr"))
        Assert.Equal(2L, CLng(r("n")))
        r = ac.selectsql("select sum(qty) as q from purchase_invoice where bill_no='P1'")
        r.Read()
        Assert.Equal(20D, r("q"))

        frm.txtinvno.Text = "P1"
        Click(frm, "txtinvno_Validated")
        Assert.True(Dropped(shown, 3).Enabled)
        Assert.Single(Answering(DialogResult.Yes, Sub() shown.MenuItems(3).PerformClick()))
        For Each table In {"purchase_invoice", "purchase_details", "cashbook"}
            Assert.False(ac.selectsql("select * from " & table).Read(), table)
        Next
    End Sub

    <Fact>
    Public Sub DeletedPurchaseLineLeavesTheTotals()
        Ledgers()
        Dim frm = PurchaseForm()
        SaveBill(frm, "P1", New Object() {"Paracetamol", "B1", "31-12-2025", 10}, New Object() {"Paracetamol", "B2", "31-12-2025", 5})
        frm.txtinvno.Text = "P1"
        Click(frm, "txtinvno_Validated")
        frm.flexGrid.Row = 1
        Answering(DialogResult.Yes, Sub() Click(frm, "btndelete_Click"))
        Assert.Equal({50D, 2D, 52D}, {CDec(frm.txttotal.Text), CDec(frm.txtvat.Text), CDec(frm.txtnetamount.Text)})
    End Sub

    <Fact>
    Public Sub ItemCellF1FindsTheItemByGroupAndCtrlEnterKeepsTheBill()
        Ledgers()
        Dim ac As New accountcls
        ac.executenonquery("insert into item_groups (group_name,stock_type) values ('Tools','Quantity')")
        ac.executenonquery("insert into items (name,gpname,unit) values ('Spanner','Tools','Nos')")
        ac.executenonquery("INSERT into heads (head,ob,obtype,group_name) VALUES ('Mark Agencies',0,'CR','Trade Creditor')")
        Dim frm = PurchaseForm()
        Dim keyUp = Sub(k As Keys) frm.GetType().GetMethod("cmbname_KeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, New Object() {frm.cmbname, New KeyEventArgs(k)})
        Dim press = Sub(find As frmfinditem, k As Keys) find.GetType().GetMethod("flex_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(find, New Object() {find.flex_grd, New KeyEventArgs(k)})
        Dim listed As New List(Of String)
        ' In the finder: the Tools group is chosen, the first row listed is picked with Enter.
        Dim f1 = Sub(f As Form)
                     Dim find = DirectCast(f, frmfinditem)
                     find.cmbgpname.SelectedItem = "Tools"
                     For i As Integer = 1 To find.flex_grd.Rows.Count - 1
                         listed.Add(find.flex_grd(i, 0) & "/" & find.flex_grd(i, 1))
                     Next
                     find.flex_grd.Row = 1
                     press(find, Keys.Return)
                 End Sub
        Dim opened = Answering(f1, Sub() keyUp(Keys.F1))
        Assert.Equal("frmfinditem", opened(0).Split(":"c)(0))
        Assert.Equal(New String() {"Spanner/Tools"}, listed.ToArray())
        Assert.Equal("Spanner", frm.cmbname.Text)
        ' Escape in the finder leaves the item cell as it was.
        frm.cmbname.Text = ""
        Answering(Sub(f) press(DirectCast(f, frmfinditem), Keys.Escape), Sub() keyUp(Keys.F1))
        Assert.Equal("", frm.cmbname.Text)
        ' Ctrl+Enter opens the item window, then reloads the lists with the bill's party and date kept.
        frm.cmbtype.Text = "Mark Agencies"
        frm.dt.Value = login_date.AddDays(-2)
        Assert.Equal({"frmItem_details:Item Details"}, Answering(DialogResult.Cancel, Sub() keyUp(Keys.Control Or Keys.Enter)).ToArray())
        Assert.Equal("Mark Agencies", frm.cmbtype.Text)
        Assert.Equal(login_date.AddDays(-2), frm.dt.Value)
    End Sub

    <Fact>
    Public Sub StockSummaryShowsAndPrintsTheBatch()
        Bought()
        Dim frm As New frmstocksummary_repo
        frm.chkbatchwise.Checked = True
        Click(frm, "btnextract_Click")
        Dim row As Integer = RowOf(frm.flexgrid, "Paracetamol", frm.flexgrid.Cols("item_name").Index)
        Assert.Equal("Paracetamol B1", frm.flexgrid(row, 1))
        Assert.Equal(7D, CDec(frm.flexgrid(row, 2)))
        Assert.Equal(70D, CDec(frm.flexgrid(row, 4)))
        Answering(DialogResult.Cancel, Sub() frm.print_repo())
        Assert.Equal(New String() {"Paracetamol B1|7|10|70|Nos"}, Written("select items, qty, rate, amount, unit from stock_book"))
        ' The item's row opens its month by month movement (the monthly form as shown: loaded).
        Click(frm_main.frm_stockmonth_repo, "frmstocksummary_repo_Load")
        frm.flexgrid.Row = row
        Click(frm, "flexgrid_DoubleClick")
        Assert.Equal("Paracetamol", frm_main.frm_stockmonth_repo.item_name)
        Assert.Equal({"June", "7"}, Cells(frm_main.frm_stockmonth_repo.flex, 4, 0, 5))
    End Sub

    <Fact>
    Public Sub MonthlyStockByMonthAndQuarter()
        Bought()
        Dim frm As New frmstockmonthly_repo
        Click(frm, "frmstocksummary_repo_Load")
        ' An item the lookup does not find leaves the grid empty.
        frm.extract("Aspirin")
        Assert.Equal(1, frm.flex.Rows.Count)
        frm.item_name = "Paracetamol"
        frm.extract("Paracetamol")
        ' Row 1 opens, then April, May, June: 10 in, 3 out, 7 left, valued at the MRP of 12.
        Assert.Equal(14, frm.flex.Rows.Count)
        Assert.Equal("June", frm.flex(4, 0))
        Assert.Equal({"10", "3", "7", "84"}, Cells(frm.flex, 4, 1, 3, 5, 6))
        ' The print carries the rate of each month and quarter.
        Dim print = Sub() Answering(DialogResult.Cancel, Sub() frm.GetType().GetMethod("print_repo", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing))
        print()
        Assert.Equal("June|7|12|84", Written("select particular, bqty, brate, bvalue from Monthwisestock_repo")(3))
        ' Quarterly: the first quarter closes with June's balance.
        frm.chkmonthly.Checked = True
        Assert.Equal(6, frm.flex.Rows.Count)
        Assert.Equal({"Apr-Jun", "10", "3", "7", "84"}, Cells(frm.flex, 2, 0, 1, 3, 5, 6))
        print()
        Assert.Equal("Apr-Jun|10|3|7|12|84", Written("select particular, iqty, oqty, bqty, brate, bvalue from Monthwisestock_repo")(1))
        ' The quarter's row opens the item's invoices of April to June.
        frm.flex.Row = 2
        Click(frm, "flex_DoubleClick")
        Dim details = frm_main.frm_stockdetails_repo
        Assert.Equal({New Date(2024, 4, 1), New Date(2024, 6, 30)}, {details.dtb.Value, details.dte.Value})
        Assert.Equal({"Purchase", "Purchase Return"}, {details.flex_item(1, 2), details.flex_item(2, 2)})
    End Sub

    <Fact>
    Public Sub InvoiceDetailsListPrintAndOpenTheBill()
        Bought()
        Dim frm As New frminvoice_details_repo
        Click(frm, "frmtrial_balance_Load")
        frm.update_cmb()
        frm.btnextract_Click(frm, EventArgs.Empty)
        Assert.Equal(3, frm.flex_invoice.Rows.Count)
        Assert.Equal({"P1", "Medi Distributors", "104", "Purchase"}, Cells(frm.flex_invoice, 1, 1, 2, 3, 4))
        Assert.Equal("Purchase Return", frm.flex_invoice(2, 4))
        Answering(DialogResult.Cancel, Sub() frm.print_repo())
        Assert.Equal(New String() {"P1|Medi Distributors|Purchase|104|4", "R1|Medi Distributors|Purchase Return|31.2|1.2"}, Written("select vch_no, particular, vch_type, amount, Vat_amt from Invoice_repo"))

        ' Party-wise: the supplier's lines, valued at quantity times cost.
        frm.chkpartywise.Checked = True
        frm.cmbparty.Text = "Medi Distributors"
        frm.btnextract_Click(frm, EventArgs.Empty)
        Assert.Equal({"Paracetamol", "P1", "10", "100"}, Cells(frm.flex_party, 1, 0, 2, 4, 6))
        Assert.Equal({"Paracetamol", "R1", "3", "30"}, Cells(frm.flex_party, 2, 0, 2, 4, 6))
        ' Its print values each line at quantity times cost, totals that, and has no VAT columns.
        Dim printed As New List(Of String)
        Answering(Sub(f)
                      printed.AddRange(CType(f, frmpreview).C1preview.Document.Pages.SelectMany(Function(p) p.Select(Function(i) i.Text)))
                      f.DialogResult = DialogResult.Cancel
                  End Sub, Sub() frm.print_repo())
        Assert.EndsWith("|Rate|Amount|10-06-2024|Purchase|P1|Paracetamol|B1|10.00|10.00|100.00|10-06-2024|Purchase Return|R1|Paracetamol|B1|3.00|10.00|30.00|Total|||||||130.00", String.Join("|", printed))

        ' Item-wise: each line with its batch.
        frm.chkindledger.Checked = True
        frm.cmbselect.Text = "Paracetamol"
        frm.btnextract_Click(frm, EventArgs.Empty)
        Assert.Equal({"B1", "Purchase", "10"}, Cells(frm.flex_item, 1, 1, 2, 5))
        Assert.Equal({"B1", "Purchase Return", "3"}, Cells(frm.flex_item, 2, 1, 2, 5))

        ' The first bill listed opens in the purchase form.
        frm.chkindledger.Checked = False
        frm.btnextract_Click(frm, EventArgs.Empty)
        MainPurchaseLoaded()
        frm.flex_invoice.Row = 1
        Click(frm, "flex_invoice_DoubleClick")
        Assert.Equal("P1", frm_main.frm_purchase.txtinvno.Text)
        Assert.Equal(2, frm_main.frm_purchase.flexGrid.Rows.Count)
    End Sub

    <Fact>
    Public Sub InvoiceDetailsShowOpeningStockAndLinesWithoutBatch()
        Ledgers()
        Dim ac As New accountcls
        Dim d As String = CStr(login_date.ToOADate)
        Dim frm As New frminvoice_details_repo
        Click(frm, "frmtrial_balance_Load")
        frm.update_cmb()
        ' Opening stock dated within the range is listed as such.
        ac.executenonquery("insert into purchase_invoice (bill_dt,item,qty,lc,batch_no,type) values (" & d & ",'Paracetamol',5,10,'Null','O')")
        frm.chkindledger.Checked = True
        frm.cmbselect.Text = "Paracetamol"
        frm.btnextract_Click(frm, EventArgs.Empty)
        Assert.Equal("Opening Balance", frm.flex_item(1, 2))
        ' A supplier's line stored without a batch number is listed for the party.
        ac.executenonquery("insert into purchase_invoice (bill_no,bill_dt,head,item,qty,lc,type) values ('P9'," & d & ",'Medi Distributors','Paracetamol',2,10,'P')")
        frm.chkpartywise.Checked = True
        frm.cmbparty.Text = "Medi Distributors"
        frm.btnextract_Click(frm, EventArgs.Empty)
        Assert.Equal({"Paracetamol", "P9", "2", "20"}, Cells(frm.flex_party, 1, 0, 2, 4, 6))
    End Sub

    <Fact>
    Public Sub ExpiryReportListsBatchesFromTheDate()
        Bought()
        Dim frm As New frmexpiredt_repo
        frm.dt.Value = New Date(2025, 12, 1)
        Click(frm, "btnextract_Click")
        Dim row As Integer = RowOf(frm.flexgrid, "B1", 2)
        Assert.Equal({"Paracetamol", "7"}, Cells(frm.flexgrid, row, 1, 4))
        Assert.Equal(New Date(2025, 12, 31), frm.flexgrid(row, 3))
        Answering(DialogResult.Cancel, Sub() frm.print_repo())
        Assert.Equal(New String() {"Paracetamol|B1|31-12-2025|7"}, Written("select items, batch_no, expire_dt, qty from stock_book"))
        ' Its own expiry day is on or after the chosen date, whatever time of day the picker holds.
        frm.dt.Value = New Date(2025, 12, 31, 10, 30, 0)
        Click(frm, "btnextract_Click")
        Assert.NotEqual(-1, RowOf(frm.flexgrid, "B1", 2))
        ' A batch expiring before the chosen date is not listed.
        frm.dt.Value = New Date(2026, 1, 1)
        Click(frm, "btnextract_Click")
        Assert.Equal(-1, RowOf(frm.flexgrid, "B1", 2))
        ' A line bought without a batch number is listed by its own expiry date.
        SaveBill(PurchaseForm(), "P2", New Object() {"Paracetamol", Nothing, "31-01-2026", 4})
        Click(frm, "btnextract_Click")
        Assert.Equal({"Paracetamol", "Null", "4"}, Cells(frm.flexgrid, RowOf(frm.flexgrid, "Null", 2), 1, 2, 4))
    End Sub

    <Fact>
    Public Sub VatComputationSplitsByRateAndOpensTheBills()
        Bought()
        Sold()
        Dim frm As New frmvatsummary_repo
        Click(frm, "frmcashbook_repo_Load")
        Click(frm, "btnpreview_Click")
        Dim lines As New List(Of String)
        For r As Integer = 1 To frm.flex.Rows.Count - 1
            If frm.flex(r, 1) IsNot Nothing Then lines.Add(Trim(frm.flex(r, 0)) & " " & frm.flex(r, 1) & " " & frm.flex(r, 2))
        Next
        Assert.Equal(New String() {"Input VAT @ 4 100.00 4.00", "Total Input Tax 100.00 4.00", "Output VAT @ 4 30.00 1.20", "Total Output Tax 30.00 1.20",
                                   "Output VAT @ 4 60.00 2.40", "Output VAT @ 12.5 78.00 9.75", "Total Output Tax 138.00 12.15"}, lines.ToArray())

        ' A sales line opens the sales VAT report: the bill's value and tax by rate.
        frm.flex.Row = RowOf(frm.flex, "         Output VAT @ 12.5", 0)
        Click(frm, "flex_DoubleClick")
        Dim rep = frm_main.frm_vat_repo
        Assert.True(rep.opgsalesledger.Checked)
        Assert.Equal({"1", "60", "2.4", "2", "78", "9.75", "138", "12.15", "Walk-in"}, Cells(rep.flex, 1, 1, 2, 3, 4, 5, 6, 7, 8, 9))
        Assert.Equal({"Total", "138", "12.15"}, Cells(rep.flex, rep.flex.Rows.Count - 1, 1, 7, 8))
        ' A purchase line opens the purchase bills with the supplier.
        frm.flex.Row = RowOf(frm.flex, "         Input VAT @ 4", 0)
        Click(frm, "flex_DoubleClick")
        Assert.True(rep.opgpurchaseledger.Checked)
        Assert.Equal({"P1", "100", "4", "100", "4", "Medi Distributors"}, Cells(rep.flex, 1, 1, 2, 3, 7, 8, 9))
    End Sub

    <Fact>
    Public Sub ReportListOpensTheInventoryAndVatReports()
        Ledgers()
        Dim rep As New frmreport
        Click(rep, "frmreport_Load")
        For Each caption In {"Invoice Details", "Stock Summary", "Expire Date Report", "VAT Computation"}
            rep.flexgrid.Row = RowOf(rep.flexgrid, caption, 1)
            rep.accept()
        Next
        Dim opened = frm_main.MdiChildren
        Assert.Contains(frm_main.frm_stockdetails_repo, opened)
        Assert.Contains(frm_main.frm_stocksummary, opened)
        Assert.Contains(frm_main.frm_expirerepo, opened)
        Assert.Contains(frm_main.frm_vatsummaryrepo, opened)
        ' Each report's lists are filled as it opens.
        Assert.Contains("Paracetamol", frm_main.frm_stockdetails_repo.cmbselect.Items.Cast(Of Object).Select(Function(o) CStr(o)))
        Assert.Contains("Medi Distributors", frm_main.frm_stockdetails_repo.cmbparty.Items.Cast(Of Object).Select(Function(o) CStr(o)))
        Assert.Contains("Medicines", frm_main.frm_stocksummary.cmbgpselect.Items.Cast(Of Object).Select(Function(o) CStr(o)))
        Assert.Contains("Paracetamol", frm_main.frm_expirerepo.cmbgpselect.Items.Cast(Of Object).Select(Function(o) CStr(o)))
    End Sub

    <Fact>
    Public Sub RefusedLineLeavesNothingAndTheRetrySavesOnce()
        Ledgers()
        Dim frm = PurchaseForm()
        ' A line without quantity is refused and nothing is written.
        Assert.Equal({":Not Saved"}, SaveBill(frm, "P1", New Object() {"Paracetamol", "B1", Nothing, 0}).ToArray())
        Dim ac As New accountcls
        Assert.False(ac.selectsql("select * from purchase_invoice").Read())
        ' With the quantity typed the bill saves its one line, not the refused attempt's as well.
        frm.flexGrid(1, 5) = 4
        AfterEdit(frm, 1, 5)
        Assert.Single(Answering(DialogResult.Yes, Sub() Click(frm, "btnsave_Click")))
        Dim r = ac.selectsql("select count(*) as n, sum(qty) as q from purchase_invoice")
        r.Read()
        Assert.Equal({1D, 4D}, {CDec(r("n")), CDec(r("q"))})
    End Sub

    <Fact>
    Public Sub RedatedBillReplacesItsPostings()
        Ledgers()
        Dim frm = PurchaseForm()
        SaveBill(frm, "P1", New Object() {"Paracetamol", "B1", Nothing, 10})
        frm.txtinvno.Text = "P1"
        Click(frm, "txtinvno_Validated")
        frm.dt.Value = New Date(2024, 6, 11)
        Answering(DialogResult.Yes, Sub() Click(frm, "btnsave_Click"))
        ' The postings made on the old date go; the bill's two are posted on the new one.
        Dim r = New accountcls().selectsql("select date_time from cashbook")
        Dim dates As New List(Of Date)
        Do While r.Read()
            dates.Add(r("date_time"))
        Loop
        Assert.Equal({New Date(2024, 6, 11), New Date(2024, 6, 11)}, dates.ToArray())
    End Sub

    <Fact>
    Public Sub StockByQuantityAndByValue()
        Ledgers()
        Dim ac As New accountcls
        ac.executenonquery("insert into item_groups (group_name,Purchase,purchase_ret,stock_type) values ('Tools','Purchase A/c','Purchase Returns','Quantity')")
        ac.executenonquery("insert into item_groups (group_name,Purchase,purchase_ret,stock_type) values ('Services','Purchase A/c','Purchase Returns','None')")
        ac.executenonquery("insert into items (name,gpname,unit,mrp,selling_rate,vat,vat_head) values ('Spanner','Tools','Nos',60,50,4,'Input VAT')")
        ac.executenonquery("insert into items (name,gpname,unit,mrp,selling_rate,vat,vat_head,stock_value) values ('Repairs','Services','Nos',0,100,4,'Input VAT',1000)")
        Dim frm = PurchaseForm()
        ' Quantity items add up across batches; sales (S) take away, sales returns (C) bring back.
        SaveBill(frm, "P1", New Object() {"Spanner", "A", Nothing, 10}, New Object() {"Spanner", "B", Nothing, 5}, New Object() {"Repairs", Nothing, Nothing, 2})
        Dim d As String = CStr(login_date.ToOADate)
        ac.executenonquery("insert into sales_invoice (bill_no,bill_dt,item,qty,rate,batch_no,type) values ('1'," & d & ",'Spanner',4,50,'A','S')")
        ac.executenonquery("insert into sales_invoice (bill_no,bill_dt,item,qty,rate,batch_no,type) values ('2'," & d & ",'Spanner',1,50,'A','C')")
        Dim stock = New Inventorycls().extract_stock_summary(True)
        Dim got = stock.Rows.Cast(Of DataRow).Select(Function(x) x("name") & " " & CDec(x("qty")).ToString("0.##") & " " & CDec(x("amount")).ToString("0.##")).ToArray()
        ' Value items are kept at their stored value plus purchases at landed cost (1000 + 2 x 100).
        Assert.Equal({"Repairs 0 1200", "Spanner 12 600"}, got)
    End Sub
End Class
