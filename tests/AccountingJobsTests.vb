Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports Accounting

''' <summary>
''' Answers the program's modal dialogs while a job runs: message boxes get Answer (their captions and
''' texts are kept in Seen), file dialogs get FileName, other modal forms go to OnForm (or are closed).
''' A message box captioned StopAt stops the job there (Stopped), so a job that ends the program with
''' End can be followed up to its last message; the windows still open are then closed.
''' </summary>
Friend Class Dialogs
    Public Answer As DialogResult = DialogResult.Yes
    Public FileName As String
    Public StopAt As String
    Public OnForm As Action(Of Form)
    Public Stopped As Boolean
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly done As New HashSet(Of Form)

    Private failure As Exception

    Private Class StopException
        Inherits Exception
    End Class

    ''' <summary>
    ''' Runs the clicks on a dialog once its tick is over (a click may open a dialog of its own); an
    ''' error in them closes the dialog and is raised by Run.
    ''' </summary>
    Public Sub Later(ByVal f As Form, ByVal clicks As Action)
        f.BeginInvoke(New Action(Sub()
                                     Try
                                         clicks()
                                     Catch ex As StopException
                                     Catch ex As Exception
                                         failure = ex
                                         f.Close()
                                     End Try
                                 End Sub))
    End Sub

    Private timer As Timer

    Private Sub Watch()
        timer = New Timer With {.Interval = 50}
        AddHandler timer.Tick, AddressOf Tick
        timer.Start()
    End Sub

    Public Sub Run(ByVal job As Action)
        Watch()
        Try
            job()
        Catch ex As StopException
        Finally
            timer.Dispose()
            ' Forms left to be collected would be disposed by the finalizer, which Mono can't do
            ' for an owned form.
            For Each f In done
                If f.GetType().Name <> "MessageBoxForm" AndAlso f.GetType().Name <> "DialogForm" Then f.Dispose()
            Next
            done.Clear()
        End Try
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Shared Iterator Function Controls(ByVal c As Control) As IEnumerable(Of Control)
        For Each k As Control In c.Controls
            Yield k
            For Each g In Controls(k)
                Yield g
            Next
        Next
    End Function

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In New ArrayList(Application.OpenForms)
            If Stopped AndAlso f.Modal Then f.Close()
            If Not f.Modal OrElse Not f.Visible OrElse done.Contains(f) Then Continue For
            done.Add(f)
            If f.GetType().Name = "MessageBoxForm" Then
                Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Seen.Add(f.Text & ": " & If(text Is Nothing, "", CStr(text.GetValue(f))))
                If f.Text = StopAt Then
                    ' A timer whose tick throws ticks no more: a new one closes what is left.
                    Stopped = True
                    timer.Dispose()
                    Watch()
                    Throw New StopException
                End If
                f.DialogResult = Answer
            ElseIf f.GetType().Name = "DialogForm" Then
                Controls(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = FileName
                ' Clicked after this tick, since the click may open a message box of its own.
                Later(f, AddressOf Controls(f).OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick)
            ElseIf OnForm IsNot Nothing Then
                OnForm(f)
            Else
                Seen.Add(f.GetType().Name)
                f.Close()
            End If
        Next
    End Sub
End Class

''' <summary>
''' The accounting jobs through the program's forms and classes as it joins them: companies, ledgers,
''' vouchers, login date, financial year, backup and the accounting reports; then the rules they rest on.
''' </summary>
Public Class AccountingJobsTests
    Private ReadOnly company As String = NewCompany()
    Private ReadOnly ac As New accountcls

    Public Sub New()
        ' The report forms load their definitions (account.xml, voucher.xml) from the working folder,
        ' as the program does from its own folder; drafts and REPORTS.MDB copies go to work_place.
        Environment.CurrentDirectory = ProgramFolder
        procedure.work_place = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(procedure.work_place)
        ac.executenonquery("update company set name='Test Traders'")
        ac.executenonquery("update defaults set vraprintpreview=-1")
        ac.executenonquery("INSERT into heads (head,ob,obtype,group_name) VALUES ('Sales',0,'CR','SALES')")
        ac.executenonquery("INSERT into heads (head,ob,obtype,group_name) VALUES ('Rent',0,'DB','Expenses (Indirect)')")
        ac.executenonquery("INSERT into heads (head,ob,obtype,group_name) VALUES ('Bank',1000,'DB','Bank Accounts')")
        ac.executenonquery("INSERT into heads (head,ob,obtype,group_name) VALUES ('Capital',1000,'CR','Capital Account')")
    End Sub

    Private Function Value(ByVal sql As String, Optional ByVal cn As String = Nothing) As Object
        Dim r = If(cn Is Nothing, New accountcls().selectsql(sql), New DBhandle(cn).selectsql(sql))
        Value = If(r.Read(), r(0), Nothing)
        r.Close()
    End Function

    Private Function TrialBalanceAgrees(ByVal day As Date) As Boolean
        Dim rows = New accountcls().trial_balance(day, New CheckBox).trial_balance.Rows.Cast(Of DataRow)()
        Return rows.Sum(Function(r) CDec(r("debit"))) = rows.Sum(Function(r) CDec(r("credit")))
    End Function

    ''' <summary>A one-line receipt or payment voucher through vra_receipt / vra_payment.</summary>
    Private Sub Voucher(ByVal receipt As Boolean, ByVal no As Integer, ByVal day As Date, ByVal by As String, ByVal head As String, ByVal amount As Decimal)
        Dim d As New taskschema
        Dim line As taskschema.vraRow = d.vra.NewRow()
        line.Head = head : line.Particular = " " : line.debit = 0 : line.amount = amount
        d.vra.AddvraRow(line)
        If receipt Then ac.vra_receipt(False, by, no, day, "receipt " & no, d) Else ac.vra_payment(False, by, no, day, "payment " & no, d)
    End Sub

    ' ---------------------------------------------------------------- the jobs

    <Fact>
    Public Sub CompanyCreateListOpenDelete()
        ' The start-up list and Create_Company look for config.ini and the template next to the
        ' program, which for the tests is the runner's folder; they are placed there for this job.
        Dim placed = {Path.Combine(Application.StartupPath, "config.ini"), Path.Combine(Application.StartupPath, "accounting.dll")}
        File.Copy(Path.Combine(ProgramFolder, "config.ini"), placed(0), True)
        File.Copy(Path.Combine(ProgramFolder, "accounting.dll"), placed(1), True)
        Try
            Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".cap")
            Dim st As New frmstartup
            Dim dlg As New Dialogs With {.FileName = file}
            dlg.Run(Sub() Click(st, "btnNew_Click"))
            Assert.Equal(file, procedure.capfile_location)
            Assert.Contains(dlg.Seen, Function(s) s.StartsWith("Welcome"))
            ' A new company starts its year on the 1st of April before today.
            Dim start As New Date(If(Now.Month >= 4, Now.Year, Now.Year - 1), 4, 1)
            Assert.Equal(start, CDate(Value("select period from company")))
            Assert.Equal(start, procedure.fyear)
            Assert.Equal(start, procedure.login_date)
            Dim info As New frmproperty
            info.Show()
            info.txtcompanyname.Text = "Alpha Traders"
            dlg.Run(Sub() Click(info, "btncompany_apply_Click"))
            info.Dispose()

            ' open_company recorded it in config.ini, so the list shows it with the name that
            ' Company Info gave; opening it from there and deleting it from the list work on that row.
            st = New frmstartup
            st.load_company()
            Assert.Equal(2, st.flexgrid.Rows.Count)
            Assert.Equal("Alpha Traders", st.flexgrid(1, 0))
            Assert.Equal(file, Trim(CStr(st.flexgrid(1, 1))))
            st.flexgrid.Row = 1
            Click(st, "flexgrid_DoubleClick")
            Assert.Equal(file, procedure.capfile_location)
            st = New frmstartup
            st.load_company()
            st.flexgrid.Row = 1
            Click(st, "Menudelete_Click")
            Assert.Equal(1, st.flexgrid.Rows.Count)
            Assert.Null(Value("select name from company", procedure.configstring))

            ' Hiding the open company from the start-up list (company properties) takes its row out.
            procedure.open_company(file)
            Assert.Equal(file, Value("select path from company", procedure.configstring))
            Dim pr As New frmproperty
            pr.chkshow_in_startup_page.Checked = True
            Click(pr, "chkshow_in_startup_page_Click")
            Assert.Null(Value("select path from company", procedure.configstring))
            ' Shown again, the row comes back with the file's path; hidden again, it goes again.
            pr.chkshow_in_startup_page.Checked = False
            Click(pr, "chkshow_in_startup_page_Click")
            Assert.Equal(file, Value("select path from company", procedure.configstring))
            pr.chkshow_in_startup_page.Checked = True
            Click(pr, "chkshow_in_startup_page_Click")
            Assert.Null(Value("select path from company", procedure.configstring))

            ' With the filter off, a row without a path is listed as well.
            Call New DBhandle(procedure.configstring).executenonquery("insert into company (name,path) values ('Gone',NULL)")
            st = New frmstartup
            st.chkshowexistfiles.Checked = False
            Assert.Equal(2, st.flexgrid.Rows.Count)
            Assert.Equal("Gone", st.flexgrid(1, 0))
        Finally
            For Each f In placed
                IO.File.Delete(f)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub LedgerAddEditDelete()
        Dim info As New frmaccount_info
        info.Show()
        ' The list keeps its caption row; the ledgers follow it, one a row.
        Assert.Equal("Name", info.flexgrid(0, 0))
        Assert.Equal({"Bank", "Capital", "CASH", "Rent", "Sales"}, Enumerable.Range(1, info.flexgrid.Rows.Count - 1).Select(Function(i) CStr(info.flexgrid(i, 0))))
        ' New: the heads dialog is filled and saved; the list is reloaded after it closes.
        Dim dlg As New Dialogs With {.OnForm = Sub(f)
                                                   Dim h = DirectCast(f, frmheads)
                                                   h.txthead.Text = "Telephone"
                                                   h.cmbunder.Text = "Expenses (Indirect)"
                                                   h.txtob.Text = "1250.75"
                                                   h.cmbob.Text = "DB"
                                                   dlg.Later(h, AddressOf h.btnsave.PerformClick)
                                               End Sub}
        dlg.Run(Sub() Click(info, "btnnew_Click"))
        ' Only the confirmation: the boxes validated as the form closes find no duplicate.
        Assert.Equal({"Message: Save New Ledger"}, dlg.Seen)
        Dim r = ac.stpr_head_find_name("Telephone")
        Assert.True(r.Read())
        Assert.Equal(1250.75D, r("ob"))
        Assert.Equal("DB", r("obtype"))
        Assert.Equal("Expenses (Indirect)", r("group_name"))
        r.Close()
        Dim row = Enumerable.Range(1, info.flexgrid.Rows.Count - 1).First(Function(i) CStr(info.flexgrid(i, 0)) = "Telephone")

        ' Edit: the dialog opens on the chosen ledger with its record loaded.
        info.flexgrid.Row = row
        Dim loaded As String = ""
        dlg = New Dialogs With {.OnForm = Sub(f)
                                              Dim h = DirectCast(f, frmheads)
                                              loaded = h.txthead.Text & "|" & h.txtob.Text & "|" & h.cmbob.Text & "|" & h.cmbunder.Text
                                              h.txtob.Text = "100"
                                              dlg.Later(h, AddressOf h.btnsave.PerformClick)
                                          End Sub}
        dlg.Run(Sub() Click(info, "btnedit_Click"))
        Assert.Equal("Telephone|1250.75|DB|Expenses (Indirect)", loaded)
        Assert.Equal(100D, Value("select ob from heads where head='Telephone'"))

        ' Delete: refused while postings exist, done once they are gone.
        Voucher(False, 1, procedure.login_date, "CASH", "Telephone", 40)
        info.flexgrid.Row = row
        dlg = New Dialogs
        dlg.Run(Sub() Click(info, "btndelete_Click"))
        Assert.Contains(dlg.Seen, Function(s) s.StartsWith("Not Deleted"))
        ac.stpr_cashbook_delete_voucher(1, "P").Close()
        info.flexgrid.Row = row
        dlg.Run(Sub() Click(info, "btndelete_Click"))
        Assert.Null(Value("select head from heads where head='Telephone'"))
        Assert.DoesNotContain("Telephone", Enumerable.Range(0, info.flexgrid.Rows.Count).Select(Function(i) CStr(info.flexgrid(i, 0))))
    End Sub

    <Fact>
    Public Sub LedgerNotSavedIsReportedAndKeptOnScreen()
        ' The database refuses the writes: the new ledger and the edit are reported as not saved,
        ' and the dialog stays open with what was typed.
        ac.executenonquery("CREATE TRIGGER refused BEFORE INSERT ON heads BEGIN SELECT RAISE(ABORT, 'refused'); END")
        ac.executenonquery("CREATE TRIGGER refused_edit BEFORE UPDATE ON heads BEGIN SELECT RAISE(ABORT, 'refused'); END")
        Dim info As New frmaccount_info
        info.Show()
        Dim kept As String = ""
        Dim dlg As New Dialogs With {.OnForm = Sub(f)
                                                   Dim h = DirectCast(f, frmheads)
                                                   h.txthead.Text = "D'Souza Traders"
                                                   h.cmbunder.Text = "Sundry Debtor"
                                                   dlg.Later(h, Sub()
                                                                    h.btnsave.PerformClick()
                                                                    kept &= h.Visible & "|" & h.txthead.Text & ";"
                                                                    h.Close()
                                                                End Sub)
                                               End Sub}
        dlg.Run(Sub() Click(info, "btnnew_Click"))
        Assert.Equal({"Message: Save New Ledger", "Not Saved: Ledger Not Saved"}, dlg.Seen)
        Assert.Equal(0L, Value("select count(*) from heads where head like 'D%Souza Traders'"))
        info.flexgrid.Row = 4
        dlg.Seen.Clear()
        dlg.Run(Sub() Click(info, "btnedit_Click"))
        Assert.Equal({"Message: Modify Existing Ledger : Rent", "Not Saved: Ledger Not Saved"}, dlg.Seen)
        Assert.Equal("True|D'Souza Traders;True|D'Souza Traders;", kept)
        Assert.Equal("Rent", Value("select head from heads where head='Rent'"))
        ' Once the database takes it, the name with its apostrophe is saved as typed.
        ac.executenonquery("DROP TRIGGER refused")
        dlg.Run(Sub() Click(info, "btnnew_Click"))
        Assert.Equal("D'Souza Traders", Value("select head from heads where head like 'D%Souza Traders'"))
    End Sub

    <Fact>
    Public Sub DuplicateHeadWarnedOnceWhenLeftForTheAlias()
        Dim h As New frmheads, active As Control = Nothing
        Dim dlg As New Dialogs With {.OnForm = Sub(f)
                                                   h.txthead.Focus()
                                                   h.txthead.Text = "Rent"
                                                   dlg.Later(h, Sub()
                                                                    h.txtalias.Focus()
                                                                    active = h.ActiveControl
                                                                    h.Hide()
                                                                End Sub)
                                               End Sub}
        dlg.Run(Sub() h.Showdialog(True, "", ""))
        Assert.Equal({"Message: Same Head Name Found, Enter Different One"}, dlg.Seen)
        Assert.Same(h.txtalias, active)
        Assert.False(h.btnsave.Enabled)
    End Sub

    <Fact>
    Public Sub ReceiptSavePrintFindModifyDelete()
        Dim v As New frmvra
        v.Show()
        Dim shown = v.Menumainvoucher.CloneMenu()
        v.update_cmb()
        Assert.Equal("1", v.txtno.Text)
        v.flexGrid_rp.Rows.Add()
        v.flexGrid_rp(1, 0) = "Sales"
        v.flexGrid_rp(1, 1) = 250
        v.caltamt()
        v.cmbby.Text = "CASH"
        v.txtparticular.Text = "Counter sale"
        Dim dlg As New Dialogs
        dlg.Run(Sub() Click(v, "btnsave_Click"))
        Assert.Contains("Message: Save Receipt ", dlg.Seen)
        Assert.Contains("frmpreview", dlg.Seen)
        ' Saved as a cash receipt, the counter moved on, and the printed voucher carries the words.
        Assert.Equal(250D, Value("select credit from cashbook where vratype='R' and vrano=1 and head='Sales' and type='C'"))
        Assert.Equal("2", v.txtno.Text)
        Assert.Equal("Two Hundred Fifty Only", Value("select inword from vra", procedure.cinistring))
        ' The same amount as a Decimal with zero paise has no paise in words.
        Assert.Equal("Two Hundred Fifty Only", New towords().AmountToWords(250.00D))
        Assert.Equal("Receipt", Value("select type from vra", procedure.cinistring))

        ' Find brings it back, modify replaces its lines, delete removes it.
        v.extract("Receipt", 1)
        Assert.Equal("CASH", v.cmbby.Text)
        Assert.Equal(2, v.flexGrid_rp.Rows.Count)
        Assert.Equal(250D, CDec(v.flexGrid_rp(1, 1)))
        v.flexGrid_rp(1, 1) = 300
        v.caltamt()
        dlg = New Dialogs
        dlg.Run(Sub() Click(v, "btnsave_Click"))
        Assert.Contains("Warning: Modify Existing Receipt ", dlg.Seen)
        Assert.Equal(300D, Value("select sum(credit) from cashbook where vratype='R' and vrano=1"))
        v.extract("Receipt", 1)
        Assert.True(Dropped(shown, 4).Enabled)
        dlg.Run(Sub() shown.MenuItems(4).PerformClick())
        Assert.Equal(0L, Value("select count(*) from cashbook where vratype='R'"))
        Assert.False(Dropped(shown, 4).Enabled)
    End Sub

    <Fact>
    Public Sub EnterOnTheLastAmountGoesOnToAdd()
        Dim v As New frmvra
        v.Show()
        v.update_cmb()
        v.flexGrid_rp.Rows.Add()
        v.flexGrid_rp(1, 0) = "Sales"
        v.flexGrid_rp.StartEditing(1, 1)
        v.flexGrid_rp.Editor.Text = "250"
        Dim ed = v.flexGrid_rp.Editor
        ed.GetType().GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ed, New Object() {New KeyEventArgs(Keys.Enter)})
        ' The next control in the form's tab order, not the voucher number that would reload the voucher.
        Assert.Same(v.btnadd, v.ActiveControl)
        Assert.Equal(250D, CDec(v.flexGrid_rp(1, 1)))
    End Sub

    <Fact>
    Public Sub PaymentByBankAndJournal()
        Dim v As New frmvra
        v.Show()
        v.update_cmb()
        Click(v, "chkvoucher_Click")
        v.flexGrid_rp.Rows.Add()
        v.flexGrid_rp(1, 0) = "Rent"
        v.flexGrid_rp(1, 1) = 400
        v.caltamt()
        v.cmbby.Text = "Bank"
        Dim dlg As New Dialogs
        dlg.Run(Sub() Click(v, "btnsave_Click"))
        ' A payment by bank is balanced by a credit on the bank; found again, the bank is the "by".
        Assert.Equal(400D, Value("select credit from cashbook where vratype='P' and head='Bank' and type='B'"))
        Assert.Equal("Payment Voucher", Value("select type from vra", procedure.cinistring))
        v.extract("Payment", 1)
        Assert.Equal("Bank", v.cmbby.Text)
        Assert.Equal("Rent", v.flexGrid_rp(1, 0))
        ' Ctrl+Enter in the ledger cell opens the heads dialog; the ledger saved there is in the
        ' main window's ledger list, and the reload keeps the voucher's date and account.
        v.dt.Value = New Date(2024, 6, 8)
        dlg = New Dialogs With {.OnForm = Sub(f)
                                              Dim h = DirectCast(f, frmheads)
                                              h.txthead.Text = "Postage"
                                              h.cmbunder.Text = "Expenses (Indirect)"
                                              dlg.Later(h, AddressOf h.btnsave.PerformClick)
                                          End Sub}
        dlg.Run(Sub() v.GetType().GetMethod("cmbhead_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(v, New Object() {v.cmbhead, New KeyEventArgs(Keys.Control Or Keys.Enter)}))
        Assert.Equal({"Message: Save New Ledger"}, dlg.Seen)
        Dim list = procedure.frm_main.frmaccountinfo.flexgrid
        Assert.Contains("Postage", Enumerable.Range(1, list.Rows.Count - 1).Select(Function(i) CStr(list(i, 0))))
        Assert.Equal("Bank", v.cmbby.Text)
        Assert.Equal(New Date(2024, 6, 8), v.dt.Value)

        Click(v, "chkjournal_Click")
        v.flexGrid_j.Rows.Add()
        v.flexGrid_j(1, 0) = 150 : v.flexGrid_j(1, 1) = "Rent" : v.flexGrid_j(1, 2) = "accrued" : v.flexGrid_j(1, 3) = 0
        v.flexGrid_j.Rows.Add()
        v.flexGrid_j(2, 0) = 0 : v.flexGrid_j(2, 1) = "Capital" : v.flexGrid_j(2, 2) = "" : v.flexGrid_j(2, 3) = 150
        v.caltamt()
        dlg = New Dialogs
        dlg.Run(Sub() Click(v, "btnsave_Click"))
        Assert.Contains("Message: Save Journal ", dlg.Seen)
        Assert.Equal(150D, Value("select debit from cashbook where vratype='J' and head='Rent'"))
        Assert.Equal("One Hundred Fifty Only", Value("select inword from vra where head='Capital'", procedure.cinistring))
        v.extract("Journal", 1)
        Assert.Equal(3, v.flexGrid_j.Rows.Count)
        Assert.Equal("accrued", v.flexGrid_j(1, 2))
    End Sub

    <Fact>
    Public Sub LoginDateSetWithEnter()
        Dim f As New frmlogin_date
        f.Show()
        f.login_dt.Value = New Date(2024, 9, 2)
        f.GetType().GetMethod("login_dt_KeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {f.login_dt, New KeyPressEventArgs(ChrW(Keys.Enter))})
        Assert.Equal(New Date(2024, 9, 2), procedure.login_date)
        Assert.Equal("Login Date " & Format(New Date(2024, 9, 2), "short date"), procedure.frm_main.StatusBar.Panels(1).Text)
        Assert.Equal(New Date(2025, 3, 31), f.login_dt.MaxDate)

        ' From the desktop's Login Date button: the desktop shows the date set there.
        Dim dlg As New Dialogs With {.OnForm = Sub(d)
                                                  Dim ld = CType(d, frmlogin_date)
                                                  ld.login_dt.Value = New Date(2024, 9, 3)
                                                  ld.GetType().GetMethod("login_dt_KeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ld, New Object() {ld.login_dt, New KeyPressEventArgs(ChrW(Keys.Enter))})
                                              End Sub}
        dlg.Run(Sub() Click(procedure.frm_main.frm_desktop, "btnlogin_date_Click"))
        Assert.Equal("03-09-2024", procedure.frm_main.frm_desktop.lbllentrydate.Text)
    End Sub

    <Fact>
    Public Sub FinancialYearChangeCarriesClosingBalances()
        ' 50 of the capital is profit brought forward from an earlier year.
        ac.executenonquery("update heads set ob=950 where head='Capital'")
        ac.executenonquery("update defaults set capitalob=50")
        Voucher(True, 1, New Date(2024, 6, 10), "CASH", "Sales", 500)
        Voucher(False, 1, New Date(2024, 7, 1), "Bank", "Rent", 200)
        ' Opening stock of batch B1, expiring on 31 December 2025.
        ac.executenonquery("insert into item_groups (group_name,stock_type) values ('Medicines','Batch')")
        ac.executenonquery("insert into items (name,gpname) values ('Paracetamol','Medicines')")
        ac.executenonquery("insert into purchase_invoice (type,item,qty,mrp,lc,batch_no,batch_dt) values ('O','Paracetamol',5,12,10,'B1'," & New Date(2025, 12, 31).ToOADate & ")")
        ' Batch V1 has no expiry date; Zinc's batch is blank (stored "Null"), expiring on 30 June 2026.
        ac.executenonquery("insert into items (name,gpname) values ('Vitamin','Medicines'), ('Zinc','Medicines')")
        ac.executenonquery("insert into purchase_invoice (type,item,qty,mrp,lc,batch_no,batch_dt) values ('O','Vitamin',3,8,6,'V1',null), ('O','Zinc',4,20,15,'Null'," & New Date(2026, 6, 30).ToOADate & ")")
        procedure.login_date = New Date(2025, 3, 31)
        ' The profit and loss window was looked at this year, which limits its date to the year.
        Dim pl = procedure.frm_main.frm_pandl
        Click(pl, "frmprofit_loss_ac_Enter")
        Dim newfile = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".cap")
        Dim pr As New frmproperty
        pr.Show()
        Dim dlg As New Dialogs With {.StopAt = "Closing Application", .OnForm = Sub(f)
                                                                                  Dim w = DirectCast(f, frmfinancial_year_change)
                                                                                  w.txtfilename.Text = ""
                                                                                  dlg.Later(w, Sub()
                                                                                                               w.step1next.PerformClick()
                                                                                                               ' An empty file name is refused.
                                                                                                               w.step2next.PerformClick()
                                                                                                               Assert.False(w.step3.Visible)
                                                                                                               w.txtfilename.Text = newfile
                                                                                                               w.step2next.PerformClick()
                                                                                                               w.btnfinish.PerformClick()
                                                                                                           End Sub)
                                                                              End Sub}
        ' The wizard ends the program after its last message; the test stops it there.
        Try
            dlg.Run(Sub() Click(pr, "btnyearsetting_Click"))
        Finally
            pl.dt.MinDate = DateTimePicker.MinimumDateTime
            pl.dt.MaxDate = DateTimePicker.MaximumDateTime
        End Try
        Assert.True(dlg.Stopped)
        procedure.capfile_location = newfile
        ' Its last step, after that message, closes the new file, which opens on its first day.
        procedure.Close_company()
        Assert.Equal(New Date(2025, 4, 1), CDate(Value("select period from company")))
        Assert.Equal(New Date(2025, 4, 1), CDate(Value("select last_date_of_entry from company")))
        Assert.Equal(0L, Value("select count(*) from cashbook"))
        Assert.Equal(500D, Value("select ob from heads where head='CASH'"))
        Assert.Equal("DB", Value("select obtype from heads where head='CASH'"))
        Assert.Equal(800D, Value("select ob from heads where head='Bank'"))
        Assert.Equal(0D, Value("select ob from heads where head='Sales'"))
        Assert.Equal(350D, Value("select capitalob from defaults"))
        Assert.True(TrialBalanceAgrees(New Date(2025, 4, 1)))
        Assert.Equal(New Date(2025, 12, 31), CDate(Value("select batch_dt from purchase_invoice where batch_no='B1'")))
        Assert.Equal(New Date(1899, 12, 30), CDate(Value("select batch_dt from purchase_invoice where batch_no='V1'")))
        Assert.Equal(New Date(2026, 6, 30), CDate(Value("select batch_dt from purchase_invoice where item='Zinc'")))
        ' The year that was closed keeps its postings.
        procedure.capfile_location = company
        Assert.Equal(3L, Value("select count(*) from cashbook"))
    End Sub

    <Fact>
    Public Sub OpeningBalancesUpdatedFromPreviousYear()
        ' Last year's file: same company, year from 1 April 2024, with postings; this year's file
        ' from 1 April 2025, logged in on its first day. Company Info applied with no name stored NULL.
        ac.executenonquery("update company set name=null")
        Voucher(True, 1, New Date(2024, 6, 10), "CASH", "Sales", 500)
        Voucher(False, 1, New Date(2024, 7, 1), "Bank", "Rent", 200)
        Dim lastyear = company
        Dim thisyear = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".cap")
        File.Copy(lastyear, thisyear)
        procedure.capfile_location = thisyear
        Dim acnow As New accountcls
        acnow.executenonquery("delete from cashbook")
        acnow.executenonquery("update company set period=" & New Date(2025, 4, 1).ToOADate)
        procedure.fyear = New Date(2025, 4, 1)
        procedure.login_date = procedure.fyear
        Dim pr As New frmproperty
        pr.Show()
        Dim dlg As New Dialogs With {.FileName = lastyear, .StopAt = "Closing Application", .OnForm = Sub(f)
                                                                                                      Dim w = DirectCast(f, frmfinancial_year_updateob)
                                                                                                      dlg.Later(w, Sub()
                                                                                                                                   w.btnbrowse.PerformClick()
                                                                                                                                   w.step1next.PerformClick()
                                                                                                                                   w.btnfinish.PerformClick()
                                                                                                                               End Sub)
                                                                                                  End Sub}
        dlg.Run(Sub() Click(pr, "btnyearsetting_Click"))
        Assert.True(dlg.Stopped)
        Assert.Equal(thisyear, procedure.capfile_location)
        Assert.Equal(500D, Value("select ob from heads where head='CASH'"))
        Assert.Equal(800D, Value("select ob from heads where head='Bank'"))
        Assert.Equal("DB", Value("select obtype from heads where head='Bank'"))
        Assert.Equal(300D, Value("select capitalob from defaults"))
        Assert.True(TrialBalanceAgrees(procedure.fyear))
        procedure.capfile_location = lastyear
        Assert.Equal(1000D, Value("select ob from heads where head='Bank'"))
    End Sub

    <Fact>
    Public Sub CloseCompanyRecordsTheDateAndTakesTheDueBackup()
        ' Automatic daily backup, last taken two days ago: closing the company asks and takes it.
        Dim dir = procedure.work_place & Path.DirectorySeparatorChar
        ac.executenonquery("update Propertyes set backupdir='" & dir & "', autobackup=-1, Frequency=0, lst_bkp_date=" & Now.AddDays(-2).ToOADate)
        ' A zip that can't be written (a folder holds its name) is reported and leaves the backup due.
        Dim zip = dir & Format(Now, "dd-MMMM-yyyy") & ".zip"
        Directory.CreateDirectory(zip)
        Dim failed As New Dialogs
        failed.Run(AddressOf procedure.Close_company)
        Assert.Contains(failed.Seen, Function(s) s.StartsWith("Backup: Backup not taken"))
        Assert.Equal(Now.AddDays(-2).Date, CDate(Value("select lst_bkp_date from Propertyes")).Date)
        Directory.Delete(zip)
        File.WriteAllText(Path.Combine(procedure.work_place, "REPORTS.MDB"), "")
        procedure.login_date = New Date(2024, 8, 14)
        Dim dlg As New Dialogs
        dlg.Run(AddressOf procedure.Close_company)
        Assert.Contains("Message: Do you want to take BACKUP", dlg.Seen)
        Assert.True(File.Exists(dir & Format(Now, "dd-MMMM-yyyy") & ".zip"))
        Assert.Equal(Date.Today, CDate(Value("select lst_bkp_date from Propertyes")).Date)
        ' The login date is kept as the last date of entry, and the working REPORTS.MDB is dropped.
        Assert.Equal(New Date(2024, 8, 14), CDate(Value("select last_date_of_entry from company")))
        Assert.False(File.Exists(Path.Combine(procedure.work_place, "REPORTS.MDB")))
    End Sub

    <Fact>
    Public Sub DayBookListedAndPrinted()
        Voucher(True, 1, New Date(2024, 6, 10), "CASH", "Sales", 500)
        Voucher(False, 1, New Date(2024, 6, 11), "Bank", "Rent", 200)
        Dim f As New frmcashbook_repo
        f.Show()
        f.opgdaybook.Checked = True
        f.dtb.Value = New Date(2024, 6, 10)
        Click(f, "btnpreview_Click")
        Dim texts = f.lstView.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text & "/" & i.SubItems(2).Text).ToArray()
        Assert.Equal({"/Opening Balance", "Sales/receipt 1", "/Closing Balance", "/Opening Balance", "Rent/payment 1", "Bank/payment 1", "/Closing Balance"}, texts)
        Dim dlg As New Dialogs
        dlg.Run(Sub() Click(f, "Menupreview_Click"))
        Assert.Contains("frmpreview", dlg.Seen)
        Assert.Equal(7L, Value("select count(*) from cashbook", procedure.cinistring))
        Assert.StartsWith("Daybook", CStr(Value("select title from cashbook", procedure.cinistring)))
    End Sub

    <Fact>
    Public Sub GeneralLedgerAndBankReconcile()
        Voucher(True, 1, New Date(2024, 6, 10), "Bank", "Sales", 500)
        Voucher(False, 1, New Date(2024, 6, 11), "Bank", "Rent", 200)
        Dim f As New frmgledger_repo
        f.Show()
        ' Mono raises Activated, never Enter, as the window comes up in the main window.
        GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {EventArgs.Empty})
        ' The ledgers of a group chosen in the selection window, each from its opening balance.
        Dim choose = DirectCast(f.GetType().GetField("frm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), frmgledger_repo_select)
        f.chkgroupselect.Checked = True
        choose.lstgroup.SetItemChecked(choose.lstgroup.Items.IndexOf("Expenses (Indirect)"), True)
        Click(f, "btnpreview_Click")
        Assert.Equal({"Rent|Opening Balance|0.00DB", "Rent|payment 1|200.00DB"}, f.lstView.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text & "|" & i.SubItems(2).Text & "|" & i.SubItems(5).Text & i.SubItems(6).Text))

        f.setvalue("Bank", procedure.fyear, procedure.login_date)
        Dim rows = f.lstViewind.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text & "|" & i.SubItems(2).Text & "|" & i.SubItems(6).Text & i.SubItems(7).Text).ToArray()
        Assert.Equal({"Opening Balance| |1,000.00DB", "receipt 1|Receipt|1,500.00DB", "payment 1|Payment|1,300.00DB"}, rows)
        Dim dlg As New Dialogs
        dlg.Run(Sub() Click(f, "Menupreview_Click"))
        Assert.Equal(3L, Value("select count(*) from GLPRINT", procedure.cinistring))

        ' Reconcile, after a trial balance: the bank's postings are listed in the grid; the receipt
        ' is dated by the bank and saved.
        Dim tb As New frmtrial_balance
        tb.Show()
        tb.extract()
        f.cmbselect.Text = "Bank"
        Click(f, "btnbankreconcile_Click")
        Assert.Equal(2, dstask.GLPRINT.Count)
        Assert.Equal(2, f.BindingContext(f.DataGridrec.DataSource, f.DataGridrec.DataMember).Count)
        Assert.Equal("1,300.00 DB", f.txtcompanybalance.Text)
        ' The receipt's Bank Date is typed into its cell; moving to the next row commits it.
        f.DataGridrec.CurrentCell = New DataGridCell(0, 3)
        Typed(DirectCast(f.DataGridrec.TableStyles(0).GridColumnStyles(3), DataGridTextBoxColumn).TextBox, "12-06-2024")
        f.DataGridrec.CurrentCell = New DataGridCell(1, 3)
        Assert.Equal(New Date(2024, 6, 12), dstask.GLPRINT(0).recdate)
        Click(f, "DataGridrec_Validated")
        Assert.Equal("200.00", f.txtbnreflected_credit.Text)
        dlg.Run(Sub() Click(f, "btnreconcile_save_Click"))
        Assert.Equal(New Date(2024, 6, 12), CDate(Value("select reconcile from cashbook where head='Bank' and vratype='R'")))
        Assert.True(IsDBNull(Value("select reconcile from cashbook where head='Bank' and vratype='P'")))
    End Sub

    <Fact>
    Public Sub TrialBalanceTotalsAgree()
        Voucher(True, 1, New Date(2024, 6, 10), "CASH", "Sales", 500)
        Voucher(False, 1, New Date(2024, 6, 11), "Bank", "Rent", 200)
        Dim f As New frmtrial_balance
        f.Show()
        f.extract()
        Dim total = Enumerable.Range(1, f.flexgrid.Rows.Count - 1).First(Function(i) CStr(f.flexgrid(i, 1)) = "Grand Total")
        Assert.Equal(1500D, CDec(f.flexgrid(total, 2)))
        Assert.Equal(1500D, CDec(f.flexgrid(total, 3)))
        ' One group chosen from the list: its ledgers with the group's total and no grand total.
        f.updatecombo()
        f.chkgroupwise.Checked = True
        f.cmbgpselect.Text = "Expenses (Indirect)"
        Click(f, "btnextract_Click")
        Dim rows = Enumerable.Range(1, f.flexgrid.Rows.Count - 1).Select(Function(i) CStr(f.flexgrid(i, 1)) & "|" & CStr(f.flexgrid(i, 2))).ToArray()
        Assert.Equal({"Total for Expenses (Indirect)|200.00", "Rent|200.00"}, rows)
    End Sub

    <Fact>
    Public Sub ProfitAndLossCarriedToBalanceSheet()
        Voucher(True, 1, New Date(2024, 6, 10), "CASH", "Sales", 500)
        Voucher(False, 1, New Date(2024, 6, 11), "Bank", "Rent", 200)
        Dim bs As New frmBalance_sheet
        bs.Show()
        bs.extract()
        ' The balance sheet extracts the profit and loss account of the same date first.
        Dim pl = procedure.frm_main.frm_pandl
        Assert.Contains("Net Profit c/d", pl.lstViewdb.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        Assert.Equal(300D, Value("select pandlamount from defaults"))
        Dim left = bs.lstViewdb.Items.Cast(Of ListViewItem)().Sum(Function(i) Val(i.SubItems(1).Text))
        Dim right = bs.lstViewcr.Items.Cast(Of ListViewItem)().Sum(Function(i) Val(i.SubItems(1).Text))
        Assert.Equal(1300.0, left)
        Assert.Equal(left, right)
        Dim dlg As New Dialogs
        dlg.Run(AddressOf pl.print_repo)
        dlg.Run(AddressOf bs.print_repo)
        Assert.Equal(300D, Value("select eamount from profit_loss where expence='Net Profit c/d'", procedure.cinistring))
        Assert.Equal(300D, Value("select eamount from balance_sheet where expence='Profit & Loss b/f'", procedure.cinistring))
    End Sub

    <Fact>
    Public Sub MonthlyDetailsOpenTheLedgerOfAMonth()
        Voucher(True, 1, New Date(2024, 6, 10), "CASH", "Sales", 500)
        Voucher(True, 2, New Date(2024, 8, 5), "CASH", "Sales", 120)
        Dim f As New frmmonthly_Details
        f.Show()
        f.extract("Sales")
        ' Row 1 is the opening balance, then one row per month from April.
        Assert.Equal("June", f.flexgrid(4, 0))
        Assert.Equal("500.00", f.flexgrid(4, 2))
        Assert.Equal("620.00", f.flexgrid(13, 3))
        f.chkmonthly.Checked = True
        Assert.Equal("Jul-Sep", f.flexgrid(3, 0))
        Assert.Equal("120.00", f.flexgrid(3, 2))
        f.chkmonthly.Checked = False
        f.flexgrid.Row = 4
        f.GetType().GetMethod("Accept", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
        Dim gl = procedure.frm_main.frm_gledger_repo
        Assert.Equal(New Date(2024, 6, 1), gl.dtb.Value)
        Assert.Equal(New Date(2024, 6, 30), gl.dte.Value)
        Assert.Equal(2, gl.lstViewind.Items.Count)
    End Sub

    ' ---------------------------------------------------------------- the rules they rest on

    <Fact>
    Public Sub BalanceChangesSideWhenTheOtherSideIsLarger()
        Dim ob As Decimal = 100, side As String = "CR"
        ac.cr_dr_calculate(30, 200, ob, side)
        Assert.Equal(70D, ob) : Assert.Equal("DB", side)
        ac.cr_dr_calculate(0, 20, ob, side)
        Assert.Equal(90D, ob) : Assert.Equal("DB", side)
        ac.cr_dr_calculate(90, 0, ob, side)
        Assert.Equal(0D, ob) : Assert.Equal("DB", side)
    End Sub

    <Fact>
    Public Sub DeletedVoucherNoLongerCountsInBalances()
        Voucher(True, 1, New Date(2024, 6, 10), "Bank", "Sales", 500)
        Dim ob As Decimal, side As String = ""
        ac.getheadob("Bank", New Date(2024, 7, 1), ob, side)
        Assert.Equal(1500D, ob)
        ac.stpr_cashbook_delete_voucher(1, "R").Close()
        ac.getheadob("Bank", New Date(2024, 7, 1), ob, side)
        Assert.Equal(1000D, ob) : Assert.Equal("DB", side)
        ac.getheadob("Sales", New Date(2024, 7, 1), ob, side)
        Assert.Equal(0D, ob)
    End Sub

    <Fact>
    Public Sub CashReceiptRaisesCashOnTheDebitSide()
        ' A cash receipt is posted on the income head only (type C); the cash ledger reads it from
        ' there the other way round.
        Voucher(True, 1, New Date(2024, 6, 10), "CASH", "Sales", 500)
        Dim ob As Decimal, side As String = ""
        ac.getheadob("CASH", New Date(2024, 6, 11), ob, side)
        Assert.Equal(500D, ob) : Assert.Equal("DB", side)
        ac.getheadob("Sales", New Date(2024, 6, 11), ob, side)
        Assert.Equal(500D, ob) : Assert.Equal("CR", side)
    End Sub

    <Fact>
    Public Sub VoucherLineOfAnUnknownHeadIsPostedUnderItsOwnName()
        ' The second line names no ledger: it is posted under its own name, not the line's before it.
        Dim d As New taskschema
        For Each h In {"CASH", "Misc Income"}
            Dim line As taskschema.vraRow = d.vra.NewRow()
            line.Head = h : line.Particular = " " : line.debit = 0 : line.amount = 10
            d.vra.AddvraRow(line)
        Next
        ac.vra_receipt(False, "Bank", 1, New Date(2024, 6, 10), "", d)
        ac.vra_payment(False, "Bank", 1, New Date(2024, 6, 10), "", d)
        Assert.Equal(10D, Value("select credit from cashbook where vratype='R' and head='Misc Income'"))
        Assert.Equal(10D, Value("select debit from cashbook where vratype='P' and head='Misc Income'"))
        ' In a journal it is an ordinary line, not a cash line as the CASH line before it.
        d.vra(0).debit = 10 : d.vra(0).amount = 0
        ac.vra_Journal(False, 1, New Date(2024, 6, 10), d)
        Assert.Equal("J", Value("select type from cashbook where vratype='J' and head='Misc Income'"))
    End Sub

    <Fact>
    Public Sub ReceiptUnderAnotherNumberLeavesTheCounter()
        Voucher(True, 5, New Date(2024, 6, 10), "CASH", "Sales", 10)
        Assert.Equal(1L, Value("select receiptno from defaults"))
        Voucher(True, 1, New Date(2024, 6, 10), "CASH", "Sales", 10)
        Assert.Equal(2L, Value("select receiptno from defaults"))
    End Sub

    <Fact>
    Public Sub UntalliedJournalIsNotSaved()
        Dim v As New frmvra
        v.Show()
        v.update_cmb()
        Click(v, "chkjournal_Click")
        v.flexGrid_j.Rows.Add()
        v.flexGrid_j(1, 0) = 150 : v.flexGrid_j(1, 1) = "Rent" : v.flexGrid_j(1, 2) = "" : v.flexGrid_j(1, 3) = 0
        v.flexGrid_j.Rows.Add()
        v.flexGrid_j(2, 0) = 0 : v.flexGrid_j(2, 1) = "Capital" : v.flexGrid_j(2, 2) = "" : v.flexGrid_j(2, 3) = 100
        v.caltamt()
        Dim dlg As New Dialogs
        dlg.Run(Sub() Click(v, "btnsave_Click"))
        Assert.Equal({"Verify, Not Saved.: Journal Entry Not Tallyed"}, dlg.Seen)
        Assert.Equal(0L, Value("select count(*) from cashbook"))
        Assert.Equal(1L, Value("select adjno from defaults"))
    End Sub

    <Fact>
    Public Sub CashLedgerIsNotDeleted()
        Dim info As New frmaccount_info
        info.Show()
        info.flexgrid.Row = 3
        Dim dlg As New Dialogs
        dlg.Run(Sub() Click(info, "btndelete_Click"))
        Assert.Equal({"Message: Cash Account can't be Deleted"}, dlg.Seen)
        Assert.Equal("CASH", Value("select head from heads where head='CASH'"))
    End Sub

    <Fact>
    Public Sub FileWithoutCompanyIsNotOpened()
        Dim other = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".cap")
        File.Copy(Path.Combine(ProgramFolder, "REPORTS.MDB"), other)
        Dim opened As Boolean = True
        Dim dlg As New Dialogs
        dlg.Run(Sub() opened = procedure.open_company(other))
        Assert.False(opened)
        Assert.Contains(dlg.Seen, Function(s) s.StartsWith("Company Not Opened"))
        Assert.Equal(company, procedure.capfile_location)

        ' Nor is a company whose admin password is not given: the open company and its year stay.
        Dim locked = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".cap")
        File.Copy(company, locked)
        Call New DBhandle("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & locked).executenonquery("update company set adminpassword='abc', period=" & New Date(2023, 4, 1).ToOADate)
        Dim refused As New Dialogs
        opened = True
        refused.Run(Sub() opened = procedure.open_company(locked))
        Assert.False(opened)
        Assert.Contains("frmpassword", refused.Seen)
        Assert.Equal(company, procedure.capfile_location)
        Assert.Equal(New Date(2024, 4, 1), procedure.fyear)
    End Sub
End Class
