' Stand-in for System.Data.OleDb with the Access (ACE) provider, which Mono does not implement.
' Only the members the program calls: OleDbConnection, OleDbCommand, OleDbDataAdapter,
' OleDbDataReader, OleDbParameter(Collection) and OleDbType. The connection's Data Source file
' (SAData.accdb) is a SQLite database, reached through Mono.Data.Sqlite; AccessSql turns each
' statement into SQLite's first. Results are read whole and typed as Access gives them: whole
' numbers as Integer (Long where too big), text holding a stored date as Date; columns are named
' as Access names them (SQLite's OptionsID:1 for a column met twice in a join is OptionsID). A
' statement that fails is written to stderr with SQLite's message, then thrown, as the program's
' helpers swallow errors.
Imports System.Data.Common
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Integer] = 3
        [Variant] = 12
        [Char] = 129
        VarChar = 200
    End Enum

    Public Class OleDbConnection
        Inherits DbConnection
        Friend Inner As SqliteConnection
        Public Overrides Property ConnectionString As String = ""

        Public Sub New()
        End Sub
        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ' Data Source="C:\dir\SAData.accdb" gives C:/dir/SAData.accdb.
        Public Overrides ReadOnly Property DataSource As String
            Get
                Dim m = Regex.Match(ConnectionString, "Data Source\s*=\s*(""[^""]*""|[^;]*)", RegexOptions.IgnoreCase)
                Return m.Groups(1).Value.Trim().Trim(""""c).Replace("\", "/")
            End Get
        End Property
        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property
        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' Gives Nothing before the first Open, where OleDbConnection.ServerVersion throws
                ' InvalidOperationException on a closed connection.
                Return Inner?.ServerVersion
            End Get
        End Property
        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(Inner Is Nothing, ConnectionState.Closed, Inner.State)
            End Get
        End Property

        Public Overrides Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            If Not IO.File.Exists(DataSource) Then Throw New InvalidOperationException("Could not find file '" & DataSource & "'.")
            Inner = New SqliteConnection("Data Source=" & DataSource)
            Inner.Open()
        End Sub
        Public Overrides Sub Close()
            Inner?.Close()
        End Sub
        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub
        ''' <summary>
        ''' Transactions are refused here with NotSupportedException, while
        ''' OleDbConnection.BeginTransaction starts one with the Access provider.
        ''' </summary>
        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Throw New NotSupportedException()
        End Function
        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function
    End Class

    Public Class OleDbCommand
        Inherits DbCommand
        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource
        Protected Overrides Property DbTransaction As DbTransaction
        Public Shadows Property Connection As OleDbConnection
        Public Shadows ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub
        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return Connection
            End Get
            Set(value As DbConnection)
                Connection = DirectCast(value, OleDbConnection)
            End Set
        End Property
        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return Parameters
            End Get
        End Property
        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function
        Public Overrides Sub Cancel()
        End Sub
        Public Overrides Sub Prepare()
        End Sub

        Public Overrides Function ExecuteNonQuery() As Integer
            Return CInt(Run(AccessSql.Translate(CommandText), Function(c) c.ExecuteNonQuery()))
        End Function
        Public Overrides Function ExecuteScalar() As Object
            Dim r = ExecuteReader()
            Return If(r.Read() AndAlso r.FieldCount > 0, r.GetValue(0), Nothing)
        End Function
        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return DirectCast(ExecuteDbDataReader(CommandBehavior.KeyInfo), OleDbDataReader)
        End Function

        ' A crosstab runs as a row query and a cell query; the cells are spread over columns named
        ' after the pivot values, in sorted order. The schema table (slow in SQLite) is read for
        ' KeyInfo only, as ExecuteReader() asks; Fill does not.
        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Dim rowSql As String = Nothing, cellSql As String = Nothing, keys As Integer
            If Not AccessSql.SplitCrosstab(CommandText, rowSql, cellSql, keys) Then Return Load(AccessSql.Translate(CommandText), (behavior And CommandBehavior.KeyInfo) <> 0)
            Dim rows = Load(AccessSql.Translate(rowSql), False), cells = Load(AccessSql.Translate(cellSql), False)
            Dim fixedCols = rows.Names.Count - keys
            Dim key = Function(v() As Object, start As Integer) String.Join(ChrW(1), v.Skip(start).Take(keys).Select(Function(x) If(IsDBNull(x), ChrW(0), AccessSql.ToText(x))))
            Dim heads = cells.Rows.Select(Function(c) c(keys)).Distinct(New PivotOrder()).OrderBy(Function(h) h, New PivotOrder()).ToList()
            Dim names = rows.Names.Take(fixedCols).Concat(heads.Select(Function(h) If(IsDBNull(h), "<>", AccessSql.ToText(h)))).ToList()
            Dim at As New Dictionary(Of String, Object())
            Dim outRows As New List(Of Object())
            For Each r In rows.Rows
                Dim o(names.Count - 1) As Object
                For i = 0 To o.Length - 1 : o(i) = If(i < fixedCols, r(i), DBNull.Value) : Next
                at(key(r, fixedCols)) = o : outRows.Add(o)
            Next
            Dim cmp As New PivotOrder()
            For Each c In cells.Rows
                Dim o As Object() = Nothing
                If at.TryGetValue(key(c, 0), o) Then o(fixedCols + heads.FindIndex(Function(h) cmp.Equals(h, c(keys)))) = c(keys + 1)
            Next
            Return New OleDbDataReader(names, outRows, Nothing, Nothing)
        End Function

        Private Function Load(sql As String, withSchema As Boolean) As OleDbDataReader
            Return DirectCast(Run(sql, Function(c)
                                           Using r = c.ExecuteReader()
                                               Dim names As New List(Of String), declared As New List(Of Type), rows As New List(Of Object())
                                               For i = 0 To r.FieldCount - 1 : names.Add(Regex.Replace(r.GetName(i), ":\d+$", "")) : declared.Add(r.GetFieldType(i)) : Next
                                               Dim schema = If(withSchema, r.GetSchemaTable(), Nothing)
                                               While r.Read()
                                                   Dim v(r.FieldCount - 1) As Object
                                                   r.GetValues(v) : rows.Add(v)
                                               End While
                                               Return New OleDbDataReader(names, rows, declared, schema)
                                           End Using
                                       End Function), OleDbDataReader)
        End Function

        ' Runs one SQLite command with the ? parameters in order; dates go in as stored text and
        ' Booleans as 1/0. A failure is reported on stderr and thrown.
        Private Function Run(sql As String, work As Func(Of SqliteCommand, Object)) As Object
            Try
                If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then Throw New InvalidOperationException("ExecuteReader requires an open and available Connection.")
                Using c As New SqliteCommand(sql, Connection.Inner)
                    For Each p As OleDbParameter In Parameters
                        Dim v = If(p.Value, DBNull.Value)
                        If TypeOf v Is DateTime Then v = AccessSql.ToStored(CDate(v))
                        If TypeOf v Is Boolean Then v = If(CBool(v), 1, 0)
                        c.Parameters.Add(New SqliteParameter With {.Value = v})
                    Next
                    Return work(c)
                End Using
            Catch ex As Exception
                Dim msg = Regex.Replace(ex.Message, "^SQLite error\s*|\s+", " ").Trim()
                Console.Error.WriteLine("OleDb stand-in: " & msg & vbLf & "  Access SQL: " & CommandText & vbLf & "  SQLite SQL: " & sql)
                ' Failures reach callers as InvalidOperationException wrapping the SQLite error.
                ' System.Data.OleDb throws OleDbException, so a Catch written for OleDbException
                ' does not see them here.
                Throw New InvalidOperationException(msg, ex)
            End Try
        End Function

        ' Pivot headings sort as Access sorts them: Null first, then values (one type per column), text
        ' without case.
        Private Class PivotOrder
            Implements IComparer(Of Object), IEqualityComparer(Of Object)
            Public Function Compare(x As Object, y As Object) As Integer Implements IComparer(Of Object).Compare
                Dim rank = Function(v As Object) If(IsDBNull(v), 0, If(TypeOf v Is String, 2, 1))
                If rank(x) <> rank(y) OrElse rank(x) = 0 Then Return rank(x) - rank(y)
                If rank(x) = 1 Then Return Comparer.Default.Compare(x, y)
                Return String.Compare(CStr(x), CStr(y), StringComparison.OrdinalIgnoreCase)
            End Function
            Public Shadows Function Equals(x As Object, y As Object) As Boolean Implements IEqualityComparer(Of Object).Equals
                Return Compare(x, y) = 0
            End Function
            Public Shadows Function GetHashCode(v As Object) As Integer Implements IEqualityComparer(Of Object).GetHashCode
                Return If(TypeOf v Is String, CStr(v).ToUpperInvariant().GetHashCode(), v.GetHashCode())
            End Function
        End Class
    End Class

    Public Class OleDbDataAdapter
        Inherits DbDataAdapter
        Public Sub New()
        End Sub
        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub
        Public Sub New(selectCommandText As String, selectConnectionString As String)
            Me.New(selectCommandText, New OleDbConnection(selectConnectionString))
        End Sub
        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return DirectCast(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property
        Public Shadows Property InsertCommand As OleDbCommand
            Get
                Return DirectCast(MyBase.InsertCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.InsertCommand = value
            End Set
        End Property
        Public Shadows Property UpdateCommand As OleDbCommand
            Get
                Return DirectCast(MyBase.UpdateCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property
    End Class

    ' A result read whole. Column types follow the values: whole numbers Integer (Long when one is
    ' too big), whole and decimal numbers Double, text that is all stored dates Date; a column with
    ' no values keeps its declared type.
    Public Class OleDbDataReader
        Inherits DbDataReader
        Friend ReadOnly Names As List(Of String), Rows As List(Of Object())
        Private ReadOnly types As New List(Of Type), schema As DataTable
        Private pos As Integer = -1, closed As Boolean

        Friend Sub New(names As List(Of String), rows As List(Of Object()), declared As List(Of Type), schema As DataTable)
            Me.Names = names : Me.Rows = rows : Me.schema = schema
            For i = 0 To names.Count - 1
                Dim c = i
                Dim vals = rows.Select(Function(r) r(c)).Where(Function(v) Not Convert.IsDBNull(v)).ToList()
                Dim isInt = Function(v As Object) TypeOf v Is Long OrElse TypeOf v Is Integer
                Dim t As Type
                If vals.Count = 0 Then
                    t = If(declared Is Nothing, GetType(String), declared(i))
                    If t Is GetType(Long) Then t = GetType(Integer)
                ElseIf vals.All(isInt) Then
                    t = If(vals.All(Function(v) CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue), GetType(Integer), GetType(Long))
                ElseIf vals.All(Function(v) isInt(v) OrElse TypeOf v Is Double) Then
                    t = GetType(Double)
                ElseIf vals.All(Function(v) AccessSql.IsStoredDate(v)) Then
                    t = GetType(DateTime)
                Else
                    t = vals(0).GetType()
                    If vals.Any(Function(v) v.GetType() IsNot t) Then t = GetType(Object)
                End If
                types.Add(t)
                For Each r In rows
                    If Not Convert.IsDBNull(r(i)) AndAlso t IsNot GetType(Object) AndAlso r(i).GetType() IsNot t Then
                        r(i) = If(t Is GetType(DateTime), DateTime.ParseExact(CStr(r(i)), "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture), Convert.ChangeType(r(i), t, CultureInfo.InvariantCulture))
                    End If
                Next
                If schema IsNot Nothing AndAlso i < schema.Rows.Count Then schema.Rows(i)("DataType") = t
            Next
        End Sub

        ''' <summary>
        ''' Gives Nothing unless the reader was loaded with KeyInfo. That leaves Fill's readers and
        ''' crosstab readers without one, while OleDbDataReader returns a schema table for a result
        ''' that has columns.
        ''' </summary>
        Public Overrides Function GetSchemaTable() As DataTable
            Return schema
        End Function
        Public Overrides Function Read() As Boolean
            pos += 1
            Return pos < Rows.Count
        End Function
        Public Overrides Function NextResult() As Boolean
            Return False
        End Function
        ''' <summary>
        ''' Close only sets the flag, so Read and the getters keep working afterwards.
        ''' OleDbDataReader throws InvalidOperationException once it is closed.
        ''' </summary>
        Public Overrides Sub Close()
            closed = True
        End Sub
        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return closed
            End Get
        End Property
        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return Rows.Count > 0
            End Get
        End Property
        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return Names.Count
            End Get
        End Property
        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property
        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return -1
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property
        Public Overrides Function GetName(ordinal As Integer) As String
            Return Names(ordinal)
        End Function
        Public Overrides Function GetOrdinal(name As String) As Integer
            ' An unknown name gives -1 here, and Item(name) then fails inside the row list.
            ' OleDbDataReader.GetOrdinal throws IndexOutOfRangeException instead.
            Return Names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
        End Function
        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Return types(ordinal)
        End Function
        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            Return types(ordinal).Name
        End Function
        Public Overrides Function GetValue(ordinal As Integer) As Object
            Return Rows(pos)(ordinal)
        End Function
        Public Overrides Function GetValues(values() As Object) As Integer
            Dim n = Math.Min(values.Length, Names.Count)
            Array.Copy(Rows(pos), values, n)
            Return n
        End Function
        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return Convert.IsDBNull(GetValue(ordinal))
        End Function
        ''' <summary>
        ''' These typed getters convert with VB's conversion functions, so GetString on a number or
        ''' GetInt32 on numeric text succeeds. OleDbDataReader throws InvalidCastException when the
        ''' column's type does not match.
        ''' </summary>
        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return CBool(GetValue(ordinal))
        End Function
        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return CByte(GetValue(ordinal))
        End Function
        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return CChar(GetValue(ordinal))
        End Function
        Public Overrides Function GetDateTime(ordinal As Integer) As DateTime
            Return CDate(GetValue(ordinal))
        End Function
        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return CDec(GetValue(ordinal))
        End Function
        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return CDbl(GetValue(ordinal))
        End Function
        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return CSng(GetValue(ordinal))
        End Function
        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return DirectCast(GetValue(ordinal), Guid)
        End Function
        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return CShort(GetValue(ordinal))
        End Function
        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return CInt(GetValue(ordinal))
        End Function
        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return CLng(GetValue(ordinal))
        End Function
        Public Overrides Function GetString(ordinal As Integer) As String
            Return CStr(GetValue(ordinal))
        End Function
        ''' <summary>
        ''' Both chunked reads throw NotSupportedException here, where OleDbDataReader copies the
        ''' bytes or characters of the field.
        ''' </summary>
        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer() As Byte, bufferOffset As Integer, length As Integer) As Long
            Throw New NotSupportedException()
        End Function
        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer() As Char, bufferOffset As Integer, length As Integer) As Long
            Throw New NotSupportedException()
        End Function
        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function
    End Class

    Public Class OleDbParameter
        Inherits DbParameter
        Public Overrides Property DbType As DbType = DbType.Object
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object
        Public Overrides Sub ResetDbType()
            DbType = DbType.Object
        End Sub
    End Class

    ' Parameters bind by position, in the order they were added; their names are not used.
    Public Class OleDbParameterCollection
        Inherits DbParameterCollection
        Private ReadOnly items As New List(Of DbParameter)

        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Return Add(New OleDbParameter With {.ParameterName = parameterName, .Value = value})
        End Function
        ''' <summary>
        ''' The oleDbType argument is ignored and the parameter keeps DbType Object, whereas the
        ''' library's overload sets the parameter's OleDbType.
        ''' </summary>
        Public Overloads Function Add(parameterName As String, oleDbType As OleDbType, Optional size As Integer = 0, Optional sourceColumn As String = "") As OleDbParameter
            Return Add(New OleDbParameter With {.ParameterName = parameterName, .Size = size, .SourceColumn = sourceColumn})
        End Function
        Public Overloads Function Add(value As OleDbParameter) As OleDbParameter
            items.Add(value)
            Return value
        End Function

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property
        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return items
            End Get
        End Property
        Public Overloads Overrides Function Add(value As Object) As Integer
            items.Add(DirectCast(value, DbParameter))
            Return items.Count - 1
        End Function
        Public Overrides Sub AddRange(values As Array)
            For Each v In values : Add(v) : Next
        End Sub
        Public Overrides Sub Clear()
            items.Clear()
        End Sub
        Public Overloads Overrides Function Contains(value As Object) As Boolean
            Return items.Contains(TryCast(value, DbParameter))
        End Function
        Public Overloads Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function
        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(items, ICollection).CopyTo(array, index)
        End Sub
        Public Overrides Function GetEnumerator() As IEnumerator
            Return items.GetEnumerator()
        End Function
        Protected Overloads Overrides Function GetParameter(index As Integer) As DbParameter
            Return items(index)
        End Function
        Protected Overloads Overrides Function GetParameter(parameterName As String) As DbParameter
            Return items(IndexOf(parameterName))
        End Function
        Public Overloads Overrides Function IndexOf(value As Object) As Integer
            Return items.IndexOf(TryCast(value, DbParameter))
        End Function
        Public Overloads Overrides Function IndexOf(parameterName As String) As Integer
            Return items.FindIndex(Function(p) p.ParameterName = parameterName)
        End Function
        Public Overrides Sub Insert(index As Integer, value As Object)
            items.Insert(index, DirectCast(value, DbParameter))
        End Sub
        Public Overrides Sub Remove(value As Object)
            items.Remove(TryCast(value, DbParameter))
        End Sub
        Public Overloads Overrides Sub RemoveAt(index As Integer)
            items.RemoveAt(index)
        End Sub
        Public Overloads Overrides Sub RemoveAt(parameterName As String)
            items.RemoveAt(IndexOf(parameterName))
        End Sub
        Protected Overloads Overrides Sub SetParameter(index As Integer, value As DbParameter)
            items(index) = value
        End Sub
        Protected Overloads Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            items(IndexOf(parameterName)) = value
        End Sub
    End Class

End Namespace
