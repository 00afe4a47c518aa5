Imports Accounting

''' <summary>
''' The database jobs through the program's own accountcls and DBhandle, on a company made from the
''' template (TestCompany).
''' </summary>
Public Class DatabaseTests
    Private ReadOnly company As String = NewCompany()
    Private ReadOnly day As Date = procedure.login_date

    <Fact>
    Public Sub CompanyFromTemplateOpens()
        ' open_company's read of the Company row: the period comes back as a date, the flags as Yes/No.
        Dim r = New accountcls().selectsql("select * from Company")
        Assert.True(r.Read())
        Assert.Equal(New Date(2024, 4, 1), r("period"))
        Assert.Equal(False, r("hide_Company"))
        ' No name until Company Info is saved: the year change compares it as text.
        Assert.Equal("", r("name"))
        r.Close()
    End Sub

    <Fact>
    Public Sub HeadAndReceiptReadBack()
        Dim ac As New accountcls
        ' frmheads' insert writes the Yes/No as True; the head is found by name without case, the
        ' VAT forms' "interstate_party=true" finds it, and it joins its group.
        ac.executenonquery("INSERT into heads ( head,alias,ob,obtype,group_name,interstate_party) VALUES ('Sales',NULL, 0,'CR','SALES'," & CStr(True) & ")")
        Dim r = ac.stpr_head_find_name("SALES")
        Assert.True(r.Read())
        Assert.Equal("SALES", r("group_type"))
        Assert.Equal(True, r("interstate_party"))
        r = ac.selectsql("select * from heads where interstate_party=true")
        Assert.True(r.Read())

        ' A cash receipt: its line is posted with the date as a day number, the receipt counter
        ' moves on through the ADODB recordset on defaults, and the voucher reads back by number.
        Dim dst As New taskschema
        Dim line As DataRow = dst.Tables("vra").NewRow()
        line("Head") = "Sales"
        line("amount") = 250D
        dst.Tables("vra").Rows.Add(line)
        Assert.True(ac.vra_receipt(False, "CASH", 1, day, "Counter sale", dst))
        r = ac.stpr_cashbook_find_voucher(1, "R")
        Assert.True(r.Read())
        Assert.Equal("Sales", r("head"))
        Assert.Equal(day, r("date_time"))
        Assert.Equal(250D, r("credit"))
        Assert.Equal("C", r("type"))
        r = ac.selectsql("select * from defaults")
        r.Read()
        Assert.Equal(2L, r("receiptno"))

        ' The ledger's stored queries take dates as parameters: the posting counts from the next day on.
        Dim ob As Decimal
        Dim obtype As String = ""
        ac.getheadob("Sales", day, ob, obtype)
        Assert.Equal(0D, ob)
        ac.getheadob("Sales", day.AddDays(1), ob, obtype)
        Assert.Equal(250D, ob)
        Assert.Equal("CR", obtype)
    End Sub

    <Fact>
    Public Sub JetDeleteAndFailingStatement()
        Dim db As New DBhandle("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & company)
        Dim ds As New DataSet
        Assert.Same(ds, db.fillds("select * from groups", ds, "groups"))
        Assert.True(ds.Tables("groups").Rows.Count > 0)
        ' "delete * from", as the report forms empty their tables.
        db.executenonquery("delete * from groups")
        Assert.False(db.selectsql("select * from groups").Read())
        ' A statement that fails raises OleDbException, which fillds turns into Nothing.
        Assert.Null(db.fillds("select * from no_such_table", ds, "x"))
    End Sub

    <Fact>
    Public Sub CompactKeepsTheCompany()
        ' backup's CompactDB: CreateObject("JRO.JetEngine") writes a compacted copy, the date of the
        ' compaction is stored in it, and the copy replaces the company file.
        Assert.True(procedure.CompactDB(company))
        Dim r = New accountcls().selectsql("select * from Propertyes")
        Assert.True(r.Read())
        Assert.Equal(Date.Today, CDate(r("lst_compac_date")).Date)
    End Sub
End Class
