' Keeps the items table in step with a list of item names and a set of edit fields. On load, the
' form fills the group, unit and VAT head lists, blanks the fields and reads every item name into
' lstview. Double-clicking a name, pressing Enter in the list, or leaving the name box on a known
' name copies that item's row into the fields. Save and delete run one positional-parameter
' statement each through runsql and then reload lstview. Save depends on lstview being current,
' because it checks the list to choose between update and insert.
Imports System.Data.OleDb
''' <summary>
''' Creates, edits and deletes the rows of the items table. The name is the key: saving an existing
''' name updates that item, any other name adds a new one. Stock type, heads and expiry display come
''' from the item's group, decimal places from its unit.
''' </summary>
Public Class frmItem_details
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Built once, when the form is created, from capfile_location; runsql opens a fresh connection
    ''' with it for each statement.
    ''' </summary>
    Dim cstring As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & capfile_location & ";Jet OLEDB:Encrypt Database=True;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The lists are filled before btnAdd_Click blanks the fields, and updatelst runs last so that
    ''' save has a current list of names to check against.
    ''' </summary>
    Private Sub frmItem_details_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim inv As New Inventorycls
        Dim acc As New accountcls
        ' Each reader is closed before the variable takes the next one, so only one reader is open
        ' at a time.
        Dim dr As OleDbDataReader = inv.stpr_group_getall()
        While dr.Read()
            cmbgroup.Items.Add(dr("group_name"))
        End While
        dr.Close()
        dr = acc.selectsql("select * from unit_type")
        While dr.Read()
            cmbunit.Items.Add(dr("type"))
        End While
        dr.Close()
        dr = acc.stpr_head_getall()
        While dr.Read()
            cmbvat_head.Items.Add(dr("head"))
        End While
        dr.Close()
        btnAdd_Click(sender, e)
        updatelst()
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' Only the name is trimmed before the check; the numeric fields may stay blank because Val
        ' turns "" into 0.
        If Len(Trim(editname.Text)) = 0 Or Len(cmbgroup.Text) = 0 Or Len(cmbunit.Text) = 0 Then
            MsgBox("Please Check the Values ", MsgBoxStyle.Question, "Values Can't be Empty")
            Exit Sub
        End If
        ' The name goes last so the same list serves the update's where clause and the insert.
        Dim values() As Object = {cmbgroup.Text, cmbunit.Text, Val(txtmrp.Text), Val(txtselling_rate.Text), Val(txtmrp_discount.Text), Val(txtdiscount.Text), Val(txtvat.Text), cmbvat_head.Text, Val(txtreorder.Text), Val(txtstock_value.Text), Trim(editname.Text)}
        ' FindStringExact ignores case, so typing "soap" when "Soap" is listed takes the update
        ' branch for that item rather than adding a new one.
        If lstview.FindStringExact(Trim(editname.Text)) >= 0 Then
            ' DefaultButton2 makes No the default, so a stray Enter does not overwrite an existing
            ' item.
            If MsgBox("Modify Existing Details " & editname.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Message") = vbNo Then Exit Sub
            runsql("update items set gpname=?, unit=?, mrp=?, selling_rate=?, mrp_discount=?, discount=?, vat=?, vat_head=?, reorder_level=?, stock_value=? where name=?", values)
        Else
            If MsgBox("Save New Details", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Message") = vbNo Then Exit Sub
            runsql("insert into items (gpname, unit, mrp, selling_rate, mrp_discount, discount, vat, vat_head, reorder_level, stock_value, name) values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", values)
        End If
        updatelst()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MsgBox("Do you want to delete the Item -" & editname.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Warning") = vbNo Then Exit Sub
        ' If no row has that name, the statement changes nothing, and the list is simply reloaded.
        runsql("delete * from items where name=?", New Object() {Trim(editname.Text)})
        updatelst()
        btnAdd_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Only the eight text boxes are cleared; group, unit and VAT head keep their last choice for
    ''' the next item.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        For Each txt As TextBox In New TextBox() {editname, txtmrp, txtselling_rate, txtmrp_discount, txtdiscount, txtvat, txtreorder, txtstock_value}
            txt.Text = ""
        Next
        editname.Focus()
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    Private Sub lstview_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstview.DoubleClick
        Dim inv As New Inventorycls
        Dim dr As OleDbDataReader = inv.stpr_item_find_name(CStr(lstview.SelectedItem))
        If dr.Read() Then
            editname.Text = dr("name")
            ' Appending "" turns a null group, unit or VAT head into an empty string before it
            ' reaches the combo box.
            cmbgroup.Text = dr("gpname") & ""
            cmbunit.Text = dr("unit") & ""
            txtmrp.Text = dr("mrp")
            txtselling_rate.Text = dr("selling_rate")
            txtmrp_discount.Text = dr("mrp_discount")
            txtdiscount.Text = dr("discount")
            txtvat.Text = dr("vat")
            cmbvat_head.Text = dr("vat_head") & ""
            txtreorder.Text = dr("reorder_level")
            txtstock_value.Text = dr("stock_value")
        End If
        dr.Close()
    End Sub

    Private Sub lstview_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lstview.KeyPress
        ' Enter in the list loads the selected item just as a double-click does.
        If e.KeyChar = ControlChars.Cr Then lstview_DoubleClick(sender, e)
    End Sub

    ''' <summary>
    ''' Leaving the name box on an existing item's name loads that item.
    ''' </summary>
    Private Sub editname_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles editname.Leave
        Dim i As Integer = lstview.FindStringExact(Trim(editname.Text))
        If i >= 0 Then
            lstview.SelectedIndex = i
            lstview_DoubleClick(sender, e)
        End If
    End Sub

    Private Sub editname_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles editname.KeyUp
        editmask(editname, e, "Propertext")
    End Sub

    Private Sub combo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbgroup.KeyUp, cmbunit.KeyUp, cmbvat_head.KeyUp
        ' AutoComplete runs only once the combo box has some text.
        If CType(sender, ComboBox).Text.Length > 0 Then AutoComplete(sender, e, True)
    End Sub

    Private Sub number_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmrp.KeyPress, txtselling_rate.KeyPress, txtmrp_discount.KeyPress, txtdiscount.KeyPress, txtvat.KeyPress, txtreorder.KeyPress, txtstock_value.KeyPress
        ' Only allow digits, the point and backspace.
        If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back Then e.Handled = True
    End Sub

    ''' <summary>
    ''' KeyPreview is on: Escape closes the form, and Enter moves to the next field in tab order.
    ''' </summary>
    Private Sub frmItem_details_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then Me.Close()
        ' Buttons and the list are left out, so Enter still presses a button or loads a list item
        ' instead of moving the focus.
        If e.KeyChar = ControlChars.Cr And Not TypeOf ActiveControl Is Button And Not TypeOf ActiveControl Is ListBox Then Me.SelectNextControl(ActiveControl, True, True, True, True)
    End Sub

    ''' <summary>
    ''' Rebuilt in full after every save and delete, because btnsave_Click and editname_Leave treat
    ''' this list as the record of which names already exist.
    ''' </summary>
    Private Sub updatelst()
        Dim inv As New Inventorycls
        Dim dr As OleDbDataReader = inv.stpr_item_getall()
        lstview.Items.Clear()
        While dr.Read()
            lstview.Items.Add(dr("name"))
        End While
        dr.Close()
    End Sub

    ''' <summary>
    ''' Runs one statement with its values bound, in order, to the ? markers.
    ''' </summary>
    Private Sub runsql(ByVal sql As String, ByVal values() As Object)
        ' OLE DB binds parameters by position, not by name, so the values must follow the order of
        ' the ? markers. In the update, the eleventh value, the name, fills the where clause.
        Dim cn As New OleDbConnection(cstring)
        Dim cmd As New OleDbCommand(sql, cn)
        For Each v As Object In values
            cmd.Parameters.AddWithValue("?", v)
        Next
        ' The connection is opened only after the command is built and closed straight after the
        ' statement runs.
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()
    End Sub

End Class
