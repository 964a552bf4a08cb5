' Stand-in for the Jet OLE DB provider, compiled into MelriVik.dll where the OS is not Windows: the
' System.Data.OleDb types and members that MelriVik calls. The .mdb file named by Data Source is a
' SQLite database, opened through Mono.Data.Sqlite; the SQL is rewritten from Jet's dialect
' (TOP n, #date# literals) as it runs. It is not the real provider; see README.
Imports System.Data.Common
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Private _connectionString As String
        Friend Inner As DbConnection

        Public Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(ByVal value As String)
                If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is open.")
                _connectionString = value
            End Set
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                If Inner Is Nothing Then Return ConnectionState.Closed
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            Dim m As Match = Regex.Match(_connectionString, "Data Source=([^;]+)", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New OleDbException("No Data Source in the connection string.")
            Dim path As String = m.Groups(1).Value.Trim().Replace("\"c, IO.Path.DirectorySeparatorChar)
            If Not IO.File.Exists(path) Then Throw New OleDbException("Could not find file '" & path & "'.")
            Inner = DbProviderFactories.GetFactory("Mono.Data.Sqlite").CreateConnection()
            Inner.ConnectionString = "Data Source=" & path & ";Version=3"
            Inner.Open()
        End Sub

        Public Sub Close()
            If Inner IsNot Nothing Then Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Inner IsNot Nothing Then Inner.Dispose()
            Inner = Nothing
        End Sub
    End Class

    Public Class OleDbException
        Inherits DbException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New Generic.List(Of Object)

        ''' <summary>
        ''' This returns the value itself, where OleDbParameterCollection.AddWithValue returns the
        ''' new OleDbParameter. The name is dropped, and values bind by position, as Jet's ? markers
        ''' do.
        ''' </summary>
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As Object
            Values.Add(value)
            Return value
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(CreateInner().ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return CreateInner().ExecuteNonQuery()
        End Function

        ''' <summary>Jet's TOP n becomes LIMIT n, and #dd MMM yyyy# becomes an ISO date.</summary>
        Private Function CreateInner() As DbCommand
            If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("ExecuteReader requires an open connection.")
            End If
            Dim sql As String = CommandText
            ' Only a TOP directly after the leading SELECT is rewritten. Jet also accepts TOP in
            ' subqueries, and those reach SQLite unchanged.
            Dim top As Match = Regex.Match(sql, "^\s*SELECT\s+TOP\s+(\d+)\s", RegexOptions.IgnoreCase)
            If top.Success Then
                sql = "SELECT " & sql.Substring(top.Length) & " LIMIT " & top.Groups(1).Value
            End If
            sql = Regex.Replace(sql, "#([^#]+)#", Function(d) "'" & Date.Parse(d.Groups(1).Value, Globalization.CultureInfo.InvariantCulture).ToString("yyyy-MM-dd HH:mm:ss") & "'")
            Dim cmd As DbCommand = Connection.Inner.CreateCommand()
            cmd.CommandText = sql
            For Each value As Object In Parameters.Values
                Dim p As DbParameter = cmd.CreateParameter()
                p.Value = value
                cmd.Parameters.Add(p)
            Next
            Return cmd
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly _inner As DbDataReader

        Friend Sub New(ByVal inner As DbDataReader)
            _inner = inner
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return _inner.HasRows
            End Get
        End Property

        Public Function Read() As Boolean
            Return _inner.Read()
        End Function

        Public Function GetValue(ByVal i As Integer) As Object
            Return _inner.GetValue(i)
        End Function

        ''' <summary>
        ''' This converts whatever the column holds, for example a SQLite 64-bit integer.
        ''' OleDbDataReader.GetInt32 instead throws InvalidCastException unless the value is already
        ''' an Int32, and the same holds for the other typed getters below.
        ''' </summary>
        Public Function GetInt32(ByVal i As Integer) As Integer
            Return Convert.ToInt32(GetValue(i))
        End Function

        Public Function GetString(ByVal i As Integer) As String
            Return CStr(GetValue(i))
        End Function

        Public Function GetBoolean(ByVal i As Integer) As Boolean
            Return Convert.ToBoolean(GetValue(i))
        End Function

        Public Function GetDateTime(ByVal i As Integer) As Date
            Return Convert.ToDateTime(GetValue(i))
        End Function

        Public Sub Close()
            _inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _inner.Dispose()
        End Sub
    End Class

End Namespace
