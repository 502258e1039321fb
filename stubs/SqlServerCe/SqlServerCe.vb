' Stand-in for System.Data.SqlServerCe (SQL Server Compact is Windows-only and not served): the
' members this program calls, handing on to SQLite. The database file is an SQLite file.
' As SQL Server does, a text value made only of digits compares with a number by its value, so
' 患者番号=12 finds '00012'.
Imports Microsoft.Data.Sqlite

Namespace System.Data.SqlServerCe

    ''' <summary>
    ''' Only two members are given here, while SQL Server Compact's ResultSetOptions also has
    ''' Sensitive, Updatable and Insensitive.
    ''' </summary>
    Public Enum ResultSetOptions
        None = 0
        Scrollable = 2
    End Enum

    Public Class SqlCeException
        Inherits Global.System.Exception
        Public Sub New(ByVal message As String, ByVal inner As Global.System.Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class SqlCeConnection
        Implements Global.System.IDisposable

        Friend Inner As SqliteConnection

        ''' <summary>Takes "Data Source=file" (a Password= part is ignored by SQLite).</summary>
        Public Sub New(ByVal connectionString As String)
            Dim file As String = ""
            For Each part As String In connectionString.Split(";"c)
                Dim kv As String() = part.Split(New Char() {"="c}, 2)
                If kv.Length = 2 AndAlso kv(0).Trim.Replace(" ", "").ToLower = "datasource" Then file = kv(1).Trim
            Next
            Inner = New SqliteConnection(New SqliteConnectionStringBuilder() With {.DataSource = file, .Mode = SqliteOpenMode.ReadWrite}.ToString)
        End Sub

        Public Sub Open()
            Try
                Inner.Open()
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
            Inner.CreateCollation("BINARY", AddressOf CompareValues)
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements Global.System.IDisposable.Dispose
            Inner.Dispose()
        End Sub

        Private Shared Function IsDigits(ByVal s As String) As Boolean
            If s.Length = 0 Then Return False
            For Each c As Char In s
                If c < "0"c OrElse c > "9"c Then Return False
            Next
            Return True
        End Function

        ''' <summary>All-digit text compares by value, the rest as plain text.</summary>
        Friend Shared Function CompareValues(ByVal x As String, ByVal y As String) As Integer
            If IsDigits(x) AndAlso IsDigits(y) Then
                Dim a As String = x.TrimStart("0"c), b As String = y.TrimStart("0"c)
                If a.Length <> b.Length Then Return a.Length.CompareTo(b.Length)
                Return String.CompareOrdinal(a, b)
            End If
            Return String.CompareOrdinal(x, y)
        End Function
    End Class

    Public Class SqlCeCommand
        Implements Global.System.IDisposable

        Private ReadOnly cmd As SqliteCommand

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            cmd = New SqliteCommand(commandText, connection.Inner)
        End Sub

        Public ReadOnly Property Parameters As SqliteParameterCollection
            Get
                Return cmd.Parameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Try
                Return cmd.ExecuteNonQuery()
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Function

        Public Function ExecuteReader() As SqlCeDataReader
            Return ExecuteResultSet(ResultSetOptions.None)
        End Function

        ''' <summary>
        ''' The options argument is ignored here, so the result is always a forward-only reader,
        ''' unlike SQL Server Compact, where Scrollable gives a result set that can move back and
        ''' forth.
        ''' </summary>
        Public Function ExecuteResultSet(ByVal options As ResultSetOptions) As SqlCeResultSet
            Try
                Return New SqlCeResultSet(cmd.ExecuteReader())
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Function

        Public Sub Dispose() Implements Global.System.IDisposable.Dispose
            cmd.Dispose()
        End Sub
    End Class

    Public Class SqlCeDataReader
        Implements Global.System.IDisposable

        Protected ReadOnly rdr As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            rdr = reader
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return rdr.HasRows
            End Get
        End Property

        Public ReadOnly Property FieldCount As Integer
            Get
                Return rdr.FieldCount
            End Get
        End Property

        Public ReadOnly Property RecordsAffected As Integer
            Get
                Return rdr.RecordsAffected
            End Get
        End Property

        Public ReadOnly Property IsClosed As Boolean
            Get
                Return rdr.IsClosed
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return rdr(name)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return rdr(ordinal)
            End Get
        End Property

        Public Function Read() As Boolean
            Return rdr.Read()
        End Function

        Public Function GetName(ByVal ordinal As Integer) As String
            Return rdr.GetName(ordinal)
        End Function

        Public Sub Close()
            rdr.Close()
        End Sub

        Public Sub Dispose() Implements Global.System.IDisposable.Dispose
            rdr.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' Adds nothing to the reader in this stub, unlike SQL Server Compact's SqlCeResultSet, which
    ''' can move to other rows and insert or update them.
    ''' </summary>
    Public Class SqlCeResultSet
        Inherits SqlCeDataReader
        Friend Sub New(ByVal reader As SqliteDataReader)
            MyBase.New(reader)
        End Sub
    End Class

End Namespace
