Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL

    Partial Public Class TitlesDal

        ''' <summary>
        ''' The liens recorded by this document that are not released yet, each with its title.
        ''' </summary>
        Public Function GetTitlesWithUnreleasedLiensByDocumentID(documentId As Integer) As List(Of TitleLien)
            Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                ' A lien counts as unreleased when Released is Nothing or False; only True
                ' excludes it. The inner join drops liens whose title row is missing. Sorting by
                ' title number, then lien id, keeps the liens of one title together.
                Dim rows = (From l In ctx.TitleLienEntities
                            Join t In ctx.TitleEntities On l.TitleId Equals t.TitleId
                            Where l.DocumentId = documentId AndAlso Not (l.Released.HasValue AndAlso l.Released.Value)
                            Order By t.Number, l.LienId
                            Select l, t).ToList()

                ' Released is set to False for every item, since the query has already excluded
                ' released liens. Make comes from Make1 only.
                Return rows.Select(Function(r) New TitleLien With {
                    .Amount = r.l.Amount,
                    .IssueDate = r.t.IssueDate,
                    .LienHolderInformation = r.l.LienHolder,
                    .LienId = r.l.LienId,
                    .Line1Info = r.l.Line1,
                    .Line2Info = r.l.Line2,
                    .Line3Info = r.l.Line3,
                    .Line4Info = r.l.Line4,
                    .Owner = r.t.OwnerName,
                    .Released = False,
                    .TitleId = r.t.TitleId,
                    .TitleNumber = r.t.Number,
                    .Vin = r.t.VIN,
                    .Year = r.t.Year,
                    .Make = r.t.Make1,
                    .IsMobileHome = r.l.IsMobileHome}).ToList()
            End Using
        End Function

    End Class

End Namespace
