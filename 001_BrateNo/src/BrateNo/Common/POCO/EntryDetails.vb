' Groups six public properties, four strings and two integers, with no logic or validation.
Namespace BrateNo.Common.POCO
''' <summary>
''' As a Structure, it is copied on assignment; unset strings stay Nothing and integers zero.
''' </summary>
Public Structure EntryDetails
    Public Property EntryID As Integer
    Public Property Description As String
    Public Property DocID As Integer
    Public Property DocNumber As String
    Public Property Source As String
    Public Property ReturnMethod As String
End Structure
End Namespace
