Imports System.Linq.Expressions

Namespace BrateNo.Controls.GridSearchControls
    ''' <summary>
    ''' The text criteria of the search bars: a blank text is no criterion; otherwise the column
    ''' equals, starts with, ends with or contains it, as the bar's search type says.
    ''' </summary>
    Friend Module StringSearch

        <Runtime.CompilerServices.Extension()>
        Friend Function WhereText(Of T)(query As IQueryable(Of T), column As Expression(Of Func(Of T, String)), text As String, searchType As SearchEnums.StringSearchTypes) As IQueryable(Of T)
            If String.IsNullOrWhiteSpace(text) Then Return query
            Dim value = Expression.Constant(text.Trim())
            Dim test As Expression
            Select Case searchType
                Case SearchEnums.StringSearchTypes.Equals
                    test = Expression.Equal(column.Body, value)
                Case SearchEnums.StringSearchTypes.StartsWith
                    test = Expression.Call(column.Body, GetType(String).GetMethod("StartsWith", {GetType(String)}), value)
                Case SearchEnums.StringSearchTypes.EndsWith
                    test = Expression.Call(column.Body, GetType(String).GetMethod("EndsWith", {GetType(String)}), value)
                Case Else
                    test = Expression.Call(column.Body, GetType(String).GetMethod("Contains", {GetType(String)}), value)
            End Select
            Return query.Where(Expression.Lambda(Of Func(Of T, Boolean))(test, column.Parameters))
        End Function

    End Module
End Namespace
