' Stands in for SQL Server's provider manifest: SQLite's own store types plus the SQL Server type
' names the program's maps give in HasColumnType (money, bigint, date, xml, varchar(max), ...), so the
' maps are accepted as they are. SQLite stores each by its affinity (text, integer, real, blob).
Imports System.Data.Entity.Core.Common
Imports System.Data.Entity.Core.Metadata.Edm
Imports System.Xml.Linq

Public Class TsqlOnSqliteManifest
    Inherits DbXmlEnabledProviderManifest

    ' name, PrimitiveTypeKind, facet descriptions (inner XML)
    Private Shared ReadOnly SqlServerTypes As String()() = {
        New String() {"bigint", "Int64", ""},
        New String() {"money", "Decimal", "<Precision DefaultValue=""19"" Constant=""true""/><Scale DefaultValue=""4"" Constant=""true""/>"},
        New String() {"smallmoney", "Decimal", "<Precision DefaultValue=""10"" Constant=""true""/><Scale DefaultValue=""4"" Constant=""true""/>"},
        New String() {"numeric", "Decimal", "<Precision Minimum=""1"" Maximum=""38"" DefaultValue=""18"" Constant=""false""/><Scale Minimum=""0"" Maximum=""38"" DefaultValue=""0"" Constant=""false""/>"},
        New String() {"date", "DateTime", "<Precision DefaultValue=""0"" Constant=""true""/>"},
        New String() {"smalldatetime", "DateTime", "<Precision DefaultValue=""0"" Constant=""true""/>"},
        New String() {"datetime2", "DateTime", "<Precision Minimum=""0"" Maximum=""7"" DefaultValue=""7"" Constant=""false""/>"},
        New String() {"time", "Time", "<Precision Minimum=""0"" Maximum=""7"" DefaultValue=""7"" Constant=""false""/>"},
        New String() {"datetimeoffset", "DateTimeOffset", "<Precision Minimum=""0"" Maximum=""7"" DefaultValue=""7"" Constant=""false""/>"},
        New String() {"xml", "String", "<MaxLength DefaultValue=""1073741823"" Constant=""true""/><Unicode DefaultValue=""true"" Constant=""true""/><FixedLength DefaultValue=""false"" Constant=""true""/>"},
        New String() {"ntext", "String", "<MaxLength DefaultValue=""1073741823"" Constant=""true""/><Unicode DefaultValue=""true"" Constant=""true""/><FixedLength DefaultValue=""false"" Constant=""true""/>"},
        New String() {"text", "String", "<MaxLength DefaultValue=""2147483647"" Constant=""true""/><Unicode DefaultValue=""false"" Constant=""true""/><FixedLength DefaultValue=""false"" Constant=""true""/>"},
        New String() {"nvarchar(max)", "String", "<MaxLength DefaultValue=""1073741823"" Constant=""true""/><Unicode DefaultValue=""true"" Constant=""true""/><FixedLength DefaultValue=""false"" Constant=""true""/>"},
        New String() {"varchar(max)", "String", "<MaxLength DefaultValue=""2147483647"" Constant=""true""/><Unicode DefaultValue=""false"" Constant=""true""/><FixedLength DefaultValue=""false"" Constant=""true""/>"},
        New String() {"image", "Binary", "<MaxLength DefaultValue=""2147483647"" Constant=""true""/><FixedLength DefaultValue=""false"" Constant=""true""/>"},
        New String() {"varbinary(max)", "Binary", "<MaxLength DefaultValue=""2147483647"" Constant=""true""/><FixedLength DefaultValue=""false"" Constant=""true""/>"},
        New String() {"varbinary", "Binary", "<MaxLength Minimum=""1"" Maximum=""8000"" DefaultValue=""8000"" Constant=""false""/><FixedLength DefaultValue=""false"" Constant=""true""/>"},
        New String() {"binary", "Binary", "<MaxLength Minimum=""1"" Maximum=""8000"" DefaultValue=""8000"" Constant=""false""/><FixedLength DefaultValue=""true"" Constant=""true""/>"},
        New String() {"timestamp", "Binary", "<MaxLength DefaultValue=""8"" Constant=""true""/><FixedLength DefaultValue=""true"" Constant=""true""/>"},
        New String() {"rowversion", "Binary", "<MaxLength DefaultValue=""8"" Constant=""true""/><FixedLength DefaultValue=""true"" Constant=""true""/>"}}

    Private ReadOnly _inner As DbProviderManifest

    Public Sub New(inner As DbProviderManifest)
        MyBase.New(ManifestXml().CreateReader())
        _inner = inner
    End Sub

    ''' <summary>
    ''' Store schema and mapping information comes from SQLite's own manifest, not from SQL
    ''' Server's.
    ''' </summary>
    Protected Overrides Function GetDbInformation(informationType As String) As System.Xml.XmlReader
        Return _inner.GetInformation(informationType)
    End Function

    Private Shared Function ManifestXml() As XDocument
        Dim doc = TsqlOnSqliteProviderServices.InnerManifestXml()
        Dim ns = doc.Root.Name.Namespace
        Dim types = doc.Root.Element(ns + "Types")
        For Each t In SqlServerTypes
            Dim facets = XElement.Parse("<FacetDescriptions xmlns=""" & ns.NamespaceName & """>" & t(2) & "</FacetDescriptions>")
            types.Add(New XElement(ns + "Type", New XAttribute("Name", t(0)), New XAttribute("PrimitiveTypeKind", t(1)), If(facets.HasElements, facets, Nothing)))
        Next
        Return doc
    End Function

    Private Shared Function FacetValue(type As TypeUsage, name As String) As Object
        Dim facet As Facet = Nothing
        If type.Facets.TryGetValue(name, False, facet) AndAlso Not facet.IsUnbounded Then Return facet.Value
        Return Nothing
    End Function

    Public Overrides Function GetEdmType(storeType As TypeUsage) As TypeUsage
        ' Unlike SQL Server's manifest, the model type is chosen from the store type's primitive
        ' kind and facets rather than its name. So money, smallmoney and numeric all come back as
        ' Decimal with whatever precision and scale their facets carry, and date and time types
        ' get no precision.
        Dim kind = CType(storeType.EdmType, PrimitiveType).PrimitiveTypeKind
        Dim edm = PrimitiveType.GetEdmPrimitiveType(kind)
        Select Case kind
            Case PrimitiveTypeKind.String
                Dim unicode = CBool(If(FacetValue(storeType, "Unicode"), True))
                Dim fixedLength = CBool(If(FacetValue(storeType, "FixedLength"), False))
                Dim maxLength = FacetValue(storeType, "MaxLength")
                If maxLength Is Nothing Then Return TypeUsage.CreateStringTypeUsage(edm, unicode, fixedLength)
                Return TypeUsage.CreateStringTypeUsage(edm, unicode, fixedLength, CInt(maxLength))
            Case PrimitiveTypeKind.Binary
                Dim fixedLength = CBool(If(FacetValue(storeType, "FixedLength"), False))
                Dim maxLength = FacetValue(storeType, "MaxLength")
                If maxLength Is Nothing Then Return TypeUsage.CreateBinaryTypeUsage(edm, fixedLength)
                Return TypeUsage.CreateBinaryTypeUsage(edm, fixedLength, CInt(maxLength))
            Case PrimitiveTypeKind.Decimal
                Dim precision = FacetValue(storeType, "Precision"), scale = FacetValue(storeType, "Scale")
                If precision Is Nothing OrElse scale Is Nothing Then Return TypeUsage.CreateDecimalTypeUsage(edm)
                Return TypeUsage.CreateDecimalTypeUsage(edm, CByte(precision), CByte(scale))
            Case PrimitiveTypeKind.DateTime
                Return TypeUsage.CreateDateTimeTypeUsage(edm, Nothing)
            Case PrimitiveTypeKind.Time
                Return TypeUsage.CreateTimeTypeUsage(edm, Nothing)
            Case PrimitiveTypeKind.DateTimeOffset
                Return TypeUsage.CreateDateTimeOffsetTypeUsage(edm, Nothing)
            Case Else
                Return TypeUsage.CreateDefaultTypeUsage(edm)
        End Select
    End Function

    Public Overrides Function GetStoreType(edmType As TypeUsage) As TypeUsage
        Dim kind = CType(edmType.EdmType, PrimitiveType).PrimitiveTypeKind
        Dim store = StoreTypeNameToStorePrimitiveType
        Select Case kind
            Case PrimitiveTypeKind.String
                Dim unicode = CBool(If(FacetValue(edmType, "Unicode"), True))
                Dim fixedLength = CBool(If(FacetValue(edmType, "FixedLength"), False))
                Dim name = If(fixedLength, If(unicode, "nchar", "char"), If(unicode, "nvarchar", "varchar"))
                Dim maxLength = FacetValue(edmType, "MaxLength")
                If maxLength Is Nothing Then Return TypeUsage.CreateStringTypeUsage(store(name), unicode, fixedLength)
                Return TypeUsage.CreateStringTypeUsage(store(name), unicode, fixedLength, CInt(maxLength))
            Case PrimitiveTypeKind.Binary
                ' Every binary becomes blob with no length and not fixed, whatever MaxLength or
                ' FixedLength the model gives, where SQL Server's manifest chooses among binary,
                ' varbinary and varbinary(max).
                Return TypeUsage.CreateBinaryTypeUsage(store("blob"), False)
            Case PrimitiveTypeKind.Decimal
                Dim precision = FacetValue(edmType, "Precision"), scale = FacetValue(edmType, "Scale")
                Return TypeUsage.CreateDecimalTypeUsage(store("decimal"), CByte(If(precision, 18)), CByte(If(scale, 0)))
            Case PrimitiveTypeKind.DateTime
                Return TypeUsage.CreateDefaultTypeUsage(store("datetime"))
        End Select
        Dim names As New Dictionary(Of PrimitiveTypeKind, String) From {
            {PrimitiveTypeKind.Boolean, "bit"}, {PrimitiveTypeKind.Byte, "tinyint"}, {PrimitiveTypeKind.SByte, "smallint"},
            {PrimitiveTypeKind.Int16, "smallint"}, {PrimitiveTypeKind.Int32, "int"}, {PrimitiveTypeKind.Int64, "bigint"},
            {PrimitiveTypeKind.Double, "float"}, {PrimitiveTypeKind.Single, "real"}, {PrimitiveTypeKind.Guid, "uniqueidentifier"},
            {PrimitiveTypeKind.Time, "time"}, {PrimitiveTypeKind.DateTimeOffset, "datetimeoffset"}}
        Return TypeUsage.CreateDefaultTypeUsage(store(names(kind)))
    End Function

End Class
