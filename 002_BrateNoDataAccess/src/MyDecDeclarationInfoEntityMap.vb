' Maps the declaration info entity onto the MyDecDeclarationInfo table. It fixes the key, the
' column names and types, and which columns are required. Text columns are non-Unicode varchar of
' fixed maximum lengths, and the declaration payload is a SQL xml column.
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity.ModelConfiguration
Imports BrateNo.Common.Entities

Public Class MyDecDeclarationInfoEntityMap
    Inherits EntityTypeConfiguration(Of MyDecDeclarationInfoEntity)

#Region " Constructor "
    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Sub New()
        ' Primary Key

        Me.ToTable("MyDecDeclarationInfo")
        ' No generated option is set on this single int key, so Entity Framework's convention
        ' treats it as an identity assigned by the database.
        Me.HasKey(Of Int32)(Function(x) x.MyDecDeclarationInfoID)

        Me.Property(Of Int32)(Function(e) e.MyDecDeclarationInfoID).HasColumnName("MyDecDeclarationInfoID").IsRequired().HasColumnType("int")
        ' DocumentId is not marked required, but the property is a non-nullable Int32, so a value
        ' is always written.
        Me.Property(Of Int32)(Function(e) e.DocumentId).HasColumnName("DocumentId").HasColumnType("int")
        ' DeclarationXML is stored as SQL xml, so the string must be well-formed XML or the
        ' database rejects the save.
        Me.Property(Function(e) e.DeclarationXML).HasColumnName("DeclarationXML").IsRequired.IsUnicode(False).HasColumnType("xml")
        Me.Property(Function(e) e.ConfirmationNo).HasColumnName("ConfirmationNo").IsRequired.IsUnicode(False).HasColumnType("varchar").HasMaxLength(25)
        Me.Property(Function(e) e.StatusResponse).HasColumnName("StatusResponse").IsRequired.IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        Me.Property(Function(e) e.DeclarationId).HasColumnName("DeclarationId").IsRequired.IsUnicode(False).HasColumnType("varchar").HasMaxLength(50)
        ' The MyDecStatuses enum is stored as its int value. Renumbering enum members would change
        ' what existing rows mean.
        Me.Property(Of BrateNo.Common.Enums.MyDecStatuses)(Function(e) e.OrderStatus).HasColumnName("OrderStatus").IsRequired.HasColumnType("int")
        Me.Property(Of Boolean)(Function(x) x.IsPaperDec).HasColumnName("IsPaperDec").IsRequired.HasColumnType("bit")
        Me.Property(Of Boolean)(Function(x) x.WasSkipped).HasColumnName("WasSkipped").IsRequired.HasColumnType("bit")
        ' PaperDecStampNumber is required, so it must be non-null even on rows where IsPaperDec is
        ' false.
        Me.Property(Function(e) e.PaperDecStampNumber).HasColumnName("PaperDecStampNumber").IsRequired.IsUnicode(False).HasColumnType("varchar").HasMaxLength(25)
    End Sub

#End Region

End Class
