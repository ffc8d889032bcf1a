' Maps UserDashboardWidgetEntity onto UserDashboardWidgets, placing a widget on a dashboard with a
' stack and index. Ids are bigint columns while UserID, DisplayStack and DisplayIndex are int, so
' the entity's properties must have matching CLR types.
Imports System.Data.Entity.ModelConfiguration
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Runtime.CompilerServices
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Entities

Namespace Data.Mapping

    Public Class UserDashboardWidgetsEntityMap
        Inherits EntityTypeConfiguration(Of UserDashboardWidgetEntity)
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NullParameter)>
        Public Sub New()
            HasKey(Function(x) x.Id)

            ToTable("UserDashboardWidgets")
            ' The database assigns the bigint key on insert; EF reads it back after saving.
            Me.Property(Function(x) x.Id).HasColumnName("ID").IsRequired.HasColumnType("bigint").HasDatabaseGeneratedOption(DatabaseGeneratedOption.Identity)
            Me.Property(Function(x) x.DashboardId).HasColumnName("DashboardId").IsRequired.HasColumnType("bigint")
            ' UserID is the only optional column in this table, so a widget row may have no user.
            Me.Property(Function(x) x.UserId).HasColumnName("UserID").IsOptional.HasColumnType("int")
            Me.Property(Function(x) x.WidgetId).HasColumnName("WidgetId").IsRequired.HasColumnType("bigint")
            ' No maximum length is configured, so EF applies no length check to DocumentName, but
            ' it must not be Nothing.
            Me.Property(Function(x) x.DocumentName).HasColumnName("DocumentName").IsRequired.IsUnicode(False).HasColumnType("varchar")
            ' DisplayStack and DisplayIndex are both required ints that hold the widget's
            ' placement on its dashboard.
            Me.Property(Function(x) x.DisplayStack).HasColumnName("DisplayStack").IsRequired.HasColumnType("int")
            Me.Property(Function(x) x.DisplayIndex).HasColumnName("DisplayIndex").IsRequired.HasColumnType("int")
        End Sub

    End Class

End Namespace
