' Drives the purchase form and the trial balance form as a user would, then checks what their
' C1FlexGrid grids hold. The purchase test types an invoice line, checks that it was autosaved to
' purchase.xls in work_place, clears the grid and reloads it from that file. The drop-down test
' picks a row in a MultiColumnDropDownlist and checks the cell it writes. The trial balance test
' inserts three heads and reads back the group and grand totals.
Imports System.IO
Imports Accounting

''' <summary>
''' Jobs that rest on the grid: the purchase invoice lines autosaved to purchase.xls and loaded back,
''' and the trial balance's group and grand totals (Subtotal).
''' </summary>
Public Class GridTests
    ''' <summary>
    ''' Each test gets a fresh company from the template; the path NewCompany returns is not kept.
    ''' </summary>
    Public Sub New()
        NewCompany()
    End Sub

    ''' <summary>Types a cell as the user does: opens the editor, enters the text, moves on (which ends the edit).</summary>
    Private Shared Sub TypeCell(ByVal g As C1.Win.C1FlexGrid.C1FlexGrid, ByVal row As Integer, ByVal col As Integer, ByVal text As String)
        ' StartEditing returns False when the cell cannot be edited, so a locked column fails here
        ' rather than at a later assert.
        Assert.True(g.StartEditing(row, col))
        g.Editor.Text = text
        g.Select(row, col + 1)
    End Sub

    <Fact>
    Public Sub PurchaseLinesAutosavedToPurchaseXlsLoadBackIntoTheGrid()
        ' A new, empty folder means purchase.xls can only exist if the typing below autosaved it.
        procedure.work_place = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(procedure.work_place)
        Dim db As New accountcls
        db.executenonquery("insert into item_groups (group_name, Purchase, purchase_ret, stock_type) values ('Food', 'Purchase A/c', 'Purchase Return A/c', 'None')")
        db.executenonquery("insert into items (name, gpname, mrp, selling_rate, vat, vat_head) values ('Rice', 'Food', 20, 18, 5, 'VAT 5%')")
        Dim frm As New frmpurchase_info
        frm.Show()
        frm.update_cmb()
        frm.txtinvno.Text = "101"
        frm.findpurchase("101", "", "P")
        Dim g = frm.flexGrid
        frm.btnadd.PerformClick()
        TypeCell(g, 1, 0, "Rice")
        TypeCell(g, 1, 1, "B7")
        TypeCell(g, 1, 5, "3")
        TypeCell(g, 1, 6, "17.5")
        Assert.True(File.Exists(Path.Combine(procedure.work_place, "purchase.xls")))

        ' Only the header row is left, so the load must supply the line itself.
        g.Rows.Count = 1
        frm.Menuloadgrid.PerformClick()
        ' The load re-reads the item master (LC back to 18) but keeps the saved quantity and amount.
        Assert.Equal(2, g.Rows.Count)
        ' Column 9 holds 52.5, which is 3 typed units times the typed rate of 17.5, not times 18.
        Assert.Equal({"Rice", "B7", "3", "18", "52.5", "Purchase A/c"}, Array.ConvertAll(New Object() {g(1, 0), g(1, 1), g(1, 5), g(1, 6), g(1, 9), g(1, 11)}, Function(v) Convert.ToString(v)))
        Assert.Equal("52.5", frm.txttotal.Text)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub DropDownListWritesThePickedChoiceIntoItsCell()
        Dim g As New C1.Win.C1FlexGrid.C1FlexGrid
        g.Rows.Count = 2
        g.Cols.Count = 3
        g(1, 0) = "Rice"
        Dim dropdown As New MultiColumnDropDownlist(g, 1, 2, {"Code|Unit", "K|Kilo", "B|Bag"}, 6)
        ' The list grid's row 0 holds the header "Code|Unit", so row 2 is "B|Bag".
        Dim list As C1.Win.C1FlexGrid.C1FlexGrid = dropdown.Controls(0)
        list.Row = 2
        ' Accept is not public, so it is invoked by reflection to commit the pick.
        dropdown.GetType().GetMethod("Accept", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dropdown, Nothing)
        ' Only the first column of the picked row, "B", is written, and column 0 is left alone.
        Assert.Equal({"Rice", "B"}, {g(1, 0), g(1, 2)})
        g.Dispose()
    End Sub

    <Fact>
    Public Sub TrialBalanceTotalsEachGroupAndTheWhole()
        Dim db As New accountcls
        db.executenonquery("insert into heads (head, ob, obtype, group_name) values ('Ram', 500, 'DB', 'Sundry Debtor')")
        db.executenonquery("insert into heads (head, ob, obtype, group_name) values ('Shyam', 300, 'DB', 'Sundry Debtor')")
        db.executenonquery("insert into heads (head, ob, obtype, group_name) values ('City Bank', 800, 'CR', 'Bank Accounts')")
        Dim frm As New frmtrial_balance
        frm.Show()
        frm.btnextract.PerformClick()
        Dim g = frm.flexgrid, shown As New List(Of String)
        For r As Integer = 1 To g.Rows.Count - 1
            shown.Add(g.GetDataDisplay(r, 1) & "|" & g.GetDataDisplay(r, 2) & "|" & g.GetDataDisplay(r, 3))
        Next
        ' The grand total comes first, with each group total above its heads. Sundry Debtor's
        ' debit is 500 + 300 = 800, which balances the bank's 800 credit. Head rows show two
        ' decimals and total rows do not.
        Assert.Equal({"Grand Total|800|800", "Total for Bank Accounts||800", "City Bank|0.00|800.00",
                      "Total for Sundry Debtor|800|", "Ram|500.00|0.00", "Shyam|300.00|0.00"}, shown.ToArray())
        frm.Dispose()
    End Sub
End Class
