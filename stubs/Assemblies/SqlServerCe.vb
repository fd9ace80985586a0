' Stand-in for System.Data.SqlServerCe (SQL Server Compact), whose engine is a Windows binary.
' It hands on to SQLite through Mono.Data.Sqlite, translating what SQL Server Compact's dialect
' needs there: an IDENTITY column and @@IDENTITY.
Imports System.Data
Imports System.Data.Common
Imports System.Text.RegularExpressions

Namespace System.Data.SqlServerCe

    Friend Module Sqlite
        Private _factory As DbProviderFactory

        Friend ReadOnly Property Factory() As DbProviderFactory
            Get
                If _factory Is Nothing Then
                    Dim asm = Reflection.Assembly.Load("Mono.Data.Sqlite, Version=4.0.0.0, Culture=neutral, PublicKeyToken=0738eb9f132ed756")
                    _factory = asm.GetType("Mono.Data.Sqlite.SqliteFactory").GetField("Instance").GetValue(Nothing)
                End If
                Return _factory
            End Get
        End Property

        Friend Function Translate(ByVal sql As String) As String
            sql = Regex.Replace(sql, "\bint\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)", "INTEGER", RegexOptions.IgnoreCase)
            Return Regex.Replace(sql, "@@IDENTITY", "last_insert_rowid()", RegexOptions.IgnoreCase)
        End Function
    End Module

    Public Class SqlCeEngine
        Private ReadOnly connectionString As String

        Public Sub New(ByVal connectionString As String)
            Me.connectionString = connectionString
        End Sub

        ''' <summary>
        ''' SQL Server Compact's CreateDatabase throws when the database file already exists. This
        ''' one only opens a connection and never checks for an existing file.
        ''' </summary>
        Public Sub CreateDatabase()
            Using connection As New SqlCeConnection(connectionString)
                connection.Open()
            End Using
        End Sub
    End Class

    Public Class SqlCeConnection
        Implements IDisposable

        Friend ReadOnly Inner As DbConnection

        Public Sub New(ByVal connectionString As String)
            Inner = Factory.CreateConnection()
            Inner.ConnectionString = connectionString
        End Sub

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class SqlCeParameterCollection
        Friend ReadOnly Values As New List(Of KeyValuePair(Of String, Object))

        ''' <summary>
        ''' This returns nothing, while SQL Server Compact's AddWithValue returns the SqlCeParameter
        ''' it added.
        ''' </summary>
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(New KeyValuePair(Of String, Object)(parameterName, value))
        End Sub
    End Class

    Public Class SqlCeCommand
        Public CommandText As String
        Public CommandType As CommandType = CommandType.Text
        Public Connection As SqlCeConnection
        Public ReadOnly Parameters As New SqlCeParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String)
            Me.CommandText = commandText
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Friend Function Build() As DbCommand
            Dim cmd As DbCommand = Connection.Inner.CreateCommand()
            cmd.CommandText = Translate(CommandText)
            For Each pair In Parameters.Values
                Dim p As DbParameter = cmd.CreateParameter()
                p.ParameterName = pair.Key
                p.Value = If(pair.Value, DBNull.Value)
                cmd.Parameters.Add(p)
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Build().ExecuteNonQuery()
        End Function

        Public Function ExecuteScalar() As Object
            Return Build().ExecuteScalar()
        End Function
    End Class

    Public Class SqlCeDataAdapter
        Public SelectCommand As SqlCeCommand
        Private ReadOnly inner As DbDataAdapter = Factory.CreateDataAdapter()

        Public ReadOnly Property TableMappings() As DataTableMappingCollection
            Get
                Return inner.TableMappings
            End Get
        End Property

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Return Fill(dataSet, "Table")
        End Function

        ''' <summary>
        ''' SqlCeDataAdapter.Fill opens a closed connection and leaves it as it found it. This one
        ''' opens the select command's connection unconditionally and disposes it when Fill returns.
        ''' </summary>
        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using SelectCommand.Connection
                SelectCommand.Connection.Open()
                inner.SelectCommand = SelectCommand.Build()
                Return inner.Fill(dataSet, srcTable)
            End Using
        End Function
    End Class

End Namespace
