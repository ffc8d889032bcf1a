' Holds a state deed type with its separate FieldId and its abbreviation and description text.
Namespace BrateNo.Common.Entities

    Public Class StateDeedTypeEntity

#Region "Public Property"

        Public Property StateDeedTypeId As Integer

        Public Property FieldId As Integer

        Public Property Abbreviation As String

        Public Property Description As String

#End Region

    End Class

End Namespace
