Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL

    ''' <summary>
    ''' A title as the Taxwise service hands it on: each field of the stored title as text, with its
    ''' liens; and the sales tax number Taxwise writes back.
    ''' </summary>
    Partial Public Class TitlesDal

        ''' <summary>
        ''' The title with this number (ignoring case and surrounding spaces), or Nothing.
        ''' </summary>
        Public Function GetTaxwiseTitle(titleNumber As String) As TaxwiseTitle
            If String.IsNullOrWhiteSpace(titleNumber) Then Return Nothing
            Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim number As String = titleNumber.Trim().ToLower()
                Dim title As TitleEntity = ctx.TitleEntities.FirstOrDefault(Function(t) t.Number.Trim().ToLower() = number)
                If title Is Nothing Then Return Nothing

                Dim result As New TaxwiseTitle
                For Each target In GetType(TaxwiseTitle).GetProperties()
                    Dim source = GetType(TitleEntity).GetProperty(target.Name)
                    If source Is Nothing OrElse target.PropertyType IsNot GetType(String) Then Continue For
                    Dim value As Object = source.GetValue(title)
                    target.SetValue(result, If(value Is Nothing, String.Empty, value.ToString()))
                Next

                result.Liens = (From l In ctx.TitleLienEntities
                                Where l.TitleId = title.TitleId
                                Order By l.LienId
                                Select l).ToList().Select(Function(l) New TaxwiseTitleLien With {
                                    .LienId = l.LienId.ToString(),
                                    .Line1 = l.Line1,
                                    .Line2 = l.Line2,
                                    .Line3 = l.Line3,
                                    .Released = If(l.Released.HasValue, l.Released.Value.ToString(), String.Empty),
                                    .ReleaseDateTime = If(l.ReleaseDateTime.HasValue, l.ReleaseDateTime.Value.ToString(), String.Empty),
                                    .Notes = l.Notes}).ToList()
                result.Success = "True"
                Return result
            End Using
        End Function

        ''' <summary>
        ''' Sets the sales tax number of the title with this number; False when there is none.
        ''' </summary>
        Public Function UpdateTaxwiseSalesTaxNumber(titleNumber As String, salesTaxNumber As String) As Boolean
            If String.IsNullOrWhiteSpace(titleNumber) Then Return False
            Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim number As String = titleNumber.Trim().ToLower()
                Dim title As TitleEntity = ctx.TitleEntities.FirstOrDefault(Function(t) t.Number.Trim().ToLower() = number)
                If title Is Nothing Then Return False
                title.SalesTaxNumber = salesTaxNumber
                title.LastModDateTime = Now
                ctx.SaveChanges()
                Return True
            End Using
        End Function

    End Class

End Namespace
