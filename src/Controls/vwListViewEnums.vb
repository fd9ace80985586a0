Namespace Controls

    ''' <summary>
    ''' vwListView draws None, Post and Post_Draft alike, with the read icon.
    ''' </summary>
    Public Enum vwListViewItemIcon As Integer
        None
        Blog
        Blog_Add
        Post
        Post_Draft
    End Enum

    Public Enum vwListViewItemState As Integer
        None
    End Enum

End Namespace
