' Holds a response's info, warning and error text plus its community blog posts, mapped to the XML
' type name Response.
Imports System.Xml.Serialization

Namespace BrateNo.Common.POCO.Responses.CommunityBlog
<XmlType("Response")>
Public Class CommunityBlog
    Public Property Info() As String
    Public Property Warnings() As String
    Public Property Errors() As String
    Public Property BlogPosts() As CommunityBlogPostsContainer

End Class
End Namespace
