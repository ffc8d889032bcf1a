' Wraps a search term in asterisk wildcards for contains, begins-with and ends-with matching.
Option Infer On
Namespace BrateNo
Module SearchExtensions

    Public Function ToSearchContains(ByVal source As String) As String
        ' For "smith" this returns "*smith*".
        Return "*" & source & "*"
    End Function

    Public Function ToSearchBeginsWith(ByVal source As String) As String
        Return source & "*"
    End Function

    Public Function ToSearchEndsWith(ByVal source As String) As String
        Return "*" & source
    End Function
End Module
End Namespace
