' Edits one ledger head in a modal form: Showdialog loads the group list and either blank fields
' or an existing record, then btnsave_Click inserts or updates the heads table through accountcls.
' The constructor builds gpunder from the four party groups plus their child groups, and
' populatecmbunder uses that array to enable or disable the party detail controls for the chosen
' group. The fields new_head and head_id are set by Showdialog and then steer validate_heads,
' btnsave_Click and Updatehead. Showdialog must therefore be the entry point, rather than the base
' parameterless ShowDialog.
Option Explicit On 

Public Class frmheads

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Dim childs() As Object
        Dim i, j As Integer
        Dim accounttable As New accountcls

        ' The first four slots are the base party groups, and the loop below appends their child
        ' groups after them.
        gpunder(0) = "Sundry Creditor"
        gpunder(1) = "Sundry Debtor"
        gpunder(2) = "Trade Debtor"
        gpunder(3) = "Trade Creditor"

        ' Only the four base names are expanded, one level deep: each call to group_child gets the
        ' original gpunder(i), because appended children sit at index 4 and beyond.
        For i = 0 To 3
            childs = accounttable.group_child(gpunder(i))
            For j = 0 To childs.Length - 1
                ' Blank or all-space child entries are skipped, so only real names are added,
                ' already trimmed.
                If Len(Trim(childs(j))) > 0 Then
                    ' The array grows by one each time: a length of 4 becomes upper bound 4 and so
                    ' length 5, and the new last slot takes the child name.
                    ReDim Preserve gpunder(gpunder.Length)
                    gpunder(gpunder.Length - 1) = Trim(childs(j))
                End If
            Next
        Next

        accounttable = Nothing
        childs = Nothing
        i = 0
        j = 0

    End Sub

    ''' <summary>
    ''' True while the form is creating a ledger. Set by Showdialog and cleared after a successful
    ''' insert, so a second save of the same form would update instead.
    ''' </summary>
    Dim new_head As Boolean
    ''' <summary>
    ''' The head name the form was opened with. Updatehead matches on it, so a changed head text
    ''' renames the record instead of creating a new one.
    ''' </summary>
    Dim head_id As String
    Dim gpunder(3) As Object ' group under head

    ''' <summary>
    ''' Copies one heads row from an already-read reader into the controls, then refreshes which
    ''' controls are enabled for the loaded group.
    ''' </summary>
    Public Sub Fillfield(ByVal myreader As OleDb.OleDbDataReader)
        cmbunder.Text = myreader("group_name")
        If Not IsDBNull(myreader("alias")) Then txtalias.Text = Trim(myreader("alias"))

        txtob.Text = myreader("ob")

        ' The group is set raw above and then again trimmed here when it is not null, so the
        ' trimmed value wins for the binary search in populatecmbunder.
        If Not IsDBNull(myreader("Group_name")) Then cmbunder.Text = Trim(CStr(myreader("Group_name")))
        If Not IsDBNull(myreader("obtype")) Then cmbob.Text = myreader("obtype")

        If Not IsDBNull(myreader("name")) Then txtname.Text = myreader("name")

        If Not IsDBNull(myreader("address1")) Then txtadd1.Text = myreader("address1")

        If Not IsDBNull(myreader("address2")) Then txtadd2.Text = myreader("address2")

        If Not IsDBNull(myreader("address3")) Then txtadd3.Text = myreader("address3")

        If Not IsDBNull(myreader("tin_no")) Then txttin_no.Text = myreader("tin_no")

        If Not IsDBNull(myreader("phone")) Then txtphone.Text = myreader("phone")

        ' The checkbox takes the column directly, without the DBNull check the text fields use.
        chkinterstate.Checked = CBool(myreader("interstate_party"))

        If Not IsDBNull(myreader("email")) Then txtemail.Text = myreader("email")

        ' Called last so the enabled state matches the group name just loaded.
        populatecmbunder()

    End Sub
    ''' <summary>
    ''' Resets the opening balance to 0.00 CR and blanks the party details. The head, group and
    ''' interstate checkbox are left as they are.
    ''' </summary>
    Public Sub clearfield()
        txtob.Text = "0.00"
        cmbob.Text = "CR"
        txtname.Text = ""
        txtalias.Text = ""
        txtadd1.Text = ""
        txtadd2.Text = ""
        txtadd3.Text = ""
        txttin_no.Text = ""
        txtphone.Text = ""
        txtemail.Text = ""
    End Sub
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Saves after a read-only check, a required-field check and a Yes/No confirmation. Declining
    ''' or failing any of these exits without closing the form.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        Dim answer As Object
        Try
            ' Exits silently when the file reported by capfile_location is read-only. Any message
            ' is left to file_is_readonly.
            If procedure.file_is_readonly(procedure.capfile_location) Then Exit Sub
            If Not IsValidForm() Then
                MsgBox("Please Enter All Fields", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Message")
                txthead.Focus()
                Exit Sub
            End If

            Dim mymessage As New frmStatus
            Dim saved As Boolean
            If new_head = True Then
                answer = MsgBox("Save New Ledger", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Message")
                If Not answer = MsgBoxResult.Yes Then Exit Sub
                mymessage.Show("Please Wait Saving..")
                saved = Addhead()
                ' Once inserted, the form counts as editing an existing head.
                If saved Then new_head = False
            Else
                answer = MsgBox("Modify Existing Ledger : " & head_id, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Message")
                If Not answer = MsgBoxResult.Yes Then Exit Sub
                mymessage.Show("Please Wait Updating..")
                saved = Updatehead()
            End If
            ' A failed insert or update is reported and the form stays open with the entries.
            If Not saved Then mymessage.Dispose() : MsgBox("Ledger Not Saved", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Not Saved") : Exit Sub
            mymessage.Show("Completed")
            mymessage.Dispose()


        Catch ex As Exception
            Trace.WriteLine("Date Time : " & Now & ", Message : " & ex.Message & "," & ex.StackTrace)
        End Try

        ' Reached after a successful save and also after an exception caught above, so in both
        ' cases the form closes.
        Me.Close()

    End Sub

    ''' <summary>
    ''' The opening balance goes through the shared key handler with mode "N". The text fields below
    ''' use "A".
    ''' </summary>
    Private Sub txtob_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtob.KeyPress
        procedure.control_handle(txtob, Me, e, "N", True)
    End Sub

    Private Sub txthead_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txthead.Validated
        validate_heads()
    End Sub

    Private Sub cmbunder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbunder.SelectedIndexChanged
        populatecmbunder()

    End Sub
    ''' <summary>
    ''' Enables the party detail fields only when the trimmed group text is one of gpunder's
    ''' entries. The credit controls are enabled only for the four base group names.
    ''' </summary>
    Private Sub populatecmbunder()
        Dim groupIndex As Integer

        ' arrange all groups in array ascending order
        Array.Sort(gpunder)

        'find item position using binary search method
        ' return -1 if the value not found
        groupIndex = Array.BinarySearch(gpunder, Trim(cmbunder.Text))
        ' A negative index from BinarySearch means no exact, case-sensitive match in the sorted
        ' array, so groups such as expense heads get no address or contact fields.
        If groupIndex < 0 Then
            txtname.Enabled = False
            txtadd1.Enabled = False
            txtadd2.Enabled = False
            txtadd3.Enabled = False
            txttin_no.Enabled = False
            txtphone.Enabled = False
            txtemail.Enabled = False
            chkinterstate.Enabled = False
        Else

            txtname.Enabled = True
            txtadd1.Enabled = True
            txtadd2.Enabled = True
            txtadd3.Enabled = True
            txttin_no.Enabled = True
            txtphone.Enabled = True
            txtemail.Enabled = True
            chkinterstate.Enabled = True
        End If
        ' These compare the untrimmed text against the four base names only, so a child group
        ' enables the address fields but not the bill-by-bill and credit controls.
        If (StrComp(cmbunder.Text, "Trade Creditor") = 0) Or (StrComp(cmbunder.Text, "Trade Debtor") = 0) _
       Or (StrComp(cmbunder.Text, "Sundry Debtor") = 0) Or (StrComp(cmbunder.Text, "Sundry Creditor") = 0) _
        Then
            chkbill_by_bill_bal.Enabled = True
            lblcreditbal.Enabled = True
            txtcreditbal.Enabled = True
        Else
            chkbill_by_bill_bal.Enabled = False
            lblcreditbal.Enabled = False
            txtcreditbal.Enabled = False
        End If

    End Sub
    ''' <summary>True once the ledger is inserted; False when the insert failed.</summary>
    Private Function Addhead() As Boolean
        Dim mystring As String
        Dim accounttable As accountcls
        Dim myobj As frmaccount_info

        Try

            ' Save Head
            If Not IsValidForm() Then Exit Function
            ' Text values go through PrepareStr. The balance goes through Val then Str, so
            ' "12.50abc" becomes " 12.5" with a leading space and a dot decimal. The checkbox is
            ' written as the literal True or False.
            mystring = "INSERT into heads ( head,alias,ob,obtype,group_name,name,address1,address2,address3,tin_no,phone,interstate_party,email) VALUES (" & procedure.PrepareStr(txthead.Text) & "," & procedure.PrepareStr(txtalias.Text) & "," & Str(Val(txtob.Text)) & "," & procedure.PrepareStr(cmbob.Text) & "," & procedure.PrepareStr(cmbunder.Text) & "," & procedure.PrepareStr(txtname.Text) & "," & procedure.PrepareStr(txtadd1.Text) & "," & procedure.PrepareStr(txtadd2.Text) & "," & procedure.PrepareStr(txtadd3.Text) & "," & procedure.PrepareStr(txttin_no.Text) & "," & procedure.PrepareStr(txtphone.Text) & "," & CStr(chkinterstate.Checked) & "," & procedure.PrepareStr(txtemail.Text) & ")"
            accounttable = New accountcls
            accounttable.executenonquery(mystring)
            accounttable = Nothing

            ' The main window's ledger list, kept open, shows the new ledger.
            myobj = frm_main.frmaccountinfo
            myobj.PopulateListFromDS()
            myobj = Nothing
            ' Reached only after the insert and the list refresh both succeed. The early exit
            ' above and the Catch fall through and return the default False.
            Return True

        Catch ex As Exception
            Trace.WriteLine("Date Time : " & Now & ", Message : " & ex.Message & "," & ex.StackTrace)

        End Try

    End Function
    ''' <summary>True once the ledger is updated; False when the update failed.</summary>
    Private Function Updatehead() As Boolean
        Dim mystring As String
        Dim accounttable As accountcls

        Try
            ' Update Head
            If Not IsValidForm() Then Exit Function
            ' Every column, the head name included, is overwritten from the controls. The row is
            ' found by the original head_id, not by the edited name.
            mystring = "UPDATE heads SET head = " & procedure.PrepareStr(txthead.Text) & ", group_name = " & procedure.PrepareStr(cmbunder.Text) & ", alias = " & procedure.PrepareStr(txtalias.Text) & " ,ob = " & Str(Val(txtob.Text)) & ",obtype= " & procedure.PrepareStr(cmbob.Text) & " ,name = " & procedure.PrepareStr(txtname.Text) & " ,address1 = " & procedure.PrepareStr(txtadd1.Text) & " ,address2 = " & procedure.PrepareStr(txtadd2.Text) & " ,address3 = " & procedure.PrepareStr(txtadd3.Text) & " ,tin_no = " & procedure.PrepareStr(txttin_no.Text) & " ,phone = " & procedure.PrepareStr(txtphone.Text) & " ,interstate_party = " & CStr(chkinterstate.Checked) & " ,email = " & procedure.PrepareStr(txtemail.Text) & " WHERE head = " & procedure.PrepareStr(head_id)

            accounttable = New accountcls
            accounttable.executenonquery(mystring)
            accounttable = Nothing
            Return True

        Catch ex As Exception
            Trace.WriteLine("Date Time : " & Now & ", Message : " & ex.Message & "," & ex.StackTrace)
        End Try

    End Function
    ''' <summary>
    ''' Only the head name (trimmed) and the group are required. An all-space group still passes
    ''' because its text is not trimmed.
    ''' </summary>
    Private Function IsValidForm() As Boolean
        If (Len(Trim(txthead.Text)) = 0) Or (Len(cmbunder.Text) = 0) Then
            Return False
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' A True value for isNew opens a new head. With False, the record for head is loaded. A from
    ''' value of "purchase" or "sales" then overrides the loaded group.
    ''' </summary>
    Public Overloads Sub Showdialog(ByVal isNew As Boolean, ByVal head As String, ByVal from As String)
        Dim myreader As OleDb.OleDbDataReader
        Dim accounttable As accountcls

        ' These two fields drive validate_heads, btnsave_Click and Updatehead for the whole life
        ' of the dialog.
        head_id = head
        new_head = isNew

        accounttable = New accountcls
        ' Refills the group combo from the Groups table in group_type order, replacing any items
        ' from an earlier showing.
        myreader = accounttable.selectsql("select * from Groups order by group_type ")
        cmbunder.Items.Clear()

        Do While myreader.Read()
            cmbunder.Items.Add(myreader("group_type"))
        Loop
        myreader.Close()

        ' default head credit
        cmbob.Text = "CR"

        ' When editing, the head text is set even if the record lookup below finds no row. In that
        ' case the other fields keep their earlier values.
        If new_head = False Then
            txthead.Text = head
            myreader = accounttable.stpr_head_find_name(head)
            If myreader.Read() Then
                clearfield()
                Fillfield(myreader)
            End If
        Else
            clearfield()
        End If
        myreader.Close()
        myreader = Nothing

        accounttable = Nothing

        ' The override comes after loading, so a purchase or sales caller always gets the trade
        ' group, whatever group was stored.
        If StrComp(from, "purchase") = 0 Then cmbunder.Text = "Trade Creditor"
        If StrComp(from, "sales") = 0 Then cmbunder.Text = "Trade Debtor"
        Application.DoEvents()
        ' The dialog is modal, so the caller's Showdialog returns only after the form closes.
        Me.ShowDialog()
        txthead.Focus()
        Application.DoEvents()

    End Sub

    Private Sub cmbunder_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbunder.KeyUp
        procedure.AutoComplete(cmbunder, e, True)
    End Sub

    Private Sub txthead_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txthead.KeyUp
        procedure.editmask(txthead, e, "Propertext")
    End Sub

    Private Sub txtname_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtname.KeyUp
        procedure.editmask(txtname, e, "Propertext")
    End Sub

    Private Sub txtadd1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtadd1.KeyUp
        procedure.editmask(txtadd1, e, "Propertext")
    End Sub

    Private Sub txtadd2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtadd2.KeyUp
        procedure.editmask(txtadd2, e, "Propertext")
    End Sub

    Private Sub txtadd3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtadd3.KeyUp
        procedure.editmask(txtadd3, e, "Propertext")
    End Sub
    ''' <summary>
    ''' Rejects a head or alias that already exists when creating a new ledger. Each check disables
    ''' Save, and the next validation re-enables it first, so a corrected entry can be saved.
    ''' </summary>
    Private Sub validate_heads()
        Dim accounttable As accountcls
        Dim myreader As OleDb.OleDbDataReader
        btnsave.Enabled = True
        accounttable = New accountcls
        myreader = accounttable.stpr_head_find_name(txthead.Text)

        ' And, not AndAlso, so Read always runs. For an existing head the match on its own name is
        ' ignored because new_head is False.
        If (myreader.Read() = True) And (new_head = True) Then
            ' The message depends on whether the matching record has an alias, not on which field
            ' was typed.
            If Not IsDBNull(myreader("alias")) Then
                MsgBox("Same Alias Name Found, Enter Different One", MsgBoxStyle.OKOnly + MsgBoxStyle.Question, "Message")
            Else
                MsgBox("Same Head Name Found, Enter Different One", MsgBoxStyle.OKOnly + MsgBoxStyle.Question, "Message")
            End If
            txthead.SelectAll()
            btnsave.Enabled = False
        End If
        myreader.Close()

        ' The same lookup as for the head, run on the alias text, so an alias equal to another
        ' ledger's name is also caught.
        myreader = accounttable.stpr_head_find_name(txtalias.Text)
        If (myreader.Read() = True) And (new_head = True) Then
            If Not IsDBNull(myreader("alias")) Then
                MsgBox("Same Alias Name Found, Enter Different One", MsgBoxStyle.OKOnly + MsgBoxStyle.Question, "Message")
            Else
                MsgBox("Same Head Name Found, Enter Different One", MsgBoxStyle.OKOnly + MsgBoxStyle.Question, "Message")
            End If
            txtalias.SelectAll()
            btnsave.Enabled = False
        End If
        myreader.Close()
        accounttable = Nothing

    End Sub

    Private Sub txtalias_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtalias.Validated
        validate_heads()
    End Sub

    Private Sub txthead_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txthead.KeyPress
        procedure.control_handle(txthead, Me, e, "A", True)
    End Sub

    Private Sub txtname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtname.KeyPress
        procedure.control_handle(txtname, Me, e, "A", True)
    End Sub

    Private Sub txtadd1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtadd1.KeyPress
        procedure.control_handle(txtadd1, Me, e, "A", True)
    End Sub

    Private Sub txtadd2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtadd2.KeyPress
        procedure.control_handle(txtadd2, Me, e, "A", True)
    End Sub

    Private Sub txtadd3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtadd3.KeyPress
        procedure.control_handle(txtadd3, Me, e, "A", True)
    End Sub

    Private Sub txttin_no_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttin_no.KeyPress
        procedure.control_handle(txttin_no, Me, e, "A", True)
    End Sub

    Private Sub cmbob_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbob.KeyPress
        procedure.control_handle(cmbob, Me, e, "A", True)
    End Sub

    Private Sub txtemail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtemail.KeyPress
        procedure.control_handle(txtemail, Me, e, "A", True)
    End Sub

    Private Sub txtphone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtphone.KeyPress
        procedure.control_handle(txtphone, Me, e, "A", True)
    End Sub

    Private Sub cmbunder_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbunder.KeyPress
        procedure.control_handle(cmbunder, Me, e, "A", True)
    End Sub

    Private Sub txtalias_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtalias.KeyPress
        procedure.control_handle(txtalias, Me, e, "A", True)
    End Sub

    Private Sub frmheads_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' The credit period passes through the same "N" handler as the opening balance, after its
    ''' decimal point is blocked.
    ''' </summary>
    Private Sub txtcreditbal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcreditbal.KeyPress
        ' The credit period accepts whole numbers only.
        If e.KeyChar = "."c Then e.Handled = True

        ' A dot has already been marked handled above and is passed on with that flag set.
        procedure.control_handle(txtcreditbal, Me, e, "N", True)

    End Sub
End Class
