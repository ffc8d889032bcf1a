' Describes one article as a plain property bag: an ID, title, content, an announcement-or-notice
' type, a timed flag and a dialog result, each backed by its own private field with no checks on
' set. The CategoryAttribute and Description attributes on ArticleID and Title group and describe
' those two properties wherever System.ComponentModel metadata is read, such as a property grid.
Imports System.ComponentModel

Namespace BrateNo
Public Class cArticle

    Private mArticleID As Long
    Private mTitle As String
    Private mContent As String
    Private mArticleType As ArticleType
    Private mTimed As Boolean
    ''' <summary>
    ''' Stays DialogResult.None until a caller sets Result.
    ''' </summary>
    Private mResult As System.Windows.Forms.DialogResult

    Public Enum ArticleType As Long
        Announcement
        Notice
    End Enum

    <CategoryAttribute("Info"),
    Description("This is the ID of the article")> _
    Public Property ArticleID() As Long
        Get
            Return mArticleID
        End Get
        Set(ByVal value As Long)
            mArticleID = value
        End Set
    End Property

    <CategoryAttribute("Info"),
    Description("This is the article title string.")> _
    Public Property Title As String
        Get
            Return mTitle
        End Get
        Set(ByVal value As String)
            mTitle = value
        End Set
    End Property

    Public Property Content As String
        Get
            Return mContent
        End Get
        Set(ByVal value As String)
            mContent = value
        End Set
    End Property

    Public Property Type As ArticleType
        Get
            Return mArticleType
        End Get
        Set(ByVal value As ArticleType)
            mArticleType = value
        End Set
    End Property

    Public Property Timed As Boolean
        Get
            Return mTimed
        End Get
        Set(ByVal value As Boolean)
            mTimed = value
        End Set
    End Property

    Public Property Result As System.Windows.Forms.DialogResult
        Get
            Return mResult
        End Get
        Set(ByVal value As System.Windows.Forms.DialogResult)
            mResult = value
        End Set
    End Property

    ''' <summary>
    ''' A new article starts as Notice; without this the field would hold Announcement, the enum's
    ''' zero value.
    ''' </summary>
    Public Sub New()
        mArticleType = ArticleType.Notice
    End Sub

End Class
End Namespace
