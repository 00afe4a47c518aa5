Imports Accounting

''' <summary>
''' The item form and the sales form, driven through their own controls on a company made from the
''' template: the ledgers, default heads and item group are set up as frmheads, Frmproperty and
''' frmItem_groups would write them.
''' </summary>
Public Class SalesTests
    Private ReadOnly ac As accountcls

    Public Sub New()
        NewCompany()
        ac = New accountcls
        For Each h In {"'SALES A/C','SALES'", "'VAT','Duties & Taxes'", "'BANK','Bank Accounts'", "'ROUND OFF','Expenses (Indirect)'", "'RAM','Trade Debtor'"}
            ac.executenonquery("insert into heads (head,group_name) values (" & h & ")")
        Next
        ' The template prints each saved bill, which finds no printer here.
        ac.executenonquery("update defaults set bank_chrg_head='BANK', addother_head='ROUND OFF', roundamt_head='ROUND OFF', salesbillprint=0")
        ac.executenonquery("insert into item_groups (group_name,sales,sales_ret,purchase,purchase_ret,stock_type,show_expiredt) values ('GENERAL','SALES A/C','SALES A/C','SALES A/C','SALES A/C','Quantity',False)")
        ac.executenonquery("insert into unit_type (type,decimal_part) values ('NOS',0)")
    End Sub

    ''' <summary>Answers the next message box with Yes, or OK where it only tells (MsgBox waits for it).</summary>
    Private Sub Answer()
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   For Each c As Control In f.Controls
                                       If TypeOf c Is Button AndAlso (c.Text.Replace("&", "") = "Yes" Or c.Text = "OK") Then
                                           t.Stop()
                                           CType(c, Button).PerformClick()
                                           Exit Sub
                                       End If
                                   Next
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Types text into a grid cell through its editor, as the keyboard does.</summary>
    Private Sub Enter(ByVal frm As frmsales_info, ByVal col As Integer, ByVal text As String)
        frm.flexGrid.StartEditing(frm.flexGrid.Rows.Count - 1, col)
        frm.flexGrid.Editor.Text = text
        frm.flexGrid.Focus()
        Application.DoEvents()
    End Sub

    ''' <summary>An item of group GENERAL with 10 in stock, and a sales form on a new bill.</summary>
    Private Function NewSale() As frmsales_info
        ac.executenonquery("insert into items (name,gpname,unit,mrp,selling_rate,vat,vat_head) values ('SOAP','GENERAL','NOS',12,10,5,'VAT')")
        ac.executenonquery("insert into purchase_invoice (type,item,qty,rate,mrp,lc) values ('O','SOAP',10,10,12,8)")
        Dim frm As New frmsales_info
        frm.update_cmb()
        frm.Show()
        Return frm
    End Function

    ''' <summary>Bill 1 to RAM: 3 SOAP at 10 with 5% VAT, saved.</summary>
    Private Function SavedSale() As frmsales_info
        Dim frm As frmsales_info = NewSale()
        frm.cmbtype.Text = ""
        Typed(frm.cmbtype, "RAM")
        Billed(frm)
        Return frm
    End Function

    ''' <summary>Adds a line of 3 SOAP and saves the bill, answering Yes; returns the windows answered.</summary>
    Private Function Billed(ByVal frm As frmsales_info) As List(Of String)
        ' On to Add, as Enter through the rest of the header goes.
        frm.btnadd.Focus()
        frm.btnadd.PerformClick()
        Enter(frm, 0, "SOAP")
        Enter(frm, 4, "3")
        Return Answering(DialogResult.Yes, Sub() frm.btnsave.PerformClick())
    End Function

    Private Function StockOf(ByVal item As String) As Decimal
        For Each r As DataRow In New Inventorycls().extract_stock_summary(False).Rows
            If r("name") = item Then Return r("qty")
        Next
        Return 0
    End Function

    <Fact>
    Public Sub ItemFormCreatesAndEditsAnItem()
        Dim frm As New frmItem_details
        frm.Show()
        frm.editname.Text = "Soap"
        frm.cmbgroup.Text = "GENERAL"
        frm.cmbunit.Text = "NOS"
        frm.txtselling_rate.Text = "10"
        frm.txtvat.Text = "5"
        frm.cmbvat_head.Text = "VAT"
        Answer()
        frm.btnsave.PerformClick()
        ' Saving the same name again updates it.
        frm.txtselling_rate.Text = "11"
        Answer()
        frm.btnsave.PerformClick()
        frm.Close()
        ' The item reads back with its group's heads and stock type and its unit's decimal places.
        Dim r = New Inventorycls().stpr_item_find_name("Soap")
        Assert.True(r.Read())
        Assert.Equal(11D, r("selling_rate"))
        Assert.Equal("SALES A/C", r("sales"))
        Assert.Equal("Quantity", r("stock_type"))
        Assert.False(r.Read())
    End Sub

    <Fact>
    Public Sub SaleIsSavedBalancedFoundAndTakenFromStock()
        Dim frm As frmsales_info = SavedSale()
        ' After the save the form offers the next bill number.
        Assert.Equal("2", frm.txtinvno.Text)
        ' 30 + 1.50 VAT = 31.50, rounded to 32: the party's debit equals the credits.
        Dim r = ac.selectsql("select sum(debit) as d, sum(credit) as c from cashbook where i_b_no='1'")
        r.Read()
        Assert.Equal(32D, r("d"))
        Assert.Equal(32D, r("c"))
        Assert.Equal(7D, StockOf("SOAP"))

        frm.txtinvno.Text = "1"
        frm.findsales("1", "S")
        Assert.Equal("RAM", frm.cmbtype.Text)
        Assert.Equal(2, frm.flexGrid.Rows.Count)
        Assert.Equal(3D, frm.flexGrid(1, 4))
        Assert.Equal("0.5", frm.txtrounded.Text)
        Assert.Equal("32", frm.txtnetamount.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub SavedBillIsWrittenForItsPrint()
        ' The bill report is read from the working folder, as the program reads it from its own.
        Environment.CurrentDirectory = ProgramFolder
        ac.executenonquery("update defaults set salesbillprint=-1, billprintpreview=-1")
        SavedSale().Close()
        Dim r = New DBhandle(procedure.cinistring).selectsql("select item, qty, amount, net, inword from bill")
        Assert.True(r.Read())
        Assert.Equal("SOAP", r("item"))
        Assert.Equal(3D, r("qty"))
        Assert.Equal(30D, r("amount"))
        Assert.Equal(32D, r("net"))
        Assert.Equal("Thirty Two Only", r("inword"))
        Assert.False(r.Read())
        r.Close()
    End Sub

    <Fact>
    Public Sub SaleIsModifiedThenDeleted()
        Dim frm As frmsales_info = SavedSale()
        Dim shown = frm.Menumainsales.CloneMenu()
        frm.txtinvno.Text = "1"
        frm.findsales("1", "S")
        Enter(frm, 4, "5")
        Answer()
        frm.btnsave.PerformClick()
        Assert.Equal(5D, StockOf("SOAP"))
        ' The bill is replaced, not added again, and the counter stays at 2.
        Dim r = ac.selectsql("select count(*) as n from sales_details")
        r.Read()
        Assert.Equal(1L, CLng(r("n")))

        frm.txtinvno.Text = "1"
        frm.findsales("1", "S")
        Answer()
        Assert.True(Dropped(shown, 3).Enabled)
        shown.MenuItems(3).PerformClick()
        Assert.Equal(10D, StockOf("SOAP"))
        Assert.False(ac.selectsql("select * from cashbook where i_b_no='1'").Read())
        Assert.Equal("2", frm.txtinvno.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ErasedPartyIsRefused()
        Dim frm As frmsales_info = NewSale()
        Typed(frm.cmbtype, "RAM")
        frm.cmbtype.Text = ""
        Assert.Equal({":Not Saved"}, Billed(frm).ToArray())
        Assert.False(ac.selectsql("select * from cashbook").Read())
        frm.Close()
    End Sub

    <Fact>
    Public Sub ItemCellF1TakesTheFirstItemAndCtrlEnterKeepsTheBill()
        Dim frm As frmsales_info = NewSale()
        Dim keyUp = Sub(k As Keys) frm.GetType().GetMethod("cmbname_KeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {frm.cmbname, New KeyEventArgs(k)})
        Dim f1 = Sub(f As Form)
                     Dim find = DirectCast(f, frmfinditem)
                     find.flex_grd.Row = 1
                     find.GetType().GetMethod("flex_KeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(find, {find.flex_grd, New KeyEventArgs(Keys.Return)})
                 End Sub
        Answering(f1, Sub() keyUp(Keys.F1))
        Assert.Equal("SOAP", frm.cmbname.Text)
        ' Ctrl+Enter opens the item window, then reloads the lists with the bill's party, date and line kept.
        frm.cmbtype.Text = "RAM"
        frm.dt.Value = login_date.AddDays(-2)
        frm.btnadd.PerformClick()
        Enter(frm, 0, "SOAP")
        Assert.Equal({"frmItem_details:Item Details"}, Answering(DialogResult.Cancel, Sub() keyUp(Keys.Control Or Keys.Enter)).ToArray())
        Assert.Equal("SOAP", frm.flexGrid(1, 0))
        Assert.Equal("RAM", frm.cmbtype.Text)
        Assert.Equal(login_date.AddDays(-2), frm.dt.Value)
        frm.Close()
    End Sub

    <Fact>
    Public Sub BatchDropDownFillsTheLine()
        Dim frm As frmsales_info = NewSale()
        ac.executenonquery("update item_groups set stock_type='Batch'")
        ac.executenonquery("update purchase_invoice set batch_no='B1', rate=11")
        frm.btnadd.PerformClick()
        Enter(frm, 0, "SOAP")
        Dim r As Integer = frm.flexGrid.Rows.Count - 1
        frm.flexGrid.Select(r, 1)
        frm.GetType().GetMethod("flexGrid_KeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {frm.flexGrid, New KeyEventArgs(Keys.Enter)})
        ' The drop-down lists B1 under its heading row; Enter there takes it.
        Dim dropdown As MultiColumnDropDown = Application.OpenForms.OfType(Of MultiColumnDropDown)().Single()
        Dim list As C1.Win.C1FlexGrid.C1FlexGrid = dropdown.Controls(0)
        Assert.Equal("B1", list(1, 0))
        list.Row = 1
        dropdown.GetType().GetMethod("Accept", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dropdown, Nothing)
        Application.DoEvents()
        Assert.Equal("B1", frm.flexGrid(r, 1))
        Assert.Equal(11D, frm.flexGrid(r, 3))
        Assert.Equal(10D, frm.flexGrid(r, 4))
        Assert.Equal(12D, frm.flexGrid(r, 2))
        Assert.Equal(110D, frm.flexGrid(r, 8))
        frm.Close()
    End Sub

    ''' <summary>Saves a cash return of 2 SOAP, with the other charge given; returns the form.</summary>
    Private Function SavedCashReturn(ByVal othercharge As String) As frmsales_info
        Dim frm As frmsales_info = NewSale()
        frm.Menusales_ret.PerformClick()
        frm.cmbtype.Text = "CASH"
        frm.txtbankcharge.Text = othercharge
        frm.btnadd.PerformClick()
        Enter(frm, 0, "SOAP")
        Enter(frm, 4, "2")
        Answer()
        frm.btnsave.PerformClick()
        Return frm
    End Function

    <Fact>
    Public Sub SaleReturnWithOtherChargeIsDeletedWhole()
        Dim frm As frmsales_info = SavedCashReturn("2")
        Assert.True(ac.selectsql("select * from cashbook where i_b_no='1' and debit=2").Read())
        ' Deleting the return takes all its postings, the other charge's as well.
        frm.txtinvno.Text = "1"
        frm.findsales("1", "C")
        Answer()
        frm.Menudeletesales.PerformClick()
        Assert.False(ac.selectsql("select * from cashbook where i_b_no='1'").Read())
        frm.Close()
    End Sub

    <Fact>
    Public Sub CashSaleReturnPutsStockBack()
        Dim frm As frmsales_info = SavedCashReturn("0.00")
        Assert.Equal(12D, StockOf("SOAP"))
        ' A cash return posts no party lines: only the return and VAT heads, as cash (type C).
        Dim r = ac.selectsql("select head, type from cashbook where i_b_no='1' order by head")
        Assert.True(r.Read())
        Assert.Equal("SALES A/C", r("head"))
        Assert.Equal("C", r("type"))
        Assert.True(r.Read())
        Assert.Equal("VAT", r("head"))
        Assert.False(r.Read())
        frm.Close()
    End Sub
End Class
