' Configures, through Entity Framework's fluent API, how TitleEntity is stored: its key, the size
' and type of its string columns, its table and column names, and its optional link to
' TitleBrandEntity. All the work happens in the constructor, which runs when this configuration is
' added to a model builder. EF builds the model once and caches it per context type, so changes
' here apply only to a newly built model. Each property is configured in two passes, first length
' and type facets, then column names. Calls on the same property add to each other rather than
' replace each other.
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Entities

Namespace Data.Mapping
''' <summary>
''' Inheriting EntityTypeConfiguration limits every call below to TitleEntity. Properties not
''' mentioned here still follow EF's conventions, such as a column named after the property and a
''' maximum-length string type.
''' </summary>
Public Class TitleEntityMap
    Inherits EntityTypeConfiguration(Of TitleEntity)

    ''' <summary>
    ''' Excludes the constructor from code-coverage measurement; it holds only declarative
    ''' configuration with no branching.
    ''' </summary>
    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage()>
    Public Sub New()

        ' TitleId is the entity key. It is stored in the column ID, as mapped further down, so raw
        ' SQL and foreign keys in other tables must use that column name.
        Me.HasKey(Function(t) t.TitleId)


        'Properties
        Me.Property(Function(t) t.Number).HasMaxLength(20)

        ' IsFixedLength with length 1 gives a fixed-width one-character column, nchar(1) by
        ' default on SQL Server. A longer value fails EF validation on save, and a shorter stored
        ' value can come back padded with spaces by the database.
        Me.Property(Function(t) t.TypeCode).IsFixedLength() _
            .HasMaxLength(1)

        ' Each HasMaxLength sets both the column size and a validation limit. With EF validation
        ' enabled, a 6-character Color1 against this limit of 5 raises a
        ' DbEntityValidationException when the context saves, before any SQL is sent.
        Me.Property(Function(t) t.Color1).HasMaxLength(5)

        Me.Property(Function(t) t.Color2).HasMaxLength(5)

        Me.Property(Function(t) t.Make1).HasMaxLength(6)

        Me.Property(Function(t) t.Make2).HasMaxLength(6)

        Me.Property(Function(t) t.Body).HasMaxLength(6)

        Me.Property(Function(t) t.Model).HasMaxLength(5)

        Me.Property(Function(t) t.VIN).HasMaxLength(25)

        Me.Property(Function(t) t.State).HasMaxLength(2)

        Me.Property(Function(t) t.Country).HasMaxLength(8)

        Me.Property(Function(t) t.OwnerName) _
            .HasMaxLength(40)

        Me.Property(Function(t) t.OwnerName2) _
            .HasMaxLength(40)

        Me.Property(Function(t) t.OwnerAddress1) _
            .HasMaxLength(40)

        ' UserDefinedModelName is the only property in this section marked required, so a null
        ' value fails validation on save. IsUnicode(False) maps it to a non-Unicode type,
        ' varchar(40) on SQL Server, so characters outside the column's code page may not survive
        ' storage.
        Me.Property(Function(t) t.UserDefinedModelName).
            IsUnicode(False).
            HasMaxLength(40).
            IsRequired()

        Me.Property(Function(t) t.OwnerAddress2) _
            .HasMaxLength(40)

        Me.Property(Function(t) t.OwnerCity) _
            .HasMaxLength(20)

        Me.Property(Function(t) t.OwnerState) _
            .HasMaxLength(2)

        Me.Property(Function(t) t.OwnerZip) _
            .HasMaxLength(15)

        Me.Property(Function(t) t.SellerName).HasMaxLength(50)

        Me.Property(Function(t) t.SellerAddress1).HasMaxLength(50)

        Me.Property(Function(t) t.SellerAddress2).HasMaxLength(50)

        Me.Property(Function(t) t.SellerCity).HasMaxLength(50)

        Me.Property(Function(t) t.SellerState).HasMaxLength(2)

        Me.Property(Function(t) t.SellerZip).HasMaxLength(15)

        Me.Property(Function(t) t.PriorTitleNumber).HasMaxLength(20)

        Me.Property(Function(t) t.OdometerFlag).HasMaxLength(2)

        Me.Property(Function(t) t.SalesTaxNumber).HasMaxLength(10)

        Me.Property(Function(t) t.Branded).HasMaxLength(30)

        ' Each limit applies to its own field, so the three note lines hold at most 35 + 35 + 35 =
        ' 105 characters in total.
        Me.Property(Function(t) t.Notes1).HasMaxLength(35)
        Me.Property(Function(t) t.Notes2).HasMaxLength(35)
        Me.Property(Function(t) t.Notes3).HasMaxLength(35)

        Me.Property(Function(t) t.CancelledDescription).HasMaxLength(50)

        Me.Property(Function(t) t.RefundFlag).HasMaxLength(12)

        Me.Property(Function(t) t.DuplicateNumber).HasMaxLength(20)

        Me.Property(Function(t) t.InLieuOfNumber).HasMaxLength(20)

        Me.Property(Function(t) t.Trust1).HasMaxLength(30)

        Me.Property(Function(t) t.Trust2).HasMaxLength(30)

        Me.Property(Function(t) t.Trust3).HasMaxLength(30)

        Me.Property(Function(t) t.Trust4).HasMaxLength(30)

        Me.Property(Function(t) t.BrandAlpha).HasMaxLength(1)

        Me.Property(Function(t) t.Comments1).HasMaxLength(30)

        Me.Property(Function(t) t.Comments2).HasMaxLength(30)

        Me.Property(Function(t) t.Comments3).HasMaxLength(30)

        Me.Property(Function(t) t.ReturnToName).HasMaxLength(50)

        Me.Property(Function(t) t.ReturnToAddress1).HasMaxLength(50)

        Me.Property(Function(t) t.ReturnToAddress2).HasMaxLength(50)

        Me.Property(Function(t) t.ReturnToAddress3).HasMaxLength(50)

        Me.Property(Function(t) t.ReturnToCity).HasMaxLength(50)

        Me.Property(Function(t) t.ReturnToState).HasMaxLength(2)

        Me.Property(Function(t) t.ReturnToZip).HasMaxLength(15)

        Me.Property(Function(t) t.ReturnToPhone).HasMaxLength(22)

        Me.Property(Function(t) t.VesselType).HasMaxLength(1)

        Me.Property(Function(t) t.HullType).HasMaxLength(1)

        Me.Property(Function(t) t.PropType).HasMaxLength(1)

        Me.Property(Function(t) t.EngineType).HasMaxLength(1)

        Me.Property(Function(t) t.PhoneNumber).HasMaxLength(22)

        Me.Property(Function(t) t.SellerName2).HasMaxLength(50)

        Me.Property(Function(t) t.InspectionType).HasMaxLength(50)

        Me.Property(Function(t) t.SurrenderReason).HasMaxLength(50)

        ' Only the length of 7 is set here. The required and non-Unicode settings for this
        ' property are added at its column mapping below, and both sets of settings combine on the
        ' same property.
        Me.Property(Function(t) t.JTWROSConjunction).HasMaxLength(7)

        ' Table & Column Mappings
        Me.ToTable("Titles")
        ' These calls matter only where the column name differs from the property name: TitleId to
        ' ID, VINInspect to VinInspect, ReceiptId to ReceiptID and DocumentId to DocID. The other
        ' calls restate EF's default naming.
        Me.Property(Function(t) t.TitleId).HasColumnName("ID")
        Me.Property(Function(t) t.Number).HasColumnName("Number")
        Me.Property(Function(t) t.TypeCode).HasColumnName("TypeCode")
        Me.Property(Function(t) t.IssueDate).HasColumnName("IssueDate")
        Me.Property(Function(t) t.Color1).HasColumnName("Color1")
        Me.Property(Function(t) t.Color2).HasColumnName("Color2")
        Me.Property(Function(t) t.Make1).HasColumnName("Make1")
        Me.Property(Function(t) t.Make2).HasColumnName("Make2")
        Me.Property(Function(t) t.Year).HasColumnName("Year")
        Me.Property(Function(t) t.Body).HasColumnName("Body")
        Me.Property(Function(t) t.Model).HasColumnName("Model")
        Me.Property(Function(t) t.VIN).HasColumnName("VIN")
        Me.Property(Function(t) t.IsNew).HasColumnName("IsNew")
        Me.Property(Function(t) t.FactoryPrice).HasColumnName("FactoryPrice")
        Me.Property(Function(t) t.PurchaseDate).HasColumnName("PurchaseDate")
        Me.Property(Function(t) t.State).HasColumnName("State")
        Me.Property(Function(t) t.Country).HasColumnName("Country")
        Me.Property(Function(t) t.OwnerName).HasColumnName("OwnerName")
        Me.Property(Function(t) t.OwnerName2).HasColumnName("OwnerName2")
        Me.Property(Function(t) t.OwnerAddress1).HasColumnName("OwnerAddress1")
        Me.Property(Function(t) t.OwnerAddress2).HasColumnName("OwnerAddress2")
        Me.Property(Function(t) t.OwnerCity).HasColumnName("OwnerCity")
        Me.Property(Function(t) t.OwnerState).HasColumnName("OwnerState")
        Me.Property(Function(t) t.OwnerZip).HasColumnName("OwnerZip")
        Me.Property(Function(t) t.SellerName).HasColumnName("SellerName")
        Me.Property(Function(t) t.SellerAddress1).HasColumnName("SellerAddress1")
        Me.Property(Function(t) t.SellerAddress2).HasColumnName("SellerAddress2")
        Me.Property(Function(t) t.SellerCity).HasColumnName("SellerCity")
        Me.Property(Function(t) t.SellerState).HasColumnName("SellerState")
        Me.Property(Function(t) t.SellerZip).HasColumnName("SellerZip")
        Me.Property(Function(t) t.PriorTitleNumber).HasColumnName("PriorTitleNumber")
        Me.Property(Function(t) t.OdometerRead).HasColumnName("OdometerRead")
        Me.Property(Function(t) t.OdometerFlag).HasColumnName("OdometerFlag")
        Me.Property(Function(t) t.DamageDisclose).HasColumnName("DamageDisclose")
        Me.Property(Function(t) t.SalesTaxNumber).HasColumnName("SalesTaxNumber")
        Me.Property(Function(t) t.Fee).HasColumnName("Fee")
        Me.Property(Function(t) t.Branded).HasColumnName("Branded")
        Me.Property(Function(t) t.VINInspect).HasColumnName("VinInspect")
        Me.Property(Function(t) t.JTWROS).HasColumnName("JTWROS")
        ' The trailing calls make this column required and non-Unicode. A null value therefore
        ' fails validation on save, in addition to the length limit set earlier.
        Me.Property(Function(t) t.JTWROSConjunction).HasColumnName("JTWROSConjunction").
            IsRequired().
            IsUnicode(False)
        Me.Property(Function(t) t.Notes1).HasColumnName("Notes1")
        Me.Property(Function(t) t.Notes2).HasColumnName("Notes2")
        Me.Property(Function(t) t.Notes3).HasColumnName("Notes3")
        Me.Property(Function(t) t.Released).HasColumnName("Released")
        Me.Property(Function(t) t.ReleasedDateTime).HasColumnName("ReleasedDateTime")
        Me.Property(Function(t) t.Weight).HasColumnName("Weight")
        Me.Property(Function(t) t.Cancelled).HasColumnName("Cancelled")
        Me.Property(Function(t) t.CancelledDateTime).HasColumnName("CancelledDateTime")
        Me.Property(Function(t) t.CancelledDescription).HasColumnName("CancelledDescription")
        Me.Property(Function(t) t.EnteredDateTime).HasColumnName("EnteredDateTime")
        Me.Property(Function(t) t.Paid).HasColumnName("Paid")
        Me.Property(Function(t) t.PaidDateTime).HasColumnName("PaidDateTime")
        Me.Property(Function(t) t.PaidBy).HasColumnName("PaidBy")
        Me.Property(Function(t) t.RefundFlag).HasColumnName("RefundFlag")
        Me.Property(Function(t) t.ReceiptId).HasColumnName("ReceiptID")
        Me.Property(Function(t) t.DuplicateNumber).HasColumnName("DuplicateNumber")
        Me.Property(Function(t) t.InLieuOfNumber).HasColumnName("InLieuOfNumber")
        Me.Property(Function(t) t.Trust1).HasColumnName("Trust1")
        Me.Property(Function(t) t.Trust2).HasColumnName("Trust2")
        Me.Property(Function(t) t.Trust3).HasColumnName("Trust3")
        Me.Property(Function(t) t.Trust4).HasColumnName("Trust4")
        Me.Property(Function(t) t.BrandAlpha).HasColumnName("BrandAlpha")
        ' BrandCode is a plain column, separate from BrandCodeId. Only BrandCodeId takes part in
        ' the relationship to TitleBrandEntity at the end, and nothing in this configuration keeps
        ' the two values in step.
        Me.Property(Function(t) t.BrandCode).HasColumnName("BrandCode")
        Me.Property(Function(t) t.Comments1).HasColumnName("Comments1")
        Me.Property(Function(t) t.Comments2).HasColumnName("Comments2")
        Me.Property(Function(t) t.Comments3).HasColumnName("Comments3")
        Me.Property(Function(t) t.GUIComments).HasColumnName("GUIComments")
        Me.Property(Function(t) t.DocumentId).HasColumnName("DocID")
        Me.Property(Function(t) t.ReturnToName).HasColumnName("ReturnToName")
        Me.Property(Function(t) t.ReturnToAddress1).HasColumnName("ReturnToAddress1")
        Me.Property(Function(t) t.ReturnToAddress2).HasColumnName("ReturnToAddress2")
        Me.Property(Function(t) t.ReturnToAddress3).HasColumnName("ReturnToAddress3")
        Me.Property(Function(t) t.ReturnToCity).HasColumnName("ReturnToCity")
        Me.Property(Function(t) t.ReturnToState).HasColumnName("ReturnToState")
        Me.Property(Function(t) t.ReturnToZip).HasColumnName("ReturnToZip")
        Me.Property(Function(t) t.ReturnToPhone).HasColumnName("ReturnToPhone")
        Me.Property(Function(t) t.ReturnedByMail).HasColumnName("ReturnedByMail")
        Me.Property(Function(t) t.ReturnedInPerson).HasColumnName("ReturnedInPerson")
        Me.Property(Function(t) t.VesselType).HasColumnName("VesselType")
        Me.Property(Function(t) t.HullType).HasColumnName("HullType")
        Me.Property(Function(t) t.PropType).HasColumnName("PropType")
        Me.Property(Function(t) t.EngineType).HasColumnName("EngineType")
        Me.Property(Function(t) t.PhoneNumber).HasColumnName("PhoneNumber")
        Me.Property(Function(t) t.NoCharge).HasColumnName("NoCharge")
        Me.Property(Function(t) t.ReturnDate).HasColumnName("ReturnDate")
        Me.Property(Function(t) t.IssuedBy).HasColumnName("IssuedBy")
        Me.Property(Function(t) t.SellerCustomerId).HasColumnName("SellerCustomerId")
        Me.Property(Function(t) t.ReturnToCustomerId).HasColumnName("ReturnToCustomerId")
        Me.Property(Function(t) t.SellerName2).HasColumnName("SellerName2")
        Me.Property(Function(t) t.InspectionType).HasColumnName("InspectionType")
        Me.Property(Function(t) t.Surrendered).HasColumnName("Surrendered")
        Me.Property(Function(t) t.SurrenderDateTime).HasColumnName("SurrenderDateTime")
        Me.Property(Function(t) t.SurrenderReason).HasColumnName("SurrenderReason")
        Me.Property(Function(t) t.LastModDateTime).HasColumnName("LastModDateTime")
        Me.Property(Function(t) t.VINValidationResponse).HasColumnName("VINValidationResponse")
        ' BrandCodeId is both a mapped scalar column and the foreign key used by the relationship
        ' below. Changing its value changes which TitleBrandEntity the title points to.
        Me.Property(Function(t) t.BrandCodeId).HasColumnName("BrandCodeId")
        Me.Property(Function(t) t.UserDefinedModelName).HasColumnName("UserDefinedModelName")

        ' Declares an optional many-to-one link: many titles may reference one TitleBrandEntity,
        ' and WithMany takes no argument, so the brand has no collection navigation back to its
        ' titles. Because the link is optional, BrandCodeId must be a nullable type or building
        ' the model fails. A null BrandCodeId means the title has no brand. Optional relationships
        ' do not cascade deletes by EF convention, so deleting a brand does not delete its titles.
        Me.HasOptional(Of TitleBrandEntity)(Function(model) model.TitleBrandEntity).WithMany.HasForeignKey(Function(parent) parent.BrandCodeId)
    End Sub

End Class
End Namespace
