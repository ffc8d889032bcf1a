' Wraps a search term in asterisk wildcards for contains, begins-with or ends-with matching; for
' example, "abc" becomes "*abc*", "abc*" or "*abc".
Namespace BrateNo.Common.DocSearch
Friend Module SearchExtensions
    Public Function ToSearchContains(source As String) As String
        Return "*" + source + "*"
    End Function

    Public Function ToSearchBeginsWith(source As String) As String
        Return source + "*"
    End Function

    Public Function ToSearchEndsWith(source As String) As String
        Return "*" + source
    End Function
End Module
End Namespace
