' Stand-in for ADO (ADODB, a COM library that is not here) and SQL Server behind it.
' The classes hand the program's SQL on to PostgreSQL through Npgsql, rewriting what PostgreSQL
' does not take of SQL Server's dialect; recordsets keep their rows client-side.
Imports System.Data
Imports System.Text
Imports System.Text.RegularExpressions
Imports Npgsql
Imports NpgsqlTypes

Namespace Global.ADODB

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
        adOpenDynamic = 2
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
        adLockOptimistic = 3
    End Enum

    Public Enum CursorLocationEnum
        adUseServer = 2
        adUseClient = 3
    End Enum

    Public Enum CommandTypeEnum
        adCmdText = 1
    End Enum

    Public Enum DataTypeEnum
        adDouble = 5
        adVarWChar = 202
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Class Connection
        Public CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer
        ''' <summary>
        ''' CommandTimeout is never read. Open sets Npgsql's timeout to 0, so commands wait without
        ''' limit, whereas ADO cancels a command after this many seconds.
        ''' </summary>
        Public CommandTimeout As Integer = 30
        Friend Conn As NpgsqlConnection

        Public ReadOnly Property State As Integer
            Get
                Return If(Conn IsNot Nothing AndAlso Conn.State = ConnectionState.Open, 1, 0)
            End Get
        End Property

        ''' <summary>Takes the SQLOLEDB string (Data Source, Initial Catalog, User ID, Password).</summary>
        Public Sub Open(ByVal ConnectionString As String)
            Dim b As New NpgsqlConnectionStringBuilder()
            For Each part In ConnectionString.Split(";"c)
                Dim i = part.IndexOf("="c)
                If i < 0 Then Continue For
                Dim v = part.Substring(i + 1).Trim()
                Select Case part.Substring(0, i).Trim().ToLowerInvariant()
                    ' Only these four keys are used; any others, such as Provider, are ignored. A
                    ' named instance after a backslash is dropped, so only the host name is kept.
                    Case "data source", "server" : b.Host = v.Split("\"c)(0)
                    Case "initial catalog", "database" : b.Database = v
                    Case "user id", "uid" : b.Username = v
                    Case "password", "pwd" : b.Password = v
                End Select
            Next
            b.SearchPath = "dbo"
            b.Pooling = False
            b.CommandTimeout = 0
            Conn = New NpgsqlConnection(b.ConnectionString)
            Conn.Open()
        End Sub

        Public Sub Close()
            If Conn IsNot Nothing Then Conn.Close()
        End Sub

        Public Sub Execute(ByVal CommandText As String)
            Dim sql = SqlDialect.Rewrite(CommandText)
            ' SET DATEFORMAT statements are not sent at all, so they do not change how later date
            ' strings are read, as they would in SQL Server.
            If sql = "" Then Return
            Using c As New NpgsqlCommand(sql, Conn)
                c.ExecuteNonQuery()
            End Using
        End Sub

        Friend Function Reader(ByVal sql As String, ByVal params As IEnumerable(Of Object)) As NpgsqlCommand
            Dim c As New NpgsqlCommand(sql, Conn)
            If params IsNot Nothing Then
                Dim n = 0
                For Each p In params
                    n += 1
                    c.Parameters.Add(SqlDialect.Bind("p" & n, p))
                Next
            End If
            Return c
        End Function
    End Class

    Public Class Parameter
        Public Type As DataTypeEnum
        Public Value As Object
    End Class

    Public Class Parameters
        Friend ReadOnly Items As New List(Of Parameter)
        Public Sub Append(ByVal p As Parameter)
            Items.Add(p)
        End Sub
    End Class

    Public Class Command
        Public ActiveConnection As Connection
        ''' <summary>
        ''' CommandType is never read, so every command runs as SQL text.
        ''' </summary>
        Public CommandType As CommandTypeEnum = CommandTypeEnum.adCmdText
        Public CommandText As String
        Public ReadOnly Parameters As New Parameters

        Public Function CreateParameter(ByVal Name As String, ByVal Type As DataTypeEnum, ByVal Direction As ParameterDirectionEnum, ByVal Size As Integer, ByVal Value As Object) As Parameter
            ' Name, Direction and Size are dropped. Parameters bind only by position, to the ?
            ' markers in the text, which are numbered in order.
            Return New Parameter With {.Type = Type, .Value = Value}
        End Function

        Friend Function Values() As List(Of Object)
            Dim l As New List(Of Object)
            For Each p In Parameters.Items
                ' Text goes as PostgreSQL's unknown type, so the server converts it to the column's
                ' type as SQL Server would (a date in text against a timestamp column).
                l.Add(If(p.Type = DataTypeEnum.adDouble, CObj(CDbl(p.Value)), New UntypedText(CStr(p.Value))))
            Next
            Return l
        End Function

        ''' <summary>
        ''' Returns nothing, whereas ADO's Command.Execute returns a Recordset.
        ''' </summary>
        Public Sub Execute()
            Using c = ActiveConnection.Reader(SqlDialect.Rewrite(CommandText), Values())
                c.ExecuteNonQuery()
            End Using
        End Sub
    End Class

    Friend Class UntypedText
        Public ReadOnly Text As String
        Public Sub New(ByVal t As String)
            Text = t
        End Sub
    End Class

    Public Class Field
        Implements IConvertible
        Private ReadOnly rs As Recordset
        Private ReadOnly index As Integer

        Friend Sub New(ByVal owner As Recordset, ByVal i As Integer)
            rs = owner
            index = i
        End Sub

        Public Property Value As Object
            Get
                Return rs.GetValue(index)
            End Get
            Set(ByVal v As Object)
                rs.SetValue(index, v)
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return CStr(Value)
        End Function

        Private Function Conv() As IConvertible
            Return DirectCast(Value, IConvertible)
        End Function
        Public Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
            Return Convert.GetTypeCode(Value)
        End Function
        Public Function ToBoolean(p As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
            Return CBool(Value)
        End Function
        Public Function ToChar(p As IFormatProvider) As Char Implements IConvertible.ToChar
            Return CChar(Value)
        End Function
        Public Function ToSByte(p As IFormatProvider) As SByte Implements IConvertible.ToSByte
            Return CSByte(Value)
        End Function
        Public Function ToByte(p As IFormatProvider) As Byte Implements IConvertible.ToByte
            Return CByte(Value)
        End Function
        Public Function ToInt16(p As IFormatProvider) As Short Implements IConvertible.ToInt16
            Return CShort(Value)
        End Function
        Public Function ToUInt16(p As IFormatProvider) As UShort Implements IConvertible.ToUInt16
            Return CUShort(Value)
        End Function
        Public Function ToInt32(p As IFormatProvider) As Integer Implements IConvertible.ToInt32
            Return CInt(Value)
        End Function
        Public Function ToUInt32(p As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
            Return CUInt(Value)
        End Function
        Public Function ToInt64(p As IFormatProvider) As Long Implements IConvertible.ToInt64
            Return CLng(Value)
        End Function
        Public Function ToUInt64(p As IFormatProvider) As ULong Implements IConvertible.ToUInt64
            Return CULng(Value)
        End Function
        Public Function ToSingle(p As IFormatProvider) As Single Implements IConvertible.ToSingle
            Return CSng(Value)
        End Function
        Public Function ToDouble(p As IFormatProvider) As Double Implements IConvertible.ToDouble
            Return CDbl(Value)
        End Function
        Public Function ToDecimal(p As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
            Return CDec(Value)
        End Function
        Public Function ToDateTime(p As IFormatProvider) As Date Implements IConvertible.ToDateTime
            Return CDate(Value)
        End Function
        Public Function ToString1(p As IFormatProvider) As String Implements IConvertible.ToString
            Return CStr(Value)
        End Function
        Public Function ToType(t As Type, p As IFormatProvider) As Object Implements IConvertible.ToType
            Return Conv().ToType(t, p)
        End Function
    End Class

    Public Class Fields
        Private ReadOnly rs As Recordset
        Friend Sub New(ByVal owner As Recordset)
            rs = owner
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Object) As Field
            Get
                Return New Field(rs, rs.IndexOf(index))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return rs.Names.Count
            End Get
        End Property
    End Class

    Public Class Recordset
        Friend Names As New List(Of String)
        Private types As New List(Of Type)
        Private rows As New List(Of Object())
        Private originals As New List(Of Object())
        Private pos As Integer
        Private conn As Connection
        Private sql As String
        Private isOpen As Boolean
        Private dirty As Boolean
        Public ReadOnly Fields As Fields

        Public Sub New()
            Fields = New Fields(Me)
        End Sub

        Default Public Property Item(ByVal index As Object) As Object
            Get
                Return Fields(index)
            End Get
            Set(ByVal v As Object)
                Fields(index).Value = v
            End Set
        End Property

        Public ReadOnly Property State As Integer
            Get
                Return If(isOpen, 1, 0)
            End Get
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                ' Always the number of rows read, even for a server-side or forward-only cursor,
                ' where ADO would report -1.
                Return rows.Count
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return pos >= rows.Count
            End Get
        End Property

        ''' <summary>
        ''' CursorType, LockType and Options are ignored. Every recordset is read whole into memory
        ''' and can be updated.
        ''' </summary>
        Public Sub Open(ByVal Source As Object, Optional ByVal ActiveConnection As Object = Nothing, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional ByVal Options As Integer = -1)
            If TypeOf Source Is Command Then
                Dim c = DirectCast(Source, Command)
                Load(c.ActiveConnection, SqlDialect.Rewrite(c.CommandText), c.Values())
                Return
            End If
            Dim text = SqlDialect.Rewrite(CStr(Source))
            ' Only text that begins with SELECT is read as rows. Any other text goes through
            ' Execute and leaves the recordset closed.
            If Not SqlDialect.IsQuery(text) Then
                DirectCast(ActiveConnection, Connection).Execute(CStr(Source))
                Return
            End If
            Load(DirectCast(ActiveConnection, Connection), text, Nothing)
        End Sub

        Friend Sub Load(ByVal c As Connection, ByVal text As String, ByVal params As IEnumerable(Of Object))
            If isOpen Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
            conn = c
            sql = text
            Names.Clear() : types.Clear() : rows.Clear() : originals.Clear()
            Using cmd = c.Reader(text, params), r = cmd.ExecuteReader()
                For i = 0 To r.FieldCount - 1
                    Names.Add(r.GetName(i))
                    types.Add(r.GetFieldType(i))
                Next
                While r.Read()
                    Dim row(r.FieldCount - 1) As Object
                    r.GetValues(row)
                    rows.Add(row)
                    originals.Add(CType(row.Clone(), Object()))
                End While
            End Using
            pos = 0
            dirty = False
            isOpen = True
        End Sub

        Friend Function IndexOf(ByVal index As Object) As Integer
            If TypeOf index Is String Then
                For i = 0 To Names.Count - 1
                    If String.Equals(Names(i), CStr(index), StringComparison.OrdinalIgnoreCase) Then Return i
                Next
                Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal: " & CStr(index))
            End If
            Return CInt(index)
        End Function

        Private Sub CheckRow()
            If pos < 0 OrElse pos >= rows.Count Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
        End Sub

        Friend Function GetValue(ByVal i As Integer) As Object
            CheckRow()
            Return rows(pos)(i)
        End Function

        Friend Sub SetValue(ByVal i As Integer, ByVal v As Object)
            CheckRow()
            If TypeOf v Is Field Then v = DirectCast(v, Field).Value
            If v Is Nothing OrElse IsDBNull(v) Then
                v = DBNull.Value
            ElseIf v.GetType() IsNot types(i) Then
                v = CompilerServices.Conversions.ChangeType(v, types(i))
            End If
            rows(pos)(i) = v
            dirty = True
        End Sub

        Public Sub AddNew()
            If dirty Then Update()
            Dim row(Names.Count - 1) As Object
            For i = 0 To row.Length - 1
                row(i) = DBNull.Value
            Next
            rows.Add(row)
            originals.Add(Nothing)
            pos = rows.Count - 1
            dirty = True
        End Sub

        Private Function TableName() As String
            ' The table to write to is the first name after the first FROM in the query text,
            ' whatever joins follow, rather than the base table ADO learns from the provider.
            Dim m = Regex.Match(sql, "\bfrom\s+((""?\w+""?\.)?""?\w+""?)", RegexOptions.IgnoreCase)
            Return m.Groups(1).Value
        End Function

        Public Sub Update()
            If Not dirty Then Return
            CheckRow()
            Dim row = rows(pos)
            Dim params As New List(Of Object)
            Dim text As New StringBuilder
            If originals(pos) Is Nothing Then
                Dim cols As New List(Of String), vals As New List(Of String)
                For i = 0 To Names.Count - 1
                    If IsDBNull(row(i)) Then Continue For
                    params.Add(row(i))
                    cols.Add("""" & Names(i) & """")
                    vals.Add("@p" & params.Count)
                Next
                text.Append("insert into " & TableName() & " (" & String.Join(",", cols) & ") values (" & String.Join(",", vals) & ")")
                If cols.Count = 0 Then text.Clear().Append("insert into " & TableName() & " default values")
            Else
                Dim sets As New List(Of String), keys As New List(Of String)
                For i = 0 To Names.Count - 1
                    params.Add(row(i))
                    sets.Add("""" & Names(i) & """ = @p" & params.Count)
                Next
                For i = 0 To Names.Count - 1
                    params.Add(originals(pos)(i))
                    keys.Add("""" & Names(i) & """ is not distinct from @p" & params.Count)
                Next
                Dim t = TableName()
                text.Append("update " & t & " set " & String.Join(",", sets) & " where ctid = (select ctid from " & t & " where " & String.Join(" and ", keys) & " limit 1)")
            End If
            Using c = conn.Reader(text.ToString(), params)
                c.ExecuteNonQuery()
            End Using
            originals(pos) = CType(row.Clone(), Object())
            dirty = False
        End Sub

        Private Sub Leave()
            If dirty AndAlso pos >= 0 AndAlso pos < rows.Count Then Update()
        End Sub

        Public Sub MoveNext()
            Leave()
            ' At EOF this does nothing, whereas ADO raises an error when MoveNext is called with
            ' EOF already True.
            If pos < rows.Count Then pos += 1
        End Sub

        Public Sub MoveFirst()
            Leave()
            pos = 0
        End Sub

        Public Sub MoveLast()
            Leave()
            pos = rows.Count - 1
        End Sub

        Public Sub Move(ByVal NumRecords As Integer)
            Leave()
            pos = Math.Max(0, Math.Min(rows.Count, pos + NumRecords))
        End Sub

        Public Sub Close()
            If Not isOpen Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            isOpen = False
            dirty = False
            rows.Clear()
            originals.Clear()
        End Sub
    End Class

    Public Class RecordsetClass
        Inherits Recordset
    End Class

    ''' <summary>Turns the program's SQL Server dialect into PostgreSQL's.</summary>
    Friend Module SqlDialect
        Friend Function IsQuery(ByVal sql As String) As Boolean
            Return Regex.IsMatch(sql, "^\s*select\b", RegexOptions.IgnoreCase)
        End Function

        Friend Function Bind(ByVal name As String, ByVal v As Object) As NpgsqlParameter
            If TypeOf v Is UntypedText Then
                Return New NpgsqlParameter(name, NpgsqlDbType.Unknown) With {.Value = DirectCast(v, UntypedText).Text}
            End If
            If v Is Nothing Then v = DBNull.Value
            Dim p As New NpgsqlParameter(name, v)
            If IsDBNull(v) Then p.NpgsqlDbType = NpgsqlDbType.Unknown
            Return p
        End Function

        ' Applies f to each stretch of the text that is outside quotes.
        Private Function OutsideQuotes(ByVal sql As String, ByVal f As Func(Of String, String)) As String
            Dim sb As New StringBuilder, part As New StringBuilder
            Dim i = 0
            While i < sql.Length
                If sql(i) = "'"c Then
                    sb.Append(f(part.ToString())) : part.Clear()
                    Dim j = i + 1
                    While j < sql.Length
                        If sql(j) = "'"c Then
                            If j + 1 < sql.Length AndAlso sql(j + 1) = "'"c Then
                                j += 2
                                Continue While
                            End If
                            Exit While
                        End If
                        j += 1
                    End While
                    j = Math.Min(j, sql.Length - 1)
                    ' SQL Server reads a time alone as that time on 1900-01-01; PostgreSQL refuses it.
                    Dim literal = sql.Substring(i, j - i + 1)
                    If Regex.IsMatch(literal, "^'\d{1,2}:\d{2}:\d{2}( [AP]M)?'$") Then literal = "'1900-01-01 " & literal.Substring(1)
                    sb.Append(literal)
                    i = j + 1
                Else
                    part.Append(sql(i))
                    i += 1
                End If
            End While
            sb.Append(f(part.ToString()))
            Return sb.ToString()
        End Function

        Friend Function Rewrite(ByVal sql As String) As String
            If Regex.IsMatch(sql, "^\s*set\s+dateformat\b", RegexOptions.IgnoreCase) Then Return ""
            Dim n = 0
            Dim ddl = Regex.IsMatch(sql, "^\s*(create|alter)\s+table\b", RegexOptions.IgnoreCase)
            sql = OutsideQuotes(sql, Function(s)
                                         s = Regex.Replace(s, "\[(\w+)\]", Function(m) """" & m.Groups(1).Value.ToLowerInvariant() & """")
                                         s = Regex.Replace(s, "\bisnull\s*\(", "coalesce(", RegexOptions.IgnoreCase)
                                         s = Regex.Replace(s, "\bconvert\s*\(\s*n?varchar\s*(\(\s*\d+\s*\))?\s*,\s*([^,()]+?)\s*,\s*111\s*\)", "to_char($2, 'YYYY/MM/DD')", RegexOptions.IgnoreCase)
                                         s = Regex.Replace(s, "\bconvert\s*\(\s*date\s*,\s*([^()]+?)\s*\)", "cast($1 as date)", RegexOptions.IgnoreCase)
                                         s = Regex.Replace(s, "(?<=[\s=<>(,]\d+(?:\.\d+)?)(and|or|order)\b", " $1", RegexOptions.IgnoreCase)
                                         s = Regex.Replace(s, "\?", Function(m)
                                                                        n += 1
                                                                        Return "@p" & n
                                                                    End Function)
                                         If ddl Then
                                             s = Regex.Replace(s, "\bnvarchar\b", "varchar", RegexOptions.IgnoreCase)
                                             s = Regex.Replace(s, "\bdatetime\b", "timestamp", RegexOptions.IgnoreCase)
                                             s = Regex.Replace(s, "\bon\s+""primary""", "", RegexOptions.IgnoreCase)
                                         End If
                                         Return s
                                     End Function)
            ' INSERT ... SELECT of bare values: PostgreSQL types the selected literals as text.
            Dim bare = Regex.Match(sql, "^(\s*insert\s+into\s+[^(]+\([^)]*\)\s*)select\s+(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If bare.Success AndAlso Not Regex.IsMatch(StripQuoted(bare.Groups(2).Value), "\bfrom\b", RegexOptions.IgnoreCase) Then
                sql = bare.Groups(1).Value & "values (" & bare.Groups(2).Value & ")"
            End If
            Return sql
        End Function

        Private Function StripQuoted(ByVal s As String) As String
            Return Regex.Replace(s, "'([^']|'')*'", "''")
        End Function
    End Module
End Namespace
