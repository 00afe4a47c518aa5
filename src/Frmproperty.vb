' Shows and edits the properties of the open company file at capfile_location. Load fills the file
' labels from FileInfo, fills the ledger combo boxes through accountcls.groups_ledger, and reads
' the Propertyes, defaults and Company tables into the tabs. Each Apply button writes its own tab
' back with separate update statements. The password boxes form a chain: Load opens either the old
' box or the new and confirm boxes, the old box's Validating unlocks the new ones, and the apply
' click checks the stored password again before writing. Settings kept in config.ini go through
' DBhandle, and only when that file is not read-only.
Imports System.IO

Public Class frmproperty

    Public Sub New()
        InitializeComponent()
        ' btnpasswordapply_Click has no Handles clause, so this AddHandler is its only wiring;
        ' adding a Handles clause as well would run it twice per click.
        AddHandler btnpasswordapply.Click, AddressOf btnpasswordapply_Click
    End Sub

    Private Sub frmproperty_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim adminPassword As String
        'Fill the label values
        Dim file As New IO.FileInfo(capfile_location)
        lblfilename.Text = file.Name
        lbllocation.Text = file.DirectoryName
        lblcreated.Text = Format(file.CreationTime, "Long Date") + " " + Format(file.CreationTime, "Long time")
        lblaccessed.Text = Format(file.LastAccessTime, "Long Date") + " " + Format(file.LastAccessTime, "Long time")
        ' 1048576 is 1024 × 1024, so a 524288-byte file shows as 512 Kb and a 3145728-byte file as
        ' 3 Mb; "/" gives a Double, so 1536 bytes shows as 1.5 Kb.
        If file.Length < 1048576 Then
            lblfileSize.Text = file.Length / 1024 & " Kb"
        Else
            lblfileSize.Text = file.Length / 1048576 & " Mb"
        End If
        file = Nothing
        Dim accobj As New accountcls
        ' dstask.group_ledger is one shared table that is refilled for each group, so it is
        ' cleared before every groups_ledger call; without that, each group's rows would be listed
        ' again. EXPENSES and INCOME both feed the two sales ledger combos, and Bank Accounts
        ' feeds only the bank-charge combo.
        dstask.group_ledger.Clear()
        accobj.groups_ledger("EXPENSES", dstask)
        For idx As Integer = 0 To dstask.group_ledger.Count - 1
            cmbsales_addotherledg.Items.Add(dstask.group_ledger(idx)("name"))
            cmbrndamt_ledg.Items.Add(dstask.group_ledger(idx)("name"))
        Next
        dstask.group_ledger.Clear()
        accobj.groups_ledger("INCOME", dstask)
        For idx As Integer = 0 To dstask.group_ledger.Count - 1
            cmbsales_addotherledg.Items.Add(dstask.group_ledger(idx)("name"))
            cmbrndamt_ledg.Items.Add(dstask.group_ledger(idx)("name"))
        Next
        dstask.group_ledger.Clear()
        accobj.groups_ledger("Bank Accounts", dstask)
        For idx As Integer = 0 To dstask.group_ledger.Count - 1
            cmbbankcharge_ledg.Items.Add(dstask.group_ledger(idx)("name"))
        Next
        ' Clearing once more leaves the shared table empty after the form has copied the names
        ' out.
        dstask.group_ledger.Clear()
        accobj = Nothing

        ' adminPassword stays empty when Company has no row or a null adminpassword, and the final
        ' block then opens the new-password boxes directly.
        adminPassword = ""  'initializing with empty string

        Dim obj As New accountcls
        Dim dr As OleDb.OleDbDataReader
        dr = obj.selectsql("select * from Propertyes")


        ' Only the first row of each table is read; with no row the controls keep their designer
        ' values.
        If dr.Read() Then
            'gen property
            lblbackupdt.Text = dr("lst_bkp_date")
            lbllstbackupdt.Text = dr("lst_bkp_date")
            txtdirectory.Text = dr("backupdir")
            bkpfilename.Text = dr("backupfile")
            ' Frequency 0, 1 and 2 map to rbkpbtn1, rbkpbtn2 and rbkpbtn3; any other value leaves
            ' all three as they were. btnbkpapply_Click writes back the same mapping.
            If dr("Frequency") = 0 Then
                rbkpbtn1.Checked = True
            End If
            If dr("Frequency") = 1 Then
                rbkpbtn2.Checked = True
            End If
            If dr("Frequency") = 2 Then
                rbkpbtn3.Checked = True
            End If
            chkautobkp.Checked = dr("autobackup")
            chkcompresebkp.Checked = dr("compresebackup")
        End If
        dr.Close()
        'default Property

        dr = obj.selectsql("select * from defaults")
        If dr.Read() Then
            txtreceiptno.Text = dr("receiptno")
            txtpaymentno.Text = dr("paymentno")
            txtjournal.Text = dr("adjno")
            txtsales_billno.Text = dr("salesbill_no")
            txtsales_ret_billno.Text = dr("creditbill_no")
            ' The combo lists were filled above; a null head leaves the combo text unchanged
            ' rather than writing a DBNull into it.
            If Not IsDBNull(dr("bank_chrg_head")) Then
                cmbbankcharge_ledg.Text = dr("bank_chrg_head")
            End If
            If Not IsDBNull(dr("stock_cb")) Then
                txtclosingstock_value.Text = dr("stock_cb")
            End If
            If Not IsDBNull(dr("stock_ob")) Then
                txtobstock_value.Text = dr("stock_ob")
            End If
            If Not IsDBNull(dr("addother_head")) Then
                cmbsales_addotherledg.Text = dr("addother_head")
            End If
            If Not IsDBNull(dr("roundamt_head")) Then
                cmbrndamt_ledg.Text = dr("roundamt_head")
            End If
            chkvraprint.Checked = dr("vraprint")
            chksalesprint.Checked = dr("salesbillprint")
            chkvprintpreview.Checked = dr("vraprintpreview")
            chksprintpreview.Checked = dr("billprintpreview")
        End If
        dr.Close()
        'Company info
        dr = obj.selectsql("select * from Company")
        If dr.Read() Then
            If Not IsDBNull(dr("name")) Then
                txtcompanyname.Text = dr("name")

            End If
            If Not IsDBNull(dr("mail_name")) Then
                txtmail_name.Text = dr("mail_name")
            End If
            If Not IsDBNull(dr("address1")) Then
                txtadd1.Text = dr("address1")
            End If
            If Not IsDBNull(dr("address2")) Then
                txtadd2.Text = dr("address2")
            End If
            If Not IsDBNull(dr("address3")) Then
                txtadd3.Text = dr("address3")
            End If
            If Not IsDBNull(dr("phone")) Then
                txtphone.Text = dr("phone")
            End If
            If Not IsDBNull(dr("email")) Then
                txtemail.Text = dr("email")
            End If
            If Not IsDBNull(dr("tin_no")) Then
                txttinno.Text = dr("tin_no")
            End If
            If Not IsDBNull(dr("it_no")) Then
                txtitno.Text = dr("it_no")
            End If
            chkshow_in_startup_page.Checked = dr("hide_Company")
            chkcompanybackup.Checked = dr("Backup_before_open")

            ' Only the start of the year is stored; the end is derived from it, so a start of 1
            ' April gives AddYears(1) = 1 April of the next year, then AddDays(-1) = 31 March.
            If Not IsDBNull(dr("period")) Then
                dtfinancialyearstart.Value = dr("period")
                dtfinancialyearend.Value = dtfinancialyearstart.Value.AddYears(1).AddDays(-1)
            End If
            If Not IsDBNull(dr("adminpassword")) Then
                adminPassword = Trim(dr("adminpassword"))
            End If
            ' The button shows only when login_date equals the year's end or its start. Since the
            ' end is the start plus one year less a day, at most one of the two texts can apply.
            ' btnyearsetting_Click makes the same two comparisons to choose its wizard.
            btnyearsetting.Visible = False
            If login_date = dtfinancialyearend.Value Then
                btnyearsetting.Visible = True
                btnyearsetting.Text = "Create New Financial Year"
            End If
            'If login date year same  a finan year then balance updation
            If login_date = dtfinancialyearstart.Value Then
                btnyearsetting.Visible = True
                btnyearsetting.Text = "Update Fyear Balance"
            End If
        End If
        'form level date range limit for minimum date based on trans
        dr.Close()
        ' If the cashbook has any row in the loaded year, the start picker cannot go earlier than
        ' fyear.AddYears(-1).
        dr = obj.stpr_getcashbook_all(dtfinancialyearstart.Value, dtfinancialyearend.Value)
        If dr.Read() Then
            dtfinancialyearstart.MinDate = fyear.AddYears(-1)
        End If
        dr.Close()
        dr = Nothing
        obj = Nothing 'releasing memory of class accountcls


        ' With a stored password, only the old box is open, and the new boxes open after
        ' txtoldpassword_Validating matches it; with none, the new and confirm boxes are open at
        ' once.
        If Trim(adminPassword).Length > 0 Then
            txtnewpassword.Enabled = False
            txtconfirmpassword.Enabled = False
            txtoldpassword.Enabled = True
        Else
            txtoldpassword.Enabled = False
            txtnewpassword.Enabled = True
            txtconfirmpassword.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' All six number boxes pass the same arguments to control_handle, so a change to its key rules
    ''' affects every one of them.
    ''' </summary>
    Private Sub txtreceiptno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtreceiptno.KeyPress
        control_handle(txtreceiptno, Me, e, "N", True)
    End Sub

    Private Sub txtpaymentno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpaymentno.KeyPress
        control_handle(txtpaymentno, Me, e, "N", True)
    End Sub

    Private Sub txtjournal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtjournal.KeyPress
        control_handle(txtjournal, Me, e, "N", True)
    End Sub

    ''' <summary>
    ''' The update has no WHERE clause, so every row of defaults gets these values. Val turns text
    ''' into numbers, so "12a" is stored as 12 and an empty box as 0. Single quotes in ledger names
    ''' are doubled, and Booleans are concatenated in as True or False.
    ''' </summary>
    Private Sub btndefaultapply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndefaultapply.Click
        If MsgBox("Do you want to SAVE CHANGES TO YOUR DEFAULTS SETTING", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Message") = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim obj As New accountcls
        obj.executenonquery("update defaults set receiptno=" & Val(txtreceiptno.Text) & ", Paymentno=" & Val(txtpaymentno.Text) & _
        ", adjno=" & Val(txtjournal.Text) & ", salesbill_no=" & Val(txtsales_billno.Text) & ", creditbill_no=" & Val(txtsales_ret_billno.Text) & ", bank_chrg_head='" & Replace(cmbbankcharge_ledg.Text, "'", "''") & _
        "',  roundamt_head='" & Replace(cmbrndamt_ledg.Text, "'", "''") & "', addother_head='" & Replace(cmbsales_addotherledg.Text, "'", "''") & "',vraprint=" & chkvraprint.Checked & ",salesbillprint=" & chksalesprint.Checked & _
        ",vraprintpreview=" & chkvprintpreview.Checked & ",billprintpreview=" & chksprintpreview.Checked & ",stock_ob=" & Val(txtobstock_value.Text) & ",stock_cb=" & Val(txtclosingstock_value.Text))
        obj = Nothing

    End Sub

    ''' <summary>
    ''' The stored password is read again from company on every Validating, and both sides are
    ''' trimmed before comparing. e.Cancel is never set, so focus can still leave after the "Invalid
    ''' Password" message; only the new boxes stay disabled.
    ''' </summary>
    Private Sub txtoldpassword_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtoldpassword.Validating
        Dim dr As OleDb.OleDbDataReader
        Dim adminPassword As String
        Dim obj As New accountcls
        adminPassword = ""  'initializing with empty string
        dr = obj.selectsql("select * from company")
        If dr.Read() Then
            If Not IsDBNull(dr("adminpassword")) Then
                adminPassword = dr("adminpassword")
            End If
        End If
        If Trim(txtoldpassword.Text) = Trim(adminPassword) Then
            txtnewpassword.Enabled = True
            txtconfirmpassword.Enabled = True
            txtnewpassword.Focus()
        Else
            MsgBox("Invalid Password !", MsgBoxStyle.Question, "Message")
            txtnewpassword.Enabled = False
            txtconfirmpassword.Enabled = False
        End If
        dr.Close()
        dr = Nothing
        obj = Nothing
    End Sub

    ''' <summary>
    ''' Each Leave handler moves focus one step along the chain: old, new, confirm, then the apply
    ''' button.
    ''' </summary>
    Private Sub txtoldpassword_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtoldpassword.Leave
        txtnewpassword.Focus()
    End Sub

    ''' <summary>
    ''' The button is enabled when both boxes match or when either is empty; the apply click makes
    ''' its own match check, so the button state is not the only gate.
    ''' </summary>
    Private Sub txtconfirmpassword_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtconfirmpassword.Validating
        If txtnewpassword.Text.Length > 0 And txtconfirmpassword.Text.Length > 0 Then
            If txtnewpassword.Text = txtconfirmpassword.Text Then
                btnpasswordapply.Enabled = True
            Else
                btnpasswordapply.Enabled = False
            End If
        Else
            btnpasswordapply.Enabled = True
        End If
    End Sub

    Private Sub txtnewpassword_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtnewpassword.Leave
        txtconfirmpassword.Focus()
    End Sub

    Private Sub txtconfirmpassword_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtconfirmpassword.Leave
        btnpasswordapply.Focus()
    End Sub

    ''' <summary>
    ''' Writes the new password into company.adminpassword, which open_company asks for; an empty
    ''' new password removes it. A wrong old password is refused here without a message, as its
    ''' Validating has already reported it.
    ''' </summary>
    Private Sub btnpasswordapply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Both sides are compared trimmed, so when nothing is stored, an empty old box matches an
        ' empty stored value and the write goes ahead.
        Dim adminPassword As String = ""
        ' The stored value is the trimmed new text, while the match check below compares the raw
        ' texts; "abc " against "abc" is refused there, even though "abc" would be what gets
        ' stored.
        Dim newpassword As String = Trim(txtnewpassword.Text)
        Dim obj As New accountcls
        Dim dr As OleDb.OleDbDataReader = obj.selectsql("select * from company")
        If dr.Read() = True Then
            If Not IsDBNull(dr("adminpassword")) Then adminPassword = Trim(dr("adminpassword"))
        End If
        dr.Close()
        dr = Nothing
        obj = Nothing
        If Trim(txtoldpassword.Text) <> adminPassword Then Exit Sub
        If txtnewpassword.Text <> txtconfirmpassword.Text Then
            MsgBox("New Password and Confirm Password do not match", MsgBoxStyle.Critical, "Message")
            Exit Sub
        End If
        ' A read-only cap file ends the click silently, after the checks have passed and with the
        ' boxes left as typed.
        If file_is_readonly(capfile_location) = True Then Exit Sub
        ' This write uses its own connection and a parameter instead of
        ' accountcls.executenonquery, so the password text is never spliced into the SQL.
        Dim cn As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & capfile_location & ";Jet OLEDB:Encrypt Database=True;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
        Dim cmd As New OleDb.OleDbCommand("update company set adminpassword = ?", cn)
        ' OleDb matches "?" placeholders by position, so the parameter name is only a label; the
        ' value is sent as Char with a width of 20.
        cmd.Parameters.Add("[adminpassword]", OleDb.OleDbType.Char, 20).Value = newpassword
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()
        ' The fields start over as frmproperty_Load leaves them for the password now stored.
        txtoldpassword.Text = ""
        txtnewpassword.Text = ""
        txtconfirmpassword.Text = ""
        txtoldpassword.Enabled = newpassword.Length > 0
        txtnewpassword.Enabled = Not txtoldpassword.Enabled
        txtconfirmpassword.Enabled = Not txtoldpassword.Enabled
    End Sub

    Private Sub btnsettingapply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsettingapply.Click
        Dim chres As FileAttribute
        Dim lstfile As String
        Dim dr As OleDb.OleDbDataReader
        Dim configDb As New DBhandle(configstring)

        ' Unchecked clears the startup company here; checked reads it below, before asking to replace it.
        chres = GetAttr(Application.StartupPath & "\config.ini")
        ' GetAttr returns a set of flags, and And isolates ReadOnly. When the box is unchecked and
        ' the file is writable, the startup company is cleared.
        If (chres And FileAttribute.ReadOnly) <> FileAttribute.ReadOnly And chkstartup.Checked = False Then
            configDb.executenonquery("update settings set allwaysopen= ''")
        End If
        chres = Nothing
        lstfile = ""

        If File.Exists(Application.StartupPath & "\config.ini") = True Then
            ' update cap file property 
            Dim obj As New accountcls
            ' hide_Company is written into the cap file before any prompt, so answering No below
            ' still keeps this change.
            obj.executenonquery("update company set hide_Company=" & chkshow_in_startup_page.Checked)
            obj = Nothing
            dr = configDb.selectsql("select * from settings")
            If dr.Read() Then
                If Not IsDBNull(dr("allwaysopen")) Then
                    lstfile = dr("allwaysopen")
                End If
            End If
            If chkstartup.Checked = True Then
                ' The replace prompt appears only when a different, non-empty path is already
                ' stored; No leaves allwaysopen unchanged.
                If capfile_location <> lstfile And lstfile.Length > 0 Then
                    If MsgBox("Cap file " & lstfile & " is a Current startup Company, Do you want to change the Company", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Message") = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
                ' The attributes are read again right before the write, and a read-only config.ini
                ' skips it without a message.
                chres = GetAttr(Application.StartupPath & "\config.ini")
                If (chres And FileAttribute.ReadOnly) <> FileAttribute.ReadOnly Then
                    configDb.executenonquery("update settings set allwaysopen= '" & Replace(capfile_location, "'", "''") & "'")
                End If
                chres = Nothing

            End If
        End If
        configDb = Nothing

    End Sub

    Private Sub btncompany_apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncompany_apply.Click
        Dim sqlstr As String
        Dim obj As accountcls
        Dim configDb As DBhandle
        Dim chres As FileAttribute
        ' The period is written as its OLE Automation number from ToOADate, and Load reads it back
        ' into the start picker; the text fields go through PrepareStr.
        sqlstr = "UPDATE company SET name = " & PrepareStr(txtcompanyname.Text) & ", mail_name = " & PrepareStr(txtmail_name.Text) & " ,address1 = " & PrepareStr(txtadd1.Text) & " ,address2 = " & PrepareStr(txtadd2.Text) & _
        " ,address3 = " & PrepareStr(txtadd3.Text) & " ,tin_no = " & PrepareStr(txttinno.Text) & " ,it_no = " & PrepareStr(txtitno.Text) & " ,phone = " & PrepareStr(txtphone.Text) & _
        " ,period = " & dtfinancialyearstart.Value.ToOADate & " ,email = " & PrepareStr(txtemail.Text)
        obj = New accountcls
        obj.executenonquery(sqlstr)
        obj = Nothing
        ' The new name is copied into config.ini's company list for the row whose path matches the
        ' open file, and only when config.ini exists and is writable.
        If File.Exists(Application.StartupPath & "\config.ini") = True Then
            'system.io.ioexcepton - Access to path denied
            configDb = New DBhandle(configstring)
            chres = GetAttr(Application.StartupPath & "\config.ini")
            If (chres And FileAttribute.ReadOnly) <> FileAttribute.ReadOnly Then
                configDb.executenonquery("update company set name= '" & Replace(txtcompanyname.Text, "'", "''") & "' where path ='" & Replace(capfile_location, "'", "''") & " '")
            End If
            chres = Nothing
            configDb = Nothing
        End If
        MsgBox("Company Information Saved", MsgBoxStyle.Exclamation, "Message")
    End Sub
    Private Sub dtfinancialyearstart_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtfinancialyearstart.KeyUp
    End Sub

    Private Sub dtfinancialyearstart_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtfinancialyearstart.TextChanged
        ' Any value that is not 1 April snaps back to fyear as soon as the text changes; picking
        ' 15 May, for example, restores fyear.
        If dtfinancialyearstart.Value.Month <> 4 Or dtfinancialyearstart.Value.Day <> 1 Then
            dtfinancialyearstart.Value = fyear
        End If
    End Sub

    ''' <summary>
    ''' This repeats the snap-back and also sets e.Cancel, so focus stays on the picker.
    ''' </summary>
    Private Sub dtfinancialyearstart_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtfinancialyearstart.Validating
        If dtfinancialyearstart.Value.Month <> 4 Or dtfinancialyearstart.Value.Day <> 1 Then
            dtfinancialyearstart.Value = fyear
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Leave does nothing when the value still equals fyear. Otherwise it looks for cashbook rows
    ''' in the year that starts at fyear.
    ''' </summary>
    Private Sub dtfinancialyearstart_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtfinancialyearstart.Leave
        Dim dr As OleDb.OleDbDataReader
        Dim obj As accountcls

        If dtfinancialyearstart.Value = fyear Then
            Exit Sub

        End If
        obj = New accountcls
        dr = obj.stpr_getcashbook_all(fyear, fyear.AddYears(1).AddDays(-1))
        ' With transactions, the change is always undone by resetting to fyear; a hint shows only
        ' when login_date equals the new value, and its wording depends on whether the value moved
        ' later or earlier.
        If dr.Read() Then
            If login_date = dtfinancialyearstart.Value Then
                If dtfinancialyearstart.Value > fyear Then
                    MsgBox("Access Denied to Change the Period, Transaction Found." & vbCr & vbCr & "TIP - To create New financial year," & vbCr &
                           "Login Last date of Financial year and change the Period," & vbCr & "Wizard will Guid you to Create New Financial Year/Period", MsgBoxStyle.Question, "Message")
                Else
                    MsgBox("Access Denied to Change the Period, Transaction Found." & vbCr & vbCr &
                           "TIP - To Update the Opending Balance with Last year Closing Balance CAP File," & vbCr &
                           "Login Last date of Financial year and change the Period to Previous Year," & vbCr &
                           "Wizard will Guid you to Update Last Year Balance", MsgBoxStyle.Question, "Balance Updation")
                End If
            End If

            dtfinancialyearstart.Value = fyear
        Else
            ' With no transactions, the new start is kept and the end follows it by the same
            ' one-year-less-a-day rule used in Load.
            dtfinancialyearend.Value = dtfinancialyearstart.Value.AddYears(1).AddDays(-1)
            Exit Sub
        End If
        dr.Close()
        obj = Nothing
    End Sub

    Private Sub General_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles General.Click

    End Sub

    Private Sub btnbkpapply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbkpapply.Click
        ' When no radio button is checked the value stays 0, the same mapping Load reads back from
        ' Frequency.
        Dim frequvar As Int16
        frequvar = 0
        If rbkpbtn1.Checked = True Then frequvar = 0
        If rbkpbtn2.Checked = True Then frequvar = 1
        If rbkpbtn3.Checked = True Then frequvar = 2
        Dim obj As New accountcls
        obj.executenonquery("update Propertyes set backupdir=" & PrepareStr(txtdirectory.Text) & ", backupfile=" & PrepareStr(bkpfilename.Text) & ", Frequency=" & _
        frequvar & ", autobackup=" & chkautobkp.Checked & ", compresebackup=" & chkcompresebkp.Checked)
        ' Backup_before_open lives in company rather than Propertyes, so it takes a second
        ' statement.
        obj.executenonquery("update company set Backup_before_open = " & chkcompanybackup.Checked)
        obj = Nothing

    End Sub

    Private Sub btnyearsetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnyearsetting.Click
        Dim form As frmfinancial_year_change
        Dim count As Integer
        Dim step1 As frmfinancial_year_updateob
        ' This uses the same comparisons as Load's button logic: the last day of the year opens
        ' the new-year wizard, and the first day opens the balance-update wizard.
        If login_date = dtfinancialyearend.Value Then
            form = New frmfinancial_year_change
            form.Owner = Me
            form.lblfrom.Text = login_date.AddDays(1).ToShortDateString
            form.lblto.Text = login_date.AddYears(1).ToShortDateString
            form.txtFileName.Text = Application.StartupPath & "\"
            ' Spaces, dots and backslashes are dropped from the company name, so "A.B Traders"
            ' becomes "ABTraders", followed by login_date's year, a dash, the next year and
            ' ".cap", under the startup folder.
            For count = 0 To txtcompanyname.Text.Length - 1
                If txtcompanyname.Text.Substring(count, 1) <> " " And txtcompanyname.Text.Substring(count, 1) <> "." And txtcompanyname.Text.Substring(count, 1) <> "\" Then
                    form.txtFileName.Text = form.txtFileName.Text & txtcompanyname.Text.Substring(count, 1)
                End If
            Next
            form.txtFileName.Text = form.txtFileName.Text & login_date.Year.ToString & "-" & login_date.AddYears(1).Year.ToString & ".cap"
            form.ShowDialog()
            form.Dispose()
            form = Nothing
            ' After either wizard, the start picker is reset to fyear.
            dtfinancialyearstart.Value = fyear
        ElseIf login_date = dtfinancialyearstart.Value Then
            step1 = New frmfinancial_year_updateob
            step1.Owner = Me
            ' The prompt spans the previous year: fyear.AddYears(-1) through fyear.AddDays(-1).
            step1.lblstep1.Text = "Select the Previous financial year " & fyear.AddYears(-1).ToShortDateString & "-" & fyear.AddDays(-1).ToShortDateString & " Cap file to Continue."
            step1.ShowDialog()
            step1.Close()
            step1.Dispose()
            dtfinancialyearstart.Value = fyear
        End If
    End Sub

    Private Sub txtsales_billno_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsales_billno.KeyPress
        control_handle(txtsales_billno, Me, e, "N", True)
    End Sub
    Private Sub txtsales_ret_billno_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsales_ret_billno.KeyPress
        control_handle(txtsales_ret_billno, Me, e, "N", True)
    End Sub
    Private Sub btnbackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbackup.Click
        Accounting.backup(True)

    End Sub

    ''' <summary>
    ''' Here FolderBrowser.ShowDialog returns a String; an empty result keeps the current directory.
    ''' </summary>
    Private Sub btnbackupbrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbackupbrowse.Click
        Dim browse As String
        browse = FolderBrowser.ShowDialog
        If browse.Length > 0 Then
            txtdirectory.Text = browse
        End If
        'this code to browse the directory for orginal file save
        browse = Nothing
    End Sub

    ''' <summary>
    ''' The checkbox is loaded from hide_Company, so checked removes this file's row from
    ''' config.ini's company list and unchecked adds it back. A read-only config.ini changes
    ''' nothing, and hide_Company itself is saved only by btnsettingapply_Click.
    ''' </summary>
    Private Sub chkshow_in_startup_page_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkshow_in_startup_page.Click
        Dim chres As FileAttribute
        Dim configDb As New DBhandle(configstring)
        chres = GetAttr(Application.StartupPath & "\config.ini")
        If (chres And FileAttribute.ReadOnly) <> FileAttribute.ReadOnly Then
            If chkshow_in_startup_page.Checked = True Then
                configDb.executenonquery("delete from company where path = '" & Replace(capfile_location, "'", "''") & "'")
            Else
                ' The path goes in as it is, so the delete above and the start-up list's Delete find it.
                Dim cn As New OleDb.OleDbConnection(configstring)
                ' The name and path go in as parameters, so quotes in either need no doubling.
                Dim cmd As New OleDb.OleDbCommand("insert into company (name,path) values (?, ?)", cn)
                cmd.Parameters.Add("[name]", OleDb.OleDbType.Char, 255).Value = txtcompanyname.Text
                cmd.Parameters.Add("[path]", OleDb.OleDbType.Char, 255).Value = capfile_location
                cn.Open()
                cmd.ExecuteNonQuery()
                cn.Close()
            End If
        End If
        chres = Nothing
        configDb = Nothing
    End Sub
    ''' <summary>
    ''' This uses the same control_handle arguments as the other number boxes.
    ''' </summary>
    Private Sub txtobstock_value_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtobstock_value.KeyPress
        control_handle(txtobstock_value, Me, e, "N", True)
    End Sub
    Private Sub txtclosingstock_value_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtclosingstock_value.KeyPress
        control_handle(txtclosingstock_value, Me, e, "N", True)
    End Sub
End Class
