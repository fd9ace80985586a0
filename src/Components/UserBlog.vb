' Holds one blog account row from a SQL Server Compact Blog table and moves it between that table
' and its public fields. LoadByUniqueId reads the row with a given key into the fields and a new
' BlogInfo, and Insert writes a new row from its arguments. Both build a parameterized command and
' pass it to shared helpers: SetConnection before the fill, and ExecuteNoneQuery for the insert.
Imports System.Data
Imports System.Data.SqlServerCe
Imports VivoWriter.Components.Structs

Namespace Components

    Public Class UserBlog
        Public UniqueId As Integer
        Public Username As String
        Public Password As String
        Public SavePassword As Boolean
        Public Struct As BlogInfo

        Public Sub New()
            UniqueId = 0
            Username = ""
            Password = ""
            SavePassword = False
        End Sub

        ''' <summary>
        ''' Username and Password are left at Nothing here, not the empty strings that the other
        ''' constructor sets; SavePassword stays False.
        ''' </summary>
        Public Sub New(ByVal _uniqueId As Integer, ByVal _struct As BlogInfo)
            UniqueId = _uniqueId
            Struct = _struct
        End Sub

        Public Function LoadByUniqueId(ByVal _uniqueId As Integer) As Boolean
            ' Returns False unless a row with the key is found; when none is found the fields keep
            ' their earlier values.
            LoadByUniqueId = False
            Dim sqlAdapter As New SqlCeDataAdapter
            ' The mapping renames the filled table "Table" to "Blog", which is why the lookup
            ' below reads ds.Tables("Blog") after Fill(ds, "Table").
            sqlAdapter.TableMappings.Add("Table", "Blog")
            Dim sqlCmd As New SqlCeCommand("SELECT * FROM Blog Where UniqueId = @UniqueId")
            sqlCmd.Parameters.AddWithValue("@UniqueId", _uniqueId)
            sqlCmd.CommandType = CommandType.Text
            SetConnection(sqlCmd)
            sqlAdapter.SelectCommand = sqlCmd
            Dim ds As New DataDataSet
            sqlAdapter.Fill(ds, "Table")
            If ds.Tables("Blog").Rows.Count > 0 Then
                ' If several rows share the key, only the first one is used.
                Dim row As DataRow = ds.Tables("Blog").Select()(0)
                Me.UniqueId = _uniqueId
                Me.Username = row("Username")
                Me.Password = row("Password")
                Me.SavePassword = CType(row("SavePassword"), Boolean)
                Me.Struct = New BlogInfo
                Me.Struct.blogid = row("BlogId")
                Me.Struct.blogName = row("Name")
                Me.Struct.url = row("Url")
                LoadByUniqueId = True
            End If
            Return LoadByUniqueId
        End Function

        Public Function Insert(ByVal _blogid As String, ByVal _name As String, ByVal _url As String, ByVal _username As String, ByVal _password As String, ByVal _type As String, ByVal _savepassword As String) As Integer
            Dim sqlCmd As New SqlCeCommand
            sqlCmd.CommandText = "Insert Into Blog (BlogId, Name, Url, Username, Password, Type, SavePassword) " & _
                "VALUES (@BlogId, @Name, @Url, @Username, @Password, @Type, @SavePassword)"
            ' Null text arguments become empty strings; _type and _savepassword are passed as
            ' given, and the result is whatever ExecuteNoneQuery returns.
            sqlCmd.Parameters.AddWithValue("@BlogId", If(_blogid, ""))
            sqlCmd.Parameters.AddWithValue("@Name", If(_name, ""))
            sqlCmd.Parameters.AddWithValue("@Url", If(_url, ""))
            sqlCmd.Parameters.AddWithValue("@Username", If(_username, ""))
            sqlCmd.Parameters.AddWithValue("@Password", If(_password, ""))
            sqlCmd.Parameters.AddWithValue("@Type", _type)
            sqlCmd.Parameters.AddWithValue("@SavePassword", _savepassword)
            Return ExecuteNoneQuery(sqlCmd)

        End Function

    End Class

End Namespace
