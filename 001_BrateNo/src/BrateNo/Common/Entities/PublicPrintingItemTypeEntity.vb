' Maps the PublicPrintingItemTypes table to an id and a type name through data annotations.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema

Namespace BrateNo.Common.Entities
<Table("PublicPrintingItemTypes")>
Public Class PublicPrintingItemTypeEntity
    <Key> Public Property PublicPrintingItemTypeId As Integer

    Public Property TypeName As String

End Class
End Namespace
