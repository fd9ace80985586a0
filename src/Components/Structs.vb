Namespace Components.Structs

    ''' <summary>
    ''' The MetaWeblog structs. Field names are the XML-RPC member names.
    ''' </summary>
    Public Structure BlogInfo
        Public blogid As String
        Public blogName As String
        Public url As String
    End Structure

    ''' <summary>
    ''' Assigning a PostInfo copies its fields, but the two array fields still refer to the same
    ''' arrays, so a change to an element shows through both copies.
    ''' </summary>
    Public Structure PostInfo
        Public postid As String
        Public title As String
        Public description As String
        ''' <summary>
        ''' A Date cannot be Nothing, so an unset date holds Date's default value, the same value as
        ''' Utility.Null.NullDate.
        ''' </summary>
        Public dateCreated As Date
        Public pubDate As Date
        ''' <summary>
        ''' Holds Nothing until it is assigned, so readers must check before looping over it.
        ''' </summary>
        Public categories As String()
        Public permalink As String
        Public link As String
        Public mt_keywords As String
        Public mt_excerpt As String
        Public mt_text_more As String
        Public mt_tb_ping_urls As String()
        Public wp_slug As String
        Public wp_password As String
        Public wp_page_parent_id As String
        Public wp_page_order As String
        Public wp_author_id As String
        Public page_status As String
    End Structure

    Public Structure CategoryInfo
        Public description As String
    End Structure

End Namespace
