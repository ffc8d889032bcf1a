Namespace BrateNo.Common.POCO

    Public Class TitleLien
        ''' <summary>
        ''' Amount, IssueDate and Year are nullable, so an unknown value stays Nothing instead of
        ''' becoming zero or the minimum date.
        ''' </summary>
        Public Property Amount As Decimal?
        Public Property IssueDate As Date?
        Public Property LienHolderInformation As String
        ''' <summary>
        ''' LienId and TitleId are plain integers and read as 0 until assigned.
        ''' </summary>
        Public Property LienId As Integer
        Public Property Line1Info As String
        Public Property Line2Info As String
        Public Property Line3Info As String
        Public Property Line4Info As String
        Public Property Owner As String
        ''' <summary>
        ''' Released and IsMobileHome start as False.
        ''' </summary>
        Public Property Released As Boolean
        Public Property TitleId As Integer
        Public Property TitleNumber As String
        Public Property Vin As String
        Public Property Year As Integer?
        Public Property Make As String
        Public Property IsMobileHome As Boolean
        ''' <summary>
        ''' Year and Make are always joined by a slash. For example, Year 2015 and Make "ABC" give
        ''' "2015/ABC".
        ''' </summary>
        Public ReadOnly Property YearMake As String
            Get
                ' A Make of Nothing adds nothing after the slash, so Year 2015 with no Make gives
                ' "2015/".
                Return Year & "/" & Make
            End Get
        End Property
    End Class

End Namespace
