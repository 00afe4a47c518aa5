' Data access and bookkeeping over an encrypted Jet database. Each query opens its own
' OleDbConnection from cstring, and readers are returned with CommandBehavior.CloseConnection, so
' closing the reader also releases its connection. Receipt, payment and journal vouchers are
' written as rows of the cashbook table, and the next voucher numbers are kept in the defaults
' table. Balances are carried as an amount plus a "CR"/"DB" tag: getheadob and cr_dr_calculate
' fold ledger movements into that pair, and the ledger, trial balance, profit and loss and balance
' sheet reports are built on them into tables of a taskschema dataset. profit_loss writes its net
' result to defaults.pandlamount, and Balance_sheet reads that value back, so a balance sheet
' shows the figure from the last profit and loss run.
Imports System.Data.OleDb
Imports ADODB
Public Class accountcls
''' <summary>
''' Connection string built once in the constructor and reused by every method that opens an OleDb
''' or ADODB connection.
''' </summary>
Dim cstring As String
''' <summary>
''' Shared adapter field; fillds overwrites it on each call.
''' </summary>
Dim objda As OleDbDataAdapter
''' <summary>
''' Shared command field; selectsql and executenonquery overwrite it on each call, so it holds only
''' the latest command.
''' </summary>
Dim objcmd As OleDbCommand
''' <summary>
''' Command field used by stpr_getledger and stpr_getcashbook_all. The other stpr_ methods declare a
''' local variable with the same name, which hides this field inside those methods.
''' </summary>
Dim objprcmd As OleDbCommand


Public Sub New()
    ' Selects the Jet 4.0 OLE DB provider and points it at the encrypted database file named by
    ' capfile_location. That value is read here, once, so the object keeps the same file even if
    ' capfile_location changes later.
    cstring = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & capfile_location & ";Jet OLEDB:Encrypt Database=True;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
End Sub
''' <summary>
''' Doubles every single quote so that a value can be placed inside a quoted SQL literal. For
''' example, O'Neil becomes O''Neil. Every method below that builds SQL text with string
''' concatenation passes its text values through this function first.
''' </summary>
Private Function sqltext(ByVal value As String) As String
    Return Replace(value, "'", "''")
End Function
''' <summary>
''' Runs a SELECT and returns an open reader. The connection stays open until the caller closes the
''' reader; CloseConnection then closes the connection too. A caller that never closes the reader
''' leaves the connection open.
''' </summary>
Public Function selectsql(ByVal strselect As String) As OleDbDataReader
    Dim cn As New System.Data.OleDb.OleDbConnection(cstring)
    objcmd = New System.Data.OleDb.OleDbCommand(strselect, cn)
    cn.Open()
    Return objcmd.ExecuteReader(CommandBehavior.CloseConnection)
End Function
''' <summary>
''' Fills the named table of ds from the query and returns the same ds. An OleDbException is caught,
''' and the function then returns Nothing rather than the dataset.
''' </summary>
Public Function fillds(ByVal strselect As String, ByRef ds As Data.DataSet, ByVal TABLE As String) As Data.DataSet
    Try
        Dim cn As New System.Data.OleDb.OleDbConnection(cstring)
        objda = New OleDbDataAdapter(strselect, cn)
        cn.Open()
        objda.Fill(ds, TABLE)
        cn.Close()
        Return ds
    Catch sqlerr As OleDbException
        ' Only OleDbException is caught here. Any other exception passes to the caller.
        fillds = Nothing
    End Try
End Function
''' <summary>
''' Runs an INSERT, UPDATE or DELETE statement. If file_is_readonly reports the database file as
''' read-only, it returns without running anything and without raising an error, so callers cannot
''' tell the write was skipped.
''' </summary>
Public Sub executenonquery(ByVal strquery As String)
    If file_is_readonly(capfile_location) = True Then Exit Sub
    Dim cn As New System.Data.OleDb.OleDbConnection(cstring)
    objcmd = New OleDbCommand(strquery, cn)
    cn.Open()
    objcmd.ExecuteNonQuery()
    cn.Close()
End Sub
''' <summary>
''' Finds the balance of a head as of the day before cbdate and returns it through ob and obtype. It
''' starts from the opening balance stored on the head row. It then folds in every summed movement
''' from fyear up to cbdate minus one day, by calling cr_dr_calculate once for each summary row.
''' </summary>
Public Sub getheadob(ByVal name As String, ByVal cbdate As Date, ByRef ob As Decimal, ByRef obtype As String)
    Dim credit_amt As Decimal
    Dim debit_amt As Decimal
    Dim gname As String = ""
    Dim dtr As OleDbDataReader
    dtr = stpr_head_find_name(name)
    ' The head row supplies the stored opening amount, its side and the group name. The group name
    ' later decides which way debits and credits are swapped.
    If dtr.Read = True Then
        ob = dtr.Item("ob")
        obtype = dtr.Item("obtype")
        gname = dtr.Item("group_name")
    Else
        ob = 0
        obtype = "CR"
        gname = ""
    End If
    dtr.Close()
    dtr = Nothing
    credit_amt = 0
    debit_amt = 0
    ' Movements are added only when the day before cbdate is on or after fyear. For example, when
    ' cbdate equals fyear, the day before falls earlier, so the result is just the stored opening
    ' balance.
    If (cbdate.AddDays(-1) >= fyear) Then
        dtr = stpr_getledger(fyear, cbdate.AddDays(-1), name, True)
        While dtr.Read()
            If IsDBNull(dtr.Item("debit")) = True Then
                debit_amt = 0
            Else
                debit_amt = dtr.Item("debit")
            End If
            If IsDBNull(dtr.Item("credit")) = True Then
                credit_amt = 0
            Else
                credit_amt = dtr.Item("credit")
            End If
            ' For Cash-in-hand heads the debit amount goes in as the first argument, cr, so a cash
            ' debit raises a CR-tagged balance. Every other head passes credit first.
            If gname = "Cash-in-hand" Then
                Call cr_dr_calculate(debit_amt, credit_amt, ob, obtype)
            Else
                Call cr_dr_calculate(credit_amt, debit_amt, ob, obtype)
            End If
        End While
        dtr.Close()
    End If
End Sub
''' <summary>
''' Applies one credit amount and one debit amount to a balance held as a non-negative amount plus a
''' side, and switches the side when the balance crosses zero. Example: ob = 100 "CR", cr = 30, db =
''' 200. Since 130 &lt; 200, the result is ob = 70 "DB". Example: ob = 50 "DB", db = 20, cr = 10.
''' Since 70 &gt;= 10, the result is ob = 60 "DB".
''' </summary>
Public Sub cr_dr_calculate(ByVal cr As Decimal, ByVal db As Decimal, ByRef ob As Decimal, ByRef obtype As String)
    If obtype = "CR" Then
        ' Ties keep the current side. For example, 100 CR plus cr 0 and db 100 gives 0 CR.
        If cr + ob >= db Then
            ob = ob + cr - db
            obtype = "CR"
        Else
            ob = db - (ob + cr)
            obtype = "DB"
        End If
    Else
        If db + ob >= cr Then
            ob = ob + db - cr
            obtype = "DB"
        Else
            ob = cr - (ob + db)
            obtype = "CR"
        End If
    End If

End Sub
''' <summary>
''' Returns ledger rows for a head between bdt and edt. With sumonly set, it uses the summing
''' procedure instead. Cash-in-hand heads use the cash procedures, which receive no head parameter.
''' On an OleDbException it shows a message box and returns Nothing.
''' </summary>
Public Function stpr_getledger(ByVal bdt As Date, ByVal edt As Date, ByVal name As String, ByVal sumonly As Boolean) As OleDbDataReader
    Dim cashhand As Boolean
    Dim cn As New System.Data.OleDb.OleDbConnection(cstring)
    cashhand = False
    Dim dtr As OleDbDataReader
    dtr = stpr_head_find_name(name)
    If dtr.Read = True Then
        ' Only the head's group decides which procedure pair is used. A head that is not found
        ' counts as a non-cash head.
        If dtr.Item("group_name") = "Cash-in-hand" Then
            cashhand = True
        Else
            cashhand = False
        End If
    End If
    dtr.Close()
    dtr = Nothing
    Try
        If cashhand = False Then
            If sumonly = False Then
                objprcmd = New OleDbCommand("getledger", cn)
            Else
                objprcmd = New OleDbCommand("getledger_sum", cn)
            End If
            ' OleDb binds stored procedure parameters by position, not by name. The order of these
            ' Add calls must therefore match the order of the parameters in the saved query.
            objprcmd.CommandType = CommandType.StoredProcedure
            objprcmd.Parameters.Add("[bdate]", OleDbType.Date).Value = bdt
            objprcmd.Parameters.Add("[edate]", OleDbType.Date).Value = edt
            ' The head name is sent as a fixed-size Char value of 90 characters.
            objprcmd.Parameters.Add("[heads]", OleDbType.Char, 90).Value = name
        Else
            If sumonly = False Then
                objprcmd = New OleDbCommand("getledger_cash", cn)
            Else
                objprcmd = New OleDbCommand("getledger_cash_sum", cn)
            End If
            objprcmd.CommandType = CommandType.StoredProcedure
            ' The cash procedures take only the date range. The name argument is not passed on in
            ' this branch.
            objprcmd.Parameters.Add("[bdate]", OleDbType.Date).Value = bdt
            objprcmd.Parameters.Add("[edate]", OleDbType.Date).Value = edt
        End If

        cn.Open()
        ' The connection opened just before this line stays open until the caller closes the
        ' returned reader.
        stpr_getledger = objprcmd.ExecuteReader(CommandBehavior.CloseConnection)
    Catch sqlerr As OleDbException
        MsgBox("Error while DataREader")
        stpr_getledger = Nothing
    End Try
End Function

''' <summary>
''' Returns every cashbook movement in the date range through the getcashbook_all procedure. On an
''' OleDbException it returns Nothing. getcashbook reads the columns date_time, head, particular,
''' credit, debit and type from these rows.
''' </summary>
Public Function stpr_getcashbook_all(ByVal bdt As Date, ByVal edt As Date) As OleDbDataReader
    Try
        Dim cn As New System.Data.OleDb.OleDbConnection(cstring)
        objprcmd = New OleDbCommand("getcashbook_all", cn)
        objprcmd.CommandType = CommandType.StoredProcedure
        objprcmd.Parameters.Add("[bdate]", OleDbType.Date).Value = bdt
        objprcmd.Parameters.Add("[edate]", OleDbType.Date).Value = edt
        cn.Open()
        stpr_getcashbook_all = objprcmd.ExecuteReader(CommandBehavior.CloseConnection)
    Catch sqlerr As OleDbException
        stpr_getcashbook_all = Nothing
    End Try
End Function

''' <summary>
''' Looks up one head by name through head_find_name. Callers read columns such as ob, obtype,
''' group_name, group_type and head from the row. On an OleDbException it returns Nothing.
''' </summary>
Public Function stpr_head_find_name(ByVal head_name As String) As OleDbDataReader
    Dim cn As New System.Data.OleDb.OleDbConnection(cstring)
    Dim objprcmd As OleDbCommand
    Try
        objprcmd = New OleDbCommand("head_find_name", cn)
        objprcmd.CommandType = CommandType.StoredProcedure
        objprcmd.Parameters.Add("[head_name]", OleDbType.Char, 90).Value = head_name
        cn.Open()
        stpr_head_find_name = objprcmd.ExecuteReader(CommandBehavior.CloseConnection)
    Catch sqlerr As OleDbException
        stpr_head_find_name = Nothing
    End Try
End Function
''' <summary>
''' Returns all heads through head_get_all, with no parameters. The caller must close the reader to
''' release the connection.
''' </summary>
Public Function stpr_head_getall() As OleDbDataReader
    Dim objprcmd As OleDbCommand
    Dim cn As New System.Data.OleDb.OleDbConnection(cstring)
    objprcmd = New OleDbCommand("head_get_all", cn)
    objprcmd.CommandType = CommandType.StoredProcedure
    cn.Open()
    Return objprcmd.ExecuteReader(CommandBehavior.CloseConnection)
End Function
''' <summary>
''' Returns all heads through head_get_all_orderbygroup. trial_balance reads the head and group_name
''' columns from each row.
''' </summary>
Public Function stpr_head_getall_orderbygroup() As OleDbDataReader
    Dim objprcmd As OleDbCommand
    Dim cn As New System.Data.OleDb.OleDbConnection(cstring)
    objprcmd = New OleDbCommand("head_get_all_orderbygroup", cn)
    objprcmd.CommandType = CommandType.StoredProcedure
    cn.Open()
    Return objprcmd.ExecuteReader(CommandBehavior.CloseConnection)
End Function
''' <summary>
''' With all = True, returns the heads of the group through head_get_Groupname; group_items reads
''' the first column of each row. Otherwise it returns the result of head_count_groupname. Both
''' calls send the group name as a Char value of 40 characters.
''' </summary>
Public Function stpr_head_bygroupname(ByVal group_name As String, ByVal all As Boolean) As OleDbDataReader
    Dim cn As New System.Data.OleDb.OleDbConnection(cstring)
    If all = True Then
        Dim objprcmd As OleDbCommand
        objprcmd = New OleDbCommand("head_get_Groupname", cn)
        objprcmd.CommandType = CommandType.StoredProcedure
        objprcmd.Parameters.Add("[group_names]", OleDbType.Char, 40).Value = group_name
        cn.Open()
        Return objprcmd.ExecuteReader(CommandBehavior.CloseConnection)
    End If
    Dim objprcmd1 As OleDbCommand
    objprcmd1 = New OleDbCommand("head_count_groupname", cn)
    objprcmd1.CommandType = CommandType.StoredProcedure
    objprcmd1.Parameters.Add("[group_names]", OleDbType.Char, 40).Value = group_name
    cn.Open()
    Return objprcmd1.ExecuteReader(CommandBehavior.CloseConnection)
End Function

''' <summary>
''' Looks up a voucher by type letter and number. Because OleDb binds by position, the type must be
''' added before the number.
''' </summary>
Public Function stpr_cashbook_find_voucher(ByVal vra_no As Double, ByVal vratype As String) As OleDbDataReader
    Dim cn As New System.Data.OleDb.OleDbConnection(cstring)
    Dim objprcmd As OleDbCommand
    objprcmd = New OleDbCommand("cashbook_find_voucher", cn)
    objprcmd.CommandType = CommandType.StoredProcedure
    objprcmd.Parameters.Add("[vratp]", OleDbType.Char).Value = vratype
    objprcmd.Parameters.Add("[no]", OleDbType.Double).Value = vra_no
    cn.Open()
    stpr_cashbook_find_voucher = objprcmd.ExecuteReader(CommandBehavior.CloseConnection)
End Function

''' <summary>
''' Deletes every cashbook row of one voucher through cashbook_voucher_delete. On a read-only file
''' it exits before doing anything and returns Nothing. Otherwise the reader it returns is already
''' closed, so callers only drop the reference.
''' </summary>
Public Function stpr_cashbook_delete_voucher(ByVal vra_no As Double, ByVal vratype As String) As OleDbDataReader
    If file_is_readonly(capfile_location) = True Then Exit Function
    Dim cn As New System.Data.OleDb.OleDbConnection(cstring)
    Dim objprcmd As OleDbCommand
    objprcmd = New OleDbCommand("cashbook_voucher_delete", cn)
    objprcmd.CommandType = CommandType.StoredProcedure
    objprcmd.Parameters.Add("[vratp]", OleDbType.Char).Value = vratype
    objprcmd.Parameters.Add("[no]", OleDbType.Double).Value = vra_no
    cn.Open()
    stpr_cashbook_delete_voucher = objprcmd.ExecuteReader(CommandBehavior.CloseConnection)
    ' The delete reads no rows: its reader, and the connection with it, are closed here.
    stpr_cashbook_delete_voucher.Close()
End Function

''' <summary>
''' Adds a general-ledger printout for one head to dst.GLPRINT. It writes an opening-balance row as
''' of dtb, then one row for each movement up to dte, and each row carries the running balance and
''' its side. It returns dst, with or without new rows.
''' </summary>
Public Function getledger(ByVal name As String, ByVal dtb As Date, ByVal dte As Date, ByVal chk As CheckBox, ByVal dst As taskschema) As taskschema
    Dim cash_in_hand As Boolean = False
    Dim dtr As OleDb.OleDbDataReader
    dtr = stpr_head_find_name(name)
    If dtr.Read() = True Then
        If dtr.Item("group_name") = "Cash-in-hand" Then
            cash_in_hand = True
        End If
    End If
    dtr.Close()
    Dim ob As Decimal = 0
    Dim obtype As String = "CR"
    ' getheadob gives the balance as of the day before dtb, so the movements read below start
    ' exactly where that balance ends.
    getheadob(name, dtb, ob, obtype)
    dtr = stpr_getledger(dtb, dte, name, True)
    Dim db As Decimal = 0
    ' db takes the summed debit, or the summed credit when the debit is zero. Its only use is to
    ' tell whether the period has any movement.
    If dtr.Read() = True Then
        If IsDBNull(dtr.Item("debit")) = False Then db = dtr.Item("debit")
        If IsDBNull(dtr.Item("credit")) = False And db = 0 Then db = dtr.Item("credit")
    End If
    dtr.Close()
    dtr = Nothing
    ' A head with no opening balance and no movement is skipped unless chk is ticked. In that case
    ' dst comes back without any new rows.
    If ob = 0 And db = 0 And chk.Checked = False Then Return dst
    ' The opening row shows the balance in BALANCE and Type, and its Credit and Debit are zero. A
    ' blank vratype and voucher number 0 mark it as a row that is not a voucher.
    Dim drdst As taskschema.GLPRINTRow = dst.GLPRINT.NewGLPRINTRow
    drdst.HEAD = name
    drdst.Particular = "Opening Balance"
    drdst._DATE = dtb
    drdst.Credit = 0
    drdst.Debit = 0
    drdst.vrano = 0
    drdst.vratype = " "
    drdst.BALANCE = ob
    drdst.Type = obtype
    drdst.bill_no = ""
    dst.GLPRINT.AddGLPRINTRow(drdst)
    dtr = stpr_getledger(dtb, dte, name, False)
    While dtr.Read()
        drdst = dst.GLPRINT.NewGLPRINTRow
        drdst.Credit = 0
        drdst.Debit = 0
        drdst._DATE = dtr.Item("date_time")
        drdst.HEAD = name
        ' The arguments follow the same swap as getheadob: non-cash heads pass credit first, and
        ' cash heads pass debit first. This keeps the running balance consistent with the opening
        ' figure.
        If cash_in_hand = False Then
            cr_dr_calculate(dtr.Item("credit"), dtr.Item("debit"), ob, obtype)
            If IsDBNull(dtr.Item("particular")) = False Then
                drdst.Particular = dtr.Item("particular")
            Else
                drdst.Particular = ""
            End If

        Else
            ' Cash rows list movements of other heads, so the counter head is added to the
            ' particulars. For example, "rent paid" on head X becomes "rent paid/X".
            If IsDBNull(dtr.Item("particular")) = False Then
                drdst.Particular = dtr.Item("particular") & "/" & dtr.Item("head")
            Else
                drdst.Particular = dtr.Item("head")
            End If
            cr_dr_calculate(dtr.Item("debit"), dtr.Item("credit"), ob, obtype)
        End If
        ' Credit and Debit show the raw amounts of the row. Only BALANCE and Type depend on the
        ' swap above.
        drdst.Credit = dtr.Item("credit")
        drdst.Debit = dtr.Item("debit")
        drdst.vrano = dtr.Item("vrano")
        drdst.bill_no = ""
        If IsDBNull(dtr.Item("i_b_no")) = False Then drdst.bill_no = dtr.Item("i_b_no")
        If IsDBNull(dtr.Item("i_b_date")) = False Then drdst.bill_Date = dtr.Item("i_b_date")
        ' A "J" voucher whose type column is "V" gets no label at this step.
        If dtr.Item("vratype") = "J" And dtr.Item("type") <> "V" Then
            drdst.vratype = "Journal"
        End If
        If dtr.Item("vratype") = "R" Then drdst.vratype = "Receipt"
        If dtr.Item("vratype") = "P" Then drdst.vratype = "Payment"
        ' The tran_type checks run last, so a Sales, Purchase or return label replaces any voucher
        ' label set above.
        If IsDBNull(dtr.Item("tran_type")) = False Then
            If dtr.Item("tran_type") = "S" Then drdst.vratype = "Sales"
            If dtr.Item("tran_type") = "SR" Then drdst.vratype = "Sales Return"
            If dtr.Item("tran_type") = "P" Then drdst.vratype = "Purchase"
            If dtr.Item("tran_type") = "PR" Then drdst.vratype = "Purchase Return"
        End If
        drdst.BALANCE = ob
        drdst.Type = obtype
        dst.GLPRINT.AddGLPRINTRow(drdst)
    End While
    dtr.Close()
    dtr = Nothing
    Return dst
End Function
''' <summary>
''' Returns the names of the heads that belong directly to group gname, taken from the first column
''' of each row, as an Object array. Heads of child groups are not included here; groups_ledger adds
''' those.
''' </summary>
Public Function group_items(ByVal gname As String)
    ' Starting with {""} means an empty group returns a single blank entry rather than an empty
    ' array, so callers skip blank names.
    Dim arr() As Object = {""}
    Dim dtr As OleDbDataReader
    Dim i As Integer = 0
    dtr = stpr_head_bygroupname(gname, True)
    While dtr.Read()
        ' The array grows by one element for each row. The first row overwrites the initial blank
        ' entry at index 0.
        ReDim Preserve arr(i)
        arr(i) = dtr.GetString(0)
        i = i + 1
    End While
    dtr.Close()
    dtr = Nothing
    Return arr
End Function
''' <summary>
''' Returns the names of the direct child groups of the group whose group_type equals gname. It
''' first reads that group's groupid, and then lists the groups whose prnt_grp equals it.
''' </summary>
Public Function group_child(ByVal gname As String)
    Dim arr() As Object = {""}
    Dim dtr As OleDbDataReader
    Dim group_id As String
    dtr = selectsql("select * from groups where group_type='" & sqltext(Trim(gname)) & "'")
    If dtr.Read() = True Then
        group_id = dtr.Item("groupid")
    Else
        ' If no group matches gname, the reader is closed and the one-blank-entry array is
        ' returned.
        dtr.Close()
        dtr = Nothing
        Return arr
    End If
    dtr.Close()
    dtr = Nothing
    Dim i As Integer = 0
    dtr = selectsql("select * from groups where prnt_grp = '" & sqltext(Trim(group_id)) & "' ")
    While dtr.Read()
        ReDim Preserve arr(i)
        ' The first column of each child group row is taken as its name. groups_ledger passes that
        ' name back into group_items and group_child.
        arr(i) = dtr.GetString(0)
        i = i + 1
    End While

    dtr.Close()
    dtr = Nothing
    Return arr
End Function

''' <summary>
''' Builds the cash book for dtb to dte in dst.cashbook. Movements are grouped by day, each day
''' opens with an opening-balance row and closes with a closing-balance row, and the balance is
''' carried from day to day. type "D" lists every movement. Any other value lists only the rows
''' whose type column is "C".
''' </summary>
Public Function getcashbook(ByVal type As String, ByVal dtb As Date, ByVal dte As Date, ByVal dst As taskschema) As taskschema
    Dim day_open As Integer = 0
    Dim dtr As OleDbDataReader
    Dim ob As Decimal = 0
    Dim obtyp As String = "DB"

    ' The balance starts from head "CASH" as of the day before dtb. The side is then set to "CR"
    ' for the running calculation that follows.
    getheadob("CASH", dtb, ob, obtyp)
    obtyp = "CR"
    Dim drdst As taskschema.cashbookRow
    ' Starting one day before dtb makes the first listed row always open a new day. day_open is 0 until
    ' the first opening row and 1 while a day is open.
    Dim dt1 As Date = dtb.AddDays(-1)


    dtr = stpr_getcashbook_all(dtb, dte)
    While dtr.Read()
        ' With type "D", non-cash rows are listed too. They never change the balance, because only
        ' type "C" rows reach cr_dr_calculate below.
        If type = "D" Or dtr.Item("type") = "C" Then
            If dtr.Item("date_time") <> dt1 Then
                ' A new date first closes the day that is already open. The closing Debit is the
                ' balance reached at that point.
                If day_open = 1 Then
                    drdst = dst.cashbook.NewcashbookRow
                    drdst.Head = ""
                    drdst.Particular = "Closing Balance"
                    drdst._Date = dt1
                    drdst.Debit = ob
                    drdst.Credit = 0
                    drdst.ob = True
                    dst.cashbook.AddcashbookRow(drdst)
                    day_open = 0
                End If
                ' The opening Credit of the new day equals the closing Debit of the previous day,
                ' so the two figures always match. For example, a closing of 500 is followed by an
                ' opening of 500.
                If day_open = 0 Then
                    drdst = dst.cashbook.NewcashbookRow
                    drdst._Date = dtr.Item("date_time")
                    drdst.Head = CStr(CDate(dtr.Item("date_time")))
                    drdst.Particular = "Opening Balance"
                    drdst.Debit = 0
                    drdst.Credit = ob
                    drdst.ob = True
                    dst.cashbook.AddcashbookRow(drdst)
                    day_open = 1
                End If
                ' From here on, dt1 holds the date of the open day, so later rows with the same
                ' date_time are added under it.
                dt1 = dtr.Item("date_time")
            End If
            drdst = dst.cashbook.NewcashbookRow
            drdst._Date = dtr.Item("date_time")
            drdst.Head = dtr.Item("head")
            If IsDBNull(dtr.Item("particular")) = False Then
                drdst.Particular = dtr.Item("particular")
            Else
                drdst.Particular = ""
            End If
            drdst.Credit = dtr.Item("credit")
            drdst.Debit = dtr.Item("debit")
            drdst.type = dtr.Item("type")
            dst.cashbook.AddcashbookRow(drdst)
            ' Each "C" row updates ob with its own credit first. The opening and closing rows that
            ' follow use this running value.
            If dtr.Item("type") = "C" Then
                cr_dr_calculate(dtr.Item("credit"), dtr.Item("debit"), ob, obtyp)
            End If
        End If
    End While
    ' The last day is always closed after the loop. With no rows at all, this gives a single
    ' closing row dated the day before dtb, showing the starting balance.
    drdst = dst.cashbook.NewcashbookRow
    drdst.Head = ""
    drdst.Particular = "Closing Balance"
    drdst._Date = dt1
    drdst.Debit = ob
    drdst.Credit = 0
    drdst.ob = True
    dst.cashbook.AddcashbookRow(drdst)
    dtr.Close()
    dtr = Nothing
    Return dst
End Function
''' <summary>
''' Saves a receipt voucher numbered nos. Each line of dst.vra becomes a credit row for its head,
''' with the same particular text on every line. Unless the byname head is in Cash-in-hand, one
''' debit row of the total follows for byname. It returns True on every path that completes.
''' </summary>
Public Function vra_receipt(ByVal modify As Boolean, ByVal byname As String, ByVal nos As Integer, ByVal dt As Date, ByVal particular As String, ByVal dst As taskschema) As Boolean

    Dim msconn As New ADODB.Connection
    Dim mstable As New ADODB.Recordset
    msconn.ConnectionString = cstring
    msconn.Open()
    ' The defaults row is opened with a pessimistic lock through ADODB, so the voucher counter can
    ' be read and updated in place.
    mstable.Open("select * from defaults", msconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
    Dim i As Integer
    Dim dtr As OleDbDataReader
    Dim type, query, head As String
    Dim amt As Decimal
    ' When modifying, the old rows of voucher nos are deleted before the new ones are inserted.
    ' The counter in defaults is not touched.
    If modify = True Then
        dtr = stpr_cashbook_delete_voucher(nos, "R")
        dtr = Nothing
    Else
        ' A new voucher also moves the login date to the voucher date and refreshes the status
        ' bar.
        If login_date <> dt Then
            login_date = dt
            set_statusbar_logingdate()
        End If
        mstable.MoveFirst()
        ' The counter moves on only when nos equals the stored receiptno. For example, saving
        ' receipt 41 while receiptno is 41 sets it to 42. A number typed by hand that differs from
        ' the counter leaves the counter unchanged.
        If mstable.Fields("receiptno").Value = nos Then
            mstable.Fields("receiptno").Value = mstable.Fields("receiptno").Value + 1
            mstable.Update()
        End If
    End If

    type = ""
    amt = 0
    ' type becomes "C" when byname's group_type is Cash-in-hand and "R" otherwise. If byname is
    ' not found, type stays empty and is written as ''.
    dtr = stpr_head_find_name(byname)
    If dtr.Read() = True Then
        If dtr.Item("group_type") = "Cash-in-hand" Then
            type = "C"
        Else
            type = "R"
        End If
    End If
    dtr.Close()
    head = ""
    For i = 0 To dst.vra.Rows.Count - 1
        ' A line whose head is not found (by name or alias) is posted under its own text.
        head = dst.vra(i).Head
        dtr = stpr_head_find_name(dst.vra(i).Head)
        If dtr.Read() = True Then
            head = dtr.Item("head")
        End If
        dtr.Close()

        ' date_time is written as its OLE Automation number from ToOADate, the numeric date form
        ' that Jet stores. Amounts are concatenated with the current culture's number format.
        query = "INSERT INTO cashbook (date_time, head, particular, credit, type, vrano, vratype) VALUES (" & dt.ToOADate & _
        ",'" & sqltext(head) & "','" & sqltext(particular) & "'," & dst.vra(i).amount & ",'" & type & "'," & nos & ",'R') "
        amt = amt + dst.vra(i).amount
        executenonquery(query)
    Next
    ' A cash receipt gets no balancing row; the cash book procedures handle cash through type "C"
    ' rows. Otherwise one "B" row debits byname with the sum of all the lines. For example, lines
    ' of 100 and 50 give a debit of 150.
    If type <> "C" Then
        query = "insert into cashbook (date_time,head,particular,debit,type,vrano,vratype) values (" & dt.ToOADate & _
        ",'" & sqltext(byname) & "','" & sqltext(particular) & "'," & amt & ",'B'," & nos & ",'R')"
        executenonquery(query)
    End If

    ' The ADODB recordset and connection are closed only here, so an exception earlier in the
    ' method leaves them open.
    mstable.Close()
    msconn.Close()
    mstable = Nothing
    msconn = Nothing
    Return True
End Function
''' <summary>
''' Mirror of vra_receipt for payments. Lines are debited to their heads, a non-cash byname gets one
''' credit row for the total, the counter used is paymentno, and the voucher letter is "P".
''' </summary>
Public Function vra_payment(ByVal modify As Boolean, ByVal byname As String, ByVal nos As Integer, ByVal dt As Date, ByVal particular As String, ByVal dst As taskschema) As Boolean
    Dim msconn As New ADODB.Connection
    Dim mstable As New ADODB.Recordset
    msconn.ConnectionString = cstring
    msconn.Open()
    mstable.Open("select * from defaults", msconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
    Dim i As Integer
    Dim dtr As OleDbDataReader
    Dim type, query, head As String
    Dim amt As Decimal
    If modify = True Then
        dtr = stpr_cashbook_delete_voucher(nos, "P")
        dtr = Nothing
    Else
        If login_date <> dt Then
            login_date = dt
            set_statusbar_logingdate()
        End If
        mstable.MoveFirst()
        ' As with receipts, the counter moves on only when nos equals the stored paymentno.
        If mstable.Fields("paymentno").Value = nos Then
            mstable.Fields("paymentno").Value = mstable.Fields("paymentno").Value + 1
            mstable.Update()
        End If
    End If
    type = ""
    amt = 0
    ' type is "C" for a Cash-in-hand byname and "P" otherwise. It stays empty when byname is not
    ' found.
    dtr = stpr_head_find_name(byname)
    If dtr.Read() = True Then
        If dtr.Item("group_type") = "Cash-in-hand" Then
            type = "C"
        Else
            type = "P"
        End If
    End If
    dtr.Close()
    head = ""
    For i = 0 To dst.vra.Rows.Count - 1
        ' A line whose head is not found (by name or alias) is posted under its own text.
        head = dst.vra(i).Head
        dtr = stpr_head_find_name(dst.vra(i).Head)
        If dtr.Read() = True Then
            head = dtr.Item("head")
        End If
        dtr.Close()

        ' Each line is written to the debit column under the resolved head name, or under its own
        ' text when no head matched.
        query = "INSERT INTO cashbook (date_time, head, particular, debit, type, vrano, vratype) VALUES (" & dt.ToOADate & _
        ",'" & sqltext(head) & "','" & sqltext(particular) & "'," & dst.vra(i).amount & ",'" & type & "'," & nos & ",'P') "
        amt = amt + dst.vra(i).amount
        executenonquery(query)
    Next
    ' The credit row for byname balances the debits of the lines. Cash payments get no such row.
    If type <> "C" Then
        query = "insert into cashbook (date_time,head,particular,credit,type,vrano,vratype) values (" & dt.ToOADate & _
        ",'" & sqltext(byname) & "','" & sqltext(particular) & "'," & amt & ",'B'," & nos & ",'P')"
        executenonquery(query)
    End If

    mstable.Close()
    msconn.Close()
    mstable = Nothing
    msconn = Nothing
    Return True
End Function
''' <summary>
''' Saves a journal voucher. Each line of dst.vra is written with both a debit and a credit column,
''' the debit coming from its debit field and the credit from its amount field. No balancing row is
''' added, so the lines themselves are expected to balance. The counter used is adjno.
''' </summary>
Public Function vra_Journal(ByVal modify As Boolean, ByVal nos As Integer, ByVal dt As Date, ByVal dst As taskschema) As Boolean
    Dim msconn As New ADODB.Connection
    Dim mstable As New ADODB.Recordset
    msconn.ConnectionString = cstring
    msconn.Open()
    mstable.Open("select * from defaults", msconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
    Dim dtr As OleDb.OleDbDataReader
    Dim head As String
    Dim i As Integer
    Dim type1, query As String
    If modify = True Then
        dtr = stpr_cashbook_delete_voucher(nos, "J")
        dtr = Nothing
    Else
        If login_date <> dt Then
            login_date = dt
            set_statusbar_logingdate()
        End If
        mstable.MoveFirst()
        ' adjno moves on only when nos equals the stored value, in the same way as the receipt and
        ' payment counters.
        If mstable.Fields("adjno").Value = nos Then
            mstable.Fields("adjno").Value = mstable.Fields("adjno").Value + 1
            mstable.Update()
        End If
    End If
    head = ""
    type1 = "J"
    For i = 0 To dst.vra.Rows.Count - 1
        ' A line whose head is not found is posted under its own text as a "J" line.
        head = dst.vra(i).Head
        type1 = "J"
        dtr = stpr_head_find_name(dst.vra(i).Head)
        If dtr.Read() = True Then
            ' Lines posted to a Cash-in-hand head are marked "C", so the cash book reports pick
            ' them up. Every other line, and any line whose head is not found, is marked "J".
            If dtr.Item("group_type") = "Cash-in-hand" Then
                type1 = "C"
            Else
                type1 = "J"
            End If
            head = dtr.Item("head")
        End If
        dtr.Close()
        ' Unlike receipts, each journal line has its own particular text, taken from dst.vra.
        query = "INSERT INTO cashbook (date_time, head, particular, debit,credit, type, vrano, vratype) VALUES (" & dt.ToOADate & _
        ",'" & sqltext(head) & "','" & sqltext(dst.vra(i).Particular) & "'," & dst.vra(i).debit & "," & dst.vra(i).amount & ",'" & type1 & "'," & nos & ",'J') "
        executenonquery(query)
    Next
    mstable.Close()
    msconn.Close()
    mstable = Nothing
    msconn = Nothing
    Return True
End Function

''' <summary>
''' Builds a new trial balance as of the day before dtb. It has one row for each head, in group
''' order, with the balance placed in credit or debit by its side. Rows for the stored capital and
''' opening stock from defaults are added after the heads.
''' </summary>
Public Function trial_balance(ByVal dtb As Date, ByVal chkbox As CheckBox) As taskschema
    Dim dtr1 As OleDbDataReader
    Dim dst1 As taskschema
    dst1 = New taskschema
    Dim ob As Decimal = 0
    Dim obTp As String = "CR"
    Dim drdst As taskschema.trial_balanceRow
    dtr1 = stpr_head_getall_orderbygroup()
    Dim cap_ob As Decimal = 0
    Dim stock_ob As Decimal = 0
    While dtr1.Read()
        ob = 0
        obTp = "CR"
        ' ob and obTp are reset before each call because getheadob works on them in place.
        getheadob(dtr1.Item("head"), dtb, ob, obTp)
        ' Without the checkbox, heads with a zero balance are left out. A balance is never
        ' negative here, because the side is carried in obTp.
        If chkbox.Checked = True Or ob > 0 Then

            drdst = dst1.trial_balance.NewRow
            drdst.head = dtr1.Item("head")
            If obTp = "CR" Then
                drdst.credit = ob
                drdst.debit = 0
            Else
                drdst.credit = 0
                drdst.debit = ob
            End If
            drdst.group = dtr1.Item("group_name")

            dst1.trial_balance.Addtrial_balanceRow(drdst)
        End If
    End While
    dtr1.Close()
    dtr1 = Nothing

    Dim d As OleDbDataReader
    d = selectsql("select * from defaults")
    If d.Read = True Then
        cap_ob = d.Item("capitalob")
        stock_ob = d.Item("stock_ob")
    End If
    d.Close()
    d = Nothing
    If cap_ob <> 0 Then
        drdst = dst1.trial_balance.NewRow
        drdst.head = "Capital Account B/f"
        ' A positive capital figure goes to credit and a negative one goes to debit as its
        ' absolute value. For example, -300 becomes debit 300.
        If cap_ob > 0 Then
            drdst.credit = cap_ob
            drdst.debit = 0
        Else
            drdst.credit = 0
            drdst.debit = Math.Abs(cap_ob)
        End If
        drdst.group = "Capital Account (Equity)"
        dst1.trial_balance.Addtrial_balanceRow(drdst)
    End If

    ' Opening stock appears only when it is positive, and only on the debit side.
    If stock_ob > 0 Then
        drdst = dst1.trial_balance.NewRow
        drdst.head = "Stock Value B/f"
        drdst.credit = 0
        drdst.debit = stock_ob
        drdst.group = "Opening Stock"
        dst1.trial_balance.Addtrial_balanceRow(drdst)

    End If
    Return dst1
End Function

''' <summary>
''' Fills dst.profit_loss in two sections, each set out as paired expense and income columns. The
''' first section is built from the PURCHASE, Expenses (Direct), SALES and Income (Direct) groups
''' and ends in a gross profit or gross loss. The second section starts with that result and adds
''' the EXPENSES, Expenses (Indirect), INCOME and Income (Indirect) groups to reach the net figure.
''' The net figure is stored in defaults.
''' </summary>
Public Function profit_loss(ByVal dt As Date, ByVal dst As taskschema) As taskschema
    Dim ob As Decimal = 0
    Dim obTP As String = "CR"
    Dim dst1 As DataSet
    Dim drdst1 As DataRow
    Dim drdst2 As taskschema.profit_lossRow
    Dim dtt1 As DataTable
    Dim dtt2 As DataTable
    Dim gg As Integer
    dst1 = New DataSet("Profit_Loss")
    ' dtt1 collects the expense side, meaning debit balances, and dtt2 collects the income side,
    ' meaning credit balances. They are local tables used only to pair rows side by side.
    dtt1 = New DataTable
    dtt1 = dst1.Tables.Add("Expense")
    dtt1.Columns.Add("head", Type.GetType("System.String"))
    dtt1.Columns.Add("amount", Type.GetType("System.Decimal"))
    dtt1.Columns.Add("Group", Type.GetType("System.String"))
    dtt2 = New DataTable
    dtt2 = dst1.Tables.Add("Income")
    dtt2.Columns.Add("head", Type.GetType("System.String"))
    dtt2.Columns.Add("amount", Type.GetType("System.Decimal"))
    dtt2.Columns.Add("Group", Type.GetType("System.String"))

    Dim pob As Decimal = 0
    Dim pobTP As String = "CR"
    ' groups_ledger adds entries to dst.group_ledger without clearing it, so the table is cleared
    ' after each group. Otherwise the next loop would count the same heads again.
    groups_ledger("PURCHASE", dst)
    For gg = 0 To dst.group_ledger.Count - 1
        pob = 0
        pobTP = "CR"
        getheadob(dst.group_ledger(gg).Item("name"), dt, pob, pobTP)
        ' Zero balances are skipped. Each head is placed by its side, not by its group, so a
        ' purchase head with a credit balance lands on the income side.
        If pob > 0 Then
            If pobTP = "DB" Then
                drdst1 = dtt1.NewRow
            Else
                drdst1 = dtt2.NewRow
            End If
            drdst1.Item("Head") = dst.group_ledger(gg).Item("name")
            drdst1.Item("amount") = pob
            drdst1.Item("Group") = dst.group_ledger(gg).Item("group")
            If pobTP = "DB" Then
                dtt1.Rows.Add(drdst1)
            Else
                dtt2.Rows.Add(drdst1)
            End If
        End If
    Next
    dst.group_ledger.Clear()
    '*************************************** direct expence *************************************************
    groups_ledger("Expenses (Direct)", dst)
    For gg = 0 To dst.group_ledger.Count - 1
        pob = 0
        pobTP = "CR"
        getheadob(dst.group_ledger(gg).Item("name"), dt, pob, pobTP)
        If pob > 0 Then
            If pobTP = "DB" Then
                drdst1 = dtt1.NewRow
            Else
                drdst1 = dtt2.NewRow
            End If
            drdst1.Item("Head") = dst.group_ledger(gg).Item("name")
            drdst1.Item("amount") = pob
            drdst1.Item("Group") = "Expenses Direct"
            If pobTP = "DB" Then
                dtt1.Rows.Add(drdst1)
            Else
                dtt2.Rows.Add(drdst1)
            End If
        End If
    Next
    dst.group_ledger.Clear()

    groups_ledger("SALES", dst)
    For gg = 0 To dst.group_ledger.Count - 1
        pob = 0
        pobTP = "CR"
        getheadob(dst.group_ledger(gg).Item("name"), dt, pob, pobTP)
        If pob > 0 Then
            If pobTP = "DB" Then
                drdst1 = dtt1.NewRow
            Else
                drdst1 = dtt2.NewRow
            End If
            drdst1.Item("Head") = dst.group_ledger(gg).Item("name")
            drdst1.Item("amount") = pob
            drdst1.Item("Group") = dst.group_ledger(gg).Item("group")
            If pobTP = "DB" Then
                dtt1.Rows.Add(drdst1)
            Else
                dtt2.Rows.Add(drdst1)
            End If
        End If
    Next
    dst.group_ledger.Clear()

    '*************************************** direct income *************************************************
    groups_ledger("Income (Direct)", dst)
    For gg = 0 To dst.group_ledger.Count - 1
        pob = 0
        pobTP = "CR"
        getheadob(dst.group_ledger(gg).Item("name"), dt, pob, pobTP)
        If pob > 0 Then
            If pobTP = "DB" Then
                drdst1 = dtt1.NewRow
            Else
                drdst1 = dtt2.NewRow
            End If
            drdst1.Item("Head") = dst.group_ledger(gg).Item("name")
            drdst1.Item("amount") = pob
            drdst1.Item("Group") = "Income Direct Account"
            If pobTP = "DB" Then
                dtt1.Rows.Add(drdst1)
            Else
                dtt2.Rows.Add(drdst1)
            End If
        End If
    Next
    dst.group_ledger.Clear()
    Dim total1, total2 As Decimal
    total1 = 0
    total2 = 0

    Dim i As Integer = 0
    ' Row i of the report takes row i from each side. The shorter side is padded with blank names
    ' and zero amounts. For example, 3 expense rows and 5 income rows give 5 report rows.
    While dtt1.Rows.Count > i Or dtt2.Rows.Count > i
        drdst2 = dst.profit_loss.Newprofit_lossRow
        drdst2.eamount = 0
        drdst2.iamount = 0
        drdst2.expence = ""
        drdst2.Income = ""
        drdst2.ichild = ""
        drdst2.echild = ""
        If dtt1.Rows.Count > i Then
            drdst2.expence = dtt1.Rows(i).Item("Head")
            drdst2.eamount = dtt1.Rows(i).Item("amount")
            drdst2.echild = dtt1.Rows(i).Item("group")
        End If
        If dtt2.Rows.Count > i Then
            drdst2.Income = dtt2.Rows(i).Item("Head")
            drdst2.iamount = dtt2.Rows(i).Item("amount")
            drdst2.ichild = dtt2.Rows(i).Item("group")
        End If
        total1 = total1 + drdst2.eamount
        total2 = total2 + drdst2.iamount
        dst.profit_loss.Addprofit_lossRow(drdst2)
        i = i + 1
    End While

    ' The gross line is written only when there is some activity in the first section. The side
    ' tables are cleared here, so the second section starts empty apart from the carried-forward
    ' row.
    If total2 + total1 > 0 Then
        dtt1.Clear()
        dtt2.Clear()
        drdst2 = dst.profit_loss.Newprofit_lossRow
        drdst2.eamount = 0
        drdst2.iamount = 0
        drdst2.expence = ""
        drdst2.Income = ""
        drdst2.ichild = ""
        drdst2.echild = ""
        ' Example: income of 500 against expenses of 300 puts "Gross Profit c/d" of 200 on the
        ' expense side and carries 200 into the income table for the second section. With the
        ' totals reversed, a gross loss of 200 is carried to the expense side instead.
        If total2 >= total1 Then
            drdst2.expence = "Gross Profit c/d"
            drdst2.eamount = total2 - total1
            drdst2.echild = "gp c/d"
            drdst1 = dtt2.NewRow
            drdst1.Item("Head") = "Gross Profit  b/f"
            drdst1.Item("amount") = total2 - total1
            drdst1.Item("Group") = "gp b/f"
            dtt2.Rows.Add(drdst1)
        Else
            drdst2.Income = "Gross Loss c/d"
            drdst2.iamount = total1 - total2
            drdst2.ichild = "gp c/d"
            drdst1 = dtt1.NewRow
            drdst1.Item("Head") = "Gross Loss b/f"
            drdst1.Item("amount") = total1 - total2
            drdst1.Item("Group") = "gp b/f"
            dtt1.Rows.Add(drdst1)
        End If
        dst.profit_loss.Addprofit_lossRow(drdst2)
    End If

    Dim ItemList() As Object
    Dim i1 As Integer

    ' For "EXPENSES", only heads that belong directly to the group are read, through group_items.
    ' Sub-groups are not included, unlike the groups_ledger loops.
    ItemList = group_items("EXPENSES")
    For i1 = 0 To ItemList.Length - 1
        If Len(Trim(ItemList(i1))) > 0 Then
            ob = 0
            obTP = "CR"
            getheadob(ItemList(i1), dt, ob, obTP)
            If ob > 0 Then
                If obTP = "DB" Then
                    drdst1 = dtt1.NewRow
                Else
                    drdst1 = dtt2.NewRow
                End If
                drdst1.Item("Head") = ItemList(i1)
                drdst1.Item("amount") = ob
                drdst1.Item("Group") = "Expenses"
                If obTP = "DB" Then
                    dtt1.Rows.Add(drdst1)
                Else
                    dtt2.Rows.Add(drdst1)
                End If
            End If
        End If
    Next
    dst.group_ledger.Clear()
    ' dst.group_ledger is cleared before this call, so only the heads of the indirect expense
    ' group tree are read.
    groups_ledger("Expenses (Indirect)", dst)
    For gg = 0 To dst.group_ledger.Count - 1
        ob = 0
        obTP = "CR"
        getheadob(dst.group_ledger(gg).Item("name"), dt, ob, obTP)
        If ob > 0 Then
            If obTP = "DB" Then
                drdst1 = dtt1.NewRow
            Else
                drdst1 = dtt2.NewRow
            End If
            drdst1.Item("Head") = dst.group_ledger(gg).Item("name")
            drdst1.Item("amount") = ob
            drdst1.Item("Group") = "Expenses Indirect"
            If obTP = "DB" Then
                dtt1.Rows.Add(drdst1)
            Else
                dtt2.Rows.Add(drdst1)
            End If
        End If
    Next
    dst.group_ledger.Clear()
    ' As with EXPENSES, only the heads directly in the INCOME group are included.
    ItemList = group_items("INCOME")
    For i1 = 0 To ItemList.Length - 1
        ob = 0
        obTP = "CR"
        getheadob(ItemList(i1), dt, ob, obTP)
        If ob > 0 Then
            If obTP = "DB" Then
                drdst1 = dtt1.NewRow
            Else
                drdst1 = dtt2.NewRow
            End If
            drdst1.Item("Head") = ItemList(i1)
            drdst1.Item("amount") = ob
            drdst1.Item("Group") = "Income"
            If obTP = "DB" Then
                dtt1.Rows.Add(drdst1)
            Else
                dtt2.Rows.Add(drdst1)
            End If
        End If
    Next
    dst.group_ledger.Clear()
    groups_ledger("Income (Indirect)", dst)
    For gg = 0 To dst.group_ledger.Count - 1
        ob = 0
        obTP = "CR"
        getheadob(dst.group_ledger(gg).Item("name"), dt, ob, obTP)
        If ob > 0 Then
            If obTP = "DB" Then
                drdst1 = dtt1.NewRow
            Else
                drdst1 = dtt2.NewRow
            End If
            drdst1.Item("Head") = dst.group_ledger(gg).Item("name")
            drdst1.Item("amount") = ob
            drdst1.Item("Group") = "Income Indirect"
            If obTP = "DB" Then
                dtt1.Rows.Add(drdst1)
            Else
                dtt2.Rows.Add(drdst1)
            End If
        End If
    Next
    dst.group_ledger.Clear()
    ' The second section's totals include the gross row carried forward, since that row was placed
    ' in dtt1 or dtt2.
    total1 = 0
    total2 = 0

    i = 0
    While dtt1.Rows.Count > i Or dtt2.Rows.Count > i
        drdst2 = dst.profit_loss.Newprofit_lossRow
        drdst2.eamount = 0
        drdst2.iamount = 0
        drdst2.expence = ""
        drdst2.Income = ""
        drdst2.ichild = ""
        drdst2.echild = ""
        If dtt1.Rows.Count > i Then
            drdst2.expence = dtt1.Rows(i).Item("Head")
            drdst2.eamount = dtt1.Rows(i).Item("amount")
            drdst2.echild = dtt1.Rows(i).Item("group")
        End If
        If dtt2.Rows.Count > i Then
            drdst2.Income = dtt2.Rows(i).Item("Head")
            drdst2.iamount = dtt2.Rows(i).Item("amount")
            drdst2.ichild = dtt2.Rows(i).Item("group")
        End If
        total1 = total1 + drdst2.eamount
        total2 = total2 + drdst2.iamount
        dst.profit_loss.Addprofit_lossRow(drdst2)
        i = i + 1
    End While
    ' This final row is always added, even when both totals are zero. In that case it shows a Net
    ' Profit of 0.
    drdst2 = dst.profit_loss.Newprofit_lossRow
    drdst2.eamount = 0
    drdst2.iamount = 0
    drdst2.expence = ""
    drdst2.Income = ""
    drdst2.ichild = ""
    drdst2.echild = ""
    If total2 >= total1 Then
        drdst2.expence = "Net Profit c/d"
        drdst2.eamount = total2 - total1
        drdst2.echild = "Net Profit"
    Else
        drdst2.Income = "Net Loss c/d"
        drdst2.iamount = total1 - total2
        drdst2.ichild = "Net Loss"
    End If
    dst.profit_loss.Addprofit_lossRow(drdst2)
    ' Stores income minus expense; a loss is stored as a negative number. Balance_sheet reads this
    ' value back, and on a read-only file the update is skipped.
    executenonquery("update defaults set pandlamount= " & total2 - total1)

    Return dst

End Function

''' <summary>
''' Adds every head of group gpname to dst.group_ledger, tagged with gpname. It then calls itself
''' for each child group, so the table ends up holding all the heads of the group's whole subtree,
''' each tagged with its own group. Callers clear the table between uses.
''' </summary>
Public Sub groups_ledger(ByVal gpname As String, ByRef dst As taskschema)
    Dim ItemList() As Object
    Dim i1 As Integer
    Dim j As Integer
    Dim Gname() As Object

    ItemList = group_items(gpname)
    For i1 = 0 To ItemList.Length - 1
        If Len(Trim(ItemList(i1))) > 0 Then
            Dim drt1 As taskschema.group_ledgerRow
            drt1 = dst.group_ledger.Newgroup_ledgerRow
            drt1.name = ItemList(i1)
            drt1.group = gpname
            dst.group_ledger.Addgroup_ledgerRow(drt1)
        End If
    Next

    '************** child node group ***********************
    Gname = group_child(gpname)
    ' group_child returns a blank entry when a group has no children, and the length check ends
    ' the recursion there.
    For j = 0 To Gname.Length - 1
        If Len(Trim(Gname(j))) > 0 Then
            groups_ledger(Gname(j), dst)
        End If
    Next
End Sub
''' <summary>
''' Fills dst.Balance_sheet as of the day before dt. The heads in the LIABILITIES and ASSETS trees
''' are split by balance side and set out in paired columns. The profit and loss, capital and
''' closing stock figures from the defaults table are added after them.
''' </summary>
Public Function Balance_sheet(ByVal dt As Date, ByVal dst As taskschema) As taskschema
    Dim ob As Decimal = 0
    Dim obTP As String = "CR"
    Dim dst1 As DataSet
    Dim drdst1 As DataRow
    Dim drdst2 As taskschema.Balance_sheetRow
    Dim dtt1 As DataTable
    Dim dtt2 As DataTable
    dst1 = New DataSet("Balance_sheet")
    dtt1 = New DataTable
    dtt1 = dst1.Tables.Add("Expense")
    dtt1.Columns.Add("head", Type.GetType("System.String"))
    dtt1.Columns.Add("amount", Type.GetType("System.Decimal"))
    dtt1.Columns.Add("Group", Type.GetType("System.String"))
    dtt2 = New DataTable
    dtt2 = dst1.Tables.Add("Income")
    dtt2.Columns.Add("head", Type.GetType("System.String"))
    dtt2.Columns.Add("amount", Type.GetType("System.Decimal"))
    dtt2.Columns.Add("Group", Type.GetType("System.String"))
    groups_ledger("LIABILITIES", dst)
    Dim i As Integer = 0
    For i = 0 To dst.group_ledger.Count - 1
        ob = 0
        obTP = "CR"
        getheadob(dst.group_ledger(i).Item("name"), dt, ob, obTP)
        If ob > 0 Then
            ' Credit balances go to the first column, the expense fields, and debit balances to
            ' the second, the income fields. The same rule applies to liabilities and assets
            ' alike.
            If obTP = "CR" Then
                drdst1 = dtt1.NewRow
            Else
                drdst1 = dtt2.NewRow
            End If
            drdst1.Item("Head") = dst.group_ledger(i).Item("name")
            drdst1.Item("amount") = ob
            drdst1.Item("Group") = dst.group_ledger(i).Item("group")
            If obTP = "CR" Then
                dtt1.Rows.Add(drdst1)
            Else
                dtt2.Rows.Add(drdst1)
            End If
        End If
    Next
    dst.group_ledger.Clear()

    groups_ledger("ASSETS", dst)
    For i = 0 To dst.group_ledger.Count - 1
        ob = 0
        obTP = "CR"
        getheadob(dst.group_ledger(i).Item("name"), dt, ob, obTP)
        If ob > 0 Then
            If obTP = "CR" Then
                drdst1 = dtt1.NewRow
            Else
                drdst1 = dtt2.NewRow
            End If
            drdst1.Item("Head") = dst.group_ledger(i).Item("name")
            drdst1.Item("amount") = ob
            drdst1.Item("Group") = dst.group_ledger(i).Item("group")
            If obTP = "CR" Then
                dtt1.Rows.Add(drdst1)
            Else
                dtt2.Rows.Add(drdst1)
            End If
        End If
    Next
    dst.group_ledger.Clear()
    i = 0

    ' Pairs row i of each side, padding the shorter side, in the same way as profit_loss.
    While dtt1.Rows.Count > i Or dtt2.Rows.Count > i
        drdst2 = dst.Balance_sheet.NewBalance_sheetRow
        drdst2.eamount = 0
        drdst2.iamount = 0
        drdst2.expence = ""
        drdst2.Income = ""
        drdst2.ichild = ""
        drdst2.echild = ""
        If dtt1.Rows.Count > i Then
            drdst2.expence = dtt1.Rows(i).Item("Head")
            drdst2.eamount = dtt1.Rows(i).Item("amount")
            drdst2.echild = dtt1.Rows(i).Item("group")
        End If
        If dtt2.Rows.Count > i Then
            drdst2.Income = dtt2.Rows(i).Item("Head")
            drdst2.iamount = dtt2.Rows(i).Item("amount")
            drdst2.ichild = dtt2.Rows(i).Item("group")
        End If
        dst.Balance_sheet.AddBalance_sheetRow(drdst2)
        i = i + 1
    End While

    Dim pandl As Decimal = 0
    Dim cap_ob As Decimal = 0
    Dim stock_cb As Decimal = 0
    Dim d As OleDbDataReader
    ' The values are read from the defaults row. If there is no row, all three stay at 0.
    d = selectsql("select * from defaults")
    If d.Read = True Then
        pandl = d.Item("pandlamount")
        cap_ob = d.Item("capitalob")
        stock_cb = d.Item("stock_cb")
    End If
    d.Close()
    drdst2 = dst.Balance_sheet.NewBalance_sheetRow
    drdst2.eamount = 0
    drdst2.iamount = 0
    drdst2.expence = ""
    drdst2.Income = ""
    drdst2.ichild = ""
    drdst2.echild = ""
    ' A stored profit, or a zero, goes on the first side. A loss goes on the second side as its
    ' absolute value. For example, -120 shows 120 as the income amount.
    If pandl >= 0 Then
        drdst2.expence = "Profit & Loss b/f"
        drdst2.eamount = pandl
        drdst2.echild = "Profit & Loss b/f"
    Else
        drdst2.Income = "Profit & Loss b/f"
        drdst2.iamount = Math.Abs(pandl)
        drdst2.ichild = "Profit & Loss b/f"
    End If
    dst.Balance_sheet.AddBalance_sheetRow(drdst2)

    If cap_ob <> 0 Then
        drdst2 = dst.Balance_sheet.NewBalance_sheetRow
        drdst2.eamount = 0
        drdst2.iamount = 0
        drdst2.expence = ""
        drdst2.Income = ""
        drdst2.ichild = ""
        drdst2.echild = ""
        ' Capital is written only when it is nonzero. A positive figure goes on the first side and
        ' a negative one on the second as its absolute value.
        If cap_ob >= 0 Then
            drdst2.expence = "Capital Account c/d"
            drdst2.eamount = cap_ob
            drdst2.echild = "Capital Account (Equity)"
        Else
            drdst2.Income = "Capital Account c/d"
            drdst2.iamount = Math.Abs(cap_ob)
            drdst2.ichild = "Capital Account (Equity)"
        End If
        dst.Balance_sheet.AddBalance_sheetRow(drdst2)
    End If

    ' Closing stock appears only when it is positive, and always on the second side.
    If stock_cb > 0 Then
        drdst2 = dst.Balance_sheet.NewBalance_sheetRow
        drdst2.eamount = 0
        drdst2.iamount = 0
        drdst2.expence = ""
        drdst2.Income = ""
        drdst2.ichild = ""
        drdst2.echild = ""
        If stock_cb > 0 Then
            drdst2.Income = "Stock Value c/d"
            drdst2.iamount = Math.Abs(stock_cb)
            drdst2.ichild = "Closing Stock"
        End If
        dst.Balance_sheet.AddBalance_sheetRow(drdst2)
    End If
    Return dst
End Function
''' <summary>
''' With tp = "Extract", loads the cashbook rows of the head chosen on frm within its date range
''' into procedure.dstask.GLPRINT. Each row is given a position number within its day, which is also
''' written to cashbook.groupid. With tp = "Save", writes each entered recdate back, matching rows
''' by date, position and head. Any other tp returns Nothing.
''' </summary>
Public Function reconcile(ByVal tp As String, ByVal frm As frmgledger_repo) As taskschema
    If tp = "Extract" Then
        Dim mscon As ADODB.Connection
        Dim rs As ADODB.Recordset
        procedure.dstask.GLPRINT.Clear()
        Dim dt As Date
        Dim id_no As Integer = 0
        mscon = New ADODB.Connection
        rs = New ADODB.Recordset

        mscon.ConnectionString = cstring
        mscon.Open()
        ' The rows are ordered by date_time so that rows of the same day are next to each other,
        ' which the numbering below needs. A dynamic, pessimistically locked cursor lets groupid
        ' be written through the recordset.
        rs.Open("select * from cashbook where head= '" & sqltext(frm.cmbselect.Text) & "' and date_time between " & frm.dtb.Value.ToOADate & " and " & frm.dte.Value.ToOADate & " order by date_time ", mscon, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
        If rs.BOF = False Then
            rs.MoveFirst()
            dt = rs.Fields("date_time").Value
            While rs.EOF = False
                ' The number restarts at 1 on each new date. For example, three rows on one day
                ' and two on the next are numbered 1, 2, 3, 1, 2.
                If dt = rs.Fields("date_time").Value Then
                    id_no = id_no + 1
                Else
                    dt = rs.Fields("date_time").Value
                    id_no = 1
                End If
                rs.Fields("groupid").Value = id_no.ToString
                ' The number is saved at once for each row. Save later finds a row by its date,
                ' this number and its head, so Extract must run before Save, and the rows must not
                ' change in between.
                rs.UpdateBatch(ADODB.AffectEnum.adAffectAll)
                Dim dgl As taskschema.GLPRINTRow
                dgl = procedure.dstask.GLPRINT.NewGLPRINTRow()
                dgl._DATE = rs.Fields("date_time").Value
                If IsDBNull(rs.Fields("particular").Value) = False Then dgl.Particular = rs.Fields("particular").Value
                dgl.Credit = rs.Fields("credit").Value
                dgl.Debit = rs.Fields("debit").Value
                dgl.vrano = rs.Fields("vrano").Value

                If rs.Fields("vratype").Value = "J" Then dgl.vratype = "Journal"
                If rs.Fields("vratype").Value = "R" Then dgl.vratype = "Receipt"
                If rs.Fields("vratype").Value = "P" Then dgl.vratype = "Payment"
                If rs.Fields("vratype").Value = "V" Then dgl.vratype = "Invoice"
                ' A date already stored in the reconcile column is shown again, so rows reconciled
                ' earlier keep their dates.
                If IsDBNull(rs.Fields("reconcile").Value) = False Then dgl.recdate = rs.Fields("reconcile").Value
                If IsDBNull(rs.Fields("groupid").Value) = False Then dgl.groupid = rs.Fields("groupid").Value
                dgl.BALANCE = 0
                dgl.Type = ""
                procedure.dstask.GLPRINT.AddGLPRINTRow(dgl)
                rs.MoveNext()
            End While
        End If
        rs.Close()
        rs = Nothing
        mscon.Close()
        mscon = Nothing
        Return procedure.dstask
    ElseIf tp = "Save" Then
        Dim i As Integer
        For i = 0 To procedure.dstask.GLPRINT.Count - 1
            Try
                ' Only rows with a reconciliation date are written. Each update goes through
                ' executenonquery, so on a read-only file nothing is saved. Any exception on a row
                ' is caught and ignored, and the loop moves on to the next row.
                If IsDBNull(procedure.dstask.GLPRINT.Item(i).recdate) = False Then executenonquery("update cashbook set reconcile=" & procedure.dstask.GLPRINT(i).recdate.ToOADate & " where date_time = " & procedure.dstask.GLPRINT.Item(i)._DATE.ToOADate & " and groupid = '" & sqltext(Trim(procedure.dstask.GLPRINT.Item(i).groupid)) & "' and head = '" & sqltext(frm.cmbselect.Text) & "' ")
            Catch ex As Exception

            End Try
        Next
        Return procedure.dstask
    End If
End Function

End Class
