' Builds the make dropdown items for the title search control. When the criteria ask for it,
' active make codes are merged with the non-empty Make1 and Make2 values found on titles, and only
' codes that have a make record are kept. Otherwise only active makes are listed. Each item shows
' code and name in the order the criteria set, and items are sorted by that text.
Imports System.Data.SqlClient
Imports BrateNo.Common
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.POCO.Support
Imports BrateNo.DataAccess.Data
Imports MoreLinq
Namespace DAL
Partial Public Class TitlesDal

    Public Function GetMakesForSearchControl(criteria As TitlesSearchDropdownCriteria) As List(Of StringValueComboBoxItem)

        Dim localCriteria = criteria

        Using db As New BrateNoDataContext(_connectionString)

            If (localCriteria.IncludeRecordsInTitlesTable) Then
                ' Union drops duplicate codes, so a code that is both active and used on a title
                ' appears once. ToList runs this query before the join.
                Dim makes = (From make In db.TitleMakeEntities
                    Where make.Active.HasValue AndAlso make.Active.Value
                    Select make.Code).Union(From te In db.TitleEntities
                    Where te.Make1 IsNot Nothing And te.Make1 <> String.Empty
                    Select te.Make1) _
                    .Union(From te In db.TitleEntities
                    Where te.Make2 IsNot Nothing And te.Make2 <> String.Empty
                    Select te.Make2).ToList

                ' Flattening the group join keeps only codes that match a make record. An inactive
                ' make still used by a title is listed, but a title code with no make record is
                ' dropped.
                Return (From make In makes
                        Group Join m In db.TitleMakeEntities On make Equals m.Code Into Group
                        From m In Group
                    Select New StringValueComboBoxItem With {
                        .Value = m.Code,
                        .DisplayText = If(localCriteria.DisplayCodeFirst,
                                          m.Code & " - " & m.Name,
                                          m.Name & " - " & m.Code)}).OrderBy(Function(item) item.DisplayText).ToList
            End If
            ' For example, code "AB" with name "Name1" shows as "AB - Name1" when DisplayCodeFirst
            ' is set, and as "Name1 - AB" when it is not.
            Return (From make In db.TitleMakeEntities
                    Where make.Active.HasValue AndAlso make.Active.Value
                    Select New StringValueComboBoxItem With {.Value = make.Code, .DisplayText =
                                                             If(localCriteria.DisplayCodeFirst,
                                                                      make.Code & " - " & make.Name,
                                                                      make.Name & " - " & make.Code)}).OrderBy(Function(item) item.DisplayText).ToList

        End Using
    End Function

End Class
End Namespace
