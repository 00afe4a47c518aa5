Imports Accounting

''' <summary>
''' The day book built by accountcls.getcashbook into the typed DataSet, from cash vouchers posted
''' through the typed vra table, on a company copied from the template next to the program.
''' </summary>
Public Class TaskschemaTests
    Public Sub New()
        NewCompany()
    End Sub

    <Fact>
    Public Sub CashBookOpensAndClosesEachDay()
        Dim ac As New accountcls
        ac.executenonquery("INSERT into heads (head,ob,obtype,group_name) VALUES ('Sales',0,'CR','SALES')")
        ac.executenonquery("INSERT into heads (head,ob,obtype,group_name) VALUES ('Rent',0,'DB','Expenses (Indirect)')")
        Dim dstask As New taskschema
        Dim line As taskschema.vraRow = dstask.vra.NewRow()
        line.Head = "Sales" : line.Particular = " " : line.debit = 0 : line.amount = 250
        dstask.vra.AddvraRow(line)
        ac.vra_receipt(False, "CASH", 1, New Date(2024, 6, 10), "Counter sale", dstask)
        dstask.vra(0).Head = "Rent" : dstask.vra(0).amount = 100
        ac.vra_payment(False, "CASH", 1, New Date(2024, 6, 11), "June rent", dstask)

        ac.getcashbook("D", New Date(2024, 6, 10), New Date(2024, 6, 11), dstask)
        ' Each day opens with the running balance on the credit side and closes with it on the debit side.
        Dim rows = dstask.cashbook
        Dim got(rows.Count - 1) As String
        For i As Integer = 0 To rows.Count - 1
            got(i) = rows(i).Particular & " " & CDbl(rows(i).Debit) & "/" & CDbl(rows(i).Credit)
        Next
        Assert.Equal({"Opening Balance 0/0", "Counter sale 0/250", "Closing Balance 250/0", "Opening Balance 0/250", "June rent 100/0", "Closing Balance 150/0"}, got)
        Assert.Equal(New Date(2024, 6, 10), rows(2)._Date)
        Assert.Equal(New Date(2024, 6, 11), rows(5)._Date)
        Assert.Equal("Rent", rows(4).Head)
    End Sub
End Class
