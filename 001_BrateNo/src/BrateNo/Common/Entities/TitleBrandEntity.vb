' Holds a title brand. It does not implement ITitleLookup, and its Code is a nullable Integer, not
' a String.
Namespace BrateNo.Common.Entities

    Public Class TitleBrandEntity

#Region "Public Property"

        Public Property Id As Integer

        Public Property Alpha As String

        Public Property Code As Integer?

        Public Property Name As String

        Public Property Active As Boolean?

#End Region

    End Class

End Namespace
