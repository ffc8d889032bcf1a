' Rewrites SortOrder for the skippable document fields in FieldOptions, so the fields follow a
' fixed sequence from Document # first to Government Lot last. All the changes are sent as one
' batch of UPDATE statements. UpdateDescriptions returns the single release note for this update.
Imports System.Data.Entity.Migrations
Imports BrateNo.Common.POCO

Namespace Migrations

    Public NotInheritable Class ReorderSkippableDocumentFields
        Inherits DbMigration
        Implements IDBUpdate

        Private Const RELEASE_VERSION As String = "2021.4.0.0"

        Public ReadOnly Property UpdateDescriptions As List(Of DBUpdate) Implements IDBUpdate.UpdateDescriptions
            Get
                Dim descriptions As New List(Of DBUpdate)
                descriptions.Add(New DBUpdate("Reordered skippable document fields", RELEASE_VERSION))
                Return descriptions
            End Get
        End Property

        ''' <summary>
        ''' Each of the 27 UPDATEs matches rows by FieldName alone, so every FieldOptions row with
        ''' that name gets the same value, and a name with no matching row updates nothing. The
        ''' statements are joined by semicolons and sent in a single Sql call. Values step by 10
        ''' from 10 to 270, which leaves nine unused values between neighbours. For example, a field
        ''' given 15 would sort between Document # (10) and Instrument (20).
        ''' </summary>
        Public Overrides Sub Up()
            'The sort order is storing the order that the fields were labeled, but is not really "sorting" in my opinion.
            'so I cleaned that property up with this update. Right now we're basically using it to reorder. But we could reuse it as sorting if that's the need.
            Sql("UPDATE [dbo].[FieldOptions] SET [SortOrder] = 10 WHERE [FieldName] = 'Document #';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 20 WHERE [FieldName] = 'Instrument';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 30 WHERE [FieldName] = 'Document Date';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 40 WHERE [FieldName] = 'Record Date';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 50 WHERE [FieldName] = 'Record Time';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 60 WHERE [FieldName] = 'Received Date';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 70 WHERE [FieldName] = 'Pages';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 80 WHERE [FieldName] = 'Grantor';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 90 WHERE [FieldName] = 'Grantee';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 100 WHERE [FieldName] = 'VolCert';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 110 WHERE [FieldName] = 'Book';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 120 WHERE [FieldName] = 'Page';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 130 WHERE [FieldName] = 'File Number';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 140 WHERE [FieldName] = 'Consideration';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 150 WHERE [FieldName] = 'Mortgage Amount';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 160 WHERE [FieldName] = 'Expiration Date';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 170 WHERE [FieldName] = 'Description';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 180 WHERE [FieldName] = 'Notes';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 190 WHERE [FieldName] = 'Classes';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 200 WHERE [FieldName] = 'Returned';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 210 WHERE [FieldName] = 'Validated';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 220 WHERE [FieldName] = 'Section End';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 230 WHERE [FieldName] = 'Internal Notes';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 240 WHERE [FieldName] = 'Source';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 250 WHERE [FieldName] = 'Return Method';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 260 WHERE [FieldName] = 'Received From';UPDATE [dbo].[FieldOptions] SET [SortOrder] = 270 WHERE [FieldName] = 'Government Lot';")
        End Sub

        ''' <summary>
        ''' Down runs no SQL. After a rollback, the SortOrder values written by Up remain.
        ''' </summary>
        Public Overrides Sub Down()

        End Sub

    End Class

End Namespace
