' A migration step whose Up and Down both leave the schema unchanged.
Namespace Migrations
    Partial Public Class _2020_2_3_2
        Public Overrides Sub Up()
        End Sub
        
        Public Overrides Sub Down()
        End Sub
    End Class
End Namespace
