Imports BrateNo.DataAccess.Data

Namespace DAL

    Partial Public Class LegalsDal

        ''' <summary>
        ''' The id of the subdivision with this code, or Nothing.
        ''' </summary>
        Public Function GetSubdivisionIdByCode(subdivisionCode As String) As Integer?
            ' Only the input is trimmed, so " ABC " matches a stored "ABC", while stored codes are
            ' compared as they are. A Nothing code throws here, before any database call.
            Dim code = subdivisionCode.Trim()
            Using context = New BrateNoDataContext(_connectionString)
                ' The cast to Integer? makes FirstOrDefault give Nothing instead of 0 when no
                ' subdivision matches.
                Return context.SubdivisionEntities.
                    Where(Function(subdivision) subdivision.Code = code).
                    Select(Function(subdivision) CType(subdivision.SubdivisionId, Integer?)).
                    FirstOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' The id of the township, range and section record with these values, or Nothing.
        ''' </summary>
        Public Function GetTRSId(township As String, townshipDirection As String, range As String, rangeDirection As String, section As String) As Integer?
            Using context = New BrateNoDataContext(_connectionString)
                ' All five values must match exactly, with no trimming. When several records
                ' match, the first is taken with no ordering, and the Integer? cast gives Nothing
                ' instead of 0 when none do.
                Return context.TownshipRangeSectionEntities.
                    Where(Function(trs) trs.Township = township AndAlso trs.TownshipDirection = townshipDirection AndAlso
                                        trs.Range = range AndAlso trs.RangeDirection = rangeDirection AndAlso
                                        trs.Section = section).
                    Select(Function(trs) CType(trs.TownshipRangeSectionID, Integer?)).
                    FirstOrDefault()
            End Using
        End Function

    End Class

End Namespace
