' Keeps a blog post in two layers: Struct carries the fields exchanged with the blog server, while
' BlogId, DateEdited, CategoriesText, IsDraft and the coordinates stay local. LoadByUniqueId fills
' both layers from one row of the SQL Server Compact Post table, and Insert and Update write them
' back. Categories are flattened to comma-joined text by StringArrayToString and split again on
' load. PubDate uses Null.NullDate as its no-value marker when loading, and the writers test the
' same marker to decide whether to omit or clear the column.
Imports VivoWriter.Components.Structs
Imports System.Data.SqlServerCe
Imports VivoWriter.Utility

Namespace Components
Public Class Post
    ''' <summary>
    ''' Local row key, set by the constructors or LoadByUniqueId; the parameterless Update() finds
    ''' its row by it.
    ''' </summary>
    Public UniqueId As Integer
    Public BlogId As Integer
    Public DateEdited As Date
    Public CategoriesText As String
    ''' <summary>
    ''' Held as text, but Insert() and Update() pass it to IIf as a Boolean, so it has to hold a
    ''' value VB can convert, such as "True", "False", "1" or "0".
    ''' </summary>
    Public IsDraft As String

    ''' <summary>
    ''' Set only by the constructors; neither loading nor any Insert or Update reads or writes them.
    ''' </summary>
    Public Lat As Double
    Public Lng As Double

    Public Struct As PostInfo

#Region "Constructors"

    Public Sub New()
        init(0, "", "", "", Now, Nothing, 0, 0)
    End Sub

    Public Sub New(ByVal _uniqueId As Integer, ByVal _title As String, ByVal _description As String, ByVal _datecreated As Date, ByVal _categories As String())
        init(_uniqueId, "", _title, _description, _datecreated, _categories, 0, 0)
    End Sub

    Public Sub New(ByVal _uniqueId As Integer, ByVal _postid As Object, ByVal _title As String, ByVal _description As String, ByVal _datecreated As Date, ByVal _categories As String(), ByVal _lat As Double, ByVal _lng As Double)
        init(_uniqueId, _postid, _title, _description, _datecreated, _categories, _lat, _lng)
    End Sub

    ''' <summary>
    ''' DateEdited is always set to Now whatever the arguments; the parameterless constructor leaves
    ''' categories as Nothing and postid as an empty string.
    ''' </summary>
    Private Sub init(ByVal _uniqueId As Integer, ByVal _postid As Object, ByVal _title As String, ByVal _description As String, ByVal _datecreated As Date, ByVal _categories As String(), ByVal _lat As Double, ByVal _lng As Double)
        UniqueId = _uniqueId

        Struct = New PostInfo
        Struct.postid = _postid
        Struct.title = _title
        Struct.description = _description
        Struct.dateCreated = _datecreated
        Struct.categories = _categories

        DateEdited = Now

        Lat = _lat
        Lng = _lng
    End Sub

#End Region

    ''' <summary>
    ''' Function takes an array of string and help turn that array into a string with a delemiter
    ''' </summary>
    ''' <param name="values">string array to be converted into a string</param>
    ''' <param name="delemiter">string values that will be added between each item in the array.</param>
    ''' <returns>Returns the joined string</returns>
    Private Function StringArrayToString(ByVal values As String(), Optional ByVal delemiter As Char = ",") As String
        ' Example: {"tag1","tag2"} builds "tag1,tag2," and the trim gives "tag1,tag2"; an empty
        ' array gives "". TrimEnd drops every trailing delimiter, so {"a",""} also gives "a".
        Dim str As String = ""
        For Each value In values
            str += value & delemiter
        Next
        Return str.TrimEnd(delemiter)
    End Function

    ''' <summary>
    ''' Returns False and leaves the object unchanged when no row matches; on a match it overwrites
    ''' UniqueId, the local fields and a fresh Struct.
    ''' </summary>
    Public Function LoadByUniqueId(ByVal _uniqueId As Integer) As Boolean
        Dim bolReturn As Boolean = False

        Dim da As New SqlCeDataAdapter
        ' The mapping makes the adapter's default source table land in the DataSet as "Post", the
        ' name the lookups below use.
        da.TableMappings.Add("Table", "Post")

        Dim cmd As New SqlCeCommand("SELECT * FROM Post Where UniqueId = " & _uniqueId.ToString)
        cmd.CommandType = CommandType.Text
        SetConnection(cmd)

        da.SelectCommand = cmd

        Dim ds As New DataDataSet()
        da.Fill(ds, "Table")

        If ds.Tables("Post").Rows.Count > 0 Then
            With ds.Tables("Post").Select()(0)
                'Populate UniqueId
                UniqueId = _uniqueId

                BlogId = CInt(.Item("BlogId"))
                DateEdited = CDate(.Item("DateEdited"))
                CategoriesText = CStr(.Item("CategoriesText"))
                IsDraft = CStr(.Item("IsDraft"))

                Struct = New PostInfo
                Struct.postid = .Item("PostId")
                Struct.title = CStr(.Item("Title"))
                Struct.description = CStr(.Item("Description"))
                Struct.dateCreated = CDate(.Item("DateCreated"))
                ' Reverses StringArrayToString; an empty stored value splits into a one-element
                ' array holding an empty string, not an empty array.
                Struct.categories = .Item("Categories").ToString.Split(",")

                If .IsNull("PubDate") Then
                    Struct.pubDate = Null.NullDate
                Else
                    Struct.pubDate = CDate(.Item("PubDate"))
                End If
            End With
            bolReturn = True
        End If

        Return bolReturn
    End Function

    Public Function Insert() As Integer
        ' Dates go to UTC and then to text with CStr, IsDraft becomes "1" or "0" and postid
        ' becomes a string before the typed overload writes them.
        Return Insert(BlogId, Struct.title, Struct.description, CStr(Struct.dateCreated.ToUniversalTime), CStr(DateEdited.ToUniversalTime), StringArrayToString(Struct.categories), CategoriesText, CStr(IIf(IsDraft, 1, 0)), CStr(Struct.postid), Struct.pubDate)
    End Function

    Public Function Insert(ByVal BlogId As Integer, ByVal Title As String, ByVal Description As String, ByVal DateCreated As String, ByVal DateEdited As String, ByVal Categories As String, ByVal CategoriesText As String, ByVal IsDraft As String, ByVal PostId As String, ByVal PubDate As Date) As Integer
        Dim cmd As New SqlCeCommand
        ' With the marker date the PubDate column is left out of the INSERT, so the row takes the
        ' table's default for it.
        If PubDate = Null.NullDate Then
            cmd.CommandText = "Insert Into Post (BlogId, Title, Description, DateCreated, DateEdited, Categories, CategoriesText, IsDraft, PostId) VALUES (" & BlogId & ",@Title,@Description,@DateCreated,@DateEdited,@Categories,@CategoriesText,@IsDraft,@PostId)"
        Else
            cmd.CommandText = "Insert Into Post (BlogId, Title, Description, DateCreated, DateEdited, Categories, CategoriesText, IsDraft, PostId, PubDate) VALUES (" & BlogId & ",@Title,@Description,@DateCreated,@DateEdited,@Categories,@CategoriesText,@IsDraft,@PostId,@PubDate)"
            cmd.Parameters.AddWithValue("@PubDate", PubDate)
        End If
        ' BlogId is concatenated into the SQL as an integer; every other value goes through a
        ' parameter, with Nothing strings replaced by empty strings.
        cmd.Parameters.AddWithValue("@Title", If(Title, ""))
        cmd.Parameters.AddWithValue("@Description", If(Description, ""))
        cmd.Parameters.AddWithValue("@DateCreated", If(DateCreated, ""))
        cmd.Parameters.AddWithValue("@DateEdited", If(DateEdited, ""))
        cmd.Parameters.AddWithValue("@Categories", If(Categories, ""))
        cmd.Parameters.AddWithValue("@CategoriesText", If(CategoriesText, ""))
        cmd.Parameters.AddWithValue("@IsDraft", If(IsDraft, ""))
        cmd.Parameters.AddWithValue("@PostId", If(PostId, ""))

        ' Returns the new row's UniqueId.
        Return ExecuteNoneQuery(cmd)
    End Function

    ''' <summary>
    ''' Writes the post's fields to its own row, as Insert() writes them. Returns the rows affected.
    ''' </summary>
    Public Function Update() As Integer
        ' Unlike the typed overload, this always sets PubDate, writing DBNull when Struct.pubDate
        ' is the marker, and it never changes BlogId.
        Dim cmd As New SqlCeCommand("Update Post Set Title = @Title, Description = @Description, DateCreated = @DateCreated, DateEdited = @DateEdited, " & _
            "Categories = @Categories, CategoriesText = @CategoriesText, IsDraft = @IsDraft, PostId = @PostId, PubDate = @PubDate Where UniqueId = @UniqueId")
        cmd.Parameters.AddWithValue("@Title", If(Struct.title, ""))
        cmd.Parameters.AddWithValue("@Description", If(Struct.description, ""))
        cmd.Parameters.AddWithValue("@DateCreated", CStr(Struct.dateCreated.ToUniversalTime))
        cmd.Parameters.AddWithValue("@DateEdited", CStr(DateEdited.ToUniversalTime))
        ' Nothing categories are replaced by an empty array so the join yields an empty string.
        cmd.Parameters.AddWithValue("@Categories", StringArrayToString(If(Struct.categories, New String() {})))
        cmd.Parameters.AddWithValue("@CategoriesText", If(CategoriesText, ""))
        cmd.Parameters.AddWithValue("@IsDraft", CStr(IIf(IsDraft, 1, 0)))
        cmd.Parameters.AddWithValue("@PostId", If(Struct.postid, ""))
        cmd.Parameters.AddWithValue("@PubDate", IIf(Struct.pubDate = Null.NullDate, DBNull.Value, Struct.pubDate))
        cmd.Parameters.AddWithValue("@UniqueId", UniqueId)
        Return ExecuteNoneQuery(cmd)
    End Function

    ''' <summary>
    ''' Unlike Update(), this writes the dates with ToString without converting to UTC, also updates
    ''' BlogId, and leaves PubDate unchanged when given the marker date. CategoriesValue fills the
    ''' CategoriesText column.
    ''' </summary>
    Public Function Update(ByVal UniqueId As Integer, ByVal BlogId As Integer, ByVal Title As String, ByVal Description As String, ByVal DateCreated As Date, ByVal DateEdited As Date, ByVal Categories As String, ByVal CategoriesValue As String, ByVal IsDraft As Boolean, ByVal PostId As String, ByVal PubDate As Date) As Integer
        Dim RowsAffected As Integer = 0

        Dim cmd As New SqlCeCommand
        If PubDate = Null.NullDate Then
            cmd.CommandText = "Update Post Set BlogId = @BlogId, Title = @Title, Description = @Description, DateCreated = @DateCreated, DateEdited = @DateEdited, Categories = @Categories, CategoriesText = @CategoriesValue, IsDraft = @IsDraft, PostId = @PostId Where UniqueId = @UniqueId"
        Else
            cmd.CommandText = "Update Post Set BlogId = @BlogId, Title = @Title, Description = @Description, DateCreated = @DateCreated, DateEdited = @DateEdited, Categories = @Categories, CategoriesText = @CategoriesValue, IsDraft = @IsDraft, PostId = @PostId, PubDate = @PubDate Where UniqueId = @UniqueId"
            cmd.Parameters.AddWithValue("@PubDate", PubDate.ToString)
        End If
        cmd.Parameters.AddWithValue("@Title", If(Title, ""))
        cmd.Parameters.AddWithValue("@Description", If(Description, ""))
        cmd.Parameters.AddWithValue("@DateCreated", DateCreated.ToString)
        cmd.Parameters.AddWithValue("@DateEdited", DateEdited.ToString)
        cmd.Parameters.AddWithValue("@Categories", If(Categories, ""))
        cmd.Parameters.AddWithValue("@CategoriesValue", If(CategoriesValue, ""))
        cmd.Parameters.AddWithValue("@IsDraft", IIf(IsDraft, 1, 0))
        cmd.Parameters.AddWithValue("@PostId", If(PostId, ""))
        cmd.Parameters.AddWithValue("@BlogId", BlogId)
        cmd.Parameters.AddWithValue("@UniqueId", UniqueId)

        RowsAffected = ExecuteNoneQuery(cmd)

        Return RowsAffected
    End Function
End Class
End Namespace
