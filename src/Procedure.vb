' Holds the shared state of an accounting program and its startup and company-handling routines.
' That state is the open company database path (capfile_location), the financial-year start
' (fyear), the login date and the main MDI window. main refuses a second instance, shows a splash,
' copies the reports database into the user's application-data folder and opens the main window.
' open_company checks a company file's password and registration, lists it in config.ini, shows
' the desktop form and copies the company's details into the reports database. Close_company
' stores the last entry date and calls backup, which may call CompactDB. The remaining routines
' are key filters, combo completion, title-casing, painted labels and SQL quoting shared by forms.
Imports System.Data.OleDb
Imports C1.Win.C1Report
Imports C1.C1Zip
Imports C1.C1PrintDocument

Module procedure
    ''' <summary>
    ''' Set by main to the user's application-data folder; the working copy of REPORTS.MDB lives
    ''' here and Close_company deletes it from here.
    ''' </summary>
    Public work_place As String = ""
#Region "Checkprocessalreadyrunning"
    ''' <summary>
    ''' Only the side effect matters: the returned handle is discarded and isprocessalreadyrunning
    ''' reads GetLastError straight after the call.
    ''' </summary>
    Declare Function CreateMutexA Lib "Kernel32.dll" Alias "CreateMutexA" (ByVal lpsecurityattributes As Integer, ByVal binitialowner As Boolean, ByVal lpname As String) As Integer
    Declare Function GetLastError Lib "Kernel32.dll" Alias "GetLastError" () As Integer
    ''' <summary>
    ''' Win32 error code that GetLastError reports when a named mutex of the same name already
    ''' exists.
    ''' </summary>
    Public Const ERROR_ALREADY_EXISTS = 183

#End Region

    ''' <summary>
    ''' When True, open_company always hides the inventory, purchase and sales parts of the main
    ''' window via open_company_as_accounting.
    ''' </summary>
    Public accounting_only As Boolean
    ''' <summary>
    ''' Jet connection to the encrypted config.ini database in the program folder, whose company and
    ''' settings tables open_company writes to.
    ''' </summary>
    Friend configstring As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\config.ini;Jet OLEDB:Encrypt Database=True;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    ''' <summary>
    ''' Starting value only; main replaces it with REPORTS.MDB in the program folder, and then with
    ''' the working copy if that file exists.
    ''' </summary>
    Friend cinistring As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\report.mdb"

    ''' <summary>
    ''' Path of the open company database. open_company and CompactDB set it just before creating a
    ''' new accountcls and put the old value back when they fail.
    ''' </summary>
    Friend capfile_location As String = "c:\accounting\accounting\accountold.mdb"
    ''' <summary>
    ''' First day of the financial year; open_company sets it from the company's period, and
    ''' setdtperiod takes the year as ending the day before the same date one year later.
    ''' </summary>
    Friend fyear As DateTime = "01-04-2004"
    Friend login_date As Date = Now.Date
    Friend dstask As New taskschema

    Friend frm_startup As New frmstartup
    ''' <summary>
    ''' Starts with one empty slot; openform fills the last slot and then grows the array by one, so
    ''' the last entry is always the next free one.
    ''' </summary>
    Friend forms(0) As Form

    Friend frm_main As New frmmain
    Sub main()
        ' End stops the process at once, before any window is shown, when another instance already
        ' owns the mutex.
        If isprocessalreadyrunning = True Then End
        showsplash()
        cinistring = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\REPORTS.MDB"
        work_place = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        If IO.File.Exists(Application.StartupPath & "\REPORTS.MDB") = True Then
            ' Overwrites any copy left from an earlier run, so each start works on a fresh
            ' REPORTS.MDB and set_company_report_data writes to the copy rather than the program
            ' folder's file.
            IO.File.Copy(Application.StartupPath & "\REPORTS.MDB", work_place & "\REPORTS.MDB", True)
            cinistring = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & work_place & "\REPORTS.MDB"
        End If
        ' ShowDialog blocks until the main window closes, so main, and with it the program, ends
        ' when that window does.
        frm_main.ShowDialog()
    End Sub
    ''' <summary>
    ''' Creating the named mutex succeeds either way; if another process made it first, Windows
    ''' hands back the existing one and sets the last error checked here. The handle is never
    ''' closed, so the mutex lasts as long as the process.
    ''' </summary>
    Function isprocessalreadyrunning() As Boolean
        CreateMutexA(0, True, "accounting.exe")
        Return (GetLastError = ERROR_ALREADY_EXISTS)
    End Function
    ''' <summary>
    ''' Reuses an open child when one exists: each MDI child's class name is compared with
    ''' open_form's Name property, and on a match the stored forms(i) is activated instead of
    ''' opening a second copy.
    ''' </summary>
    Sub openform(ByVal open_form As Form)
        Dim children As Form() = frm_main.MdiChildren
        If children.Length > 0 Then
            For i As Integer = 0 To children.Length - 1
                If children(i).GetType.Name = open_form.Name Then
                    forms(i).Activate()
                    forms(i).BringToFront()
                    Exit Sub
                End If
            Next
        End If
        ' A new child goes into the spare last slot and is made frameless, without caption or
        ' control box, and sized to fill the main window's client area between toolbar and status
        ' bar.
        forms(forms.Length - 1) = open_form
        forms(forms.Length - 1).MaximizeBox = False
        forms(forms.Length - 1).MinimizeBox = False
        forms(forms.Length - 1).Text = ""
        forms(forms.Length - 1).FormBorderStyle = Windows.Forms.FormBorderStyle.None
        forms(forms.Length - 1).ControlBox = False
        forms(forms.Length - 1).MdiParent = frm_main
        AddHandler forms(forms.Length - 1).FormClosing, AddressOf keep_child_open
        forms(forms.Length - 1).Size = getmainformsize()
        forms(forms.Length - 1).Show()
        ' Tested before the array grows, so the toolbar's first button is enabled from the second
        ' opened form on: the first call sees length 1, the second sees length 2.
        If forms.Length > 1 Then
            frm_main.ToolBar.Buttons.Item(0).Enabled = True
        End If
        ' Keeps the stored forms and adds a new empty slot for the next call.
        ReDim Preserve forms(forms.Length)
    End Sub
    ''' <summary>
    ''' The child windows are kept and shown again by openform, which takes forms(i) for MdiChildren(i),
    ''' and Back/Forward keep an index into MdiChildren. Windows gives a child without a control box no
    ''' way to close; Mono closes and disposes it on Ctrl+F4 or its window menu's Close, so a close by
    ''' the user is refused. Closing the main window still closes them.
    ''' </summary>
    Sub keep_child_open(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        If e.CloseReason = CloseReason.UserClosing Then e.Cancel = True
    End Sub
    ''' <summary>
    ''' Hides the inventory, purchase and sales menus and toolbar buttons 5 to 7, and shows the
    ''' upgrade menu item; it returns no value.
    ''' </summary>
    Function open_company_as_accounting()
        frm_main.MenuInventoryinfo.Visible = False
        frm_main.Menupurchase.Visible = False
        frm_main.Menusales.Visible = False
        frm_main.Menuupgradetofull.Visible = True
        frm_main.ToolBar.Buttons.Item(5).Visible = False
        frm_main.ToolBar.Buttons.Item(6).Visible = False
        frm_main.ToolBar.Buttons.Item(7).Visible = False
    End Function
    Function open_company(ByVal company As String) As Boolean
        Dim comp_name As String = ""
        Dim comp_meta As String = ""
        Dim per As Date
        Dim lst_from_date As Date
        Dim hide_company As Boolean
        Dim backup_before_open As Boolean
        Dim password As String = ""
        hide_company = False
        ' The previous path and year are saved so that each early return can restore them.
        Dim temparypath As String = capfile_location
        Dim temparyyear As DateTime = fyear
        ' Switched before the accountcls below is created, so its queries run against the chosen
        ' file.
        capfile_location = company

        Dim act As New accountcls
        Dim dbreader As OleDbDataReader
        dbreader = act.selectsql("select * from Company")
        ' A file with no row in Company is refused; fyear has not been changed yet, so only the
        ' path is restored.
        If dbreader.Read = False Then
            MsgBox("Unrecognized File Format " & company, MsgBoxStyle.Critical, "Company Not Opened")
            dbreader.Close()
            capfile_location = temparypath
            Return False
        End If
        If Not IsDBNull(dbreader("name")) Then comp_name = Trim(dbreader("name"))
        If Not IsDBNull(dbreader("company_meta")) Then comp_meta = Trim(dbreader("company_meta"))
        ' These four columns are read without a DBNull check, so a null in any of them throws
        ' here.
        per = dbreader("period")
        lst_from_date = dbreader("last_date_of_entry")

        hide_company = dbreader("hide_Company")

        backup_before_open = dbreader("Backup_before_open")
        ' Set before the password check; a wrong password restores both the path and the year.
        fyear = per
        If Not IsDBNull(dbreader("adminpassword")) Then
            password = Trim(dbreader("adminpassword"))
        Else
            password = ""
        End If
        If password.Length > 0 Then
            Dim frmp As New frmpassword
            frmp.ShowDialog(password)
            ' The typed text must equal the trimmed stored password exactly; an empty stored
            ' password skips the prompt.
            If frmp.txtpassword.Text <> password Then
                frmp = Nothing
                dbreader.Close()
                capfile_location = temparypath
                fyear = temparyyear
                Return False
            End If
            frmp = Nothing
        End If
        dbreader.Close()
        dbreader = Nothing
        ' Companies not marked hidden are listed in config.ini's company table, keyed by trimmed
        ' path: a new path is inserted, a known one has its name updated. Nothing is written when
        ' config.ini is read-only.
        If hide_company = False Then
            Dim f As FileAttribute = GetAttr(Application.StartupPath & "\config.ini")
            If (f And FileAttribute.ReadOnly) <> FileAttribute.ReadOnly Then
                Dim dbcmpy As New DBhandle(configstring)
                Dim dbreader1 As OleDbDataReader = dbcmpy.selectsql("select * from company where trim(path) = '" & Replace(Trim(capfile_location), "'", "''") & "' ")
                If dbreader1.Read = False Then
                    dbreader1.Close()
                    dbcmpy.executenonquery("insert into company (name,path) values ('" & Replace(comp_name, "'", "''") & "', '" & Replace(Trim(capfile_location), "'", "''") & "')")

                Else
                    dbreader1.Close()
                    dbcmpy.executenonquery("update company set name='" & Replace(comp_name, "'", "''") & "' where  path= '" & Replace(Trim(capfile_location), "'", "''") & "'")

                End If
                dbcmpy = Nothing
            End If
            f = FileAttribute.Normal
        End If

        If accounting_only = True Then
            open_company_as_accounting()
        Else
            ' A failed registration check means trial mode: the trial label is shown and the
            ' distinct cashbook dates are counted.
            If checkvalidity(comp_name, comp_meta) = False Then 'This is Trial Version
                Dim num_of_date As Integer = 0
                frm_main.frm_desktop.lbltrialver.Visible = True
                ' One row comes back per distinct date_time, and the loop counts those rows.
                Dim db_reader_c As OleDbDataReader = act.selectsql("select DISTINCT  date_time from cashbook group by date_time")
                While db_reader_c.Read = True
                    num_of_date = num_of_date + 1
                End While
                db_reader_c.Close()
                db_reader_c = Nothing
                ' From 50 dates on, the unlock form is shown and this path is stored in
                ' settings.allwaysopen when config.ini is writable. End then stops the program
                ' whatever the unlock form did.
                If num_of_date >= 50 Then
                    Dim frmu As New frmunlock
                    frmu.company = comp_name
                    frmu.ShowDialog()
                    Dim f As FileAttribute = GetAttr(Application.StartupPath & "\config.ini")
                    If (f And FileAttribute.ReadOnly) <> FileAttribute.ReadOnly Then
                        Dim dbcmpy As New DBhandle(configstring)
                        dbcmpy.executenonquery("update settings set allwaysopen= '" & Replace(capfile_location, "'", "''") & "'")
                        dbcmpy = Nothing
                    End If
                    f = FileAttribute.Normal
                    End
                End If
                num_of_date = 0
            Else
                'checking validity for Accounting only version
                Dim prefix As String = ""
                Dim suffix As String = ""
                ' checkvalidity has already returned True here, so comp_meta has at least 30
                ' characters and prefix holds two. Unless the second character's code is the
                ' first's plus 10 (for example codes 65 and 75), the company opens in
                ' accounting-only mode.
                prefix = Left(comp_meta, 2)
                If Asc(Left(prefix, 1)) + 10 <> Asc(Right(prefix, 1)) Then
                    open_company_as_accounting()
                End If
            End If
        End If
        ' The desktop form goes through openform, so it is brought to the front when already open.
        openform(frm_main.frm_desktop)
        frm_main.frm_desktop.lblcompany.Text = comp_name
        ' Shows the year from per to the day before the same date a year later, the same range
        ' setdtperiod allows.
        frm_main.frm_desktop.lblperiod.Text = Format(per, "d-M-yyyy") & " to " & Format(per.AddYears(1).AddDays(-1), "d-M-yyyy")
        frm_main.frm_desktop.lbllentrydate.Text = Format(lst_from_date, "dd-MM-yyyy")
        fyear = per
        ' The login date starts as the last entry date stored in the file; Close_company writes it
        ' back.
        login_date = lst_from_date

        set_statusbar_logingdate()
        ' A read-only file still opens; the user is only warned and the title says Readonly.
        If file_is_readonly(capfile_location) = True Then
            MsgBox("Company File Opened as Readonly", MsgBoxStyle.Critical, "Opened as Readonly")
            frm_main.Text = "Value+ " & capfile_location & " Readonly"
        Else
            frm_main.Text = "Value+ " & capfile_location
        End If
        act = Nothing
        ' Lets the desktop repaint before the optional backup below takes time.
        Application.DoEvents()
        If backup_before_open = True Then
            Try
                Dim fi As New System.IO.FileInfo(capfile_location)
                ' The path without its extension: InStrRev finds the last place the extension
                ' occurs. The zip is created beside the file with a .bkp extension, and any error
                ' is ignored so the open still succeeds.
                Dim filename As String = Left(capfile_location, InStrRev(capfile_location, fi.Extension) - 1)
                Dim bfile As New C1ZipFile()
                bfile.CompressionLevel = CompressionLevelEnum.BestSpeed
                bfile.Create(filename & ".bkp")
                bfile.Entries.Add(capfile_location)
                bfile.Close()
                bfile = Nothing

            Catch ex As Exception
            End Try

        End If
        ' Refreshes the reports database with this company's name, address, phone and tax number.
        set_company_report_data()
        Return True
    End Function
    Sub set_statusbar_logingdate()
        ' Panel 1 of the status bar shows login_date in the short date format.
        frm_main.StatusBar.Panels.Item(1).Text = "Login Date " & Format(login_date, "short date")
    End Sub
    ''' <summary>
    ''' Restricts the picker to the current financial year, from fyear to the day before its first
    ''' anniversary; it returns no value.
    ''' </summary>
    Function setdtperiod(ByVal dtpick As DateTimePicker)
        Dim last_date_fy As DateTime
        Dim first_date_fy As DateTime = fyear
        last_date_fy = fyear
        last_date_fy = last_date_fy.AddYears(1).AddDays(-1)
        dtpick.MinDate = fyear
        dtpick.MaxDate = last_date_fy

    End Function
    Function open_company_file() As Boolean
        Dim dlg As New OpenFileDialog

        dlg.CheckFileExists = True
        dlg.DefaultExt = "Cap"
        dlg.Filter = "Cap files(*.cap)|*.cap|All files (*.*)|*.*"
        dlg.InitialDirectory = Application.ExecutablePath
        dlg.Multiselect = False
        dlg.AddExtension = True


        dlg.CheckPathExists = True
        dlg.RestoreDirectory = True
        dlg.ShowReadOnly = False
        dlg.Title = "Select CAP file to Open"

        If dlg.ShowDialog() = DialogResult.OK Then
            ' The trimmed chosen path goes to open_company, whose result is returned; a cancelled
            ' dialog returns False.
            Return open_company(Trim(dlg.FileName))
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Stores login_date as an OLE Automation date number in last_date_of_entry, then calls backup,
    ''' which only runs when an automatic backup is due. Last, it deletes the working REPORTS.MDB
    ''' that main copies again at the next start.
    ''' </summary>
    Sub Close_company()
        Dim act As accountcls
        act = New accountcls
        act.executenonquery("update company set last_date_of_entry = " & login_date.ToOADate)
        backup()
        System.IO.File.Delete(work_place & "\REPORTS.MDB")
    End Sub
    ''' <summary>
    ''' Under Mono the main window shows a copy of an MDI child's menu, made once; as a top-level item
    ''' of that copy (sender) drops down, its items take the Enabled and Checked of the child's own.
    ''' </summary>
    Sub menu_popup(ByVal sender As MenuItem, ByVal own As Menu)
        ' Top-level items are matched by Text, then sub-items are copied by position, so sender
        ' needs at least as many sub-items as the child's matching item.
        For Each item As MenuItem In own.MenuItems
            If item.Text = sender.Text Then
                For i As Integer = 0 To item.MenuItems.Count - 1
                    sender.MenuItems(i).Enabled = item.MenuItems(i).Enabled
                    sender.MenuItems(i).Checked = item.MenuItems(i).Checked
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Client width less 4 pixels, and client height less the status bar, the toolbar and 4 pixels;
    ''' openform uses it for each child's size.
    ''' </summary>
    Function getmainformsize() As Size
        Dim frmsize As System.Drawing.Size
        frmsize.Width = (frm_main.ClientSize.Width - 4)
        frmsize.Height = (frm_main.ClientSize.Height - (frm_main.StatusBar.Height + frm_main.ToolBar.Height + 4))
        Return frmsize
    End Function
    ''' <summary>
    ''' Takes a character code as a string. It returns False, meaning allowed, for codes 48 to 57
    ''' (the digits) and 8 (backspace), and True otherwise, ready to assign to e.Handled. A
    ''' non-numeric string makes CDbl throw.
    ''' </summary>
    Function OnlyNumeric(ByVal Key As String) As Boolean
        If (CDbl(Key) >= 48 And CDbl(Key) <= 57) Or CDbl(Key) = 8 Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Same convention as OnlyNumeric: False for codes 65 to 90, 97 to 122 and 8 (letters and
    ''' backspace), True for the rest.
    ''' </summary>
    Function OnlyCharacter(ByVal key As String) As Boolean
        If (CDbl(key) >= 65 And CDbl(key) <= 90) Or (CDbl(key) >= 97 And CDbl(key) <= 122) Or _
       CDbl(key) = 8 Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Mask "N" lets through digits, "." and backspace. Mask "C" lets through letters and
    ''' backspace: And binds tighter than Or, so codes below "A", above "z", or between "Z" and "a"
    ''' are rejected. Any other mask lets every key through. Under "N" or "C", Enter is also
    ''' suppressed while it moves the focus.
    ''' </summary>
    Sub control_handle(ByVal cntrl As System.Windows.Forms.Control, ByVal frms As Form, ByVal e As System.Windows.Forms.KeyPressEventArgs, Optional ByVal mask As String = "N", Optional ByVal focusnext As Boolean = True)
        If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back And mask = "N" Then
            e.Handled = True
        End If
        If (Asc(e.KeyChar) < Asc("A") Or Asc(e.KeyChar) > Asc("z") Or Asc(e.KeyChar) > Asc("Z") And Asc(e.KeyChar) < Asc("a")) And e.KeyChar <> ControlChars.Back And mask = "C" Then
            e.Handled = True
        End If
        If e.KeyChar = ChrW(Keys.Enter) And focusnext = True Then
            Dim con As Control = frms.GetNextControl(cntrl, True)
            ' GetNextControl walks the tab order forward, skipping Labels; the loop stops at
            ' Nothing when no control follows.
            While con IsNot Nothing AndAlso con.GetType.ToString = "System.Windows.Forms.Label"
                con = frms.GetNextControl(con, True)
            End While
            If con IsNot Nothing Then con.Focus()
            con = Nothing
        End If

    End Sub
    ''' <summary>
    ''' With restricted True the text must start an item of the list; an empty list then clears the
    ''' text. With restricted False, text that matches nothing is left as typed.
    ''' </summary>
    Sub AutoComplete(ByVal cbo As ComboBox, ByVal e As System.Windows.Forms.KeyEventArgs, Optional ByVal restricted As Boolean = True)
        If cbo.Items.Count = 0 And restricted = False Then
            Exit Sub
        ElseIf cbo.Items.Count = 0 And restricted = True Then
            cbo.Text = ""
            Exit Sub
        End If
        If cbo.Text = "" Then Exit Sub
        Dim found, done As Boolean
        ' Text is never empty here. Backspace removes one more character from the end, so the
        ' typed prefix shrinks.
        If e.KeyCode = Keys.Back Then cbo.Text = Mid(cbo.Text, 1, Len(cbo.Text) - 1)
        ' The arrow and paging keys, and Shift, Ctrl and Alt, which would complete the text again.
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.PageDown Or e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Or e.KeyCode = Keys.ShiftKey Or e.KeyCode = Keys.ControlKey Or e.KeyCode = Keys.Menu Then Exit Sub
        found = False
        Dim m_strFind, strComplete As String
        Dim index As Integer
        ' FindString takes the first item starting with the text, ignoring case. On a match, the
        ' item is selected and the part past the typed prefix is highlighted. Restricted text that
        ' matches nothing loses its last character and is tried again, so "Cax" with an item
        ' "Cash" becomes "Ca" and completes to "Cash".
        Do
            m_strFind = cbo.Text
            index = cbo.FindString(m_strFind)
            If index > -1 Then
                strComplete = cbo.Items(index).ToString()
                cbo.SelectedIndex = index
                cbo.SelectionStart = m_strFind.Length
                cbo.SelectionLength = strComplete.Length
                found = True
            Else
                ' At one character or none, restricted mode falls back to the first item with all
                ' of its text selected, which ends the loop.
                If m_strFind.Length = 1 Or m_strFind.Length = 0 Then
                    If restricted = True Then
                        cbo.SelectedIndex = 0
                        cbo.SelectionStart = 0
                        cbo.SelectionLength = Len(cbo.Text)
                    End If
                    found = True
                Else
                    If restricted = True Then
                        cbo.SelectionStart = (m_strFind.Length - 1)
                        cbo.SelectionLength = m_strFind.Length - 1
                        cbo.Text = Mid(cbo.Text, 1, Len(cbo.Text) - 1)
                    Else
                        found = True
                    End If
                End If
            End If
        Loop Until found = True
    End Sub

    Sub editmask(ByVal txt As TextBox, ByVal e As System.Windows.Forms.KeyEventArgs, Optional ByVal mask As String = "Propertext")
        If txt.Text = "" Then Exit Sub
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.PageDown Or e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Then Exit Sub
        ' Title-cases the text: the first character and each character after a space or "." become
        ' upper case, all others lower, so "aBC def.gh" becomes "Abc Def.Gh". Any other mask value
        ' leaves the text unchanged.
        If mask = "Propertext" Then
            Dim i, j As Integer
            Dim nchar As Boolean = False
            Dim cur_text As String = ""
            j = txt.SelectionStart
            cur_text = UCase(txt.Text.Chars(0))
            For i = 1 To txt.Text.Length - 1
                If nchar = True Then
                    cur_text = cur_text & UCase(txt.Text.Chars(i))
                    nchar = False
                Else
                    cur_text = cur_text & LCase(txt.Text.Chars(i))
                End If
                If txt.Text.Chars(i) = " " Or txt.Text.Chars(i) = "." Then nchar = True
            Next
            txt.Text = cur_text
            ' Assigning Text moves the caret, so the saved position is put back.
            txt.SelectionStart = j
        End If

    End Sub
    ''' <summary>
    ''' Paints the label's text centred: a black copy 2 pixels right and down, then a white copy on
    ''' top at the centred position, giving a raised look.
    ''' </summary>
    Sub Embosstext_select(ByVal txt_to_display As Label, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim Emboss_front As Brush = Brushes.Black
        Dim Emboss_back As Brush = Brushes.White
        Dim textfont As New System.Drawing.Font(txt_to_display.Font.Name, txt_to_display.Font.Size, txt_to_display.Font.Style)
        ' --- Clean off previous drawings
        e.Graphics.Clear(txt_to_display.BackColor)
        'Centering the text
        Dim siz As SizeF = e.Graphics.MeasureString(txt_to_display.Text, textfont)

        'Calculating centered offests.
        Dim offestx As Single = (txt_to_display.Width - siz.Width) / 2.0F
        Dim offesty As Single = (txt_to_display.Height - siz.Height) / 2.0F
        e.Graphics.DrawString(txt_to_display.Text, textfont, Emboss_front, offestx + 2, offesty + 2)
        e.Graphics.DrawString(txt_to_display.Text, textfont, Emboss_back, offestx, offesty)

    End Sub
    Sub BrushText_select(ByVal txt_to_display As Label, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim textfont As New System.Drawing.Font(txt_to_display.Font.Name, txt_to_display.Font.Size, txt_to_display.Font.Style)
        ' --- Clean off previous drawings
        e.Graphics.Clear(txt_to_display.BackColor)
        ' An empty text measures 0 by 0, which the gradient brush does not take.
        If txt_to_display.Text.Length = 0 Then Exit Sub
        'Centering the text
        Dim siz As SizeF = e.Graphics.MeasureString(txt_to_display.Text, textfont)
        Dim m_rectangle As RectangleF
        Dim point As PointF
        point.Y = 0
        point.X = 0
        m_rectangle = New RectangleF(point, siz)
        Dim brus As Brush
        ' The gradient rectangle has the text's size but starts at the label's top-left corner,
        ' not at the centred text, so the colours run from that corner.
        brus = New System.Drawing.Drawing2D.LinearGradientBrush(m_rectangle, Color.Blue, Color.Yellow, Drawing2D.LinearGradientMode.ForwardDiagonal)
        e.Graphics.DrawString(txt_to_display.Text, textfont, brus, (txt_to_display.Width - siz.Width) / 2.0F, (txt_to_display.Height - siz.Height) / 2.0F)

    End Sub
    ''' <summary>
    ''' Builds an SQL literal: blank or whitespace-only input gives the unquoted word NULL, anything
    ''' else is trimmed, its single quotes doubled and the result quoted, so " it's " gives 'it''s'.
    ''' </summary>
    Function PrepareStr(ByVal strValue As String) As String
        If strValue.Trim = "" Then
            Return "NULL"
        Else
            Return "'" + strValue.Trim.Replace("'", "''") + "'"
        End If
    End Function
    Function file_is_readonly(ByVal file_nm As String) As Boolean
        Dim f As FileAttribute = GetAttr(file_nm)
        If (f And FileAttribute.ReadOnly) = FileAttribute.ReadOnly Then
            f = FileAttribute.Normal
            Return True
        Else
            f = FileAttribute.Normal
            Return False
        End If
    End Function

    ''' <summary>
    ''' The splash stays up for two seconds on the UI thread; DoEvents before and after Show lets it
    ''' paint before Sleep blocks.
    ''' </summary>
    Sub showsplash()
        Application.DoEvents()
        Dim frms As New frmsplash
        frms.Opacity = 0.8
        frms.Show()
        Application.DoEvents()
        System.Threading.Thread.Sleep(2000)
        frms.Close()
    End Sub
    ''' <summary>
    ''' Reads the backup settings from the first Propertyes row. With no row, autobkup stays False,
    ''' so only force_backup continues. A DBNull in any of those columns throws when it is assigned.
    ''' </summary>
    Sub backup(Optional ByVal force_backup As Boolean = False)
        Dim dbreader As OleDbDataReader
        Dim dt_comp, dt_bkp, next_bkp_date As DateTime
        Dim autobkup, compresebackup As Boolean
        Dim freq As Int16 = 0
        Dim bkp_dir As String = ""
        Dim bkpfileName As String = ""
        Dim act As accountcls
        act = New accountcls
        dbreader = act.selectsql("select * from Propertyes")
        If dbreader.Read = True Then
            dt_bkp = dbreader("lst_bkp_date")
            dt_comp = dbreader("lst_compac_date")
            bkp_dir = dbreader("backupdir")
            bkpfileName = dbreader("backupfile")
            freq = dbreader("Frequency")
            autobkup = dbreader("autobackup")
            compresebackup = dbreader("compresebackup")
        End If
        dbreader.Close()
        dbreader = Nothing

        If autobkup = True Or force_backup = True Then
            ' Frequency 0, 1 and 2 mean 1, 7 and 14 days after the last backup. Any other value
            ' leaves next_bkp_date at the default DateTime, so the backup is always due.
            If freq = 0 Then next_bkp_date = dt_bkp.AddDays(1)
            If freq = 1 Then next_bkp_date = dt_bkp.AddDays(7)
            If freq = 2 Then next_bkp_date = dt_bkp.AddDays(14)
            'Backup only after next_bkp_date
            'on force_backup ignore condition
            If Now < next_bkp_date And force_backup = False Then
                Exit Sub
            End If
            If MsgBox("Do you want to take BACKUP", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Message") = MsgBoxResult.No Then
                Exit Sub
            End If
            ' That exact setting text names the zip after today's date with the month spelled out.
            ' Otherwise the zip takes the company file's name, so "ledger.cap" becomes
            ' "ledger.cap.zip".
            If bkpfileName = "Long Date with .bkp extention" Then
                bkpfileName = Format(Now, "dd-MMMM-yyyy")
            Else
                bkpfileName = IO.Path.GetFileName(Replace(capfile_location, "\", "/"))
            End If

            If IO.Directory.Exists(bkp_dir) = False Then
                bkp_dir = Application.StartupPath & "\"
            End If

            Dim frmstatus As New frmStatus
            frmstatus.Show("Please wait Backup in Progress...")
            ' The database is compacted first when its last compaction was six or more days ago.
            If Now >= dt_comp.AddDays(6) Then
                CompactDB(capfile_location)
            End If

            Try
                bkpfileName = IO.Path.Combine(bkp_dir, bkpfileName & ".zip")
                Dim bfile As New C1ZipFile()
                bfile.Create(bkpfileName)
                bfile.Open(bkpfileName)
                bfile.Entries.Add(capfile_location)
                bfile.Close()
                bfile = Nothing
                ' The last backup date is updated only after the zip is written; any failure just
                ' shows a message.
                act.executenonquery("update Propertyes set lst_bkp_date=" & Now.ToOADate)
            Catch ex As Exception
                MsgBox("Backup not taken" & vbCr & ex.Message, MsgBoxStyle.Critical, "Backup")
            End Try
            frmstatus.Dispose()
            frmstatus = Nothing

        End If
        act = Nothing
    End Sub
    ''' <summary>
    ''' A key shorter than 30 characters fails at once. The first two characters, which open_company
    ''' checks separately, are dropped, and the rest is shifted by Decode.
    ''' </summary>
    Function checkvalidity(ByVal cmpname As String, ByVal slno As String) As Boolean
        If slno.Length = 0 Or slno.Length < 30 Then
            Return False
        End If
        Dim coded_string, decoded_string, compared_string As String
        Dim counter, j, ij As Integer
        Dim d As Integer = 2
        decoded_string = ""
        compared_string = ""
        coded_string = ""
        coded_string = Right(slno, slno.Length - 2)
        counter = 0

        decoded_string = Trim(Decode(coded_string, 1))
        j = 0
        ij = 0
        ' Picks characters at every counter that is a multiple of 6, at index counter + ij, with
        ' ij rising by one per pick. Zero-based indices 6, 13, 20, 27 and so on are taken until
        ' the string ends or as many characters as the company name have been collected.
        For counter = 1 To decoded_string.Length Step 1
            If counter Mod Int(d * 3) = 0 Then
                If (counter + ij) >= decoded_string.Length Then
                    Exit For
                End If
                compared_string = compared_string & decoded_string.Substring(counter + ij, 1)
                ij = ij + 1
                If compared_string.Length = cmpname.Length Then Exit For
            End If
        Next
        'Checking Company Name In the MetaData
        If Left(cmpname, compared_string.Length) = compared_string Then
            Return True
        End If

        Return False
    End Function
    ''' <summary>
    ''' Lowers each character's code by Depth, so "B" at depth 1 becomes "A". Depth 0 counts as 1
    ''' and depths above 89 as 89.
    ''' </summary>
    Function Decode(ByVal Data As String, Optional ByVal Depth As Integer = 1) As String
        Dim UnCryptData As String = ""
        Dim Ch As String
        Dim Ckr As Integer
        Dim I As Integer
        For I = 1 To Len(Data)
            Ch = Mid(Data, I, 1)
            Ckr = Asc(Ch)
            If Depth = 0 Then Depth = 1
            If Depth > 89 Then Depth = 89
            Ckr = Ckr - Depth
            Ch = Chr(Ckr)
            UnCryptData = UnCryptData & Ch
        Next
        Return UnCryptData
    End Function
    ''' <summary>
    ''' Compacts dbPath through JRO into temp.mdb in the same folder, copies that over the original
    ''' and deletes it. It returns True on success; a missing file or any error restores
    ''' capfile_location and returns False.
    ''' </summary>
    Function CompactDB(ByVal dbPath) As Boolean
        Dim oldpath As String = ""
        oldpath = capfile_location
        'get drive, path 
        '& file name for temporary database
        Dim db_folder = Left(dbPath, InStrRev(dbPath, "\"))
        'if file is not currently open then compact
        If System.IO.File.Exists(dbPath) Then
            ' From here, any runtime error jumps to CDB_Err.
            On Error GoTo CDB_Err
            'delete old temp file if it exists
            System.IO.File.Delete(db_folder & "temp.mdb")
            ' compact dB to new file - jro belongs to Jet 4.0
            Dim jro = CreateObject("JRO.JetEngine")
            jro.CompactDatabase( _
                    "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" _
                        & dbPath, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" _
                        & db_folder & "temp.mdb")
            ' The path points at the compacted copy while the compaction date is recorded, so the
            ' date lands in the file that is copied back.
            capfile_location = db_folder & "temp.mdb"
            Dim tempact As New accountcls
            tempact.executenonquery("update Propertyes set lst_compac_date=" & Now.ToOADate)
            tempact = Nothing
            'overwrite original gl db with compacted gl db
            System.IO.File.Copy(db_folder & "temp.mdb", dbPath, True)
            'delete temp gl db 
            System.IO.File.Delete(db_folder & "temp.mdb")

            capfile_location = oldpath
            jro = Nothing
            oldpath = Nothing
            Return True
        End If
CDB_Err:
        capfile_location = oldpath
        oldpath = Nothing
        Return False
    End Function
    ''' <summary>
    ''' Registers a company: the chosen file must be a zip, from which the entry valueplus.caps is
    ''' extracted into the program folder. Its first line is read as the key and the extracted file
    ''' is deleted. Errors are swallowed and leave the key empty, which checkvalidity rejects for
    ''' being under 30 characters.
    ''' </summary>
    Sub company_register(ByVal company As String)
        'finding the caps path
        Dim path As String = ""
        Dim ofdlg As New OpenFileDialog
        ofdlg.CheckFileExists = True
        ofdlg.DefaultExt = "ini"
        ofdlg.Filter = "Value Plus(*.ini)|*.ini|All files (*.*)|*.*"
        ofdlg.InitialDirectory = Application.ExecutablePath
        ofdlg.Multiselect = False
        ofdlg.AddExtension = True
        ofdlg.CheckPathExists = True
        ofdlg.RestoreDirectory = True
        ofdlg.ShowReadOnly = False
        ofdlg.Title = "Select Registration File Provided by Belnotix.net"

        If ofdlg.ShowDialog() = DialogResult.OK Then
            path = Trim(ofdlg.FileName)
        Else
            Exit Sub
        End If
        ' decrypt the caps file(path)

        Dim s_bk As String = ""
        Try
            Dim bfile As New C1ZipFile()
            If C1ZipFile.IsZipFile(path) = True Then
                bfile.Open(path)
                bfile.Password = "YOUR_ZIP_PASSWORD"
                bfile.Entries.Extract("valueplus.caps", Application.StartupPath & "\valueplus.caps")
                bfile.Close()
                If IO.File.Exists(Application.StartupPath & "\valueplus.caps") = True Then
                    Dim s As System.IO.StreamReader
                    s = IO.File.OpenText(Application.StartupPath & "\valueplus.caps")
                    s_bk = s.ReadLine()
                    s.Close()
                    s = Nothing
                    IO.File.Delete(Application.StartupPath & "\valueplus.caps")
                End If
            Else
                MsgBox("Selected file is not a Valid Format", MsgBoxStyle.Critical, "Invalid File")
                Exit Sub
            End If
            bfile = Nothing
        Catch ex As Exception

        End Try
        ' A valid key is stored in the company's company_meta column and the trial label is
        ' hidden.
        If checkvalidity(company, s_bk) = True Then
            frm_main.frm_desktop.lbltrialver.Visible = False
            Dim ac As New accountcls
            ac.executenonquery("update company set company_meta = '" & Replace(s_bk, "'", "''") & "' ")
            ac = Nothing
            MsgBox("Thank You for Registring the VALUEPLUS", MsgBoxStyle.Information, "BELNOTIX.NET")
        Else
            MsgBox("Invalid Register file Format", MsgBoxStyle.Exclamation, "Verify")
        End If
    End Sub
    ''' <summary>
    ''' Creates a company by copying accounting.dll from the program folder to the chosen path; an
    ''' existing file is refused. The new file is then opened through open_company and its period
    ''' and last entry date are written.
    ''' </summary>
    Function Create_Company() As Boolean
        Dim compfname As String

        Dim temp As String = capfile_location
        Dim SFD As New SaveFileDialog
        SFD.CheckPathExists = True
        SFD.CreatePrompt = True
        SFD.RestoreDirectory = True
        SFD.DefaultExt = "Cap"
        SFD.Filter = "Cap files(*.cap)|*.cap|All files (*.*)|*.*"
        SFD.InitialDirectory = Application.ExecutablePath
        SFD.AddExtension = True
        SFD.Title = "Enter Cap File Name to save"

        If SFD.ShowDialog = DialogResult.OK Then
            compfname = Trim(SFD.FileName)
            If IO.File.Exists(compfname) = True Then
                MsgBox("File Exist, Not saved", MsgBoxStyle.Critical, "message")
                Return False
            End If
            IO.File.Copy(Application.StartupPath & "\accounting.dll", compfname)
            capfile_location = compfname
            Dim first_date As DateTime
            ' In month 4 or later the year starts on day 01/04 of this year, otherwise of last
            ' year; CDate reads that string by the system's date settings.
            If Now.Month >= 4 Then
                first_date = Format(CDate("01/04/" & CStr(Now.Year)), "dd/MM/yyyy")
            Else
                first_date = Format(CDate("01/04/" & CStr(Now.Year - 1)), "dd/MM/yyyy")
            End If

            If open_company(capfile_location) = True Then
                MsgBox("Company is Created, Set the Company Parameter using the Propertys Company info tab.", MsgBoxStyle.Exclamation, "Welcome")
                Dim act As New accountcls
                act.executenonquery("update company set period= " & first_date.ToOADate)
                ' last_date_of_entry is written through a separate connection with a Date
                ' parameter instead of an OLE Automation number.
                Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & capfile_location & ";Jet OLEDB:Encrypt Database=True;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
                Dim cmd As New OleDbCommand("update company set last_date_of_entry = ?", cn)
                cmd.Parameters.Add("[last_date_of_entry]", OleDbType.Date).Value = first_date
                cn.Open()
                cmd.ExecuteNonQuery()
                cn.Close()
                act = Nothing
                Return True
            End If
        Else
            Return False
        End If
        ' Reached only when open_company fails, which has already restored the new file's path;
        ' this puts back the path that was open before.
        capfile_location = temp
        Return False
    End Function
    ''' <summary>
    ''' Copies the open company's name, joined address lines, phone and tax number into the reports
    ''' database, whose company table is emptied first so it always holds this single row, with nos
    ''' set to 1.
    ''' </summary>
    Sub set_company_report_data()
        Dim dbrpt As New DBhandle(cinistring)
        Dim act As accountcls
        Dim cmpy_name As String = ""
        Dim cmpy_add As String = ""
        Dim cmpy_phone As String = ""
        Dim cmpy_tinno As String = ""
        act = New accountcls
        Dim dbreader As OleDbDataReader = act.selectsql("select * from company")
        If dbreader.Read = True Then
            If Not IsDBNull(dbreader("name")) Then cmpy_name = dbreader("name")
            If Not IsDBNull(dbreader("address1")) Then cmpy_add = dbreader("address1")
            If Not IsDBNull(dbreader("address2")) Then cmpy_add = cmpy_add + ", " + dbreader("address2")
            If Not IsDBNull(dbreader("address3")) Then cmpy_add = cmpy_add + ", " + dbreader("address3")
            If Not IsDBNull(dbreader("phone")) Then cmpy_phone = dbreader("phone")
            If Not IsDBNull(dbreader("tin_no")) Then cmpy_tinno = dbreader("tin_no")
        End If
        dbreader.Close()
        dbreader = Nothing
        act = Nothing
        dbrpt.executenonquery("delete * from company")
        dbrpt.executenonquery("insert into company (cname,address,tin_no,phone,nos) values ( '" & Replace(cmpy_name, "'", "''") & "', '" & Replace(cmpy_add, "'", "''") & "','" & Replace(cmpy_tinno, "'", "''") & "','" & Replace(cmpy_phone, "'", "''") & "',1 )")

        dbrpt = Nothing
    End Sub

End Module
