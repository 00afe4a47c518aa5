''' <summary>
''' Typed DataSet that the ledger, cash book, final accounts, vouchers and invoices fill and read.
''' Reading a typed column that holds DBNull throws StrongTypingException, as generated typed rows do.
''' </summary>
Partial Public Class taskschema
    Inherits DataSet

    ''' <summary>
    ''' Each table is built once by its initializer, which runs before the rest of the constructor
    ''' body, so the tables already exist when New adds them. The properties hand back the same
    ''' instances for the life of the DataSet.
    ''' </summary>
    Public ReadOnly Property cashbook As New cashbookDataTable
    Public ReadOnly Property GLPRINT As New GLPRINTDataTable
    Public ReadOnly Property group_ledger As New group_ledgerDataTable
    Public ReadOnly Property trial_balance As New trial_balanceDataTable
    Public ReadOnly Property profit_loss As New profit_lossDataTable
    Public ReadOnly Property Balance_sheet As New Balance_sheetDataTable
    Public ReadOnly Property Monthwise_repo As New Monthwise_repoDataTable
    Public ReadOnly Property vra As New vraDataTable
    Public ReadOnly Property item_stock As New item_stockDataTable

    Public Sub New()
        ' DataSetName becomes the root element name when the set is written as XML.
        DataSetName = "taskschema"
        ' AddRange fixes the order of Tables, so Tables(0) is cashbook and Tables(8) is
        ' item_stock. The nine names must differ, since a DataSet rejects a second table with the
        ' same name. Each taskschema holds its own nine tables, because a DataTable can belong to
        ' only one DataSet at a time.
        Tables.AddRange(New DataTable() {cashbook, GLPRINT, group_ledger, trial_balance, profit_loss, Balance_sheet, Monthwise_repo, vra, item_stock})
    End Sub

    ''' <summary>Base of the tables: columns from name/type pairs, Count, and typed rows by index.</summary>
    Public MustInherit Class TypedTable(Of TRow As DataRow)
        Inherits DataTable

        ''' <summary>
        ''' Takes the columns as alternating name and type arguments. For example, MyBase.New("vra",
        ''' "Head", GetType(String), "debit", GetType(Decimal)) makes two columns, Head then debit.
        ''' An odd count reads past the end at columns(i + 1) and throws IndexOutOfRangeException,
        ''' and a second item that is not a Type throws InvalidCastException.
        ''' </summary>
        Protected Sub New(ByVal name As String, ByVal ParamArray columns() As Object)
            MyBase.New(name)
            ' i steps over the names only (0, 2, 4, ...). A column's position in the table
            ' therefore follows its pair's position in the list, which matters to any access by
            ' column index.
            For i As Integer = 0 To columns.Length - 1 Step 2
                Me.Columns.Add(CStr(columns(i)), CType(columns(i + 1), System.Type))
            Next
        End Sub

        ''' <summary>
        ''' Rows.Count includes rows marked Deleted until AcceptChanges. Reading a typed property of
        ''' such a row throws DeletedRowInaccessibleException.
        ''' </summary>
        Public ReadOnly Property Count As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Rows made by the table come from the subclass's NewRowFromBuilder as TRow, so this cast
        ''' holds for them. An index outside 0 to Count - 1 throws IndexOutOfRangeException from
        ''' Rows.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As TRow
            Get
                Return CType(Rows(index), TRow)
            End Get
        End Property

        ''' <summary>
        ''' Reports TRow as the row class, and it must match what the subclass's NewRowFromBuilder
        ''' returns. DataTable uses it when it makes arrays of its rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(TRow)
        End Function
    End Class

    ''' <summary>Base of the rows: the typed read of a column.</summary>
    Public MustInherit Class TypedRow
        Inherits DataRow

        ''' <summary>
        ''' Rows are created only by their table, which passes the DataRowBuilder. The builder ties
        ''' the row to that table, so Table is already set while the row is still detached.
        ''' </summary>
        Protected Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        ''' <summary>
        ''' A row fresh from NewRow holds DBNull in every column, because no column here is given a
        ''' DefaultValue. Reading Debit before it is set therefore fails at this IsNull check, which
        ''' raises StrongTypingException instead of an InvalidCastException from the cast.
        ''' </summary>
        Protected Function GetValue(Of T)(ByVal column As String) As T
            ' The message names both column and table, e.g. column 'Debit' in table 'cashbook'. A
            ' name that is not a column of the table makes IsNull throw ArgumentException before
            ' this message is built.
            If IsNull(column) Then Throw New StrongTypingException("The value for column '" & column & "' in table '" & Table.TableName & "' is DBNull.", Nothing)
            ' A DataColumn converts what is assigned to its DataType. Each property asks for its
            ' column's own type, so the value read here already has type T.
            Return CType(Me(column), T)
        End Function
    End Class

    Public Class cashbookDataTable
        Inherits TypedTable(Of cashbookRow)
        Public Sub New()
            ' Seven columns, in this order: Date, Head, Particular, Debit, Credit, ob, type. These
            ' strings are the keys that the row properties below read, so renaming a column means
            ' changing its property too.
            MyBase.New("cashbook", "Date", GetType(Date), "Head", GetType(String), "Particular", GetType(String), "Debit", GetType(Decimal), "Credit", GetType(Decimal), "ob", GetType(Boolean), "type", GetType(String))
        End Sub
        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder below, so the cast to cashbookRow holds. The row
        ''' stays detached until AddcashbookRow, and its columns hold DBNull until set.
        ''' </summary>
        Public Function NewcashbookRow() As cashbookRow
            Return CType(NewRow(), cashbookRow)
        End Function
        ''' <summary>
        ''' Takes a detached row from NewcashbookRow. Adding the same row twice, or a row that
        ''' belongs to another table, throws ArgumentException.
        ''' </summary>
        Public Sub AddcashbookRow(ByVal row As cashbookRow)
            Rows.Add(row)
        End Sub
        ''' <summary>
        ''' DataTable calls this for the rows it creates itself, through NewRow, Load or a fill, so
        ''' those rows are cashbookRow instances.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New cashbookRow(builder)
        End Function
    End Class

    Public Class cashbookRow
        Inherits TypedRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
        ''' <summary>
        ''' Reads column Date. A row whose date was never set throws here, so where a date may be
        ''' missing, test IsNull("Date") on the row first.
        ''' </summary>
        Public Property _Date As Date
            Get
                Return GetValue(Of Date)("Date")
            End Get
            Set(ByVal value As Date)
                Me("Date") = value
            End Set
        End Property
        Public Property Head As String
            Get
                Return GetValue(Of String)("Head")
            End Get
            Set(ByVal value As String)
                Me("Head") = value
            End Set
        End Property
        Public Property Particular As String
            Get
                Return GetValue(Of String)("Particular")
            End Get
            Set(ByVal value As String)
                Me("Particular") = value
            End Set
        End Property
        ''' <summary>
        ''' Debit and Credit are separate stored columns. Nothing in this table nets them, so any
        ''' balance comes from the code that reads them.
        ''' </summary>
        Public Property Debit As Decimal
            Get
                Return GetValue(Of Decimal)("Debit")
            End Get
            Set(ByVal value As Decimal)
                Me("Debit") = value
            End Set
        End Property
        Public Property Credit As Decimal
            Get
                Return GetValue(Of Decimal)("Credit")
            End Get
            Set(ByVal value As Decimal)
                Me("Credit") = value
            End Set
        End Property
        ''' <summary>
        ''' A Boolean column that holds DBNull until set, like the others. A row added without ob
        ''' throws on this read rather than giving False.
        ''' </summary>
        Public Property ob As Boolean
            Get
                Return GetValue(Of Boolean)("ob")
            End Get
            Set(ByVal value As Boolean)
                Me("ob") = value
            End Set
        End Property
        Public Property type As String
            Get
                Return GetValue(Of String)("type")
            End Get
            Set(ByVal value As String)
                Me("type") = value
            End Set
        End Property
    End Class

    ''' <summary>Ledger lines; the reconcile grid binds to it by the lower-case column names.</summary>
    Public Class GLPRINTDataTable
        Inherits TypedTable(Of GLPRINTRow)
        Public Sub New()
            ' Thirteen columns, all lower-case: date, head, particular, debit, credit, balance,
            ' type, vrano, vratype, bill_no, bill_date, recdate, groupid. The properties below are
            ' spelled in other cases (_DATE, HEAD, BALANCE), but each reads its column by the
            ' lower-case name given here.
            MyBase.New("GLPRINT", "date", GetType(Date), "head", GetType(String), "particular", GetType(String), "debit", GetType(Decimal), "credit", GetType(Decimal), "balance", GetType(Decimal), "type", GetType(String), "vrano", GetType(Integer), "vratype", GetType(String), "bill_no", GetType(String), "bill_date", GetType(Date), "recdate", GetType(Date), "groupid", GetType(String))
        End Sub
        Public Function NewGLPRINTRow() As GLPRINTRow
            Return CType(NewRow(), GLPRINTRow)
        End Function
        Public Sub AddGLPRINTRow(ByVal row As GLPRINTRow)
            Rows.Add(row)
        End Sub
        ''' <summary>
        ''' Same path as cashbook: NewGLPRINTRow calls NewRow, which arrives here, and the row is
        ''' detached until AddGLPRINTRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New GLPRINTRow(builder)
        End Function
    End Class

    Public Class GLPRINTRow
        Inherits TypedRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public Property _DATE As Date
            Get
                Return GetValue(Of Date)("date")
            End Get
            Set(ByVal value As Date)
                Me("date") = value
            End Set
        End Property
        Public Property HEAD As String
            Get
                Return GetValue(Of String)("head")
            End Get
            Set(ByVal value As String)
                Me("head") = value
            End Set
        End Property
        Public Property Particular As String
            Get
                Return GetValue(Of String)("particular")
            End Get
            Set(ByVal value As String)
                Me("particular") = value
            End Set
        End Property
        Public Property Debit As Decimal
            Get
                Return GetValue(Of Decimal)("debit")
            End Get
            Set(ByVal value As Decimal)
                Me("debit") = value
            End Set
        End Property
        Public Property Credit As Decimal
            Get
                Return GetValue(Of Decimal)("credit")
            End Get
            Set(ByVal value As Decimal)
                Me("credit") = value
            End Set
        End Property
        ''' <summary>
        ''' balance is a stored column, not computed from debit and credit. It reads whatever value
        ''' the filling code put there.
        ''' </summary>
        Public Property BALANCE As Decimal
            Get
                Return GetValue(Of Decimal)("balance")
            End Get
            Set(ByVal value As Decimal)
                Me("balance") = value
            End Set
        End Property
        Public Property Type As String
            Get
                Return GetValue(Of String)("type")
            End Get
            Set(ByVal value As String)
                Me("type") = value
            End Set
        End Property
        ''' <summary>
        ''' An Integer column. A line whose vrano was never set throws on this read instead of
        ''' giving 0.
        ''' </summary>
        Public Property vrano As Integer
            Get
                Return GetValue(Of Integer)("vrano")
            End Get
            Set(ByVal value As Integer)
                Me("vrano") = value
            End Set
        End Property
        Public Property vratype As String
            Get
                Return GetValue(Of String)("vratype")
            End Get
            Set(ByVal value As String)
                Me("vratype") = value
            End Set
        End Property
        Public Property bill_no As String
            Get
                Return GetValue(Of String)("bill_no")
            End Get
            Set(ByVal value As String)
                Me("bill_no") = value
            End Set
        End Property
        ''' <summary>
        ''' Property bill_Date reads column bill_date. Like recdate below, it throws on a line that
        ''' carries no date.
        ''' </summary>
        Public Property bill_Date As Date
            Get
                Return GetValue(Of Date)("bill_date")
            End Get
            Set(ByVal value As Date)
                Me("bill_date") = value
            End Set
        End Property
        ''' <summary>
        ''' There is no empty fallback. Where a line may lack a reconcile date, call
        ''' IsNull("recdate") on the row before this read.
        ''' </summary>
        Public Property recdate As Date
            Get
                Return GetValue(Of Date)("recdate")
            End Get
            Set(ByVal value As Date)
                Me("recdate") = value
            End Set
        End Property
        ''' <summary>
        ''' groupid is held as a String column, so any comparison on it is by text.
        ''' </summary>
        Public Property groupid As String
            Get
                Return GetValue(Of String)("groupid")
            End Get
            Set(ByVal value As String)
                Me("groupid") = value
            End Set
        End Property
    End Class

    ''' <summary>Heads of a group and its subgroups; the code reads the columns "name" and "group".</summary>
    Public Class group_ledgerDataTable
        Inherits TypedTable(Of group_ledgerRow)
        Public Sub New()
            ' Two String columns, name and group. The row properties read these exact names, so
            ' the strings here and below must stay in step.
            MyBase.New("group_ledger", "name", GetType(String), "group", GetType(String))
        End Sub
        Public Function Newgroup_ledgerRow() As group_ledgerRow
            Return CType(NewRow(), group_ledgerRow)
        End Function
        Public Sub Addgroup_ledgerRow(ByVal row As group_ledgerRow)
            Rows.Add(row)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New group_ledgerRow(builder)
        End Function
    End Class

    Public Class group_ledgerRow
        Inherits TypedRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public Property name As String
            Get
                Return GetValue(Of String)("name")
            End Get
            Set(ByVal value As String)
                Me("name") = value
            End Set
        End Property
        Public Property group As String
            Get
                Return GetValue(Of String)("group")
            End Get
            Set(ByVal value As String)
                Me("group") = value
            End Set
        End Property
    End Class

    Public Class trial_balanceDataTable
        Inherits TypedTable(Of trial_balanceRow)
        Public Sub New()
            ' Four columns: group, head, debit, credit. The table checks no totals, so whether
            ' debits and credits agree rests entirely on the code that fills it.
            MyBase.New("trial_balance", "group", GetType(String), "head", GetType(String), "debit", GetType(Decimal), "credit", GetType(Decimal))
        End Sub
        Public Function Newtrial_balanceRow() As trial_balanceRow
            Return CType(NewRow(), trial_balanceRow)
        End Function
        Public Sub Addtrial_balanceRow(ByVal row As trial_balanceRow)
            Rows.Add(row)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New trial_balanceRow(builder)
        End Function
    End Class

    Public Class trial_balanceRow
        Inherits TypedRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public Property group As String
            Get
                Return GetValue(Of String)("group")
            End Get
            Set(ByVal value As String)
                Me("group") = value
            End Set
        End Property
        Public Property head As String
            Get
                Return GetValue(Of String)("head")
            End Get
            Set(ByVal value As String)
                Me("head") = value
            End Set
        End Property
        Public Property debit As Decimal
            Get
                Return GetValue(Of Decimal)("debit")
            End Get
            Set(ByVal value As Decimal)
                Me("debit") = value
            End Set
        End Property
        Public Property credit As Decimal
            Get
                Return GetValue(Of Decimal)("credit")
            End Get
            Set(ByVal value As Decimal)
                Me("credit") = value
            End Set
        End Property
    End Class

    ''' <summary>Two-sided statement: expense side (expence, eamount, echild), income side (Income, iamount, ichild).</summary>
    Public Class profit_lossDataTable
        Inherits TypedTable(Of profit_lossRow)
        Public Sub New()
            ' The six names must be exactly the ones TwoSidedRow reads, because profit_lossRow has
            ' no properties of its own. Renaming one here makes its property throw
            ' ArgumentException.
            MyBase.New("profit_loss", "echild", GetType(String), "expence", GetType(String), "eamount", GetType(Decimal), "ichild", GetType(String), "Income", GetType(String), "iamount", GetType(Decimal))
        End Sub
        Public Function Newprofit_lossRow() As profit_lossRow
            Return CType(NewRow(), profit_lossRow)
        End Function
        Public Sub Addprofit_lossRow(ByVal row As profit_lossRow)
            Rows.Add(row)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New profit_lossRow(builder)
        End Function
    End Class

    ''' <summary>The two sides that profit_loss and Balance_sheet rows share: expence ... and Income ...</summary>
    Public MustInherit Class TwoSidedRow
        Inherits TypedRow
        ''' <summary>
        ''' Shared by profit_lossRow and Balance_sheetRow. Each getter reads by column name, so it
        ''' works for any table that carries these six columns.
        ''' </summary>
        Protected Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public Property echild As String
            Get
                Return GetValue(Of String)("echild")
            End Get
            Set(ByVal value As String)
                Me("echild") = value
            End Set
        End Property
        Public Property expence As String
            Get
                Return GetValue(Of String)("expence")
            End Get
            Set(ByVal value As String)
                Me("expence") = value
            End Set
        End Property
        ''' <summary>
        ''' eamount and iamount are independent. One row can carry an amount on each side at once,
        ''' and a side left unset throws on read rather than giving 0.
        ''' </summary>
        Public Property eamount As Decimal
            Get
                Return GetValue(Of Decimal)("eamount")
            End Get
            Set(ByVal value As Decimal)
                Me("eamount") = value
            End Set
        End Property
        Public Property ichild As String
            Get
                Return GetValue(Of String)("ichild")
            End Get
            Set(ByVal value As String)
                Me("ichild") = value
            End Set
        End Property
        Public Property Income As String
            Get
                Return GetValue(Of String)("Income")
            End Get
            Set(ByVal value As String)
                Me("Income") = value
            End Set
        End Property
        Public Property iamount As Decimal
            Get
                Return GetValue(Of Decimal)("iamount")
            End Get
            Set(ByVal value As Decimal)
                Me("iamount") = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Adds nothing to TwoSidedRow. It serves as the distinct row type that profit_loss's
    ''' NewRowFromBuilder returns and GetRowType reports.
    ''' </summary>
    Public Class profit_lossRow
        Inherits TwoSidedRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    ''' <summary>Same two sides as profit_loss: liabilities (expence ...) and assets (Income ...).</summary>
    Public Class Balance_sheetDataTable
        Inherits TypedTable(Of Balance_sheetRow)
        Public Sub New()
            ' Same six columns, in the same order, as profit_loss. That is what lets
            ' Balance_sheetRow take all its properties from TwoSidedRow.
            MyBase.New("Balance_sheet", "echild", GetType(String), "expence", GetType(String), "eamount", GetType(Decimal), "ichild", GetType(String), "Income", GetType(String), "iamount", GetType(Decimal))
        End Sub
        Public Function NewBalance_sheetRow() As Balance_sheetRow
            Return CType(NewRow(), Balance_sheetRow)
        End Function
        Public Sub AddBalance_sheetRow(ByVal row As Balance_sheetRow)
            Rows.Add(row)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New Balance_sheetRow(builder)
        End Function
    End Class

    Public Class Balance_sheetRow
        Inherits TwoSidedRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    ''' <summary>
    ''' One row per month, with its debit, credit and closing balance.
    ''' </summary>
    Public Class Monthwise_repoDataTable
        Inherits TypedTable(Of Monthwise_repoRow)
        Public Sub New()
            ' Five columns. month is a String, not a Date, so any sort or comparison on it works
            ' by text rather than by calendar.
            MyBase.New("Monthwise_repo", "month", GetType(String), "debit", GetType(Decimal), "credit", GetType(Decimal), "closing_balance", GetType(Decimal), "type", GetType(String))
        End Sub
        Public Function NewMonthwise_repoRow() As Monthwise_repoRow
            Return CType(NewRow(), Monthwise_repoRow)
        End Function
        Public Sub AddMonthwise_repoRow(ByVal row As Monthwise_repoRow)
            Rows.Add(row)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New Monthwise_repoRow(builder)
        End Function
    End Class

    Public Class Monthwise_repoRow
        Inherits TypedRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public Property month As String
            Get
                Return GetValue(Of String)("month")
            End Get
            Set(ByVal value As String)
                Me("month") = value
            End Set
        End Property
        Public Property debit As Decimal
            Get
                Return GetValue(Of Decimal)("debit")
            End Get
            Set(ByVal value As Decimal)
                Me("debit") = value
            End Set
        End Property
        Public Property credit As Decimal
            Get
                Return GetValue(Of Decimal)("credit")
            End Get
            Set(ByVal value As Decimal)
                Me("credit") = value
            End Set
        End Property
        ''' <summary>
        ''' Stored, not derived from debit and credit. It holds the value the filling code set, and
        ''' a row without it throws on read.
        ''' </summary>
        Public Property closing_balance As Decimal
            Get
                Return GetValue(Of Decimal)("closing_balance")
            End Get
            Set(ByVal value As Decimal)
                Me("closing_balance") = value
            End Set
        End Property
        Public Property type As String
            Get
                Return GetValue(Of String)("type")
            End Get
            Set(ByVal value As String)
                Me("type") = value
            End Set
        End Property
    End Class

    ''' <summary>Voucher lines: debit, and amount (the credit of a journal line).</summary>
    Public Class vraDataTable
        Inherits TypedTable(Of vraRow)
        Public Sub New()
            ' Four columns. Head and Particular are capitalised while debit and amount are not,
            ' and the properties below use the same spelling. This table has no NewvraRow method,
            ' so new lines come from NewRow, which still yields a vraRow through
            ' NewRowFromBuilder.
            MyBase.New("vra", "Head", GetType(String), "Particular", GetType(String), "debit", GetType(Decimal), "amount", GetType(Decimal))
        End Sub
        ''' <summary>
        ''' Same rules as the other Add methods: adding a row twice, or a row from another table,
        ''' throws ArgumentException.
        ''' </summary>
        Public Sub AddvraRow(ByVal row As vraRow)
            Rows.Add(row)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New vraRow(builder)
        End Function
    End Class

    Public Class vraRow
        Inherits TypedRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
        ''' <summary>
        ''' Reads column Head; a line with no head set throws here.
        ''' </summary>
        Public Property Head As String
            Get
                Return GetValue(Of String)("Head")
            End Get
            Set(ByVal value As String)
                Me("Head") = value
            End Set
        End Property
        Public Property Particular As String
            Get
                Return GetValue(Of String)("Particular")
            End Get
            Set(ByVal value As String)
                Me("Particular") = value
            End Set
        End Property
        Public Property debit As Decimal
            Get
                Return GetValue(Of Decimal)("debit")
            End Get
            Set(ByVal value As Decimal)
                Me("debit") = value
            End Set
        End Property
        Public Property amount As Decimal
            Get
                Return GetValue(Of Decimal)("amount")
            End Get
            Set(ByVal value As Decimal)
                Me("amount") = value
            End Set
        End Property
    End Class

    ''' <summary>Invoice lines of a purchase or sale, with the sales, return and VAT heads of the item.</summary>
    Public Class item_stockDataTable
        Inherits TypedTable(Of item_stockRow)
        Public Sub New()
            ' Fourteen columns. qty, rate, discount, vat_per, vat and amount are plain Decimal
            ' columns with no Expression, so the table never works out vat or amount itself; they
            ' hold whatever the invoice code stores.
            MyBase.New("item_stock", "item_name", GetType(String), "batch_no", GetType(String), "batch_date", GetType(Date), "mrp", GetType(Decimal), "lc", GetType(Decimal), "qty", GetType(Decimal), "rate", GetType(Decimal), "discount", GetType(Decimal), "vat_per", GetType(Decimal), "vat", GetType(Decimal), "amount", GetType(Decimal), "vat_head", GetType(String), "invoice_head", GetType(String), "invoiceret_head", GetType(String))
        End Sub
        Public Function Newitem_stockRow() As item_stockRow
            Return CType(NewRow(), item_stockRow)
        End Function
        Public Sub Additem_stockRow(ByVal row As item_stockRow)
            Rows.Add(row)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New item_stockRow(builder)
        End Function
    End Class

    Public Class item_stockRow
        Inherits TypedRow
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
        Public Property item_name As String
            Get
                Return GetValue(Of String)("item_name")
            End Get
            Set(ByVal value As String)
                Me("item_name") = value
            End Set
        End Property
        Public Property batch_no As String
            Get
                ' NullValue (Empty): a line typed without a batch reads "", which the saves store as "Null".
                If IsNull("batch_no") Then Return ""
                Return GetValue(Of String)("batch_no")
            End Get
            Set(ByVal value As String)
                Me("batch_no") = value
            End Set
        End Property
        ''' <summary>
        ''' No empty fallback here, unlike batch_no. A line stored without a batch date throws
        ''' StrongTypingException on this read.
        ''' </summary>
        Public Property batch_date As Date
            Get
                Return GetValue(Of Date)("batch_date")
            End Get
            Set(ByVal value As Date)
                Me("batch_date") = value
            End Set
        End Property
        Public Property mrp As Decimal
            Get
                Return GetValue(Of Decimal)("mrp")
            End Get
            Set(ByVal value As Decimal)
                Me("mrp") = value
            End Set
        End Property
        Public Property lc As Decimal
            Get
                Return GetValue(Of Decimal)("lc")
            End Get
            Set(ByVal value As Decimal)
                Me("lc") = value
            End Set
        End Property
        ''' <summary>
        ''' Decimal, so fractional quantities are kept as given.
        ''' </summary>
        Public Property qty As Decimal
            Get
                Return GetValue(Of Decimal)("qty")
            End Get
            Set(ByVal value As Decimal)
                Me("qty") = value
            End Set
        End Property
        Public Property rate As Decimal
            Get
                Return GetValue(Of Decimal)("rate")
            End Get
            Set(ByVal value As Decimal)
                Me("rate") = value
            End Set
        End Property
        Public Property discount As Decimal
            Get
                Return GetValue(Of Decimal)("discount")
            End Get
            Set(ByVal value As Decimal)
                Me("discount") = value
            End Set
        End Property
        Public Property vat_per As Decimal
            Get
                Return GetValue(Of Decimal)("vat_per")
            End Get
            Set(ByVal value As Decimal)
                Me("vat_per") = value
            End Set
        End Property
        Public Property vat As Decimal
            Get
                Return GetValue(Of Decimal)("vat")
            End Get
            Set(ByVal value As Decimal)
                Me("vat") = value
            End Set
        End Property
        ''' <summary>
        ''' amount is stored as set and is not computed from qty, rate, discount and vat.
        ''' </summary>
        Public Property amount As Decimal
            Get
                Return GetValue(Of Decimal)("amount")
            End Get
            Set(ByVal value As Decimal)
                Me("amount") = value
            End Set
        End Property
        ''' <summary>
        ''' vat_head, invoice_head and invoiceret_head hold head names as text. A line with any of
        ''' them unset throws on read, since only batch_no has a fallback.
        ''' </summary>
        Public Property vat_head As String
            Get
                Return GetValue(Of String)("vat_head")
            End Get
            Set(ByVal value As String)
                Me("vat_head") = value
            End Set
        End Property
        Public Property invoice_head As String
            Get
                Return GetValue(Of String)("invoice_head")
            End Get
            Set(ByVal value As String)
                Me("invoice_head") = value
            End Set
        End Property
        Public Property invoiceret_head As String
            Get
                Return GetValue(Of String)("invoiceret_head")
            End Get
            Set(ByVal value As String)
                Me("invoiceret_head") = value
            End Set
        End Property
    End Class
End Class
