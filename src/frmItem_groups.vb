' Maintains the item_groups table through one form, using accountcls for every query and command.
' On load, the four ledger combos are filled from the PURCHASE and SALES groups that
' accountcls.groups_ledger places into dstask.group_ledger, and updatelst fills the group list and
' the Under combo from the table. Double-clicking a list entry, pressing Enter on it, or leaving
' the name box on a known name copies that row into the edit controls. Save updates or inserts a
' row keyed on the group name, Delete removes one by that name, and each write that goes ahead is
' followed by updatelst so the list and Under combo stay in step with the table.
Imports System.Data.OleDb
Public Class frmItem_groups
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub


#End Region

    Friend modify As Boolean = False

    ''' <summary>
    ''' Saves by looking the typed name up first: if a row exists the user confirms an update,
    ''' otherwise confirms an insert. A blank name, or a name equal to its own Under value such as
    ''' Tools under Tools, is rejected before any database access.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If Len(editname.Text) = 0 Then
            MsgBox("Please Check the Values ", MsgBoxStyle.Question, "Values Can't be Empty")
            Exit Sub
        End If
        If editname.Text = cmbunder.Text Then
            MsgBox("Group name and Under should be different", MsgBoxStyle.Question, "Message")
            Exit Sub
        End If

        Dim dacc As New accountcls
        Dim dr As OleDbDataReader
        ' Single quotes are doubled so a name like O'Neil becomes O''Neil inside the SQL literal.
        dr = dacc.selectsql("select * from item_groups where group_name='" & Replace(editname.Text, "'", "''") & "'")
        If dr.Read Then
            ' Answering No jumps to ext, which skips the list refresh but still closes the reader.
            ' DefaultButton2 makes No the default answer.
            If MsgBox("Modify Exisging Details" & editname.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Message") = vbNo Then GoTo ext
            ' The WHERE clause matches the same name that is written back, so this changes every
            ' other column and leaves group_name as it was. chkexpiredt.Checked is concatenated as
            ' its Boolean text.
            dacc.executenonquery("update item_groups set group_name=" & PrepareStr(editname.Text) & ", Classification=" & PrepareStr(txtclassification.Text) & ", under=" & PrepareStr(cmbunder.Text) & ", sales=" & PrepareStr(cmbsales.Text) & ", sales_ret=" & PrepareStr(cmbsales_ret.Text) & ", Purchase =" & PrepareStr(cmbpurchase.Text) & ", purchase_ret=" & PrepareStr(cmbpurchase_ret.Text) & ", stock_type= " & PrepareStr(cmbstock.Text) & ", show_expiredt= " & chkexpiredt.Checked & " where group_name='" & Replace(editname.Text, "'", "''") & "'")
        Else
            If MsgBox("Save New Details", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Message") = vbNo Then GoTo ext
            dacc.executenonquery("insert into item_groups (group_name,classification,under,sales,sales_ret,purchase,purchase_ret,stock_type,show_expiredt) values (" & PrepareStr(editname.Text) & "," & PrepareStr(txtclassification.Text) & "," & PrepareStr(cmbunder.Text) & "," & PrepareStr(cmbsales.Text) & "," & PrepareStr(cmbsales_ret.Text) & "," & PrepareStr(cmbpurchase.Text) & "," & PrepareStr(cmbpurchase_ret.Text) & "," & PrepareStr(cmbstock.Text) & "," & chkexpiredt.Checked & " )")
        End If
        ' Rebuilds the list and Under combo so a new group can be chosen as a parent straight
        ' away.
        updatelst()
' Both the confirmed and the cancelled paths meet here, so the reader opened above is closed once
' either way. It stays open while the update or insert runs.
ext:
        dr.Close()
        dr = Nothing
        dacc = Nothing
    End Sub

    Private Sub Item_unit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objclsacc As New accountcls
        Dim i As Int16 = 0
        ' group_ledger is cleared before each fill so purchase ledgers and sales ledgers never end
        ' up in the same combos.
        dstask.group_ledger.Clear()
        objclsacc.groups_ledger("PURCHASE", dstask)
        For i = 0 To dstask.group_ledger.Count - 1
            ' The same purchase ledger names feed both the purchase and the purchase-return
            ' combos.
            cmbpurchase.Items.Add(dstask.group_ledger(i).Item("name"))
            cmbpurchase_ret.Items.Add(dstask.group_ledger(i).Item("name"))
        Next
        dstask.group_ledger.Clear()
        objclsacc.groups_ledger("SALES", dstask)
        For i = 0 To dstask.group_ledger.Count - 1
            ' The same sales ledger names feed both the sales and the sales-return combos.
            cmbsales.Items.Add(dstask.group_ledger(i).Item("name"))
            cmbsales_ret.Items.Add(dstask.group_ledger(i).Item("name"))
        Next
        dstask.group_ledger.Clear()
        updatelst()
        ' New entries start with stock type None until a row is loaded.
        cmbstock.Text = "None"
    End Sub

    Private Sub Item_unit_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Escape closes the form from any key press that reaches the form's KeyPress handler.
        If e.KeyChar = Chr(Keys.Escape) Then Me.Close()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Only the name is cleared. The other fields keep their last values, so a new group takes
        ' them unless they are changed.
        editname.Text = ""
        editname.Focus()
    End Sub

    ''' <summary>
    ''' Loads the selected group into the edit controls. A null column leaves its control holding
    ''' whatever it showed before. stock_type and show_expiredt are read without a null check, so
    ''' the row needs values in both.
    ''' </summary>
    Private Sub lstview_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstview.DoubleClick
        Dim dacc As New accountcls
        Dim drr As OleDbDataReader
        drr = dacc.selectsql("select * from item_groups where group_name='" & Replace(CStr(lstview.SelectedItem), "'", "''") & "'")
        If drr.Read Then
            editname.Text = drr.Item("group_name")
            If Not IsDBNull(drr.Item("Classification")) Then txtclassification.Text = drr.Item("Classification")
            If Not IsDBNull(drr.Item("under")) Then cmbunder.Text = drr.Item("under")
            If Not IsDBNull(drr.Item("sales")) Then cmbsales.Text = drr.Item("sales")
            If Not IsDBNull(drr.Item("sales_ret")) Then cmbsales_ret.Text = drr.Item("sales_ret")
            If Not IsDBNull(drr.Item("Purchase")) Then cmbpurchase.Text = drr.Item("Purchase")
            If Not IsDBNull(drr.Item("purchase_ret")) Then cmbpurchase_ret.Text = drr.Item("purchase_ret")
            cmbstock.Text = drr.Item("stock_type")
            chkexpiredt.Checked = drr.Item("show_expiredt")
        End If
        drr.Close()
        drr = Nothing
        dacc = Nothing
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Deletes by the text in the name box, not by the list selection. No is the default
        ' answer.
        If MsgBox("Do you want to delete the Group -" & editname.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Warning") = vbNo Then Exit Sub
        Dim dacc As New accountcls
        dacc.executenonquery("delete * from item_groups where group_name='" & Replace(editname.Text, "'", "''") & "'")
        dacc = Nothing
        ' After deleting, the list is rebuilt and btnAdd_Click empties the name box for the next
        ' entry.
        updatelst()
        btnAdd_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Refills the group list and the Under combo in name order from a single read of the table.
    ''' </summary>
    Private Sub updatelst()
        Dim dacc As New accountcls
        Dim drr As OleDbDataReader = dacc.selectsql("select * from item_groups order by group_name")
        cmbunder.Items.Clear()
        ' The leading blank entry lets a group be saved with no parent.
        cmbunder.Items.Add("")
        lstview.Items.Clear()
        Do While drr.Read
            lstview.Items.Add(drr.Item("group_name"))
            cmbunder.Items.Add(drr.Item("group_name"))
        Loop
        drr.Close()
        dacc = Nothing
        lstview.Refresh()
    End Sub

    Private Sub lstview_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lstview.KeyPress
        ' Enter on the list acts like a double-click and loads the selected group.
        If e.KeyChar = ControlChars.Cr Then lstview_DoubleClick(sender, e)
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    Private Sub editname_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles editname.KeyUp
        editmask(editname, e, "Propertext")
    End Sub

    Private Sub txtclassification_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtclassification.KeyUp
        editmask(txtclassification, e, "Propertext")
    End Sub

    Private Sub cmbunder_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbunder.KeyUp
        ' Autocomplete runs only once the combo holds some text.
        If cmbunder.Text.Length > 0 Then AutoComplete(cmbunder, e, True)
    End Sub

    Private Sub cmbsales_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbsales.KeyUp
        If cmbsales.Text.Length > 0 Then AutoComplete(cmbsales, e, True)
    End Sub

    Private Sub cmbsales_ret_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbsales_ret.KeyUp
        If cmbsales_ret.Text.Length > 0 Then AutoComplete(cmbsales_ret, e, True)
    End Sub

    Private Sub cmbpurchase_ret_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbpurchase_ret.KeyUp
        If cmbpurchase_ret.Text.Length > 0 Then AutoComplete(cmbpurchase_ret, e, True)
    End Sub

    Private Sub cmbpurchase_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbpurchase.KeyUp
        If cmbpurchase.Text.Length > 0 Then AutoComplete(cmbpurchase, e, True)
    End Sub

    Private Sub cmbstock_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbstock.Leave
        ' Leaving the stock type combo sends focus to Save, the last step of the entry sequence.
        btnsave.Focus()
    End Sub

    ''' <summary>
    ''' When the typed name already exists, the matching list entry is found and loaded. Each entry
    ''' is selected in turn and compared after trimming both sides. The loop stops on the match with
    ''' it left selected, and deselects every entry it passes over.
    ''' </summary>
    Private Sub editname_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles editname.Leave
        Dim dacc As New accountcls
        Dim drr As OleDbDataReader
        ' The lookup trims the typed name, while btnsave_Click sends it untrimmed. A name with
        ' trailing spaces can therefore match here yet be inserted as a separate row on save.
        drr = dacc.selectsql("select * from item_groups where group_name='" & Replace(Trim(editname.Text), "'", "''") & "'")
        If drr.Read Then
            lstview.ClearSelected()
            Dim i As Int16 = 0
            For i = 0 To lstview.Items.Count - 1
                lstview.SetSelected(i, True)
                If Trim(lstview.SelectedItem) = Trim(editname.Text) Then
                    ' Reuses the double-click loader, which reads the row again through the
                    ' now-selected list item.
                    lstview_DoubleClick(sender, e)
                    Exit For
                End If
                lstview.SetSelected(i, False)
            Next
        End If
        drr.Close()
        drr = Nothing
        dacc = Nothing
    End Sub

    Private Sub editname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles editname.KeyPress
        ' Enter moves focus through the fields in this order: name, classification, under, sales,
        ' sales return, purchase, purchase return, stock type, then Save.
        If e.KeyChar = ControlChars.Cr Then txtclassification.Focus()
    End Sub

    Private Sub txtclassification_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtclassification.KeyPress
        If e.KeyChar = ControlChars.Cr Then cmbunder.Focus()
    End Sub

    Private Sub cmbunder_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbunder.KeyPress
        If e.KeyChar = ControlChars.Cr Then cmbsales.Focus()
    End Sub

    Private Sub cmbsales_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbsales.KeyPress
        If e.KeyChar = ControlChars.Cr Then cmbsales_ret.Focus()
    End Sub

    Private Sub cmbsales_ret_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbsales_ret.KeyPress
        If e.KeyChar = ControlChars.Cr Then cmbpurchase.Focus()
    End Sub

    Private Sub cmbpurchase_ret_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbpurchase_ret.KeyPress
        ' Purchase return comes after purchase in the Enter sequence, so this handler leads on to
        ' stock type.
        If e.KeyChar = ControlChars.Cr Then cmbstock.Focus()
    End Sub

    Private Sub cmbpurchase_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbpurchase.KeyPress
        If e.KeyChar = ControlChars.Cr Then cmbpurchase_ret.Focus()
    End Sub

    Private Sub cmbstock_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbstock.KeyPress
        If e.KeyChar = ControlChars.Cr Then btnsave.Focus()
    End Sub

End Class
