' Menu data in which MenuItemTypeEntity groups MenuItemEntity rows through its MenuItems list,
' linked by MenuItemTypeID.
Namespace BrateNo.Common.Entities
    ''' <summary>
    ''' Only MenuItemEntity carries this attribute, so MenuItemTypeEntity itself is not marked
    ''' serializable.
    ''' </summary>
    <Serializable>
    Public Class MenuItemEntity
        Public Property MenuItemID As Integer
        Public Property MenuItemTypeID As Integer
        Public Property DisplayText As String
        Public Property LookupDisplayText As String
        Public Property SecurityKey As String
        Public Property OfficeState As String
        Public Property LinkURL As String
        Public Property ModuleKey As String
    End Class
    Public Class MenuItemTypeEntity
        Public Property MenuItemTypeID As Integer
        Public Property Description As String
        ''' <summary>
        ''' MenuItems starts as Nothing, so a list must be assigned before items are added.
        ''' </summary>
        Public Property MenuItems As List(Of MenuItemEntity)
    End Class
End Namespace
