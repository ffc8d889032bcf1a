Namespace DAL
    ''' <summary>
    ''' The base class of the DAL classes that derive from it (iDocExportDal); it adds no members.
    ''' </summary>
    Public MustInherit Class DalBase
    End Class
End Namespace
