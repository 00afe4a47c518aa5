' Stands in for System.Data.OleDb with the Jet 4.0 provider (Mono has no OleDb): the same classes over
' Mono.Data.Sqlite. The Data Source of the Jet connection string is an SQLite file; the Jet password
' and encryption keys are ignored. The Jet SQL the program writes is taken as it is (see JetSql),
' stored queries are read from the database's stored_queries table, dates are stored as OLE
' Automation day numbers and Yes/No values as -1/0.
Imports System.Data.Common
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Double] = 5
        [Date] = 7
        [Decimal] = 14
        [Char] = 129
    End Enum

    Public NotInheritable Class OleDbException
        Inherits DbException
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class OleDbConnection
        Implements IDisposable
        Public Property ConnectionString As String
        Friend Sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>The Data Source of a Jet connection string, with the code's \ separators made this platform's.</summary>
        Friend Shared Function DataSource(ByVal connectionString As String) As String
            For Each part As String In connectionString.Split(";"c)
                Dim kv() As String = part.Split(New Char() {"="c}, 2)
                If kv.Length = 2 AndAlso kv(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Return kv(1).Trim().Replace("\"c, IO.Path.DirectorySeparatorChar)
                End If
            Next
            Return ""
        End Function

        Public Sub Open()
            Try
                Sqlite = New SqliteConnection("Data Source=" & DataSource(ConnectionString) & ";FailIfMissing=True")
                Sqlite.Open()
            Catch ex As SqliteException
                Sqlite = Nothing
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property OleDbType As OleDbType
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Overloads Function Add(ByVal name As String, ByVal type As OleDbType) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = name, .OleDbType = type}
            Add(p)
            Return p
        End Function
        Public Overloads Function Add(ByVal name As String, ByVal type As OleDbType, ByVal size As Integer) As OleDbParameter
            Return Add(name, type)
        End Function
        Public Overloads Function Add(ByVal name As String, ByVal type As OleDbType, ByVal size As Integer, ByVal sourceColumn As String) As OleDbParameter
            Return Add(name, type)
        End Function
        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = name, .Value = value}
            If TypeOf value Is Date Then p.OleDbType = OleDbType.Date
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Public Property CommandText As String
        Public Property CommandType As CommandType = CommandType.Text
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        ''' <summary>
        ''' Runs the statement and reads all its rows at once, so no statement stays open on the file
        ''' (the code leaves readers open while it writes through other connections).
        ''' </summary>
        Public Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            Dim result As OleDbDataReader
            Try
                Using cmd As SqliteCommand = Build(), r As SqliteDataReader = cmd.ExecuteReader()
                    result = New OleDbDataReader(r)
                End Using
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
            If (behavior And CommandBehavior.CloseConnection) <> 0 Then Connection.Close()
            Return result
        End Function

        Public Function ExecuteNonQuery() As Integer
            Try
                Using cmd As SqliteCommand = Build()
                    Return cmd.ExecuteNonQuery()
                End Using
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Private Function Build() As SqliteCommand
            Dim sql As String = CommandText
            If CommandType = CommandType.StoredProcedure Then
                Using q As New SqliteCommand("select sql from stored_queries where name = @name", Connection.Sqlite)
                    q.Parameters.Add(New SqliteParameter("@name", CommandText))
                    sql = TryCast(q.ExecuteScalar(), String)
                End Using
                If sql Is Nothing Then Throw New OleDbException("No stored query " & CommandText, Nothing)
            End If
            sql = JetSql.Translate(sql)
            Dim cmd As New SqliteCommand(sql, Connection.Sqlite)
            ' OLE DB binds by position: to the ? marks in order, or to a stored query's @names in the
            ' order they first appear.
            Dim names As New List(Of String)
            For Each m As Match In Regex.Matches(Regex.Replace(sql, "'(?:[^']|'')*'", ""), "@\w+")
                If Not names.Contains(m.Value) Then names.Add(m.Value)
            Next
            For i As Integer = 0 To Parameters.Count - 1
                Dim p As New SqliteParameter()
                If i < names.Count Then p.ParameterName = names(i)
                p.Value = JetSql.ToStored(Parameters(i).Value, Parameters(i).OleDbType)
                cmd.Parameters.Add(p)
            Next
            Return cmd
        End Function
    End Class

    ''' <summary>All rows of a result, read when the command ran.</summary>
    Public Class OleDbDataReader
        Private ReadOnly names As New List(Of String)
        Private ReadOnly types As New List(Of Type)
        Private ReadOnly rows As New List(Of Object())
        Private index As Integer = -1

        Friend Sub New(ByVal r As SqliteDataReader)
            For i As Integer = 0 To r.FieldCount - 1
                names.Add(r.GetName(i))
            Next
            While r.Read()
                Dim row(r.FieldCount - 1) As Object
                For i As Integer = 0 To r.FieldCount - 1
                    row(i) = JetSql.FromStored(r, i)
                Next
                rows.Add(row)
            End While
            ' A column's type is its declared one (dates for OADATE); an expression column takes the
            ' type of its values, Double where whole and fractional numbers mix.
            For i As Integer = 0 To r.FieldCount - 1
                Dim t As Type = Nothing
                If JetSql.IsDateColumn(r, i) Then
                    t = GetType(Date)
                ElseIf r.GetDataTypeName(i) <> "" Then
                    t = r.GetFieldType(i)
                Else
                    For Each row As Object() In rows
                        If Not IsDBNull(row(i)) AndAlso (t Is Nothing OrElse TypeOf row(i) Is Double) Then t = row(i).GetType()
                    Next
                End If
                types.Add(If(t, GetType(Object)))
            Next
        End Sub

        Public Function Read() As Boolean
            index += 1
            Return index < rows.Count
        End Function

        Default Public ReadOnly Property Item(ByVal i As Integer) As Object
            Get
                Return rows(index)(i)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return rows(index)(GetOrdinal(name))
            End Get
        End Property

        Public Function GetOrdinal(ByVal name As String) As Integer
            Dim i As Integer = names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then Throw New IndexOutOfRangeException(name)
            Return i
        End Function

        Public ReadOnly Property FieldCount As Integer
            Get
                Return names.Count
            End Get
        End Property

        Public Function GetName(ByVal i As Integer) As String
            Return names(i)
        End Function

        Public Function GetFieldType(ByVal i As Integer) As Type
            Return types(i)
        End Function

        Public Function GetValue(ByVal i As Integer) As Object
            Return rows(index)(i)
        End Function

        Public Function GetString(ByVal i As Integer) As String
            Return CStr(rows(index)(i))
        End Function

        Public Sub Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly command As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            command = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        ''' <summary>Adds the rows (accepted, as Fill does) to the table named srcTable in dataSet, making the table and its columns when missing.</summary>
        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            If Not dataSet.Tables.Contains(srcTable) Then dataSet.Tables.Add(srcTable)
            Return Fill(dataSet.Tables(srcTable))
        End Function

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim r As OleDbDataReader = command.ExecuteReader(CommandBehavior.Default)
            For i As Integer = 0 To r.FieldCount - 1
                If Not dataTable.Columns.Contains(r.GetName(i)) Then dataTable.Columns.Add(r.GetName(i), r.GetFieldType(i))
            Next
            Dim n As Integer = 0
            While r.Read()
                Dim row As DataRow = dataTable.NewRow()
                For i As Integer = 0 To r.FieldCount - 1
                    row(r.GetName(i)) = r.GetValue(i)
                Next
                dataTable.Rows.Add(row)
                row.AcceptChanges()
                n += 1
            End While
            Return n
        End Function
    End Class

    ''' <summary>What Jet does that SQLite doesn't, applied to the program's SQL and values.</summary>
    Friend NotInheritable Class JetSql
        ''' <summary>
        ''' Outside quoted literals: "delete * from" and "delete all * from" become "delete from",
        ''' True/False become -1/0, and #date# literals (Jet reads them month first, m/d/yyyy) become
        ''' OLE Automation day numbers.
        ''' </summary>
        Shared Function Translate(ByVal sql As String) As String
            Dim parts() As String = Regex.Split(sql, "('(?:[^']|'')*')")
            For i As Integer = 0 To parts.Length - 1 Step 2
                Dim p As String = parts(i)
                p = Regex.Replace(p, "\bdelete\s+(all\s+)?\*\s+from\b", "delete from", RegexOptions.IgnoreCase)
                p = Regex.Replace(p, "\btrue\b", "-1", RegexOptions.IgnoreCase)
                p = Regex.Replace(p, "\bfalse\b", "0", RegexOptions.IgnoreCase)
                p = Regex.Replace(p, "#([^#]+)#", Function(m) Date.Parse(m.Groups(1).Value, CultureInfo.InvariantCulture).ToOADate().ToString(CultureInfo.InvariantCulture))
                parts(i) = p
            Next
            Return String.Concat(parts)
        End Function

        ''' <summary>A value as it is stored: dates as day numbers, Yes/No as -1/0.</summary>
        Shared Function ToStored(ByVal value As Object, ByVal type As OleDbType) As Object
            If value Is Nothing OrElse IsDBNull(value) Then Return DBNull.Value
            If type = OleDbType.Date AndAlso TypeOf value Is String Then value = CDate(value)
            If TypeOf value Is Date Then Return CDate(value).ToOADate()
            If TypeOf value Is Boolean Then Return If(CBool(value), -1, 0)
            If TypeOf value Is Decimal Then Return CDbl(value)
            Return value
        End Function

        Shared Function IsDateColumn(ByVal r As SqliteDataReader, ByVal i As Integer) As Boolean
            Return String.Equals(r.GetDataTypeName(i), "OADATE", StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>A stored value as the program reads it: OADATE columns give dates.</summary>
        Shared Function FromStored(ByVal r As SqliteDataReader, ByVal i As Integer) As Object
            If r.IsDBNull(i) Then Return DBNull.Value
            Dim v As Object = r.GetValue(i)
            If IsDateColumn(r, i) Then
                If TypeOf v Is String Then Return CDate(v)
                Return Date.FromOADate(Convert.ToDouble(v))
            End If
            Return v
        End Function
    End Class

End Namespace
