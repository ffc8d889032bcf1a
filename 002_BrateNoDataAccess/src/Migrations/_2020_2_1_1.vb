' Adds a required non-Unicode column, CriteriaVolCert, of up to 10 characters to
' ReturnValidationBatches; rollback drops it.
Namespace Migrations
    Partial Public Class _2020_2_1_1
        Public Overrides Sub Up()
            AddColumn("dbo.ReturnValidationBatches", "CriteriaVolCert", Function(c) c.String(nullable:=False, maxLength:=10, unicode:=False))
        End Sub
        
        Public Overrides Sub Down()
            DropColumn("dbo.ReturnValidationBatches", "CriteriaVolCert")
        End Sub
    End Class
End Namespace
