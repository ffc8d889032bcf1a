Namespace DAL
Partial Public Class UtilitiesDal

#Region " Data integration wizard "

    ''' <summary>
    ''' The two columns LoadMelriBexField reads about a field's database column; the query maps onto
    ''' them by their aliases.
    ''' </summary>
    Private Class MelriBexFieldColumns
        Public Property DataType As String
        Public Property MaxLength As String
    End Class

#End Region

End Class
End Namespace
