Imports System.Data.SqlServerCe
Imports System.IO

''' <summary>
''' The open account, its provider, and the local database that every form shares.
''' </summary>
Public Module [Global]

    Public CurrentData As Components.UserBlog
    Public CurrentProvider As BlogServices.IBlogProvider
    Public WorkOffLine As Boolean = False

    ''' <summary>
    ''' Data.sdf lies beside the program. The first call creates it with the schema of Data.sql.
    ''' </summary>
    Public Sub SetConnection(ByVal cmd As SqlCeCommand)
        Dim file As String = Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location), "Data.sdf")
        Dim connectionString As String = "Data Source=" & file
        If Not IO.File.Exists(file) Then
            Dim engine As New SqlCeEngine(connectionString)
            engine.CreateDatabase()
            Dim schema As String
            Using reader As New StreamReader(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("VivoWriter.Data.sql"))
                schema = reader.ReadToEnd()
            End Using
            ' SQL Server Compact runs one statement per command.
            For Each statement As String In schema.Split(";"c)
                If statement.Trim() <> "" Then ExecuteNoneQuery(New SqlCeCommand(statement, New SqlCeConnection(connectionString)))
            Next
        End If
        cmd.Connection = New SqlCeConnection(connectionString)
    End Sub

    ''' <summary>
    ''' Returns the new row's identity for an insert, otherwise the number of rows affected.
    ''' </summary>
    Public Function ExecuteNoneQuery(ByVal cmd As SqlCeCommand) As Integer
        If cmd.Connection Is Nothing Then SetConnection(cmd)
        Using connection As SqlCeConnection = cmd.Connection
            connection.Open()
            Dim result As Integer = cmd.ExecuteNonQuery()
            If cmd.CommandText.TrimStart().StartsWith("Insert", StringComparison.OrdinalIgnoreCase) Then
                result = CInt(New SqlCeCommand("SELECT @@IDENTITY", connection).ExecuteScalar())
            End If
            Return result
        End Using
    End Function

    ''' <summary>
    ''' Loads the account and makes its provider. Returns False when no account has that id.
    ''' </summary>
    Public Function ConnectToBlog(ByVal blogId As Integer) As Boolean
        Dim blog As New Components.UserBlog
        If Not blog.LoadByUniqueId(blogId) Then Return False
        CurrentData = blog
        CurrentProvider = New BlogServices.MetaweblogProvider(blog.Struct.url, blog.Username, blog.Password)
        Return True
    End Function

    ''' <summary>
    ''' Shows the connection-error dialog and returns the answer it closed with. ex may be Nothing.
    ''' </summary>
    Public Function HandleConnectionError(ByVal ex As Exception, ByVal message As String) As DialogResult
        Using dialog As New frmConnectionError
            dialog.ErrorMessage = message
            If ex IsNot Nothing Then dialog.ErrorDetail = ex.ToString()
            Return dialog.ShowDialog()
        End Using
    End Function

End Module
