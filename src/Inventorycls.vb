''' <summary>
''' Serves as the inventory data layer of an accounting program, reading and writing an encrypted
''' Jet database through saved queries and through SQL text built by concatenation. Each stpr_
''' method opens its own connection and runs one saved query with positional parameters. It then
''' either returns a reader that closes the connection when the reader is closed, or runs an action
''' query and closes the connection itself. purchases_save and sales_save take the line items held
''' in the shared dstask.item_stock table plus header fields from the purchase or sales form, remove
''' earlier rows for the same bill, then write invoice lines, a details header and balancing
''' cashbook rows. getStock and extract_stock_summary rebuild current stock as opening plus
''' purchases and sales returns, minus purchase returns and sales, per item or per batch. Type codes
''' link the tables: P and R for purchases and purchase returns, S and C for sales and sales
''' returns, O for the opening figure, and PR or SR in the cashbook.
''' </summary>
Public Class Inventorycls


    ''' <summary>
    ''' Jet OLE DB connection string for the encrypted database at capfile_location. Field
    ''' initializers run when the object is constructed, so the path in effect at that moment is
    ''' used for the object's whole life, even if capfile_location changes later.
    ''' </summary>
    Dim cstring As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & capfile_location & ";Jet OLEDB:Encrypt Database=True;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
    Dim objda As OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Each stpr_ method declares its own local objcmd, which hides this field inside that method.
    ''' </summary>
    Dim objcmd As OleDb.OleDbCommand
    Dim objprcmd As OleDb.OleDbCommand

    ''' <summary>
    ''' Doubles every single quote so a value can sit inside a single-quoted SQL literal, for
    ''' example it's becomes it''s. Every text value concatenated into the INSERT statements below
    ''' passes through here; numbers and dates are concatenated without it.
    ''' </summary>
    Private Function sql_text(ByVal value As Object) As String
        Return Replace(CStr(value), "'", "''")
    End Function

#Region "purchase invoice"

    Public Function stpr_Batchno_distinct_by_item(ByVal item_name As String) As OleDb.OleDbDataReader
        ' Pattern shared by every reader-returning stpr_ method: a new connection per call,
        ' CommandType.StoredProcedure so the name is run as a saved Access query, and
        ' CommandBehavior.CloseConnection so closing the returned reader also closes this
        ' connection. The caller owns the reader and must Close it; getStock does so for every
        ' reader it opens.
        Dim objconn As OleDb.OleDbConnection = New OleDb.OleDbConnection(cstring)
        Dim objcmd As New OleDb.OleDbCommand("Batchno_distinct_by_item", objconn)
        With objcmd
            .CommandType = CommandType.StoredProcedure
            ' getStock calls this once per Batch item and reads one row per distinct batch, taking
            ' Batch_no and mrp from each row.
            .Parameters.Add("[item_name]", OleDb.OleDbType.Char, 90).Value = item_name
        End With
        objconn.Open()
        Dim result As OleDb.OleDbDataReader
        result = objcmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return result
    End Function

    'Gets the batchno found in purchase and sales table 
    Public Function stpr_find_batchin_salesinvoice(ByVal batchno As String, ByVal item_name As String) As OleDb.OleDbDataReader
        ' Returns rows for a given batch and item, checked against the sales side.
        Dim objconn As OleDb.OleDbConnection = New OleDb.OleDbConnection(cstring)
        Dim objcmd As New OleDb.OleDbCommand("find_batchin_salesinvoice", objconn)
        With objcmd
            .CommandType = CommandType.StoredProcedure
            ' OLE DB binds parameters by position, not by name, so the order of these Add calls
            ' must match the order in which the saved query declares its parameters; the bracketed
            ' names here only label them.
            .Parameters.Add("[batchno]", OleDb.OleDbType.Char, 90).Value = batchno
            .Parameters.Add("[item_name]", OleDb.OleDbType.Char, 90).Value = item_name
        End With
        objconn.Open()
        Dim result As OleDb.OleDbDataReader
        result = objcmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return result
    End Function
    Public Function stpr_find_batchin_purchaseinvoice(ByVal batchno As String, ByVal item_name As String) As OleDb.OleDbDataReader
        ' Same parameter shape as the sales lookup above, run against the purchase side instead.
        Dim objconn As OleDb.OleDbConnection = New OleDb.OleDbConnection(cstring)
        Dim objcmd As New OleDb.OleDbCommand("find_batchin_purchaseinvoice", objconn)
        With objcmd
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add("[batchno]", OleDb.OleDbType.Char, 90).Value = batchno
            .Parameters.Add("[item_name]", OleDb.OleDbType.Char, 90).Value = item_name
        End With
        objconn.Open()
        Dim result As OleDb.OleDbDataReader
        result = objcmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return result
    End Function


    'Gets all the batchno while searcinh in sales from stock
    Public Function stpr_Batchno_Purchasee_sales(ByVal item_name As String, ByVal batch_no As String, ByVal mrp As Decimal) As OleDb.OleDbDataReader
        ' getStock calls this once per distinct batch of a Batch item and reads rows carrying a
        ' type code (O, P, R, S or C) with qty, lc and tprice, which it combines into that batch's
        ' stock.
        Dim objconn As OleDb.OleDbConnection = New OleDb.OleDbConnection(cstring)
        Dim objcmd As New OleDb.OleDbCommand("Batchno_Purchasee_sales", objconn)
        With objcmd
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add("[item_name]", OleDb.OleDbType.Char, 90).Value = item_name
            ' The batch is sent trimmed and limited to 30 characters, narrower than the 90 allowed
            ' for the item name.
            .Parameters.Add("[batchnos]", OleDb.OleDbType.Char, 30).Value = batch_no
            ' This Add overload takes a SourceColumn as its fourth argument, so "2" sets
            ' SourceColumn and not the scale. Scale and precision are left to the provider. The
            ' mrp keeps two batches that share a number but differ in price apart.
            .Parameters.Add("[mrp_rate]", OleDb.OleDbType.Decimal, 10, "2").Value = mrp
        End With
        objconn.Open()
        Dim result As OleDb.OleDbDataReader
        result = objcmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return result
    End Function

    'get expire date
    Public Function stpr_getexpire_date(ByVal item_name As String, ByVal batch_no As String, ByVal mrp As Decimal) As OleDb.OleDbDataReader
        ' Takes the same three parameters, in the same order, as Batchno_Purchasee_sales.
        Dim objconn As OleDb.OleDbConnection = New OleDb.OleDbConnection(cstring)
        Dim objcmd As New OleDb.OleDbCommand("getexpire_date", objconn)
        With objcmd
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add("[item_name]", OleDb.OleDbType.Char, 90).Value = item_name
            .Parameters.Add("[batchnos]", OleDb.OleDbType.Char, 30).Value = batch_no
            .Parameters.Add("[mrp_rate]", OleDb.OleDbType.Decimal, 10, "2").Value = mrp
        End With
        objconn.Open()
        Dim result As OleDb.OleDbDataReader
        result = objcmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return result
    End Function

    Public Function stpr_item_find_name(ByVal item_name As String) As OleDb.OleDbDataReader

        ' getStock reads only the first row and expects columns such as stock_type, selling_rate,
        ' mrp, vat, vat_head, sales, sales_ret, reorder_level, decimal_part, unit, show_expiredt
        ' and stock_value.
        Dim objconn As OleDb.OleDbConnection = New OleDb.OleDbConnection(cstring)
        Dim objcmd As New OleDb.OleDbCommand("item_find_name", objconn)
        With objcmd
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add("[item_name]", OleDb.OleDbType.Char, 90).Value = item_name
        End With
        objconn.Open()
        Dim result As OleDb.OleDbDataReader
        result = objcmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return result

    End Function

    'Gets all the items deatils
    Public Function stpr_item_getall() As OleDb.OleDbDataReader
        ' extract_stock_summary walks every row returned here and reads name, stock_type, gpname,
        ' decimal_part, unit and show_expiredt from each.
        Dim objconn As OleDb.OleDbConnection = New OleDb.OleDbConnection(cstring)
        Dim objcmd As New OleDb.OleDbCommand("item_getall", objconn)
        With objcmd
            .CommandType = CommandType.StoredProcedure
        End With

        objconn.Open()
        Dim result As OleDb.OleDbDataReader
        result = objcmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return result

    End Function

    'Gets all the Grop of Items deatils
    Public Function stpr_group_getall() As OleDb.OleDbDataReader

        ' Takes no parameters; returns a reader over the saved query group_getall.
        Dim objconn As OleDb.OleDbConnection = New OleDb.OleDbConnection(cstring)
        Dim objcmd As New OleDb.OleDbCommand("group_getall", objconn)
        With objcmd
            .CommandType = CommandType.StoredProcedure
        End With
        objconn.Open()
        Dim result As OleDb.OleDbDataReader
        result = objcmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return result

    End Function

    'Finds the opening balance and the opening balance type on itemwise
    Public Function stpr_purchaseinvoice_get_ob_by_item(ByVal item_name As String) As OleDb.OleDbDataReader

        ' Takes one item name, padded to the 90-character Char width like the other item lookups.
        Dim objconn As OleDb.OleDbConnection = New OleDb.OleDbConnection(cstring)
        Dim objcmd As New OleDb.OleDbCommand("purchaseinvoice_get_ob_by_item", objconn)
        With objcmd
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add("[item_name]", OleDb.OleDbType.Char, 90).Value = item_name
        End With
        objconn.Open()
        Dim result As OleDb.OleDbDataReader
        result = objcmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return result

    End Function

#End Region

#Region "purchase & sales Details - opening stock || purchase either retail or wholesale, pruchase return"

    Public Function stpr_purchasedetails_get(ByVal bill_no As String, ByVal head_name As String, ByVal type As String) As OleDb.OleDbDataReader

        ' Parameter order here is heads, bill_nos, types, while purchasedetails_delete adds
        ' bill_nos, heads, types. With positional binding, each list must match its own saved
        ' query, so neither can be copied onto the other.
        Dim objconn As OleDb.OleDbConnection = New OleDb.OleDbConnection(cstring)
        Dim objcmd As New OleDb.OleDbCommand("purchasedetails_get", objconn)
        With objcmd
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add("[heads]", OleDb.OleDbType.Char, 90).Value = head_name
            .Parameters.Add("[bill_nos]", OleDb.OleDbType.Char, 20).Value = bill_no
            ' The type is one character wide: "P" for a purchase or "R" for a purchase return, as
            ' passed by purchases_save and purchases_delete.
            .Parameters.Add("[types]", OleDb.OleDbType.Char, 1).Value = type
        End With
        objconn.Open()
        Dim result As OleDb.OleDbDataReader
        result = objcmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return result

    End Function


    Public Function stpr_salesdetails_get(ByVal bill_no As String, ByVal type As String) As OleDb.OleDbDataReader

        ' Looks up a sales header by bill number and type, "S" or "C".
        Dim objconn As OleDb.OleDbConnection = New OleDb.OleDbConnection(cstring)
        Dim objcmd As New OleDb.OleDbCommand("salesdetails_get", objconn)
        With objcmd
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add("[bill_nos]", OleDb.OleDbType.Char, 20).Value = bill_no
            .Parameters.Add("[types]", OleDb.OleDbType.Char, 90).Value = type
        End With
        objconn.Open()
        Dim result As OleDb.OleDbDataReader
        result = objcmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return result

    End Function


    Public Sub stpr_purchasedetails_delete(ByVal bill_no As String, ByVal head_name As String, ByVal type As String)
        ' When the database file is read-only the method returns at once and deletes nothing, and
        ' the caller gets no signal that the delete was skipped.
        If file_is_readonly(capfile_location) = True Then
            Exit Sub
        End If

        Dim objconn As OleDb.OleDbConnection = New OleDb.OleDbConnection(cstring)
        Dim objcmd As New OleDb.OleDbCommand("purchasedetails_delete", objconn)
        With objcmd
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add("[bill_nos]", OleDb.OleDbType.Char, 20).Value = bill_no
            .Parameters.Add("[heads]", OleDb.OleDbType.Char, 90).Value = head_name
            .Parameters.Add("[types]", OleDb.OleDbType.Char, 90).Value = type
        End With
        objconn.Open()
        ' The action query runs when ExecuteReader is called; the reader is not used, and the
        ' connection is closed on the next line.
        objcmd.ExecuteReader(CommandBehavior.CloseConnection)
        objconn.Close()
    End Sub

    Public Sub stpr_salesdetails_delete(ByVal bill_no As String, ByVal type As String)
        ' Same read-only guard as the purchase delete; nothing is removed and no error is raised.
        If file_is_readonly(capfile_location) = True Then
            Exit Sub
        End If

        Dim objconn As OleDb.OleDbConnection = New OleDb.OleDbConnection(cstring)
        Dim objcmd As New OleDb.OleDbCommand("salesdetails_delete", objconn)
        With objcmd
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add("[bill_nos]", OleDb.OleDbType.Char, 20).Value = bill_no
            .Parameters.Add("[types]", OleDb.OleDbType.Char, 90).Value = type
        End With
        objconn.Open()
        objcmd.ExecuteReader(CommandBehavior.CloseConnection)
        objconn.Close()
    End Sub

    Public Function stpr_purchaseinvoice_get(ByVal bill_no As String, ByVal head_name As String, ByVal type As String) As OleDb.OleDbDataReader

        ' Reads the purchase line items of one bill, matched on bill number, head and
        ' one-character type.
        Dim objconn As OleDb.OleDbConnection = New OleDb.OleDbConnection(cstring)
        Dim objcmd As New OleDb.OleDbCommand("purchaseinvoice_get", objconn)
        With objcmd
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add("[bill_nos]", OleDb.OleDbType.Char, 20).Value = bill_no
            .Parameters.Add("[heads]", OleDb.OleDbType.Char, 90).Value = head_name
            .Parameters.Add("[types]", OleDb.OleDbType.Char, 1).Value = type
        End With
        objconn.Open()
        Dim result As OleDb.OleDbDataReader
        result = objcmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return result

    End Function

    Public Sub stpr_purchaseinvoice_delete(ByVal bill_no As String, ByVal head_name As String, ByVal type As String)
        ' Read-only guard; skipping here leaves the purchase lines in place.
        If file_is_readonly(capfile_location) = True Then
            Exit Sub
        End If

        Dim objconn As OleDb.OleDbConnection = New OleDb.OleDbConnection(cstring)
        Dim objcmd As New OleDb.OleDbCommand("purchaseinvoice_delete", objconn)
        With objcmd
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add("[bill_nos]", OleDb.OleDbType.Char, 20).Value = bill_no
            .Parameters.Add("[heads]", OleDb.OleDbType.Char, 90).Value = head_name
            .Parameters.Add("[types]", OleDb.OleDbType.Char, 1).Value = type
        End With
        objconn.Open()
        objcmd.ExecuteReader(CommandBehavior.CloseConnection)
        objconn.Close()
    End Sub

    Public Function stpr_salesinvoice_get(ByVal bill_no As String, ByVal type As String) As OleDb.OleDbDataReader

        ' Reads the sales line items of one bill, matched on bill number and one-character type.
        Dim objconn As OleDb.OleDbConnection = New OleDb.OleDbConnection(cstring)
        Dim objcmd As New OleDb.OleDbCommand("salesinvoice_get", objconn)
        With objcmd
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add("[bill_nos]", OleDb.OleDbType.Char, 20).Value = bill_no
            .Parameters.Add("[types]", OleDb.OleDbType.Char, 1).Value = type
        End With
        objconn.Open()
        Dim result As OleDb.OleDbDataReader
        result = objcmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return result

    End Function

    Public Sub stpr_salesinvoice_delete(ByVal bill_no As String, ByVal type As String)

        ' Read-only guard; skipping here leaves the sales lines in place.
        If file_is_readonly(capfile_location) = True Then
            Exit Sub
        End If

        Dim objconn As OleDb.OleDbConnection = New OleDb.OleDbConnection(cstring)
        Dim objcmd As New OleDb.OleDbCommand("salesinvoice_delete", objconn)
        With objcmd
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add("[bill_nos]", OleDb.OleDbType.Char, 20).Value = bill_no
            .Parameters.Add("[types]", OleDb.OleDbType.Char, 1).Value = type
        End With
        objconn.Open()
        objcmd.ExecuteReader(CommandBehavior.CloseConnection)
        objconn.Close()
    End Sub

    'Deletes the detials of tran_id from Cashbook table
    Public Sub stpr_cashbook_invoice_delete(ByVal tran_id As String, ByVal bill_no As String, ByVal bill_dt As String, ByVal types As String)


        ' Unlike the other deletes in this region, this one has no file_is_readonly check, so it
        ' always opens the connection and runs. Sales callers pass an empty tran_id.
        Dim objconn As OleDb.OleDbConnection = New OleDb.OleDbConnection(cstring)
        Dim objcmd As New OleDb.OleDbCommand("cashbook_invoice_delete", objconn)
        With objcmd
            .CommandType = CommandType.StoredProcedure
            ' The id takes up to 20 characters, as the bill number does. The type is two
            ' characters wide because callers pass "PR" and "SR" as well as "P" and "S".
            .Parameters.Add("[tran_ids]", OleDb.OleDbType.Char, 20).Value = tran_id
            .Parameters.Add("[i_b_nos]", OleDb.OleDbType.Char, 20).Value = bill_no
            ' The date goes into a Date parameter while arriving as a String; the callers pass a
            ' Date, which VB converts to text first. purchases_save passes oldtran_date here but
            ' stamps its new rows with frm.dt.Value, so rows stored under the earlier date are the
            ' ones matched.
            .Parameters.Add("[i_b_dts]", OleDb.OleDbType.Date).Value = bill_dt
            .Parameters.Add("[types]", OleDb.OleDbType.Char, 2).Value = types
        End With
        objconn.Open()
        objcmd.ExecuteReader(CommandBehavior.CloseConnection)
        objconn.Close()
    End Sub

#End Region

#Region "stock item summary"

    Public Function stpr_Invoice_item_qty_sum(ByVal item_name As String) As OleDb.OleDbDataReader
        ' getStock reads one row per type code with qty and type; rows where either is DBNull are
        ' ignored there.
        Dim objconn As OleDb.OleDbConnection = New OleDb.OleDbConnection(cstring)
        Dim objcmd As New OleDb.OleDbCommand("Invoice_item_qty_sum", objconn)
        With objcmd
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add("[item_name]", OleDb.OleDbType.Char, 90).Value = item_name
        End With
        objconn.Open()
        Dim result As OleDb.OleDbDataReader
        result = objcmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return result

    End Function

    Public Function stpr_Invoice_item_amount_sum(ByVal item_name As String) As OleDb.OleDbDataReader
        ' Same shape as the quantity sum but returns amount per type; getStock uses it only for
        ' items whose stock_type is "None", which are tracked by value and not by count.
        Dim objconn As OleDb.OleDbConnection = New OleDb.OleDbConnection(cstring)
        Dim objcmd As New OleDb.OleDbCommand("invoice_item_amount_sum", objconn)
        With objcmd
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add("[item_name]", OleDb.OleDbType.Char, 90).Value = item_name
        End With
        objconn.Open()
        Dim result As OleDb.OleDbDataReader
        result = objcmd.ExecuteReader(CommandBehavior.CloseConnection)
        Return result

    End Function

#End Region

#Region "purchase details - opening balace, purchase invoice save, paymeny_recd save "

    ''' <summary>
    ''' Removes a saved purchase, or a purchase return when btnpurchase is not checked, in three
    ''' steps: header row, line items, then cashbook rows. The type letter is P or R for the first
    ''' two and P or PR for the cashbook. It returns True in every path, including when the
    ''' read-only guard skipped the first two deletes, since the cashbook delete has no such guard.
    ''' </summary>
    Public Function purchases_delete(ByVal frm As frmpurchase_info, ByVal tran_id As String, ByVal oldtran_date As Date) As Boolean
        If frm.btnpurchase.Checked = True Then
            stpr_purchasedetails_delete(frm.txtinvno.Text, frm.cmbtype.Text, "P")
            stpr_purchaseinvoice_delete(frm.txtinvno.Text, frm.cmbtype.Text, "P")
            stpr_cashbook_invoice_delete(tran_id, frm.txtinvno.Text, oldtran_date, "P")
        Else
            stpr_purchasedetails_delete(frm.txtinvno.Text, frm.cmbtype.Text, "R")
            stpr_purchaseinvoice_delete(frm.txtinvno.Text, frm.cmbtype.Text, "R")
            stpr_cashbook_invoice_delete(tran_id, frm.txtinvno.Text, oldtran_date, "PR")
        End If
        Return True
    End Function

    ''' <summary>
    ''' Sales counterpart of purchases_delete: "S" or "C" for header and lines, "S" or "SR" for the
    ''' cashbook, with an empty tran_id because sales rows are written without one. It always
    ''' returns True.
    ''' </summary>
    Public Function sales_delete(ByVal frm As frmsales_info, ByVal oldtran_date As Date) As Boolean
        If frm.btnsales.Checked = True Then
            stpr_salesdetails_delete(frm.txtinvno.Text, "S")
            stpr_salesinvoice_delete(frm.txtinvno.Text, "S")
            stpr_cashbook_invoice_delete("", frm.txtinvno.Text, oldtran_date, "S")
        Else
            stpr_salesdetails_delete(frm.txtinvno.Text, "C")
            stpr_salesinvoice_delete(frm.txtinvno.Text, "C")
            stpr_cashbook_invoice_delete("", frm.txtinvno.Text, oldtran_date, "SR")
        End If
        Return True
    End Function

    ''' <summary>
    ''' Saves a purchase or purchase return from the form and from dstask.item_stock. Old header and
    ''' line rows for the bill are deleted first, so saving the same bill number again replaces it
    ''' instead of adding a second copy. Each line goes into purchase_invoice, then one header into
    ''' purchase_details. Old cashbook rows are deleted and a balanced debit/credit pair for the net
    ''' amount is written, plus a cash row when cash was paid. It clears item_stock at the end and
    ''' returns True.
    ''' </summary>
    Public Function purchases_save(ByVal frm As frmpurchase_info, ByVal tran_id As String, ByVal oldtran_date As Date) As Boolean
        Dim acc As New accountcls
        Dim j As Integer = 0
        Dim item_name As String = ""
        ' Fills dstask.group_ledger with the ledgers of the Cash-in-hand group. The loop leaves
        ' item_name holding the last ledger's name, and the table is cleared right after so later
        ' calls start empty.
        acc.groups_ledger("Cash-in-hand", dstask)
        For j = 0 To dstask.group_ledger.Count - 1
            item_name = dstask.group_ledger(j)("name")
        Next

        dstask.group_ledger.Clear()

        Dim narration As String
        Dim batch_no As String
        Dim account(), accountret() As Object
        Dim vat_accounts() As Object
        Dim i As Integer

        'setting blank list of invoice heads
        ReDim account(0)
        ReDim accountret(0)
        ReDim vat_accounts(0)
        Dim found As Boolean = False
        ' item_stock must hold at least one row: reading row 0 of an empty table throws before
        ' anything is written. The purchase postings use only this first row's invoice_head or
        ' invoiceret_head, whatever heads later lines carry.
        account(0) = dstask.item_stock(0).invoice_head
        accountret(0) = dstask.item_stock(0).invoiceret_head
        vat_accounts(0) = dstask.item_stock(0).vat_head

        ' Builds the list of distinct vat_head values by linear search. For line heads A, B, A the
        ' list ends as A, B. The search is exact equality on the stored values.
        For j = 0 To dstask.item_stock.Count - 1
            found = False
            For i = 0 To vat_accounts.Length - 1
                If vat_accounts(i) = dstask.item_stock(j).vat_head Then found = True
            Next
            If found = False Then
                ' ReDim Preserve to the current Length adds one slot. An array of length 2
                ' (indices 0 and 1) becomes length 3, and the new head goes into index 2, which is
                ' Length - 1.
                ReDim Preserve vat_accounts(vat_accounts.Length)
                vat_accounts(vat_accounts.Length - 1) = dstask.item_stock(j).vat_head
            End If
        Next


        ' Each branch runs in a fixed order: delete old header and lines, insert lines, insert
        ' header, delete old cashbook rows, insert new ones. Inserting before deleting would leave
        ' the previous copy of the bill beside the new one.
        If frm.btnpurchase.Checked = True Then

            batch_no = ""
            Me.stpr_purchasedetails_delete(frm.txtinvno.Text, frm.cmbtype.Text, "P")
            Me.stpr_purchaseinvoice_delete(frm.txtinvno.Text, frm.cmbtype.Text, "P")
            For j = 0 To dstask.item_stock.Count - 1
                ' A blank batch is stored as the text "Null", not an SQL NULL. getStock turns that
                ' text back into an empty batch_no when it builds batch rows.
                If Trim(dstask.item_stock(j).batch_no) = "" Then
                    batch_no = "Null"
                Else
                    batch_no = dstask.item_stock(j).batch_no
                End If
                ' Numbers are concatenated with their default string form and dates as OLE
                ' Automation day counts from ToOADate, which Jet accepts as a numeric date value.
                ' Text fields go through sql_text.
                acc.executenonquery("insert into purchase_invoice (bill_no,bill_dt,head,item,mrp,lc,qty,rate,batch_no,batch_dt,vat_per,vat_amt,type) values( '" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'" & sql_text(frm.cmbtype.Text) & "','" & sql_text(dstask.item_stock(j).item_name) & "'," & dstask.item_stock(j).mrp & "," & dstask.item_stock(j).lc & "," & dstask.item_stock(j).qty & "," & dstask.item_stock(j).rate & ",'" & sql_text(batch_no) & "'," & dstask.item_stock(j).batch_date.ToOADate & "," & dstask.item_stock(j).vat_per & "," & dstask.item_stock(j).vat & ",'P' )")
            Next


            ' Val reads the leading number of each text box: an empty box gives 0 and "12abc"
            ' gives 12, so header amounts never fail to convert.
            acc.executenonquery("insert into purchase_details (ref_no,bill_no,bill_dt,head,particular,net_amount,cash,tran_id,type,add_other,less_other) values( '" & sql_text(frm.txtrefno.Text) & "','" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'" & sql_text(Trim(frm.cmbtype.Text)) & "','" & sql_text(Trim(frm.txtparticular.Text)) & "'," & Val(frm.txtnetamount.Text) & "," & Val(frm.txtcashamt.Text) & ",'" & sql_text(tran_id) & "','P', " & Val(frm.txtaddother.Text) & ", " & Val(frm.txtlessother.Text) & "  )")
            batch_no = Nothing

            Me.stpr_cashbook_invoice_delete(tran_id, frm.txtinvno.Text, oldtran_date, "P")
            narration = "Invoice No. " & Trim(frm.txtinvno.Text) & ", " & frm.cmbtype.Text
            ' Voucher pair of type V for the net amount: a debit to account(0), the first line's
            ' invoice head, and a matching credit to the party head from cmbtype. For a net of
            ' 1000 and cash of 400, the rows are debit 1000 to the invoice head and credit 1000 to
            ' the party, then a cash debit of 400 to the party.
            Dim sqlstring As String = "INSERT INTO cashbook (date_time, head, particular, debit, i_b_no,i_b_date,tran_id, tran_type,type) VALUES ( " & frm.dt.Value.ToOADate & ",'" & sql_text(account(0)) & "','" & sql_text(narration) & "'," & Val(frm.txtnetamount.Text) & ",'" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'" & sql_text(tran_id) & "','P','V') "
            acc.executenonquery(sqlstring)
            sqlstring = "INSERT INTO cashbook (date_time, head, particular, credit, i_b_no,i_b_date,tran_id, tran_type,type) VALUES (" & frm.dt.Value.ToOADate & ",'" & sql_text(frm.cmbtype.Text) & "','" & sql_text(narration) & "'," & Val(frm.txtnetamount.Text) & ",'" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'" & sql_text(tran_id) & "','P','V') "

            acc.executenonquery(sqlstring)
            ' The cash row is type C and is written only for a positive cash amount; zero or a
            ' blank box writes nothing.
            If Val(frm.txtcashamt.Text) > 0 Then

                sqlstring = "INSERT INTO cashbook (date_time, head, particular, debit, i_b_no,i_b_date,tran_id, tran_type,type) VALUES (" & frm.dt.Value.ToOADate & ",'" & sql_text(frm.cmbtype.Text) & "','Purchase Inv. No. " & sql_text(Trim(frm.txtinvno.Text)) & "'," & Val(frm.txtcashamt.Text) & ",'" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'" & sql_text(tran_id) & "','P','C') "
                acc.executenonquery(sqlstring)

            End If

        End If
        ' A separate If, not an ElseIf. When neither option is checked, nothing is saved, yet
        ' item_stock is still cleared and True is returned.
        If frm.btnpurchase_ret.Checked = True Then
            batch_no = ""
            Me.stpr_purchasedetails_delete(frm.txtinvno.Text, frm.cmbtype.Text, "R")
            Me.stpr_purchaseinvoice_delete(frm.txtinvno.Text, frm.cmbtype.Text, "R")
            For j = 0 To dstask.item_stock.Count - 1
                If Trim(dstask.item_stock(j).batch_no) = "" Then
                    ' Same "Null" text marker for blank batches as in the purchase branch.
                    batch_no = "Null"
                Else
                    batch_no = dstask.item_stock(j).batch_no
                End If
                acc.executenonquery("insert into purchase_invoice (bill_no,bill_dt,head,item,mrp,lc,qty,rate,batch_no,batch_dt,vat_per,vat_amt,type) values( '" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'" & sql_text(frm.cmbtype.Text) & "','" & sql_text(dstask.item_stock(j).item_name) & "'," & dstask.item_stock(j).mrp & "," & dstask.item_stock(j).lc & "," & dstask.item_stock(j).qty & "," & dstask.item_stock(j).rate & ",'" & sql_text(batch_no) & "'," & dstask.item_stock(j).batch_date.ToOADate & "," & dstask.item_stock(j).vat_per & "," & dstask.item_stock(j).vat & ",'R' )")
            Next
            acc.executenonquery("insert into purchase_details (ref_no,bill_no,bill_dt,head,particular,net_amount,cash,tran_id,type,add_other,less_other) values( '" & sql_text(frm.txtrefno.Text) & "','" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'" & sql_text(Trim(frm.cmbtype.Text)) & "','" & sql_text(Trim(frm.txtparticular.Text)) & "'," & Val(frm.txtnetamount.Text) & "," & Val(frm.txtcashamt.Text) & ",'" & sql_text(tran_id) & "','R', " & Val(frm.txtaddother.Text) & ", " & Val(frm.txtlessother.Text) & "  )")

            batch_no = Nothing

            Me.stpr_cashbook_invoice_delete(tran_id, frm.txtinvno.Text, oldtran_date, "PR")
            narration = "Purchase Ret No. " & Trim(frm.txtinvno.Text) & ", " & frm.cmbtype.Text
            ' Return postings reverse the purchase sides: credit to accountret(0), the first
            ' line's return head, and debit to the party, both with tran_type PR, matching the PR
            ' that purchases_delete removes.
            Dim sqlstring As String = "INSERT INTO cashbook (date_time, head, particular, CREDIT, i_b_no,i_b_date,tran_id, tran_type,type) VALUES ( " & frm.dt.Value.ToOADate & ",'" & sql_text(accountret(0)) & "','" & sql_text(narration) & "'," & Val(frm.txtnetamount.Text) & ",'" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'" & sql_text(tran_id) & "','PR','V') "
            acc.executenonquery(sqlstring)
            sqlstring = "INSERT INTO cashbook (date_time, head, particular, DEBIT, i_b_no,i_b_date,tran_id, tran_type,type) VALUES (" & frm.dt.Value.ToOADate & ",'" & sql_text(frm.cmbtype.Text) & "','" & sql_text(narration) & "'," & Val(frm.txtnetamount.Text) & ",'" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'" & sql_text(tran_id) & "','PR','V') "

            acc.executenonquery(sqlstring)
            If Val(frm.txtcashamt.Text) > 0 Then
                ' Cash on a return is credited to the party, the reverse of the purchase cash
                ' debit.
                sqlstring = "INSERT INTO cashbook (date_time, head, particular, credit, i_b_no,i_b_date,tran_id, tran_type,type) VALUES (" & frm.dt.Value.ToOADate & ",'" & sql_text(frm.cmbtype.Text) & "','Purchase Ret Inv. No. " & sql_text(Trim(frm.txtinvno.Text)) & "'," & Val(frm.txtcashamt.Text) & ",'" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'" & sql_text(tran_id) & "','PR','C') "
                acc.executenonquery(sqlstring)
            End If
        End If
        ' item_stock is shared through dstask; clearing it here leaves the grid data empty for the
        ' next entry.
        dstask.item_stock.Clear()
        acc = Nothing
        Return True
    End Function

    ''' <summary>
    ''' Saves a sales bill ("S") or sales return ("C"). It returns False, before writing anything,
    ''' when a head it needs is missing from defaults; otherwise it writes lines, header and
    ''' cashbook rows and returns True. With modify True the old rows are deleted first. With modify
    ''' False the bill is new: the global login_date follows the bill date and the bill counter in
    ''' defaults is advanced.
    ''' </summary>
    Public Function sales_save(ByVal frm As frmsales_info, ByVal oldtran_date As Date, ByVal modify As Boolean) As Boolean
        Dim acc As New accountcls
        Dim round_head As String
        Dim item_name As String = ""
        Dim narration, addother_head, bankhead As String
        Dim j As Integer = 0
        Dim i As Integer = 0
        Dim total_seller_amt As Decimal
        total_seller_amt = 0
        acc.groups_ledger("Cash-in-hand", dstask)
        For j = 0 To dstask.group_ledger.Count - 1
            item_name = dstask.group_ledger(j)("name")
        Next
        dstask.group_ledger.Clear()

        Dim rs As OleDb.OleDbDataReader
        ' The defaults table supplies three ledger heads: bank_chrg_head for card or bank amounts,
        ' addother_head for the charge amount and roundamt_head for rounding. When the table has
        ' no rows, the If is skipped and all three heads stay Nothing.
        rs = acc.selectsql("select * from defaults")
        If rs.Read() = True Then
            If IsDBNull(rs("bank_chrg_head")) = False Then
                bankhead = rs("bank_chrg_head")
            Else
                MsgBox("Select the BANK/Other CHARGE HEAD in Defaults Setting's Details", MsgBoxStyle.OkOnly + MsgBoxStyle.Question, "Not Saved")
                rs.Close()
                Return False
            End If
            If IsDBNull(rs("addother_head")) = False Then
                addother_head = rs("addother_head")
            Else
                MsgBox("Select the Add other Amount HEAD in Setting's Details", MsgBoxStyle.OkOnly + MsgBoxStyle.Question, "Not Saved")
                rs.Close()
                Return False
            End If
            If IsDBNull(rs("roundamt_head")) = False Then
                round_head = rs("roundamt_head")
            Else
                MsgBox("Select the ROUNDED AMOUNT HEAD in Setting's Details", MsgBoxStyle.OkOnly + MsgBoxStyle.Question, "Not Saved")
                rs.Close()
                Return False
            End If
        End If
        rs.Close()
        rs = Nothing

        'vat code
        Dim account(), accountret() As Object
        Dim vat_accounts() As Object

        'setting blank list of invoice heads
        ReDim account(0)
        ReDim accountret(0)
        ReDim vat_accounts(0)
        Dim found As Boolean = False
        ' Same precondition as in purchases_save: item_stock needs at least one row. These seed
        ' entries start the three distinct-head lists.
        account(0) = dstask.item_stock(0).invoice_head
        accountret(0) = dstask.item_stock(0).invoiceret_head
        vat_accounts(0) = dstask.item_stock(0).vat_head

        ' One pass builds three lists of distinct heads: sales heads, return heads and VAT heads.
        ' Each later posting loop writes one cashbook row per distinct head.
        For j = 0 To dstask.item_stock.Count - 1
            found = False
            For i = 0 To account.Length - 1
                If account(i) = dstask.item_stock(j).invoice_head Then found = True
            Next
            If found = False Then
                ReDim Preserve account(account.Length)
                account(account.Length - 1) = dstask.item_stock(j).invoice_head
            End If

            found = False
            For i = 0 To accountret.Length - 1
                If accountret(i) = dstask.item_stock(j).invoiceret_head Then found = True
            Next
            If found = False Then
                ReDim Preserve accountret(accountret.Length)
                accountret(accountret.Length - 1) = dstask.item_stock(j).invoiceret_head
            End If

            found = False
            For i = 0 To vat_accounts.Length - 1
                If vat_accounts(i) = dstask.item_stock(j).vat_head Then found = True
            Next
            If found = False Then
                ReDim Preserve vat_accounts(vat_accounts.Length)
                vat_accounts(vat_accounts.Length - 1) = dstask.item_stock(j).vat_head
            End If


        Next


        If frm.btnsales.Checked = True Then 'and salse is normal
            ' The ADO recordset on defaults is opened with pessimistic locking so the bill counter
            ' can be read and updated in place. It stays open until the end of this branch.
            Dim db As New ADODB.Connection
            Dim rs1 As New ADODB.Recordset

            db.ConnectionString = cstring
            db.Open()
            rs1.Open("select * from defaults", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
            ' When modifying, the old header, lines and cashbook rows of this bill are removed
            ' before the fresh inserts below.
            If modify = True Then
                Me.stpr_salesdetails_delete(frm.txtinvno.Text, "S")
                Me.stpr_salesinvoice_delete(frm.txtinvno.Text, "S")
                stpr_cashbook_invoice_delete("", frm.txtinvno.Text, oldtran_date, "S")
            Else
                'change the earlier login date to changed transaction date and update a.t date
                If login_date <> frm.dt.Value Then
                    login_date = frm.dt.Value
                    set_statusbar_logingdate()
                End If

                ' Advances the counter only when it equals the number on the form. A counter of 57
                ' with bill 57 becomes 58; with bill 60 typed by hand it stays 57.
                rs1.MoveFirst()
                If rs1.Fields("salesbill_no").Value = Val(frm.txtinvno.Text) Then
                    rs1.Fields("salesbill_no").Value += 1
                    rs1.Update()
                End If
            End If

            ' In sales_details, the bank column receives txtcreditamt and bank_other_amt receives
            ' txtbankcharge; sales_save reads them under those names when posting below.
            acc.executenonquery("insert into sales_details (ref_no,bill_no,bill_dt,head,name,address1,address2,address3,net_amount,bank,bank_other_amt,cash,rounded,type) values( '" & sql_text(frm.txtrefno.Text) & "','" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'" & sql_text(Trim(frm.cmbtype.Text)) & "','" & sql_text(Trim(frm.txtname.Text)) & "','" & sql_text(Trim(frm.txtadd1.Text)) & "','" & sql_text(Trim(frm.txtadd2.Text)) & "','" & sql_text(Trim(frm.txtadd3.Text)) & "'," & Val(frm.txtnetamount.Text) & "," & Val(frm.txtcreditamt.Text) & "," & Val(frm.txtbankcharge.Text) & "," & Val(frm.txtcashamt.Text) & "," & Val(frm.txtrounded.Text) & ",'S' )")

            Dim bat As String
            ' Same "Null" text marker for blank batches as the purchase save; getStock maps it
            ' back to an empty batch.
            For j = 0 To dstask.item_stock.Count - 1
                If Trim(dstask.item_stock(j).batch_no) = "" Then
                    bat = "Null"
                Else
                    bat = dstask.item_stock(j).batch_no
                End If
                acc.executenonquery("insert into sales_invoice (bill_no,bill_dt,item,mrp,qty,rate,batch_no,vat_per,vat_amt,discount,type) values( '" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'" & sql_text(dstask.item_stock(j).item_name) & "'," & dstask.item_stock(j).mrp & "," & dstask.item_stock(j).qty & "," & dstask.item_stock(j).rate & ",'" & sql_text(bat) & "'," & dstask.item_stock(j).vat_per & "," & dstask.item_stock(j).vat & "," & dstask.item_stock(j).discount & ",'S')")
            Next
            bat = Nothing

            narration = "Bill No. " & Trim(frm.txtinvno.Text) & ", " & frm.cmbtype.Text
            total_seller_amt = 0
            ' One credit per distinct sales head, holding the sum of line amounts with that head.
            ' Lines of head X for 100 and 50 and of head Y for 30 give a credit of 150 to X and 30
            ' to Y. A head whose total is zero or negative gets no row.
            For j = 0 To account.Length - 1
                total_seller_amt = 0
                For i = 0 To dstask.item_stock.Count - 1
                    If account(j) = dstask.item_stock(i).invoice_head Then
                        total_seller_amt += dstask.item_stock(i).amount
                    End If
                Next
                If total_seller_amt > 0 Then
                    Dim sqlstring As String = "INSERT INTO cashbook (date_time, head, particular, credit, i_b_no,i_b_date, tran_type,type) VALUES ( " & frm.dt.Value.ToOADate & ",'" & sql_text(account(j)) & "','" & sql_text(narration) & "'," & Val(total_seller_amt) & ",'" & sql_text(frm.txtinvno.Text) & "',"
                    sqlstring = sqlstring & frm.dt.Value.ToOADate & ",'S','" & sql_text(frm.cashtype) & "') "
                    acc.executenonquery(sqlstring)
                End If
            Next

            'vat account
            If vat_accounts.Length > 0 Then
                total_seller_amt = 0
                For j = 0 To vat_accounts.Length - 1
                    total_seller_amt = 0
                    For i = 0 To dstask.item_stock.Count - 1
                        If vat_accounts(j) = dstask.item_stock(i).vat_head Then
                            total_seller_amt += dstask.item_stock(i).vat
                        End If
                    Next
                    If total_seller_amt > 0 Then
                        Dim sqlstring As String = "INSERT INTO cashbook (date_time, head, particular, credit, i_b_no,i_b_date, tran_type,type) VALUES ( " & frm.dt.Value.ToOADate & ",'" & sql_text(vat_accounts(j)) & "','" & sql_text(narration) & "'," & Val(total_seller_amt) & ",'" & sql_text(frm.txtinvno.Text) & "',"
                        sqlstring = sqlstring & frm.dt.Value.ToOADate & ",'S','" & sql_text(frm.cashtype) & "') "
                        acc.executenonquery(sqlstring)
                    End If
                Next
            End If

            ' The party rows are skipped when cashtype is "C". Otherwise the party is debited with
            ' the net amount and then credited with any cash received, so a part-cash bill leaves
            ' the rest owed on the party.
            If frm.cashtype <> "C" Then
                Dim sqlstring As String = "INSERT INTO cashbook (date_time, head, particular, Debit, i_b_no,i_b_date,tran_type,type) VALUES (" & frm.dt.Value.ToOADate & ",'" & sql_text(frm.cmbtype.Text) & "','Bill No. " & sql_text(Trim(frm.txtinvno.Text)) & "'," & Val(frm.txtnetamount.Text) & ",'" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'S','" & sql_text(frm.cashtype) & "') "
                acc.executenonquery(sqlstring)

                If Val(frm.txtcashamt.Text) > 0 Then
                    sqlstring = "INSERT INTO cashbook (date_time, head, particular, Credit, i_b_no,i_b_date,tran_type,type) VALUES (" & frm.dt.Value.ToOADate & ",'" & sql_text(frm.cmbtype.Text) & "','Sales Bill No. " & sql_text(Trim(frm.txtinvno.Text)) & "'," & Val(frm.txtcashamt.Text) & ",'" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'S','C') "
                    acc.executenonquery(sqlstring)
                End If
            End If

            ' A card or bank amount in txtcreditamt moves from the party to bankhead: debit
            ' bankhead, credit party, both with type T.
            If Val(frm.txtcreditamt.Text) > 0 Then

                Dim sqlstring As String = "INSERT INTO cashbook (date_time, head, particular, debit, i_b_no,i_b_date, tran_type,type) VALUES (" & frm.dt.Value.ToOADate & ",'" & sql_text(bankhead) & "','" & sql_text(narration) & "'," & Val(frm.txtcreditamt.Text) & ",'" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'S','T') "
                acc.executenonquery(sqlstring)
                sqlstring = "INSERT INTO cashbook (date_time, head, particular, Credit, i_b_no,i_b_date,tran_type,type) VALUES (" & frm.dt.Value.ToOADate & ",'" & sql_text(frm.cmbtype.Text) & "','Sales Bill No. " & sql_text(Trim(frm.txtinvno.Text)) & "'," & Val(frm.txtcreditamt.Text) & ",'" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'S','T') "
                acc.executenonquery(sqlstring)

            End If
            ' txtbankcharge is credited to addother_head, not to bankhead.
            If Val(frm.txtbankcharge.Text) > 0 Then
                Dim sqlstring As String = "INSERT INTO cashbook (date_time, head, particular, credit, i_b_no,i_b_date,tran_type,type) VALUES (" & frm.dt.Value.ToOADate & ",'" & sql_text(addother_head) & "','" & sql_text(narration) & "'," & Val(frm.txtbankcharge.Text) & ",'" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'S','" & sql_text(frm.cashtype) & "') "
                acc.executenonquery(sqlstring)
            End If

            ' Rounding is posted to round_head, the head read from roundamt_head.
            ' A positive value is credited and a negative one is debited as its absolute value.
            ' For example, -0.40 posts a debit of 0.40.
            If Val(frm.txtrounded.Text) <> 0 Then
                'cash stmt
                If Val(frm.txtrounded.Text) > 0 Then
                    Dim sqlstring As String = "INSERT INTO cashbook (date_time, head, particular, Credit, i_b_no,i_b_date,tran_type,type) VALUES (" & frm.dt.Value.ToOADate & ",'" & sql_text(round_head) & "','" & sql_text(narration) & "'," & Val(frm.txtrounded.Text) & ",'" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'S','" & sql_text(frm.cashtype) & "') "
                    acc.executenonquery(sqlstring)
                End If
                If Val(frm.txtrounded.Text) < 0 Then
                    Dim sqlstring As String = "INSERT INTO cashbook (date_time, head, particular, debit, i_b_no,i_b_date,tran_type,type) VALUES (" & frm.dt.Value.ToOADate & ",'" & sql_text(round_head) & "','" & sql_text(narration) & "'," & Math.Abs(Val(frm.txtrounded.Text)) & ",'" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'S','" & sql_text(frm.cashtype) & "') "
                    acc.executenonquery(sqlstring)
                End If

                'cashbook ends
            End If

            ' Closing the recordset and ADO connection ends the lock taken on defaults.
            rs1.Close()
            db.Close()
            rs1 = Nothing
            db = Nothing

        End If


        'sales return
        If frm.btnsales_ret.Checked = True Then 'and sales return
            ' Sales return path, using a separate creditbill_no counter in defaults. Every
            ' cashbook row here reverses the side used for a sale and carries tran_type SR.
            Dim db As New ADODB.Connection
            Dim rs1 As New ADODB.Recordset
            db.ConnectionString = cstring
            db.Open()
            rs1.Open("select * from defaults", db, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
            If modify = True Then
                Me.stpr_salesdetails_delete(frm.txtinvno.Text, "C")
                Me.stpr_salesinvoice_delete(frm.txtinvno.Text, "C")
                stpr_cashbook_invoice_delete("", frm.txtinvno.Text, oldtran_date, "SR")
            Else
                'change the earlier login date to changed transaction date and update a.t date
                If login_date <> frm.dt.Value Then
                    ' Only login_date changes here; this branch does not call
                    ' set_statusbar_logingdate as the sales branch does.
                    login_date = frm.dt.Value
                End If

                rs1.MoveFirst()
                ' Same counter rule as for sales: it advances only when the stored number equals
                ' the form's bill number.
                If rs1.Fields("creditbill_no").Value = Val(frm.txtinvno.Text) Then
                    rs1.Fields("creditbill_no").Value += 1
                    rs1.Update()
                End If
            End If
            Dim bat As String = ""
            acc.executenonquery("insert into sales_details (ref_no,bill_no,bill_dt,head,name,address1,address2,address3,net_amount,bank,bank_other_amt,cash,rounded,type) values( '" & sql_text(frm.txtrefno.Text) & "','" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'" & sql_text(Trim(frm.cmbtype.Text)) & "','" & sql_text(Trim(frm.txtname.Text)) & "','" & sql_text(Trim(frm.txtadd1.Text)) & "','" & sql_text(Trim(frm.txtadd2.Text)) & "','" & sql_text(Trim(frm.txtadd3.Text)) & "'," & Val(frm.txtnetamount.Text) & "," & Val(frm.txtcreditamt.Text) & "," & Val(frm.txtbankcharge.Text) & "," & Val(frm.txtcashamt.Text) & "," & Val(frm.txtrounded.Text) & ",'C' )")


            For j = 0 To dstask.item_stock.Count - 1
                If Trim(dstask.item_stock(j).batch_no) = "" Then
                    bat = "Null"
                Else
                    bat = dstask.item_stock(j).batch_no
                End If
                acc.executenonquery("insert into sales_invoice (bill_no,bill_dt,item,mrp,qty,rate,batch_no,vat_per,vat_amt,discount,type) values( '" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'" & sql_text(dstask.item_stock(j).item_name) & "'," & dstask.item_stock(j).mrp & "," & dstask.item_stock(j).qty & "," & dstask.item_stock(j).rate & ",'" & sql_text(bat) & "'," & dstask.item_stock(j).vat_per & "," & dstask.item_stock(j).vat & "," & dstask.item_stock(j).discount & ",'C')")
            Next
            bat = Nothing

            narration = "Credit Bill No. " & Trim(frm.txtinvno.Text) & ", " & frm.cmbtype.Text
            total_seller_amt = 0
            ' Return heads are debited with the sum of line amounts per distinct invoiceret_head;
            ' zero or negative totals are skipped.
            For j = 0 To accountret.Length - 1
                total_seller_amt = 0
                For i = 0 To dstask.item_stock.Count - 1
                    If accountret(j) = dstask.item_stock(i).invoiceret_head Then
                        total_seller_amt += dstask.item_stock(i).amount
                    End If
                Next
                If total_seller_amt > 0 Then
                    Dim sqlstring As String = "INSERT INTO cashbook (date_time, head, particular, debit, i_b_no,i_b_date, tran_type,type) VALUES ( " & frm.dt.Value.ToOADate & ",'" & sql_text(accountret(j)) & "','" & sql_text(narration) & "'," & Val(total_seller_amt) & ",'" & sql_text(frm.txtinvno.Text) & "',"
                    sqlstring = sqlstring & frm.dt.Value.ToOADate & ",'SR','" & sql_text(frm.cashtype) & "') "
                    acc.executenonquery(sqlstring)

                End If
            Next


            'vat account
            If vat_accounts.Length > 0 Then
                total_seller_amt = 0
                ' VAT on a return is debited per distinct VAT head, reversing the sale's credit.
                For j = 0 To vat_accounts.Length - 1
                    total_seller_amt = 0
                    For i = 0 To dstask.item_stock.Count - 1
                        If vat_accounts(j) = dstask.item_stock(i).vat_head Then
                            total_seller_amt += dstask.item_stock(i).vat
                        End If
                    Next
                    If total_seller_amt > 0 Then
                        Dim sqlstring As String = "INSERT INTO cashbook (date_time, head, particular, debit, i_b_no,i_b_date, tran_type,type) VALUES ( " & frm.dt.Value.ToOADate & ",'" & sql_text(vat_accounts(j)) & "','" & sql_text(narration) & "'," & Val(total_seller_amt) & ",'" & sql_text(frm.txtinvno.Text) & "',"
                        sqlstring = sqlstring & frm.dt.Value.ToOADate & ",'SR','" & sql_text(frm.cashtype) & "') "
                        acc.executenonquery(sqlstring)

                    End If
                Next
            End If

            ' The net-amount credit to the party always carries type T here, while the sales
            ' branch uses cashtype. The cash amount is then debited to the party.
            If frm.cashtype <> "C" Then
                Dim sqlstring As String = "INSERT INTO cashbook (date_time, head, particular, credit, i_b_no,i_b_date,tran_type,type) VALUES (" & frm.dt.Value.ToOADate & ",'" & sql_text(frm.cmbtype.Text) & "','Credit Bill No. " & sql_text(Trim(frm.txtinvno.Text)) & "'," & Val(frm.txtnetamount.Text) & ",'" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'SR','T') "
                acc.executenonquery(sqlstring)

                If Val(frm.txtcashamt.Text) > 0 Then
                    sqlstring = "INSERT INTO cashbook (date_time, head, particular, debit, i_b_no,i_b_date,tran_type,type) VALUES (" & frm.dt.Value.ToOADate & ",'" & sql_text(frm.cmbtype.Text) & "','Credit Bill No. " & sql_text(Trim(frm.txtinvno.Text)) & "'," & Val(frm.txtcashamt.Text) & ",'" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'SR','C') "
                    acc.executenonquery(sqlstring)
                End If
            End If
            ' Reverses the sales card posting: credit bankhead and debit the party.
            If Val(frm.txtcreditamt.Text) > 0 Then
                Dim sqlstring As String = "INSERT INTO cashbook (date_time, head, particular, credit, i_b_no,i_b_date, tran_type,type) VALUES (" & frm.dt.Value.ToOADate & ",'" & sql_text(bankhead) & "','" & sql_text(narration) & "'," & Val(frm.txtcreditamt.Text) & ",'" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'SR','T') "
                acc.executenonquery(sqlstring)
                sqlstring = "INSERT INTO cashbook (date_time, head, particular, debit, i_b_no,i_b_date,tran_type,type) VALUES (" & frm.dt.Value.ToOADate & ",'" & sql_text(frm.cmbtype.Text) & "','Credit Bill No. " & sql_text(Trim(frm.txtinvno.Text)) & "'," & Val(frm.txtcreditamt.Text) & ",'" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'SR','T') "
                acc.executenonquery(sqlstring)
            End If
            ' The charge amount is debited to addother_head, the reverse of the sales credit.
            If Val(frm.txtbankcharge.Text) > 0 Then
                Dim sqlstring As String = "INSERT INTO cashbook (date_time, head, particular, debit, i_b_no,i_b_date,tran_type,type) VALUES (" & frm.dt.Value.ToOADate & ",'" & sql_text(addother_head) & "','" & sql_text(narration) & "'," & Val(frm.txtbankcharge.Text) & ",'" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'SR','" & sql_text(frm.cashtype) & "') "
                acc.executenonquery(sqlstring)
            End If


            ' Rounding sides are the reverse of sales: a positive value is debited and a negative
            ' one is credited as its absolute value, so -0.40 posts a credit of 0.40.
            If Val(frm.txtrounded.Text) <> 0 Then
                'cash stmt
                If Val(frm.txtrounded.Text) > 0 Then
                    Dim sqlstring As String = "INSERT INTO cashbook (date_time, head, particular, debit, i_b_no,i_b_date,tran_type,type) VALUES (" & frm.dt.Value.ToOADate & ",'" & sql_text(round_head) & "','" & sql_text(narration) & "'," & Val(frm.txtrounded.Text) & ",'" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'SR','" & sql_text(frm.cashtype) & "') "
                    acc.executenonquery(sqlstring)
                End If
                If Val(frm.txtrounded.Text) < 0 Then
                    Dim sqlstring As String = "INSERT INTO cashbook (date_time, head, particular, credit, i_b_no,i_b_date,tran_type,type) VALUES (" & frm.dt.Value.ToOADate & ",'" & sql_text(round_head) & "','" & sql_text(narration) & "'," & Math.Abs(Val(frm.txtrounded.Text)) & ",'" & sql_text(frm.txtinvno.Text) & "'," & frm.dt.Value.ToOADate & ",'SR','" & sql_text(frm.cashtype) & "') "
                    acc.executenonquery(sqlstring)
                End If
                'cashbook ends

            End If
            rs1.Close()
            db.Close()
            rs1 = Nothing
            db = Nothing
        End If

        acc = Nothing
        ' Reached after either branch, or after neither when no option is checked; False comes
        ' only from the missing-defaults checks above.
        Return True
    End Function

#End Region

#Region "fn stock_item_extract "

    ''' <summary>
    ''' Extracts stock summary from data
    ''' </summary>
    ''' <returns>returns in the form of datatable</returns>
    ''' <remarks>Generally data is filled or else table is cleared and returned if no stock of item</remarks>
    Public Function extract_stock_summary(ByVal batchwise As Boolean) As DataTable
        ' Builds one summary row per stocked item, or per batch when batchwise is True. For every
        ' item, getStock refills the working table dt; each of its rows with a positive quantity
        ' is copied into dtItemStock, as is every row of an item tracked by value.
        Dim stock_value As Decimal
        Dim ds_inv As New DataSet("inventory")
        Dim i As Integer
        Dim dtItemStock As New DataTable
        Dim dr As DataRow
        Dim modules As New clsmodules
        ' The column layouts of both tables come from clsmodules; dt is created within the ds_inv
        ' DataSet.
        dtItemStock = modules.create_item_stock_table
        Dim dt As New DataTable
        dt = modules.create_stock_table(ds_inv)
        modules = Nothing
        i = 0
        stock_value = 0
        Dim reader As OleDb.OleDbDataReader
        reader = stpr_item_getall()
        While reader.Read()
            ' getStock clears the table it is given and returns that same table, so dt holds only
            ' the current item's rows on each pass.
            dt = getStock(reader("name"), dt, batchwise)
            For i = 0 To dt.Rows.Count - 1
                ' Zero and negative quantities are dropped unless the item's stock_type is "None".
                ' VB's Or evaluates both comparisons.
                If dt.Rows(i)("qty") > 0 Or reader("stock_type") = "None" Then
                    stock_value = 0
                    If reader("stock_type") = "None" Then
                        ' Value-tracked items take the amount computed by getStock. Others are
                        ' valued at landed cost times quantity: lc 12.50 and qty 4 give 50.
                        stock_value = dt.Rows(i)("amount")
                    Else
                        stock_value = dt.Rows(i)("lc") * dt.Rows(i)("qty")
                    End If
                    dr = dtItemStock.NewRow
                    dr("stock_type") = reader("stock_type")
                    dr("name") = reader("name")
                    dr("gpname") = reader("gpname")
                    dr("qty") = dt.Rows(i)("qty")
                    dr("mrp") = dt.Rows(i)("mrp")
                    dr("lc") = dt.Rows(i)("lc")
                    dr("rate") = dt.Rows(i)("selling_rate")
                    dr("amount") = stock_value
                    dr("decimal_places") = reader("decimal_part")
                    dr("unit") = reader("unit")
                    dr("show_expire_dt") = reader("show_expiredt")
                    If IsDBNull(dt.Rows(i)("batch_no")) = False Then
                        ' A DBNull batch becomes an empty string so the summary never holds DBNull
                        ' in batch_no.
                        dr("Batch_no") = dt.Rows(i)("Batch_no")
                    Else
                        dr("batch_no") = ""
                    End If
                    dtItemStock.Rows.Add(dr)
                End If
            Next
        End While
        reader.Close()
        reader = Nothing
        Return dtItemStock
    End Function


    'stock save in datatable ( distinct  last batch pricing and lc taken )
    ''' <summary>
    ''' Extracts stock of combined items coming from data also adds batch wise stock of items with batch
    ''' </summary>
    ''' <param name="item_name">Name of item or batch to be extracted</param>
    ''' <param name="stock">stock datatable to add items to</param>
    ''' <param name="batchwise">if true add batch wise stock else totalstock of item</param>
    ''' <returns>Datatable of item </returns>
    ''' <remarks>Stock of items for all transaction shall be pulled in stock table</remarks>
    Public Function getStock(ByVal item_name As String, ByVal stock As DataTable, Optional ByVal batchwise As Boolean = True) As DataTable
        ' Rebuilds the stock of one item into the given table, which is cleared first. Items with
        ' stock_type "None" get one row holding a value. "Quantity" items, and any item when
        ' batchwise is False, get one row with the summed count. "Batch" items get one row per
        ' distinct batch and mrp. An unknown item, or a stock_type matching no branch, returns the
        ' empty table.
        Dim rs As OleDb.OleDbDataReader
        Dim ob As Decimal = 0
        Dim p_Qty As Decimal = 0
        Dim pr_Qty As Decimal = 0
        Dim s_Qty As Decimal = 0
        Dim sr_Qty As Decimal = 0
        Dim lc, tp As Decimal

        lc = 0
        tp = 0
        ' Clearing first makes each call replace, not add to, what the caller passed in.
        stock.Clear()

        rs = stpr_item_find_name(Trim(item_name))
        If rs.Read() = True Then
            ' Value-tracked item: amount = stock_value + P - R - S + C. With 500, 200, 50, 300 and
            ' 20 that gives 500 + 200 - 50 - 300 + 20 = 370, and qty is always 0.
            If rs("stock_type") = "None" Then
                ob = 0
                Dim reader As OleDb.OleDbDataReader = stpr_Invoice_item_amount_sum(item_name)
                While reader.Read()
                    If IsDBNull(reader("amount")) = False And IsDBNull(reader("type")) = False Then
                        ' These are assignments, not sums, so a type code present in more than one
                        ' row keeps only the last row's amount.
                        If reader("type") = "P" Then p_Qty = reader("amount")
                        If reader("type") = "R" Then pr_Qty = reader("amount")
                        If reader("type") = "S" Then s_Qty = reader("amount")
                        If reader("type") = "C" Then sr_Qty = reader("amount")
                    End If
                End While
                reader.Close()
                reader = Nothing
                Dim dr As DataRow
                dr = stock.NewRow()
                dr("stock_type") = "None"
                dr("qty") = 0
                dr("selling_rate") = rs("selling_rate")
                dr("amount") = rs("stock_value") + p_Qty - pr_Qty - s_Qty + sr_Qty
                dr("mrp") = rs("mrp")
                dr("mrp_discount") = rs("mrp_discount")
                dr("discount") = rs("discount")
                dr("decimal_places") = rs("decimal_part")
                dr("vat") = rs("vat")
                dr("vat_head") = rs("vat_head")
                dr("invoice_head") = rs("sales")
                dr("invoiceret_head") = rs("sales_ret")
                dr("show_expire_dt") = rs("show_expiredt")
                dr("unit_type") = rs("unit")
                stock.Rows.Add(dr)
                rs.Close()
                rs = Nothing
                Return stock
            ElseIf rs("stock_type") = "Quantity" Or batchwise = False Then
                Dim reader As OleDb.OleDbDataReader = stpr_Invoice_item_qty_sum(item_name)
                While reader.Read()
                    If IsDBNull(reader("qty")) = False And IsDBNull(reader("type")) = False Then
                        If reader("type") = "O" Then ob = reader("qty")
                        If reader("type") = "P" Then p_Qty = reader("qty")
                        If reader("type") = "R" Then pr_Qty = reader("qty")
                        If reader("type") = "S" Then s_Qty = reader("qty")
                        If reader("type") = "C" Then sr_Qty = reader("qty")
                    End If
                End While
                reader.Close()
                reader = Nothing
                Dim dr As DataRow
                dr = stock.NewRow()
                dr("stock_type") = "Quantity"
                ' Count = O + P - R - S + C. For 10, 40, 5, 30 and 2 the count is 10 + 40 - 5 - 30
                ' + 2 = 17.
                dr("qty") = ob + p_Qty - pr_Qty - s_Qty + sr_Qty
                dr("min_qty") = rs("reorder_level")
                dr("selling_rate") = rs("selling_rate")
                ' This branch has no separate cost figure, so lc takes the item's selling_rate.
                dr("lc") = rs("selling_rate")
                dr("mrp") = rs("mrp")
                dr("mrp_discount") = rs("mrp_discount")
                dr("discount") = rs("discount")
                dr("decimal_places") = rs("decimal_part")
                dr("vat") = rs("vat")
                dr("vat_head") = rs("vat_head")
                dr("invoice_head") = rs("sales")
                dr("invoiceret_head") = rs("sales_ret")
                dr("show_expire_dt") = rs("show_expiredt")
                dr("unit_type") = rs("unit")
                stock.Rows.Add(dr)
                rs.Close()
                rs = Nothing
                Return stock
            ElseIf rs("stock_type") = "Batch" And batchwise = True Then
                Dim batch_no As String = ""
                Dim rsbatch As OleDb.OleDbDataReader = stpr_Batchno_distinct_by_item(item_name)
                While rsbatch.Read()

                    ' The counters are shared across loop passes, so they are reset for each
                    ' batch; otherwise one batch's totals would carry into the next.
                    ob = 0
                    p_Qty = 0
                    pr_Qty = 0
                    s_Qty = 0
                    sr_Qty = 0
                    lc = 0
                    ' The item's selling_rate is the default price; an O or P row for the batch
                    ' replaces it with its tprice.
                    tp = rs("selling_rate")
                    If IsDBNull(rsbatch("Batch_no")) = False Then
                        batch_no = rsbatch("Batch_no")
                    Else
                        batch_no = ""
                    End If

                    ' Trimmed name and batch are passed, with the mrp from the distinct-batch row,
                    ' so one batch number sold at two prices produces two rows.
                    Dim batch_reader As OleDb.OleDbDataReader = stpr_Batchno_Purchasee_sales(Trim(item_name), Trim(batch_no), rsbatch("mrp"))
                    While batch_reader.Read()
                        If IsDBNull(batch_reader("qty")) = False And IsDBNull(batch_reader("type")) = False Then
                            ' lc and tprice are taken from O and P rows. When both exist,
                            ' whichever row the reader returns later sets the values.
                            If batch_reader("type") = "O" Then
                                ob = batch_reader("qty")
                                lc = batch_reader("lc")
                                tp = batch_reader("tprice")
                            End If
                            If batch_reader("type") = "P" Then
                                p_Qty = batch_reader("qty")
                                lc = batch_reader("lc")
                                tp = batch_reader("tprice")
                            End If
                            If batch_reader("type") = "R" Then pr_Qty = batch_reader("qty")
                            If batch_reader("type") = "S" Then s_Qty = batch_reader("qty")
                            If batch_reader("type") = "C" Then sr_Qty = batch_reader("qty")
                        End If
                    End While
                    batch_reader.Close()
                    batch_reader = Nothing

                    Dim dr As DataRow
                    dr = stock.NewRow()
                    dr("stock_type") = "Batch"
                    dr("qty") = ob + p_Qty - pr_Qty - s_Qty + sr_Qty
                    dr("min_qty") = rs("reorder_level")
                    dr("selling_rate") = tp
                    dr("lc") = lc
                    dr("mrp") = rsbatch("mrp")
                    dr("mrp_discount") = rs("mrp_discount")
                    dr("discount") = rs("discount")
                    dr("decimal_places") = rs("decimal_part")
                    dr("vat") = rs("vat")
                    dr("vat_head") = rs("vat_head")
                    dr("invoice_head") = rs("sales")
                    dr("invoiceret_head") = rs("sales_ret")
                    dr("show_expire_dt") = rs("show_expiredt")
                    dr("unit_type") = rs("unit")
                    ' Turns the "Null" text written for blank batches by the save methods back
                    ' into an empty batch_no.
                    If rsbatch("batch_no") = "Null" Then
                        dr("batch_no") = ""
                    Else
                        dr("batch_no") = rsbatch("batch_no")
                    End If
                    stock.Rows.Add(dr)

                End While
                rsbatch.Close()
                rsbatch = Nothing
                rs.Close()
                rs = Nothing

                batch_no = Nothing
                Return stock
            End If
        End If
        ' Reached when the item is not found, or when its stock_type matches no branch; the caller
        ' then receives the cleared, empty table.
        rs.Close()
        rs = Nothing
        Return stock
    End Function

#End Region


End Class
