' Stands in for the ADODB library (ActiveX Data Objects): Connection and Recordset over the OleDb
' stand-in. A recordset opened on "select * from <table> ..." holds the rows; Update and UpdateBatch
' write the changed fields back to the table.
Imports System.Data.OleDb
Imports System.Text.RegularExpressions

Namespace Global.ADODB

    Public Enum CursorTypeEnum
        adOpenDynamic = 2
    End Enum

    Public Enum LockTypeEnum
        adLockPessimistic = 2
    End Enum

    Public Enum AffectEnum
        adAffectAll = 3
    End Enum

    Public Class Connection
        Public Property ConnectionString As String
        Friend Db As OleDbConnection

        Public Sub Open()
            Db = New OleDbConnection(ConnectionString)
            Db.Open()
        End Sub

        Public Sub Close()
            Db.Close()
        End Sub
    End Class

    Public Class Field
        Private ReadOnly row As Func(Of DataRow)
        Private ReadOnly name As String

        Friend Sub New(ByVal row As Func(Of DataRow), ByVal name As String)
            Me.row = row
            Me.name = name
        End Sub

        Public Property Value As Object
            Get
                Return row()(name)
            End Get
            Set(ByVal v As Object)
                row()(name) = If(v, DBNull.Value)
            End Set
        End Property
    End Class

    Public Class Fields
        Private ReadOnly row As Func(Of DataRow)

        Friend Sub New(ByVal row As Func(Of DataRow))
            Me.row = row
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As Field
            Get
                Return New Field(row, name)
            End Get
        End Property
    End Class

    Public Class Recordset
        Private table As DataTable
        Private tableName As String
        Private connection As Connection
        Private position As Integer

        Public ReadOnly Property Fields As New Fields(Function() table.Rows(position))

        ''' <summary>Reads the rows of source, a "select * from" query, together with each row's rowid.</summary>
        Public Sub Open(ByVal source As String, ByVal activeConnection As Connection, ByVal cursorType As CursorTypeEnum, ByVal lockType As LockTypeEnum)
            ' cursorType and lockType are ignored, so no row is locked while it is edited, unlike
            ' ADO's pessimistic lock. Only a source beginning "select * from <table>" gets its
            ' table name and the row_id_ column that Save reads.
            connection = activeConnection
            tableName = Regex.Match(source, "^\s*select\s+\*\s+from\s+(\w+)", RegexOptions.IgnoreCase).Groups(1).Value
            table = New DataTable()
            Dim da As New OleDbDataAdapter(Regex.Replace(source, "^\s*select\s+\*", "select rowid as row_id_, *", RegexOptions.IgnoreCase), connection.Db)
            da.Fill(table)
            position = 0
        End Sub

        Public ReadOnly Property BOF As Boolean
            Get
                ' True only when the recordset is empty, whatever the position. In ADO, BOF marks
                ' a position before the first record.
                Return table.Rows.Count = 0
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return position >= table.Rows.Count
            End Get
        End Property

        Public Sub MoveFirst()
            position = 0
        End Sub

        Public Sub MoveNext()
            position += 1
        End Sub

        ''' <summary>Writes the current row's changed fields.</summary>
        Public Sub Update()
            Save(table.Rows(position))
        End Sub

        ''' <summary>Writes the changed fields of every row.</summary>
        Public Sub UpdateBatch(ByVal affectRecords As AffectEnum)
            For Each row As DataRow In table.Rows
                Save(row)
            Next
        End Sub

        Private Sub Save(ByVal row As DataRow)
            If row.RowState <> DataRowState.Modified Then Exit Sub
            Dim cmd As New OleDbCommand("", connection.Db)
            Dim sets As New List(Of String)
            For Each c As DataColumn In table.Columns
                If Not Equals(row(c, DataRowVersion.Original), row(c)) Then
                    sets.Add("[" & c.ColumnName & "] = ?")
                    cmd.Parameters.AddWithValue(c.ColumnName, row(c))
                End If
            Next
            If sets.Count > 0 Then
                cmd.CommandText = "update [" & tableName & "] set " & String.Join(", ", sets) & " where rowid = ?"
                cmd.Parameters.AddWithValue("row_id_", row("row_id_"))
                cmd.ExecuteNonQuery()
            End If
            row.AcceptChanges()
        End Sub

        Public Sub Close()
            table = Nothing
        End Sub
    End Class

End Namespace
